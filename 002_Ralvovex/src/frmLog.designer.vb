Partial Class frmLog
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.txtLog = New System.Windows.Forms.TextBox()
		Me.SuspendLayout()
		'
		'txtLog
		'
		Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtLog.Location = New System.Drawing.Point(0, 0)
		Me.txtLog.Multiline = True
		Me.txtLog.Name = "txtLog"
		Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtLog.Size = New System.Drawing.Size(706, 382)
		Me.txtLog.TabIndex = 0
		'
		'frmLog
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(706, 382)
		Me.Controls.Add(Me.txtLog)
		Me.Name = "frmLog"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Log"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents txtLog As System.Windows.Forms.TextBox

End Class
