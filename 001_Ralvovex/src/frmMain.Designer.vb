Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.lnklblProfiles = New System.Windows.Forms.LinkLabel()
		Me.lblProfile = New System.Windows.Forms.Label()
		Me.lblSearchHere = New System.Windows.Forms.Label()
		Me.lnklblSelectStores = New System.Windows.Forms.LinkLabel()
		Me.dgvStores = New System.Windows.Forms.DataGridView()
		Me.PSTName = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Folder = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.File = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.EntryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.intItems = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.intSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cmnuGridStores = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.tsmi_Stores_Refresh = New System.Windows.Forms.ToolStripMenuItem()
		Me.tsmi_Stores_Open = New System.Windows.Forms.ToolStripMenuItem()
		Me.tsmi_Stores_SelectPSTs = New System.Windows.Forms.ToolStripMenuItem()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.tabSource = New System.Windows.Forms.TabPage()
		Me.lnklblRefreshStore = New System.Windows.Forms.LinkLabel()
		Me.lnklblOpenStore = New System.Windows.Forms.LinkLabel()
		Me.lblSteps1 = New System.Windows.Forms.Label()
		Me.lblSteps2 = New System.Windows.Forms.Label()
		Me.picLogoSearch = New System.Windows.Forms.PictureBox()
		Me.strProfile = New System.Windows.Forms.TextBox()
		Me.tabResults = New System.Windows.Forms.TabPage()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.rbFolderResultsOne = New System.Windows.Forms.RadioButton()
		Me.rbFolderResultsOrig = New System.Windows.Forms.RadioButton()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblSteps4 = New System.Windows.Forms.Label()
		Me.lnklblResetResults = New System.Windows.Forms.LinkLabel()
		Me.lblPSTName = New System.Windows.Forms.Label()
		Me.pnlSplit = New System.Windows.Forms.Panel()
		Me.chkSplitDate = New System.Windows.Forms.CheckBox()
		Me.cboDateScale = New System.Windows.Forms.ComboBox()
		Me.chkSplitSize = New System.Windows.Forms.CheckBox()
		Me.cboSizeScale = New System.Windows.Forms.ComboBox()
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
		Me.lblPSTFilename2 = New System.Windows.Forms.Label()
		Me.lblwiththis = New System.Windows.Forms.Label()
		Me.lblSteps3 = New System.Windows.Forms.Label()
		Me.chkMergeAsk = New System.Windows.Forms.CheckBox()
		Me.txtTargetBaseName = New System.Windows.Forms.TextBox()
		Me.ucFldTarget = New Ralvovex.ucFolderBrowse()
		Me.tabCriteria = New System.Windows.Forms.TabPage()
		Me.chkIncludeDeleted = New System.Windows.Forms.CheckBox()
		Me.lblSteps5 = New System.Windows.Forms.Label()
		Me.lnklblResetSearch = New System.Windows.Forms.LinkLabel()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.chkTextHidden = New System.Windows.Forms.CheckBox()
		Me.rbTextOr = New System.Windows.Forms.RadioButton()
		Me.rbTextAnd = New System.Windows.Forms.RadioButton()
		Me.lblinMessages = New System.Windows.Forms.Label()
		Me.txtWordsBody = New System.Windows.Forms.TextBox()
		Me.lblInSubjs = New System.Windows.Forms.Label()
		Me.txtWordsSubject = New System.Windows.Forms.TextBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.chkAddresssHidden = New System.Windows.Forms.CheckBox()
		Me.rbAddressesOr = New System.Windows.Forms.RadioButton()
		Me.rbAddressesAnd = New System.Windows.Forms.RadioButton()
		Me.lblRcvdby = New System.Windows.Forms.Label()
		Me.txtAddrRcvd = New System.Windows.Forms.TextBox()
		Me.lblSentby = New System.Windows.Forms.Label()
		Me.txtAddrSent = New System.Windows.Forms.TextBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.txtDatePrior = New System.Windows.Forms.TextBox()
		Me.lnklblDateExamples = New System.Windows.Forms.LinkLabel()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.numMonths = New System.Windows.Forms.NumericUpDown()
		Me.txtDateFilters = New System.Windows.Forms.TextBox()
		Me.rbDateRngRanges = New System.Windows.Forms.RadioButton()
		Me.rbDateRngPrior = New System.Windows.Forms.RadioButton()
		Me.rbDateRngMnths = New System.Windows.Forms.RadioButton()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.rbDateTypeRcvd = New System.Windows.Forms.RadioButton()
		Me.rbDateTypeMod = New System.Windows.Forms.RadioButton()
		Me.chkFilterDates = New System.Windows.Forms.CheckBox()
		Me.chkDateTypeHidden = New System.Windows.Forms.CheckBox()
		Me.tabSearch = New System.Windows.Forms.TabPage()
		Me.lblSearchStats = New System.Windows.Forms.Label()
		Me.lblStats = New System.Windows.Forms.Label()
		Me.lblStatus = New System.Windows.Forms.Label()
		Me.pnlStart = New System.Windows.Forms.Panel()
		Me.lblSteps7 = New System.Windows.Forms.Label()
		Me.picLogoStart = New System.Windows.Forms.PictureBox()
		Me.btnStart = New System.Windows.Forms.Button()
		Me.lblTime = New System.Windows.Forms.Label()
		Me.lblRemainingTxt = New System.Windows.Forms.Label()
		Me.pbarSearch = New System.Windows.Forms.ProgressBar()
		Me.TabControl2 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.lnklblRefreshPST = New System.Windows.Forms.LinkLabel()
		Me.dgvPSTFiles = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.lngHits = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.strSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cmnuGridPSTs = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.tsmi_PSTs_Refresh = New System.Windows.Forms.ToolStripMenuItem()
		Me.tsmi_PSTs_Open = New System.Windows.Forms.ToolStripMenuItem()
		Me.TbPSTsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
		Me.frmDsetApp = New Ralvovex.dsetApp()
		Me.lnklblOpenPST = New System.Windows.Forms.LinkLabel()
		Me.TabPage6 = New System.Windows.Forms.TabPage()
		Me.lblAddrStats = New System.Windows.Forms.Label()
		Me.btnFilterAddr = New System.Windows.Forms.Button()
		Me.txtFilterAddr = New System.Windows.Forms.TextBox()
		Me.lblCountAddr = New System.Windows.Forms.Label()
		Me.dgvAddresses = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.TbAddressesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
		Me.TabPage7 = New System.Windows.Forms.TabPage()
		Me.lblDaysStat = New System.Windows.Forms.Label()
		Me.dgvDays = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.TbDaysBindingSource = New System.Windows.Forms.BindingSource(Me.components)
		Me.lblDaysCount = New System.Windows.Forms.Label()
		Me.pnlLogging = New System.Windows.Forms.Panel()
		Me.lblSteps6 = New System.Windows.Forms.Label()
		Me.cboOperation = New System.Windows.Forms.ComboBox()
		Me.cboLogging = New System.Windows.Forms.ComboBox()
		Me.lnklblExploreLogs = New System.Windows.Forms.LinkLabel()
		Me.lblOperation = New System.Windows.Forms.Label()
		Me.lblLogging = New System.Windows.Forms.Label()
		Me.chkStatsDays = New System.Windows.Forms.CheckBox()
		Me.chkStatsAddresses = New System.Windows.Forms.CheckBox()
		Me.tabAbout = New System.Windows.Forms.TabPage()
		Me.txtVersionHistory = New System.Windows.Forms.TextBox()
		Me.lnklblReadme = New System.Windows.Forms.LinkLabel()
		Me.lnklblRalvovex = New System.Windows.Forms.LinkLabel()
		Me.picLogoRalvovex = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblProduct = New System.Windows.Forms.Label()
		Me.picLogoAbout = New System.Windows.Forms.PictureBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		CType(Me.dgvStores, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.cmnuGridStores.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.tabSource.SuspendLayout()
		CType(Me.picLogoSearch, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabResults.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.pnlSplit.SuspendLayout()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabCriteria.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		CType(Me.numMonths, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox5.SuspendLayout()
		Me.tabSearch.SuspendLayout()
		Me.pnlStart.SuspendLayout()
		CType(Me.picLogoStart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabControl2.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		CType(Me.dgvPSTFiles, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.cmnuGridPSTs.SuspendLayout()
		CType(Me.TbPSTsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.frmDsetApp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage6.SuspendLayout()
		CType(Me.dgvAddresses, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TbAddressesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage7.SuspendLayout()
		CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TbDaysBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlLogging.SuspendLayout()
		Me.tabAbout.SuspendLayout()
		CType(Me.picLogoRalvovex, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picLogoAbout, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lnklblProfiles
		'
		Me.lnklblProfiles.AutoSize = True
		Me.lnklblProfiles.Location = New System.Drawing.Point(89, 7)
		Me.lnklblProfiles.Name = "lnklblProfiles"
		Me.lnklblProfiles.Size = New System.Drawing.Size(106, 13)
		Me.lnklblProfiles.TabIndex = 1
		Me.lnklblProfiles.TabStop = True
		Me.lnklblProfiles.Text = "select Outlook profile"
		'
		'lblProfile
		'
		Me.lblProfile.AutoSize = True
		Me.lblProfile.Location = New System.Drawing.Point(33, 32)
		Me.lblProfile.Name = "lblProfile"
		Me.lblProfile.Size = New System.Drawing.Size(36, 13)
		Me.lblProfile.TabIndex = 2
		Me.lblProfile.Text = "Profile"
		'
		'lblSearchHere
		'
		Me.lblSearchHere.AutoSize = True
		Me.lblSearchHere.Location = New System.Drawing.Point(6, 95)
		Me.lblSearchHere.Name = "lblSearchHere"
		Me.lblSearchHere.Size = New System.Drawing.Size(65, 13)
		Me.lblSearchHere.TabIndex = 5
		Me.lblSearchHere.Text = "Search here"
		'
		'lnklblSelectStores
		'
		Me.lnklblSelectStores.AutoSize = True
		Me.lnklblSelectStores.Location = New System.Drawing.Point(89, 75)
		Me.lnklblSelectStores.Name = "lnklblSelectStores"
		Me.lnklblSelectStores.Size = New System.Drawing.Size(191, 13)
		Me.lnklblSelectStores.TabIndex = 6
		Me.lnklblSelectStores.TabStop = True
		Me.lnklblSelectStores.Text = "select PSTs to search / manage profile"
		'
		'dgvStores
		'
		Me.dgvStores.AllowUserToAddRows = False
		Me.dgvStores.AllowUserToDeleteRows = False
		Me.dgvStores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvStores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvStores.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgvStores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvStores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PSTName, Me.Folder, Me.File, Me.EntryID, Me.intItems, Me.intSize})
		Me.dgvStores.ContextMenuStrip = Me.cmnuGridStores
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvStores.DefaultCellStyle = DataGridViewCellStyle2
		Me.dgvStores.Location = New System.Drawing.Point(75, 95)
		Me.dgvStores.Name = "dgvStores"
		Me.dgvStores.ReadOnly = True
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvStores.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.dgvStores.RowHeadersVisible = False
		Me.dgvStores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvStores.Size = New System.Drawing.Size(496, 474)
		Me.dgvStores.TabIndex = 7
		'
		'PSTName
		'
		Me.PSTName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.PSTName.HeaderText = "PSTName"
		Me.PSTName.Name = "PSTName"
		Me.PSTName.ReadOnly = True
		Me.PSTName.Width = 81
		'
		'Folder
		'
		Me.Folder.HeaderText = "Folder"
		Me.Folder.Name = "Folder"
		Me.Folder.ReadOnly = True
		Me.Folder.Width = 61
		'
		'File
		'
		Me.File.HeaderText = "File"
		Me.File.Name = "File"
		Me.File.ReadOnly = True
		Me.File.Width = 48
		'
		'EntryID
		'
		Me.EntryID.HeaderText = "EntryID"
		Me.EntryID.Name = "EntryID"
		Me.EntryID.ReadOnly = True
		Me.EntryID.Visible = False
		Me.EntryID.Width = 67
		'
		'intItems
		'
		Me.intItems.HeaderText = "Items"
		Me.intItems.Name = "intItems"
		Me.intItems.ReadOnly = True
		Me.intItems.Width = 57
		'
		'intSize
		'
		Me.intSize.HeaderText = "Size"
		Me.intSize.Name = "intSize"
		Me.intSize.ReadOnly = True
		Me.intSize.Width = 52
		'
		'cmnuGridStores
		'
		Me.cmnuGridStores.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_Stores_Refresh, Me.tsmi_Stores_Open, Me.tsmi_Stores_SelectPSTs})
		Me.cmnuGridStores.Name = "cmnuGrid"
		Me.cmnuGridStores.Size = New System.Drawing.Size(223, 70)
		'
		'tsmi_Stores_Refresh
		'
		Me.tsmi_Stores_Refresh.Name = "tsmi_Stores_Refresh"
		Me.tsmi_Stores_Refresh.Size = New System.Drawing.Size(222, 22)
		Me.tsmi_Stores_Refresh.Text = "Refresh"
		'
		'tsmi_Stores_Open
		'
		Me.tsmi_Stores_Open.Name = "tsmi_Stores_Open"
		Me.tsmi_Stores_Open.Size = New System.Drawing.Size(222, 22)
		Me.tsmi_Stores_Open.Text = "Open Containing Folder"
		'
		'tsmi_Stores_SelectPSTs
		'
		Me.tsmi_Stores_SelectPSTs.Name = "tsmi_Stores_SelectPSTs"
		Me.tsmi_Stores_SelectPSTs.Size = New System.Drawing.Size(222, 22)
		Me.tsmi_Stores_SelectPSTs.Text = "Select PSTs / Manage Profile"
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.tabSource)
		Me.TabControl1.Controls.Add(Me.tabResults)
		Me.TabControl1.Controls.Add(Me.tabCriteria)
		Me.TabControl1.Controls.Add(Me.tabSearch)
		Me.TabControl1.Controls.Add(Me.tabAbout)
		Me.TabControl1.Location = New System.Drawing.Point(5, 3)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(592, 601)
		Me.TabControl1.TabIndex = 13
		'
		'tabSource
		'
		Me.tabSource.Controls.Add(Me.lnklblRefreshStore)
		Me.tabSource.Controls.Add(Me.lnklblOpenStore)
		Me.tabSource.Controls.Add(Me.lblSteps1)
		Me.tabSource.Controls.Add(Me.lblSteps2)
		Me.tabSource.Controls.Add(Me.picLogoSearch)
		Me.tabSource.Controls.Add(Me.dgvStores)
		Me.tabSource.Controls.Add(Me.lnklblProfiles)
		Me.tabSource.Controls.Add(Me.lblProfile)
		Me.tabSource.Controls.Add(Me.strProfile)
		Me.tabSource.Controls.Add(Me.lblSearchHere)
		Me.tabSource.Controls.Add(Me.lnklblSelectStores)
		Me.tabSource.Location = New System.Drawing.Point(4, 22)
		Me.tabSource.Name = "tabSource"
		Me.tabSource.Padding = New System.Windows.Forms.Padding(3)
		Me.tabSource.Size = New System.Drawing.Size(584, 575)
		Me.tabSource.TabIndex = 0
		Me.tabSource.Text = "Search here"
		Me.tabSource.UseVisualStyleBackColor = True
		'
		'lnklblRefreshStore
		'
		Me.lnklblRefreshStore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblRefreshStore.AutoSize = True
		Me.lnklblRefreshStore.Location = New System.Drawing.Point(353, 75)
		Me.lnklblRefreshStore.Name = "lnklblRefreshStore"
		Me.lnklblRefreshStore.Size = New System.Drawing.Size(100, 13)
		Me.lnklblRefreshStore.TabIndex = 19
		Me.lnklblRefreshStore.TabStop = True
		Me.lnklblRefreshStore.Text = "refresh items / sizes"
		'
		'lnklblOpenStore
		'
		Me.lnklblOpenStore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblOpenStore.AutoSize = True
		Me.lnklblOpenStore.Location = New System.Drawing.Point(459, 75)
		Me.lnklblOpenStore.Name = "lnklblOpenStore"
		Me.lnklblOpenStore.Size = New System.Drawing.Size(112, 13)
		Me.lnklblOpenStore.TabIndex = 18
		Me.lnklblOpenStore.TabStop = True
		Me.lnklblOpenStore.Text = "open containing folder"
		'
		'lblSteps1
		'
		Me.lblSteps1.AutoSize = True
		Me.lblSteps1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps1.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps1.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps1.Location = New System.Drawing.Point(72, 7)
		Me.lblSteps1.Name = "lblSteps1"
		Me.lblSteps1.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps1.TabIndex = 11
		Me.lblSteps1.Text = "1"
		Me.ToolTip1.SetToolTip(Me.lblSteps1, "Follow these step numbers")
		'
		'lblSteps2
		'
		Me.lblSteps2.AutoSize = True
		Me.lblSteps2.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps2.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps2.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps2.Location = New System.Drawing.Point(72, 75)
		Me.lblSteps2.Name = "lblSteps2"
		Me.lblSteps2.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps2.TabIndex = 10
		Me.lblSteps2.Text = "2"
		Me.ToolTip1.SetToolTip(Me.lblSteps2, "Follow these step numbers")
		'
		'picLogoSearch
		'
		Me.picLogoSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.picLogoSearch.InitialImage = Nothing
		Me.picLogoSearch.Location = New System.Drawing.Point(523, 7)
		Me.picLogoSearch.Name = "picLogoSearch"
		Me.picLogoSearch.Size = New System.Drawing.Size(48, 48)
		Me.picLogoSearch.TabIndex = 9
		Me.picLogoSearch.TabStop = False
		'
		'strProfile
		'
		Me.strProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.strProfile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strProfile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.strProfile.Location = New System.Drawing.Point(75, 29)
		Me.strProfile.Name = "strProfile"
		Me.strProfile.ReadOnly = True
		Me.strProfile.Size = New System.Drawing.Size(379, 20)
		Me.strProfile.TabIndex = 3
		Me.strProfile.Text = My.MySettings.Default.strProfile
		'
		'tabResults
		'
		Me.tabResults.Controls.Add(Me.GroupBox4)
		Me.tabResults.Controls.Add(Me.Label4)
		Me.tabResults.Controls.Add(Me.lblSteps4)
		Me.tabResults.Controls.Add(Me.lnklblResetResults)
		Me.tabResults.Controls.Add(Me.lblPSTName)
		Me.tabResults.Controls.Add(Me.pnlSplit)
		Me.tabResults.Controls.Add(Me.lblPSTFilename2)
		Me.tabResults.Controls.Add(Me.lblwiththis)
		Me.tabResults.Controls.Add(Me.lblSteps3)
		Me.tabResults.Controls.Add(Me.chkMergeAsk)
		Me.tabResults.Controls.Add(Me.txtTargetBaseName)
		Me.tabResults.Controls.Add(Me.ucFldTarget)
		Me.tabResults.Location = New System.Drawing.Point(4, 22)
		Me.tabResults.Name = "tabResults"
		Me.tabResults.Padding = New System.Windows.Forms.Padding(3)
		Me.tabResults.Size = New System.Drawing.Size(584, 575)
		Me.tabResults.TabIndex = 1
		Me.tabResults.Text = "Results go here"
		Me.tabResults.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.rbFolderResultsOne)
		Me.GroupBox4.Controls.Add(Me.rbFolderResultsOrig)
		Me.GroupBox4.Location = New System.Drawing.Point(143, 77)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(262, 72)
		Me.GroupBox4.TabIndex = 50
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Resulting message folders"
		'
		'rbFolderResultsOne
		'
		Me.rbFolderResultsOne.AutoSize = True
		Me.rbFolderResultsOne.Location = New System.Drawing.Point(15, 42)
		Me.rbFolderResultsOne.Name = "rbFolderResultsOne"
		Me.rbFolderResultsOne.Size = New System.Drawing.Size(209, 17)
		Me.rbFolderResultsOne.TabIndex = 1
		Me.rbFolderResultsOne.Text = "All results in one 'Search Results' folder"
		Me.rbFolderResultsOne.UseVisualStyleBackColor = True
		'
		'rbFolderResultsOrig
		'
		Me.rbFolderResultsOrig.AutoSize = True
		Me.rbFolderResultsOrig.Checked = My.MySettings.Default.bRetainFolderStructure
		Me.rbFolderResultsOrig.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bRetainFolderStructure", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.rbFolderResultsOrig.Location = New System.Drawing.Point(15, 19)
		Me.rbFolderResultsOrig.Name = "rbFolderResultsOrig"
		Me.rbFolderResultsOrig.Size = New System.Drawing.Size(136, 17)
		Me.rbFolderResultsOrig.TabIndex = 0
		Me.rbFolderResultsOrig.TabStop = True
		Me.rbFolderResultsOrig.Text = "Same folders as original"
		Me.rbFolderResultsOrig.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(25, 35)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(110, 13)
		Me.Label4.TabIndex = 47
		Me.Label4.Tag = ""
		Me.Label4.Text = "PSTs go in this folder:"
		'
		'lblSteps4
		'
		Me.lblSteps4.AutoSize = True
		Me.lblSteps4.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps4.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps4.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps4.Location = New System.Drawing.Point(28, 158)
		Me.lblSteps4.Name = "lblSteps4"
		Me.lblSteps4.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps4.TabIndex = 39
		Me.lblSteps4.Text = "4"
		Me.ToolTip1.SetToolTip(Me.lblSteps4, "Follow these step numbers")
		'
		'lnklblResetResults
		'
		Me.lnklblResetResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblResetResults.AutoSize = True
		Me.lnklblResetResults.Location = New System.Drawing.Point(467, 8)
		Me.lnklblResetResults.Name = "lnklblResetResults"
		Me.lnklblResetResults.Size = New System.Drawing.Size(103, 13)
		Me.lnklblResetResults.TabIndex = 41
		Me.lnklblResetResults.TabStop = True
		Me.lnklblResetResults.Text = "Reset these settings"
		'
		'lblPSTName
		'
		Me.lblPSTName.AutoSize = True
		Me.lblPSTName.ForeColor = System.Drawing.Color.Blue
		Me.lblPSTName.Location = New System.Drawing.Point(171, 313)
		Me.lblPSTName.Name = "lblPSTName"
		Me.lblPSTName.Size = New System.Drawing.Size(66, 13)
		Me.lblPSTName.TabIndex = 46
		Me.lblPSTName.Text = "lblPSTName"
		'
		'pnlSplit
		'
		Me.pnlSplit.Controls.Add(Me.chkSplitDate)
		Me.pnlSplit.Controls.Add(Me.cboDateScale)
		Me.pnlSplit.Controls.Add(Me.chkSplitSize)
		Me.pnlSplit.Controls.Add(Me.cboSizeScale)
		Me.pnlSplit.Controls.Add(Me.NumericUpDown1)
		Me.pnlSplit.Location = New System.Drawing.Point(103, 216)
		Me.pnlSplit.Name = "pnlSplit"
		Me.pnlSplit.Size = New System.Drawing.Size(319, 93)
		Me.pnlSplit.TabIndex = 38
		'
		'chkSplitDate
		'
		Me.chkSplitDate.AutoSize = True
		Me.chkSplitDate.Checked = My.MySettings.Default.bSplitByDate
		Me.chkSplitDate.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bSplitByDate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkSplitDate.Location = New System.Drawing.Point(33, 30)
		Me.chkSplitDate.Name = "chkSplitDate"
		Me.chkSplitDate.Size = New System.Drawing.Size(114, 17)
		Me.chkSplitDate.TabIndex = 44
		Me.chkSplitDate.Text = "Split by date each "
		Me.chkSplitDate.UseVisualStyleBackColor = True
		'
		'cboDateScale
		'
		Me.cboDateScale.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strDateScale", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.cboDateScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDateScale.FormattingEnabled = True
		Me.cboDateScale.Items.AddRange(New Object() {"Year", "Quarter", "Month"})
		Me.cboDateScale.Location = New System.Drawing.Point(153, 28)
		Me.cboDateScale.Name = "cboDateScale"
		Me.cboDateScale.Size = New System.Drawing.Size(109, 21)
		Me.cboDateScale.TabIndex = 43
		Me.cboDateScale.Text = My.MySettings.Default.strDateScale
		Me.ToolTip1.SetToolTip(Me.cboDateScale, "Move: Erases msgs from source (recommended)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note - backup your source .PST files!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copy: Copies msgs from source to target" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scan: No action other tha" & _
                "n msg scanning and counting")
		'
		'chkSplitSize
		'
		Me.chkSplitSize.AutoSize = True
		Me.chkSplitSize.Checked = My.MySettings.Default.bSplitPSTs
		Me.chkSplitSize.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bSplitPSTs", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkSplitSize.Location = New System.Drawing.Point(33, 3)
		Me.chkSplitSize.Name = "chkSplitSize"
		Me.chkSplitSize.Size = New System.Drawing.Size(120, 17)
		Me.chkSplitSize.TabIndex = 39
		Me.chkSplitSize.Text = "Split PST files every"
		Me.chkSplitSize.UseVisualStyleBackColor = True
		'
		'cboSizeScale
		'
		Me.cboSizeScale.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strSplitScale", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.cboSizeScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSizeScale.FormattingEnabled = True
		Me.cboSizeScale.Items.AddRange(New Object() {"GB", "MB"})
		Me.cboSizeScale.Location = New System.Drawing.Point(215, 1)
		Me.cboSizeScale.Name = "cboSizeScale"
		Me.cboSizeScale.Size = New System.Drawing.Size(47, 21)
		Me.cboSizeScale.TabIndex = 38
		Me.cboSizeScale.Text = My.MySettings.Default.strSplitScale
		Me.ToolTip1.SetToolTip(Me.cboSizeScale, "MB = Megabytes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "GB = Gigabytes (1024 MB)")
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "intSplitVal", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.NumericUpDown1.Location = New System.Drawing.Point(153, 2)
		Me.NumericUpDown1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDown1.Name = "NumericUpDown1"
		Me.NumericUpDown1.Size = New System.Drawing.Size(56, 20)
		Me.NumericUpDown1.TabIndex = 37
		Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.NumericUpDown1.Value = My.MySettings.Default.intSplitVal
		'
		'lblPSTFilename2
		'
		Me.lblPSTFilename2.AutoSize = True
		Me.lblPSTFilename2.Location = New System.Drawing.Point(51, 313)
		Me.lblPSTFilename2.Name = "lblPSTFilename2"
		Me.lblPSTFilename2.Size = New System.Drawing.Size(114, 13)
		Me.lblPSTFilename2.TabIndex = 45
		Me.lblPSTFilename2.Tag = ""
		Me.lblPSTFilename2.Text = "Sample PST Filename:"
		'
		'lblwiththis
		'
		Me.lblwiththis.AutoSize = True
		Me.lblwiththis.Location = New System.Drawing.Point(25, 187)
		Me.lblwiththis.Name = "lblwiththis"
		Me.lblwiththis.Size = New System.Drawing.Size(211, 13)
		Me.lblwiththis.TabIndex = 10
		Me.lblwiththis.Text = "With this 'base' filename (Don't include .pst)"
		'
		'lblSteps3
		'
		Me.lblSteps3.AutoSize = True
		Me.lblSteps3.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps3.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps3.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps3.Location = New System.Drawing.Point(28, 7)
		Me.lblSteps3.Name = "lblSteps3"
		Me.lblSteps3.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps3.TabIndex = 42
		Me.lblSteps3.Text = "3"
		Me.ToolTip1.SetToolTip(Me.lblSteps3, "Follow these step numbers")
		'
		'chkMergeAsk
		'
		Me.chkMergeAsk.AutoSize = True
		Me.chkMergeAsk.Checked = My.MySettings.Default.bMergeAsk
		Me.chkMergeAsk.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkMergeAsk.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bMergeAsk", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkMergeAsk.Location = New System.Drawing.Point(143, 54)
		Me.chkMergeAsk.Name = "chkMergeAsk"
		Me.chkMergeAsk.Size = New System.Drawing.Size(253, 17)
		Me.chkMergeAsk.TabIndex = 48
		Me.chkMergeAsk.Text = "Ask before merging results into existing PST files"
		Me.chkMergeAsk.UseVisualStyleBackColor = True
		'
		'txtTargetBaseName
		'
		Me.txtTargetBaseName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strTargetBaseName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtTargetBaseName.Location = New System.Drawing.Point(242, 184)
		Me.txtTargetBaseName.Name = "txtTargetBaseName"
		Me.txtTargetBaseName.Size = New System.Drawing.Size(100, 20)
		Me.txtTargetBaseName.TabIndex = 40
		Me.txtTargetBaseName.Text = My.MySettings.Default.strTargetBaseName
		'
		'ucFldTarget
		'
		Me.ucFldTarget.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ucFldTarget.Folderlabel = ""
		Me.ucFldTarget.DataBindings.Add(New System.Windows.Forms.Binding("Folderpath", My.MySettings.Default, "strFolderTarget", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.ucFldTarget.Folderpath = My.MySettings.Default.strFolderTarget
		Me.ucFldTarget.Location = New System.Drawing.Point(142, 31)
		Me.ucFldTarget.Name = "ucFldTarget"
		Me.ucFldTarget.Size = New System.Drawing.Size(399, 26)
		Me.ucFldTarget.TabIndex = 51
		'
		'tabCriteria
		'
		Me.tabCriteria.Controls.Add(Me.chkIncludeDeleted)
		Me.tabCriteria.Controls.Add(Me.lblSteps5)
		Me.tabCriteria.Controls.Add(Me.lnklblResetSearch)
		Me.tabCriteria.Controls.Add(Me.GroupBox3)
		Me.tabCriteria.Controls.Add(Me.GroupBox2)
		Me.tabCriteria.Controls.Add(Me.GroupBox1)
		Me.tabCriteria.Location = New System.Drawing.Point(4, 22)
		Me.tabCriteria.Name = "tabCriteria"
		Me.tabCriteria.Size = New System.Drawing.Size(584, 575)
		Me.tabCriteria.TabIndex = 3
		Me.tabCriteria.Text = "Search Criteria"
		Me.tabCriteria.UseVisualStyleBackColor = True
		'
		'chkIncludeDeleted
		'
		Me.chkIncludeDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkIncludeDeleted.AutoSize = True
		Me.chkIncludeDeleted.Checked = My.MySettings.Default.bIncludeDeleted
		Me.chkIncludeDeleted.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkIncludeDeleted.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bIncludeDeleted", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkIncludeDeleted.Location = New System.Drawing.Point(68, 22)
		Me.chkIncludeDeleted.Name = "chkIncludeDeleted"
		Me.chkIncludeDeleted.Size = New System.Drawing.Size(240, 17)
		Me.chkIncludeDeleted.TabIndex = 41
		Me.chkIncludeDeleted.Text = "Include 'Deleted Items' folder when searching"
		Me.chkIncludeDeleted.UseVisualStyleBackColor = True
		'
		'lblSteps5
		'
		Me.lblSteps5.AutoSize = True
		Me.lblSteps5.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps5.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps5.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps5.Location = New System.Drawing.Point(19, 22)
		Me.lblSteps5.Name = "lblSteps5"
		Me.lblSteps5.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps5.TabIndex = 40
		Me.lblSteps5.Text = "5"
		Me.ToolTip1.SetToolTip(Me.lblSteps5, "Follow these step numbers")
		'
		'lnklblResetSearch
		'
		Me.lnklblResetSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblResetSearch.AutoSize = True
		Me.lnklblResetSearch.Location = New System.Drawing.Point(472, 6)
		Me.lnklblResetSearch.Name = "lnklblResetSearch"
		Me.lnklblResetSearch.Size = New System.Drawing.Size(103, 13)
		Me.lnklblResetSearch.TabIndex = 8
		Me.lnklblResetSearch.TabStop = True
		Me.lnklblResetSearch.Text = "Reset these settings"
		'
		'GroupBox3
		'
		Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox3.Controls.Add(Me.chkTextHidden)
		Me.GroupBox3.Controls.Add(Me.rbTextOr)
		Me.GroupBox3.Controls.Add(Me.rbTextAnd)
		Me.GroupBox3.Controls.Add(Me.lblinMessages)
		Me.GroupBox3.Controls.Add(Me.txtWordsBody)
		Me.GroupBox3.Controls.Add(Me.lblInSubjs)
		Me.GroupBox3.Controls.Add(Me.txtWordsSubject)
		Me.GroupBox3.Location = New System.Drawing.Point(7, 330)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(574, 233)
		Me.GroupBox3.TabIndex = 11
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "and with any of these words/phrases (one per line)"
		'
		'chkTextHidden
		'
		Me.chkTextHidden.AutoSize = True
		Me.chkTextHidden.Checked = My.MySettings.Default.bTextOr
		Me.chkTextHidden.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bTextOr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkTextHidden.Location = New System.Drawing.Point(294, 89)
		Me.chkTextHidden.Name = "chkTextHidden"
		Me.chkTextHidden.Size = New System.Drawing.Size(99, 17)
		Me.chkTextHidden.TabIndex = 13
		Me.chkTextHidden.Text = "chkTextHidden"
		Me.chkTextHidden.UseVisualStyleBackColor = True
		Me.chkTextHidden.Visible = False
		'
		'rbTextOr
		'
		Me.rbTextOr.AutoSize = True
		Me.rbTextOr.Checked = My.MySettings.Default.bTextOr
		Me.rbTextOr.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bTextOr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.rbTextOr.Location = New System.Drawing.Point(208, 88)
		Me.rbTextOr.Name = "rbTextOr"
		Me.rbTextOr.Size = New System.Drawing.Size(34, 17)
		Me.rbTextOr.TabIndex = 12
		Me.rbTextOr.Text = "or"
		Me.rbTextOr.UseVisualStyleBackColor = True
		'
		'rbTextAnd
		'
		Me.rbTextAnd.AutoSize = True
		Me.rbTextAnd.Checked = True
		Me.rbTextAnd.Location = New System.Drawing.Point(159, 88)
		Me.rbTextAnd.Name = "rbTextAnd"
		Me.rbTextAnd.Size = New System.Drawing.Size(43, 17)
		Me.rbTextAnd.TabIndex = 11
		Me.rbTextAnd.TabStop = True
		Me.rbTextAnd.Text = "and"
		Me.rbTextAnd.UseVisualStyleBackColor = True
		'
		'lblinMessages
		'
		Me.lblinMessages.AutoSize = True
		Me.lblinMessages.Location = New System.Drawing.Point(10, 89)
		Me.lblinMessages.Name = "lblinMessages"
		Me.lblinMessages.Size = New System.Drawing.Size(66, 13)
		Me.lblinMessages.TabIndex = 10
		Me.lblinMessages.Text = "in Messages"
		'
		'txtWordsBody
		'
		Me.txtWordsBody.AcceptsReturn = True
		Me.txtWordsBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtWordsBody.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strWordsBody", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtWordsBody.Location = New System.Drawing.Point(11, 107)
		Me.txtWordsBody.Multiline = True
		Me.txtWordsBody.Name = "txtWordsBody"
		Me.txtWordsBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtWordsBody.Size = New System.Drawing.Size(557, 120)
		Me.txtWordsBody.TabIndex = 9
		Me.txtWordsBody.Text = My.MySettings.Default.strWordsBody
		'
		'lblInSubjs
		'
		Me.lblInSubjs.AutoSize = True
		Me.lblInSubjs.Location = New System.Drawing.Point(9, 19)
		Me.lblInSubjs.Name = "lblInSubjs"
		Me.lblInSubjs.Size = New System.Drawing.Size(60, 13)
		Me.lblInSubjs.TabIndex = 8
		Me.lblInSubjs.Text = "In Subjects"
		'
		'txtWordsSubject
		'
		Me.txtWordsSubject.AcceptsReturn = True
		Me.txtWordsSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtWordsSubject.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strWordsSubject", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtWordsSubject.Location = New System.Drawing.Point(11, 35)
		Me.txtWordsSubject.Multiline = True
		Me.txtWordsSubject.Name = "txtWordsSubject"
		Me.txtWordsSubject.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtWordsSubject.Size = New System.Drawing.Size(557, 47)
		Me.txtWordsSubject.TabIndex = 0
		Me.txtWordsSubject.Text = My.MySettings.Default.strWordsSubject
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox2.Controls.Add(Me.chkAddresssHidden)
		Me.GroupBox2.Controls.Add(Me.rbAddressesOr)
		Me.GroupBox2.Controls.Add(Me.rbAddressesAnd)
		Me.GroupBox2.Controls.Add(Me.lblRcvdby)
		Me.GroupBox2.Controls.Add(Me.txtAddrRcvd)
		Me.GroupBox2.Controls.Add(Me.lblSentby)
		Me.GroupBox2.Controls.Add(Me.txtAddrSent)
		Me.GroupBox2.Location = New System.Drawing.Point(10, 146)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(574, 178)
		Me.GroupBox2.TabIndex = 9
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Addresses must be"
		'
		'chkAddresssHidden
		'
		Me.chkAddresssHidden.AutoSize = True
		Me.chkAddresssHidden.Checked = My.MySettings.Default.bAddressesOr
		Me.chkAddresssHidden.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkAddresssHidden.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bAddressesOr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkAddresssHidden.Location = New System.Drawing.Point(294, 102)
		Me.chkAddresssHidden.Name = "chkAddresssHidden"
		Me.chkAddresssHidden.Size = New System.Drawing.Size(121, 17)
		Me.chkAddresssHidden.TabIndex = 10
		Me.chkAddresssHidden.Text = "chkAddresssHidden"
		Me.chkAddresssHidden.UseVisualStyleBackColor = True
		Me.chkAddresssHidden.Visible = False
		'
		'rbAddressesOr
		'
		Me.rbAddressesOr.AutoSize = True
		Me.rbAddressesOr.Checked = My.MySettings.Default.bAddressesOr
		Me.rbAddressesOr.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bAddressesOr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.rbAddressesOr.Location = New System.Drawing.Point(208, 101)
		Me.rbAddressesOr.Name = "rbAddressesOr"
		Me.rbAddressesOr.Size = New System.Drawing.Size(34, 17)
		Me.rbAddressesOr.TabIndex = 9
		Me.rbAddressesOr.Text = "or"
		Me.rbAddressesOr.UseVisualStyleBackColor = True
		'
		'rbAddressesAnd
		'
		Me.rbAddressesAnd.AutoSize = True
		Me.rbAddressesAnd.Checked = True
		Me.rbAddressesAnd.Location = New System.Drawing.Point(159, 101)
		Me.rbAddressesAnd.Name = "rbAddressesAnd"
		Me.rbAddressesAnd.Size = New System.Drawing.Size(43, 17)
		Me.rbAddressesAnd.TabIndex = 8
		Me.rbAddressesAnd.TabStop = True
		Me.rbAddressesAnd.Text = "and"
		Me.rbAddressesAnd.UseVisualStyleBackColor = True
		'
		'lblRcvdby
		'
		Me.lblRcvdby.AutoSize = True
		Me.lblRcvdby.Location = New System.Drawing.Point(9, 109)
		Me.lblRcvdby.Name = "lblRcvdby"
		Me.lblRcvdby.Size = New System.Drawing.Size(67, 13)
		Me.lblRcvdby.TabIndex = 7
		Me.lblRcvdby.Text = "Received by"
		'
		'txtAddrRcvd
		'
		Me.txtAddrRcvd.AcceptsReturn = True
		Me.txtAddrRcvd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtAddrRcvd.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strAddrRcvd", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtAddrRcvd.Location = New System.Drawing.Point(12, 125)
		Me.txtAddrRcvd.Multiline = True
		Me.txtAddrRcvd.Name = "txtAddrRcvd"
		Me.txtAddrRcvd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtAddrRcvd.Size = New System.Drawing.Size(557, 48)
		Me.txtAddrRcvd.TabIndex = 6
		Me.txtAddrRcvd.Text = My.MySettings.Default.strAddrRcvd
		'
		'lblSentby
		'
		Me.lblSentby.AutoSize = True
		Me.lblSentby.Location = New System.Drawing.Point(8, 18)
		Me.lblSentby.Name = "lblSentby"
		Me.lblSentby.Size = New System.Drawing.Size(290, 13)
		Me.lblSentby.TabIndex = 5
		Me.lblSentby.Text = "Sent by (eg: 'jsmith' or '@domain.com' or 'John' (one per line)"
		'
		'txtAddrSent
		'
		Me.txtAddrSent.AcceptsReturn = True
		Me.txtAddrSent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtAddrSent.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strAddrSent", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtAddrSent.Location = New System.Drawing.Point(11, 34)
		Me.txtAddrSent.Multiline = True
		Me.txtAddrSent.Name = "txtAddrSent"
		Me.txtAddrSent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtAddrSent.Size = New System.Drawing.Size(557, 63)
		Me.txtAddrSent.TabIndex = 0
		Me.txtAddrSent.Text = My.MySettings.Default.strAddrSent
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.GroupBox6)
		Me.GroupBox1.Controls.Add(Me.GroupBox5)
		Me.GroupBox1.Controls.Add(Me.chkDateTypeHidden)
		Me.GroupBox1.Location = New System.Drawing.Point(10, 42)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(569, 98)
		Me.GroupBox1.TabIndex = 8
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Dates"
		'
		'GroupBox6
		'
		Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox6.Controls.Add(Me.txtDatePrior)
		Me.GroupBox6.Controls.Add(Me.lnklblDateExamples)
		Me.GroupBox6.Controls.Add(Me.Label5)
		Me.GroupBox6.Controls.Add(Me.numMonths)
		Me.GroupBox6.Controls.Add(Me.txtDateFilters)
		Me.GroupBox6.Controls.Add(Me.rbDateRngRanges)
		Me.GroupBox6.Controls.Add(Me.rbDateRngPrior)
		Me.GroupBox6.Controls.Add(Me.rbDateRngMnths)
		Me.GroupBox6.Location = New System.Drawing.Point(156, 7)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(412, 85)
		Me.GroupBox6.TabIndex = 21
		Me.GroupBox6.TabStop = False
		'
		'txtDatePrior
		'
		Me.txtDatePrior.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strDatePrior", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtDatePrior.Location = New System.Drawing.Point(100, 38)
		Me.txtDatePrior.Name = "txtDatePrior"
		Me.txtDatePrior.Size = New System.Drawing.Size(95, 20)
		Me.txtDatePrior.TabIndex = 28
		Me.txtDatePrior.Text = My.MySettings.Default.strDatePrior
		'
		'lnklblDateExamples
		'
		Me.lnklblDateExamples.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblDateExamples.AutoSize = True
		Me.lnklblDateExamples.Location = New System.Drawing.Point(305, 67)
		Me.lnklblDateExamples.Name = "lnklblDateExamples"
		Me.lnklblDateExamples.Size = New System.Drawing.Size(101, 13)
		Me.lnklblDateExamples.TabIndex = 27
		Me.lnklblDateExamples.TabStop = True
		Me.lnklblDateExamples.Text = " m/d/yyyy-m/d/yyyy"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(153, 15)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(42, 13)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Months"
		'
		'numMonths
		'
		Me.numMonths.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "intDateMonths", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.numMonths.Location = New System.Drawing.Point(100, 11)
		Me.numMonths.Name = "numMonths"
		Me.numMonths.Size = New System.Drawing.Size(47, 20)
		Me.numMonths.TabIndex = 22
		Me.numMonths.Value = My.MySettings.Default.intDateMonths
		'
		'txtDateFilters
		'
		Me.txtDateFilters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDateFilters.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strDateFilters", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.txtDateFilters.Location = New System.Drawing.Point(100, 62)
		Me.txtDateFilters.Name = "txtDateFilters"
		Me.txtDateFilters.Size = New System.Drawing.Size(199, 20)
		Me.txtDateFilters.TabIndex = 21
		Me.txtDateFilters.Text = My.MySettings.Default.strDateFilters
		'
		'rbDateRngRanges
		'
		Me.rbDateRngRanges.AutoSize = True
		Me.rbDateRngRanges.Location = New System.Drawing.Point(7, 63)
		Me.rbDateRngRanges.Name = "rbDateRngRanges"
		Me.rbDateRngRanges.Size = New System.Drawing.Size(98, 17)
		Me.rbDateRngRanges.TabIndex = 2
		Me.rbDateRngRanges.Text = "In these ranges"
		Me.rbDateRngRanges.UseVisualStyleBackColor = True
		'
		'rbDateRngPrior
		'
		Me.rbDateRngPrior.AutoSize = True
		Me.rbDateRngPrior.Location = New System.Drawing.Point(6, 39)
		Me.rbDateRngPrior.Name = "rbDateRngPrior"
		Me.rbDateRngPrior.Size = New System.Drawing.Size(58, 17)
		Me.rbDateRngPrior.TabIndex = 1
		Me.rbDateRngPrior.Text = "Prior to"
		Me.rbDateRngPrior.UseVisualStyleBackColor = True
		'
		'rbDateRngMnths
		'
		Me.rbDateRngMnths.AutoSize = True
		Me.rbDateRngMnths.Checked = True
		Me.rbDateRngMnths.Location = New System.Drawing.Point(7, 13)
		Me.rbDateRngMnths.Name = "rbDateRngMnths"
		Me.rbDateRngMnths.Size = New System.Drawing.Size(74, 17)
		Me.rbDateRngMnths.TabIndex = 0
		Me.rbDateRngMnths.TabStop = True
		Me.rbDateRngMnths.Text = "Older than"
		Me.rbDateRngMnths.UseVisualStyleBackColor = True
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.rbDateTypeRcvd)
		Me.GroupBox5.Controls.Add(Me.rbDateTypeMod)
		Me.GroupBox5.Controls.Add(Me.chkFilterDates)
		Me.GroupBox5.Location = New System.Drawing.Point(9, 7)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(159, 85)
		Me.GroupBox5.TabIndex = 19
		Me.GroupBox5.TabStop = False
		'
		'rbDateTypeRcvd
		'
		Me.rbDateTypeRcvd.AutoSize = True
		Me.rbDateTypeRcvd.Checked = True
		Me.rbDateTypeRcvd.Location = New System.Drawing.Point(11, 36)
		Me.rbDateTypeRcvd.Name = "rbDateTypeRcvd"
		Me.rbDateTypeRcvd.Size = New System.Drawing.Size(95, 17)
		Me.rbDateTypeRcvd.TabIndex = 11
		Me.rbDateTypeRcvd.TabStop = True
		Me.rbDateTypeRcvd.Text = "Received date"
		Me.rbDateTypeRcvd.UseVisualStyleBackColor = True
		'
		'rbDateTypeMod
		'
		Me.rbDateTypeMod.AutoSize = True
		Me.rbDateTypeMod.Checked = My.MySettings.Default.bDateTypeModified
		Me.rbDateTypeMod.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bDateTypeModified", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.rbDateTypeMod.Location = New System.Drawing.Point(11, 59)
		Me.rbDateTypeMod.Name = "rbDateTypeMod"
		Me.rbDateTypeMod.Size = New System.Drawing.Size(89, 17)
		Me.rbDateTypeMod.TabIndex = 12
		Me.rbDateTypeMod.Text = "Modified date"
		Me.rbDateTypeMod.UseVisualStyleBackColor = True
		'
		'chkFilterDates
		'
		Me.chkFilterDates.AutoSize = True
		Me.chkFilterDates.Checked = My.MySettings.Default.bDatesFilter
		Me.chkFilterDates.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bDatesFilter", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkFilterDates.Location = New System.Drawing.Point(9, 13)
		Me.chkFilterDates.Name = "chkFilterDates"
		Me.chkFilterDates.Size = New System.Drawing.Size(114, 17)
		Me.chkFilterDates.TabIndex = 6
		Me.chkFilterDates.Text = "Within these dates"
		Me.chkFilterDates.UseVisualStyleBackColor = True
		'
		'chkDateTypeHidden
		'
		Me.chkDateTypeHidden.AutoSize = True
		Me.chkDateTypeHidden.Checked = My.MySettings.Default.bDateTypeModified
		Me.chkDateTypeHidden.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bDateTypeModified", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkDateTypeHidden.Location = New System.Drawing.Point(156, 7)
		Me.chkDateTypeHidden.Name = "chkDateTypeHidden"
		Me.chkDateTypeHidden.Size = New System.Drawing.Size(125, 17)
		Me.chkDateTypeHidden.TabIndex = 13
		Me.chkDateTypeHidden.Text = "chkDateTypeHidden"
		Me.chkDateTypeHidden.UseVisualStyleBackColor = True
		Me.chkDateTypeHidden.Visible = False
		'
		'tabSearch
		'
		Me.tabSearch.AutoScroll = True
		Me.tabSearch.Controls.Add(Me.lblSearchStats)
		Me.tabSearch.Controls.Add(Me.lblStats)
		Me.tabSearch.Controls.Add(Me.lblStatus)
		Me.tabSearch.Controls.Add(Me.pnlStart)
		Me.tabSearch.Controls.Add(Me.pbarSearch)
		Me.tabSearch.Controls.Add(Me.TabControl2)
		Me.tabSearch.Controls.Add(Me.pnlLogging)
		Me.tabSearch.Controls.Add(Me.chkStatsDays)
		Me.tabSearch.Controls.Add(Me.chkStatsAddresses)
		Me.tabSearch.Location = New System.Drawing.Point(4, 22)
		Me.tabSearch.Name = "tabSearch"
		Me.tabSearch.Padding = New System.Windows.Forms.Padding(3)
		Me.tabSearch.Size = New System.Drawing.Size(584, 575)
		Me.tabSearch.TabIndex = 4
		Me.tabSearch.Text = "Search"
		Me.tabSearch.UseVisualStyleBackColor = True
		'
		'lblSearchStats
		'
		Me.lblSearchStats.AutoSize = True
		Me.lblSearchStats.Location = New System.Drawing.Point(11, 145)
		Me.lblSearchStats.Name = "lblSearchStats"
		Me.lblSearchStats.Size = New System.Drawing.Size(68, 13)
		Me.lblSearchStats.TabIndex = 48
		Me.lblSearchStats.Text = "Search Stats"
		'
		'lblStats
		'
		Me.lblStats.AutoSize = True
		Me.lblStats.Location = New System.Drawing.Point(149, 142)
		Me.lblStats.Name = "lblStats"
		Me.lblStats.Size = New System.Drawing.Size(84, 13)
		Me.lblStats.TabIndex = 47
		Me.lblStats.Text = "Compile stats for"
		'
		'lblStatus
		'
		Me.lblStatus.AutoSize = True
		Me.lblStatus.Location = New System.Drawing.Point(10, 85)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(47, 13)
		Me.lblStatus.TabIndex = 19
		Me.lblStatus.Text = "lblStatus"
		'
		'pnlStart
		'
		Me.pnlStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlStart.Controls.Add(Me.lblSteps7)
		Me.pnlStart.Controls.Add(Me.picLogoStart)
		Me.pnlStart.Controls.Add(Me.btnStart)
		Me.pnlStart.Controls.Add(Me.lblTime)
		Me.pnlStart.Controls.Add(Me.lblRemainingTxt)
		Me.pnlStart.Location = New System.Drawing.Point(393, 3)
		Me.pnlStart.Name = "pnlStart"
		Me.pnlStart.Size = New System.Drawing.Size(178, 107)
		Me.pnlStart.TabIndex = 44
		'
		'lblSteps7
		'
		Me.lblSteps7.AutoSize = True
		Me.lblSteps7.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps7.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps7.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps7.Location = New System.Drawing.Point(17, 9)
		Me.lblSteps7.Name = "lblSteps7"
		Me.lblSteps7.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps7.TabIndex = 42
		Me.lblSteps7.Text = "7"
		Me.ToolTip1.SetToolTip(Me.lblSteps7, "Follow these step numbers")
		'
		'picLogoStart
		'
		Me.picLogoStart.InitialImage = Nothing
		Me.picLogoStart.Location = New System.Drawing.Point(118, 7)
		Me.picLogoStart.Name = "picLogoStart"
		Me.picLogoStart.Size = New System.Drawing.Size(48, 48)
		Me.picLogoStart.TabIndex = 33
		Me.picLogoStart.TabStop = False
		'
		'btnStart
		'
		Me.btnStart.Location = New System.Drawing.Point(39, 6)
		Me.btnStart.Name = "btnStart"
		Me.btnStart.Size = New System.Drawing.Size(73, 36)
		Me.btnStart.TabIndex = 14
		Me.btnStart.Text = "Start"
		Me.btnStart.UseVisualStyleBackColor = True
		'
		'lblTime
		'
		Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblTime.AutoSize = True
		Me.lblTime.Location = New System.Drawing.Point(62, 82)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.Size = New System.Drawing.Size(40, 13)
		Me.lblTime.TabIndex = 18
		Me.lblTime.Text = "lblTime"
		'
		'lblRemainingTxt
		'
		Me.lblRemainingTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblRemainingTxt.AutoSize = True
		Me.lblRemainingTxt.Location = New System.Drawing.Point(3, 82)
		Me.lblRemainingTxt.Name = "lblRemainingTxt"
		Me.lblRemainingTxt.Size = New System.Drawing.Size(60, 13)
		Me.lblRemainingTxt.TabIndex = 20
		Me.lblRemainingTxt.Text = "Remaining:"
		'
		'pbarSearch
		'
		Me.pbarSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pbarSearch.Location = New System.Drawing.Point(13, 116)
		Me.pbarSearch.Name = "pbarSearch"
		Me.pbarSearch.Size = New System.Drawing.Size(558, 23)
		Me.pbarSearch.TabIndex = 17
		'
		'TabControl2
		'
		Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl2.Controls.Add(Me.TabPage1)
		Me.TabControl2.Controls.Add(Me.TabPage6)
		Me.TabControl2.Controls.Add(Me.TabPage7)
		Me.TabControl2.Location = New System.Drawing.Point(14, 167)
		Me.TabControl2.Name = "TabControl2"
		Me.TabControl2.SelectedIndex = 0
		Me.TabControl2.Size = New System.Drawing.Size(557, 392)
		Me.TabControl2.TabIndex = 23
		'
		'TabPage1
		'
		Me.TabPage1.AutoScroll = True
		Me.TabPage1.Controls.Add(Me.lnklblRefreshPST)
		Me.TabPage1.Controls.Add(Me.dgvPSTFiles)
		Me.TabPage1.Controls.Add(Me.lnklblOpenPST)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(549, 366)
		Me.TabPage1.TabIndex = 2
		Me.TabPage1.Text = "Target PST Files"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'lnklblRefreshPST
		'
		Me.lnklblRefreshPST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblRefreshPST.AutoSize = True
		Me.lnklblRefreshPST.Location = New System.Drawing.Point(325, 6)
		Me.lnklblRefreshPST.Name = "lnklblRefreshPST"
		Me.lnklblRefreshPST.Size = New System.Drawing.Size(100, 13)
		Me.lnklblRefreshPST.TabIndex = 17
		Me.lnklblRefreshPST.TabStop = True
		Me.lnklblRefreshPST.Text = "refresh items / sizes"
		'
		'dgvPSTFiles
		'
		Me.dgvPSTFiles.AllowUserToAddRows = False
		Me.dgvPSTFiles.AllowUserToDeleteRows = False
		Me.dgvPSTFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvPSTFiles.AutoGenerateColumns = False
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvPSTFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
		Me.dgvPSTFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvPSTFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.lngHits, Me.DataGridViewTextBoxColumn12, Me.strSize})
		Me.dgvPSTFiles.ContextMenuStrip = Me.cmnuGridPSTs
		Me.dgvPSTFiles.DataSource = Me.TbPSTsBindingSource
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvPSTFiles.DefaultCellStyle = DataGridViewCellStyle5
		Me.dgvPSTFiles.Location = New System.Drawing.Point(3, 31)
		Me.dgvPSTFiles.Name = "dgvPSTFiles"
		Me.dgvPSTFiles.ReadOnly = True
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvPSTFiles.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
		Me.dgvPSTFiles.RowHeadersVisible = False
		Me.dgvPSTFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvPSTFiles.ShowEditingIcon = False
		Me.dgvPSTFiles.Size = New System.Drawing.Size(540, 329)
		Me.dgvPSTFiles.TabIndex = 16
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.DataPropertyName = "strName"
		Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.ReadOnly = True
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.DataPropertyName = "strFolder"
		Me.DataGridViewTextBoxColumn3.HeaderText = "Folder"
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.ReadOnly = True
		'
		'lngHits
		'
		Me.lngHits.DataPropertyName = "lngHits"
		Me.lngHits.HeaderText = "Hits"
		Me.lngHits.Name = "lngHits"
		Me.lngHits.ReadOnly = True
		'
		'DataGridViewTextBoxColumn12
		'
		Me.DataGridViewTextBoxColumn12.DataPropertyName = "lngItems"
		Me.DataGridViewTextBoxColumn12.HeaderText = "Items"
		Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
		Me.DataGridViewTextBoxColumn12.ReadOnly = True
		'
		'strSize
		'
		Me.strSize.DataPropertyName = "strSize"
		Me.strSize.HeaderText = "Size"
		Me.strSize.Name = "strSize"
		Me.strSize.ReadOnly = True
		'
		'cmnuGridPSTs
		'
		Me.cmnuGridPSTs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_PSTs_Refresh, Me.tsmi_PSTs_Open})
		Me.cmnuGridPSTs.Name = "cmnuGrid"
		Me.cmnuGridPSTs.Size = New System.Drawing.Size(202, 48)
		'
		'tsmi_PSTs_Refresh
		'
		Me.tsmi_PSTs_Refresh.Name = "tsmi_PSTs_Refresh"
		Me.tsmi_PSTs_Refresh.Size = New System.Drawing.Size(201, 22)
		Me.tsmi_PSTs_Refresh.Text = "Refresh"
		'
		'tsmi_PSTs_Open
		'
		Me.tsmi_PSTs_Open.Name = "tsmi_PSTs_Open"
		Me.tsmi_PSTs_Open.Size = New System.Drawing.Size(201, 22)
		Me.tsmi_PSTs_Open.Text = "Open Containing Folder"
		'
		'TbPSTsBindingSource
		'
		Me.TbPSTsBindingSource.DataMember = "tbPSTs"
		Me.TbPSTsBindingSource.DataSource = Me.frmDsetApp
		'
		'frmDsetApp
		'
		Me.frmDsetApp.DataSetName = "dsetApp"
		Me.frmDsetApp.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
		'
		'lnklblOpenPST
		'
		Me.lnklblOpenPST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnklblOpenPST.AutoSize = True
		Me.lnklblOpenPST.Location = New System.Drawing.Point(431, 6)
		Me.lnklblOpenPST.Name = "lnklblOpenPST"
		Me.lnklblOpenPST.Size = New System.Drawing.Size(112, 13)
		Me.lnklblOpenPST.TabIndex = 16
		Me.lnklblOpenPST.TabStop = True
		Me.lnklblOpenPST.Text = "open containing folder"
		'
		'TabPage6
		'
		Me.TabPage6.Controls.Add(Me.lblAddrStats)
		Me.TabPage6.Controls.Add(Me.btnFilterAddr)
		Me.TabPage6.Controls.Add(Me.txtFilterAddr)
		Me.TabPage6.Controls.Add(Me.lblCountAddr)
		Me.TabPage6.Controls.Add(Me.dgvAddresses)
		Me.TabPage6.Location = New System.Drawing.Point(4, 22)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage6.Size = New System.Drawing.Size(549, 366)
		Me.TabPage6.TabIndex = 0
		Me.TabPage6.Text = "Addresses"
		Me.TabPage6.UseVisualStyleBackColor = True
		'
		'lblAddrStats
		'
		Me.lblAddrStats.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblAddrStats.AutoSize = True
		Me.lblAddrStats.Location = New System.Drawing.Point(476, 8)
		Me.lblAddrStats.Name = "lblAddrStats"
		Me.lblAddrStats.Size = New System.Drawing.Size(56, 13)
		Me.lblAddrStats.TabIndex = 28
		Me.lblAddrStats.Text = "Addresses"
		'
		'btnFilterAddr
		'
		Me.btnFilterAddr.Location = New System.Drawing.Point(194, 3)
		Me.btnFilterAddr.Name = "btnFilterAddr"
		Me.btnFilterAddr.Size = New System.Drawing.Size(50, 23)
		Me.btnFilterAddr.TabIndex = 22
		Me.btnFilterAddr.Text = "Filter"
		Me.btnFilterAddr.UseVisualStyleBackColor = True
		'
		'txtFilterAddr
		'
		Me.txtFilterAddr.Location = New System.Drawing.Point(3, 6)
		Me.txtFilterAddr.Name = "txtFilterAddr"
		Me.txtFilterAddr.Size = New System.Drawing.Size(185, 20)
		Me.txtFilterAddr.TabIndex = 21
		Me.txtFilterAddr.Text = "txtFilterAddr"
		'
		'lblCountAddr
		'
		Me.lblCountAddr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCountAddr.Location = New System.Drawing.Point(377, 8)
		Me.lblCountAddr.Name = "lblCountAddr"
		Me.lblCountAddr.Size = New System.Drawing.Size(102, 20)
		Me.lblCountAddr.TabIndex = 15
		Me.lblCountAddr.Text = "lblAddrCount"
		Me.lblCountAddr.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'dgvAddresses
		'
		Me.dgvAddresses.AllowUserToAddRows = False
		Me.dgvAddresses.AllowUserToDeleteRows = False
		Me.dgvAddresses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvAddresses.AutoGenerateColumns = False
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvAddresses.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
		Me.dgvAddresses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvAddresses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn6})
		Me.dgvAddresses.DataSource = Me.TbAddressesBindingSource
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvAddresses.DefaultCellStyle = DataGridViewCellStyle8
		Me.dgvAddresses.Location = New System.Drawing.Point(0, 32)
		Me.dgvAddresses.Name = "dgvAddresses"
		Me.dgvAddresses.ReadOnly = True
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvAddresses.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
		Me.dgvAddresses.RowHeadersVisible = False
		Me.dgvAddresses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvAddresses.ShowEditingIcon = False
		Me.dgvAddresses.Size = New System.Drawing.Size(580, 331)
		Me.dgvAddresses.TabIndex = 20
		'
		'DataGridViewTextBoxColumn5
		'
		Me.DataGridViewTextBoxColumn5.DataPropertyName = "strAddress"
		Me.DataGridViewTextBoxColumn5.HeaderText = "Address"
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		Me.DataGridViewTextBoxColumn5.ReadOnly = True
		'
		'DataGridViewTextBoxColumn7
		'
		Me.DataGridViewTextBoxColumn7.DataPropertyName = "intCountSearchHits"
		Me.DataGridViewTextBoxColumn7.HeaderText = "Search Hits"
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.ReadOnly = True
		'
		'DataGridViewTextBoxColumn8
		'
		Me.DataGridViewTextBoxColumn8.DataPropertyName = "intCountSender"
		Me.DataGridViewTextBoxColumn8.HeaderText = "Sender"
		Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
		Me.DataGridViewTextBoxColumn8.ReadOnly = True
		'
		'DataGridViewTextBoxColumn9
		'
		Me.DataGridViewTextBoxColumn9.DataPropertyName = "intCountRecip"
		Me.DataGridViewTextBoxColumn9.HeaderText = "Recipient"
		Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
		Me.DataGridViewTextBoxColumn9.ReadOnly = True
		'
		'DataGridViewTextBoxColumn6
		'
		Me.DataGridViewTextBoxColumn6.DataPropertyName = "intCountTotal"
		Me.DataGridViewTextBoxColumn6.HeaderText = "MsgsTotal"
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.ReadOnly = True
		'
		'TbAddressesBindingSource
		'
		Me.TbAddressesBindingSource.DataMember = "tbAddresses"
		Me.TbAddressesBindingSource.DataSource = Me.frmDsetApp
		'
		'TabPage7
		'
		Me.TabPage7.AutoScroll = True
		Me.TabPage7.Controls.Add(Me.lblDaysStat)
		Me.TabPage7.Controls.Add(Me.dgvDays)
		Me.TabPage7.Controls.Add(Me.lblDaysCount)
		Me.TabPage7.Location = New System.Drawing.Point(4, 22)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage7.Size = New System.Drawing.Size(549, 366)
		Me.TabPage7.TabIndex = 1
		Me.TabPage7.Text = "Days"
		Me.TabPage7.UseVisualStyleBackColor = True
		'
		'lblDaysStat
		'
		Me.lblDaysStat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDaysStat.AutoSize = True
		Me.lblDaysStat.Location = New System.Drawing.Point(510, 7)
		Me.lblDaysStat.Name = "lblDaysStat"
		Me.lblDaysStat.Size = New System.Drawing.Size(31, 13)
		Me.lblDaysStat.TabIndex = 27
		Me.lblDaysStat.Text = "Days"
		'
		'dgvDays
		'
		Me.dgvDays.AllowUserToAddRows = False
		Me.dgvDays.AllowUserToDeleteRows = False
		Me.dgvDays.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvDays.AutoGenerateColumns = False
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvDays.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
		Me.dgvDays.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvDays.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn10})
		Me.dgvDays.DataSource = Me.TbDaysBindingSource
		DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvDays.DefaultCellStyle = DataGridViewCellStyle11
		Me.dgvDays.Location = New System.Drawing.Point(0, 30)
		Me.dgvDays.Name = "dgvDays"
		Me.dgvDays.ReadOnly = True
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvDays.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
		Me.dgvDays.RowHeadersVisible = False
		Me.dgvDays.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvDays.ShowEditingIcon = False
		Me.dgvDays.Size = New System.Drawing.Size(580, 336)
		Me.dgvDays.TabIndex = 26
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.DataPropertyName = "dtDay"
		Me.DataGridViewTextBoxColumn1.HeaderText = "Day"
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.ReadOnly = True
		'
		'DataGridViewTextBoxColumn11
		'
		Me.DataGridViewTextBoxColumn11.DataPropertyName = "intCountSearchHits"
		Me.DataGridViewTextBoxColumn11.HeaderText = "Search Hits"
		Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
		Me.DataGridViewTextBoxColumn11.ReadOnly = True
		'
		'DataGridViewTextBoxColumn10
		'
		Me.DataGridViewTextBoxColumn10.DataPropertyName = "intCountTotal"
		Me.DataGridViewTextBoxColumn10.HeaderText = "Msgs Total"
		Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
		Me.DataGridViewTextBoxColumn10.ReadOnly = True
		'
		'TbDaysBindingSource
		'
		Me.TbDaysBindingSource.DataMember = "tbDays"
		Me.TbDaysBindingSource.DataSource = Me.frmDsetApp
		'
		'lblDaysCount
		'
		Me.lblDaysCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDaysCount.Location = New System.Drawing.Point(409, 6)
		Me.lblDaysCount.Name = "lblDaysCount"
		Me.lblDaysCount.Size = New System.Drawing.Size(102, 20)
		Me.lblDaysCount.TabIndex = 23
		Me.lblDaysCount.Text = "lblDaysCount"
		Me.lblDaysCount.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'pnlLogging
		'
		Me.pnlLogging.Controls.Add(Me.lblSteps6)
		Me.pnlLogging.Controls.Add(Me.cboOperation)
		Me.pnlLogging.Controls.Add(Me.cboLogging)
		Me.pnlLogging.Controls.Add(Me.lnklblExploreLogs)
		Me.pnlLogging.Controls.Add(Me.lblOperation)
		Me.pnlLogging.Controls.Add(Me.lblLogging)
		Me.pnlLogging.Location = New System.Drawing.Point(13, 6)
		Me.pnlLogging.Name = "pnlLogging"
		Me.pnlLogging.Size = New System.Drawing.Size(367, 66)
		Me.pnlLogging.TabIndex = 43
		'
		'lblSteps6
		'
		Me.lblSteps6.AutoSize = True
		Me.lblSteps6.BackColor = System.Drawing.Color.Transparent
		Me.lblSteps6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSteps6.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSteps6.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblSteps6.Location = New System.Drawing.Point(9, 8)
		Me.lblSteps6.Name = "lblSteps6"
		Me.lblSteps6.Size = New System.Drawing.Size(16, 17)
		Me.lblSteps6.TabIndex = 41
		Me.lblSteps6.Text = "6"
		Me.ToolTip1.SetToolTip(Me.lblSteps6, "Follow these step numbers")
		'
		'cboOperation
		'
		Me.cboOperation.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strOperation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.cboOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOperation.FormattingEnabled = True
		Me.cboOperation.Items.AddRange(New Object() {"Move", "Copy", "Scan"})
		Me.cboOperation.Location = New System.Drawing.Point(225, 4)
		Me.cboOperation.Name = "cboOperation"
		Me.cboOperation.Size = New System.Drawing.Size(121, 21)
		Me.cboOperation.TabIndex = 24
		Me.cboOperation.Text = My.MySettings.Default.strOperation
		Me.ToolTip1.SetToolTip(Me.cboOperation, "Move: Erases msgs from source (recommended)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note - backup your source .PST files!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copy: Copies msgs from source to target" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scan: No action oth" & _
                "er than msg scanning and counting")
		'
		'cboLogging
		'
		Me.cboLogging.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "strLogging", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.cboLogging.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLogging.FormattingEnabled = True
		Me.cboLogging.Items.AddRange(New Object() {"None", "Hits Only", "All"})
		Me.cboLogging.Location = New System.Drawing.Point(78, 4)
		Me.cboLogging.Name = "cboLogging"
		Me.cboLogging.Size = New System.Drawing.Size(79, 21)
		Me.cboLogging.TabIndex = 30
		Me.cboLogging.Text = My.MySettings.Default.strLogging
		'
		'lnklblExploreLogs
		'
		Me.lnklblExploreLogs.AutoSize = True
		Me.lnklblExploreLogs.Location = New System.Drawing.Point(75, 33)
		Me.lnklblExploreLogs.Name = "lnklblExploreLogs"
		Me.lnklblExploreLogs.Size = New System.Drawing.Size(86, 13)
		Me.lnklblExploreLogs.TabIndex = 32
		Me.lnklblExploreLogs.TabStop = True
		Me.lnklblExploreLogs.Text = "Open Log Folder"
		'
		'lblOperation
		'
		Me.lblOperation.AutoSize = True
		Me.lblOperation.Location = New System.Drawing.Point(167, 7)
		Me.lblOperation.Name = "lblOperation"
		Me.lblOperation.Size = New System.Drawing.Size(53, 13)
		Me.lblOperation.TabIndex = 25
		Me.lblOperation.Text = "Operation"
		'
		'lblLogging
		'
		Me.lblLogging.AutoSize = True
		Me.lblLogging.Location = New System.Drawing.Point(31, 7)
		Me.lblLogging.Name = "lblLogging"
		Me.lblLogging.Size = New System.Drawing.Size(45, 13)
		Me.lblLogging.TabIndex = 31
		Me.lblLogging.Text = "Logging"
		'
		'chkStatsDays
		'
		Me.chkStatsDays.AutoSize = True
		Me.chkStatsDays.Checked = My.MySettings.Default.bStatsDays
		Me.chkStatsDays.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkStatsDays.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bStatsDays", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkStatsDays.Location = New System.Drawing.Point(320, 141)
		Me.chkStatsDays.Name = "chkStatsDays"
		Me.chkStatsDays.Size = New System.Drawing.Size(50, 17)
		Me.chkStatsDays.TabIndex = 46
		Me.chkStatsDays.Text = "Days"
		Me.chkStatsDays.UseVisualStyleBackColor = True
		'
		'chkStatsAddresses
		'
		Me.chkStatsAddresses.AutoSize = True
		Me.chkStatsAddresses.Checked = My.MySettings.Default.bStatsAddresses
		Me.chkStatsAddresses.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "bStatsAddresses", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
		Me.chkStatsAddresses.Location = New System.Drawing.Point(239, 141)
		Me.chkStatsAddresses.Name = "chkStatsAddresses"
		Me.chkStatsAddresses.Size = New System.Drawing.Size(75, 17)
		Me.chkStatsAddresses.TabIndex = 45
		Me.chkStatsAddresses.Text = "Addresses"
		Me.chkStatsAddresses.UseVisualStyleBackColor = True
		'
		'tabAbout
		'
		Me.tabAbout.Controls.Add(Me.txtVersionHistory)
		Me.tabAbout.Controls.Add(Me.lnklblReadme)
		Me.tabAbout.Controls.Add(Me.lnklblRalvovex)
		Me.tabAbout.Controls.Add(Me.picLogoRalvovex)
		Me.tabAbout.Controls.Add(Me.Label1)
		Me.tabAbout.Controls.Add(Me.lblProduct)
		Me.tabAbout.Controls.Add(Me.picLogoAbout)
		Me.tabAbout.Controls.Add(Me.Label2)
		Me.tabAbout.Controls.Add(Me.Label3)
		Me.tabAbout.Location = New System.Drawing.Point(4, 22)
		Me.tabAbout.Name = "tabAbout"
		Me.tabAbout.Size = New System.Drawing.Size(584, 575)
		Me.tabAbout.TabIndex = 5
		Me.tabAbout.Text = "About"
		Me.tabAbout.UseVisualStyleBackColor = True
		'
		'txtVersionHistory
		'
		Me.txtVersionHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtVersionHistory.Location = New System.Drawing.Point(11, 273)
		Me.txtVersionHistory.Multiline = True
		Me.txtVersionHistory.Name = "txtVersionHistory"
		Me.txtVersionHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtVersionHistory.Size = New System.Drawing.Size(559, 180)
		Me.txtVersionHistory.TabIndex = 18
		Me.txtVersionHistory.Text = resources.GetString("txtVersionHistory.Text")
		'
		'lnklblReadme
		'
		Me.lnklblReadme.AutoSize = True
		Me.lnklblReadme.Location = New System.Drawing.Point(174, 128)
		Me.lnklblReadme.Name = "lnklblReadme"
		Me.lnklblReadme.Size = New System.Drawing.Size(128, 13)
		Me.lnklblReadme.TabIndex = 16
		Me.lnklblReadme.TabStop = True
		Me.lnklblReadme.Text = "Mailscavator Readme.pdf"
		'
		'lnklblRalvovex
		'
		Me.lnklblRalvovex.AutoSize = True
		Me.lnklblRalvovex.Location = New System.Drawing.Point(73, 159)
		Me.lnklblRalvovex.Name = "lnklblRalvovex"
		Me.lnklblRalvovex.Size = New System.Drawing.Size(94, 13)
		Me.lnklblRalvovex.TabIndex = 15
		Me.lnklblRalvovex.TabStop = True
		Me.lnklblRalvovex.Text = "www.softwarehouse.example"
		'
		'picLogoRalvovex
		'
		Me.picLogoRalvovex.InitialImage = Nothing
		Me.picLogoRalvovex.Location = New System.Drawing.Point(11, 156)
		Me.picLogoRalvovex.Name = "picLogoRalvovex"
		Me.picLogoRalvovex.Size = New System.Drawing.Size(48, 48)
		Me.picLogoRalvovex.TabIndex = 13
		Me.picLogoRalvovex.TabStop = False
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 84)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(551, 32)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "Rebuild and organize your PST files into archives based on date and size."
		'
		'lblProduct
		'
		Me.lblProduct.AutoSize = True
		Me.lblProduct.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProduct.Location = New System.Drawing.Point(70, 24)
		Me.lblProduct.Name = "lblProduct"
		Me.lblProduct.Size = New System.Drawing.Size(133, 33)
		Me.lblProduct.TabIndex = 11
		Me.lblProduct.Text = "lblProduct"
		'
		'picLogoAbout
		'
		Me.picLogoAbout.InitialImage = Nothing
		Me.picLogoAbout.Location = New System.Drawing.Point(16, 18)
		Me.picLogoAbout.Name = "picLogoAbout"
		Me.picLogoAbout.Size = New System.Drawing.Size(48, 48)
		Me.picLogoAbout.TabIndex = 10
		Me.picLogoAbout.TabStop = False
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(73, 184)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(418, 86)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "a Ralvovex product" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "copyright 2010" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "written by Alex Morgan" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for personal use only, " & _
            " contact author for commercial use"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(13, 126)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(155, 26)
		Me.Label3.TabIndex = 17
		Me.Label3.Text = "For user guide click here:"
		'
		'frmMain
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(606, 623)
		Me.Controls.Add(Me.TabControl1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(622, 521)
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "MailScavator"
		CType(Me.dgvStores, System.ComponentModel.ISupportInitialize).EndInit()
		Me.cmnuGridStores.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.tabSource.ResumeLayout(False)
		Me.tabSource.PerformLayout()
		CType(Me.picLogoSearch, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabResults.ResumeLayout(False)
		Me.tabResults.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.pnlSplit.ResumeLayout(False)
		Me.pnlSplit.PerformLayout()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabCriteria.ResumeLayout(False)
		Me.tabCriteria.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		CType(Me.numMonths, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.tabSearch.ResumeLayout(False)
		Me.tabSearch.PerformLayout()
		Me.pnlStart.ResumeLayout(False)
		Me.pnlStart.PerformLayout()
		CType(Me.picLogoStart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabControl2.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		CType(Me.dgvPSTFiles, System.ComponentModel.ISupportInitialize).EndInit()
		Me.cmnuGridPSTs.ResumeLayout(False)
		CType(Me.TbPSTsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.frmDsetApp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage6.ResumeLayout(False)
		Me.TabPage6.PerformLayout()
		CType(Me.dgvAddresses, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TbAddressesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage7.ResumeLayout(False)
		Me.TabPage7.PerformLayout()
		CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TbDaysBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlLogging.ResumeLayout(False)
		Me.pnlLogging.PerformLayout()
		Me.tabAbout.ResumeLayout(False)
		Me.tabAbout.PerformLayout()
		CType(Me.picLogoRalvovex, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picLogoAbout, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
