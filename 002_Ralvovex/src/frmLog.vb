''' <summary>
''' The log window hides ControlBox between LogInit and LogEnd, so the user cannot close it mid-run.
''' </summary>
Public Class frmLog

#Region "DECLARATIONS"
	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' This API stops window updates </summary>
	''' ----------------------------------------------------------------------------------------------------
	Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwndLock As Long) As Long

#End Region

	Public Sub New()
		InitializeComponent()
	End Sub

#Region "API"
	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Returns the log text.</summary>
	''' ----------------------------------------------------------------------------------------------------
	Public Function LogText() As String
		Return txtLog.Text
	End Function

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Clears the log text.</summary>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogClear()
		txtLog.Text = ""
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Start a new log with a banner.
	''' </summary>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogInit()
		Dim strMsg As String
		ControlBox = False
		txtLog.Clear()
		strMsg = _
			Application.ProductName & " v" & clsStringUtils.StringBefore(Application.ProductVersion, ".", True, 2)
		strMsg &= " (Computer=" & Environment.MachineName & ", User=" & Environment.UserName & ") "
		strMsg &= "--------------------------------------------------------------"
		LogAppend(strMsg)
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Append a message to the log.</summary>
	''' <param name="strMsg">Message to append.</param>
	''' <param name="bNewlineBefore">Precede with a CR before?</param>
	''' <param name="bStampDate">Prepend a timestamp on the line?</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogAppend(ByVal strMsg As String, Optional ByVal bNewlineBefore As Boolean = True, _
		Optional ByVal bStampDate As Boolean = False)

		' TIMESTAMP
		Dim strDate As String = ""
		With txtLog
			If bNewlineBefore Then
				' NEWLINE GOES BEFORE, NOT AFTER MESSAGE, OTHERWISE IT APPEARS BLANK
				If .TextLength > 0 Then strDate &= Environment.NewLine
				' The timestamp is added only together with the newline, so bStampDate has no
				' effect when bNewlineBefore is False. Now() is printed in the current culture's
				' date format.
				If bStampDate Then strDate &= Now() & " "
			End If

			' APPEND STRING
			.AppendText(strDate + strMsg)
		End With

		' Pumps pending window messages so the log repaints while the caller keeps the UI thread
		' busy. Clicks and other events can also run inside this call.
		Application.DoEvents()
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Close log.</summary>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogEnd() 'XOBJEND
		Dim strMsg As String

		' LOG
		LogAppend("--------------------------------------------------------------")
		strMsg = "Finished.  You may close this window." & Environment.NewLine
		LogAppend(strMsg)

		' SHOW USER CLOSE OPTION     
		ControlBox = True
	End Sub

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Save log text to a file in a folder.</summary>
	''' <param name="strFoldername">Path to a folder to put the log in.</param>
	''' <param name="strLogfilename">Name of the log file; empty for a dated name.</param>
	''' <param name="bSuppressDisplay">Do not append the log file name to the log?</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogToFolder( _
		ByVal strFoldername As String, _
		Optional ByVal strLogfilename As String = "", _
		Optional ByVal bSuppressDisplay As Boolean = False)

		' CREATE LOG FOLDER IF NOT EXISTS
		If Not clsFileUtils.FileExists(strFoldername) Then clsFileUtils.FolderCreate(strFoldername)
		If strLogfilename = "" Then
			' Hyphens replace colons in the time because ":" is not allowed in Windows file names.
			' The name has minute resolution, so two saves in the same minute share a base name.
			strLogfilename = strFoldername & "\" & Application.ProductName & " " & Format(Now(), "yyyy-MM-dd HH-mm") & ".txt"
			strLogfilename = clsFileUtils.FileUniqueName(strLogfilename, "_v")
		Else
			' A given name is joined to the folder, so it must be a bare file name, not a full
			' path.
			strLogfilename = strFoldername & "\" & strLogfilename
		End If
		' The LOGFILE line is appended before the write, so the saved file records its own path.
		If bSuppressDisplay = False Then
			' SHOW LOGFILENAME
			LogAppend("LOGFILE=" & strLogfilename)
		End If

		' SAVE LOG
		clsFileUtils.FileWrite(strLogfilename, txtLog.Text)
	End Sub

	Public Sub LogToEmail(ByVal strServer As String, ByVal strFrom As String, ByVal strTo As String, _
		ByVal strSubject As String, Optional ByVal bIncludeFooter As Boolean = True, _
		Optional ByVal strAttachfile As String = "", Optional ByVal bSmtpAuth As Boolean = False, _
		Optional ByVal strSmtpUser As String = "", Optional ByVal strSmtpPassword As String = "")
		Dim strBody As String

		strBody = Environment.NewLine & Environment.NewLine
		strBody &= "------------------------" & Environment.NewLine
		strBody &= "Outlook Users:" & Environment.NewLine & Environment.NewLine
		strBody &= "To improve the line break format of these messages:" + Environment.NewLine
		strBody &= "1. Tools... Options (menu)" & Environment.NewLine
		strBody &= "2. Preferences (tab)... Email Options (button)" & Environment.NewLine
		strBody &= "3. Uncheck 'Remove extra line breaks in plain text messages'" + Environment.NewLine

		' The log text, followed by the footer built above when bIncludeFooter.
		Using msg As New System.Net.Mail.MailMessage(strFrom, strTo, strSubject, txtLog.Text & If(bIncludeFooter, strBody, ""))
			If strAttachfile <> "" Then msg.Attachments.Add(New System.Net.Mail.Attachment(strAttachfile))
			Dim smtp As New System.Net.Mail.SmtpClient(strServer)
			If bSmtpAuth Then smtp.Credentials = New System.Net.NetworkCredential(strSmtpUser, strSmtpPassword)
			smtp.Send(msg)
		End Using
	End Sub
#End Region

#Region "EVENTS"
	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Set the text font.
	''' </summary>
	''' <param name="fntText">Display font to change to.</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Sub LogFont(ByVal fntText As System.Drawing.Font)
		''' Verified: Font settings are not stored on Form.
		txtLog.Font = fntText
	End Sub

#End Region

#Region "EVENTS"
	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Lets pending window messages run whenever the log text changes.</summary>
	''' ----------------------------------------------------------------------------------------------------
	Private Sub txtLog_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLog.TextChanged
		' Every text change, including each LogAppend, pumps window messages here as well.
		Application.DoEvents()
	End Sub

	Private Sub frmLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub
#End Region

End Class
