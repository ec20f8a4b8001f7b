Partial Class frmPL0100
    Inherits VirtualReportForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPL0100))
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.chkFillImmediately = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpRoute = New System.Windows.Forms.GroupBox()
        Me.txtRoute_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtIssueNumberTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpSC = New System.Windows.Forms.GroupBox()
        Me.cmbSCSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtSC_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmsLookup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLookup = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSC_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSC_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIssueNumberFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpSites = New System.Windows.Forms.GroupBox()
        Me.cmbSiteSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtSite_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpStock = New System.Windows.Forms.GroupBox()
        Me.txtStock_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpPrintIIL = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkPrintIssuesInStockNumberOrder = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkModifiedPickListItemsOnly = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkIIPrintAddtlWHLocators = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbIISortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.chkPrintIssueItemList = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.grpPrintSSPL = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkSSPrintAddtlWHLocators = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSummarySubtotalsBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSSSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.chkPrintStockSummaryPickList = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPickListNumber = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveReportPreset = New System.Windows.Forms.ToolStripButton()
        Me.tsbRetrieveReportPreset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUndoChanges = New System.Windows.Forms.ToolStripButton()
        Me.tsbReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSubmitJob = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewJobScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRetainParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearOnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveReportPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRetrieveReportPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUndoChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSubmitJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblReportInfo = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TeltanorPanel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.grpRoute.SuspendLayout
        Me.grpSC.SuspendLayout
        Me.cmsLookup.SuspendLayout
        Me.grpSites.SuspendLayout
        Me.grpStock.SuspendLayout
        Me.grpPrintIIL.SuspendLayout
        Me.grpPrintSSPL.SuspendLayout
        Me.tsMain.SuspendLayout
        Me.MenuStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.lblWHName)
        Me.TeltanorPanel1.Controls.Add(Me.chkFillImmediately)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox1)
        Me.TeltanorPanel1.Controls.Add(Me.grpPrintIIL)
        Me.TeltanorPanel1.Controls.Add(Me.grpPrintSSPL)
        Me.TeltanorPanel1.Controls.Add(Me.txtFY)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.txtPickListNumber)
        Me.TeltanorPanel1.Controls.Add(Me.txtWarehouse)
        Me.TeltanorPanel1.Controls.Add(Me.txtReportTitle)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(12, 106)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(837, 549)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = true
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblWHName.Location = New System.Drawing.Point(112, 22)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(120, 16)
        Me.lblWHName.TabIndex = 198
        Me.lblWHName.Text = "................"
        '
        'chkFillImmediately
        '
        Me.chkFillImmediately.AutoSize = true
        Me.chkFillImmediately.Editable = true
        Me.chkFillImmediately.Location = New System.Drawing.Point(490, 514)
        Me.chkFillImmediately.Name = "chkFillImmediately"
        Me.chkFillImmediately.Size = New System.Drawing.Size(95, 17)
        Me.chkFillImmediately.TabIndex = 8
        Me.chkFillImmediately.Text = "Fill immediately"
        Me.chkFillImmediately.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.grpRoute)
        Me.GroupBox1.Controls.Add(Me.txtIssueNumberTo)
        Me.GroupBox1.Controls.Add(Me.grpSC)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtIssueNumberFrom)
        Me.GroupBox1.Controls.Add(Me.qdtEndDate)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.qdtStartDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.grpSites)
        Me.GroupBox1.Controls.Add(Me.grpStock)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(808, 262)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Pick list selection"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(285, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 13)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Issue No from:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpRoute
        '
        Me.grpRoute.Controls.Add(Me.txtRoute_10)
        Me.grpRoute.Controls.Add(Me.txtRoute_9)
        Me.grpRoute.Controls.Add(Me.txtRoute_8)
        Me.grpRoute.Controls.Add(Me.txtRoute_7)
        Me.grpRoute.Controls.Add(Me.txtRoute_6)
        Me.grpRoute.Controls.Add(Me.txtRoute_5)
        Me.grpRoute.Controls.Add(Me.txtRoute_4)
        Me.grpRoute.Controls.Add(Me.txtRoute_3)
        Me.grpRoute.Controls.Add(Me.txtRoute_2)
        Me.grpRoute.Controls.Add(Me.txtRoute_1)
        Me.grpRoute.Location = New System.Drawing.Point(23, 47)
        Me.grpRoute.Name = "grpRoute"
        Me.grpRoute.Size = New System.Drawing.Size(779, 45)
        Me.grpRoute.TabIndex = 5
        Me.grpRoute.TabStop = false
        Me.grpRoute.Text = "Routes (blank = all)"
        '
        'txtRoute_10
        '
        Me.txtRoute_10.AllowNegativeNumbers = false
        Me.txtRoute_10.AssociateLabel = Nothing
        Me.txtRoute_10.AssociateLabelAutoSize = false
        Me.txtRoute_10.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_10.AssociateLabelPadding = 0
        Me.txtRoute_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_10.AssociateLabelText = Nothing
        Me.txtRoute_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_10.ChangeBackColorOnFocus = true
        Me.txtRoute_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_10.Editable = true
        Me.txtRoute_10.EnforceLowerCase = false
        Me.txtRoute_10.EnforceNormalCase = false
        Me.txtRoute_10.EnforceUpperCase = false
        Me.txtRoute_10.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_10.HasAssociateLabel = false
        Me.txtRoute_10.Location = New System.Drawing.Point(718, 17)
        Me.txtRoute_10.MaxLength = 4
        Me.txtRoute_10.MoneyPrecision = 2
        Me.txtRoute_10.Name = "txtRoute_10"
        Me.txtRoute_10.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_10.TabIndex = 9
        Me.txtRoute_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_9
        '
        Me.txtRoute_9.AllowNegativeNumbers = false
        Me.txtRoute_9.AssociateLabel = Nothing
        Me.txtRoute_9.AssociateLabelAutoSize = false
        Me.txtRoute_9.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_9.AssociateLabelPadding = 0
        Me.txtRoute_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_9.AssociateLabelText = Nothing
        Me.txtRoute_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_9.ChangeBackColorOnFocus = true
        Me.txtRoute_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_9.Editable = true
        Me.txtRoute_9.EnforceLowerCase = false
        Me.txtRoute_9.EnforceNormalCase = false
        Me.txtRoute_9.EnforceUpperCase = false
        Me.txtRoute_9.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_9.HasAssociateLabel = false
        Me.txtRoute_9.Location = New System.Drawing.Point(640, 17)
        Me.txtRoute_9.MaxLength = 4
        Me.txtRoute_9.MoneyPrecision = 2
        Me.txtRoute_9.Name = "txtRoute_9"
        Me.txtRoute_9.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_9.TabIndex = 8
        Me.txtRoute_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_8
        '
        Me.txtRoute_8.AllowNegativeNumbers = false
        Me.txtRoute_8.AssociateLabel = Nothing
        Me.txtRoute_8.AssociateLabelAutoSize = false
        Me.txtRoute_8.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_8.AssociateLabelPadding = 0
        Me.txtRoute_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_8.AssociateLabelText = Nothing
        Me.txtRoute_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_8.ChangeBackColorOnFocus = true
        Me.txtRoute_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_8.Editable = true
        Me.txtRoute_8.EnforceLowerCase = false
        Me.txtRoute_8.EnforceNormalCase = false
        Me.txtRoute_8.EnforceUpperCase = false
        Me.txtRoute_8.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_8.HasAssociateLabel = false
        Me.txtRoute_8.Location = New System.Drawing.Point(562, 17)
        Me.txtRoute_8.MaxLength = 4
        Me.txtRoute_8.MoneyPrecision = 2
        Me.txtRoute_8.Name = "txtRoute_8"
        Me.txtRoute_8.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_8.TabIndex = 7
        Me.txtRoute_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_7
        '
        Me.txtRoute_7.AllowNegativeNumbers = false
        Me.txtRoute_7.AssociateLabel = Nothing
        Me.txtRoute_7.AssociateLabelAutoSize = false
        Me.txtRoute_7.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_7.AssociateLabelPadding = 0
        Me.txtRoute_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_7.AssociateLabelText = Nothing
        Me.txtRoute_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_7.ChangeBackColorOnFocus = true
        Me.txtRoute_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_7.Editable = true
        Me.txtRoute_7.EnforceLowerCase = false
        Me.txtRoute_7.EnforceNormalCase = false
        Me.txtRoute_7.EnforceUpperCase = false
        Me.txtRoute_7.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_7.HasAssociateLabel = false
        Me.txtRoute_7.Location = New System.Drawing.Point(484, 17)
        Me.txtRoute_7.MaxLength = 4
        Me.txtRoute_7.MoneyPrecision = 2
        Me.txtRoute_7.Name = "txtRoute_7"
        Me.txtRoute_7.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_7.TabIndex = 6
        Me.txtRoute_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_6
        '
        Me.txtRoute_6.AllowNegativeNumbers = false
        Me.txtRoute_6.AssociateLabel = Nothing
        Me.txtRoute_6.AssociateLabelAutoSize = false
        Me.txtRoute_6.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_6.AssociateLabelPadding = 0
        Me.txtRoute_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_6.AssociateLabelText = Nothing
        Me.txtRoute_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_6.ChangeBackColorOnFocus = true
        Me.txtRoute_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_6.Editable = true
        Me.txtRoute_6.EnforceLowerCase = false
        Me.txtRoute_6.EnforceNormalCase = false
        Me.txtRoute_6.EnforceUpperCase = false
        Me.txtRoute_6.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_6.HasAssociateLabel = false
        Me.txtRoute_6.Location = New System.Drawing.Point(406, 17)
        Me.txtRoute_6.MaxLength = 4
        Me.txtRoute_6.MoneyPrecision = 2
        Me.txtRoute_6.Name = "txtRoute_6"
        Me.txtRoute_6.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_6.TabIndex = 5
        Me.txtRoute_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_5
        '
        Me.txtRoute_5.AllowNegativeNumbers = false
        Me.txtRoute_5.AssociateLabel = Nothing
        Me.txtRoute_5.AssociateLabelAutoSize = false
        Me.txtRoute_5.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_5.AssociateLabelPadding = 0
        Me.txtRoute_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_5.AssociateLabelText = Nothing
        Me.txtRoute_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_5.ChangeBackColorOnFocus = true
        Me.txtRoute_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_5.Editable = true
        Me.txtRoute_5.EnforceLowerCase = false
        Me.txtRoute_5.EnforceNormalCase = false
        Me.txtRoute_5.EnforceUpperCase = false
        Me.txtRoute_5.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_5.HasAssociateLabel = false
        Me.txtRoute_5.Location = New System.Drawing.Point(328, 17)
        Me.txtRoute_5.MaxLength = 4
        Me.txtRoute_5.MoneyPrecision = 2
        Me.txtRoute_5.Name = "txtRoute_5"
        Me.txtRoute_5.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_5.TabIndex = 4
        Me.txtRoute_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_4
        '
        Me.txtRoute_4.AllowNegativeNumbers = false
        Me.txtRoute_4.AssociateLabel = Nothing
        Me.txtRoute_4.AssociateLabelAutoSize = false
        Me.txtRoute_4.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_4.AssociateLabelPadding = 0
        Me.txtRoute_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_4.AssociateLabelText = Nothing
        Me.txtRoute_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_4.ChangeBackColorOnFocus = true
        Me.txtRoute_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_4.Editable = true
        Me.txtRoute_4.EnforceLowerCase = false
        Me.txtRoute_4.EnforceNormalCase = false
        Me.txtRoute_4.EnforceUpperCase = false
        Me.txtRoute_4.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_4.HasAssociateLabel = false
        Me.txtRoute_4.Location = New System.Drawing.Point(250, 17)
        Me.txtRoute_4.MaxLength = 4
        Me.txtRoute_4.MoneyPrecision = 2
        Me.txtRoute_4.Name = "txtRoute_4"
        Me.txtRoute_4.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_4.TabIndex = 3
        Me.txtRoute_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_3
        '
        Me.txtRoute_3.AllowNegativeNumbers = false
        Me.txtRoute_3.AssociateLabel = Nothing
        Me.txtRoute_3.AssociateLabelAutoSize = false
        Me.txtRoute_3.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_3.AssociateLabelPadding = 0
        Me.txtRoute_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_3.AssociateLabelText = Nothing
        Me.txtRoute_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_3.ChangeBackColorOnFocus = true
        Me.txtRoute_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_3.Editable = true
        Me.txtRoute_3.EnforceLowerCase = false
        Me.txtRoute_3.EnforceNormalCase = false
        Me.txtRoute_3.EnforceUpperCase = false
        Me.txtRoute_3.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_3.HasAssociateLabel = false
        Me.txtRoute_3.Location = New System.Drawing.Point(172, 17)
        Me.txtRoute_3.MaxLength = 4
        Me.txtRoute_3.MoneyPrecision = 2
        Me.txtRoute_3.Name = "txtRoute_3"
        Me.txtRoute_3.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_3.TabIndex = 2
        Me.txtRoute_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_2
        '
        Me.txtRoute_2.AllowNegativeNumbers = false
        Me.txtRoute_2.AssociateLabel = Nothing
        Me.txtRoute_2.AssociateLabelAutoSize = false
        Me.txtRoute_2.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_2.AssociateLabelPadding = 0
        Me.txtRoute_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_2.AssociateLabelText = Nothing
        Me.txtRoute_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_2.ChangeBackColorOnFocus = true
        Me.txtRoute_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_2.Editable = true
        Me.txtRoute_2.EnforceLowerCase = false
        Me.txtRoute_2.EnforceNormalCase = false
        Me.txtRoute_2.EnforceUpperCase = false
        Me.txtRoute_2.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_2.HasAssociateLabel = false
        Me.txtRoute_2.Location = New System.Drawing.Point(94, 17)
        Me.txtRoute_2.MaxLength = 4
        Me.txtRoute_2.MoneyPrecision = 2
        Me.txtRoute_2.Name = "txtRoute_2"
        Me.txtRoute_2.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_2.TabIndex = 1
        Me.txtRoute_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoute_1
        '
        Me.txtRoute_1.AllowNegativeNumbers = false
        Me.txtRoute_1.AssociateLabel = Nothing
        Me.txtRoute_1.AssociateLabelAutoSize = false
        Me.txtRoute_1.AssociateLabelHighlightOnFocus = false
        Me.txtRoute_1.AssociateLabelPadding = 0
        Me.txtRoute_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRoute_1.AssociateLabelText = Nothing
        Me.txtRoute_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtRoute_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtRoute_1.ChangeBackColorOnFocus = true
        Me.txtRoute_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRoute_1.Editable = true
        Me.txtRoute_1.EnforceLowerCase = false
        Me.txtRoute_1.EnforceNormalCase = false
        Me.txtRoute_1.EnforceUpperCase = false
        Me.txtRoute_1.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRoute_1.HasAssociateLabel = false
        Me.txtRoute_1.Location = New System.Drawing.Point(16, 17)
        Me.txtRoute_1.MaxLength = 4
        Me.txtRoute_1.MoneyPrecision = 2
        Me.txtRoute_1.Name = "txtRoute_1"
        Me.txtRoute_1.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_1.TabIndex = 0
        Me.txtRoute_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIssueNumberTo
        '
        Me.txtIssueNumberTo.AllowNegativeNumbers = false
        Me.txtIssueNumberTo.AssociateLabel = Nothing
        Me.txtIssueNumberTo.AssociateLabelAutoSize = false
        Me.txtIssueNumberTo.AssociateLabelHighlightOnFocus = false
        Me.txtIssueNumberTo.AssociateLabelPadding = 0
        Me.txtIssueNumberTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueNumberTo.AssociateLabelText = Nothing
        Me.txtIssueNumberTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtIssueNumberTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtIssueNumberTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtIssueNumberTo.ChangeBackColorOnFocus = true
        Me.txtIssueNumberTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtIssueNumberTo.Editable = true
        Me.txtIssueNumberTo.EnforceLowerCase = false
        Me.txtIssueNumberTo.EnforceNormalCase = false
        Me.txtIssueNumberTo.EnforceUpperCase = false
        Me.txtIssueNumberTo.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtIssueNumberTo.HasAssociateLabel = false
        Me.txtIssueNumberTo.Location = New System.Drawing.Point(486, 19)
        Me.txtIssueNumberTo.MaxLength = 6
        Me.txtIssueNumberTo.MoneyPrecision = 2
        Me.txtIssueNumberTo.Name = "txtIssueNumberTo"
        Me.txtIssueNumberTo.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNumberTo.TabIndex = 4
        Me.txtIssueNumberTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpSC
        '
        Me.grpSC.Controls.Add(Me.cmbSCSelection)
        Me.grpSC.Controls.Add(Me.txtSC_10)
        Me.grpSC.Controls.Add(Me.txtSC_9)
        Me.grpSC.Controls.Add(Me.txtSC_8)
        Me.grpSC.Controls.Add(Me.txtSC_7)
        Me.grpSC.Controls.Add(Me.txtSC_6)
        Me.grpSC.Controls.Add(Me.txtSC_5)
        Me.grpSC.Controls.Add(Me.txtSC_4)
        Me.grpSC.Controls.Add(Me.txtSC_3)
        Me.grpSC.Controls.Add(Me.txtSC_2)
        Me.grpSC.Controls.Add(Me.txtSC_1)
        Me.grpSC.Location = New System.Drawing.Point(23, 98)
        Me.grpSC.Name = "grpSC"
        Me.grpSC.Size = New System.Drawing.Size(779, 48)
        Me.grpSC.TabIndex = 6
        Me.grpSC.TabStop = false
        Me.grpSC.Text = "Stock class numbers (blank = all)"
        '
        'cmbSCSelection
        '
        Me.cmbSCSelection.AssociateLabel = Nothing
        Me.cmbSCSelection.AssociateLabelAutoSize = false
        Me.cmbSCSelection.AssociateLabelHighlightOnFocus = false
        Me.cmbSCSelection.AssociateLabelPadding = 0
        Me.cmbSCSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSCSelection.AssociateLabelText = Nothing
        Me.cmbSCSelection.BackColor = System.Drawing.Color.White
        Me.cmbSCSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSCSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSCSelection.Editable = true
        Me.cmbSCSelection.FormattingEnabled = true
        Me.cmbSCSelection.GrowOnGotFocus = false
        Me.cmbSCSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Normal
        Me.cmbSCSelection.HasAssociateLabel = false
        Me.cmbSCSelection.IsMasterFile = false
        Me.cmbSCSelection.Location = New System.Drawing.Point(16, 21)
        Me.cmbSCSelection.Name = "cmbSCSelection"
        Me.cmbSCSelection.Size = New System.Drawing.Size(112, 21)
        Me.cmbSCSelection.TabIndex = 0
        '
        'txtSC_10
        '
        Me.txtSC_10.AllowNegativeNumbers = false
        Me.txtSC_10.AssociateLabel = Nothing
        Me.txtSC_10.AssociateLabelAutoSize = false
        Me.txtSC_10.AssociateLabelHighlightOnFocus = false
        Me.txtSC_10.AssociateLabelPadding = 0
        Me.txtSC_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_10.AssociateLabelText = Nothing
        Me.txtSC_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_10.ChangeBackColorOnFocus = true
        Me.txtSC_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_10.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_10.Editable = true
        Me.txtSC_10.EnforceLowerCase = false
        Me.txtSC_10.EnforceNormalCase = false
        Me.txtSC_10.EnforceUpperCase = false
        Me.txtSC_10.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_10.HasAssociateLabel = false
        Me.txtSC_10.Location = New System.Drawing.Point(718, 19)
        Me.txtSC_10.MaxLength = 2
        Me.txtSC_10.MoneyPrecision = 2
        Me.txtSC_10.Name = "txtSC_10"
        Me.txtSC_10.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_10.TabIndex = 10
        Me.txtSC_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmsLookup
        '
        Me.cmsLookup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLookup})
        Me.cmsLookup.Name = "cmsLookup"
        Me.cmsLookup.Size = New System.Drawing.Size(124, 26)
        '
        'tsmLookup
        '
        Me.tsmLookup.Name = "tsmLookup"
        Me.tsmLookup.Size = New System.Drawing.Size(123, 22)
        Me.tsmLookup.Text = "Lookup..."
        '
        'txtSC_9
        '
        Me.txtSC_9.AllowNegativeNumbers = false
        Me.txtSC_9.AssociateLabel = Nothing
        Me.txtSC_9.AssociateLabelAutoSize = false
        Me.txtSC_9.AssociateLabelHighlightOnFocus = false
        Me.txtSC_9.AssociateLabelPadding = 0
        Me.txtSC_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_9.AssociateLabelText = Nothing
        Me.txtSC_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_9.ChangeBackColorOnFocus = true
        Me.txtSC_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_9.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_9.Editable = true
        Me.txtSC_9.EnforceLowerCase = false
        Me.txtSC_9.EnforceNormalCase = false
        Me.txtSC_9.EnforceUpperCase = false
        Me.txtSC_9.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_9.HasAssociateLabel = false
        Me.txtSC_9.Location = New System.Drawing.Point(652, 19)
        Me.txtSC_9.MaxLength = 2
        Me.txtSC_9.MoneyPrecision = 2
        Me.txtSC_9.Name = "txtSC_9"
        Me.txtSC_9.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_9.TabIndex = 9
        Me.txtSC_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_8
        '
        Me.txtSC_8.AllowNegativeNumbers = false
        Me.txtSC_8.AssociateLabel = Nothing
        Me.txtSC_8.AssociateLabelAutoSize = false
        Me.txtSC_8.AssociateLabelHighlightOnFocus = false
        Me.txtSC_8.AssociateLabelPadding = 0
        Me.txtSC_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_8.AssociateLabelText = Nothing
        Me.txtSC_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_8.ChangeBackColorOnFocus = true
        Me.txtSC_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_8.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_8.Editable = true
        Me.txtSC_8.EnforceLowerCase = false
        Me.txtSC_8.EnforceNormalCase = false
        Me.txtSC_8.EnforceUpperCase = false
        Me.txtSC_8.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_8.HasAssociateLabel = false
        Me.txtSC_8.Location = New System.Drawing.Point(592, 19)
        Me.txtSC_8.MaxLength = 2
        Me.txtSC_8.MoneyPrecision = 2
        Me.txtSC_8.Name = "txtSC_8"
        Me.txtSC_8.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_8.TabIndex = 8
        Me.txtSC_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_7
        '
        Me.txtSC_7.AllowNegativeNumbers = false
        Me.txtSC_7.AssociateLabel = Nothing
        Me.txtSC_7.AssociateLabelAutoSize = false
        Me.txtSC_7.AssociateLabelHighlightOnFocus = false
        Me.txtSC_7.AssociateLabelPadding = 0
        Me.txtSC_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_7.AssociateLabelText = Nothing
        Me.txtSC_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_7.ChangeBackColorOnFocus = true
        Me.txtSC_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_7.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_7.Editable = true
        Me.txtSC_7.EnforceLowerCase = false
        Me.txtSC_7.EnforceNormalCase = false
        Me.txtSC_7.EnforceUpperCase = false
        Me.txtSC_7.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_7.HasAssociateLabel = false
        Me.txtSC_7.Location = New System.Drawing.Point(532, 19)
        Me.txtSC_7.MaxLength = 2
        Me.txtSC_7.MoneyPrecision = 2
        Me.txtSC_7.Name = "txtSC_7"
        Me.txtSC_7.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_7.TabIndex = 7
        Me.txtSC_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_6
        '
        Me.txtSC_6.AllowNegativeNumbers = false
        Me.txtSC_6.AssociateLabel = Nothing
        Me.txtSC_6.AssociateLabelAutoSize = false
        Me.txtSC_6.AssociateLabelHighlightOnFocus = false
        Me.txtSC_6.AssociateLabelPadding = 0
        Me.txtSC_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_6.AssociateLabelText = Nothing
        Me.txtSC_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_6.ChangeBackColorOnFocus = true
        Me.txtSC_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_6.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_6.Editable = true
        Me.txtSC_6.EnforceLowerCase = false
        Me.txtSC_6.EnforceNormalCase = false
        Me.txtSC_6.EnforceUpperCase = false
        Me.txtSC_6.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_6.HasAssociateLabel = false
        Me.txtSC_6.Location = New System.Drawing.Point(472, 19)
        Me.txtSC_6.MaxLength = 2
        Me.txtSC_6.MoneyPrecision = 2
        Me.txtSC_6.Name = "txtSC_6"
        Me.txtSC_6.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_6.TabIndex = 6
        Me.txtSC_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_5
        '
        Me.txtSC_5.AllowNegativeNumbers = false
        Me.txtSC_5.AssociateLabel = Nothing
        Me.txtSC_5.AssociateLabelAutoSize = false
        Me.txtSC_5.AssociateLabelHighlightOnFocus = false
        Me.txtSC_5.AssociateLabelPadding = 0
        Me.txtSC_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_5.AssociateLabelText = Nothing
        Me.txtSC_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_5.ChangeBackColorOnFocus = true
        Me.txtSC_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_5.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_5.Editable = true
        Me.txtSC_5.EnforceLowerCase = false
        Me.txtSC_5.EnforceNormalCase = false
        Me.txtSC_5.EnforceUpperCase = false
        Me.txtSC_5.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_5.HasAssociateLabel = false
        Me.txtSC_5.Location = New System.Drawing.Point(412, 19)
        Me.txtSC_5.MaxLength = 2
        Me.txtSC_5.MoneyPrecision = 2
        Me.txtSC_5.Name = "txtSC_5"
        Me.txtSC_5.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_5.TabIndex = 5
        Me.txtSC_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_4
        '
        Me.txtSC_4.AllowNegativeNumbers = false
        Me.txtSC_4.AssociateLabel = Nothing
        Me.txtSC_4.AssociateLabelAutoSize = false
        Me.txtSC_4.AssociateLabelHighlightOnFocus = false
        Me.txtSC_4.AssociateLabelPadding = 0
        Me.txtSC_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_4.AssociateLabelText = Nothing
        Me.txtSC_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_4.ChangeBackColorOnFocus = true
        Me.txtSC_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_4.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_4.Editable = true
        Me.txtSC_4.EnforceLowerCase = false
        Me.txtSC_4.EnforceNormalCase = false
        Me.txtSC_4.EnforceUpperCase = false
        Me.txtSC_4.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_4.HasAssociateLabel = false
        Me.txtSC_4.Location = New System.Drawing.Point(352, 19)
        Me.txtSC_4.MaxLength = 2
        Me.txtSC_4.MoneyPrecision = 2
        Me.txtSC_4.Name = "txtSC_4"
        Me.txtSC_4.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_4.TabIndex = 4
        Me.txtSC_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_3
        '
        Me.txtSC_3.AllowNegativeNumbers = false
        Me.txtSC_3.AssociateLabel = Nothing
        Me.txtSC_3.AssociateLabelAutoSize = false
        Me.txtSC_3.AssociateLabelHighlightOnFocus = false
        Me.txtSC_3.AssociateLabelPadding = 0
        Me.txtSC_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_3.AssociateLabelText = Nothing
        Me.txtSC_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_3.ChangeBackColorOnFocus = true
        Me.txtSC_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_3.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_3.Editable = true
        Me.txtSC_3.EnforceLowerCase = false
        Me.txtSC_3.EnforceNormalCase = false
        Me.txtSC_3.EnforceUpperCase = false
        Me.txtSC_3.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_3.HasAssociateLabel = false
        Me.txtSC_3.Location = New System.Drawing.Point(292, 19)
        Me.txtSC_3.MaxLength = 2
        Me.txtSC_3.MoneyPrecision = 2
        Me.txtSC_3.Name = "txtSC_3"
        Me.txtSC_3.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_3.TabIndex = 3
        Me.txtSC_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_2
        '
        Me.txtSC_2.AllowNegativeNumbers = false
        Me.txtSC_2.AssociateLabel = Nothing
        Me.txtSC_2.AssociateLabelAutoSize = false
        Me.txtSC_2.AssociateLabelHighlightOnFocus = false
        Me.txtSC_2.AssociateLabelPadding = 0
        Me.txtSC_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_2.AssociateLabelText = Nothing
        Me.txtSC_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_2.ChangeBackColorOnFocus = true
        Me.txtSC_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_2.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_2.Editable = true
        Me.txtSC_2.EnforceLowerCase = false
        Me.txtSC_2.EnforceNormalCase = false
        Me.txtSC_2.EnforceUpperCase = false
        Me.txtSC_2.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_2.HasAssociateLabel = false
        Me.txtSC_2.Location = New System.Drawing.Point(232, 19)
        Me.txtSC_2.MaxLength = 2
        Me.txtSC_2.MoneyPrecision = 2
        Me.txtSC_2.Name = "txtSC_2"
        Me.txtSC_2.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_2.TabIndex = 2
        Me.txtSC_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSC_1
        '
        Me.txtSC_1.AllowNegativeNumbers = false
        Me.txtSC_1.AssociateLabel = Nothing
        Me.txtSC_1.AssociateLabelAutoSize = false
        Me.txtSC_1.AssociateLabelHighlightOnFocus = false
        Me.txtSC_1.AssociateLabelPadding = 0
        Me.txtSC_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSC_1.AssociateLabelText = Nothing
        Me.txtSC_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSC_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSC_1.ChangeBackColorOnFocus = true
        Me.txtSC_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSC_1.ContextMenuStrip = Me.cmsLookup
        Me.txtSC_1.Editable = true
        Me.txtSC_1.EnforceLowerCase = false
        Me.txtSC_1.EnforceNormalCase = false
        Me.txtSC_1.EnforceUpperCase = false
        Me.txtSC_1.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSC_1.HasAssociateLabel = false
        Me.txtSC_1.Location = New System.Drawing.Point(172, 19)
        Me.txtSC_1.MaxLength = 2
        Me.txtSC_1.MoneyPrecision = 2
        Me.txtSC_1.Name = "txtSC_1"
        Me.txtSC_1.Size = New System.Drawing.Size(24, 21)
        Me.txtSC_1.TabIndex = 1
        Me.txtSC_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(464, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "to"
        '
        'txtIssueNumberFrom
        '
        Me.txtIssueNumberFrom.AllowNegativeNumbers = false
        Me.txtIssueNumberFrom.AssociateLabel = Nothing
        Me.txtIssueNumberFrom.AssociateLabelAutoSize = false
        Me.txtIssueNumberFrom.AssociateLabelHighlightOnFocus = false
        Me.txtIssueNumberFrom.AssociateLabelPadding = 0
        Me.txtIssueNumberFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueNumberFrom.AssociateLabelText = Nothing
        Me.txtIssueNumberFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtIssueNumberFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtIssueNumberFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtIssueNumberFrom.ChangeBackColorOnFocus = true
        Me.txtIssueNumberFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtIssueNumberFrom.Editable = true
        Me.txtIssueNumberFrom.EnforceLowerCase = false
        Me.txtIssueNumberFrom.EnforceNormalCase = false
        Me.txtIssueNumberFrom.EnforceUpperCase = false
        Me.txtIssueNumberFrom.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtIssueNumberFrom.HasAssociateLabel = false
        Me.txtIssueNumberFrom.Location = New System.Drawing.Point(407, 20)
        Me.txtIssueNumberFrom.MaxLength = 6
        Me.txtIssueNumberFrom.MoneyPrecision = 2
        Me.txtIssueNumberFrom.Name = "txtIssueNumberFrom"
        Me.txtIssueNumberFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNumberFrom.TabIndex = 3
        Me.txtIssueNumberFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qdtEndDate
        '
        Me.qdtEndDate.AssociateLabel = Nothing
        Me.qdtEndDate.AssociateLabelAutoSize = false
        Me.qdtEndDate.AssociateLabelHighlightOnFocus = false
        Me.qdtEndDate.AssociateLabelPadding = 0
        Me.qdtEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Default
        Me.qdtEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.EditDate8Usa
        Me.qdtEndDate.Editable = true
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = false
        Me.qdtEndDate.Location = New System.Drawing.Point(179, 21)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.ExpandingCalendar
        Me.qdtEndDate.TabIndex = 2
        Me.qdtEndDate.TabStop = false
        Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(148, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "to"
        '
        'qdtStartDate
        '
        Me.qdtStartDate.AssociateLabel = Nothing
        Me.qdtStartDate.AssociateLabelAutoSize = false
        Me.qdtStartDate.AssociateLabelHighlightOnFocus = false
        Me.qdtStartDate.AssociateLabelPadding = 0
        Me.qdtStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Default
        Me.qdtStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.EditDate8Usa
        Me.qdtStartDate.Editable = true
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = false
        Me.qdtStartDate.Location = New System.Drawing.Point(68, 21)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.ExpandingCalendar
        Me.qdtStartDate.TabIndex = 1
        Me.qdtStartDate.TabStop = false
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(7, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Date from:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpSites
        '
        Me.grpSites.Controls.Add(Me.cmbSiteSelection)
        Me.grpSites.Controls.Add(Me.txtSite_10)
        Me.grpSites.Controls.Add(Me.txtSite_9)
        Me.grpSites.Controls.Add(Me.txtSite_8)
        Me.grpSites.Controls.Add(Me.txtSite_7)
        Me.grpSites.Controls.Add(Me.txtSite_6)
        Me.grpSites.Controls.Add(Me.txtSite_5)
        Me.grpSites.Controls.Add(Me.txtSite_4)
        Me.grpSites.Controls.Add(Me.txtSite_3)
        Me.grpSites.Controls.Add(Me.txtSite_2)
        Me.grpSites.Controls.Add(Me.txtSite_1)
        Me.grpSites.Location = New System.Drawing.Point(23, 207)
        Me.grpSites.Name = "grpSites"
        Me.grpSites.Size = New System.Drawing.Size(779, 46)
        Me.grpSites.TabIndex = 8
        Me.grpSites.TabStop = false
        Me.grpSites.Text = "Site Numbers (blank = all)"
        '
        'cmbSiteSelection
        '
        Me.cmbSiteSelection.AssociateLabel = Nothing
        Me.cmbSiteSelection.AssociateLabelAutoSize = false
        Me.cmbSiteSelection.AssociateLabelHighlightOnFocus = false
        Me.cmbSiteSelection.AssociateLabelPadding = 0
        Me.cmbSiteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSiteSelection.AssociateLabelText = Nothing
        Me.cmbSiteSelection.BackColor = System.Drawing.Color.White
        Me.cmbSiteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSiteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteSelection.Editable = true
        Me.cmbSiteSelection.FormattingEnabled = true
        Me.cmbSiteSelection.GrowOnGotFocus = false
        Me.cmbSiteSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Normal
        Me.cmbSiteSelection.HasAssociateLabel = false
        Me.cmbSiteSelection.IsMasterFile = false
        Me.cmbSiteSelection.Location = New System.Drawing.Point(16, 19)
        Me.cmbSiteSelection.Name = "cmbSiteSelection"
        Me.cmbSiteSelection.Size = New System.Drawing.Size(112, 21)
        Me.cmbSiteSelection.TabIndex = 0
        '
        'txtSite_10
        '
        Me.txtSite_10.AllowNegativeNumbers = false
        Me.txtSite_10.AssociateLabel = Nothing
        Me.txtSite_10.AssociateLabelAutoSize = false
        Me.txtSite_10.AssociateLabelHighlightOnFocus = false
        Me.txtSite_10.AssociateLabelPadding = 0
        Me.txtSite_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = true
        Me.txtSite_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_10.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_10.Editable = true
        Me.txtSite_10.EnforceLowerCase = false
        Me.txtSite_10.EnforceNormalCase = false
        Me.txtSite_10.EnforceUpperCase = false
        Me.txtSite_10.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_10.HasAssociateLabel = false
        Me.txtSite_10.Location = New System.Drawing.Point(718, 18)
        Me.txtSite_10.MaxLength = 4
        Me.txtSite_10.MoneyPrecision = 2
        Me.txtSite_10.Name = "txtSite_10"
        Me.txtSite_10.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_10.TabIndex = 10
        Me.txtSite_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_9
        '
        Me.txtSite_9.AllowNegativeNumbers = false
        Me.txtSite_9.AssociateLabel = Nothing
        Me.txtSite_9.AssociateLabelAutoSize = false
        Me.txtSite_9.AssociateLabelHighlightOnFocus = false
        Me.txtSite_9.AssociateLabelPadding = 0
        Me.txtSite_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = true
        Me.txtSite_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_9.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_9.Editable = true
        Me.txtSite_9.EnforceLowerCase = false
        Me.txtSite_9.EnforceNormalCase = false
        Me.txtSite_9.EnforceUpperCase = false
        Me.txtSite_9.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_9.HasAssociateLabel = false
        Me.txtSite_9.Location = New System.Drawing.Point(652, 18)
        Me.txtSite_9.MaxLength = 4
        Me.txtSite_9.MoneyPrecision = 2
        Me.txtSite_9.Name = "txtSite_9"
        Me.txtSite_9.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_9.TabIndex = 9
        Me.txtSite_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_8
        '
        Me.txtSite_8.AllowNegativeNumbers = false
        Me.txtSite_8.AssociateLabel = Nothing
        Me.txtSite_8.AssociateLabelAutoSize = false
        Me.txtSite_8.AssociateLabelHighlightOnFocus = false
        Me.txtSite_8.AssociateLabelPadding = 0
        Me.txtSite_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = true
        Me.txtSite_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_8.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_8.Editable = true
        Me.txtSite_8.EnforceLowerCase = false
        Me.txtSite_8.EnforceNormalCase = false
        Me.txtSite_8.EnforceUpperCase = false
        Me.txtSite_8.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_8.HasAssociateLabel = false
        Me.txtSite_8.Location = New System.Drawing.Point(592, 18)
        Me.txtSite_8.MaxLength = 4
        Me.txtSite_8.MoneyPrecision = 2
        Me.txtSite_8.Name = "txtSite_8"
        Me.txtSite_8.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_8.TabIndex = 8
        Me.txtSite_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_7
        '
        Me.txtSite_7.AllowNegativeNumbers = false
        Me.txtSite_7.AssociateLabel = Nothing
        Me.txtSite_7.AssociateLabelAutoSize = false
        Me.txtSite_7.AssociateLabelHighlightOnFocus = false
        Me.txtSite_7.AssociateLabelPadding = 0
        Me.txtSite_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = true
        Me.txtSite_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_7.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_7.Editable = true
        Me.txtSite_7.EnforceLowerCase = false
        Me.txtSite_7.EnforceNormalCase = false
        Me.txtSite_7.EnforceUpperCase = false
        Me.txtSite_7.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_7.HasAssociateLabel = false
        Me.txtSite_7.Location = New System.Drawing.Point(532, 18)
        Me.txtSite_7.MaxLength = 4
        Me.txtSite_7.MoneyPrecision = 2
        Me.txtSite_7.Name = "txtSite_7"
        Me.txtSite_7.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_7.TabIndex = 7
        Me.txtSite_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_6
        '
        Me.txtSite_6.AllowNegativeNumbers = false
        Me.txtSite_6.AssociateLabel = Nothing
        Me.txtSite_6.AssociateLabelAutoSize = false
        Me.txtSite_6.AssociateLabelHighlightOnFocus = false
        Me.txtSite_6.AssociateLabelPadding = 0
        Me.txtSite_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = true
        Me.txtSite_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_6.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_6.Editable = true
        Me.txtSite_6.EnforceLowerCase = false
        Me.txtSite_6.EnforceNormalCase = false
        Me.txtSite_6.EnforceUpperCase = false
        Me.txtSite_6.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_6.HasAssociateLabel = false
        Me.txtSite_6.Location = New System.Drawing.Point(472, 18)
        Me.txtSite_6.MaxLength = 4
        Me.txtSite_6.MoneyPrecision = 2
        Me.txtSite_6.Name = "txtSite_6"
        Me.txtSite_6.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_6.TabIndex = 6
        Me.txtSite_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_5
        '
        Me.txtSite_5.AllowNegativeNumbers = false
        Me.txtSite_5.AssociateLabel = Nothing
        Me.txtSite_5.AssociateLabelAutoSize = false
        Me.txtSite_5.AssociateLabelHighlightOnFocus = false
        Me.txtSite_5.AssociateLabelPadding = 0
        Me.txtSite_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = true
        Me.txtSite_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_5.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_5.Editable = true
        Me.txtSite_5.EnforceLowerCase = false
        Me.txtSite_5.EnforceNormalCase = false
        Me.txtSite_5.EnforceUpperCase = false
        Me.txtSite_5.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_5.HasAssociateLabel = false
        Me.txtSite_5.Location = New System.Drawing.Point(412, 18)
        Me.txtSite_5.MaxLength = 4
        Me.txtSite_5.MoneyPrecision = 2
        Me.txtSite_5.Name = "txtSite_5"
        Me.txtSite_5.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_5.TabIndex = 5
        Me.txtSite_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_4
        '
        Me.txtSite_4.AllowNegativeNumbers = false
        Me.txtSite_4.AssociateLabel = Nothing
        Me.txtSite_4.AssociateLabelAutoSize = false
        Me.txtSite_4.AssociateLabelHighlightOnFocus = false
        Me.txtSite_4.AssociateLabelPadding = 0
        Me.txtSite_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = true
        Me.txtSite_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_4.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_4.Editable = true
        Me.txtSite_4.EnforceLowerCase = false
        Me.txtSite_4.EnforceNormalCase = false
        Me.txtSite_4.EnforceUpperCase = false
        Me.txtSite_4.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_4.HasAssociateLabel = false
        Me.txtSite_4.Location = New System.Drawing.Point(352, 18)
        Me.txtSite_4.MaxLength = 4
        Me.txtSite_4.MoneyPrecision = 2
        Me.txtSite_4.Name = "txtSite_4"
        Me.txtSite_4.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_4.TabIndex = 4
        Me.txtSite_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_3
        '
        Me.txtSite_3.AllowNegativeNumbers = false
        Me.txtSite_3.AssociateLabel = Nothing
        Me.txtSite_3.AssociateLabelAutoSize = false
        Me.txtSite_3.AssociateLabelHighlightOnFocus = false
        Me.txtSite_3.AssociateLabelPadding = 0
        Me.txtSite_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = true
        Me.txtSite_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_3.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_3.Editable = true
        Me.txtSite_3.EnforceLowerCase = false
        Me.txtSite_3.EnforceNormalCase = false
        Me.txtSite_3.EnforceUpperCase = false
        Me.txtSite_3.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_3.HasAssociateLabel = false
        Me.txtSite_3.Location = New System.Drawing.Point(292, 18)
        Me.txtSite_3.MaxLength = 4
        Me.txtSite_3.MoneyPrecision = 2
        Me.txtSite_3.Name = "txtSite_3"
        Me.txtSite_3.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_3.TabIndex = 3
        Me.txtSite_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_2
        '
        Me.txtSite_2.AllowNegativeNumbers = false
        Me.txtSite_2.AssociateLabel = Nothing
        Me.txtSite_2.AssociateLabelAutoSize = false
        Me.txtSite_2.AssociateLabelHighlightOnFocus = false
        Me.txtSite_2.AssociateLabelPadding = 0
        Me.txtSite_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = true
        Me.txtSite_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_2.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_2.Editable = true
        Me.txtSite_2.EnforceLowerCase = false
        Me.txtSite_2.EnforceNormalCase = false
        Me.txtSite_2.EnforceUpperCase = false
        Me.txtSite_2.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_2.HasAssociateLabel = false
        Me.txtSite_2.Location = New System.Drawing.Point(232, 18)
        Me.txtSite_2.MaxLength = 4
        Me.txtSite_2.MoneyPrecision = 2
        Me.txtSite_2.Name = "txtSite_2"
        Me.txtSite_2.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_2.TabIndex = 2
        Me.txtSite_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSite_1
        '
        Me.txtSite_1.AllowNegativeNumbers = false
        Me.txtSite_1.AssociateLabel = Nothing
        Me.txtSite_1.AssociateLabelAutoSize = false
        Me.txtSite_1.AssociateLabelHighlightOnFocus = false
        Me.txtSite_1.AssociateLabelPadding = 0
        Me.txtSite_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = true
        Me.txtSite_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSite_1.ContextMenuStrip = Me.cmsLookup
        Me.txtSite_1.Editable = true
        Me.txtSite_1.EnforceLowerCase = false
        Me.txtSite_1.EnforceNormalCase = false
        Me.txtSite_1.EnforceUpperCase = false
        Me.txtSite_1.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSite_1.HasAssociateLabel = false
        Me.txtSite_1.Location = New System.Drawing.Point(172, 18)
        Me.txtSite_1.MaxLength = 4
        Me.txtSite_1.MoneyPrecision = 2
        Me.txtSite_1.Name = "txtSite_1"
        Me.txtSite_1.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_1.TabIndex = 1
        Me.txtSite_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpStock
        '
        Me.grpStock.Controls.Add(Me.txtStock_10)
        Me.grpStock.Controls.Add(Me.txtStock_9)
        Me.grpStock.Controls.Add(Me.txtStock_8)
        Me.grpStock.Controls.Add(Me.txtStock_7)
        Me.grpStock.Controls.Add(Me.txtStock_6)
        Me.grpStock.Controls.Add(Me.txtStock_5)
        Me.grpStock.Controls.Add(Me.txtStock_4)
        Me.grpStock.Controls.Add(Me.txtStock_3)
        Me.grpStock.Controls.Add(Me.txtStock_2)
        Me.grpStock.Controls.Add(Me.txtStock_1)
        Me.grpStock.Location = New System.Drawing.Point(23, 156)
        Me.grpStock.Name = "grpStock"
        Me.grpStock.Size = New System.Drawing.Size(779, 45)
        Me.grpStock.TabIndex = 7
        Me.grpStock.TabStop = false
        Me.grpStock.Text = "Stock Numbers (blank = all)"
        '
        'txtStock_10
        '
        Me.txtStock_10.AllowDrop = true
        Me.txtStock_10.AllowNegativeNumbers = false
        Me.txtStock_10.AssociateLabel = Nothing
        Me.txtStock_10.AssociateLabelAutoSize = false
        Me.txtStock_10.AssociateLabelHighlightOnFocus = false
        Me.txtStock_10.AssociateLabelPadding = 0
        Me.txtStock_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_10.AssociateLabelText = Nothing
        Me.txtStock_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_10.ChangeBackColorOnFocus = true
        Me.txtStock_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_10.Editable = true
        Me.txtStock_10.EnforceLowerCase = false
        Me.txtStock_10.EnforceNormalCase = false
        Me.txtStock_10.EnforceUpperCase = false
        Me.txtStock_10.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_10.HasAssociateLabel = false
        Me.txtStock_10.Location = New System.Drawing.Point(718, 19)
        Me.txtStock_10.MaxLength = 6
        Me.txtStock_10.MoneyPrecision = 2
        Me.txtStock_10.Name = "txtStock_10"
        Me.txtStock_10.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_10.TabIndex = 9
        Me.txtStock_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_9
        '
        Me.txtStock_9.AllowDrop = true
        Me.txtStock_9.AllowNegativeNumbers = false
        Me.txtStock_9.AssociateLabel = Nothing
        Me.txtStock_9.AssociateLabelAutoSize = false
        Me.txtStock_9.AssociateLabelHighlightOnFocus = false
        Me.txtStock_9.AssociateLabelPadding = 0
        Me.txtStock_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_9.AssociateLabelText = Nothing
        Me.txtStock_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_9.ChangeBackColorOnFocus = true
        Me.txtStock_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_9.Editable = true
        Me.txtStock_9.EnforceLowerCase = false
        Me.txtStock_9.EnforceNormalCase = false
        Me.txtStock_9.EnforceUpperCase = false
        Me.txtStock_9.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_9.HasAssociateLabel = false
        Me.txtStock_9.Location = New System.Drawing.Point(640, 19)
        Me.txtStock_9.MaxLength = 6
        Me.txtStock_9.MoneyPrecision = 2
        Me.txtStock_9.Name = "txtStock_9"
        Me.txtStock_9.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_9.TabIndex = 8
        Me.txtStock_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_8
        '
        Me.txtStock_8.AllowDrop = true
        Me.txtStock_8.AllowNegativeNumbers = false
        Me.txtStock_8.AssociateLabel = Nothing
        Me.txtStock_8.AssociateLabelAutoSize = false
        Me.txtStock_8.AssociateLabelHighlightOnFocus = false
        Me.txtStock_8.AssociateLabelPadding = 0
        Me.txtStock_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_8.AssociateLabelText = Nothing
        Me.txtStock_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_8.ChangeBackColorOnFocus = true
        Me.txtStock_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_8.Editable = true
        Me.txtStock_8.EnforceLowerCase = false
        Me.txtStock_8.EnforceNormalCase = false
        Me.txtStock_8.EnforceUpperCase = false
        Me.txtStock_8.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_8.HasAssociateLabel = false
        Me.txtStock_8.Location = New System.Drawing.Point(562, 19)
        Me.txtStock_8.MaxLength = 6
        Me.txtStock_8.MoneyPrecision = 2
        Me.txtStock_8.Name = "txtStock_8"
        Me.txtStock_8.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_8.TabIndex = 7
        Me.txtStock_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_7
        '
        Me.txtStock_7.AllowDrop = true
        Me.txtStock_7.AllowNegativeNumbers = false
        Me.txtStock_7.AssociateLabel = Nothing
        Me.txtStock_7.AssociateLabelAutoSize = false
        Me.txtStock_7.AssociateLabelHighlightOnFocus = false
        Me.txtStock_7.AssociateLabelPadding = 0
        Me.txtStock_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_7.AssociateLabelText = Nothing
        Me.txtStock_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_7.ChangeBackColorOnFocus = true
        Me.txtStock_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_7.Editable = true
        Me.txtStock_7.EnforceLowerCase = false
        Me.txtStock_7.EnforceNormalCase = false
        Me.txtStock_7.EnforceUpperCase = false
        Me.txtStock_7.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_7.HasAssociateLabel = false
        Me.txtStock_7.Location = New System.Drawing.Point(484, 19)
        Me.txtStock_7.MaxLength = 6
        Me.txtStock_7.MoneyPrecision = 2
        Me.txtStock_7.Name = "txtStock_7"
        Me.txtStock_7.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_7.TabIndex = 6
        Me.txtStock_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_6
        '
        Me.txtStock_6.AllowDrop = true
        Me.txtStock_6.AllowNegativeNumbers = false
        Me.txtStock_6.AssociateLabel = Nothing
        Me.txtStock_6.AssociateLabelAutoSize = false
        Me.txtStock_6.AssociateLabelHighlightOnFocus = false
        Me.txtStock_6.AssociateLabelPadding = 0
        Me.txtStock_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_6.AssociateLabelText = Nothing
        Me.txtStock_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_6.ChangeBackColorOnFocus = true
        Me.txtStock_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_6.Editable = true
        Me.txtStock_6.EnforceLowerCase = false
        Me.txtStock_6.EnforceNormalCase = false
        Me.txtStock_6.EnforceUpperCase = false
        Me.txtStock_6.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_6.HasAssociateLabel = false
        Me.txtStock_6.Location = New System.Drawing.Point(406, 19)
        Me.txtStock_6.MaxLength = 6
        Me.txtStock_6.MoneyPrecision = 2
        Me.txtStock_6.Name = "txtStock_6"
        Me.txtStock_6.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_6.TabIndex = 5
        Me.txtStock_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_5
        '
        Me.txtStock_5.AllowDrop = true
        Me.txtStock_5.AllowNegativeNumbers = false
        Me.txtStock_5.AssociateLabel = Nothing
        Me.txtStock_5.AssociateLabelAutoSize = false
        Me.txtStock_5.AssociateLabelHighlightOnFocus = false
        Me.txtStock_5.AssociateLabelPadding = 0
        Me.txtStock_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_5.AssociateLabelText = Nothing
        Me.txtStock_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_5.ChangeBackColorOnFocus = true
        Me.txtStock_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_5.Editable = true
        Me.txtStock_5.EnforceLowerCase = false
        Me.txtStock_5.EnforceNormalCase = false
        Me.txtStock_5.EnforceUpperCase = false
        Me.txtStock_5.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_5.HasAssociateLabel = false
        Me.txtStock_5.Location = New System.Drawing.Point(328, 19)
        Me.txtStock_5.MaxLength = 6
        Me.txtStock_5.MoneyPrecision = 2
        Me.txtStock_5.Name = "txtStock_5"
        Me.txtStock_5.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_5.TabIndex = 4
        Me.txtStock_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_4
        '
        Me.txtStock_4.AllowDrop = true
        Me.txtStock_4.AllowNegativeNumbers = false
        Me.txtStock_4.AssociateLabel = Nothing
        Me.txtStock_4.AssociateLabelAutoSize = false
        Me.txtStock_4.AssociateLabelHighlightOnFocus = false
        Me.txtStock_4.AssociateLabelPadding = 0
        Me.txtStock_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_4.AssociateLabelText = Nothing
        Me.txtStock_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_4.ChangeBackColorOnFocus = true
        Me.txtStock_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_4.Editable = true
        Me.txtStock_4.EnforceLowerCase = false
        Me.txtStock_4.EnforceNormalCase = false
        Me.txtStock_4.EnforceUpperCase = false
        Me.txtStock_4.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_4.HasAssociateLabel = false
        Me.txtStock_4.Location = New System.Drawing.Point(250, 19)
        Me.txtStock_4.MaxLength = 6
        Me.txtStock_4.MoneyPrecision = 2
        Me.txtStock_4.Name = "txtStock_4"
        Me.txtStock_4.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_4.TabIndex = 3
        Me.txtStock_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_3
        '
        Me.txtStock_3.AllowDrop = true
        Me.txtStock_3.AllowNegativeNumbers = false
        Me.txtStock_3.AssociateLabel = Nothing
        Me.txtStock_3.AssociateLabelAutoSize = false
        Me.txtStock_3.AssociateLabelHighlightOnFocus = false
        Me.txtStock_3.AssociateLabelPadding = 0
        Me.txtStock_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_3.AssociateLabelText = Nothing
        Me.txtStock_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_3.ChangeBackColorOnFocus = true
        Me.txtStock_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_3.Editable = true
        Me.txtStock_3.EnforceLowerCase = false
        Me.txtStock_3.EnforceNormalCase = false
        Me.txtStock_3.EnforceUpperCase = false
        Me.txtStock_3.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_3.HasAssociateLabel = false
        Me.txtStock_3.Location = New System.Drawing.Point(172, 19)
        Me.txtStock_3.MaxLength = 6
        Me.txtStock_3.MoneyPrecision = 2
        Me.txtStock_3.Name = "txtStock_3"
        Me.txtStock_3.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_3.TabIndex = 2
        Me.txtStock_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_2
        '
        Me.txtStock_2.AllowDrop = true
        Me.txtStock_2.AllowNegativeNumbers = false
        Me.txtStock_2.AssociateLabel = Nothing
        Me.txtStock_2.AssociateLabelAutoSize = false
        Me.txtStock_2.AssociateLabelHighlightOnFocus = false
        Me.txtStock_2.AssociateLabelPadding = 0
        Me.txtStock_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_2.AssociateLabelText = Nothing
        Me.txtStock_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_2.ChangeBackColorOnFocus = true
        Me.txtStock_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_2.Editable = true
        Me.txtStock_2.EnforceLowerCase = false
        Me.txtStock_2.EnforceNormalCase = false
        Me.txtStock_2.EnforceUpperCase = false
        Me.txtStock_2.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_2.HasAssociateLabel = false
        Me.txtStock_2.Location = New System.Drawing.Point(94, 19)
        Me.txtStock_2.MaxLength = 6
        Me.txtStock_2.MoneyPrecision = 2
        Me.txtStock_2.Name = "txtStock_2"
        Me.txtStock_2.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_2.TabIndex = 1
        Me.txtStock_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStock_1
        '
        Me.txtStock_1.AllowDrop = true
        Me.txtStock_1.AllowNegativeNumbers = false
        Me.txtStock_1.AssociateLabel = Nothing
        Me.txtStock_1.AssociateLabelAutoSize = false
        Me.txtStock_1.AssociateLabelHighlightOnFocus = false
        Me.txtStock_1.AssociateLabelPadding = 0
        Me.txtStock_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_1.AssociateLabelText = Nothing
        Me.txtStock_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtStock_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtStock_1.ChangeBackColorOnFocus = true
        Me.txtStock_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStock_1.Editable = true
        Me.txtStock_1.EnforceLowerCase = false
        Me.txtStock_1.EnforceNormalCase = false
        Me.txtStock_1.EnforceUpperCase = false
        Me.txtStock_1.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtStock_1.HasAssociateLabel = false
        Me.txtStock_1.Location = New System.Drawing.Point(16, 19)
        Me.txtStock_1.MaxLength = 6
        Me.txtStock_1.MoneyPrecision = 2
        Me.txtStock_1.Name = "txtStock_1"
        Me.txtStock_1.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_1.TabIndex = 0
        Me.txtStock_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpPrintIIL
        '
        Me.grpPrintIIL.BackColor = System.Drawing.Color.LightGray
        Me.grpPrintIIL.BorderColor = System.Drawing.Color.Black
        Me.grpPrintIIL.Controls.Add(Me.chkPrintIssuesInStockNumberOrder)
        Me.grpPrintIIL.Controls.Add(Me.chkModifiedPickListItemsOnly)
        Me.grpPrintIIL.Controls.Add(Me.chkIIPrintAddtlWHLocators)
        Me.grpPrintIIL.Controls.Add(Me.Label2)
        Me.grpPrintIIL.Controls.Add(Me.cmbIISortBy)
        Me.grpPrintIIL.Controls.Add(Me.chkPrintIssueItemList)
        Me.grpPrintIIL.Curvature = 10
        Me.grpPrintIIL.Location = New System.Drawing.Point(451, 325)
        Me.grpPrintIIL.Name = "grpPrintIIL"
        Me.grpPrintIIL.Padding = New System.Windows.Forms.Padding(10)
        Me.grpPrintIIL.Size = New System.Drawing.Size(319, 153)
        Me.grpPrintIIL.TabIndex = 6
        '
        'chkPrintIssuesInStockNumberOrder
        '
        Me.chkPrintIssuesInStockNumberOrder.AutoSize = true
        Me.chkPrintIssuesInStockNumberOrder.Editable = true
        Me.chkPrintIssuesInStockNumberOrder.Location = New System.Drawing.Point(89, 93)
        Me.chkPrintIssuesInStockNumberOrder.Name = "chkPrintIssuesInStockNumberOrder"
        Me.chkPrintIssuesInStockNumberOrder.Size = New System.Drawing.Size(184, 17)
        Me.chkPrintIssuesInStockNumberOrder.TabIndex = 3
        Me.chkPrintIssuesInStockNumberOrder.Text = "Print issues in stock number order"
        Me.chkPrintIssuesInStockNumberOrder.UseVisualStyleBackColor = true
        '
        'chkModifiedPickListItemsOnly
        '
        Me.chkModifiedPickListItemsOnly.AutoSize = true
        Me.chkModifiedPickListItemsOnly.Editable = true
        Me.chkModifiedPickListItemsOnly.Location = New System.Drawing.Point(89, 72)
        Me.chkModifiedPickListItemsOnly.Name = "chkModifiedPickListItemsOnly"
        Me.chkModifiedPickListItemsOnly.Size = New System.Drawing.Size(153, 17)
        Me.chkModifiedPickListItemsOnly.TabIndex = 2
        Me.chkModifiedPickListItemsOnly.Text = "Modified pick list items only"
        Me.chkModifiedPickListItemsOnly.UseVisualStyleBackColor = true
        '
        'chkIIPrintAddtlWHLocators
        '
        Me.chkIIPrintAddtlWHLocators.AutoSize = true
        Me.chkIIPrintAddtlWHLocators.Editable = true
        Me.chkIIPrintAddtlWHLocators.Location = New System.Drawing.Point(89, 114)
        Me.chkIIPrintAddtlWHLocators.Name = "chkIIPrintAddtlWHLocators"
        Me.chkIIPrintAddtlWHLocators.Size = New System.Drawing.Size(190, 17)
        Me.chkIIPrintAddtlWHLocators.TabIndex = 4
        Me.chkIIPrintAddtlWHLocators.Text = "Print additional warehouse locators"
        Me.chkIIPrintAddtlWHLocators.UseVisualStyleBackColor = true
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(39, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Sort by:"
        '
        'cmbIISortBy
        '
        Me.cmbIISortBy.AssociateLabel = Nothing
        Me.cmbIISortBy.AssociateLabelAutoSize = false
        Me.cmbIISortBy.AssociateLabelHighlightOnFocus = false
        Me.cmbIISortBy.AssociateLabelPadding = 0
        Me.cmbIISortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbIISortBy.AssociateLabelText = Nothing
        Me.cmbIISortBy.BackColor = System.Drawing.Color.White
        Me.cmbIISortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbIISortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIISortBy.Editable = true
        Me.cmbIISortBy.FormattingEnabled = true
        Me.cmbIISortBy.GrowOnGotFocus = false
        Me.cmbIISortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Normal
        Me.cmbIISortBy.HasAssociateLabel = false
        Me.cmbIISortBy.IsMasterFile = false
        Me.cmbIISortBy.Location = New System.Drawing.Point(89, 44)
        Me.cmbIISortBy.Name = "cmbIISortBy"
        Me.cmbIISortBy.Size = New System.Drawing.Size(177, 21)
        Me.cmbIISortBy.TabIndex = 1
        '
        'chkPrintIssueItemList
        '
        Me.chkPrintIssueItemList.AutoSize = true
        Me.chkPrintIssueItemList.Editable = true
        Me.chkPrintIssueItemList.Location = New System.Drawing.Point(39, 21)
        Me.chkPrintIssueItemList.Name = "chkPrintIssueItemList"
        Me.chkPrintIssueItemList.Size = New System.Drawing.Size(111, 17)
        Me.chkPrintIssueItemList.TabIndex = 0
        Me.chkPrintIssueItemList.Text = "Print issue item list"
        Me.chkPrintIssueItemList.UseVisualStyleBackColor = true
        '
        'grpPrintSSPL
        '
        Me.grpPrintSSPL.BackColor = System.Drawing.Color.LightGray
        Me.grpPrintSSPL.BorderColor = System.Drawing.Color.Black
        Me.grpPrintSSPL.Controls.Add(Me.chkSSPrintAddtlWHLocators)
        Me.grpPrintSSPL.Controls.Add(Me.Label5)
        Me.grpPrintSSPL.Controls.Add(Me.cmbSummarySubtotalsBy)
        Me.grpPrintSSPL.Controls.Add(Me.Label6)
        Me.grpPrintSSPL.Controls.Add(Me.cmbSSSortBy)
        Me.grpPrintSSPL.Controls.Add(Me.chkPrintStockSummaryPickList)
        Me.grpPrintSSPL.Curvature = 10
        Me.grpPrintSSPL.Location = New System.Drawing.Point(71, 325)
        Me.grpPrintSSPL.Name = "grpPrintSSPL"
        Me.grpPrintSSPL.Padding = New System.Windows.Forms.Padding(10)
        Me.grpPrintSSPL.Size = New System.Drawing.Size(325, 153)
        Me.grpPrintSSPL.TabIndex = 5
        '
        'chkSSPrintAddtlWHLocators
        '
        Me.chkSSPrintAddtlWHLocators.AutoSize = true
        Me.chkSSPrintAddtlWHLocators.Editable = true
        Me.chkSSPrintAddtlWHLocators.Location = New System.Drawing.Point(128, 114)
        Me.chkSSPrintAddtlWHLocators.Name = "chkSSPrintAddtlWHLocators"
        Me.chkSSPrintAddtlWHLocators.Size = New System.Drawing.Size(190, 17)
        Me.chkSSPrintAddtlWHLocators.TabIndex = 3
        Me.chkSSPrintAddtlWHLocators.Text = "Print additional warehouse locators"
        Me.chkSSPrintAddtlWHLocators.UseVisualStyleBackColor = true
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(7, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Summary subtotals by:"
        '
        'cmbSummarySubtotalsBy
        '
        Me.cmbSummarySubtotalsBy.AssociateLabel = Nothing
        Me.cmbSummarySubtotalsBy.AssociateLabelAutoSize = false
        Me.cmbSummarySubtotalsBy.AssociateLabelHighlightOnFocus = false
        Me.cmbSummarySubtotalsBy.AssociateLabelPadding = 0
        Me.cmbSummarySubtotalsBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSummarySubtotalsBy.AssociateLabelText = Nothing
        Me.cmbSummarySubtotalsBy.BackColor = System.Drawing.Color.White
        Me.cmbSummarySubtotalsBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSummarySubtotalsBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSummarySubtotalsBy.Editable = true
        Me.cmbSummarySubtotalsBy.FormattingEnabled = true
        Me.cmbSummarySubtotalsBy.GrowOnGotFocus = false
        Me.cmbSummarySubtotalsBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Normal
        Me.cmbSummarySubtotalsBy.HasAssociateLabel = false
        Me.cmbSummarySubtotalsBy.IsMasterFile = false
        Me.cmbSummarySubtotalsBy.Location = New System.Drawing.Point(128, 83)
        Me.cmbSummarySubtotalsBy.Name = "cmbSummarySubtotalsBy"
        Me.cmbSummarySubtotalsBy.Size = New System.Drawing.Size(176, 21)
        Me.cmbSummarySubtotalsBy.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(70, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Sort by:"
        '
        'cmbSSSortBy
        '
        Me.cmbSSSortBy.AssociateLabel = Nothing
        Me.cmbSSSortBy.AssociateLabelAutoSize = false
        Me.cmbSSSortBy.AssociateLabelHighlightOnFocus = false
        Me.cmbSSSortBy.AssociateLabelPadding = 0
        Me.cmbSSSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSSSortBy.AssociateLabelText = Nothing
        Me.cmbSSSortBy.BackColor = System.Drawing.Color.White
        Me.cmbSSSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSSSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSSSortBy.Editable = true
        Me.cmbSSSortBy.FormattingEnabled = true
        Me.cmbSSSortBy.GrowOnGotFocus = false
        Me.cmbSSSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Normal
        Me.cmbSSSortBy.HasAssociateLabel = false
        Me.cmbSSSortBy.IsMasterFile = false
        Me.cmbSSSortBy.Location = New System.Drawing.Point(128, 45)
        Me.cmbSSSortBy.Name = "cmbSSSortBy"
        Me.cmbSSSortBy.Size = New System.Drawing.Size(177, 21)
        Me.cmbSSSortBy.TabIndex = 1
        '
        'chkPrintStockSummaryPickList
        '
        Me.chkPrintStockSummaryPickList.AutoSize = true
        Me.chkPrintStockSummaryPickList.Editable = true
        Me.chkPrintStockSummaryPickList.Location = New System.Drawing.Point(70, 22)
        Me.chkPrintStockSummaryPickList.Name = "chkPrintStockSummaryPickList"
        Me.chkPrintStockSummaryPickList.Size = New System.Drawing.Size(158, 17)
        Me.chkPrintStockSummaryPickList.TabIndex = 0
        Me.chkPrintStockSummaryPickList.Text = "Print stock summary pick list"
        Me.chkPrintStockSummaryPickList.UseVisualStyleBackColor = true
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = false
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = false
        Me.txtFY.AssociateLabelHighlightOnFocus = false
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtFY.ChangeBackColorOnFocus = true
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtFY.Editable = true
        Me.txtFY.EnforceLowerCase = false
        Me.txtFY.EnforceNormalCase = false
        Me.txtFY.EnforceUpperCase = false
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFY.HasAssociateLabel = false
        Me.txtFY.Location = New System.Drawing.Point(646, 19)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 3
        Me.txtFY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(617, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "FY:"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(450, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Pick List number:"
        '
        'txtPickListNumber
        '
        Me.txtPickListNumber.AllowNegativeNumbers = false
        Me.txtPickListNumber.AssociateLabel = Nothing
        Me.txtPickListNumber.AssociateLabelAutoSize = false
        Me.txtPickListNumber.AssociateLabelHighlightOnFocus = false
        Me.txtPickListNumber.AssociateLabelPadding = 0
        Me.txtPickListNumber.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPickListNumber.AssociateLabelText = Nothing
        Me.txtPickListNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtPickListNumber.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtPickListNumber.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtPickListNumber.ChangeBackColorOnFocus = true
        Me.txtPickListNumber.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtPickListNumber.Editable = true
        Me.txtPickListNumber.EnforceLowerCase = false
        Me.txtPickListNumber.EnforceNormalCase = false
        Me.txtPickListNumber.EnforceUpperCase = false
        Me.txtPickListNumber.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPickListNumber.HasAssociateLabel = false
        Me.txtPickListNumber.Location = New System.Drawing.Point(543, 19)
        Me.txtPickListNumber.MaxLength = 6
        Me.txtPickListNumber.MoneyPrecision = 2
        Me.txtPickListNumber.Name = "txtPickListNumber"
        Me.txtPickListNumber.Size = New System.Drawing.Size(48, 21)
        Me.txtPickListNumber.TabIndex = 2
        Me.txtPickListNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = false
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = false
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = false
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = true
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWarehouse.Editable = true
        Me.txtWarehouse.EnforceLowerCase = false
        Me.txtWarehouse.EnforceNormalCase = false
        Me.txtWarehouse.EnforceUpperCase = false
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtWarehouse.HasAssociateLabel = false
        Me.txtWarehouse.Location = New System.Drawing.Point(84, 19)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 0
        Me.txtWarehouse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = false
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = false
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = false
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = true
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alpha
        Me.txtReportTitle.Editable = true
        Me.txtReportTitle.EnforceLowerCase = false
        Me.txtReportTitle.EnforceNormalCase = false
        Me.txtReportTitle.EnforceUpperCase = false
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtReportTitle.HasAssociateLabel = false
        Me.txtReportTitle.Location = New System.Drawing.Point(144, 512)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(13, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Warehouse:"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(68, 516)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Report title:"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(861, 31)
        Me.tsMain.TabIndex = 50
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSaveReportPreset
        '
        Me.tsbSaveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveReportPreset.Image = CType(resources.GetObject("tsbSaveReportPreset.Image"),System.Drawing.Image)
        Me.tsbSaveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveReportPreset.Name = "tsbSaveReportPreset"
        Me.tsbSaveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveReportPreset.Text = "ToolStripButton1"
        '
        'tsbRetrieveReportPreset
        '
        Me.tsbRetrieveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRetrieveReportPreset.Image = CType(resources.GetObject("tsbRetrieveReportPreset.Image"),System.Drawing.Image)
        Me.tsbRetrieveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRetrieveReportPreset.Name = "tsbRetrieveReportPreset"
        Me.tsbRetrieveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbRetrieveReportPreset.Text = "ToolStripButton2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbUndoChanges
        '
        Me.tsbUndoChanges.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUndoChanges.Image = CType(resources.GetObject("tsbUndoChanges.Image"),System.Drawing.Image)
        Me.tsbUndoChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndoChanges.Name = "tsbUndoChanges"
        Me.tsbUndoChanges.Size = New System.Drawing.Size(28, 28)
        Me.tsbUndoChanges.Text = "ToolStripButton4"
        Me.tsbUndoChanges.Visible = false
        '
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"),System.Drawing.Image)
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(28, 28)
        Me.tsbReset.Text = "ToolStripButton5"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"),System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton3"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSubmitJob
        '
        Me.tsbSubmitJob.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSubmitJob.Image = CType(resources.GetObject("tsbSubmitJob.Image"),System.Drawing.Image)
        Me.tsbSubmitJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmitJob.Name = "tsbSubmitJob"
        Me.tsbSubmitJob.Size = New System.Drawing.Size(28, 28)
        Me.tsbSubmitJob.Text = "ToolStripButton6"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(861, 24)
        Me.MenuStrip1.TabIndex = 49
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.tsmViewJobScript, Me.ToolStripSeparator1, Me.tsmRetainParameters, Me.tsmClearOnExit, Me.ToolStripSeparator2, Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12),System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'tsmViewJobScript
        '
        Me.tsmViewJobScript.Name = "tsmViewJobScript"
        Me.tsmViewJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J),System.Windows.Forms.Keys)
        Me.tsmViewJobScript.Size = New System.Drawing.Size(189, 22)
        Me.tsmViewJobScript.Text = "&View job script"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'tsmRetainParameters
        '
        Me.tsmRetainParameters.Name = "tsmRetainParameters"
        Me.tsmRetainParameters.Size = New System.Drawing.Size(189, 22)
        Me.tsmRetainParameters.Text = "Retain &parameters"
        Me.tsmRetainParameters.Visible = false
        '
        'tsmClearOnExit
        '
        Me.tsmClearOnExit.Name = "tsmClearOnExit"
        Me.tsmClearOnExit.Size = New System.Drawing.Size(189, 22)
        Me.tsmClearOnExit.Text = "Clear on e&xit"
        Me.tsmClearOnExit.Visible = false
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        Me.ToolStripSeparator2.Visible = false
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(189, 22)
        Me.tsmClose.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveReportPreset, Me.tsmRetrieveReportPreset, Me.ToolStripSeparator3, Me.tsmUndoChanges, Me.tsmReset, Me.ToolStripSeparator7, Me.tsmPrintScreen, Me.ToolStripSeparator6, Me.tsmSubmitJob})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveReportPreset
        '
        Me.tsmSaveReportPreset.Name = "tsmSaveReportPreset"
        Me.tsmSaveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A),System.Windows.Forms.Keys)
        Me.tsmSaveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmSaveReportPreset.Text = "Save p&reset"
        '
        'tsmRetrieveReportPreset
        '
        Me.tsmRetrieveReportPreset.Name = "tsmRetrieveReportPreset"
        Me.tsmRetrieveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T),System.Windows.Forms.Keys)
        Me.tsmRetrieveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmRetrieveReportPreset.Text = "Re&trieve preset"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'tsmUndoChanges
        '
        Me.tsmUndoChanges.Name = "tsmUndoChanges"
        Me.tsmUndoChanges.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U),System.Windows.Forms.Keys)
        Me.tsmUndoChanges.Size = New System.Drawing.Size(230, 22)
        Me.tsmUndoChanges.Text = "&Undo changes"
        Me.tsmUndoChanges.Visible = false
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R),System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(230, 22)
        Me.tsmReset.Text = "Reset back to &defaults"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(230, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'tsmSubmitJob
        '
        Me.tsmSubmitJob.Name = "tsmSubmitJob"
        Me.tsmSubmitJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
        Me.tsmSubmitJob.Size = New System.Drawing.Size(230, 22)
        Me.tsmSubmitJob.Text = "&Generate Picklist"
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(9, 81)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(840, 22)
        Me.lblReportInfo.TabIndex = 51
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPL0100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 691)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmPL0100"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Generate Pick list"
        Me.TeltanorPanel1.ResumeLayout(false)
        Me.TeltanorPanel1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.grpRoute.ResumeLayout(false)
        Me.grpRoute.PerformLayout
        Me.grpSC.ResumeLayout(false)
        Me.grpSC.PerformLayout
        Me.cmsLookup.ResumeLayout(false)
        Me.grpSites.ResumeLayout(false)
        Me.grpSites.PerformLayout
        Me.grpStock.ResumeLayout(false)
        Me.grpStock.PerformLayout
        Me.grpPrintIIL.ResumeLayout(false)
        Me.grpPrintIIL.PerformLayout
        Me.grpPrintSSPL.ResumeLayout(false)
        Me.grpPrintSSPL.PerformLayout
        Me.tsMain.ResumeLayout(false)
        Me.tsMain.PerformLayout
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
