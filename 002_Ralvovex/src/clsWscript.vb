Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

''' <summary>
''' Startup-folder paths are built as the current user's Startup folder, a backslash, the base name
''' and ".lnk". For example, "MyApp" becomes "...\Startup\MyApp.lnk".
''' </summary>
Public Class clsWscript

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Does an .LNK shortcut exist in the USER STARTUP folder ("%APPDATA%\Microsoft\Windows\Start Menu\Programs\Startup")?</summary>
	''' <param name="strLnkFileBaseName">The name of the shortcut file, minus the ".LNK".
	''' EXAMPLE: "MyApp" for "MyApp.LNK".</param>
	''' <returns> True=found, false=not found</returns>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Function ShortcutStartupCheck(ByVal strLnkFileBaseName As String) As Boolean
		Dim strLink As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & strLnkFileBaseName & ".lnk"
		' Only existence is checked. The shortcut's target is not compared.
		ShortcutStartupCheck = System.IO.File.Exists(strLink)
	End Function

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Delete an .LNK shortcut in the USER STARTUP folder ("%APPDATA%\Microsoft\Windows\Start Menu\Programs\Startup").</summary>
	''' <param name="strLnkFileBaseName">The name of the shortcut file, minus the ".LNK".
	''' EXAMPLE: "MyApp" for "MyApp.LNK".</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Sub ShortcutStartupDelete(ByVal strLnkFileBaseName As String)
		Dim strLink As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & strLnkFileBaseName & ".lnk"
		' A missing shortcut is a no-op, so turning startup off when it is already off does not
		' throw.
		If System.IO.File.Exists(strLink) Then System.IO.File.Delete(strLink)
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Save an .LNK shortcut to the USER STARTUP folder ("%APPDATA%\Microsoft\Windows\Start Menu\Programs\Startup").</summary>
	''' <remarks>EXAMPLE:
	''' '''' START TASK WHEN CLIENT STARTS
	''' If rProp.Value = true Then
	'''  clsWscript.ShortcutStartupSave(Application.ProductName, Application.ExecutablePath)
	''' Else
	'''  clsWscript.ShortcutStartupDelete(Application.ProductName)
	''' End If</remarks>
	''' <param name="strLnkFileBaseName">The name of the shortcut file, minus the ".LNK".
	''' EXAMPLE: "MyApp" for "MyApp.LNK".</param>
	''' <param name="strTarget">Target path of an executable, DOCUMENT FILE, or another type of file.</param>
	''' <param name="strArgs">Arguments passed to the target.</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Sub ShortcutStartupSave(ByVal strLnkFileBaseName As String, ByVal strTarget As String, Optional ByVal strArgs As String = "")
		clsWscript.ShortcutSave(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & strLnkFileBaseName & ".lnk", strTarget, strArgs)
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Save an .LNK shortcut to a full file path.</summary>
	''' <param name="strLnkPath">The full file path of the *.lnk to save.</param>
	''' <param name="strTarget">Target path of an executable, DOCUMENT FILE, or another type of file.</param>
	''' <param name="strArgs">Arguments passed to the target.</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Sub ShortcutSave(ByVal strLnkPath As String, ByVal strTarget As String, Optional ByVal strArgs As String = "")
		' Late-bound COM call through WScript.Shell, so members resolve only at run time and a
		' misspelt member fails when it runs. Save overwrites any shortcut already at this path.
		With CreateObject("WScript.Shell").CreateShortcut(strLnkPath)
			.TargetPath = strTarget
			.Arguments = strArgs
			.Save()
		End With
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Load an .LNK shortcut attributes.</summary>
	''' <remarks>Using ShortcutLoad requires .Net with Option Strict OFF.  
	''' From Design view, select the Project Properties toolwindow.  
	''' Click the Compile tab.  
	''' Set the drop-down for Option Strict to Off.</remarks>
	''' <param name="strLnkPath">**** The full file path of the *.lnk to load.</param>
	''' <param name="strTarget">(by ref) Returns the SOURCE (full file path or website path) of the shortcut.</param>
	''' <param name="strArgs">(by ref) Returns any parameters being passed to the SOURCE.</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Sub ShortcutLoad(ByVal strLnkPath As String, Optional ByRef strTarget As String = "", Optional ByRef strArgs As String = "")
		' Save is never called here, so reading leaves the .lnk file untouched.
		With CreateObject("WScript.Shell").CreateShortcut(strLnkPath)
			strTarget = CStr(.TargetPath)
			strArgs = CStr(.Arguments)
		End With
	End Sub
End Class
