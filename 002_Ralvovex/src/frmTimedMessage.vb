''' <summary>
''' Shows a message with a per-second countdown and, when it runs out, closes with the chosen
''' default answer. Callers fill the texts with SetInfo, choose the default with DefaultButton, then
''' call TimerStart. Each tick decrements intTimeLeft and ends through Go or Cancel, which stop the
''' timer, set bResult and close the form, so bResult is True only for the OK outcome.
''' </summary>
Public Class frmTimedMessage
    Public intTimeLeft As Integer
    Public bResult As Boolean = False

#Region " Windows Form Designer generated code "

    Public Enum enumButton
        OK
        Cancel
    End Enum

    ''' <summary>
    ''' Starts as OK, so if DefaultButton is never called the countdown ends as if OK were clicked.
    ''' </summary>
    Dim btnDefault As enumButton = enumButton.OK

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub tmrSecond_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSecond.Tick
        intTimeLeft -= 1
        lblSeconds.Text = intTimeLeft.ToString & " secs"
        ' Testing <= rather than = means a start of zero or below still ends on the first tick,
        ' e.g. TimerStart(0) ticks to -1 and closes.
        If intTimeLeft <= 0 Then
            If btnDefault = enumButton.OK Then
                Go()
            Else
                Cancel()
            End If
        End If
    End Sub

    Public Sub TimerStart(Optional ByVal intSecs As Integer = 10)
        intTimeLeft = intSecs
        tmrSecond.Enabled = True
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Go()
    End Sub

    ''' <summary>
    ''' Also makes the matching button the form's AcceptButton, so Enter gives the same answer the
    ''' countdown would; SetInfo rewrites lblSecDescription with the OK caption, so call SetInfo
    ''' before DefaultButton(Cancel) to keep the Cancel wording.
    ''' </summary>
    Public Sub DefaultButton(ByVal tmdButton As enumButton)
        btnDefault = tmdButton
        If btnDefault = enumButton.OK Then
            Me.AcceptButton = btnGo
            lblSecDescription.Text = "Time until 'OK'"
        Else
            lblSecDescription.Text = "Time until 'Cancel'"
            Me.AcceptButton = btnCancel
        End If
        Me.AcceptButton.NotifyDefault(True)
    End Sub

    Private Sub Go()
        tmrSecond.Enabled = False
        bResult = True
        Me.Close()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Cancel()
        tmrSecond.Enabled = False
        bResult = False
        Me.Close()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Only halts the countdown; the form stays open until OK or Cancel is clicked.
        tmrSecond.Enabled = False
        btnStop.Enabled = False
    End Sub

    Public Sub SetInfo(ByVal strMsg As String, Optional ByVal strOK As String = "OK", Optional ByVal strCancel As String = "Cancel")
        btnGo.Text = strOK
        ' An empty cancel caption hides the Cancel button, leaving OK as the only button.
        If strCancel = "" Then
            btnCancel.Visible = False
        Else
            btnCancel.Text = strCancel
        End If
        lblInfo.Text = strMsg
        lblSecDescription.Text = "Time until '" & strOK & "'"
    End Sub

    Private Sub frmTimedMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
