<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStores
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TbStoresDataGridView = New System.Windows.Forms.DataGridView()
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colProfile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFolder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEntryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.TbStoresDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TbStoresDataGridView
        '
        Me.TbStoresDataGridView.AllowUserToAddRows = False
        Me.TbStoresDataGridView.AllowUserToDeleteRows = False
        Me.TbStoresDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TbStoresDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelect, Me.colProfile, Me.colName, Me.colFolder, Me.colFile, Me.colEntryID})
        Me.TbStoresDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.TbStoresDataGridView.Name = "TbStoresDataGridView"
        Me.TbStoresDataGridView.RowHeadersVisible = False
        Me.TbStoresDataGridView.Size = New System.Drawing.Size(560, 208)
        Me.TbStoresDataGridView.TabIndex = 0
        '
        'colSelect
        '
        Me.colSelect.HeaderText = "Search"
        Me.colSelect.Name = "colSelect"
        '
        'colProfile
        '
        Me.colProfile.HeaderText = "Profile"
        Me.colProfile.Name = "colProfile"
        Me.colProfile.ReadOnly = True
        '
        'colName
        '
        Me.colName.HeaderText = "Store"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'colFolder
        '
        Me.colFolder.HeaderText = "Folder"
        Me.colFolder.Name = "colFolder"
        Me.colFolder.ReadOnly = True
        '
        'colFile
        '
        Me.colFile.HeaderText = "File"
        Me.colFile.Name = "colFile"
        Me.colFile.ReadOnly = True
        '
        'colEntryID
        '
        Me.colEntryID.HeaderText = "EntryID"
        Me.colEntryID.Name = "colEntryID"
        Me.colEntryID.ReadOnly = True
        Me.colEntryID.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(416, 228)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(497, 228)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmStores
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(584, 261)
        Me.Controls.Add(Me.TbStoresDataGridView)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmStores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the stores to search"
        CType(Me.TbStoresDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TbStoresDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colProfile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEntryID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
