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

''' <summary>
''' Typed readers over XML nodes. A type name not listed in the Select Case falls through and
''' returns Nothing.
''' </summary>
Public Class clsXML

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' CONVERT: XmlNode + ID +TYPE => TO->Object</summary>
	''' <param name="xmlNode">The node to search from.</param>
	''' <param name="xmlnsManager">Namespace manager used for the search.</param>
	''' <param name="strID">The name (ID) of the node to find.  EXAMPLE: Root/Show/ShowName</param>
	''' <param name="strType">Node content cast to return: string | date | boolean | number</param>
	''' <returns>Object: strType</returns>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Function NodeToObject(ByVal xmlNode As System.Xml.XmlNode, ByVal xmlnsManager As System.Xml.XmlNamespaceManager, ByVal strID As String, Optional ByVal strType As String = "string") As Object
		Dim nodeChild As System.Xml.XmlNode
		Dim obOut As Object = Nothing
		' strID is an XPath relative to xmlNode, resolved through xmlnsManager. Only the first
		' match is read.
		nodeChild = xmlNode.SelectSingleNode(strID, xmlnsManager)
		Select Case strType
			Case "date"
				' MAKE DATE
				If nodeChild Is Nothing Then
					obOut = Nothing
				Else
					Dim strText As String = nodeChild.InnerText
					' RETURN NOTHING IF NOT A DATE
					If IsDate(strText) Then
						obOut = CDate(strText)
					End If
				End If
			Case "string" 'DEFAULT FOR NULLS TOO.
				If nodeChild Is Nothing Then
					' NOTES NOT FOUND.
					obOut = Nothing
				Else
					' RETURN STRING
					obOut = nodeChild.InnerText
				End If
			Case "boolean"
				If nodeChild Is Nothing Then
					' NOTES NOT FOUND.
					obOut = Nothing
				Else
					' NOTE: xsd.exe casts PostgreSQL null data into MS DB-null and throws excep'n
					' Numeric text is True only for 1; words such as true or false read as Booleans.
					obOut = If(IsNumeric(nodeChild.InnerText), CDbl(nodeChild.InnerText) = 1, CBool(nodeChild.InnerText))
				End If
			Case "number"
				' A missing node and non-numeric text both yield Integer 0, while numeric text
				' yields a Double. Convert the boxed result rather than casting it to one type.
				If nodeChild Is Nothing Then
					obOut = 0
				ElseIf IsNumeric(nodeChild.InnerText) Then
					' EXCEPT: CINT("2.1")did not work.
					obOut = CDbl(nodeChild.InnerText)
				Else
					' NOT A NUMBER
					obOut = 0
				End If
		End Select
		Return obOut
	End Function

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Returns the first element with the given tag, converted to the output type.
	''' </summary>
	''' <param name="xmlDoc">The document to search.</param>
	''' <param name="strTag">The tag name of the element.</param>
	''' <param name="strOutputType">string | html | date | bytes | boolean</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Function GetFirstElem(ByVal xmlDoc As System.Xml.XmlDocument, ByVal strTag As String, Optional ByVal strOutputType As String = "string") As Object
		' GetElementsByTagName searches the whole document and only the first match is used. When
		' no element has the tag, Nothing is returned.
		Dim lst As Xml.XmlNodeList
		Dim strVal As String
		Dim obOut As Object = Nothing

		' VALIDATE
		lst = xmlDoc.GetElementsByTagName(strTag)
		If lst.Count = 0 Then Return obOut

		' RETRIEVE
		strVal = lst(0).InnerText

		' PROCESS
		Select Case strOutputType
			Case "string"
				obOut = strVal
			Case "html"
				' Convert to STRING
				obOut = clsStringUtils.XMLEscape(strVal, False)
			' Parsed with the current culture. Text that is not a date returns Nothing.
			Case "date"
				' Convert to DATE
				If IsDate(strVal) Then obOut = CDate(strVal)
			Case "bytes"
				' FORMAT: 1KB
				obOut = clsFileSize.FormatBytes(clsUtils.ToDouble(lst(0).InnerText.ToString))
			Case "boolean"
				' Accepts "True" or "False" in any letter case, and numeric text, where nonzero is
				' True. Any other text throws.
				obOut = CType(strVal, Boolean)
		End Select
		Return obOut
	End Function
End Class
