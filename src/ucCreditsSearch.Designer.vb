Partial Class ucCreditsSearch
    Inherits System.Windows.Forms.UserControl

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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.colBIRecd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCredited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpCredit = New System.Windows.Forms.GroupBox()
        Me.grdCredits = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDisplayFilter = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.acctDummy = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.lblAcctCtrl = New System.Windows.Forms.Label()
        Me.lblGLMode = New System.Windows.Forms.Label()
        Me.lblApprovalTime_3 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_3 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_3 = New System.Windows.Forms.Label()
        Me.lblApprovalTime_2 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_2 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_2 = New System.Windows.Forms.Label()
        Me.lblApprovalTime_1 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_1 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_1 = New System.Windows.Forms.Label()
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.lblSiteNo = New System.Windows.Forms.Label()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIssueNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.cmsContext2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmChangeDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCredit.SuspendLayout()
        CType(Me.grdCredits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchParms.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
        Me.cmsContext1.SuspendLayout()
        Me.cmsContext2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.SplitContainer1)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(4, 280)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(601, 331)
        Me.pnlSearchResults.TabIndex = 8
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(10, 10)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpCredit)
        Me.SplitContainer1.Size = New System.Drawing.Size(581, 311)
        Me.SplitContainer1.SplitterDistance = 142
        Me.SplitContainer1.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdSearchResults)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(581, 142)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Issue item lines"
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
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colSiteNo, Me.colSiteName, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colIssueUnitPrice, Me.colQtyIssued, Me.colTotalCost, Me.colUOI, Me.colStatus, Me.colPLNo, Me.colAcctClass, Me.colBI, Me.colBIRecd, Me.colCancelled, Me.colCredited, Me.colNetQtyIssued, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Normal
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
        Me.grdSearchResults.Location = New System.Drawing.Point(6, 16)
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
        Me.grdSearchResults.RowHeadersWidth = 20
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(572, 117)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 7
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
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Stock No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Width = 69
        '
        'colSkDescription
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle14
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle15
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 94
        '
        'colQtyIssued
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle16
        Me.colQtyIssued.HeaderText = "Requisition Qty"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        Me.colQtyIssued.Width = 125
        '
        'colTotalCost
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle17
        Me.colTotalCost.HeaderText = "Total cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 69
        '
        'colUOI
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle18
        Me.colUOI.HeaderText = "UOI"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 53
        '
        'colStatus
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle19
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 74
        '
        'colPLNo
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPLNo.DefaultCellStyle = DataGridViewCellStyle24
        Me.colPLNo.HeaderText = "Picklist"
        Me.colPLNo.Name = "colPLNo"
        Me.colPLNo.ReadOnly = True
        Me.colPLNo.Width = 88
        '
        'colAcctClass
        '
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAcctClass.DefaultCellStyle = DataGridViewCellStyle25
        Me.colAcctClass.HeaderText = "Acct class"
        Me.colAcctClass.Name = "colAcctClass"
        Me.colAcctClass.ReadOnly = True
        Me.colAcctClass.Width = 94
        '
        'colBI
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBI.DefaultCellStyle = DataGridViewCellStyle26
        Me.colBI.HeaderText = "Backissues"
        Me.colBI.Name = "colBI"
        Me.colBI.ReadOnly = True
        Me.colBI.Width = 102
        '
        'colBIRecd
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBIRecd.DefaultCellStyle = DataGridViewCellStyle27
        Me.colBIRecd.HeaderText = "Backissues Recd"
        Me.colBIRecd.Name = "colBIRecd"
        Me.colBIRecd.ReadOnly = True
        Me.colBIRecd.Width = 125
        '
        'colCancelled
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle28
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 113
        '
        'colCredited
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCredited.DefaultCellStyle = DataGridViewCellStyle29
        Me.colCredited.HeaderText = "Credited Qty"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.Width = 106
        '
        'colNetQtyIssued
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNetQtyIssued.DefaultCellStyle = DataGridViewCellStyle30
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
        'grpCredit
        '
        Me.grpCredit.Controls.Add(Me.grdCredits)
        Me.grpCredit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCredit.Location = New System.Drawing.Point(0, 0)
        Me.grpCredit.Name = "grpCredit"
        Me.grpCredit.Size = New System.Drawing.Size(581, 165)
        Me.grpCredit.TabIndex = 2
        Me.grpCredit.TabStop = False
        Me.grpCredit.Text = "Credits on file"
        '
        'grdCredits
        '
        Me.grdCredits.AllowAddNew = False
        Me.grdCredits.AllowUserToAddRows = False
        Me.grdCredits.AllowUserToOrderColumns = True
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdCredits.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        Me.grdCredits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdCredits.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdCredits.AutoTabInReadOnlyCell = False
        Me.grdCredits.ChangeCellOnRightClick = False
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCredits.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.grdCredits.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCredits.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn27})
        Me.grdCredits.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Normal
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCredits.DefaultCellStyle = DataGridViewCellStyle36
        Me.grdCredits.Editable = False
        Me.grdCredits.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdCredits.FileSaveLocation = ""
        Me.grdCredits.GlobalGLDSYSDistrict = Nothing
        Me.grdCredits.GridBold = False
        Me.grdCredits.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCredits.GrowingCombo = False
        Me.grdCredits.HeaderBold = False
        Me.grdCredits.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCredits.ImportAllowFixedLengthFile = False
        Me.grdCredits.ImportAppendData = True
        Me.grdCredits.ImportBypassRowsWithDuplicateData = False
        Me.grdCredits.ImportColumns = 0
        Me.grdCredits.ImportFileLocation = Nothing
        Me.grdCredits.ImportFixedLengthFileFilter = ""
        Me.grdCredits.ImportFixedLengthFileFilterCol = -1
        Me.grdCredits.ImportMaximumRows = 10000
        Me.grdCredits.ImportProcessEveryAcctLine = False
        Me.grdCredits.ImportRemoveHeader = True
        Me.grdCredits.ImportReturnFixedLengthFileRow = False
        Me.grdCredits.InterceptTabs = True
        Me.grdCredits.JustCalculateNoOfPages = False
        Me.grdCredits.Location = New System.Drawing.Point(6, 19)
        Me.grdCredits.MultiSelect = False
        Me.grdCredits.Name = "grdCredits"
        Me.grdCredits.Persistence = False
        Me.grdCredits.PresetNewAccountClassColumnWithWildCards = False
        Me.grdCredits.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCredits.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.grdCredits.RowHeadersVisible = False
        Me.grdCredits.RowHeadersWidth = 20
        Me.grdCredits.RowHeight = 22
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCredits.RowsDefaultCellStyle = DataGridViewCellStyle38
        Me.grdCredits.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCredits.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdCredits.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdCredits.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCredits.Size = New System.Drawing.Size(572, 140)
        Me.grdCredits.SmartCombo = False
        Me.grdCredits.TabIndex = 8
        Me.grdCredits.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "WH"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 27
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "FY"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 27
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Issue No"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 69
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Issue date"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 83
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Issue description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 132
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Site No"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 62
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Site name"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 76
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn8.HeaderText = "Line"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Stock No"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 88
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn10.HeaderText = "Stock description"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 151
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn13.HeaderText = "Credit date"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 75
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn12.HeaderText = "Credit Qty"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 75
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn19.HeaderText = "Unit price"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 94
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn20.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 109
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn17.HeaderText = "Acct class"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 94
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn14.HeaderText = "Restock flag"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 81
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn15.HeaderText = "Restock Amt"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 81
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn16.HeaderText = "Surcharge flag"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 119
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn18.HeaderText = "Surcharge Amt"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 113
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Audit ID"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 69
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Audit date"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 69
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 60
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.cmbDisplayFilter)
        Me.pnlSearchParms.Controls.Add(Me.acctDummy)
        Me.pnlSearchParms.Controls.Add(Me.lblAcctCtrl)
        Me.pnlSearchParms.Controls.Add(Me.lblGLMode)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalTime_3)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalDate_3)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalStatus_3)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalTime_2)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalDate_2)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalStatus_2)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalTime_1)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalDate_1)
        Me.pnlSearchParms.Controls.Add(Me.lblApprovalStatus_1)
        Me.pnlSearchParms.Controls.Add(Me.lblSiteName)
        Me.pnlSearchParms.Controls.Add(Me.lblSiteNo)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderDescription)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtIssueNo)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderDate)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(4, 29)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(601, 245)
        Me.pnlSearchParms.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "&Display filter :"
        '
        'cmbDisplayFilter
        '
        Me.cmbDisplayFilter.AssociateLabel = Nothing
        Me.cmbDisplayFilter.AssociateLabelAutoSize = False
        Me.cmbDisplayFilter.AssociateLabelHighlightOnFocus = False
        Me.cmbDisplayFilter.AssociateLabelPadding = 0
        Me.cmbDisplayFilter.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbDisplayFilter.AssociateLabelText = Nothing
        Me.cmbDisplayFilter.BackColor = System.Drawing.Color.White
        Me.cmbDisplayFilter.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDisplayFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisplayFilter.Editable = True
        Me.cmbDisplayFilter.FormattingEnabled = True
        Me.cmbDisplayFilter.GrowOnGotFocus = False
        Me.cmbDisplayFilter.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbDisplayFilter.HasAssociateLabel = False
        Me.cmbDisplayFilter.IsMasterFile = False
        Me.cmbDisplayFilter.Location = New System.Drawing.Point(108, 109)
        Me.cmbDisplayFilter.Name = "cmbDisplayFilter"
        Me.cmbDisplayFilter.Size = New System.Drawing.Size(188, 21)
        Me.cmbDisplayFilter.TabIndex = 7
        '
        'acctDummy
        '
        Me.acctDummy.AcctTitle = "Set Fields"
        Me.acctDummy.AllowDropList = False
        Me.acctDummy.AllowLookUp = True
        Me.acctDummy.AllowPseudo = True
        Me.acctDummy.AllowQuestionMark = True
        Me.acctDummy.AllowQuestionMarksHistory = False
        Me.acctDummy.AssociateLabelAutoSize = False
        Me.acctDummy.AssociateLabelHighlightOnFocus = True
        Me.acctDummy.AssociateLabelPadding = 5
        Me.acctDummy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.acctDummy.AssociateLabelText = "Set Fields"
        Me.acctDummy.BackColor = System.Drawing.Color.White
        Me.acctDummy.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctDummy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctDummy.ChangeBackColorOnFocus = True
        Me.acctDummy.ClipText = ""
        Me.acctDummy.DataName = "Account"
        Me.acctDummy.Editable = True
        Me.acctDummy.FldCount = 0
        Me.acctDummy.FldPresetAllFields = ""
        Me.acctDummy.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctDummy.FormattedText = ""
        Me.acctDummy.FormattingEnabled = True
        Me.acctDummy.GrowOnGotFocus = False
        Me.acctDummy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctDummy.HasAssociateLabel = False
        Me.acctDummy.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.acctDummy.IsMasterFile = False
        Me.acctDummy.Location = New System.Drawing.Point(540, 135)
        Me.acctDummy.Name = "acctDummy"
        Me.acctDummy.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctDummy.PseudoMode = False
        Me.acctDummy.SelLength = 0
        Me.acctDummy.SelStart = 0
        Me.acctDummy.Size = New System.Drawing.Size(33, 22)
        Me.acctDummy.TabIndex = 198
        Me.acctDummy.Visible = False
        '
        'lblAcctCtrl
        '
        Me.lblAcctCtrl.AutoSize = True
        Me.lblAcctCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctCtrl.Location = New System.Drawing.Point(441, 44)
        Me.lblAcctCtrl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAcctCtrl.Name = "lblAcctCtrl"
        Me.lblAcctCtrl.Size = New System.Drawing.Size(53, 13)
        Me.lblAcctCtrl.TabIndex = 196
        Me.lblAcctCtrl.Tag = "Acct Ctrl :  "
        Me.lblAcctCtrl.Text = "Acct Ctrl :"
        '
        'lblGLMode
        '
        Me.lblGLMode.AutoSize = True
        Me.lblGLMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGLMode.Location = New System.Drawing.Point(166, 43)
        Me.lblGLMode.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGLMode.Name = "lblGLMode"
        Me.lblGLMode.Size = New System.Drawing.Size(57, 13)
        Me.lblGLMode.TabIndex = 195
        Me.lblGLMode.Tag = "GL Mode :  "
        Me.lblGLMode.Text = "GL Mode :"
        '
        'lblApprovalTime_3
        '
        Me.lblApprovalTime_3.AutoSize = True
        Me.lblApprovalTime_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_3.Location = New System.Drawing.Point(455, 182)
        Me.lblApprovalTime_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_3.Name = "lblApprovalTime_3"
        Me.lblApprovalTime_3.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_3.TabIndex = 193
        Me.lblApprovalTime_3.Tag = "Time  : "
        Me.lblApprovalTime_3.Text = "Time  :"
        '
        'lblApprovalDate_3
        '
        Me.lblApprovalDate_3.AutoSize = True
        Me.lblApprovalDate_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_3.Location = New System.Drawing.Point(190, 181)
        Me.lblApprovalDate_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_3.Name = "lblApprovalDate_3"
        Me.lblApprovalDate_3.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_3.TabIndex = 192
        Me.lblApprovalDate_3.Tag = "Date:  "
        Me.lblApprovalDate_3.Text = "Date:"
        '
        'lblApprovalStatus_3
        '
        Me.lblApprovalStatus_3.AutoSize = True
        Me.lblApprovalStatus_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_3.Location = New System.Drawing.Point(7, 181)
        Me.lblApprovalStatus_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_3.Name = "lblApprovalStatus_3"
        Me.lblApprovalStatus_3.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_3.TabIndex = 191
        Me.lblApprovalStatus_3.Tag = "Approval status 3 : "
        Me.lblApprovalStatus_3.Text = "Approval status 3 :"
        '
        'lblApprovalTime_2
        '
        Me.lblApprovalTime_2.AutoSize = True
        Me.lblApprovalTime_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_2.Location = New System.Drawing.Point(455, 160)
        Me.lblApprovalTime_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_2.Name = "lblApprovalTime_2"
        Me.lblApprovalTime_2.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_2.TabIndex = 190
        Me.lblApprovalTime_2.Tag = "Time  : "
        Me.lblApprovalTime_2.Text = "Time  :"
        '
        'lblApprovalDate_2
        '
        Me.lblApprovalDate_2.AutoSize = True
        Me.lblApprovalDate_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_2.Location = New System.Drawing.Point(190, 159)
        Me.lblApprovalDate_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_2.Name = "lblApprovalDate_2"
        Me.lblApprovalDate_2.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_2.TabIndex = 189
        Me.lblApprovalDate_2.Tag = "Date:  "
        Me.lblApprovalDate_2.Text = "Date:"
        '
        'lblApprovalStatus_2
        '
        Me.lblApprovalStatus_2.AutoSize = True
        Me.lblApprovalStatus_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_2.Location = New System.Drawing.Point(7, 159)
        Me.lblApprovalStatus_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_2.Name = "lblApprovalStatus_2"
        Me.lblApprovalStatus_2.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_2.TabIndex = 188
        Me.lblApprovalStatus_2.Tag = "Approval status 2 : "
        Me.lblApprovalStatus_2.Text = "Approval status 2 :"
        '
        'lblApprovalTime_1
        '
        Me.lblApprovalTime_1.AutoSize = True
        Me.lblApprovalTime_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_1.Location = New System.Drawing.Point(455, 135)
        Me.lblApprovalTime_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_1.Name = "lblApprovalTime_1"
        Me.lblApprovalTime_1.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_1.TabIndex = 187
        Me.lblApprovalTime_1.Tag = "Time  : "
        Me.lblApprovalTime_1.Text = "Time  :"
        '
        'lblApprovalDate_1
        '
        Me.lblApprovalDate_1.AutoSize = True
        Me.lblApprovalDate_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_1.Location = New System.Drawing.Point(190, 134)
        Me.lblApprovalDate_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_1.Name = "lblApprovalDate_1"
        Me.lblApprovalDate_1.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_1.TabIndex = 186
        Me.lblApprovalDate_1.Tag = "Date:  "
        Me.lblApprovalDate_1.Text = "Date:"
        '
        'lblApprovalStatus_1
        '
        Me.lblApprovalStatus_1.AutoSize = True
        Me.lblApprovalStatus_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_1.Location = New System.Drawing.Point(7, 134)
        Me.lblApprovalStatus_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_1.Name = "lblApprovalStatus_1"
        Me.lblApprovalStatus_1.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_1.TabIndex = 185
        Me.lblApprovalStatus_1.Tag = "Approval status 1 : "
        Me.lblApprovalStatus_1.Text = "Approval status 1 :"
        '
        'lblSiteName
        '
        Me.lblSiteName.AutoSize = True
        Me.lblSiteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteName.Location = New System.Drawing.Point(434, 91)
        Me.lblSiteName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.Size = New System.Drawing.Size(60, 13)
        Me.lblSiteName.TabIndex = 184
        Me.lblSiteName.Tag = "Site name : "
        Me.lblSiteName.Text = "Site name :"
        '
        'lblSiteNo
        '
        Me.lblSiteNo.AutoSize = True
        Me.lblSiteNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteNo.Location = New System.Drawing.Point(51, 91)
        Me.lblSiteNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteNo.Name = "lblSiteNo"
        Me.lblSiteNo.Size = New System.Drawing.Size(51, 13)
        Me.lblSiteNo.TabIndex = 183
        Me.lblSiteNo.Tag = "Site No :  "
        Me.lblSiteNo.Text = "Site No : "
        '
        'pnlAudit
        '
        Me.pnlAudit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(13, 198)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(575, 40)
        Me.pnlAudit.TabIndex = 181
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 158
        Me.Label5.Tag = ""
        Me.Label5.Text = "Issue Desc :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrderDescription.Location = New System.Drawing.Point(102, 64)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(288, 16)
        Me.lblOrderDescription.TabIndex = 156
        Me.lblOrderDescription.Text = "........................................"
        Me.lblOrderDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(108, 13)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 1
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(256, 15)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(120, 16)
        Me.lblWHName.TabIndex = 145
        Me.lblWHName.Text = "................"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "F&Y :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(439, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "&Issue No :"
        '
        'txtIssueNo
        '
        Me.txtIssueNo.AllowNegativeNumbers = False
        Me.txtIssueNo.AssociateLabel = Nothing
        Me.txtIssueNo.AssociateLabelAutoSize = False
        Me.txtIssueNo.AssociateLabelHighlightOnFocus = False
        Me.txtIssueNo.AssociateLabelPadding = 0
        Me.txtIssueNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueNo.AssociateLabelText = Nothing
        Me.txtIssueNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNo.ChangeBackColorOnFocus = True
        Me.txtIssueNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtIssueNo.Editable = True
        Me.txtIssueNo.EnforceLowerCase = False
        Me.txtIssueNo.EnforceNormalCase = False
        Me.txtIssueNo.EnforceUpperCase = False
        Me.txtIssueNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNo.HasAssociateLabel = False
        Me.txtIssueNo.Location = New System.Drawing.Point(501, 13)
        Me.txtIssueNo.MaxLength = 6
        Me.txtIssueNo.MoneyPrecision = 2
        Me.txtIssueNo.Name = "txtIssueNo"
        Me.txtIssueNo.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtIssueNo.StripTabsFromClipboardText = True
        Me.txtIssueNo.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(191, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "&WH :"
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(229, 13)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWH.StripTabsFromClipboardText = True
        Me.txtWH.TabIndex = 3
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(50, 43)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(52, 13)
        Me.lblOrderDate.TabIndex = 148
        Me.lblOrderDate.Tag = "Issue Dt :  "
        Me.lblOrderDate.Text = "Issue Dt :"
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmInspectStock, Me.tsmTrackStock})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(144, 48)
        '
        'tsmInspectStock
        '
        Me.tsmInspectStock.Name = "tsmInspectStock"
        Me.tsmInspectStock.Size = New System.Drawing.Size(143, 22)
        Me.tsmInspectStock.Text = "&Inspect stock"
        '
        'tsmTrackStock
        '
        Me.tsmTrackStock.Name = "tsmTrackStock"
        Me.tsmTrackStock.Size = New System.Drawing.Size(143, 22)
        Me.tsmTrackStock.Text = "&Track stock"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(260, 13)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(57, 13)
        Me.lblCaption.TabIndex = 9
        Me.lblCaption.Text = "SEARCH"
        '
        'cmsContext2
        '
        Me.cmsContext2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmChangeDescription})
        Me.cmsContext2.Name = "cmsContext1"
        Me.cmsContext2.Size = New System.Drawing.Size(179, 26)
        '
        'tsmChangeDescription
        '
        Me.tsmChangeDescription.Name = "tsmChangeDescription"
        Me.tsmChangeDescription.Size = New System.Drawing.Size(178, 22)
        Me.tsmChangeDescription.Text = "Change Description"
        '
        'ucCreditsSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "ucCreditsSearch"
        Me.Size = New System.Drawing.Size(608, 614)
        Me.pnlSearchResults.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCredit.ResumeLayout(False)
        CType(Me.grdCredits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.cmsContext1.ResumeLayout(False)
        Me.cmsContext2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
