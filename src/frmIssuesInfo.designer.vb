Partial Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIssuesInfo))
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCommitStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUOI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPLNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAcctClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBIDEsc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBIRecd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCredited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsmIssueItemsGridPanel = New System.Windows.Forms.ToolStrip()
        Me.tsbRemoveIssueItemLine = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearUnsavedIssueItems = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbIssueItemGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopyIssueItemLine = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnStockLookup = New System.Windows.Forms.Button()
        Me.lblBalanceIAC = New System.Windows.Forms.Label()
        Me.lblStockDesc = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tsAddItemPanel = New System.Windows.Forms.ToolStrip()
        Me.tsbAddItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopyDefaultAcct = New System.Windows.Forms.ToolStripButton()
        Me.lblAcctClassHeader_2 = New System.Windows.Forms.Label()
        Me.btnIACLU = New System.Windows.Forms.Button()
        Me.acctIAC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBIDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQtyBI = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.chkBI = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblAfterSoH = New System.Windows.Forms.Label()
        Me.lblBeforeSoH = New System.Windows.Forms.Label()
        Me.lblCUP = New System.Windows.Forms.Label()
        Me.lblNetCost = New System.Windows.Forms.Label()
        Me.txtQtyIssued = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblUOI = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblBalanceHAC = New System.Windows.Forms.Label()
        Me.cmbSite = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblAcctCtrl = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPostMode = New System.Windows.Forms.Label()
        Me.lblLevel_3 = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.lblLevel_2 = New System.Windows.Forms.Label()
        Me.lblLevel_1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.acctHAC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.btnHACLU = New System.Windows.Forms.Button()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIssueNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblAcctClassHeader_1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHeaderDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtIssueDt = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.bwAcctHAC = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctIAC = New System.ComponentModel.BackgroundWorker()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlSearchParms.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsmIssueItemsGridPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tsAddItemPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
        Me.cmsContext1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.GroupBox3)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox2)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox1)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 81)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(973, 598)
        Me.pnlSearchParms.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.grdSearchResults)
        Me.GroupBox3.Controls.Add(Me.tsmIssueItemsGridPanel)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 303)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(953, 282)
        Me.GroupBox3.TabIndex = 233
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Issue items"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colSiteNo, Me.colSiteName, Me.colLine, Me.colCommitStatus, Me.colSkNo, Me.colSkDescription, Me.colIssueUnitPrice, Me.colQtyIssued, Me.colTotalCost, Me.colUOI, Me.colStatus, Me.colPLNo, Me.colAcctClass, Me.colBI, Me.colBIDEsc, Me.colBIRecd, Me.colCancelled, Me.colCredited, Me.colNetQtyIssued, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.DefaultStyle
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportAllowFixedLengthFile = False
        Me.grdSearchResults.ImportAppendData = True
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportFileLocation = Nothing
        Me.grdSearchResults.ImportFixedLengthFileFilter = ""
        Me.grdSearchResults.ImportFixedLengthFileFilterCol = -1
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.ImportProcessEveryAcctLine = False
        Me.grdSearchResults.ImportRemoveHeader = True
        Me.grdSearchResults.ImportReturnFixedLengthFileRow = False
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(9, 44)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(933, 225)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 8
        Me.grdSearchResults.WordWrap = True
        '
        'colWH
        '
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 27
        '
        'colFY
        '
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 27
        '
        'colIssueNo
        '
        Me.colIssueNo.HeaderText = "Issue No"
        Me.colIssueNo.Name = "colIssueNo"
        Me.colIssueNo.ReadOnly = True
        Me.colIssueNo.Visible = False
        Me.colIssueNo.Width = 69
        '
        'colIssueDate
        '
        Me.colIssueDate.HeaderText = "Issue date"
        Me.colIssueDate.Name = "colIssueDate"
        Me.colIssueDate.ReadOnly = True
        Me.colIssueDate.Visible = False
        Me.colIssueDate.Width = 83
        '
        'colIssueDescription
        '
        Me.colIssueDescription.HeaderText = "Issue description"
        Me.colIssueDescription.Name = "colIssueDescription"
        Me.colIssueDescription.ReadOnly = True
        Me.colIssueDescription.Visible = False
        Me.colIssueDescription.Width = 132
        '
        'colSiteNo
        '
        Me.colSiteNo.HeaderText = "Site No"
        Me.colSiteNo.Name = "colSiteNo"
        Me.colSiteNo.ReadOnly = True
        Me.colSiteNo.Visible = False
        Me.colSiteNo.Width = 62
        '
        'colSiteName
        '
        Me.colSiteName.HeaderText = "Site name"
        Me.colSiteName.Name = "colSiteName"
        Me.colSiteName.ReadOnly = True
        Me.colSiteName.Visible = False
        Me.colSiteName.Width = 76
        '
        'colLine
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle6
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Width = 60
        '
        'colCommitStatus
        '
        Me.colCommitStatus.HeaderText = "Commit status"
        Me.colCommitStatus.Name = "colCommitStatus"
        Me.colCommitStatus.ReadOnly = True
        Me.colCommitStatus.Visible = False
        Me.colCommitStatus.Width = 123
        '
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Stock No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Width = 69
        '
        'colSkDescription
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle13
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 94
        '
        'colQtyIssued
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle15
        Me.colQtyIssued.HeaderText = "Quantity requested"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        Me.colQtyIssued.Width = 144
        '
        'colTotalCost
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle16
        Me.colTotalCost.HeaderText = "Total cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 69
        '
        'colUOI
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle17
        Me.colUOI.HeaderText = "UOI"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 53
        '
        'colStatus
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle18
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Visible = False
        Me.colStatus.Width = 74
        '
        'colPLNo
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPLNo.DefaultCellStyle = DataGridViewCellStyle19
        Me.colPLNo.HeaderText = "Picklist"
        Me.colPLNo.Name = "colPLNo"
        Me.colPLNo.ReadOnly = True
        Me.colPLNo.Width = 88
        '
        'colAcctClass
        '
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAcctClass.DefaultCellStyle = DataGridViewCellStyle20
        Me.colAcctClass.HeaderText = "Acct class"
        Me.colAcctClass.Name = "colAcctClass"
        Me.colAcctClass.ReadOnly = True
        Me.colAcctClass.Width = 94
        '
        'colBI
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBI.DefaultCellStyle = DataGridViewCellStyle21
        Me.colBI.HeaderText = "Quantity back issued"
        Me.colBI.Name = "colBI"
        Me.colBI.ReadOnly = True
        Me.colBI.Width = 119
        '
        'colBIDEsc
        '
        Me.colBIDEsc.HeaderText = "Back issue description"
        Me.colBIDEsc.Name = "colBIDEsc"
        Me.colBIDEsc.ReadOnly = True
        Me.colBIDEsc.Width = 169
        '
        'colBIRecd
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBIRecd.DefaultCellStyle = DataGridViewCellStyle7
        Me.colBIRecd.HeaderText = "Backissues Recd"
        Me.colBIRecd.Name = "colBIRecd"
        Me.colBIRecd.ReadOnly = True
        Me.colBIRecd.Width = 125
        '
        'colCancelled
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle8
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 113
        '
        'colCredited
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCredited.DefaultCellStyle = DataGridViewCellStyle9
        Me.colCredited.HeaderText = "Credited Qty"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.Width = 106
        '
        'colNetQtyIssued
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNetQtyIssued.DefaultCellStyle = DataGridViewCellStyle10
        Me.colNetQtyIssued.HeaderText = "Net Qty issued"
        Me.colNetQtyIssued.Name = "colNetQtyIssued"
        Me.colNetQtyIssued.ReadOnly = True
        Me.colNetQtyIssued.Width = 81
        '
        'colAddedBy
        '
        Me.colAddedBy.HeaderText = "Added by"
        Me.colAddedBy.Name = "colAddedBy"
        Me.colAddedBy.ReadOnly = True
        Me.colAddedBy.Width = 69
        '
        'colDateAdded
        '
        Me.colDateAdded.HeaderText = "Date added"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.ReadOnly = True
        Me.colDateAdded.Width = 94
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        Me.colChangedBy.Width = 81
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        Me.colDateChanged.Width = 106
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.Width = 60
        '
        'tsmIssueItemsGridPanel
        '
        Me.tsmIssueItemsGridPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRemoveIssueItemLine, Me.ToolStripSeparator_1, Me.tsbClearUnsavedIssueItems, Me.ToolStripSeparator_3, Me.tsbIssueItemGridOutput, Me.tsbCopyIssueItemLine})
        Me.tsmIssueItemsGridPanel.Location = New System.Drawing.Point(3, 16)
        Me.tsmIssueItemsGridPanel.Name = "tsmIssueItemsGridPanel"
        Me.tsmIssueItemsGridPanel.Size = New System.Drawing.Size(947, 25)
        Me.tsmIssueItemsGridPanel.TabIndex = 264
        Me.tsmIssueItemsGridPanel.Text = "ToolStrip1"
        '
        'tsbRemoveIssueItemLine
        '
        Me.tsbRemoveIssueItemLine.Image = CType(resources.GetObject("tsbRemoveIssueItemLine.Image"), System.Drawing.Image)
        Me.tsbRemoveIssueItemLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemoveIssueItemLine.Name = "tsbRemoveIssueItemLine"
        Me.tsbRemoveIssueItemLine.Size = New System.Drawing.Size(224, 22)
        Me.tsbRemoveIssueItemLine.Text = "Remove issue item line [Ctrl+Alt+ F8]"
        '
        'ToolStripSeparator_1
        '
        Me.ToolStripSeparator_1.Name = "ToolStripSeparator_1"
        Me.ToolStripSeparator_1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClearUnsavedIssueItems
        '
        Me.tsbClearUnsavedIssueItems.Image = CType(resources.GetObject("tsbClearUnsavedIssueItems.Image"), System.Drawing.Image)
        Me.tsbClearUnsavedIssueItems.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearUnsavedIssueItems.Name = "tsbClearUnsavedIssueItems"
        Me.tsbClearUnsavedIssueItems.Size = New System.Drawing.Size(249, 22)
        Me.tsbClearUnsavedIssueItems.Text = "Remove all issue item lines [Alt+Shift+ F1]"
        '
        'ToolStripSeparator_3
        '
        Me.ToolStripSeparator_3.Name = "ToolStripSeparator_3"
        Me.ToolStripSeparator_3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbIssueItemGridOutput
        '
        Me.tsbIssueItemGridOutput.Image = CType(resources.GetObject("tsbIssueItemGridOutput.Image"), System.Drawing.Image)
        Me.tsbIssueItemGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIssueItemGridOutput.Name = "tsbIssueItemGridOutput"
        Me.tsbIssueItemGridOutput.Size = New System.Drawing.Size(172, 22)
        Me.tsbIssueItemGridOutput.Text = "&Grid output [Alt+Shift+F11]"
        '
        'tsbCopyIssueItemLine
        '
        Me.tsbCopyIssueItemLine.Image = CType(resources.GetObject("tsbCopyIssueItemLine.Image"), System.Drawing.Image)
        Me.tsbCopyIssueItemLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyIssueItemLine.Name = "tsbCopyIssueItemLine"
        Me.tsbCopyIssueItemLine.Size = New System.Drawing.Size(96, 22)
        Me.tsbCopyIssueItemLine.Text = "Edit item line"
        Me.tsbCopyIssueItemLine.ToolTipText = "Copy the selected Issue item line in the work area for editing"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnStockLookup)
        Me.GroupBox2.Controls.Add(Me.lblBalanceIAC)
        Me.GroupBox2.Controls.Add(Me.lblStockDesc)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.tsAddItemPanel)
        Me.GroupBox2.Controls.Add(Me.lblAcctClassHeader_2)
        Me.GroupBox2.Controls.Add(Me.btnIACLU)
        Me.GroupBox2.Controls.Add(Me.acctIAC)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtBIDesc)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtQtyBI)
        Me.GroupBox2.Controls.Add(Me.chkBI)
        Me.GroupBox2.Controls.Add(Me.lblAfterSoH)
        Me.GroupBox2.Controls.Add(Me.lblBeforeSoH)
        Me.GroupBox2.Controls.Add(Me.lblCUP)
        Me.GroupBox2.Controls.Add(Me.lblNetCost)
        Me.GroupBox2.Controls.Add(Me.txtQtyIssued)
        Me.GroupBox2.Controls.Add(Me.txtStockNo)
        Me.GroupBox2.Controls.Add(Me.lblUOI)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(953, 167)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Issue item entry"
        '
        'btnStockLookup
        '
        Me.btnStockLookup.CausesValidation = False
        Me.btnStockLookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockLookup.ForeColor = System.Drawing.Color.Blue
        Me.btnStockLookup.Location = New System.Drawing.Point(4, 62)
        Me.btnStockLookup.Name = "btnStockLookup"
        Me.btnStockLookup.Size = New System.Drawing.Size(28, 23)
        Me.btnStockLookup.TabIndex = 267
        Me.btnStockLookup.TabStop = False
        Me.btnStockLookup.Text = "L"
        Me.btnStockLookup.UseVisualStyleBackColor = True
        '
        'lblBalanceIAC
        '
        Me.lblBalanceIAC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalanceIAC.AutoSize = True
        Me.lblBalanceIAC.Location = New System.Drawing.Point(653, 101)
        Me.lblBalanceIAC.Name = "lblBalanceIAC"
        Me.lblBalanceIAC.Size = New System.Drawing.Size(52, 13)
        Me.lblBalanceIAC.TabIndex = 266
        Me.lblBalanceIAC.Tag = "Balance :  "
        Me.lblBalanceIAC.Text = "Balance :"
        '
        'lblStockDesc
        '
        Me.lblStockDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStockDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStockDesc.Location = New System.Drawing.Point(65, 89)
        Me.lblStockDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockDesc.Name = "lblStockDesc"
        Me.lblStockDesc.Size = New System.Drawing.Size(378, 17)
        Me.lblStockDesc.TabIndex = 265
        Me.lblStockDesc.Tag = ""
        Me.lblStockDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 91)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 264
        Me.Label23.Text = "Desc :"
        '
        'tsAddItemPanel
        '
        Me.tsAddItemPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddItem, Me.ToolStripSeparator_2, Me.tsbClearItem, Me.ToolStripSeparator_4, Me.tsbCopyDefaultAcct})
        Me.tsAddItemPanel.Location = New System.Drawing.Point(3, 16)
        Me.tsAddItemPanel.Name = "tsAddItemPanel"
        Me.tsAddItemPanel.Size = New System.Drawing.Size(947, 25)
        Me.tsAddItemPanel.TabIndex = 263
        Me.tsAddItemPanel.Text = "ToolStrip1"
        '
        'tsbAddItem
        '
        Me.tsbAddItem.Image = CType(resources.GetObject("tsbAddItem.Image"), System.Drawing.Image)
        Me.tsbAddItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddItem.Name = "tsbAddItem"
        Me.tsbAddItem.Size = New System.Drawing.Size(143, 22)
        Me.tsbAddItem.Text = "Add issue item [Enter]"
        '
        'ToolStripSeparator_2
        '
        Me.ToolStripSeparator_2.Name = "ToolStripSeparator_2"
        Me.ToolStripSeparator_2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClearItem
        '
        Me.tsbClearItem.Image = CType(resources.GetObject("tsbClearItem.Image"), System.Drawing.Image)
        Me.tsbClearItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearItem.Name = "tsbClearItem"
        Me.tsbClearItem.Size = New System.Drawing.Size(207, 22)
        Me.tsbClearItem.Text = "Clear issue item info [Ctrl+Alt+F1]"
        '
        'ToolStripSeparator_4
        '
        Me.ToolStripSeparator_4.Name = "ToolStripSeparator_4"
        Me.ToolStripSeparator_4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCopyDefaultAcct
        '
        Me.tsbCopyDefaultAcct.Image = CType(resources.GetObject("tsbCopyDefaultAcct.Image"), System.Drawing.Image)
        Me.tsbCopyDefaultAcct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyDefaultAcct.Name = "tsbCopyDefaultAcct"
        Me.tsbCopyDefaultAcct.Size = New System.Drawing.Size(164, 22)
        Me.tsbCopyDefaultAcct.Text = "Copy default account [F3]"
        '
        'lblAcctClassHeader_2
        '
        Me.lblAcctClassHeader_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcctClassHeader_2.AutoSize = True
        Me.lblAcctClassHeader_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader_2.Location = New System.Drawing.Point(40, 115)
        Me.lblAcctClassHeader_2.Name = "lblAcctClassHeader_2"
        Me.lblAcctClassHeader_2.Size = New System.Drawing.Size(357, 14)
        Me.lblAcctClassHeader_2.TabIndex = 262
        Me.lblAcctClassHeader_2.Text = "--------------------------------------------------"
        '
        'btnIACLU
        '
        Me.btnIACLU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIACLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIACLU.ForeColor = System.Drawing.Color.Blue
        Me.btnIACLU.Location = New System.Drawing.Point(6, 136)
        Me.btnIACLU.Name = "btnIACLU"
        Me.btnIACLU.Size = New System.Drawing.Size(28, 23)
        Me.btnIACLU.TabIndex = 2
        Me.btnIACLU.TabStop = False
        Me.btnIACLU.Text = "L"
        Me.btnIACLU.UseVisualStyleBackColor = True
        '
        'acctIAC
        '
        Me.acctIAC.AcctTitle = "Set Fields"
        Me.acctIAC.AllowDropList = False
        Me.acctIAC.AllowLookUp = False
        Me.acctIAC.AllowPseudo = True
        Me.acctIAC.AllowQuestionMark = True
        Me.acctIAC.AllowQuestionMarksHistory = False
        Me.acctIAC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acctIAC.AssociateLabelAutoSize = False
        Me.acctIAC.AssociateLabelHighlightOnFocus = True
        Me.acctIAC.AssociateLabelPadding = 5
        Me.acctIAC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftTop
        Me.acctIAC.AssociateLabelText = "Set Fields"
        Me.acctIAC.BackColor = System.Drawing.Color.White
        Me.acctIAC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctIAC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctIAC.ChangeBackColorOnFocus = True
        Me.acctIAC.ClipText = ""
        Me.acctIAC.DataName = "Account"
        Me.acctIAC.Editable = True
        Me.acctIAC.FldCount = 0
        Me.acctIAC.FldPresetAllFields = ""
        Me.acctIAC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctIAC.FormattedText = ""
        Me.acctIAC.FormattingEnabled = True
        Me.acctIAC.GrowOnGotFocus = False
        Me.acctIAC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctIAC.HasAssociateLabel = False
        Me.acctIAC.IsMasterFile = False
        Me.acctIAC.Location = New System.Drawing.Point(40, 136)
        Me.acctIAC.Name = "acctIAC"
        Me.acctIAC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctIAC.PseudoMode = False
        Me.acctIAC.SelLength = 0
        Me.acctIAC.SelStart = 0
        Me.acctIAC.Size = New System.Drawing.Size(403, 22)
        Me.acctIAC.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(659, 142)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 259
        Me.Label4.Tag = ""
        Me.Label4.Text = "BI Desc :"
        '
        'txtBIDesc
        '
        Me.txtBIDesc.AllowNegativeNumbers = False
        Me.txtBIDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBIDesc.AssociateLabel = Nothing
        Me.txtBIDesc.AssociateLabelAutoSize = False
        Me.txtBIDesc.AssociateLabelHighlightOnFocus = False
        Me.txtBIDesc.AssociateLabelPadding = 0
        Me.txtBIDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtBIDesc.AssociateLabelText = Nothing
        Me.txtBIDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBIDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBIDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBIDesc.ChangeBackColorOnFocus = True
        Me.txtBIDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtBIDesc.Editable = True
        Me.txtBIDesc.EnforceLowerCase = False
        Me.txtBIDesc.EnforceNormalCase = False
        Me.txtBIDesc.EnforceUpperCase = False
        Me.txtBIDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBIDesc.HasAssociateLabel = False
        Me.txtBIDesc.Location = New System.Drawing.Point(725, 137)
        Me.txtBIDesc.MaxLength = 30
        Me.txtBIDesc.MoneyPrecision = 2
        Me.txtBIDesc.Name = "txtBIDesc"
        Me.txtBIDesc.Size = New System.Drawing.Size(217, 21)
        Me.txtBIDesc.StripTabsAndNewlinesFromClipboardText = True
        Me.txtBIDesc.StripTabsFromClipboardText = True
        Me.txtBIDesc.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(512, 141)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 257
        Me.Label3.Tag = ""
        Me.Label3.Text = "BI Qty :"
        '
        'txtQtyBI
        '
        Me.txtQtyBI.AllowNegativeNumbers = False
        Me.txtQtyBI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQtyBI.AssociateLabel = Nothing
        Me.txtQtyBI.AssociateLabelAutoSize = False
        Me.txtQtyBI.AssociateLabelHighlightOnFocus = False
        Me.txtQtyBI.AssociateLabelPadding = 0
        Me.txtQtyBI.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtQtyBI.AssociateLabelText = Nothing
        Me.txtQtyBI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyBI.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyBI.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyBI.ChangeBackColorOnFocus = True
        Me.txtQtyBI.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtQtyBI.Editable = True
        Me.txtQtyBI.EnforceLowerCase = False
        Me.txtQtyBI.EnforceNormalCase = False
        Me.txtQtyBI.EnforceUpperCase = False
        Me.txtQtyBI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyBI.HasAssociateLabel = False
        Me.txtQtyBI.Location = New System.Drawing.Point(571, 137)
        Me.txtQtyBI.MaxLength = 10
        Me.txtQtyBI.MoneyPrecision = 2
        Me.txtQtyBI.Name = "txtQtyBI"
        Me.txtQtyBI.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyBI.StripTabsAndNewlinesFromClipboardText = True
        Me.txtQtyBI.StripTabsFromClipboardText = True
        Me.txtQtyBI.TabIndex = 5
        Me.txtQtyBI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBI
        '
        Me.chkBI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBI.AutoSize = True
        Me.chkBI.Editable = True
        Me.chkBI.Location = New System.Drawing.Point(529, 100)
        Me.chkBI.Name = "chkBI"
        Me.chkBI.Size = New System.Drawing.Size(78, 17)
        Me.chkBI.TabIndex = 4
        Me.chkBI.Text = "Back issue"
        Me.chkBI.UseVisualStyleBackColor = True
        '
        'lblAfterSoH
        '
        Me.lblAfterSoH.BackColor = System.Drawing.Color.Transparent
        Me.lblAfterSoH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAfterSoH.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfterSoH.Location = New System.Drawing.Point(798, 63)
        Me.lblAfterSoH.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAfterSoH.Name = "lblAfterSoH"
        Me.lblAfterSoH.Size = New System.Drawing.Size(99, 20)
        Me.lblAfterSoH.TabIndex = 254
        Me.lblAfterSoH.Tag = ""
        Me.lblAfterSoH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBeforeSoH
        '
        Me.lblBeforeSoH.BackColor = System.Drawing.Color.Transparent
        Me.lblBeforeSoH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBeforeSoH.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeforeSoH.Location = New System.Drawing.Point(652, 63)
        Me.lblBeforeSoH.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBeforeSoH.Name = "lblBeforeSoH"
        Me.lblBeforeSoH.Size = New System.Drawing.Size(99, 20)
        Me.lblBeforeSoH.TabIndex = 253
        Me.lblBeforeSoH.Tag = ""
        Me.lblBeforeSoH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCUP
        '
        Me.lblCUP.BackColor = System.Drawing.Color.Transparent
        Me.lblCUP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCUP.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCUP.Location = New System.Drawing.Point(210, 63)
        Me.lblCUP.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCUP.Name = "lblCUP"
        Me.lblCUP.Size = New System.Drawing.Size(99, 20)
        Me.lblCUP.TabIndex = 252
        Me.lblCUP.Tag = ""
        Me.lblCUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetCost
        '
        Me.lblNetCost.BackColor = System.Drawing.Color.Transparent
        Me.lblNetCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetCost.Location = New System.Drawing.Point(362, 63)
        Me.lblNetCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNetCost.Name = "lblNetCost"
        Me.lblNetCost.Size = New System.Drawing.Size(99, 20)
        Me.lblNetCost.TabIndex = 251
        Me.lblNetCost.Tag = ""
        Me.lblNetCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQtyIssued
        '
        Me.txtQtyIssued.AllowNegativeNumbers = False
        Me.txtQtyIssued.AssociateLabel = Nothing
        Me.txtQtyIssued.AssociateLabelAutoSize = False
        Me.txtQtyIssued.AssociateLabelHighlightOnFocus = False
        Me.txtQtyIssued.AssociateLabelPadding = 0
        Me.txtQtyIssued.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtQtyIssued.AssociateLabelText = Nothing
        Me.txtQtyIssued.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyIssued.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyIssued.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyIssued.ChangeBackColorOnFocus = True
        Me.txtQtyIssued.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtQtyIssued.Editable = True
        Me.txtQtyIssued.EnforceLowerCase = False
        Me.txtQtyIssued.EnforceNormalCase = False
        Me.txtQtyIssued.EnforceUpperCase = False
        Me.txtQtyIssued.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyIssued.HasAssociateLabel = False
        Me.txtQtyIssued.Location = New System.Drawing.Point(112, 63)
        Me.txtQtyIssued.MaxLength = 10
        Me.txtQtyIssued.MoneyPrecision = 2
        Me.txtQtyIssued.Name = "txtQtyIssued"
        Me.txtQtyIssued.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyIssued.StripTabsAndNewlinesFromClipboardText = True
        Me.txtQtyIssued.StripTabsFromClipboardText = True
        Me.txtQtyIssued.TabIndex = 1
        Me.txtQtyIssued.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowDrop = True
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(40, 63)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(63, 21)
        Me.txtStockNo.StripTabsAndNewlinesFromClipboardText = True
        Me.txtStockNo.StripTabsFromClipboardText = True
        Me.txtStockNo.TabIndex = 0
        '
        'lblUOI
        '
        Me.lblUOI.BackColor = System.Drawing.Color.Transparent
        Me.lblUOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUOI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOI.Location = New System.Drawing.Point(489, 63)
        Me.lblUOI.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUOI.Name = "lblUOI"
        Me.lblUOI.Size = New System.Drawing.Size(99, 20)
        Me.lblUOI.TabIndex = 248
        Me.lblUOI.Tag = ""
        Me.lblUOI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(831, 47)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(55, 13)
        Me.Label40.TabIndex = 247
        Me.Label40.Text = "After SOH"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(673, 47)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 13)
        Me.Label39.TabIndex = 246
        Me.Label39.Text = "Before SOH"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(486, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 13)
        Me.Label38.TabIndex = 245
        Me.Label38.Text = "UOI Desc"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(391, 47)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 13)
        Me.Label37.TabIndex = 244
        Me.Label37.Text = "Total cost"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(273, 47)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 13)
        Me.Label36.TabIndex = 243
        Me.Label36.Text = "CUP"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(109, 47)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 13)
        Me.Label32.TabIndex = 242
        Me.Label32.Text = "Qty requested"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(40, 47)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 241
        Me.Label30.Text = "Stock No"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblBalanceHAC)
        Me.GroupBox1.Controls.Add(Me.cmbSite)
        Me.GroupBox1.Controls.Add(Me.lblAcctCtrl)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblPostMode)
        Me.GroupBox1.Controls.Add(Me.lblLevel_3)
        Me.GroupBox1.Controls.Add(Me.lblOrderDate)
        Me.GroupBox1.Controls.Add(Me.lblLevel_2)
        Me.GroupBox1.Controls.Add(Me.lblLevel_1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtFY)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.acctHAC)
        Me.GroupBox1.Controls.Add(Me.btnHACLU)
        Me.GroupBox1.Controls.Add(Me.txtWH)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtIssueNo)
        Me.GroupBox1.Controls.Add(Me.lblAcctClassHeader_1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtHeaderDesc)
        Me.GroupBox1.Controls.Add(Me.qdtIssueDt)
        Me.GroupBox1.Controls.Add(Me.lblWHName)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(949, 123)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Issue header"
        '
        'lblBalanceHAC
        '
        Me.lblBalanceHAC.AutoSize = True
        Me.lblBalanceHAC.Location = New System.Drawing.Point(593, 100)
        Me.lblBalanceHAC.Name = "lblBalanceHAC"
        Me.lblBalanceHAC.Size = New System.Drawing.Size(52, 13)
        Me.lblBalanceHAC.TabIndex = 235
        Me.lblBalanceHAC.Tag = "Balance :  "
        Me.lblBalanceHAC.Text = "Balance :"
        '
        'cmbSite
        '
        Me.cmbSite.AssociateLabel = Nothing
        Me.cmbSite.AssociateLabelAutoSize = False
        Me.cmbSite.AssociateLabelHighlightOnFocus = False
        Me.cmbSite.AssociateLabelPadding = 0
        Me.cmbSite.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.cmbSite.AssociateLabelText = Nothing
        Me.cmbSite.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbSite.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSite.BackColor = System.Drawing.Color.White
        Me.cmbSite.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSite.Editable = True
        Me.cmbSite.FormattingEnabled = True
        Me.cmbSite.GrowOnGotFocus = False
        Me.cmbSite.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSite.HasAssociateLabel = False
        Me.cmbSite.IsMasterFile = False
        Me.cmbSite.Location = New System.Drawing.Point(64, 50)
        Me.cmbSite.Name = "cmbSite"
        Me.cmbSite.Size = New System.Drawing.Size(291, 21)
        Me.cmbSite.TabIndex = 8
        '
        'lblAcctCtrl
        '
        Me.lblAcctCtrl.AutoSize = True
        Me.lblAcctCtrl.Location = New System.Drawing.Point(11, 100)
        Me.lblAcctCtrl.Name = "lblAcctCtrl"
        Me.lblAcctCtrl.Size = New System.Drawing.Size(70, 13)
        Me.lblAcctCtrl.TabIndex = 233
        Me.lblAcctCtrl.Tag = "Acct control : "
        Me.lblAcctCtrl.Text = "Acct control :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 79)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Tag = ""
        Me.Label5.Text = "De&sc :"
        '
        'lblPostMode
        '
        Me.lblPostMode.AutoSize = True
        Me.lblPostMode.Location = New System.Drawing.Point(284, 100)
        Me.lblPostMode.Name = "lblPostMode"
        Me.lblPostMode.Size = New System.Drawing.Size(63, 13)
        Me.lblPostMode.TabIndex = 234
        Me.lblPostMode.Tag = "Post mode :  "
        Me.lblPostMode.Text = "Post mode :"
        '
        'lblLevel_3
        '
        Me.lblLevel_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLevel_3.AutoSize = True
        Me.lblLevel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel_3.Location = New System.Drawing.Point(850, 81)
        Me.lblLevel_3.Name = "lblLevel_3"
        Me.lblLevel_3.Size = New System.Drawing.Size(57, 13)
        Me.lblLevel_3.TabIndex = 232
        Me.lblLevel_3.Tag = "Level 3 : "
        Me.lblLevel_3.Text = "Level 3 :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(491, 23)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(52, 13)
        Me.lblOrderDate.TabIndex = 5
        Me.lblOrderDate.Tag = "Issue Dt :  "
        Me.lblOrderDate.Text = "Issue &Dt :"
        '
        'lblLevel_2
        '
        Me.lblLevel_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLevel_2.AutoSize = True
        Me.lblLevel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel_2.Location = New System.Drawing.Point(850, 60)
        Me.lblLevel_2.Name = "lblLevel_2"
        Me.lblLevel_2.Size = New System.Drawing.Size(57, 13)
        Me.lblLevel_2.TabIndex = 231
        Me.lblLevel_2.Tag = "Level 2 : "
        Me.lblLevel_2.Text = "Level 2 :"
        '
        'lblLevel_1
        '
        Me.lblLevel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLevel_1.AutoSize = True
        Me.lblLevel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLevel_1.Location = New System.Drawing.Point(850, 40)
        Me.lblLevel_1.Name = "lblLevel_1"
        Me.lblLevel_1.Size = New System.Drawing.Size(57, 13)
        Me.lblLevel_1.TabIndex = 230
        Me.lblLevel_1.Tag = "Level 1 : "
        Me.lblLevel_1.Text = "Level 1 :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "F&Y :"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(64, 18)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(32, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = True
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(357, 76)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 229
        Me.Label41.Text = "&Def acct :"
        '
        'acctHAC
        '
        Me.acctHAC.AcctTitle = "Set Fields"
        Me.acctHAC.AllowDropList = True
        Me.acctHAC.AllowLookUp = False
        Me.acctHAC.AllowPseudo = True
        Me.acctHAC.AllowQuestionMark = True
        Me.acctHAC.AllowQuestionMarksHistory = False
        Me.acctHAC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.acctHAC.AssociateLabelAutoSize = False
        Me.acctHAC.AssociateLabelHighlightOnFocus = True
        Me.acctHAC.AssociateLabelPadding = 5
        Me.acctHAC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftTop
        Me.acctHAC.AssociateLabelText = "Set Fields"
        Me.acctHAC.BackColor = System.Drawing.Color.White
        Me.acctHAC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctHAC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctHAC.ChangeBackColorOnFocus = True
        Me.acctHAC.ClipText = ""
        Me.acctHAC.DataName = "Account"
        Me.acctHAC.Editable = True
        Me.acctHAC.FldCount = 0
        Me.acctHAC.FldPresetAllFields = ""
        Me.acctHAC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctHAC.FormattedText = ""
        Me.acctHAC.FormattingEnabled = True
        Me.acctHAC.GrowOnGotFocus = False
        Me.acctHAC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctHAC.HasAssociateLabel = False
        Me.acctHAC.IsMasterFile = False
        Me.acctHAC.Location = New System.Drawing.Point(457, 73)
        Me.acctHAC.Name = "acctHAC"
        Me.acctHAC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctHAC.PseudoMode = False
        Me.acctHAC.SelLength = 0
        Me.acctHAC.SelStart = 0
        Me.acctHAC.Size = New System.Drawing.Size(376, 22)
        Me.acctHAC.TabIndex = 14
        '
        'btnHACLU
        '
        Me.btnHACLU.CausesValidation = False
        Me.btnHACLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHACLU.ForeColor = System.Drawing.Color.Blue
        Me.btnHACLU.Location = New System.Drawing.Point(423, 73)
        Me.btnHACLU.Name = "btnHACLU"
        Me.btnHACLU.Size = New System.Drawing.Size(28, 23)
        Me.btnHACLU.TabIndex = 10
        Me.btnHACLU.TabStop = False
        Me.btnHACLU.Text = "L"
        Me.btnHACLU.UseVisualStyleBackColor = True
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(147, 18)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(32, 21)
        Me.txtWH.StripTabsAndNewlinesFromClipboardText = True
        Me.txtWH.StripTabsFromClipboardText = True
        Me.txtWH.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(839, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 225
        Me.Label20.Text = "Approval Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(109, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&WH :"
        '
        'txtIssueNo
        '
        Me.txtIssueNo.AllowNegativeNumbers = False
        Me.txtIssueNo.AssociateLabel = Nothing
        Me.txtIssueNo.AssociateLabelAutoSize = False
        Me.txtIssueNo.AssociateLabelHighlightOnFocus = False
        Me.txtIssueNo.AssociateLabelPadding = 0
        Me.txtIssueNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtIssueNo.AssociateLabelText = Nothing
        Me.txtIssueNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNo.ChangeBackColorOnFocus = True
        Me.txtIssueNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtIssueNo.Editable = True
        Me.txtIssueNo.EnforceLowerCase = False
        Me.txtIssueNo.EnforceNormalCase = False
        Me.txtIssueNo.EnforceUpperCase = False
        Me.txtIssueNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNo.HasAssociateLabel = False
        Me.txtIssueNo.Location = New System.Drawing.Point(415, 21)
        Me.txtIssueNo.MaxLength = 6
        Me.txtIssueNo.MoneyPrecision = 2
        Me.txtIssueNo.Name = "txtIssueNo"
        Me.txtIssueNo.Size = New System.Drawing.Size(65, 21)
        Me.txtIssueNo.StripTabsAndNewlinesFromClipboardText = True
        Me.txtIssueNo.StripTabsFromClipboardText = True
        Me.txtIssueNo.TabIndex = 4
        '
        'lblAcctClassHeader_1
        '
        Me.lblAcctClassHeader_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcctClassHeader_1.AutoSize = True
        Me.lblAcctClassHeader_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader_1.Location = New System.Drawing.Point(457, 56)
        Me.lblAcctClassHeader_1.Name = "lblAcctClassHeader_1"
        Me.lblAcctClassHeader_1.Size = New System.Drawing.Size(357, 14)
        Me.lblAcctClassHeader_1.TabIndex = 228
        Me.lblAcctClassHeader_1.Text = "--------------------------------------------------"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(338, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "&Issue No :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-1, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Site No :"
        '
        'txtHeaderDesc
        '
        Me.txtHeaderDesc.AllowNegativeNumbers = False
        Me.txtHeaderDesc.AssociateLabel = Nothing
        Me.txtHeaderDesc.AssociateLabelAutoSize = False
        Me.txtHeaderDesc.AssociateLabelHighlightOnFocus = False
        Me.txtHeaderDesc.AssociateLabelPadding = 0
        Me.txtHeaderDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.txtHeaderDesc.AssociateLabelText = Nothing
        Me.txtHeaderDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHeaderDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHeaderDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtHeaderDesc.ChangeBackColorOnFocus = True
        Me.txtHeaderDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtHeaderDesc.Editable = True
        Me.txtHeaderDesc.EnforceLowerCase = False
        Me.txtHeaderDesc.EnforceNormalCase = False
        Me.txtHeaderDesc.EnforceUpperCase = False
        Me.txtHeaderDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeaderDesc.HasAssociateLabel = False
        Me.txtHeaderDesc.Location = New System.Drawing.Point(64, 76)
        Me.txtHeaderDesc.MaxLength = 30
        Me.txtHeaderDesc.MoneyPrecision = 2
        Me.txtHeaderDesc.Name = "txtHeaderDesc"
        Me.txtHeaderDesc.Size = New System.Drawing.Size(279, 21)
        Me.txtHeaderDesc.StripTabsAndNewlinesFromClipboardText = True
        Me.txtHeaderDesc.StripTabsFromClipboardText = True
        Me.txtHeaderDesc.TabIndex = 9
        '
        'qdtIssueDt
        '
        Me.qdtIssueDt.AssociateLabel = Nothing
        Me.qdtIssueDt.AssociateLabelAutoSize = False
        Me.qdtIssueDt.AssociateLabelHighlightOnFocus = False
        Me.qdtIssueDt.AssociateLabelPadding = 0
        Me.qdtIssueDt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftMiddle
        Me.qdtIssueDt.AssociateLabelText = Nothing
        Me.qdtIssueDt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtIssueDt.CustomFormat = "MM/dd/yyyy"
        Me.qdtIssueDt.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDate
        Me.qdtIssueDt.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.qdtIssueDt.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDYYYY
        Me.qdtIssueDt.Editable = True
        Me.qdtIssueDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtIssueDt.HasAssociateLabel = False
        Me.qdtIssueDt.Location = New System.Drawing.Point(561, 21)
        Me.qdtIssueDt.Name = "qdtIssueDt"
        Me.qdtIssueDt.Size = New System.Drawing.Size(99, 20)
        Me.qdtIssueDt.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.List
        Me.qdtIssueDt.TabIndex = 6
        Me.qdtIssueDt.TabStop = False
        Me.qdtIssueDt.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(185, 22)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(120, 16)
        Me.lblWHName.TabIndex = 197
        Me.lblWHName.Text = "................"
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(213, 531)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(539, 40)
        Me.pnlAudit.TabIndex = 189
        Me.pnlAudit.Visible = False
        '
        'lblLastChangedBy
        '
        Me.lblLastChangedBy.AutoSize = True
        Me.lblLastChangedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChangedBy.Location = New System.Drawing.Point(19, 22)
        Me.lblLastChangedBy.Name = "lblLastChangedBy"
        Me.lblLastChangedBy.Size = New System.Drawing.Size(84, 15)
        Me.lblLastChangedBy.TabIndex = 2
        Me.lblLastChangedBy.Tag = "Changed by:"
        Me.lblLastChangedBy.Text = "Changed by:"
        '
        'lblAddedBy
        '
        Me.lblAddedBy.AutoSize = True
        Me.lblAddedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddedBy.Location = New System.Drawing.Point(33, 7)
        Me.lblAddedBy.Name = "lblAddedBy"
        Me.lblAddedBy.Size = New System.Drawing.Size(70, 15)
        Me.lblAddedBy.TabIndex = 1
        Me.lblAddedBy.Tag = "Added by:"
        Me.lblAddedBy.Text = "Added by:"
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmInspectStock, Me.csmTrackStock})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(144, 48)
        '
        'csmInspectStock
        '
        Me.csmInspectStock.Name = "csmInspectStock"
        Me.csmInspectStock.Size = New System.Drawing.Size(143, 22)
        Me.csmInspectStock.Text = "&Inspect stock"
        '
        'csmTrackStock
        '
        Me.csmTrackStock.Name = "csmTrackStock"
        Me.csmTrackStock.Size = New System.Drawing.Size(143, 22)
        Me.csmTrackStock.Text = "&Track stock"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmIssuesInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(999, 707)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.MinimumSize = New System.Drawing.Size(1015, 745)
        Me.Name = "frmIssuesInfo"
        Me.Text = "Issues Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsmIssueItemsGridPanel.ResumeLayout(False)
        Me.tsmIssueItemsGridPanel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tsAddItemPanel.ResumeLayout(False)
        Me.tsAddItemPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.cmsContext1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
