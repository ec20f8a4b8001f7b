Partial Class frmSK1205
    Inherits VirtualReportForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSK1205))
		Me.lblReportInfo = New System.Windows.Forms.Label()
		Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
		Me.grpStockItems = New System.Windows.Forms.GroupBox()
		Me.cmbStockItemsSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtStockItem_30 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_29 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_28 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_27 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_26 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_25 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_24 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_23 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_22 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_21 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.txtStockItem_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.grpStockClass = New System.Windows.Forms.GroupBox()
		Me.cmbStockClass_8 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_7 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_6 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_5 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_4 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_3 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_2 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClass_1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.cmbStockClassSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.cmbFYProcessing = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.chkPrintWHLocs = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
		Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cmbReportType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.cmbReportFormat = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cmbReportSort = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmbExtractType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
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
		Me.QssPanel1.SuspendLayout()
		Me.grpStockItems.SuspendLayout()
		Me.grpStockClass.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.tsMain.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblReportInfo
		'
		Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReportInfo.Location = New System.Drawing.Point(20, 91)
		Me.lblReportInfo.Name = "lblReportInfo"
		Me.lblReportInfo.Size = New System.Drawing.Size(746, 22)
		Me.lblReportInfo.TabIndex = 46
		Me.lblReportInfo.Text = "Label1"
		Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'QssPanel1
		'
		Me.QssPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.QssPanel1.BackColor = System.Drawing.Color.Silver
		Me.QssPanel1.BorderColor = System.Drawing.Color.Black
		Me.QssPanel1.Controls.Add(Me.grpStockItems)
		Me.QssPanel1.Controls.Add(Me.grpStockClass)
		Me.QssPanel1.Controls.Add(Me.GroupBox1)
		Me.QssPanel1.Controls.Add(Me.chkPrintWHLocs)
		Me.QssPanel1.Controls.Add(Me.txtReportTitle)
		Me.QssPanel1.Controls.Add(Me.Label6)
		Me.QssPanel1.Controls.Add(Me.cmbReportType)
		Me.QssPanel1.Controls.Add(Me.Label5)
		Me.QssPanel1.Controls.Add(Me.cmbReportFormat)
		Me.QssPanel1.Controls.Add(Me.Label3)
		Me.QssPanel1.Controls.Add(Me.cmbReportSort)
		Me.QssPanel1.Controls.Add(Me.Label4)
		Me.QssPanel1.Controls.Add(Me.cmbExtractType)
		Me.QssPanel1.Controls.Add(Me.Label2)
		Me.QssPanel1.Curvature = 10
		Me.QssPanel1.Location = New System.Drawing.Point(19, 117)
		Me.QssPanel1.Name = "QssPanel1"
		Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
		Me.QssPanel1.Size = New System.Drawing.Size(745, 609)
		Me.QssPanel1.TabIndex = 0
		'
		'grpStockItems
		'
		Me.grpStockItems.Controls.Add(Me.cmbStockItemsSelection)
		Me.grpStockItems.Controls.Add(Me.Label10)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_30)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_29)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_28)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_27)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_26)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_25)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_24)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_23)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_22)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_21)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_20)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_19)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_18)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_17)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_16)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_15)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_14)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_13)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_12)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_11)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_10)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_9)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_8)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_7)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_6)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_5)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_4)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_3)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_2)
		Me.grpStockItems.Controls.Add(Me.txtStockItem_1)
		Me.grpStockItems.Location = New System.Drawing.Point(24, 417)
		Me.grpStockItems.Name = "grpStockItems"
		Me.grpStockItems.Size = New System.Drawing.Size(691, 164)
		Me.grpStockItems.TabIndex = 62
		Me.grpStockItems.TabStop = False
		'
		'cmbStockItemsSelection
		'
		Me.cmbStockItemsSelection.AssociateLabel = Nothing
		Me.cmbStockItemsSelection.AssociateLabelAutoSize = False
		Me.cmbStockItemsSelection.AssociateLabelHighlightOnFocus = False
		Me.cmbStockItemsSelection.AssociateLabelPadding = 0
		Me.cmbStockItemsSelection.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockItemsSelection.AssociateLabelText = Nothing
		Me.cmbStockItemsSelection.BackColor = System.Drawing.Color.White
		Me.cmbStockItemsSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockItemsSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockItemsSelection.Editable = True
		Me.cmbStockItemsSelection.FormattingEnabled = True
		Me.cmbStockItemsSelection.GrowOnGotFocus = False
		Me.cmbStockItemsSelection.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockItemsSelection.HasAssociateLabel = False
		Me.cmbStockItemsSelection.IsMasterFile = False
		Me.cmbStockItemsSelection.Location = New System.Drawing.Point(203, 28)
		Me.cmbStockItemsSelection.Name = "cmbStockItemsSelection"
		Me.cmbStockItemsSelection.Size = New System.Drawing.Size(278, 21)
		Me.cmbStockItemsSelection.TabIndex = 0
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(88, 34)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(110, 13)
		Me.Label10.TabIndex = 51
		Me.Label10.Text = "Stock items selection:"
		'
		'txtStockItem_30
		'
		Me.txtStockItem_30.AllowNegativeNumbers = False
		Me.txtStockItem_30.AssociateLabel = Nothing
		Me.txtStockItem_30.AssociateLabelAutoSize = False
		Me.txtStockItem_30.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_30.AssociateLabelPadding = 0
		Me.txtStockItem_30.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_30.AssociateLabelText = Nothing
		Me.txtStockItem_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_30.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_30.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_30.ChangeBackColorOnFocus = True
		Me.txtStockItem_30.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_30.Editable = True
		Me.txtStockItem_30.EnforceLowerCase = False
		Me.txtStockItem_30.EnforceNormalCase = False
		Me.txtStockItem_30.EnforceUpperCase = False
		Me.txtStockItem_30.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_30.HasAssociateLabel = False
		Me.txtStockItem_30.Location = New System.Drawing.Point(627, 126)
		Me.txtStockItem_30.MaxLength = 6
		Me.txtStockItem_30.MoneyPrecision = 2
		Me.txtStockItem_30.Name = "txtStockItem_30"
		Me.txtStockItem_30.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_30.TabIndex = 30
		'
		'txtStockItem_29
		'
		Me.txtStockItem_29.AllowNegativeNumbers = False
		Me.txtStockItem_29.AssociateLabel = Nothing
		Me.txtStockItem_29.AssociateLabelAutoSize = False
		Me.txtStockItem_29.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_29.AssociateLabelPadding = 0
		Me.txtStockItem_29.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_29.AssociateLabelText = Nothing
		Me.txtStockItem_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_29.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_29.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_29.ChangeBackColorOnFocus = True
		Me.txtStockItem_29.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_29.Editable = True
		Me.txtStockItem_29.EnforceLowerCase = False
		Me.txtStockItem_29.EnforceNormalCase = False
		Me.txtStockItem_29.EnforceUpperCase = False
		Me.txtStockItem_29.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_29.HasAssociateLabel = False
		Me.txtStockItem_29.Location = New System.Drawing.Point(559, 126)
		Me.txtStockItem_29.MaxLength = 6
		Me.txtStockItem_29.MoneyPrecision = 2
		Me.txtStockItem_29.Name = "txtStockItem_29"
		Me.txtStockItem_29.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_29.TabIndex = 29
		'
		'txtStockItem_28
		'
		Me.txtStockItem_28.AllowNegativeNumbers = False
		Me.txtStockItem_28.AssociateLabel = Nothing
		Me.txtStockItem_28.AssociateLabelAutoSize = False
		Me.txtStockItem_28.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_28.AssociateLabelPadding = 0
		Me.txtStockItem_28.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_28.AssociateLabelText = Nothing
		Me.txtStockItem_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_28.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_28.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_28.ChangeBackColorOnFocus = True
		Me.txtStockItem_28.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_28.Editable = True
		Me.txtStockItem_28.EnforceLowerCase = False
		Me.txtStockItem_28.EnforceNormalCase = False
		Me.txtStockItem_28.EnforceUpperCase = False
		Me.txtStockItem_28.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_28.HasAssociateLabel = False
		Me.txtStockItem_28.Location = New System.Drawing.Point(491, 126)
		Me.txtStockItem_28.MaxLength = 6
		Me.txtStockItem_28.MoneyPrecision = 2
		Me.txtStockItem_28.Name = "txtStockItem_28"
		Me.txtStockItem_28.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_28.TabIndex = 28
		'
		'txtStockItem_27
		'
		Me.txtStockItem_27.AllowNegativeNumbers = False
		Me.txtStockItem_27.AssociateLabel = Nothing
		Me.txtStockItem_27.AssociateLabelAutoSize = False
		Me.txtStockItem_27.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_27.AssociateLabelPadding = 0
		Me.txtStockItem_27.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_27.AssociateLabelText = Nothing
		Me.txtStockItem_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_27.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_27.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_27.ChangeBackColorOnFocus = True
		Me.txtStockItem_27.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_27.Editable = True
		Me.txtStockItem_27.EnforceLowerCase = False
		Me.txtStockItem_27.EnforceNormalCase = False
		Me.txtStockItem_27.EnforceUpperCase = False
		Me.txtStockItem_27.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_27.HasAssociateLabel = False
		Me.txtStockItem_27.Location = New System.Drawing.Point(423, 126)
		Me.txtStockItem_27.MaxLength = 6
		Me.txtStockItem_27.MoneyPrecision = 2
		Me.txtStockItem_27.Name = "txtStockItem_27"
		Me.txtStockItem_27.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_27.TabIndex = 27
		'
		'txtStockItem_26
		'
		Me.txtStockItem_26.AllowNegativeNumbers = False
		Me.txtStockItem_26.AssociateLabel = Nothing
		Me.txtStockItem_26.AssociateLabelAutoSize = False
		Me.txtStockItem_26.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_26.AssociateLabelPadding = 0
		Me.txtStockItem_26.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_26.AssociateLabelText = Nothing
		Me.txtStockItem_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_26.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_26.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_26.ChangeBackColorOnFocus = True
		Me.txtStockItem_26.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_26.Editable = True
		Me.txtStockItem_26.EnforceLowerCase = False
		Me.txtStockItem_26.EnforceNormalCase = False
		Me.txtStockItem_26.EnforceUpperCase = False
		Me.txtStockItem_26.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_26.HasAssociateLabel = False
		Me.txtStockItem_26.Location = New System.Drawing.Point(355, 126)
		Me.txtStockItem_26.MaxLength = 6
		Me.txtStockItem_26.MoneyPrecision = 2
		Me.txtStockItem_26.Name = "txtStockItem_26"
		Me.txtStockItem_26.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_26.TabIndex = 26
		'
		'txtStockItem_25
		'
		Me.txtStockItem_25.AllowNegativeNumbers = False
		Me.txtStockItem_25.AssociateLabel = Nothing
		Me.txtStockItem_25.AssociateLabelAutoSize = False
		Me.txtStockItem_25.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_25.AssociateLabelPadding = 0
		Me.txtStockItem_25.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_25.AssociateLabelText = Nothing
		Me.txtStockItem_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_25.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_25.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_25.ChangeBackColorOnFocus = True
		Me.txtStockItem_25.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_25.Editable = True
		Me.txtStockItem_25.EnforceLowerCase = False
		Me.txtStockItem_25.EnforceNormalCase = False
		Me.txtStockItem_25.EnforceUpperCase = False
		Me.txtStockItem_25.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_25.HasAssociateLabel = False
		Me.txtStockItem_25.Location = New System.Drawing.Point(287, 126)
		Me.txtStockItem_25.MaxLength = 6
		Me.txtStockItem_25.MoneyPrecision = 2
		Me.txtStockItem_25.Name = "txtStockItem_25"
		Me.txtStockItem_25.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_25.TabIndex = 25
		'
		'txtStockItem_24
		'
		Me.txtStockItem_24.AllowNegativeNumbers = False
		Me.txtStockItem_24.AssociateLabel = Nothing
		Me.txtStockItem_24.AssociateLabelAutoSize = False
		Me.txtStockItem_24.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_24.AssociateLabelPadding = 0
		Me.txtStockItem_24.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_24.AssociateLabelText = Nothing
		Me.txtStockItem_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_24.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_24.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_24.ChangeBackColorOnFocus = True
		Me.txtStockItem_24.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_24.Editable = True
		Me.txtStockItem_24.EnforceLowerCase = False
		Me.txtStockItem_24.EnforceNormalCase = False
		Me.txtStockItem_24.EnforceUpperCase = False
		Me.txtStockItem_24.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_24.HasAssociateLabel = False
		Me.txtStockItem_24.Location = New System.Drawing.Point(219, 126)
		Me.txtStockItem_24.MaxLength = 6
		Me.txtStockItem_24.MoneyPrecision = 2
		Me.txtStockItem_24.Name = "txtStockItem_24"
		Me.txtStockItem_24.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_24.TabIndex = 24
		'
		'txtStockItem_23
		'
		Me.txtStockItem_23.AllowNegativeNumbers = False
		Me.txtStockItem_23.AssociateLabel = Nothing
		Me.txtStockItem_23.AssociateLabelAutoSize = False
		Me.txtStockItem_23.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_23.AssociateLabelPadding = 0
		Me.txtStockItem_23.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_23.AssociateLabelText = Nothing
		Me.txtStockItem_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_23.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_23.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_23.ChangeBackColorOnFocus = True
		Me.txtStockItem_23.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_23.Editable = True
		Me.txtStockItem_23.EnforceLowerCase = False
		Me.txtStockItem_23.EnforceNormalCase = False
		Me.txtStockItem_23.EnforceUpperCase = False
		Me.txtStockItem_23.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_23.HasAssociateLabel = False
		Me.txtStockItem_23.Location = New System.Drawing.Point(151, 126)
		Me.txtStockItem_23.MaxLength = 6
		Me.txtStockItem_23.MoneyPrecision = 2
		Me.txtStockItem_23.Name = "txtStockItem_23"
		Me.txtStockItem_23.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_23.TabIndex = 23
		'
		'txtStockItem_22
		'
		Me.txtStockItem_22.AllowNegativeNumbers = False
		Me.txtStockItem_22.AssociateLabel = Nothing
		Me.txtStockItem_22.AssociateLabelAutoSize = False
		Me.txtStockItem_22.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_22.AssociateLabelPadding = 0
		Me.txtStockItem_22.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_22.AssociateLabelText = Nothing
		Me.txtStockItem_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_22.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_22.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_22.ChangeBackColorOnFocus = True
		Me.txtStockItem_22.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_22.Editable = True
		Me.txtStockItem_22.EnforceLowerCase = False
		Me.txtStockItem_22.EnforceNormalCase = False
		Me.txtStockItem_22.EnforceUpperCase = False
		Me.txtStockItem_22.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_22.HasAssociateLabel = False
		Me.txtStockItem_22.Location = New System.Drawing.Point(83, 126)
		Me.txtStockItem_22.MaxLength = 6
		Me.txtStockItem_22.MoneyPrecision = 2
		Me.txtStockItem_22.Name = "txtStockItem_22"
		Me.txtStockItem_22.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_22.TabIndex = 22
		'
		'txtStockItem_21
		'
		Me.txtStockItem_21.AllowNegativeNumbers = False
		Me.txtStockItem_21.AssociateLabel = Nothing
		Me.txtStockItem_21.AssociateLabelAutoSize = False
		Me.txtStockItem_21.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_21.AssociateLabelPadding = 0
		Me.txtStockItem_21.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_21.AssociateLabelText = Nothing
		Me.txtStockItem_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_21.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_21.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_21.ChangeBackColorOnFocus = True
		Me.txtStockItem_21.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_21.Editable = True
		Me.txtStockItem_21.EnforceLowerCase = False
		Me.txtStockItem_21.EnforceNormalCase = False
		Me.txtStockItem_21.EnforceUpperCase = False
		Me.txtStockItem_21.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_21.HasAssociateLabel = False
		Me.txtStockItem_21.Location = New System.Drawing.Point(15, 126)
		Me.txtStockItem_21.MaxLength = 6
		Me.txtStockItem_21.MoneyPrecision = 2
		Me.txtStockItem_21.Name = "txtStockItem_21"
		Me.txtStockItem_21.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_21.TabIndex = 21
		'
		'txtStockItem_20
		'
		Me.txtStockItem_20.AllowNegativeNumbers = False
		Me.txtStockItem_20.AssociateLabel = Nothing
		Me.txtStockItem_20.AssociateLabelAutoSize = False
		Me.txtStockItem_20.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_20.AssociateLabelPadding = 0
		Me.txtStockItem_20.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_20.AssociateLabelText = Nothing
		Me.txtStockItem_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_20.ChangeBackColorOnFocus = True
		Me.txtStockItem_20.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_20.Editable = True
		Me.txtStockItem_20.EnforceLowerCase = False
		Me.txtStockItem_20.EnforceNormalCase = False
		Me.txtStockItem_20.EnforceUpperCase = False
		Me.txtStockItem_20.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_20.HasAssociateLabel = False
		Me.txtStockItem_20.Location = New System.Drawing.Point(627, 98)
		Me.txtStockItem_20.MaxLength = 6
		Me.txtStockItem_20.MoneyPrecision = 2
		Me.txtStockItem_20.Name = "txtStockItem_20"
		Me.txtStockItem_20.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_20.TabIndex = 20
		'
		'txtStockItem_19
		'
		Me.txtStockItem_19.AllowNegativeNumbers = False
		Me.txtStockItem_19.AssociateLabel = Nothing
		Me.txtStockItem_19.AssociateLabelAutoSize = False
		Me.txtStockItem_19.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_19.AssociateLabelPadding = 0
		Me.txtStockItem_19.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_19.AssociateLabelText = Nothing
		Me.txtStockItem_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_19.ChangeBackColorOnFocus = True
		Me.txtStockItem_19.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_19.Editable = True
		Me.txtStockItem_19.EnforceLowerCase = False
		Me.txtStockItem_19.EnforceNormalCase = False
		Me.txtStockItem_19.EnforceUpperCase = False
		Me.txtStockItem_19.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_19.HasAssociateLabel = False
		Me.txtStockItem_19.Location = New System.Drawing.Point(559, 98)
		Me.txtStockItem_19.MaxLength = 6
		Me.txtStockItem_19.MoneyPrecision = 2
		Me.txtStockItem_19.Name = "txtStockItem_19"
		Me.txtStockItem_19.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_19.TabIndex = 19
		'
		'txtStockItem_18
		'
		Me.txtStockItem_18.AllowNegativeNumbers = False
		Me.txtStockItem_18.AssociateLabel = Nothing
		Me.txtStockItem_18.AssociateLabelAutoSize = False
		Me.txtStockItem_18.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_18.AssociateLabelPadding = 0
		Me.txtStockItem_18.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_18.AssociateLabelText = Nothing
		Me.txtStockItem_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_18.ChangeBackColorOnFocus = True
		Me.txtStockItem_18.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_18.Editable = True
		Me.txtStockItem_18.EnforceLowerCase = False
		Me.txtStockItem_18.EnforceNormalCase = False
		Me.txtStockItem_18.EnforceUpperCase = False
		Me.txtStockItem_18.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_18.HasAssociateLabel = False
		Me.txtStockItem_18.Location = New System.Drawing.Point(491, 98)
		Me.txtStockItem_18.MaxLength = 6
		Me.txtStockItem_18.MoneyPrecision = 2
		Me.txtStockItem_18.Name = "txtStockItem_18"
		Me.txtStockItem_18.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_18.TabIndex = 18
		'
		'txtStockItem_17
		'
		Me.txtStockItem_17.AllowNegativeNumbers = False
		Me.txtStockItem_17.AssociateLabel = Nothing
		Me.txtStockItem_17.AssociateLabelAutoSize = False
		Me.txtStockItem_17.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_17.AssociateLabelPadding = 0
		Me.txtStockItem_17.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_17.AssociateLabelText = Nothing
		Me.txtStockItem_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_17.ChangeBackColorOnFocus = True
		Me.txtStockItem_17.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_17.Editable = True
		Me.txtStockItem_17.EnforceLowerCase = False
		Me.txtStockItem_17.EnforceNormalCase = False
		Me.txtStockItem_17.EnforceUpperCase = False
		Me.txtStockItem_17.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_17.HasAssociateLabel = False
		Me.txtStockItem_17.Location = New System.Drawing.Point(423, 98)
		Me.txtStockItem_17.MaxLength = 6
		Me.txtStockItem_17.MoneyPrecision = 2
		Me.txtStockItem_17.Name = "txtStockItem_17"
		Me.txtStockItem_17.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_17.TabIndex = 17
		'
		'txtStockItem_16
		'
		Me.txtStockItem_16.AllowNegativeNumbers = False
		Me.txtStockItem_16.AssociateLabel = Nothing
		Me.txtStockItem_16.AssociateLabelAutoSize = False
		Me.txtStockItem_16.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_16.AssociateLabelPadding = 0
		Me.txtStockItem_16.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_16.AssociateLabelText = Nothing
		Me.txtStockItem_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_16.ChangeBackColorOnFocus = True
		Me.txtStockItem_16.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_16.Editable = True
		Me.txtStockItem_16.EnforceLowerCase = False
		Me.txtStockItem_16.EnforceNormalCase = False
		Me.txtStockItem_16.EnforceUpperCase = False
		Me.txtStockItem_16.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_16.HasAssociateLabel = False
		Me.txtStockItem_16.Location = New System.Drawing.Point(355, 98)
		Me.txtStockItem_16.MaxLength = 6
		Me.txtStockItem_16.MoneyPrecision = 2
		Me.txtStockItem_16.Name = "txtStockItem_16"
		Me.txtStockItem_16.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_16.TabIndex = 16
		'
		'txtStockItem_15
		'
		Me.txtStockItem_15.AllowNegativeNumbers = False
		Me.txtStockItem_15.AssociateLabel = Nothing
		Me.txtStockItem_15.AssociateLabelAutoSize = False
		Me.txtStockItem_15.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_15.AssociateLabelPadding = 0
		Me.txtStockItem_15.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_15.AssociateLabelText = Nothing
		Me.txtStockItem_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_15.ChangeBackColorOnFocus = True
		Me.txtStockItem_15.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_15.Editable = True
		Me.txtStockItem_15.EnforceLowerCase = False
		Me.txtStockItem_15.EnforceNormalCase = False
		Me.txtStockItem_15.EnforceUpperCase = False
		Me.txtStockItem_15.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_15.HasAssociateLabel = False
		Me.txtStockItem_15.Location = New System.Drawing.Point(287, 98)
		Me.txtStockItem_15.MaxLength = 6
		Me.txtStockItem_15.MoneyPrecision = 2
		Me.txtStockItem_15.Name = "txtStockItem_15"
		Me.txtStockItem_15.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_15.TabIndex = 15
		'
		'txtStockItem_14
		'
		Me.txtStockItem_14.AllowNegativeNumbers = False
		Me.txtStockItem_14.AssociateLabel = Nothing
		Me.txtStockItem_14.AssociateLabelAutoSize = False
		Me.txtStockItem_14.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_14.AssociateLabelPadding = 0
		Me.txtStockItem_14.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_14.AssociateLabelText = Nothing
		Me.txtStockItem_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_14.ChangeBackColorOnFocus = True
		Me.txtStockItem_14.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_14.Editable = True
		Me.txtStockItem_14.EnforceLowerCase = False
		Me.txtStockItem_14.EnforceNormalCase = False
		Me.txtStockItem_14.EnforceUpperCase = False
		Me.txtStockItem_14.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_14.HasAssociateLabel = False
		Me.txtStockItem_14.Location = New System.Drawing.Point(219, 98)
		Me.txtStockItem_14.MaxLength = 6
		Me.txtStockItem_14.MoneyPrecision = 2
		Me.txtStockItem_14.Name = "txtStockItem_14"
		Me.txtStockItem_14.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_14.TabIndex = 14
		'
		'txtStockItem_13
		'
		Me.txtStockItem_13.AllowNegativeNumbers = False
		Me.txtStockItem_13.AssociateLabel = Nothing
		Me.txtStockItem_13.AssociateLabelAutoSize = False
		Me.txtStockItem_13.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_13.AssociateLabelPadding = 0
		Me.txtStockItem_13.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_13.AssociateLabelText = Nothing
		Me.txtStockItem_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_13.ChangeBackColorOnFocus = True
		Me.txtStockItem_13.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_13.Editable = True
		Me.txtStockItem_13.EnforceLowerCase = False
		Me.txtStockItem_13.EnforceNormalCase = False
		Me.txtStockItem_13.EnforceUpperCase = False
		Me.txtStockItem_13.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_13.HasAssociateLabel = False
		Me.txtStockItem_13.Location = New System.Drawing.Point(151, 98)
		Me.txtStockItem_13.MaxLength = 6
		Me.txtStockItem_13.MoneyPrecision = 2
		Me.txtStockItem_13.Name = "txtStockItem_13"
		Me.txtStockItem_13.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_13.TabIndex = 13
		'
		'txtStockItem_12
		'
		Me.txtStockItem_12.AllowNegativeNumbers = False
		Me.txtStockItem_12.AssociateLabel = Nothing
		Me.txtStockItem_12.AssociateLabelAutoSize = False
		Me.txtStockItem_12.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_12.AssociateLabelPadding = 0
		Me.txtStockItem_12.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_12.AssociateLabelText = Nothing
		Me.txtStockItem_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_12.ChangeBackColorOnFocus = True
		Me.txtStockItem_12.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_12.Editable = True
		Me.txtStockItem_12.EnforceLowerCase = False
		Me.txtStockItem_12.EnforceNormalCase = False
		Me.txtStockItem_12.EnforceUpperCase = False
		Me.txtStockItem_12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_12.HasAssociateLabel = False
		Me.txtStockItem_12.Location = New System.Drawing.Point(83, 98)
		Me.txtStockItem_12.MaxLength = 6
		Me.txtStockItem_12.MoneyPrecision = 2
		Me.txtStockItem_12.Name = "txtStockItem_12"
		Me.txtStockItem_12.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_12.TabIndex = 12
		'
		'txtStockItem_11
		'
		Me.txtStockItem_11.AllowNegativeNumbers = False
		Me.txtStockItem_11.AssociateLabel = Nothing
		Me.txtStockItem_11.AssociateLabelAutoSize = False
		Me.txtStockItem_11.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_11.AssociateLabelPadding = 0
		Me.txtStockItem_11.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_11.AssociateLabelText = Nothing
		Me.txtStockItem_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_11.ChangeBackColorOnFocus = True
		Me.txtStockItem_11.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_11.Editable = True
		Me.txtStockItem_11.EnforceLowerCase = False
		Me.txtStockItem_11.EnforceNormalCase = False
		Me.txtStockItem_11.EnforceUpperCase = False
		Me.txtStockItem_11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_11.HasAssociateLabel = False
		Me.txtStockItem_11.Location = New System.Drawing.Point(15, 98)
		Me.txtStockItem_11.MaxLength = 6
		Me.txtStockItem_11.MoneyPrecision = 2
		Me.txtStockItem_11.Name = "txtStockItem_11"
		Me.txtStockItem_11.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_11.TabIndex = 11
		'
		'txtStockItem_10
		'
		Me.txtStockItem_10.AllowNegativeNumbers = False
		Me.txtStockItem_10.AssociateLabel = Nothing
		Me.txtStockItem_10.AssociateLabelAutoSize = False
		Me.txtStockItem_10.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_10.AssociateLabelPadding = 0
		Me.txtStockItem_10.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_10.AssociateLabelText = Nothing
		Me.txtStockItem_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_10.ChangeBackColorOnFocus = True
		Me.txtStockItem_10.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_10.Editable = True
		Me.txtStockItem_10.EnforceLowerCase = False
		Me.txtStockItem_10.EnforceNormalCase = False
		Me.txtStockItem_10.EnforceUpperCase = False
		Me.txtStockItem_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_10.HasAssociateLabel = False
		Me.txtStockItem_10.Location = New System.Drawing.Point(627, 70)
		Me.txtStockItem_10.MaxLength = 6
		Me.txtStockItem_10.MoneyPrecision = 2
		Me.txtStockItem_10.Name = "txtStockItem_10"
		Me.txtStockItem_10.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_10.TabIndex = 10
		'
		'txtStockItem_9
		'
		Me.txtStockItem_9.AllowNegativeNumbers = False
		Me.txtStockItem_9.AssociateLabel = Nothing
		Me.txtStockItem_9.AssociateLabelAutoSize = False
		Me.txtStockItem_9.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_9.AssociateLabelPadding = 0
		Me.txtStockItem_9.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_9.AssociateLabelText = Nothing
		Me.txtStockItem_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_9.ChangeBackColorOnFocus = True
		Me.txtStockItem_9.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_9.Editable = True
		Me.txtStockItem_9.EnforceLowerCase = False
		Me.txtStockItem_9.EnforceNormalCase = False
		Me.txtStockItem_9.EnforceUpperCase = False
		Me.txtStockItem_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_9.HasAssociateLabel = False
		Me.txtStockItem_9.Location = New System.Drawing.Point(559, 70)
		Me.txtStockItem_9.MaxLength = 6
		Me.txtStockItem_9.MoneyPrecision = 2
		Me.txtStockItem_9.Name = "txtStockItem_9"
		Me.txtStockItem_9.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_9.TabIndex = 9
		'
		'txtStockItem_8
		'
		Me.txtStockItem_8.AllowNegativeNumbers = False
		Me.txtStockItem_8.AssociateLabel = Nothing
		Me.txtStockItem_8.AssociateLabelAutoSize = False
		Me.txtStockItem_8.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_8.AssociateLabelPadding = 0
		Me.txtStockItem_8.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_8.AssociateLabelText = Nothing
		Me.txtStockItem_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_8.ChangeBackColorOnFocus = True
		Me.txtStockItem_8.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_8.Editable = True
		Me.txtStockItem_8.EnforceLowerCase = False
		Me.txtStockItem_8.EnforceNormalCase = False
		Me.txtStockItem_8.EnforceUpperCase = False
		Me.txtStockItem_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_8.HasAssociateLabel = False
		Me.txtStockItem_8.Location = New System.Drawing.Point(491, 70)
		Me.txtStockItem_8.MaxLength = 6
		Me.txtStockItem_8.MoneyPrecision = 2
		Me.txtStockItem_8.Name = "txtStockItem_8"
		Me.txtStockItem_8.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_8.TabIndex = 8
		'
		'txtStockItem_7
		'
		Me.txtStockItem_7.AllowNegativeNumbers = False
		Me.txtStockItem_7.AssociateLabel = Nothing
		Me.txtStockItem_7.AssociateLabelAutoSize = False
		Me.txtStockItem_7.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_7.AssociateLabelPadding = 0
		Me.txtStockItem_7.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_7.AssociateLabelText = Nothing
		Me.txtStockItem_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_7.ChangeBackColorOnFocus = True
		Me.txtStockItem_7.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_7.Editable = True
		Me.txtStockItem_7.EnforceLowerCase = False
		Me.txtStockItem_7.EnforceNormalCase = False
		Me.txtStockItem_7.EnforceUpperCase = False
		Me.txtStockItem_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_7.HasAssociateLabel = False
		Me.txtStockItem_7.Location = New System.Drawing.Point(423, 70)
		Me.txtStockItem_7.MaxLength = 6
		Me.txtStockItem_7.MoneyPrecision = 2
		Me.txtStockItem_7.Name = "txtStockItem_7"
		Me.txtStockItem_7.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_7.TabIndex = 7
		'
		'txtStockItem_6
		'
		Me.txtStockItem_6.AllowNegativeNumbers = False
		Me.txtStockItem_6.AssociateLabel = Nothing
		Me.txtStockItem_6.AssociateLabelAutoSize = False
		Me.txtStockItem_6.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_6.AssociateLabelPadding = 0
		Me.txtStockItem_6.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_6.AssociateLabelText = Nothing
		Me.txtStockItem_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_6.ChangeBackColorOnFocus = True
		Me.txtStockItem_6.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_6.Editable = True
		Me.txtStockItem_6.EnforceLowerCase = False
		Me.txtStockItem_6.EnforceNormalCase = False
		Me.txtStockItem_6.EnforceUpperCase = False
		Me.txtStockItem_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_6.HasAssociateLabel = False
		Me.txtStockItem_6.Location = New System.Drawing.Point(355, 70)
		Me.txtStockItem_6.MaxLength = 6
		Me.txtStockItem_6.MoneyPrecision = 2
		Me.txtStockItem_6.Name = "txtStockItem_6"
		Me.txtStockItem_6.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_6.TabIndex = 6
		'
		'txtStockItem_5
		'
		Me.txtStockItem_5.AllowNegativeNumbers = False
		Me.txtStockItem_5.AssociateLabel = Nothing
		Me.txtStockItem_5.AssociateLabelAutoSize = False
		Me.txtStockItem_5.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_5.AssociateLabelPadding = 0
		Me.txtStockItem_5.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_5.AssociateLabelText = Nothing
		Me.txtStockItem_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_5.ChangeBackColorOnFocus = True
		Me.txtStockItem_5.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_5.Editable = True
		Me.txtStockItem_5.EnforceLowerCase = False
		Me.txtStockItem_5.EnforceNormalCase = False
		Me.txtStockItem_5.EnforceUpperCase = False
		Me.txtStockItem_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_5.HasAssociateLabel = False
		Me.txtStockItem_5.Location = New System.Drawing.Point(287, 70)
		Me.txtStockItem_5.MaxLength = 6
		Me.txtStockItem_5.MoneyPrecision = 2
		Me.txtStockItem_5.Name = "txtStockItem_5"
		Me.txtStockItem_5.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_5.TabIndex = 5
		'
		'txtStockItem_4
		'
		Me.txtStockItem_4.AllowNegativeNumbers = False
		Me.txtStockItem_4.AssociateLabel = Nothing
		Me.txtStockItem_4.AssociateLabelAutoSize = False
		Me.txtStockItem_4.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_4.AssociateLabelPadding = 0
		Me.txtStockItem_4.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_4.AssociateLabelText = Nothing
		Me.txtStockItem_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_4.ChangeBackColorOnFocus = True
		Me.txtStockItem_4.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_4.Editable = True
		Me.txtStockItem_4.EnforceLowerCase = False
		Me.txtStockItem_4.EnforceNormalCase = False
		Me.txtStockItem_4.EnforceUpperCase = False
		Me.txtStockItem_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_4.HasAssociateLabel = False
		Me.txtStockItem_4.Location = New System.Drawing.Point(219, 70)
		Me.txtStockItem_4.MaxLength = 6
		Me.txtStockItem_4.MoneyPrecision = 2
		Me.txtStockItem_4.Name = "txtStockItem_4"
		Me.txtStockItem_4.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_4.TabIndex = 4
		'
		'txtStockItem_3
		'
		Me.txtStockItem_3.AllowNegativeNumbers = False
		Me.txtStockItem_3.AssociateLabel = Nothing
		Me.txtStockItem_3.AssociateLabelAutoSize = False
		Me.txtStockItem_3.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_3.AssociateLabelPadding = 0
		Me.txtStockItem_3.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_3.AssociateLabelText = Nothing
		Me.txtStockItem_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_3.ChangeBackColorOnFocus = True
		Me.txtStockItem_3.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_3.Editable = True
		Me.txtStockItem_3.EnforceLowerCase = False
		Me.txtStockItem_3.EnforceNormalCase = False
		Me.txtStockItem_3.EnforceUpperCase = False
		Me.txtStockItem_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_3.HasAssociateLabel = False
		Me.txtStockItem_3.Location = New System.Drawing.Point(151, 70)
		Me.txtStockItem_3.MaxLength = 6
		Me.txtStockItem_3.MoneyPrecision = 2
		Me.txtStockItem_3.Name = "txtStockItem_3"
		Me.txtStockItem_3.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_3.TabIndex = 3
		'
		'txtStockItem_2
		'
		Me.txtStockItem_2.AllowNegativeNumbers = False
		Me.txtStockItem_2.AssociateLabel = Nothing
		Me.txtStockItem_2.AssociateLabelAutoSize = False
		Me.txtStockItem_2.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_2.AssociateLabelPadding = 0
		Me.txtStockItem_2.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_2.AssociateLabelText = Nothing
		Me.txtStockItem_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_2.ChangeBackColorOnFocus = True
		Me.txtStockItem_2.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_2.Editable = True
		Me.txtStockItem_2.EnforceLowerCase = False
		Me.txtStockItem_2.EnforceNormalCase = False
		Me.txtStockItem_2.EnforceUpperCase = False
		Me.txtStockItem_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_2.HasAssociateLabel = False
		Me.txtStockItem_2.Location = New System.Drawing.Point(83, 70)
		Me.txtStockItem_2.MaxLength = 6
		Me.txtStockItem_2.MoneyPrecision = 2
		Me.txtStockItem_2.Name = "txtStockItem_2"
		Me.txtStockItem_2.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_2.TabIndex = 2
		'
		'txtStockItem_1
		'
		Me.txtStockItem_1.AllowNegativeNumbers = False
		Me.txtStockItem_1.AssociateLabel = Nothing
		Me.txtStockItem_1.AssociateLabelAutoSize = False
		Me.txtStockItem_1.AssociateLabelHighlightOnFocus = False
		Me.txtStockItem_1.AssociateLabelPadding = 0
		Me.txtStockItem_1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtStockItem_1.AssociateLabelText = Nothing
		Me.txtStockItem_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtStockItem_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtStockItem_1.ChangeBackColorOnFocus = True
		Me.txtStockItem_1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtStockItem_1.Editable = True
		Me.txtStockItem_1.EnforceLowerCase = False
		Me.txtStockItem_1.EnforceNormalCase = False
		Me.txtStockItem_1.EnforceUpperCase = False
		Me.txtStockItem_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStockItem_1.HasAssociateLabel = False
		Me.txtStockItem_1.Location = New System.Drawing.Point(15, 70)
		Me.txtStockItem_1.MaxLength = 6
		Me.txtStockItem_1.MoneyPrecision = 2
		Me.txtStockItem_1.Name = "txtStockItem_1"
		Me.txtStockItem_1.Size = New System.Drawing.Size(51, 21)
		Me.txtStockItem_1.TabIndex = 1
		'
		'grpStockClass
		'
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_8)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_7)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_6)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_5)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_4)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_3)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_2)
		Me.grpStockClass.Controls.Add(Me.cmbStockClass_1)
		Me.grpStockClass.Controls.Add(Me.cmbStockClassSelection)
		Me.grpStockClass.Controls.Add(Me.Label9)
		Me.grpStockClass.Location = New System.Drawing.Point(22, 272)
		Me.grpStockClass.Name = "grpStockClass"
		Me.grpStockClass.Size = New System.Drawing.Size(696, 131)
		Me.grpStockClass.TabIndex = 13
		Me.grpStockClass.TabStop = False
		'
		'cmbStockClass_8
		'
		Me.cmbStockClass_8.AssociateLabel = Nothing
		Me.cmbStockClass_8.AssociateLabelAutoSize = False
		Me.cmbStockClass_8.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_8.AssociateLabelPadding = 0
		Me.cmbStockClass_8.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_8.AssociateLabelText = Nothing
		Me.cmbStockClass_8.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_8.Editable = True
		Me.cmbStockClass_8.FormattingEnabled = True
		Me.cmbStockClass_8.GrowOnGotFocus = False
		Me.cmbStockClass_8.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_8.HasAssociateLabel = False
		Me.cmbStockClass_8.IsMasterFile = False
		Me.cmbStockClass_8.Location = New System.Drawing.Point(526, 95)
		Me.cmbStockClass_8.Name = "cmbStockClass_8"
		Me.cmbStockClass_8.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_8.TabIndex = 8
		'
		'cmbStockClass_7
		'
		Me.cmbStockClass_7.AssociateLabel = Nothing
		Me.cmbStockClass_7.AssociateLabelAutoSize = False
		Me.cmbStockClass_7.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_7.AssociateLabelPadding = 0
		Me.cmbStockClass_7.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_7.AssociateLabelText = Nothing
		Me.cmbStockClass_7.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_7.Editable = True
		Me.cmbStockClass_7.FormattingEnabled = True
		Me.cmbStockClass_7.GrowOnGotFocus = False
		Me.cmbStockClass_7.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_7.HasAssociateLabel = False
		Me.cmbStockClass_7.IsMasterFile = False
		Me.cmbStockClass_7.Location = New System.Drawing.Point(355, 95)
		Me.cmbStockClass_7.Name = "cmbStockClass_7"
		Me.cmbStockClass_7.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_7.TabIndex = 7
		'
		'cmbStockClass_6
		'
		Me.cmbStockClass_6.AssociateLabel = Nothing
		Me.cmbStockClass_6.AssociateLabelAutoSize = False
		Me.cmbStockClass_6.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_6.AssociateLabelPadding = 0
		Me.cmbStockClass_6.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_6.AssociateLabelText = Nothing
		Me.cmbStockClass_6.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_6.Editable = True
		Me.cmbStockClass_6.FormattingEnabled = True
		Me.cmbStockClass_6.GrowOnGotFocus = False
		Me.cmbStockClass_6.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_6.HasAssociateLabel = False
		Me.cmbStockClass_6.IsMasterFile = False
		Me.cmbStockClass_6.Location = New System.Drawing.Point(184, 95)
		Me.cmbStockClass_6.Name = "cmbStockClass_6"
		Me.cmbStockClass_6.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_6.TabIndex = 6
		'
		'cmbStockClass_5
		'
		Me.cmbStockClass_5.AssociateLabel = Nothing
		Me.cmbStockClass_5.AssociateLabelAutoSize = False
		Me.cmbStockClass_5.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_5.AssociateLabelPadding = 0
		Me.cmbStockClass_5.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_5.AssociateLabelText = Nothing
		Me.cmbStockClass_5.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_5.Editable = True
		Me.cmbStockClass_5.FormattingEnabled = True
		Me.cmbStockClass_5.GrowOnGotFocus = False
		Me.cmbStockClass_5.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_5.HasAssociateLabel = False
		Me.cmbStockClass_5.IsMasterFile = False
		Me.cmbStockClass_5.Location = New System.Drawing.Point(13, 95)
		Me.cmbStockClass_5.Name = "cmbStockClass_5"
		Me.cmbStockClass_5.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_5.TabIndex = 5
		'
		'cmbStockClass_4
		'
		Me.cmbStockClass_4.AssociateLabel = Nothing
		Me.cmbStockClass_4.AssociateLabelAutoSize = False
		Me.cmbStockClass_4.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_4.AssociateLabelPadding = 0
		Me.cmbStockClass_4.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_4.AssociateLabelText = Nothing
		Me.cmbStockClass_4.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_4.Editable = True
		Me.cmbStockClass_4.FormattingEnabled = True
		Me.cmbStockClass_4.GrowOnGotFocus = False
		Me.cmbStockClass_4.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_4.HasAssociateLabel = False
		Me.cmbStockClass_4.IsMasterFile = False
		Me.cmbStockClass_4.Location = New System.Drawing.Point(527, 65)
		Me.cmbStockClass_4.Name = "cmbStockClass_4"
		Me.cmbStockClass_4.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_4.TabIndex = 4
		'
		'cmbStockClass_3
		'
		Me.cmbStockClass_3.AssociateLabel = Nothing
		Me.cmbStockClass_3.AssociateLabelAutoSize = False
		Me.cmbStockClass_3.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_3.AssociateLabelPadding = 0
		Me.cmbStockClass_3.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_3.AssociateLabelText = Nothing
		Me.cmbStockClass_3.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_3.Editable = True
		Me.cmbStockClass_3.FormattingEnabled = True
		Me.cmbStockClass_3.GrowOnGotFocus = False
		Me.cmbStockClass_3.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_3.HasAssociateLabel = False
		Me.cmbStockClass_3.IsMasterFile = False
		Me.cmbStockClass_3.Location = New System.Drawing.Point(356, 65)
		Me.cmbStockClass_3.Name = "cmbStockClass_3"
		Me.cmbStockClass_3.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_3.TabIndex = 3
		'
		'cmbStockClass_2
		'
		Me.cmbStockClass_2.AssociateLabel = Nothing
		Me.cmbStockClass_2.AssociateLabelAutoSize = False
		Me.cmbStockClass_2.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_2.AssociateLabelPadding = 0
		Me.cmbStockClass_2.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_2.AssociateLabelText = Nothing
		Me.cmbStockClass_2.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_2.Editable = True
		Me.cmbStockClass_2.FormattingEnabled = True
		Me.cmbStockClass_2.GrowOnGotFocus = False
		Me.cmbStockClass_2.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_2.HasAssociateLabel = False
		Me.cmbStockClass_2.IsMasterFile = False
		Me.cmbStockClass_2.Location = New System.Drawing.Point(185, 65)
		Me.cmbStockClass_2.Name = "cmbStockClass_2"
		Me.cmbStockClass_2.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_2.TabIndex = 2
		'
		'cmbStockClass_1
		'
		Me.cmbStockClass_1.AssociateLabel = Nothing
		Me.cmbStockClass_1.AssociateLabelAutoSize = False
		Me.cmbStockClass_1.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClass_1.AssociateLabelPadding = 0
		Me.cmbStockClass_1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClass_1.AssociateLabelText = Nothing
		Me.cmbStockClass_1.BackColor = System.Drawing.Color.White
		Me.cmbStockClass_1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClass_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClass_1.Editable = True
		Me.cmbStockClass_1.FormattingEnabled = True
		Me.cmbStockClass_1.GrowOnGotFocus = False
		Me.cmbStockClass_1.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClass_1.HasAssociateLabel = False
		Me.cmbStockClass_1.IsMasterFile = False
		Me.cmbStockClass_1.Location = New System.Drawing.Point(14, 65)
		Me.cmbStockClass_1.Name = "cmbStockClass_1"
		Me.cmbStockClass_1.Size = New System.Drawing.Size(156, 21)
		Me.cmbStockClass_1.TabIndex = 1
		'
		'cmbStockClassSelection
		'
		Me.cmbStockClassSelection.AssociateLabel = Nothing
		Me.cmbStockClassSelection.AssociateLabelAutoSize = False
		Me.cmbStockClassSelection.AssociateLabelHighlightOnFocus = False
		Me.cmbStockClassSelection.AssociateLabelPadding = 0
		Me.cmbStockClassSelection.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbStockClassSelection.AssociateLabelText = Nothing
		Me.cmbStockClassSelection.BackColor = System.Drawing.Color.White
		Me.cmbStockClassSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbStockClassSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStockClassSelection.Editable = True
		Me.cmbStockClassSelection.FormattingEnabled = True
		Me.cmbStockClassSelection.GrowOnGotFocus = False
		Me.cmbStockClassSelection.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbStockClassSelection.HasAssociateLabel = False
		Me.cmbStockClassSelection.IsMasterFile = False
		Me.cmbStockClassSelection.Location = New System.Drawing.Point(199, 27)
		Me.cmbStockClassSelection.Name = "cmbStockClassSelection"
		Me.cmbStockClassSelection.Size = New System.Drawing.Size(276, 21)
		Me.cmbStockClassSelection.TabIndex = 0
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(84, 33)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(110, 13)
		Me.Label9.TabIndex = 49
		Me.Label9.Text = "Stock class selection:"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.cmbFYProcessing)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.txtFY)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.txtWarehouse)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Location = New System.Drawing.Point(22, 14)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(690, 71)
		Me.GroupBox1.TabIndex = 6
		Me.GroupBox1.TabStop = False
		'
		'cmbFYProcessing
		'
		Me.cmbFYProcessing.AssociateLabel = Nothing
		Me.cmbFYProcessing.AssociateLabelAutoSize = False
		Me.cmbFYProcessing.AssociateLabelHighlightOnFocus = False
		Me.cmbFYProcessing.AssociateLabelPadding = 0
		Me.cmbFYProcessing.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbFYProcessing.AssociateLabelText = Nothing
		Me.cmbFYProcessing.BackColor = System.Drawing.Color.White
		Me.cmbFYProcessing.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbFYProcessing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFYProcessing.Editable = True
		Me.cmbFYProcessing.FormattingEnabled = True
		Me.cmbFYProcessing.GrowOnGotFocus = False
		Me.cmbFYProcessing.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbFYProcessing.HasAssociateLabel = False
		Me.cmbFYProcessing.IsMasterFile = False
		Me.cmbFYProcessing.Location = New System.Drawing.Point(425, 31)
		Me.cmbFYProcessing.Name = "cmbFYProcessing"
		Me.cmbFYProcessing.Size = New System.Drawing.Size(132, 21)
		Me.cmbFYProcessing.TabIndex = 2
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(340, 35)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(77, 13)
		Me.Label8.TabIndex = 58
		Me.Label8.Text = "FY processing:"
		'
		'txtFY
		'
		Me.txtFY.AllowNegativeNumbers = False
		Me.txtFY.AssociateLabel = Nothing
		Me.txtFY.AssociateLabelAutoSize = False
		Me.txtFY.AssociateLabelHighlightOnFocus = False
		Me.txtFY.AssociateLabelPadding = 0
		Me.txtFY.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtFY.AssociateLabelText = Nothing
		Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtFY.ChangeBackColorOnFocus = True
		Me.txtFY.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtFY.Editable = True
		Me.txtFY.EnforceLowerCase = False
		Me.txtFY.EnforceNormalCase = False
		Me.txtFY.EnforceUpperCase = False
		Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFY.HasAssociateLabel = False
		Me.txtFY.Location = New System.Drawing.Point(273, 31)
		Me.txtFY.MaxLength = 2
		Me.txtFY.MoneyPrecision = 2
		Me.txtFY.Name = "txtFY"
		Me.txtFY.Size = New System.Drawing.Size(22, 21)
		Me.txtFY.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(244, 35)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(23, 13)
		Me.Label1.TabIndex = 48
		Me.Label1.Text = "FY:"
		'
		'txtWarehouse
		'
		Me.txtWarehouse.AllowNegativeNumbers = False
		Me.txtWarehouse.AssociateLabel = Nothing
		Me.txtWarehouse.AssociateLabelAutoSize = False
		Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
		Me.txtWarehouse.AssociateLabelPadding = 0
		Me.txtWarehouse.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtWarehouse.AssociateLabelText = Nothing
		Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtWarehouse.ChangeBackColorOnFocus = True
		Me.txtWarehouse.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Number
		Me.txtWarehouse.Editable = True
		Me.txtWarehouse.EnforceLowerCase = False
		Me.txtWarehouse.EnforceNormalCase = False
		Me.txtWarehouse.EnforceUpperCase = False
		Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWarehouse.HasAssociateLabel = False
		Me.txtWarehouse.Location = New System.Drawing.Point(157, 31)
		Me.txtWarehouse.MaxLength = 2
		Me.txtWarehouse.MoneyPrecision = 2
		Me.txtWarehouse.Name = "txtWarehouse"
		Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
		Me.txtWarehouse.TabIndex = 0
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(86, 35)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(65, 13)
		Me.Label7.TabIndex = 47
		Me.Label7.Text = "Warehouse:"
		'
		'chkPrintWHLocs
		'
		Me.chkPrintWHLocs.AutoSize = True
		Me.chkPrintWHLocs.Editable = True
		Me.chkPrintWHLocs.Location = New System.Drawing.Point(220, 241)
		Me.chkPrintWHLocs.Name = "chkPrintWHLocs"
		Me.chkPrintWHLocs.Size = New System.Drawing.Size(150, 17)
		Me.chkPrintWHLocs.TabIndex = 12
		Me.chkPrintWHLocs.Text = "Print Warehouse locations"
		Me.chkPrintWHLocs.UseVisualStyleBackColor = True
		'
		'txtReportTitle
		'
		Me.txtReportTitle.AllowNegativeNumbers = False
		Me.txtReportTitle.AssociateLabel = Nothing
		Me.txtReportTitle.AssociateLabelAutoSize = False
		Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
		Me.txtReportTitle.AssociateLabelPadding = 0
		Me.txtReportTitle.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.txtReportTitle.AssociateLabelText = Nothing
		Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtReportTitle.ChangeBackColorOnFocus = True
		Me.txtReportTitle.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.AllCharacters
		Me.txtReportTitle.Editable = True
		Me.txtReportTitle.EnforceLowerCase = False
		Me.txtReportTitle.EnforceNormalCase = False
		Me.txtReportTitle.EnforceUpperCase = False
		Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReportTitle.HasAssociateLabel = False
		Me.txtReportTitle.Location = New System.Drawing.Point(220, 96)
		Me.txtReportTitle.MaxLength = 30
		Me.txtReportTitle.MoneyPrecision = 2
		Me.txtReportTitle.Name = "txtReportTitle"
		Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
		Me.txtReportTitle.TabIndex = 7
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(153, 100)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(61, 13)
		Me.Label6.TabIndex = 54
		Me.Label6.Text = "Report title:"
		'
		'cmbReportType
		'
		Me.cmbReportType.AssociateLabel = Nothing
		Me.cmbReportType.AssociateLabelAutoSize = False
		Me.cmbReportType.AssociateLabelHighlightOnFocus = False
		Me.cmbReportType.AssociateLabelPadding = 0
		Me.cmbReportType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbReportType.AssociateLabelText = Nothing
		Me.cmbReportType.BackColor = System.Drawing.Color.White
		Me.cmbReportType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbReportType.Editable = True
		Me.cmbReportType.FormattingEnabled = True
		Me.cmbReportType.GrowOnGotFocus = False
		Me.cmbReportType.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbReportType.HasAssociateLabel = False
		Me.cmbReportType.IsMasterFile = False
		Me.cmbReportType.Location = New System.Drawing.Point(220, 124)
		Me.cmbReportType.Name = "cmbReportType"
		Me.cmbReportType.Size = New System.Drawing.Size(268, 21)
		Me.cmbReportType.TabIndex = 8
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(151, 126)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(65, 13)
		Me.Label5.TabIndex = 51
		Me.Label5.Text = "Report type:"
		'
		'cmbReportFormat
		'
		Me.cmbReportFormat.AssociateLabel = Nothing
		Me.cmbReportFormat.AssociateLabelAutoSize = False
		Me.cmbReportFormat.AssociateLabelHighlightOnFocus = False
		Me.cmbReportFormat.AssociateLabelPadding = 0
		Me.cmbReportFormat.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbReportFormat.AssociateLabelText = Nothing
		Me.cmbReportFormat.BackColor = System.Drawing.Color.White
		Me.cmbReportFormat.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbReportFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbReportFormat.Editable = True
		Me.cmbReportFormat.FormattingEnabled = True
		Me.cmbReportFormat.GrowOnGotFocus = False
		Me.cmbReportFormat.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbReportFormat.HasAssociateLabel = False
		Me.cmbReportFormat.IsMasterFile = False
		Me.cmbReportFormat.Location = New System.Drawing.Point(220, 212)
		Me.cmbReportFormat.Name = "cmbReportFormat"
		Me.cmbReportFormat.Size = New System.Drawing.Size(269, 21)
		Me.cmbReportFormat.TabIndex = 11
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(141, 218)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(74, 13)
		Me.Label3.TabIndex = 47
		Me.Label3.Text = "Report format:"
		'
		'cmbReportSort
		'
		Me.cmbReportSort.AssociateLabel = Nothing
		Me.cmbReportSort.AssociateLabelAutoSize = False
		Me.cmbReportSort.AssociateLabelHighlightOnFocus = False
		Me.cmbReportSort.AssociateLabelPadding = 0
		Me.cmbReportSort.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbReportSort.AssociateLabelText = Nothing
		Me.cmbReportSort.BackColor = System.Drawing.Color.White
		Me.cmbReportSort.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbReportSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbReportSort.Editable = True
		Me.cmbReportSort.FormattingEnabled = True
		Me.cmbReportSort.GrowOnGotFocus = False
		Me.cmbReportSort.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbReportSort.HasAssociateLabel = False
		Me.cmbReportSort.IsMasterFile = False
		Me.cmbReportSort.Location = New System.Drawing.Point(220, 183)
		Me.cmbReportSort.Name = "cmbReportSort"
		Me.cmbReportSort.Size = New System.Drawing.Size(268, 21)
		Me.cmbReportSort.TabIndex = 10
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(153, 185)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(62, 13)
		Me.Label4.TabIndex = 37
		Me.Label4.Text = "Report sort:"
		'
		'cmbExtractType
		'
		Me.cmbExtractType.AssociateLabel = Nothing
		Me.cmbExtractType.AssociateLabelAutoSize = False
		Me.cmbExtractType.AssociateLabelHighlightOnFocus = False
		Me.cmbExtractType.AssociateLabelPadding = 0
		Me.cmbExtractType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.QSSLeft
		Me.cmbExtractType.AssociateLabelText = Nothing
		Me.cmbExtractType.BackColor = System.Drawing.Color.White
		Me.cmbExtractType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbExtractType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExtractType.Editable = True
		Me.cmbExtractType.FormattingEnabled = True
		Me.cmbExtractType.GrowOnGotFocus = False
		Me.cmbExtractType.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NotAllowed
		Me.cmbExtractType.HasAssociateLabel = False
		Me.cmbExtractType.IsMasterFile = False
		Me.cmbExtractType.Location = New System.Drawing.Point(220, 153)
		Me.cmbExtractType.Name = "cmbExtractType"
		Me.cmbExtractType.Size = New System.Drawing.Size(393, 21)
		Me.cmbExtractType.TabIndex = 9
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(150, 156)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(66, 13)
		Me.Label2.TabIndex = 35
		Me.Label2.Text = "Extract type:"
		'
		'tsMain
		'
		Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
		Me.tsMain.Location = New System.Drawing.Point(0, 24)
		Me.tsMain.Name = "tsMain"
		Me.tsMain.Size = New System.Drawing.Size(783, 31)
		Me.tsMain.TabIndex = 45
		Me.tsMain.Text = "ToolStrip1"
		'
		'tsbSaveReportPreset
		'
		Me.tsbSaveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsbSaveReportPreset.Image = CType(resources.GetObject("tsbSaveReportPreset.Image"), System.Drawing.Image)
		Me.tsbSaveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbSaveReportPreset.Name = "tsbSaveReportPreset"
		Me.tsbSaveReportPreset.Size = New System.Drawing.Size(28, 28)
		Me.tsbSaveReportPreset.Text = "ToolStripButton1"
		'
		'tsbRetrieveReportPreset
		'
		Me.tsbRetrieveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsbRetrieveReportPreset.Image = CType(resources.GetObject("tsbRetrieveReportPreset.Image"), System.Drawing.Image)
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
		Me.tsbUndoChanges.Image = CType(resources.GetObject("tsbUndoChanges.Image"), System.Drawing.Image)
		Me.tsbUndoChanges.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbUndoChanges.Name = "tsbUndoChanges"
		Me.tsbUndoChanges.Size = New System.Drawing.Size(28, 28)
		Me.tsbUndoChanges.Text = "ToolStripButton4"
		'
		'tsbReset
		'
		Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"), System.Drawing.Image)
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
		Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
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
		Me.tsbSubmitJob.Image = CType(resources.GetObject("tsbSubmitJob.Image"), System.Drawing.Image)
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
		Me.MenuStrip1.Size = New System.Drawing.Size(783, 24)
		Me.MenuStrip1.TabIndex = 44
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'tsmFile
		'
		Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.tsmViewJobScript, Me.ToolStripSeparator1, Me.tsmRetainParameters, Me.tsmClearOnExit, Me.ToolStripSeparator2, Me.tsmClose})
		Me.tsmFile.Name = "tsmFile"
		Me.tsmFile.Size = New System.Drawing.Size(35, 20)
		Me.tsmFile.Text = "&File"
		'
		'tsmShowStatus
		'
		Me.tsmShowStatus.Name = "tsmShowStatus"
		Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
		Me.tsmShowStatus.Size = New System.Drawing.Size(194, 22)
		Me.tsmShowStatus.Text = "Show &status"
		'
		'tsmViewJobScript
		'
		Me.tsmViewJobScript.Name = "tsmViewJobScript"
		Me.tsmViewJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
		Me.tsmViewJobScript.Size = New System.Drawing.Size(194, 22)
		Me.tsmViewJobScript.Text = "&View job script"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(191, 6)
		'
		'tsmRetainParameters
		'
		Me.tsmRetainParameters.Name = "tsmRetainParameters"
		Me.tsmRetainParameters.Size = New System.Drawing.Size(194, 22)
		Me.tsmRetainParameters.Text = "Retain &parameters"
		Me.tsmRetainParameters.Visible = False
		'
		'tsmClearOnExit
		'
		Me.tsmClearOnExit.Name = "tsmClearOnExit"
		Me.tsmClearOnExit.Size = New System.Drawing.Size(194, 22)
		Me.tsmClearOnExit.Text = "Clear on e&xit"
		Me.tsmClearOnExit.Visible = False
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(191, 6)
		Me.ToolStripSeparator2.Visible = False
		'
		'tsmClose
		'
		Me.tsmClose.Name = "tsmClose"
		Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
		Me.tsmClose.Size = New System.Drawing.Size(194, 22)
		Me.tsmClose.Text = "C&lose"
		'
		'tsmOptions
		'
		Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveReportPreset, Me.tsmRetrieveReportPreset, Me.ToolStripSeparator3, Me.tsmUndoChanges, Me.tsmReset, Me.ToolStripSeparator7, Me.tsmPrintScreen, Me.ToolStripSeparator6, Me.tsmSubmitJob})
		Me.tsmOptions.Name = "tsmOptions"
		Me.tsmOptions.Size = New System.Drawing.Size(56, 20)
		Me.tsmOptions.Text = "&Options"
		'
		'tsmSaveReportPreset
		'
		Me.tsmSaveReportPreset.Name = "tsmSaveReportPreset"
		Me.tsmSaveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
		Me.tsmSaveReportPreset.Size = New System.Drawing.Size(232, 22)
		Me.tsmSaveReportPreset.Text = "Save &report preset"
		'
		'tsmRetrieveReportPreset
		'
		Me.tsmRetrieveReportPreset.Name = "tsmRetrieveReportPreset"
		Me.tsmRetrieveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
		Me.tsmRetrieveReportPreset.Size = New System.Drawing.Size(232, 22)
		Me.tsmRetrieveReportPreset.Text = "Re&trieve report preset"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(229, 6)
		'
		'tsmUndoChanges
		'
		Me.tsmUndoChanges.Name = "tsmUndoChanges"
		Me.tsmUndoChanges.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
		Me.tsmUndoChanges.Size = New System.Drawing.Size(232, 22)
		Me.tsmUndoChanges.Text = "&Undo changes"
		'
		'tsmReset
		'
		Me.tsmReset.Name = "tsmReset"
		Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
		Me.tsmReset.Size = New System.Drawing.Size(232, 22)
		Me.tsmReset.Text = "Reset back to &defaults"
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(229, 6)
		'
		'tsmPrintScreen
		'
		Me.tsmPrintScreen.Name = "tsmPrintScreen"
		Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
		Me.tsmPrintScreen.Size = New System.Drawing.Size(232, 22)
		Me.tsmPrintScreen.Text = "Print s&creen"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(229, 6)
		'
		'tsmSubmitJob
		'
		Me.tsmSubmitJob.Name = "tsmSubmitJob"
		Me.tsmSubmitJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.tsmSubmitJob.Size = New System.Drawing.Size(232, 22)
		Me.tsmSubmitJob.Text = "Submit &job"
		'
		'frmSK1205
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(783, 768)
		Me.Controls.Add(Me.lblReportInfo)
		Me.Controls.Add(Me.QssPanel1)
		Me.Controls.Add(Me.tsMain)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Name = "frmSK1205"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "                                                                               Warehouse #                                                                               "
		Me.QssPanel1.ResumeLayout(False)
		Me.QssPanel1.PerformLayout()
		Me.grpStockItems.ResumeLayout(False)
		Me.grpStockItems.PerformLayout()
		Me.grpStockClass.ResumeLayout(False)
		Me.grpStockClass.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.tsMain.ResumeLayout(False)
		Me.tsMain.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents QssPanel1 As QSSSystem.GUI.Controls.QSSPanel

End Class
