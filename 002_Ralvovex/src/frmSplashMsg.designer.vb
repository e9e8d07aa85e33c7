<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashMsg
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lblMsg = New System.Windows.Forms.Label()
		Me.txtHistory = New System.Windows.Forms.TextBox()
		Me.tmrNextmsg = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'lblMsg
		'
		Me.lblMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblMsg.AutoSize = True
		Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMsg.Location = New System.Drawing.Point(12, 61)
		Me.lblMsg.Name = "lblMsg"
		Me.lblMsg.Size = New System.Drawing.Size(43, 13)
		Me.lblMsg.TabIndex = 0
		Me.lblMsg.Text = "lblMsg"
		'
		'txtHistory
		'
		Me.txtHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.txtHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtHistory.Location = New System.Drawing.Point(15, 9)
		Me.txtHistory.Multiline = True
		Me.txtHistory.Name = "txtHistory"
		Me.txtHistory.ReadOnly = True
		Me.txtHistory.Size = New System.Drawing.Size(213, 41)
		Me.txtHistory.TabIndex = 2
		Me.txtHistory.Text = "txtHistory"
		Me.txtHistory.WordWrap = False
		'
		'tmrNextmsg
		'
		Me.tmrNextmsg.Interval = 1000
		'
		'frmSplashMsg
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(240, 87)
		Me.ControlBox = False
		Me.Controls.Add(Me.txtHistory)
		Me.Controls.Add(Me.lblMsg)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "frmSplashMsg"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmSplashMsg"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lblMsg As System.Windows.Forms.Label
	Friend WithEvents txtHistory As System.Windows.Forms.TextBox
	Friend WithEvents tmrNextmsg As System.Windows.Forms.Timer
End Class
