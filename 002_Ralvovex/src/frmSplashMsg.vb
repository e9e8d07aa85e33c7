Imports System.Windows.Forms

Public Class frmSplashMsg

	Private colString As New System.Collections.Specialized.StringCollection
	Private intMsgMilliseconds As Integer = 100
	Private dtStartTime As DateTime

	Private Sub frmSplashMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblMsg.Text = ""
		txtHistory.Text = ""
		Me.Text = ""
		Me.tmrNextmsg.Enabled = False
		' A 10 ms first interval shows the first queued message almost at once. Each tick then
		' resets the interval to the per-message delay given to the constructor.
		tmrNextmsg.Interval = 10
	End Sub

	Public Sub CloseTimed(Optional ByVal intMilliseconds As Integer = 3000)
		' WITHOUT BRINGING THE SCREEN INTO VIEW, TAKE CARE OF CLOSING WHEN TIMER IS UP.
		System.Threading.Thread.Sleep(intMilliseconds)
		Me.Close()
	End Sub

	Public Sub CloseAfterQueue()
		Me.colString.Add("(Done)")
		tmrNextmsg.Enabled = True
	End Sub

	Public Sub QueueMsg(ByVal strMsg As String)
		' ADD TO QUEUE.
		colString.Add(strMsg)

		' WORKER SHOULD KEEP READING 'EM
		tmrNextmsg.Enabled = True
	End Sub

	Private Sub tmrNextmsg_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrNextmsg.Tick
		tmrNextmsg.Interval = intMsgMilliseconds
		If colString.Count > 0 Then
			' The outgoing label text moves into the history, so txtHistory trails lblMsg by one
			' message.
			txtHistory.AppendText(Environment.NewLine & lblMsg.Text)
			lblMsg.Text = colString.Item(0)
			Me.Refresh()
			If (DateTime.Now - dtStartTime).TotalMilliseconds > 3000 Then
				Me.BringToFront()
			End If
			colString.RemoveAt(0)
		End If

		' Any message reading "(Done)" closes the form once it is displayed.
		If lblMsg.Text = "(Done)" Then
			System.Threading.Thread.Sleep(100)
			Me.Close()
		End If
		If colString.Count = 0 Then
			Me.tmrNextmsg.Enabled = False
		End If
	End Sub

	Public Sub New(Optional ByVal intMill As Integer = 1000)
		MyBase.New()

		'This call is required by the Windows Form Designer.

		InitializeComponent()

		'Add any initialization after the InitializeComponent() call.
		Me.intMsgMilliseconds = intMill
		Me.dtStartTime = System.DateTime.Now
	End Sub

End Class
