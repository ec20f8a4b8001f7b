Partial Class ucBackIssueSearch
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.rbShowSelected = New System.Windows.Forms.RadioButton()
        Me.rbShowAll = New System.Windows.Forms.RadioButton()
        Me.grpSite = New System.Windows.Forms.GroupBox()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtIssueNoTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIssueNoFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbReportSort = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtIssueLineNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpStockNo = New System.Windows.Forms.GroupBox()
        Me.txtStockNo_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colDi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOffsetWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCreditAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSurcharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOnlineSelectBI = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelOutstandingBI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttTFNewItem = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlSearchParms.SuspendLayout()
        Me.grpSite.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpStockNo.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.rbShowSelected)
        Me.pnlSearchParms.Controls.Add(Me.rbShowAll)
        Me.pnlSearchParms.Controls.Add(Me.grpSite)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox2)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox8)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox9)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox10)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox4)
        Me.pnlSearchParms.Controls.Add(Me.grpStockNo)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(13, 25)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(804, 220)
        Me.pnlSearchParms.TabIndex = 0
        '
        'rbShowSelected
        '
        Me.rbShowSelected.AutoSize = True
        Me.rbShowSelected.Location = New System.Drawing.Point(448, 196)
        Me.rbShowSelected.Name = "rbShowSelected"
        Me.rbShowSelected.Size = New System.Drawing.Size(308, 17)
        Me.rbShowSelected.TabIndex = 8
        Me.rbShowSelected.TabStop = True
        Me.rbShowSelected.Text = "Show back issues with remaining balance and positive SOH"
        Me.rbShowSelected.UseVisualStyleBackColor = True
        '
        'rbShowAll
        '
        Me.rbShowAll.AutoSize = True
        Me.rbShowAll.Location = New System.Drawing.Point(448, 173)
        Me.rbShowAll.Name = "rbShowAll"
        Me.rbShowAll.Size = New System.Drawing.Size(244, 17)
        Me.rbShowAll.TabIndex = 7
        Me.rbShowAll.TabStop = True
        Me.rbShowAll.Text = "Show &all back issues with a remaining balance"
        Me.rbShowAll.UseVisualStyleBackColor = True
        '
        'grpSite
        '
        Me.grpSite.Controls.Add(Me.cmbSiteSelection)
        Me.grpSite.Controls.Add(Me.txtSite_10)
        Me.grpSite.Controls.Add(Me.txtSite_9)
        Me.grpSite.Controls.Add(Me.txtSite_8)
        Me.grpSite.Controls.Add(Me.txtSite_7)
        Me.grpSite.Controls.Add(Me.txtSite_6)
        Me.grpSite.Controls.Add(Me.txtSite_5)
        Me.grpSite.Controls.Add(Me.txtSite_4)
        Me.grpSite.Controls.Add(Me.txtSite_3)
        Me.grpSite.Controls.Add(Me.txtSite_2)
        Me.grpSite.Controls.Add(Me.txtSite_1)
        Me.grpSite.Location = New System.Drawing.Point(10, 122)
        Me.grpSite.Name = "grpSite"
        Me.grpSite.Size = New System.Drawing.Size(422, 91)
        Me.grpSite.TabIndex = 5
        Me.grpSite.TabStop = False
        Me.grpSite.Text = "Si&te Selection"
        '
        'cmbSiteSelection
        '
        Me.cmbSiteSelection.AssociateLabel = Nothing
        Me.cmbSiteSelection.AssociateLabelAutoSize = False
        Me.cmbSiteSelection.AssociateLabelHighlightOnFocus = False
        Me.cmbSiteSelection.AssociateLabelPadding = 0
        Me.cmbSiteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.cmbSiteSelection.AssociateLabelText = Nothing
        Me.cmbSiteSelection.BackColor = System.Drawing.Color.White
        Me.cmbSiteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSiteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteSelection.Editable = True
        Me.cmbSiteSelection.FormattingEnabled = True
        Me.cmbSiteSelection.GrowOnGotFocus = False
        Me.cmbSiteSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.No_Grow
        Me.cmbSiteSelection.HasAssociateLabel = False
        Me.cmbSiteSelection.IsMasterFile = False
        Me.cmbSiteSelection.Location = New System.Drawing.Point(17, 20)
        Me.cmbSiteSelection.Name = "cmbSiteSelection"
        Me.cmbSiteSelection.Size = New System.Drawing.Size(112, 21)
        Me.cmbSiteSelection.TabIndex = 0
        '
        'txtSite_10
        '
        Me.txtSite_10.AllowNegativeNumbers = False
        Me.txtSite_10.AssociateLabel = Nothing
        Me.txtSite_10.AssociateLabelAutoSize = False
        Me.txtSite_10.AssociateLabelHighlightOnFocus = False
        Me.txtSite_10.AssociateLabelPadding = 0
        Me.txtSite_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = True
        Me.txtSite_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_10.Editable = True
        Me.txtSite_10.EnforceLowerCase = False
        Me.txtSite_10.EnforceNormalCase = False
        Me.txtSite_10.EnforceUpperCase = False
        Me.txtSite_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_10.HasAssociateLabel = False
        Me.txtSite_10.Location = New System.Drawing.Point(368, 47)
        Me.txtSite_10.MaxLength = 4
        Me.txtSite_10.MoneyPrecision = 2
        Me.txtSite_10.Name = "txtSite_10"
        Me.txtSite_10.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_10.TabIndex = 10
        '
        'txtSite_9
        '
        Me.txtSite_9.AllowNegativeNumbers = False
        Me.txtSite_9.AssociateLabel = Nothing
        Me.txtSite_9.AssociateLabelAutoSize = False
        Me.txtSite_9.AssociateLabelHighlightOnFocus = False
        Me.txtSite_9.AssociateLabelPadding = 0
        Me.txtSite_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = True
        Me.txtSite_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_9.Editable = True
        Me.txtSite_9.EnforceLowerCase = False
        Me.txtSite_9.EnforceNormalCase = False
        Me.txtSite_9.EnforceUpperCase = False
        Me.txtSite_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_9.HasAssociateLabel = False
        Me.txtSite_9.Location = New System.Drawing.Point(313, 47)
        Me.txtSite_9.MaxLength = 4
        Me.txtSite_9.MoneyPrecision = 2
        Me.txtSite_9.Name = "txtSite_9"
        Me.txtSite_9.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_9.TabIndex = 9
        '
        'txtSite_8
        '
        Me.txtSite_8.AllowNegativeNumbers = False
        Me.txtSite_8.AssociateLabel = Nothing
        Me.txtSite_8.AssociateLabelAutoSize = False
        Me.txtSite_8.AssociateLabelHighlightOnFocus = False
        Me.txtSite_8.AssociateLabelPadding = 0
        Me.txtSite_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = True
        Me.txtSite_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_8.Editable = True
        Me.txtSite_8.EnforceLowerCase = False
        Me.txtSite_8.EnforceNormalCase = False
        Me.txtSite_8.EnforceUpperCase = False
        Me.txtSite_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_8.HasAssociateLabel = False
        Me.txtSite_8.Location = New System.Drawing.Point(257, 47)
        Me.txtSite_8.MaxLength = 4
        Me.txtSite_8.MoneyPrecision = 2
        Me.txtSite_8.Name = "txtSite_8"
        Me.txtSite_8.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_8.TabIndex = 8
        '
        'txtSite_7
        '
        Me.txtSite_7.AllowNegativeNumbers = False
        Me.txtSite_7.AssociateLabel = Nothing
        Me.txtSite_7.AssociateLabelAutoSize = False
        Me.txtSite_7.AssociateLabelHighlightOnFocus = False
        Me.txtSite_7.AssociateLabelPadding = 0
        Me.txtSite_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = True
        Me.txtSite_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_7.Editable = True
        Me.txtSite_7.EnforceLowerCase = False
        Me.txtSite_7.EnforceNormalCase = False
        Me.txtSite_7.EnforceUpperCase = False
        Me.txtSite_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_7.HasAssociateLabel = False
        Me.txtSite_7.Location = New System.Drawing.Point(201, 47)
        Me.txtSite_7.MaxLength = 4
        Me.txtSite_7.MoneyPrecision = 2
        Me.txtSite_7.Name = "txtSite_7"
        Me.txtSite_7.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_7.TabIndex = 7
        '
        'txtSite_6
        '
        Me.txtSite_6.AllowNegativeNumbers = False
        Me.txtSite_6.AssociateLabel = Nothing
        Me.txtSite_6.AssociateLabelAutoSize = False
        Me.txtSite_6.AssociateLabelHighlightOnFocus = False
        Me.txtSite_6.AssociateLabelPadding = 0
        Me.txtSite_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = True
        Me.txtSite_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_6.Editable = True
        Me.txtSite_6.EnforceLowerCase = False
        Me.txtSite_6.EnforceNormalCase = False
        Me.txtSite_6.EnforceUpperCase = False
        Me.txtSite_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_6.HasAssociateLabel = False
        Me.txtSite_6.Location = New System.Drawing.Point(144, 47)
        Me.txtSite_6.MaxLength = 4
        Me.txtSite_6.MoneyPrecision = 2
        Me.txtSite_6.Name = "txtSite_6"
        Me.txtSite_6.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_6.TabIndex = 6
        '
        'txtSite_5
        '
        Me.txtSite_5.AllowNegativeNumbers = False
        Me.txtSite_5.AssociateLabel = Nothing
        Me.txtSite_5.AssociateLabelAutoSize = False
        Me.txtSite_5.AssociateLabelHighlightOnFocus = False
        Me.txtSite_5.AssociateLabelPadding = 0
        Me.txtSite_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = True
        Me.txtSite_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_5.Editable = True
        Me.txtSite_5.EnforceLowerCase = False
        Me.txtSite_5.EnforceNormalCase = False
        Me.txtSite_5.EnforceUpperCase = False
        Me.txtSite_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_5.HasAssociateLabel = False
        Me.txtSite_5.Location = New System.Drawing.Point(368, 19)
        Me.txtSite_5.MaxLength = 4
        Me.txtSite_5.MoneyPrecision = 2
        Me.txtSite_5.Name = "txtSite_5"
        Me.txtSite_5.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_5.TabIndex = 5
        '
        'txtSite_4
        '
        Me.txtSite_4.AllowNegativeNumbers = False
        Me.txtSite_4.AssociateLabel = Nothing
        Me.txtSite_4.AssociateLabelAutoSize = False
        Me.txtSite_4.AssociateLabelHighlightOnFocus = False
        Me.txtSite_4.AssociateLabelPadding = 0
        Me.txtSite_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = True
        Me.txtSite_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_4.Editable = True
        Me.txtSite_4.EnforceLowerCase = False
        Me.txtSite_4.EnforceNormalCase = False
        Me.txtSite_4.EnforceUpperCase = False
        Me.txtSite_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_4.HasAssociateLabel = False
        Me.txtSite_4.Location = New System.Drawing.Point(312, 19)
        Me.txtSite_4.MaxLength = 4
        Me.txtSite_4.MoneyPrecision = 2
        Me.txtSite_4.Name = "txtSite_4"
        Me.txtSite_4.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_4.TabIndex = 4
        '
        'txtSite_3
        '
        Me.txtSite_3.AllowNegativeNumbers = False
        Me.txtSite_3.AssociateLabel = Nothing
        Me.txtSite_3.AssociateLabelAutoSize = False
        Me.txtSite_3.AssociateLabelHighlightOnFocus = False
        Me.txtSite_3.AssociateLabelPadding = 0
        Me.txtSite_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = True
        Me.txtSite_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_3.Editable = True
        Me.txtSite_3.EnforceLowerCase = False
        Me.txtSite_3.EnforceNormalCase = False
        Me.txtSite_3.EnforceUpperCase = False
        Me.txtSite_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_3.HasAssociateLabel = False
        Me.txtSite_3.Location = New System.Drawing.Point(256, 19)
        Me.txtSite_3.MaxLength = 4
        Me.txtSite_3.MoneyPrecision = 2
        Me.txtSite_3.Name = "txtSite_3"
        Me.txtSite_3.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_3.TabIndex = 3
        '
        'txtSite_2
        '
        Me.txtSite_2.AllowNegativeNumbers = False
        Me.txtSite_2.AssociateLabel = Nothing
        Me.txtSite_2.AssociateLabelAutoSize = False
        Me.txtSite_2.AssociateLabelHighlightOnFocus = False
        Me.txtSite_2.AssociateLabelPadding = 0
        Me.txtSite_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = True
        Me.txtSite_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_2.Editable = True
        Me.txtSite_2.EnforceLowerCase = False
        Me.txtSite_2.EnforceNormalCase = False
        Me.txtSite_2.EnforceUpperCase = False
        Me.txtSite_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_2.HasAssociateLabel = False
        Me.txtSite_2.Location = New System.Drawing.Point(200, 19)
        Me.txtSite_2.MaxLength = 4
        Me.txtSite_2.MoneyPrecision = 2
        Me.txtSite_2.Name = "txtSite_2"
        Me.txtSite_2.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_2.TabIndex = 2
        '
        'txtSite_1
        '
        Me.txtSite_1.AllowNegativeNumbers = False
        Me.txtSite_1.AssociateLabel = Nothing
        Me.txtSite_1.AssociateLabelAutoSize = False
        Me.txtSite_1.AssociateLabelHighlightOnFocus = False
        Me.txtSite_1.AssociateLabelPadding = 0
        Me.txtSite_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = True
        Me.txtSite_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtSite_1.Editable = True
        Me.txtSite_1.EnforceLowerCase = False
        Me.txtSite_1.EnforceNormalCase = False
        Me.txtSite_1.EnforceUpperCase = False
        Me.txtSite_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_1.HasAssociateLabel = False
        Me.txtSite_1.Location = New System.Drawing.Point(144, 20)
        Me.txtSite_1.MaxLength = 4
        Me.txtSite_1.MoneyPrecision = 2
        Me.txtSite_1.Name = "txtSite_1"
        Me.txtSite_1.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_1.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtIssueNoTo)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtIssueNoFrom)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(157, 50)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "&Issue number range"
        '
        'txtIssueNoTo
        '
        Me.txtIssueNoTo.AllowNegativeNumbers = False
        Me.txtIssueNoTo.AssociateLabel = Nothing
        Me.txtIssueNoTo.AssociateLabelAutoSize = False
        Me.txtIssueNoTo.AssociateLabelHighlightOnFocus = False
        Me.txtIssueNoTo.AssociateLabelPadding = 0
        Me.txtIssueNoTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtIssueNoTo.AssociateLabelText = Nothing
        Me.txtIssueNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNoTo.ChangeBackColorOnFocus = True
        Me.txtIssueNoTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtIssueNoTo.Editable = True
        Me.txtIssueNoTo.EnforceLowerCase = False
        Me.txtIssueNoTo.EnforceNormalCase = False
        Me.txtIssueNoTo.EnforceUpperCase = False
        Me.txtIssueNoTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNoTo.HasAssociateLabel = False
        Me.txtIssueNoTo.Location = New System.Drawing.Point(98, 20)
        Me.txtIssueNoTo.MaxLength = 6
        Me.txtIssueNoTo.MoneyPrecision = 2
        Me.txtIssueNoTo.Name = "txtIssueNoTo"
        Me.txtIssueNoTo.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNoTo.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(72, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "to"
        '
        'txtIssueNoFrom
        '
        Me.txtIssueNoFrom.AllowNegativeNumbers = False
        Me.txtIssueNoFrom.AssociateLabel = Nothing
        Me.txtIssueNoFrom.AssociateLabelAutoSize = False
        Me.txtIssueNoFrom.AssociateLabelHighlightOnFocus = False
        Me.txtIssueNoFrom.AssociateLabelPadding = 0
        Me.txtIssueNoFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtIssueNoFrom.AssociateLabelText = Nothing
        Me.txtIssueNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNoFrom.ChangeBackColorOnFocus = True
        Me.txtIssueNoFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtIssueNoFrom.Editable = True
        Me.txtIssueNoFrom.EnforceLowerCase = False
        Me.txtIssueNoFrom.EnforceNormalCase = False
        Me.txtIssueNoFrom.EnforceUpperCase = False
        Me.txtIssueNoFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNoFrom.HasAssociateLabel = False
        Me.txtIssueNoFrom.Location = New System.Drawing.Point(15, 20)
        Me.txtIssueNoFrom.MaxLength = 6
        Me.txtIssueNoFrom.MoneyPrecision = 2
        Me.txtIssueNoFrom.Name = "txtIssueNoFrom"
        Me.txtIssueNoFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNoFrom.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbReportSort)
        Me.GroupBox8.Location = New System.Drawing.Point(448, 122)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(283, 44)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "&Sort selection"
        '
        'cmbReportSort
        '
        Me.cmbReportSort.AssociateLabel = Nothing
        Me.cmbReportSort.AssociateLabelAutoSize = False
        Me.cmbReportSort.AssociateLabelHighlightOnFocus = False
        Me.cmbReportSort.AssociateLabelPadding = 0
        Me.cmbReportSort.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.cmbReportSort.AssociateLabelText = Nothing
        Me.cmbReportSort.BackColor = System.Drawing.Color.White
        Me.cmbReportSort.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSort.Editable = True
        Me.cmbReportSort.FormattingEnabled = True
        Me.cmbReportSort.GrowOnGotFocus = False
        Me.cmbReportSort.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.No_Grow
        Me.cmbReportSort.HasAssociateLabel = False
        Me.cmbReportSort.IsMasterFile = False
        Me.cmbReportSort.Location = New System.Drawing.Point(15, 17)
        Me.cmbReportSort.Name = "cmbReportSort"
        Me.cmbReportSort.Size = New System.Drawing.Size(262, 21)
        Me.cmbReportSort.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.qdtEndDate)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.qdtStartDate)
        Me.GroupBox9.Location = New System.Drawing.Point(223, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(209, 50)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Tag = "C"
        Me.GroupBox9.Text = "Issue date &range"
        '
        'qdtEndDate
        '
        Me.qdtEndDate.AssociateLabel = Nothing
        Me.qdtEndDate.AssociateLabelAutoSize = False
        Me.qdtEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdtEndDate.AssociateLabelPadding = 0
        Me.qdtEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.SetNull
        Me.qdtEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_MMDDYYYY
        Me.qdtEndDate.Editable = True
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = False
        Me.qdtEndDate.Location = New System.Drawing.Point(117, 20)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DMY_StandardDDMMYY
        Me.qdtEndDate.TabIndex = 1
        Me.qdtEndDate.TabStop = False
        Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(95, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "to"
        '
        'qdtStartDate
        '
        Me.qdtStartDate.AssociateLabel = Nothing
        Me.qdtStartDate.AssociateLabelAutoSize = False
        Me.qdtStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdtStartDate.AssociateLabelPadding = 0
        Me.qdtStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.SetNull
        Me.qdtStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_MMDDYYYY
        Me.qdtStartDate.Editable = True
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = False
        Me.qdtStartDate.Location = New System.Drawing.Point(6, 20)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DMY_StandardDDMMYY
        Me.qdtStartDate.TabIndex = 0
        Me.qdtStartDate.TabStop = False
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblWHName)
        Me.GroupBox10.Controls.Add(Me.txtFY)
        Me.GroupBox10.Controls.Add(Me.txtWarehouse)
        Me.GroupBox10.Location = New System.Drawing.Point(10, 16)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(197, 50)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "&Warehouse                                FY"
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(44, 22)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(64, 16)
        Me.lblWHName.TabIndex = 200
        Me.lblWHName.Text = "........"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(160, 20)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(16, 20)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtIssueLineNo)
        Me.GroupBox4.Location = New System.Drawing.Point(621, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(110, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "C"
        Me.GroupBox4.Text = "Issue &line number"
        '
        'txtIssueLineNo
        '
        Me.txtIssueLineNo.AllowNegativeNumbers = False
        Me.txtIssueLineNo.AssociateLabel = Nothing
        Me.txtIssueLineNo.AssociateLabelAutoSize = False
        Me.txtIssueLineNo.AssociateLabelHighlightOnFocus = False
        Me.txtIssueLineNo.AssociateLabelPadding = 0
        Me.txtIssueLineNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtIssueLineNo.AssociateLabelText = Nothing
        Me.txtIssueLineNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueLineNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueLineNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueLineNo.ChangeBackColorOnFocus = True
        Me.txtIssueLineNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtIssueLineNo.Editable = True
        Me.txtIssueLineNo.EnforceLowerCase = False
        Me.txtIssueLineNo.EnforceNormalCase = False
        Me.txtIssueLineNo.EnforceUpperCase = False
        Me.txtIssueLineNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueLineNo.HasAssociateLabel = False
        Me.txtIssueLineNo.Location = New System.Drawing.Point(37, 20)
        Me.txtIssueLineNo.MaxLength = 4
        Me.txtIssueLineNo.MoneyPrecision = 2
        Me.txtIssueLineNo.Name = "txtIssueLineNo"
        Me.txtIssueLineNo.Size = New System.Drawing.Size(34, 21)
        Me.txtIssueLineNo.TabIndex = 0
        '
        'grpStockNo
        '
        Me.grpStockNo.Controls.Add(Me.txtStockNo_6)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_5)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_10)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_9)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_4)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_3)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_8)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_7)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_2)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_1)
        Me.grpStockNo.Location = New System.Drawing.Point(10, 70)
        Me.grpStockNo.Name = "grpStockNo"
        Me.grpStockNo.Size = New System.Drawing.Size(721, 48)
        Me.grpStockNo.TabIndex = 4
        Me.grpStockNo.TabStop = False
        Me.grpStockNo.Tag = "C"
        Me.grpStockNo.Text = "Stoc&k selection"
        '
        'txtStockNo_6
        '
        Me.txtStockNo_6.AllowNegativeNumbers = False
        Me.txtStockNo_6.AssociateLabel = Nothing
        Me.txtStockNo_6.AssociateLabelAutoSize = False
        Me.txtStockNo_6.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_6.AssociateLabelPadding = 0
        Me.txtStockNo_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_6.AssociateLabelText = Nothing
        Me.txtStockNo_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_6.ChangeBackColorOnFocus = True
        Me.txtStockNo_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_6.Editable = True
        Me.txtStockNo_6.EnforceLowerCase = False
        Me.txtStockNo_6.EnforceNormalCase = False
        Me.txtStockNo_6.EnforceUpperCase = False
        Me.txtStockNo_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_6.HasAssociateLabel = False
        Me.txtStockNo_6.Location = New System.Drawing.Point(376, 19)
        Me.txtStockNo_6.MaxLength = 6
        Me.txtStockNo_6.MoneyPrecision = 2
        Me.txtStockNo_6.Name = "txtStockNo_6"
        Me.txtStockNo_6.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_6.TabIndex = 5
        '
        'txtStockNo_5
        '
        Me.txtStockNo_5.AllowNegativeNumbers = False
        Me.txtStockNo_5.AssociateLabel = Nothing
        Me.txtStockNo_5.AssociateLabelAutoSize = False
        Me.txtStockNo_5.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_5.AssociateLabelPadding = 0
        Me.txtStockNo_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_5.AssociateLabelText = Nothing
        Me.txtStockNo_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_5.ChangeBackColorOnFocus = True
        Me.txtStockNo_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_5.Editable = True
        Me.txtStockNo_5.EnforceLowerCase = False
        Me.txtStockNo_5.EnforceNormalCase = False
        Me.txtStockNo_5.EnforceUpperCase = False
        Me.txtStockNo_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_5.HasAssociateLabel = False
        Me.txtStockNo_5.Location = New System.Drawing.Point(304, 19)
        Me.txtStockNo_5.MaxLength = 6
        Me.txtStockNo_5.MoneyPrecision = 2
        Me.txtStockNo_5.Name = "txtStockNo_5"
        Me.txtStockNo_5.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_5.TabIndex = 4
        '
        'txtStockNo_10
        '
        Me.txtStockNo_10.AllowNegativeNumbers = False
        Me.txtStockNo_10.AssociateLabel = Nothing
        Me.txtStockNo_10.AssociateLabelAutoSize = False
        Me.txtStockNo_10.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_10.AssociateLabelPadding = 0
        Me.txtStockNo_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_10.AssociateLabelText = Nothing
        Me.txtStockNo_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_10.ChangeBackColorOnFocus = True
        Me.txtStockNo_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_10.Editable = True
        Me.txtStockNo_10.EnforceLowerCase = False
        Me.txtStockNo_10.EnforceNormalCase = False
        Me.txtStockNo_10.EnforceUpperCase = False
        Me.txtStockNo_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_10.HasAssociateLabel = False
        Me.txtStockNo_10.Location = New System.Drawing.Point(664, 19)
        Me.txtStockNo_10.MaxLength = 6
        Me.txtStockNo_10.MoneyPrecision = 2
        Me.txtStockNo_10.Name = "txtStockNo_10"
        Me.txtStockNo_10.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_10.TabIndex = 9
        '
        'txtStockNo_9
        '
        Me.txtStockNo_9.AllowNegativeNumbers = False
        Me.txtStockNo_9.AssociateLabel = Nothing
        Me.txtStockNo_9.AssociateLabelAutoSize = False
        Me.txtStockNo_9.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_9.AssociateLabelPadding = 0
        Me.txtStockNo_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_9.AssociateLabelText = Nothing
        Me.txtStockNo_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_9.ChangeBackColorOnFocus = True
        Me.txtStockNo_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_9.Editable = True
        Me.txtStockNo_9.EnforceLowerCase = False
        Me.txtStockNo_9.EnforceNormalCase = False
        Me.txtStockNo_9.EnforceUpperCase = False
        Me.txtStockNo_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_9.HasAssociateLabel = False
        Me.txtStockNo_9.Location = New System.Drawing.Point(592, 19)
        Me.txtStockNo_9.MaxLength = 6
        Me.txtStockNo_9.MoneyPrecision = 2
        Me.txtStockNo_9.Name = "txtStockNo_9"
        Me.txtStockNo_9.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_9.TabIndex = 8
        '
        'txtStockNo_4
        '
        Me.txtStockNo_4.AllowNegativeNumbers = False
        Me.txtStockNo_4.AssociateLabel = Nothing
        Me.txtStockNo_4.AssociateLabelAutoSize = False
        Me.txtStockNo_4.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_4.AssociateLabelPadding = 0
        Me.txtStockNo_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_4.AssociateLabelText = Nothing
        Me.txtStockNo_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_4.ChangeBackColorOnFocus = True
        Me.txtStockNo_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_4.Editable = True
        Me.txtStockNo_4.EnforceLowerCase = False
        Me.txtStockNo_4.EnforceNormalCase = False
        Me.txtStockNo_4.EnforceUpperCase = False
        Me.txtStockNo_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_4.HasAssociateLabel = False
        Me.txtStockNo_4.Location = New System.Drawing.Point(232, 19)
        Me.txtStockNo_4.MaxLength = 6
        Me.txtStockNo_4.MoneyPrecision = 2
        Me.txtStockNo_4.Name = "txtStockNo_4"
        Me.txtStockNo_4.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_4.TabIndex = 3
        '
        'txtStockNo_3
        '
        Me.txtStockNo_3.AllowNegativeNumbers = False
        Me.txtStockNo_3.AssociateLabel = Nothing
        Me.txtStockNo_3.AssociateLabelAutoSize = False
        Me.txtStockNo_3.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_3.AssociateLabelPadding = 0
        Me.txtStockNo_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_3.AssociateLabelText = Nothing
        Me.txtStockNo_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_3.ChangeBackColorOnFocus = True
        Me.txtStockNo_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_3.Editable = True
        Me.txtStockNo_3.EnforceLowerCase = False
        Me.txtStockNo_3.EnforceNormalCase = False
        Me.txtStockNo_3.EnforceUpperCase = False
        Me.txtStockNo_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_3.HasAssociateLabel = False
        Me.txtStockNo_3.Location = New System.Drawing.Point(160, 19)
        Me.txtStockNo_3.MaxLength = 6
        Me.txtStockNo_3.MoneyPrecision = 2
        Me.txtStockNo_3.Name = "txtStockNo_3"
        Me.txtStockNo_3.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_3.TabIndex = 2
        '
        'txtStockNo_8
        '
        Me.txtStockNo_8.AllowNegativeNumbers = False
        Me.txtStockNo_8.AssociateLabel = Nothing
        Me.txtStockNo_8.AssociateLabelAutoSize = False
        Me.txtStockNo_8.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_8.AssociateLabelPadding = 0
        Me.txtStockNo_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_8.AssociateLabelText = Nothing
        Me.txtStockNo_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_8.ChangeBackColorOnFocus = True
        Me.txtStockNo_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_8.Editable = True
        Me.txtStockNo_8.EnforceLowerCase = False
        Me.txtStockNo_8.EnforceNormalCase = False
        Me.txtStockNo_8.EnforceUpperCase = False
        Me.txtStockNo_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_8.HasAssociateLabel = False
        Me.txtStockNo_8.Location = New System.Drawing.Point(520, 19)
        Me.txtStockNo_8.MaxLength = 6
        Me.txtStockNo_8.MoneyPrecision = 2
        Me.txtStockNo_8.Name = "txtStockNo_8"
        Me.txtStockNo_8.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_8.TabIndex = 7
        '
        'txtStockNo_7
        '
        Me.txtStockNo_7.AllowNegativeNumbers = False
        Me.txtStockNo_7.AssociateLabel = Nothing
        Me.txtStockNo_7.AssociateLabelAutoSize = False
        Me.txtStockNo_7.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_7.AssociateLabelPadding = 0
        Me.txtStockNo_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_7.AssociateLabelText = Nothing
        Me.txtStockNo_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_7.ChangeBackColorOnFocus = True
        Me.txtStockNo_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_7.Editable = True
        Me.txtStockNo_7.EnforceLowerCase = False
        Me.txtStockNo_7.EnforceNormalCase = False
        Me.txtStockNo_7.EnforceUpperCase = False
        Me.txtStockNo_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_7.HasAssociateLabel = False
        Me.txtStockNo_7.Location = New System.Drawing.Point(448, 19)
        Me.txtStockNo_7.MaxLength = 6
        Me.txtStockNo_7.MoneyPrecision = 2
        Me.txtStockNo_7.Name = "txtStockNo_7"
        Me.txtStockNo_7.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_7.TabIndex = 6
        '
        'txtStockNo_2
        '
        Me.txtStockNo_2.AllowNegativeNumbers = False
        Me.txtStockNo_2.AssociateLabel = Nothing
        Me.txtStockNo_2.AssociateLabelAutoSize = False
        Me.txtStockNo_2.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_2.AssociateLabelPadding = 0
        Me.txtStockNo_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_2.AssociateLabelText = Nothing
        Me.txtStockNo_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_2.ChangeBackColorOnFocus = True
        Me.txtStockNo_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_2.Editable = True
        Me.txtStockNo_2.EnforceLowerCase = False
        Me.txtStockNo_2.EnforceNormalCase = False
        Me.txtStockNo_2.EnforceUpperCase = False
        Me.txtStockNo_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_2.HasAssociateLabel = False
        Me.txtStockNo_2.Location = New System.Drawing.Point(88, 19)
        Me.txtStockNo_2.MaxLength = 6
        Me.txtStockNo_2.MoneyPrecision = 2
        Me.txtStockNo_2.Name = "txtStockNo_2"
        Me.txtStockNo_2.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_2.TabIndex = 1
        '
        'txtStockNo_1
        '
        Me.txtStockNo_1.AllowNegativeNumbers = False
        Me.txtStockNo_1.AssociateLabel = Nothing
        Me.txtStockNo_1.AssociateLabelAutoSize = False
        Me.txtStockNo_1.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_1.AssociateLabelPadding = 0
        Me.txtStockNo_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.lbl_Leftland
        Me.txtStockNo_1.AssociateLabelText = Nothing
        Me.txtStockNo_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_1.ChangeBackColorOnFocus = True
        Me.txtStockNo_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericString
        Me.txtStockNo_1.Editable = True
        Me.txtStockNo_1.EnforceLowerCase = False
        Me.txtStockNo_1.EnforceNormalCase = False
        Me.txtStockNo_1.EnforceUpperCase = False
        Me.txtStockNo_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_1.HasAssociateLabel = False
        Me.txtStockNo_1.Location = New System.Drawing.Point(16, 19)
        Me.txtStockNo_1.MaxLength = 6
        Me.txtStockNo_1.MoneyPrecision = 2
        Me.txtStockNo_1.Name = "txtStockNo_1"
        Me.txtStockNo_1.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_1.TabIndex = 0
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(13, 251)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(804, 492)
        Me.pnlSearchResults.TabIndex = 3
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDi, Me.colWH, Me.colFY, Me.colAdjSource, Me.colOffsetWH, Me.colrDesc, Me.colStockNo, Me.colStockDesc, Me.colAdjQty, Me.Column1, Me.colAdjValue, Me.Column3, Me.colCancelAmt, Me.colCreditAmt, Me.colAdjDate, Me.colSurcharge, Me.colUnitPrice, Me.Column2, Me.colAuditID, Me.colAuditDate, Me.colChangedBy, Me.colDateChanged, Me.colAuditTime})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBoxColumn
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportAppendData = True
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = CType(0, Short)
        Me.grdSearchResults.ImportFileLocation = Nothing
        Me.grdSearchResults.ImportMaximumRows = CType(10000, Long)
        Me.grdSearchResults.ImportProcessEveryAcctLine = False
        Me.grdSearchResults.ImportRemoveHeader = True
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 13)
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
        Me.grdSearchResults.Size = New System.Drawing.Size(784, 466)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 0
        Me.grdSearchResults.WordWrap = True
        '
        'colDi
        '
        Me.colDi.HeaderText = "Dist"
        Me.colDi.Name = "colDi"
        Me.colDi.ReadOnly = True
        Me.colDi.Visible = False
        '
        'colWH
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWH.DefaultCellStyle = DataGridViewCellStyle5
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 30
        '
        'colFY
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colFY.DefaultCellStyle = DataGridViewCellStyle6
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 30
        '
        'colAdjSource
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colAdjSource.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAdjSource.HeaderText = "Issue No"
        Me.colAdjSource.Name = "colAdjSource"
        Me.colAdjSource.ReadOnly = True
        Me.colAdjSource.Width = 40
        '
        'colOffsetWH
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOffsetWH.DefaultCellStyle = DataGridViewCellStyle8
        Me.colOffsetWH.HeaderText = "Line No"
        Me.colOffsetWH.Name = "colOffsetWH"
        Me.colOffsetWH.ReadOnly = True
        Me.colOffsetWH.Width = 40
        '
        'colrDesc
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colrDesc.DefaultCellStyle = DataGridViewCellStyle9
        Me.colrDesc.HeaderText = "Description"
        Me.colrDesc.Name = "colrDesc"
        Me.colrDesc.ReadOnly = True
        Me.colrDesc.Width = 250
        '
        'colStockNo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colStockNo.DefaultCellStyle = DataGridViewCellStyle10
        Me.colStockNo.HeaderText = "Stock"
        Me.colStockNo.Name = "colStockNo"
        Me.colStockNo.ReadOnly = True
        Me.colStockNo.Width = 60
        '
        'colStockDesc
        '
        Me.colStockDesc.HeaderText = "Stock Desc"
        Me.colStockDesc.Name = "colStockDesc"
        Me.colStockDesc.ReadOnly = True
        Me.colStockDesc.Width = 200
        '
        'colAdjQty
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjQty.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAdjQty.HeaderText = "PL No"
        Me.colAdjQty.Name = "colAdjQty"
        Me.colAdjQty.ReadOnly = True
        Me.colAdjQty.Visible = False
        Me.colAdjQty.Width = 40
        '
        'Column1
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column1.HeaderText = "Backissues"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'colAdjValue
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjValue.DefaultCellStyle = DataGridViewCellStyle13
        Me.colAdjValue.HeaderText = "Backissues Rcv"
        Me.colAdjValue.Name = "colAdjValue"
        Me.colAdjValue.ReadOnly = True
        Me.colAdjValue.Width = 90
        '
        'Column3
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column3.HeaderText = "Backissues Remaining"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 90
        '
        'colCancelAmt
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelAmt.DefaultCellStyle = DataGridViewCellStyle15
        Me.colCancelAmt.HeaderText = "Issue Req. Cancels"
        Me.colCancelAmt.Name = "colCancelAmt"
        Me.colCancelAmt.ReadOnly = True
        '
        'colCreditAmt
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCreditAmt.DefaultCellStyle = DataGridViewCellStyle16
        Me.colCreditAmt.HeaderText = "Issue Req. Credits"
        Me.colCreditAmt.Name = "colCreditAmt"
        Me.colCreditAmt.ReadOnly = True
        '
        'colAdjDate
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjDate.DefaultCellStyle = DataGridViewCellStyle17
        Me.colAdjDate.HeaderText = "Net qty issued"
        Me.colAdjDate.Name = "colAdjDate"
        Me.colAdjDate.ReadOnly = True
        Me.colAdjDate.Width = 80
        '
        'colSurcharge
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSurcharge.DefaultCellStyle = DataGridViewCellStyle18
        Me.colSurcharge.HeaderText = "Surcharge"
        Me.colSurcharge.Name = "colSurcharge"
        Me.colSurcharge.ReadOnly = True
        '
        'colUnitPrice
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colUnitPrice.DefaultCellStyle = DataGridViewCellStyle19
        Me.colUnitPrice.HeaderText = "Unit Price"
        Me.colUnitPrice.Name = "colUnitPrice"
        Me.colUnitPrice.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "BI Description"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 200
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Added by"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Width = 50
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Date added"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditDate.Width = 80
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(310, 9)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(142, 13)
        Me.lblCaption.TabIndex = 6
        Me.lblCaption.Text = "SEARCH BACK ISSUES"
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmInspect, Me.tsmTrack, Me.tsmOnlineSelectBI, Me.tsmCancelOutstandingBI})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(240, 92)
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.Size = New System.Drawing.Size(239, 22)
        Me.tsmInspect.Text = "&Inspect stock"
        '
        'tsmTrack
        '
        Me.tsmTrack.Name = "tsmTrack"
        Me.tsmTrack.Size = New System.Drawing.Size(239, 22)
        Me.tsmTrack.Text = "&Track stock"
        '
        'tsmOnlineSelectBI
        '
        Me.tsmOnlineSelectBI.Name = "tsmOnlineSelectBI"
        Me.tsmOnlineSelectBI.Size = New System.Drawing.Size(239, 22)
        Me.tsmOnlineSelectBI.Text = "Online &select back issues"
        '
        'tsmCancelOutstandingBI
        '
        Me.tsmCancelOutstandingBI.Name = "tsmCancelOutstandingBI"
        Me.tsmCancelOutstandingBI.Size = New System.Drawing.Size(239, 22)
        Me.tsmCancelOutstandingBI.Text = "&Cancel outstanding back issues"
        '
        'ttTFNewItem
        '
        Me.ttTFNewItem.BackColor = System.Drawing.Color.Pink
        Me.ttTFNewItem.IsBalloon = True
        Me.ttTFNewItem.ShowAlways = True
        '
        'ucBackIssueSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Name = "ucBackIssueSearch"
        Me.Size = New System.Drawing.Size(831, 760)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.grpSite.ResumeLayout(False)
        Me.grpSite.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpStockNo.ResumeLayout(False)
        Me.grpStockNo.PerformLayout()
        Me.pnlSearchResults.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
