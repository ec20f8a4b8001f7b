Partial Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpStockDefinition = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.qdtLastReceiptDt = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.txtPriorFY_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPriorFY_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblVendorName_1 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtPriorFY_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblPriorFY_1_5 = New System.Windows.Forms.Label()
        Me.txtPriorFY_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblPriorFY_1_4 = New System.Windows.Forms.Label()
        Me.txtPriorFY_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtLastVendor = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblPriorFY_1_3 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.qdtLastOrderDt = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblPriorFY_1_2 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblPriorFY_1_1 = New System.Windows.Forms.Label()
        Me.txtLastPO = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtLastOrderUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtLastReceiptUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblCurrValue = New System.Windows.Forms.Label()
        Me.txtCurrVal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtCUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtAUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbDollarPct = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtRestockingFee = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbSCAcct = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbCalcCUP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblSCSetting = New System.Windows.Forms.Label()
        Me.lblWHSetting = New System.Windows.Forms.Label()
        Me.txtStockSurchargePct = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkAddSISC = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkAddSCSC = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkAddWHSC = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSoH1 = New System.Windows.Forms.Label()
        Me.lblSoS1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtBegValue = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtBegAUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBegInventory = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtMaxIssues = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMaxBackIssued = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtIssueEditHigh = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtIssueEditLow = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMaxBackOrdered = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtReorderPoint = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMaxOnHand = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtToUOI = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRatioUOO = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUnitIssueDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUnitOrderDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblNoOfAddtlWHLoc = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPrimaryWHLoc_1 = New System.Windows.Forms.Label()
        Me.txtPrimaryWHLoc_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tpUsageInfo = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblTotalEnc = New System.Windows.Forms.Label()
        Me.lblBackIssuesEnc = New System.Windows.Forms.Label()
        Me.lblIssuesEnc = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.lblBackIssues = New System.Windows.Forms.Label()
        Me.lblIssues = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.lblCancels = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblInitInventory = New System.Windows.Forms.Label()
        Me.lblBegInventory = New System.Windows.Forms.Label()
        Me.lblAdjustments = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblUOI = New System.Windows.Forms.Label()
        Me.lblUOO = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblBackorders = New System.Windows.Forms.Label()
        Me.lblOnOrder = New System.Windows.Forms.Label()
        Me.lblOrders = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblSoH = New System.Windows.Forms.Label()
        Me.lblSoS = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblCUP = New System.Windows.Forms.Label()
        Me.lblCurrVal = New System.Windows.Forms.Label()
        Me.lblAUP = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblPriorFY_2_5 = New System.Windows.Forms.Label()
        Me.lblPriorFY_2_4 = New System.Windows.Forms.Label()
        Me.lblPriorFY_2_3 = New System.Windows.Forms.Label()
        Me.lblPriorFY_2_2 = New System.Windows.Forms.Label()
        Me.lblPriorFY_2_1 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblLastReceiptUP = New System.Windows.Forms.Label()
        Me.lblVendorName_2 = New System.Windows.Forms.Label()
        Me.lblLastReceiptDt = New System.Windows.Forms.Label()
        Me.lblLastVendor = New System.Windows.Forms.Label()
        Me.lblLastPO = New System.Windows.Forms.Label()
        Me.lblLastOrderUP = New System.Windows.Forms.Label()
        Me.lblLastOrderDt = New System.Windows.Forms.Label()
        Me.tpExpandedDesc = New System.Windows.Forms.TabPage()
        Me.txtExpandedDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tpAddtlWHLocations = New System.Windows.Forms.TabPage()
        Me.tlpAWL = New System.Windows.Forms.TableLayoutPanel()
        Me.txtAWL_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblAWL_1 = New System.Windows.Forms.Label()
        Me.lblAWLNo_1 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblPrimaryWHLoc_2 = New System.Windows.Forms.Label()
        Me.txtPrimaryWHLoc_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblOpenFY = New System.Windows.Forms.Label()
        Me.lblStockClassName = New System.Windows.Forms.Label()
        Me.txtSCNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkInclude = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.txtShortDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bwLastVendor = New System.ComponentModel.BackgroundWorker()
        Me.ttAddWHSC = New System.Windows.Forms.ToolTip(Me.components)
        Me.ttAddSCSC = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlSearchParms.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tpStockDefinition.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpUsageInfo.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tpExpandedDesc.SuspendLayout()
        Me.tpAddtlWHLocations.SuspendLayout()
        Me.tlpAWL.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtDescription)
        Me.pnlSearchParms.Controls.Add(Me.txtStockNo)
        Me.pnlSearchParms.Controls.Add(Me.tabMain)
        Me.pnlSearchParms.Controls.Add(Me.lblOpenFY)
        Me.pnlSearchParms.Controls.Add(Me.lblStockClassName)
        Me.pnlSearchParms.Controls.Add(Me.txtSCNo)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.chkInclude)
        Me.pnlSearchParms.Controls.Add(Me.txtShortDesc)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 85)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(960, 599)
        Me.pnlSearchParms.TabIndex = 0
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(22, 560)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(928, 28)
        Me.pnlAudit.TabIndex = 62
        '
        'lblLastChangedBy
        '
        Me.lblLastChangedBy.AutoSize = True
        Me.lblLastChangedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChangedBy.Location = New System.Drawing.Point(396, 3)
        Me.lblLastChangedBy.Name = "lblLastChangedBy"
        Me.lblLastChangedBy.Size = New System.Drawing.Size(84, 15)
        Me.lblLastChangedBy.TabIndex = 2
        Me.lblLastChangedBy.Text = "Changed by:"
        '
        'lblAddedBy
        '
        Me.lblAddedBy.AutoSize = True
        Me.lblAddedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddedBy.Location = New System.Drawing.Point(27, 3)
        Me.lblAddedBy.Name = "lblAddedBy"
        Me.lblAddedBy.Size = New System.Drawing.Size(70, 15)
        Me.lblAddedBy.TabIndex = 1
        Me.lblAddedBy.Text = "Added by:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(144, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Long Desc :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Stock No :"
        '
        'txtDescription
        '
        Me.txtDescription.AllowNegativeNumbers = False
        Me.txtDescription.AssociateLabel = Nothing
        Me.txtDescription.AssociateLabelAutoSize = False
        Me.txtDescription.AssociateLabelHighlightOnFocus = False
        Me.txtDescription.AssociateLabelPadding = 0
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(214, 44)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(286, 21)
        Me.txtDescription.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDescription.StripTabsFromClipboardText = True
        Me.txtDescription.TabIndex = 4
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(83, 44)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo.StripTabsFromClipboardText = True
        Me.txtStockNo.TabIndex = 3
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpStockDefinition)
        Me.tabMain.Controls.Add(Me.tpUsageInfo)
        Me.tabMain.Controls.Add(Me.tpExpandedDesc)
        Me.tabMain.Controls.Add(Me.tpAddtlWHLocations)
        Me.tabMain.Location = New System.Drawing.Point(22, 71)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(928, 483)
        Me.tabMain.TabIndex = 7
        Me.tabMain.TabStop = False
        '
        'tpStockDefinition
        '
        Me.tpStockDefinition.BackColor = System.Drawing.Color.DarkGray
        Me.tpStockDefinition.Controls.Add(Me.Panel5)
        Me.tpStockDefinition.Controls.Add(Me.Panel4)
        Me.tpStockDefinition.Controls.Add(Me.Panel3)
        Me.tpStockDefinition.Controls.Add(Me.Panel2)
        Me.tpStockDefinition.Controls.Add(Me.Panel1)
        Me.tpStockDefinition.Location = New System.Drawing.Point(4, 22)
        Me.tpStockDefinition.Name = "tpStockDefinition"
        Me.tpStockDefinition.Padding = New System.Windows.Forms.Padding(3)
        Me.tpStockDefinition.Size = New System.Drawing.Size(920, 457)
        Me.tpStockDefinition.TabIndex = 0
        Me.tpStockDefinition.Text = "Stock Definition"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.Controls.Add(Me.qdtLastReceiptDt)
        Me.Panel5.Controls.Add(Me.txtPriorFY_5)
        Me.Panel5.Controls.Add(Me.txtPriorFY_4)
        Me.Panel5.Controls.Add(Me.lblVendorName_1)
        Me.Panel5.Controls.Add(Me.Label42)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.txtPriorFY_3)
        Me.Panel5.Controls.Add(Me.lblPriorFY_1_5)
        Me.Panel5.Controls.Add(Me.txtPriorFY_2)
        Me.Panel5.Controls.Add(Me.Label41)
        Me.Panel5.Controls.Add(Me.lblPriorFY_1_4)
        Me.Panel5.Controls.Add(Me.txtPriorFY_1)
        Me.Panel5.Controls.Add(Me.txtLastVendor)
        Me.Panel5.Controls.Add(Me.lblPriorFY_1_3)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.qdtLastOrderDt)
        Me.Panel5.Controls.Add(Me.lblPriorFY_1_2)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.lblPriorFY_1_1)
        Me.Panel5.Controls.Add(Me.txtLastPO)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.txtLastOrderUP)
        Me.Panel5.Controls.Add(Me.txtLastReceiptUP)
        Me.Panel5.Location = New System.Drawing.Point(6, 302)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(908, 151)
        Me.Panel5.TabIndex = 4
        '
        'qdtLastReceiptDt
        '
        Me.qdtLastReceiptDt.AssociateLabel = Nothing
        Me.qdtLastReceiptDt.AssociateLabelAutoSize = False
        Me.qdtLastReceiptDt.AssociateLabelHighlightOnFocus = False
        Me.qdtLastReceiptDt.AssociateLabelPadding = 0
        Me.qdtLastReceiptDt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtLastReceiptDt.AssociateLabelText = Nothing
        Me.qdtLastReceiptDt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtLastReceiptDt.CustomFormat = "MM/dd/yyyy"
        Me.qdtLastReceiptDt.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Max
        Me.qdtLastReceiptDt.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.qdtLastReceiptDt.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Long
        Me.qdtLastReceiptDt.Editable = True
        Me.qdtLastReceiptDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtLastReceiptDt.HasAssociateLabel = False
        Me.qdtLastReceiptDt.Location = New System.Drawing.Point(127, 62)
        Me.qdtLastReceiptDt.Name = "qdtLastReceiptDt"
        Me.qdtLastReceiptDt.Size = New System.Drawing.Size(83, 20)
        Me.qdtLastReceiptDt.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.qdtLastReceiptDt.TabIndex = 5
        Me.qdtLastReceiptDt.TabStop = False
        Me.qdtLastReceiptDt.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'txtPriorFY_5
        '
        Me.txtPriorFY_5.AllowNegativeNumbers = False
        Me.txtPriorFY_5.AssociateLabel = Nothing
        Me.txtPriorFY_5.AssociateLabelAutoSize = False
        Me.txtPriorFY_5.AssociateLabelHighlightOnFocus = False
        Me.txtPriorFY_5.AssociateLabelPadding = 0
        Me.txtPriorFY_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPriorFY_5.AssociateLabelText = Nothing
        Me.txtPriorFY_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPriorFY_5.ChangeBackColorOnFocus = True
        Me.txtPriorFY_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtPriorFY_5.Editable = True
        Me.txtPriorFY_5.EnforceLowerCase = False
        Me.txtPriorFY_5.EnforceNormalCase = False
        Me.txtPriorFY_5.EnforceUpperCase = False
        Me.txtPriorFY_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriorFY_5.HasAssociateLabel = False
        Me.txtPriorFY_5.Location = New System.Drawing.Point(773, 119)
        Me.txtPriorFY_5.MaxLength = 9
        Me.txtPriorFY_5.MoneyPrecision = 2
        Me.txtPriorFY_5.Name = "txtPriorFY_5"
        Me.txtPriorFY_5.Size = New System.Drawing.Size(71, 21)
        Me.txtPriorFY_5.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPriorFY_5.StripTabsFromClipboardText = True
        Me.txtPriorFY_5.TabIndex = 11
        Me.txtPriorFY_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPriorFY_4
        '
        Me.txtPriorFY_4.AllowNegativeNumbers = False
        Me.txtPriorFY_4.AssociateLabel = Nothing
        Me.txtPriorFY_4.AssociateLabelAutoSize = False
        Me.txtPriorFY_4.AssociateLabelHighlightOnFocus = False
        Me.txtPriorFY_4.AssociateLabelPadding = 0
        Me.txtPriorFY_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPriorFY_4.AssociateLabelText = Nothing
        Me.txtPriorFY_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPriorFY_4.ChangeBackColorOnFocus = True
        Me.txtPriorFY_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtPriorFY_4.Editable = True
        Me.txtPriorFY_4.EnforceLowerCase = False
        Me.txtPriorFY_4.EnforceNormalCase = False
        Me.txtPriorFY_4.EnforceUpperCase = False
        Me.txtPriorFY_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriorFY_4.HasAssociateLabel = False
        Me.txtPriorFY_4.Location = New System.Drawing.Point(773, 92)
        Me.txtPriorFY_4.MaxLength = 9
        Me.txtPriorFY_4.MoneyPrecision = 2
        Me.txtPriorFY_4.Name = "txtPriorFY_4"
        Me.txtPriorFY_4.Size = New System.Drawing.Size(71, 21)
        Me.txtPriorFY_4.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPriorFY_4.StripTabsFromClipboardText = True
        Me.txtPriorFY_4.TabIndex = 10
        Me.txtPriorFY_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVendorName_1
        '
        Me.lblVendorName_1.AutoSize = True
        Me.lblVendorName_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendorName_1.Location = New System.Drawing.Point(206, 39)
        Me.lblVendorName_1.Name = "lblVendorName_1"
        Me.lblVendorName_1.Size = New System.Drawing.Size(218, 16)
        Me.lblVendorName_1.TabIndex = 142
        Me.lblVendorName_1.Text = ".............................."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(608, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(82, 13)
        Me.Label42.TabIndex = 148
        Me.Label42.Text = "Prior FY issues :"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(212, 66)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(114, 13)
        Me.Label40.TabIndex = 146
        Me.Label40.Text = "Last receipt unit price :"
        '
        'txtPriorFY_3
        '
        Me.txtPriorFY_3.AllowNegativeNumbers = False
        Me.txtPriorFY_3.AssociateLabel = Nothing
        Me.txtPriorFY_3.AssociateLabelAutoSize = False
        Me.txtPriorFY_3.AssociateLabelHighlightOnFocus = False
        Me.txtPriorFY_3.AssociateLabelPadding = 0
        Me.txtPriorFY_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPriorFY_3.AssociateLabelText = Nothing
        Me.txtPriorFY_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPriorFY_3.ChangeBackColorOnFocus = True
        Me.txtPriorFY_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtPriorFY_3.Editable = True
        Me.txtPriorFY_3.EnforceLowerCase = False
        Me.txtPriorFY_3.EnforceNormalCase = False
        Me.txtPriorFY_3.EnforceUpperCase = False
        Me.txtPriorFY_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriorFY_3.HasAssociateLabel = False
        Me.txtPriorFY_3.Location = New System.Drawing.Point(773, 66)
        Me.txtPriorFY_3.MaxLength = 9
        Me.txtPriorFY_3.MoneyPrecision = 2
        Me.txtPriorFY_3.Name = "txtPriorFY_3"
        Me.txtPriorFY_3.Size = New System.Drawing.Size(71, 21)
        Me.txtPriorFY_3.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPriorFY_3.StripTabsFromClipboardText = True
        Me.txtPriorFY_3.TabIndex = 9
        Me.txtPriorFY_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPriorFY_1_5
        '
        Me.lblPriorFY_1_5.AutoSize = True
        Me.lblPriorFY_1_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorFY_1_5.Location = New System.Drawing.Point(718, 122)
        Me.lblPriorFY_1_5.Name = "lblPriorFY_1_5"
        Me.lblPriorFY_1_5.Size = New System.Drawing.Size(49, 15)
        Me.lblPriorFY_1_5.TabIndex = 157
        Me.lblPriorFY_1_5.Text = "0005 :"
        Me.lblPriorFY_1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriorFY_2
        '
        Me.txtPriorFY_2.AllowNegativeNumbers = False
        Me.txtPriorFY_2.AssociateLabel = Nothing
        Me.txtPriorFY_2.AssociateLabelAutoSize = False
        Me.txtPriorFY_2.AssociateLabelHighlightOnFocus = False
        Me.txtPriorFY_2.AssociateLabelPadding = 0
        Me.txtPriorFY_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPriorFY_2.AssociateLabelText = Nothing
        Me.txtPriorFY_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPriorFY_2.ChangeBackColorOnFocus = True
        Me.txtPriorFY_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtPriorFY_2.Editable = True
        Me.txtPriorFY_2.EnforceLowerCase = False
        Me.txtPriorFY_2.EnforceNormalCase = False
        Me.txtPriorFY_2.EnforceUpperCase = False
        Me.txtPriorFY_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriorFY_2.HasAssociateLabel = False
        Me.txtPriorFY_2.Location = New System.Drawing.Point(773, 39)
        Me.txtPriorFY_2.MaxLength = 9
        Me.txtPriorFY_2.MoneyPrecision = 2
        Me.txtPriorFY_2.Name = "txtPriorFY_2"
        Me.txtPriorFY_2.Size = New System.Drawing.Size(71, 21)
        Me.txtPriorFY_2.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPriorFY_2.StripTabsFromClipboardText = True
        Me.txtPriorFY_2.TabIndex = 8
        Me.txtPriorFY_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(29, 66)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(92, 13)
        Me.Label41.TabIndex = 143
        Me.Label41.Text = "Last receipt date :"
        '
        'lblPriorFY_1_4
        '
        Me.lblPriorFY_1_4.AutoSize = True
        Me.lblPriorFY_1_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorFY_1_4.Location = New System.Drawing.Point(718, 95)
        Me.lblPriorFY_1_4.Name = "lblPriorFY_1_4"
        Me.lblPriorFY_1_4.Size = New System.Drawing.Size(49, 15)
        Me.lblPriorFY_1_4.TabIndex = 155
        Me.lblPriorFY_1_4.Text = "0004 :"
        Me.lblPriorFY_1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriorFY_1
        '
        Me.txtPriorFY_1.AllowNegativeNumbers = False
        Me.txtPriorFY_1.AssociateLabel = Nothing
        Me.txtPriorFY_1.AssociateLabelAutoSize = False
        Me.txtPriorFY_1.AssociateLabelHighlightOnFocus = False
        Me.txtPriorFY_1.AssociateLabelPadding = 0
        Me.txtPriorFY_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPriorFY_1.AssociateLabelText = Nothing
        Me.txtPriorFY_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPriorFY_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPriorFY_1.ChangeBackColorOnFocus = True
        Me.txtPriorFY_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtPriorFY_1.Editable = True
        Me.txtPriorFY_1.EnforceLowerCase = False
        Me.txtPriorFY_1.EnforceNormalCase = False
        Me.txtPriorFY_1.EnforceUpperCase = False
        Me.txtPriorFY_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriorFY_1.HasAssociateLabel = False
        Me.txtPriorFY_1.Location = New System.Drawing.Point(773, 13)
        Me.txtPriorFY_1.MaxLength = 9
        Me.txtPriorFY_1.MoneyPrecision = 2
        Me.txtPriorFY_1.Name = "txtPriorFY_1"
        Me.txtPriorFY_1.Size = New System.Drawing.Size(71, 21)
        Me.txtPriorFY_1.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPriorFY_1.StripTabsFromClipboardText = True
        Me.txtPriorFY_1.TabIndex = 7
        Me.txtPriorFY_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLastVendor
        '
        Me.txtLastVendor.AllowNegativeNumbers = False
        Me.txtLastVendor.AssociateLabel = Nothing
        Me.txtLastVendor.AssociateLabelAutoSize = False
        Me.txtLastVendor.AssociateLabelHighlightOnFocus = False
        Me.txtLastVendor.AssociateLabelPadding = 0
        Me.txtLastVendor.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLastVendor.AssociateLabelText = Nothing
        Me.txtLastVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastVendor.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastVendor.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastVendor.ChangeBackColorOnFocus = True
        Me.txtLastVendor.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtLastVendor.Editable = True
        Me.txtLastVendor.EnforceLowerCase = False
        Me.txtLastVendor.EnforceNormalCase = False
        Me.txtLastVendor.EnforceUpperCase = False
        Me.txtLastVendor.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastVendor.HasAssociateLabel = False
        Me.txtLastVendor.Location = New System.Drawing.Point(127, 35)
        Me.txtLastVendor.MaxLength = 6
        Me.txtLastVendor.MoneyPrecision = 2
        Me.txtLastVendor.Name = "txtLastVendor"
        Me.txtLastVendor.Size = New System.Drawing.Size(51, 21)
        Me.txtLastVendor.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastVendor.StripTabsFromClipboardText = True
        Me.txtLastVendor.TabIndex = 4
        '
        'lblPriorFY_1_3
        '
        Me.lblPriorFY_1_3.AutoSize = True
        Me.lblPriorFY_1_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorFY_1_3.Location = New System.Drawing.Point(718, 69)
        Me.lblPriorFY_1_3.Name = "lblPriorFY_1_3"
        Me.lblPriorFY_1_3.Size = New System.Drawing.Size(49, 15)
        Me.lblPriorFY_1_3.TabIndex = 153
        Me.lblPriorFY_1_3.Text = "0003 :"
        Me.lblPriorFY_1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(52, 39)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(69, 13)
        Me.Label39.TabIndex = 141
        Me.Label39.Text = "Last vendor :"
        '
        'qdtLastOrderDt
        '
        Me.qdtLastOrderDt.AssociateLabel = Nothing
        Me.qdtLastOrderDt.AssociateLabelAutoSize = False
        Me.qdtLastOrderDt.AssociateLabelHighlightOnFocus = False
        Me.qdtLastOrderDt.AssociateLabelPadding = 0
        Me.qdtLastOrderDt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtLastOrderDt.AssociateLabelText = Nothing
        Me.qdtLastOrderDt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtLastOrderDt.CustomFormat = "MM/dd/yyyy"
        Me.qdtLastOrderDt.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Max
        Me.qdtLastOrderDt.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.qdtLastOrderDt.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Long
        Me.qdtLastOrderDt.Editable = True
        Me.qdtLastOrderDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtLastOrderDt.HasAssociateLabel = False
        Me.qdtLastOrderDt.Location = New System.Drawing.Point(127, 9)
        Me.qdtLastOrderDt.Name = "qdtLastOrderDt"
        Me.qdtLastOrderDt.Size = New System.Drawing.Size(83, 20)
        Me.qdtLastOrderDt.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.qdtLastOrderDt.TabIndex = 0
        Me.qdtLastOrderDt.TabStop = False
        Me.qdtLastOrderDt.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'lblPriorFY_1_2
        '
        Me.lblPriorFY_1_2.AutoSize = True
        Me.lblPriorFY_1_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorFY_1_2.Location = New System.Drawing.Point(718, 42)
        Me.lblPriorFY_1_2.Name = "lblPriorFY_1_2"
        Me.lblPriorFY_1_2.Size = New System.Drawing.Size(49, 15)
        Me.lblPriorFY_1_2.TabIndex = 151
        Me.lblPriorFY_1_2.Text = "0002 :"
        Me.lblPriorFY_1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(37, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(84, 13)
        Me.Label36.TabIndex = 130
        Me.Label36.Text = "Last order date :"
        '
        'lblPriorFY_1_1
        '
        Me.lblPriorFY_1_1.AutoSize = True
        Me.lblPriorFY_1_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorFY_1_1.Location = New System.Drawing.Point(718, 17)
        Me.lblPriorFY_1_1.Name = "lblPriorFY_1_1"
        Me.lblPriorFY_1_1.Size = New System.Drawing.Size(49, 15)
        Me.lblPriorFY_1_1.TabIndex = 149
        Me.lblPriorFY_1_1.Text = "0001 :"
        Me.lblPriorFY_1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastPO
        '
        Me.txtLastPO.AllowNegativeNumbers = False
        Me.txtLastPO.AssociateLabel = Nothing
        Me.txtLastPO.AssociateLabelAutoSize = False
        Me.txtLastPO.AssociateLabelHighlightOnFocus = False
        Me.txtLastPO.AssociateLabelPadding = 0
        Me.txtLastPO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLastPO.AssociateLabelText = Nothing
        Me.txtLastPO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastPO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastPO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastPO.ChangeBackColorOnFocus = True
        Me.txtLastPO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtLastPO.Editable = True
        Me.txtLastPO.EnforceLowerCase = False
        Me.txtLastPO.EnforceNormalCase = False
        Me.txtLastPO.EnforceUpperCase = False
        Me.txtLastPO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastPO.HasAssociateLabel = False
        Me.txtLastPO.Location = New System.Drawing.Point(506, 9)
        Me.txtLastPO.MaxLength = 6
        Me.txtLastPO.MoneyPrecision = 2
        Me.txtLastPO.Name = "txtLastPO"
        Me.txtLastPO.Size = New System.Drawing.Size(51, 21)
        Me.txtLastPO.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastPO.StripTabsFromClipboardText = True
        Me.txtLastPO.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(442, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(58, 13)
        Me.Label38.TabIndex = 139
        Me.Label38.Text = "Last PO# :"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(220, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 13)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "Last order unit price :"
        '
        'txtLastOrderUP
        '
        Me.txtLastOrderUP.AllowNegativeNumbers = False
        Me.txtLastOrderUP.AssociateLabel = Nothing
        Me.txtLastOrderUP.AssociateLabelAutoSize = False
        Me.txtLastOrderUP.AssociateLabelHighlightOnFocus = False
        Me.txtLastOrderUP.AssociateLabelPadding = 0
        Me.txtLastOrderUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLastOrderUP.AssociateLabelText = Nothing
        Me.txtLastOrderUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastOrderUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastOrderUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastOrderUP.ChangeBackColorOnFocus = True
        Me.txtLastOrderUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtLastOrderUP.Editable = True
        Me.txtLastOrderUP.EnforceLowerCase = False
        Me.txtLastOrderUP.EnforceNormalCase = False
        Me.txtLastOrderUP.EnforceUpperCase = False
        Me.txtLastOrderUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastOrderUP.HasAssociateLabel = False
        Me.txtLastOrderUP.Location = New System.Drawing.Point(332, 9)
        Me.txtLastOrderUP.MaxLength = 12
        Me.txtLastOrderUP.MoneyPrecision = 4
        Me.txtLastOrderUP.Name = "txtLastOrderUP"
        Me.txtLastOrderUP.Size = New System.Drawing.Size(90, 21)
        Me.txtLastOrderUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastOrderUP.StripTabsFromClipboardText = True
        Me.txtLastOrderUP.TabIndex = 1
        Me.txtLastOrderUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLastReceiptUP
        '
        Me.txtLastReceiptUP.AllowNegativeNumbers = False
        Me.txtLastReceiptUP.AssociateLabel = Nothing
        Me.txtLastReceiptUP.AssociateLabelAutoSize = False
        Me.txtLastReceiptUP.AssociateLabelHighlightOnFocus = False
        Me.txtLastReceiptUP.AssociateLabelPadding = 0
        Me.txtLastReceiptUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLastReceiptUP.AssociateLabelText = Nothing
        Me.txtLastReceiptUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastReceiptUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastReceiptUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastReceiptUP.ChangeBackColorOnFocus = True
        Me.txtLastReceiptUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtLastReceiptUP.Editable = True
        Me.txtLastReceiptUP.EnforceLowerCase = False
        Me.txtLastReceiptUP.EnforceNormalCase = False
        Me.txtLastReceiptUP.EnforceUpperCase = False
        Me.txtLastReceiptUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastReceiptUP.HasAssociateLabel = False
        Me.txtLastReceiptUP.Location = New System.Drawing.Point(332, 62)
        Me.txtLastReceiptUP.MaxLength = 12
        Me.txtLastReceiptUP.MoneyPrecision = 4
        Me.txtLastReceiptUP.Name = "txtLastReceiptUP"
        Me.txtLastReceiptUP.Size = New System.Drawing.Size(90, 21)
        Me.txtLastReceiptUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastReceiptUP.StripTabsFromClipboardText = True
        Me.txtLastReceiptUP.TabIndex = 6
        Me.txtLastReceiptUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.lblCurrValue)
        Me.Panel4.Controls.Add(Me.txtCurrVal)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.txtCUP)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.txtAUP)
        Me.Panel4.Location = New System.Drawing.Point(705, 178)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(209, 118)
        Me.Panel4.TabIndex = 3
        '
        'lblCurrValue
        '
        Me.lblCurrValue.AutoSize = True
        Me.lblCurrValue.Location = New System.Drawing.Point(10, 60)
        Me.lblCurrValue.Name = "lblCurrValue"
        Me.lblCurrValue.Size = New System.Drawing.Size(61, 13)
        Me.lblCurrValue.TabIndex = 135
        Me.lblCurrValue.Text = "Curr value :"
        Me.lblCurrValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCurrVal
        '
        Me.txtCurrVal.AllowNegativeNumbers = False
        Me.txtCurrVal.AssociateLabel = Nothing
        Me.txtCurrVal.AssociateLabelAutoSize = False
        Me.txtCurrVal.AssociateLabelHighlightOnFocus = False
        Me.txtCurrVal.AssociateLabelPadding = 0
        Me.txtCurrVal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCurrVal.AssociateLabelText = Nothing
        Me.txtCurrVal.BackColor = System.Drawing.Color.White
        Me.txtCurrVal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCurrVal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCurrVal.ChangeBackColorOnFocus = True
        Me.txtCurrVal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtCurrVal.Editable = True
        Me.txtCurrVal.EnforceLowerCase = False
        Me.txtCurrVal.EnforceNormalCase = False
        Me.txtCurrVal.EnforceUpperCase = False
        Me.txtCurrVal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrVal.HasAssociateLabel = False
        Me.txtCurrVal.Location = New System.Drawing.Point(77, 56)
        Me.txtCurrVal.MaxLength = 12
        Me.txtCurrVal.MoneyPrecision = 2
        Me.txtCurrVal.Name = "txtCurrVal"
        Me.txtCurrVal.Size = New System.Drawing.Size(90, 21)
        Me.txtCurrVal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtCurrVal.StripTabsFromClipboardText = True
        Me.txtCurrVal.TabIndex = 0
        Me.txtCurrVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(36, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(35, 13)
        Me.Label34.TabIndex = 133
        Me.Label34.Text = "CUP :"
        '
        'txtCUP
        '
        Me.txtCUP.AllowNegativeNumbers = False
        Me.txtCUP.AssociateLabel = Nothing
        Me.txtCUP.AssociateLabelAutoSize = False
        Me.txtCUP.AssociateLabelHighlightOnFocus = False
        Me.txtCUP.AssociateLabelPadding = 0
        Me.txtCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCUP.AssociateLabelText = Nothing
        Me.txtCUP.BackColor = System.Drawing.Color.White
        Me.txtCUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCUP.ChangeBackColorOnFocus = True
        Me.txtCUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtCUP.Editable = True
        Me.txtCUP.EnforceLowerCase = False
        Me.txtCUP.EnforceNormalCase = False
        Me.txtCUP.EnforceUpperCase = False
        Me.txtCUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCUP.HasAssociateLabel = False
        Me.txtCUP.Location = New System.Drawing.Point(77, 84)
        Me.txtCUP.MaxLength = 12
        Me.txtCUP.MoneyPrecision = 4
        Me.txtCUP.Name = "txtCUP"
        Me.txtCUP.Size = New System.Drawing.Size(90, 21)
        Me.txtCUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtCUP.StripTabsFromClipboardText = True
        Me.txtCUP.TabIndex = 132
        Me.txtCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(36, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 13)
        Me.Label33.TabIndex = 131
        Me.Label33.Text = "AUP :"
        '
        'txtAUP
        '
        Me.txtAUP.AllowNegativeNumbers = False
        Me.txtAUP.AssociateLabel = Nothing
        Me.txtAUP.AssociateLabelAutoSize = False
        Me.txtAUP.AssociateLabelHighlightOnFocus = False
        Me.txtAUP.AssociateLabelPadding = 0
        Me.txtAUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAUP.AssociateLabelText = Nothing
        Me.txtAUP.BackColor = System.Drawing.Color.White
        Me.txtAUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAUP.ChangeBackColorOnFocus = True
        Me.txtAUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtAUP.Editable = True
        Me.txtAUP.EnforceLowerCase = False
        Me.txtAUP.EnforceNormalCase = False
        Me.txtAUP.EnforceUpperCase = False
        Me.txtAUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAUP.HasAssociateLabel = False
        Me.txtAUP.Location = New System.Drawing.Point(77, 29)
        Me.txtAUP.MaxLength = 12
        Me.txtAUP.MoneyPrecision = 4
        Me.txtAUP.Name = "txtAUP"
        Me.txtAUP.Size = New System.Drawing.Size(90, 21)
        Me.txtAUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAUP.StripTabsFromClipboardText = True
        Me.txtAUP.TabIndex = 130
        Me.txtAUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.cmbDollarPct)
        Me.Panel3.Controls.Add(Me.txtRestockingFee)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.cmbSCAcct)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.cmbCalcCUP)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Location = New System.Drawing.Point(375, 178)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(324, 118)
        Me.Panel3.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(288, 90)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(33, 13)
        Me.Label31.TabIndex = 136
        Me.Label31.Text = "(D/P)"
        '
        'cmbDollarPct
        '
        Me.cmbDollarPct.AssociateLabel = Nothing
        Me.cmbDollarPct.AssociateLabelAutoSize = False
        Me.cmbDollarPct.AssociateLabelHighlightOnFocus = False
        Me.cmbDollarPct.AssociateLabelPadding = 0
        Me.cmbDollarPct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbDollarPct.AssociateLabelText = Nothing
        Me.cmbDollarPct.BackColor = System.Drawing.Color.White
        Me.cmbDollarPct.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDollarPct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDollarPct.Editable = True
        Me.cmbDollarPct.FormattingEnabled = True
        Me.cmbDollarPct.GrowOnGotFocus = False
        Me.cmbDollarPct.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbDollarPct.HasAssociateLabel = False
        Me.cmbDollarPct.IsMasterFile = False
        Me.cmbDollarPct.Location = New System.Drawing.Point(213, 87)
        Me.cmbDollarPct.Name = "cmbDollarPct"
        Me.cmbDollarPct.Size = New System.Drawing.Size(70, 21)
        Me.cmbDollarPct.TabIndex = 3
        '
        'txtRestockingFee
        '
        Me.txtRestockingFee.AllowNegativeNumbers = False
        Me.txtRestockingFee.AssociateLabel = Nothing
        Me.txtRestockingFee.AssociateLabelAutoSize = False
        Me.txtRestockingFee.AssociateLabelHighlightOnFocus = False
        Me.txtRestockingFee.AssociateLabelPadding = 0
        Me.txtRestockingFee.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRestockingFee.AssociateLabelText = Nothing
        Me.txtRestockingFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRestockingFee.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRestockingFee.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRestockingFee.ChangeBackColorOnFocus = True
        Me.txtRestockingFee.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtRestockingFee.Editable = True
        Me.txtRestockingFee.EnforceLowerCase = False
        Me.txtRestockingFee.EnforceNormalCase = False
        Me.txtRestockingFee.EnforceUpperCase = False
        Me.txtRestockingFee.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRestockingFee.HasAssociateLabel = False
        Me.txtRestockingFee.Location = New System.Drawing.Point(140, 88)
        Me.txtRestockingFee.MaxLength = 8
        Me.txtRestockingFee.MoneyPrecision = 4
        Me.txtRestockingFee.Name = "txtRestockingFee"
        Me.txtRestockingFee.Size = New System.Drawing.Size(65, 21)
        Me.txtRestockingFee.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRestockingFee.StripTabsFromClipboardText = True
        Me.txtRestockingFee.TabIndex = 2
        Me.txtRestockingFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(63, 92)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 13)
        Me.Label32.TabIndex = 135
        Me.Label32.Text = "Restock fee :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 65)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 13)
        Me.Label30.TabIndex = 131
        Me.Label30.Text = "Surcharge acct if manual :"
        '
        'cmbSCAcct
        '
        Me.cmbSCAcct.AssociateLabel = Nothing
        Me.cmbSCAcct.AssociateLabelAutoSize = False
        Me.cmbSCAcct.AssociateLabelHighlightOnFocus = False
        Me.cmbSCAcct.AssociateLabelPadding = 0
        Me.cmbSCAcct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSCAcct.AssociateLabelText = Nothing
        Me.cmbSCAcct.BackColor = System.Drawing.Color.White
        Me.cmbSCAcct.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSCAcct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSCAcct.Editable = True
        Me.cmbSCAcct.FormattingEnabled = True
        Me.cmbSCAcct.GrowOnGotFocus = False
        Me.cmbSCAcct.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSCAcct.HasAssociateLabel = False
        Me.cmbSCAcct.IsMasterFile = False
        Me.cmbSCAcct.Location = New System.Drawing.Point(140, 61)
        Me.cmbSCAcct.Name = "cmbSCAcct"
        Me.cmbSCAcct.Size = New System.Drawing.Size(80, 21)
        Me.cmbSCAcct.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(75, 37)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 13)
        Me.Label28.TabIndex = 129
        Me.Label28.Text = "Calc CUP :"
        '
        'cmbCalcCUP
        '
        Me.cmbCalcCUP.AssociateLabel = Nothing
        Me.cmbCalcCUP.AssociateLabelAutoSize = False
        Me.cmbCalcCUP.AssociateLabelHighlightOnFocus = False
        Me.cmbCalcCUP.AssociateLabelPadding = 0
        Me.cmbCalcCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbCalcCUP.AssociateLabelText = Nothing
        Me.cmbCalcCUP.BackColor = System.Drawing.Color.White
        Me.cmbCalcCUP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCalcCUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcCUP.Editable = True
        Me.cmbCalcCUP.FormattingEnabled = True
        Me.cmbCalcCUP.GrowOnGotFocus = False
        Me.cmbCalcCUP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbCalcCUP.HasAssociateLabel = False
        Me.cmbCalcCUP.IsMasterFile = False
        Me.cmbCalcCUP.Location = New System.Drawing.Point(140, 34)
        Me.cmbCalcCUP.Name = "cmbCalcCUP"
        Me.cmbCalcCUP.Size = New System.Drawing.Size(143, 21)
        Me.cmbCalcCUP.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(12, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 13)
        Me.Label29.TabIndex = 128
        Me.Label29.Text = "Special Rules"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Controls.Add(Me.lblSCSetting)
        Me.Panel2.Controls.Add(Me.lblWHSetting)
        Me.Panel2.Controls.Add(Me.txtStockSurchargePct)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.chkAddSISC)
        Me.Panel2.Controls.Add(Me.chkAddSCSC)
        Me.Panel2.Controls.Add(Me.chkAddWHSC)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Location = New System.Drawing.Point(6, 178)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(363, 118)
        Me.Panel2.TabIndex = 1
        '
        'lblSCSetting
        '
        Me.lblSCSetting.AutoSize = True
        Me.lblSCSetting.Location = New System.Drawing.Point(192, 62)
        Me.lblSCSetting.Name = "lblSCSetting"
        Me.lblSCSetting.Size = New System.Drawing.Size(167, 13)
        Me.lblSCSetting.TabIndex = 137
        Me.lblSCSetting.Text = "(Stock class level schg turned off)"
        '
        'lblWHSetting
        '
        Me.lblWHSetting.AutoSize = True
        Me.lblWHSetting.Location = New System.Drawing.Point(192, 39)
        Me.lblWHSetting.Name = "lblWHSetting"
        Me.lblWHSetting.Size = New System.Drawing.Size(167, 13)
        Me.lblWHSetting.TabIndex = 136
        Me.lblWHSetting.Text = "(Warehouse level schg turned off)"
        '
        'txtStockSurchargePct
        '
        Me.txtStockSurchargePct.AllowNegativeNumbers = False
        Me.txtStockSurchargePct.AssociateLabel = Nothing
        Me.txtStockSurchargePct.AssociateLabelAutoSize = False
        Me.txtStockSurchargePct.AssociateLabelHighlightOnFocus = False
        Me.txtStockSurchargePct.AssociateLabelPadding = 0
        Me.txtStockSurchargePct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockSurchargePct.AssociateLabelText = Nothing
        Me.txtStockSurchargePct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockSurchargePct.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockSurchargePct.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockSurchargePct.ChangeBackColorOnFocus = True
        Me.txtStockSurchargePct.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtStockSurchargePct.Editable = True
        Me.txtStockSurchargePct.EnforceLowerCase = False
        Me.txtStockSurchargePct.EnforceNormalCase = False
        Me.txtStockSurchargePct.EnforceUpperCase = False
        Me.txtStockSurchargePct.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockSurchargePct.HasAssociateLabel = False
        Me.txtStockSurchargePct.Location = New System.Drawing.Point(287, 81)
        Me.txtStockSurchargePct.MaxLength = 8
        Me.txtStockSurchargePct.MoneyPrecision = 4
        Me.txtStockSurchargePct.Name = "txtStockSurchargePct"
        Me.txtStockSurchargePct.Size = New System.Drawing.Size(65, 21)
        Me.txtStockSurchargePct.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockSurchargePct.StripTabsFromClipboardText = True
        Me.txtStockSurchargePct.TabIndex = 3
        Me.txtStockSurchargePct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(179, 85)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 13)
        Me.Label27.TabIndex = 135
        Me.Label27.Text = "Stock surcharge % :"
        '
        'chkAddSISC
        '
        Me.chkAddSISC.AutoSize = True
        Me.chkAddSISC.Editable = True
        Me.chkAddSISC.Location = New System.Drawing.Point(15, 84)
        Me.chkAddSISC.Name = "chkAddSISC"
        Me.chkAddSISC.Size = New System.Drawing.Size(146, 17)
        Me.chkAddSISC.TabIndex = 2
        Me.chkAddSISC.Text = "Add stock item surcharge"
        Me.chkAddSISC.UseVisualStyleBackColor = True
        '
        'chkAddSCSC
        '
        Me.chkAddSCSC.AutoSize = True
        Me.chkAddSCSC.Editable = True
        Me.chkAddSCSC.Location = New System.Drawing.Point(15, 61)
        Me.chkAddSCSC.Name = "chkAddSCSC"
        Me.chkAddSCSC.Size = New System.Drawing.Size(172, 17)
        Me.chkAddSCSC.TabIndex = 1
        Me.chkAddSCSC.Text = "Override stock class surcharge"
        Me.chkAddSCSC.UseVisualStyleBackColor = True
        '
        'chkAddWHSC
        '
        Me.chkAddWHSC.AutoSize = True
        Me.chkAddWHSC.Editable = True
        Me.chkAddWHSC.Location = New System.Drawing.Point(15, 38)
        Me.chkAddWHSC.Name = "chkAddWHSC"
        Me.chkAddWHSC.Size = New System.Drawing.Size(171, 17)
        Me.chkAddWHSC.TabIndex = 0
        Me.chkAddWHSC.Text = "Override warehouse surcharge"
        Me.chkAddWHSC.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 13)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "Override Surcharges for AUP"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.lblSoH1)
        Me.Panel1.Controls.Add(Me.lblSoS1)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtBegValue)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtBegAUP)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtBegInventory)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txtMaxIssues)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.txtMaxBackIssued)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtIssueEditHigh)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtIssueEditLow)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtMaxBackOrdered)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtReorderPoint)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtMaxOnHand)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtToUOI)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtRatioUOO)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtUnitIssueDesc)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtUnitOrderDesc)
        Me.Panel1.Controls.Add(Me.lblNoOfAddtlWHLoc)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblPrimaryWHLoc_1)
        Me.Panel1.Controls.Add(Me.txtPrimaryWHLoc_1)
        Me.Panel1.Location = New System.Drawing.Point(6, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(908, 164)
        Me.Panel1.TabIndex = 0
        '
        'lblSoH1
        '
        Me.lblSoH1.Location = New System.Drawing.Point(677, 43)
        Me.lblSoH1.Name = "lblSoH1"
        Me.lblSoH1.Size = New System.Drawing.Size(134, 13)
        Me.lblSoH1.TabIndex = 133
        Me.lblSoH1.Tag = "D"
        Me.lblSoH1.Text = "Stock on Hand :"
        Me.lblSoH1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSoS1
        '
        Me.lblSoS1.Location = New System.Drawing.Point(677, 16)
        Me.lblSoS1.Name = "lblSoS1"
        Me.lblSoS1.Size = New System.Drawing.Size(134, 13)
        Me.lblSoS1.TabIndex = 132
        Me.lblSoS1.Tag = "D"
        Me.lblSoS1.Text = "Stock on shelf :"
        Me.lblSoS1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(479, 141)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 131
        Me.Label24.Text = "Beg value :"
        '
        'txtBegValue
        '
        Me.txtBegValue.AllowNegativeNumbers = False
        Me.txtBegValue.AssociateLabel = Nothing
        Me.txtBegValue.AssociateLabelAutoSize = False
        Me.txtBegValue.AssociateLabelHighlightOnFocus = False
        Me.txtBegValue.AssociateLabelPadding = 0
        Me.txtBegValue.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtBegValue.AssociateLabelText = Nothing
        Me.txtBegValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegValue.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegValue.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBegValue.ChangeBackColorOnFocus = True
        Me.txtBegValue.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtBegValue.Editable = True
        Me.txtBegValue.EnforceLowerCase = False
        Me.txtBegValue.EnforceNormalCase = False
        Me.txtBegValue.EnforceUpperCase = False
        Me.txtBegValue.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBegValue.HasAssociateLabel = False
        Me.txtBegValue.Location = New System.Drawing.Point(546, 137)
        Me.txtBegValue.MaxLength = 12
        Me.txtBegValue.MoneyPrecision = 2
        Me.txtBegValue.Name = "txtBegValue"
        Me.txtBegValue.Size = New System.Drawing.Size(90, 21)
        Me.txtBegValue.StripTabsAndNewlinesFromClipboardText = False
        Me.txtBegValue.StripTabsFromClipboardText = True
        Me.txtBegValue.TabIndex = 130
        Me.txtBegValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(275, 141)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Beg AUP :"
        '
        'txtBegAUP
        '
        Me.txtBegAUP.AllowNegativeNumbers = False
        Me.txtBegAUP.AssociateLabel = Nothing
        Me.txtBegAUP.AssociateLabelAutoSize = False
        Me.txtBegAUP.AssociateLabelHighlightOnFocus = False
        Me.txtBegAUP.AssociateLabelPadding = 0
        Me.txtBegAUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtBegAUP.AssociateLabelText = Nothing
        Me.txtBegAUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegAUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegAUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBegAUP.ChangeBackColorOnFocus = True
        Me.txtBegAUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialCharsDollarMark
        Me.txtBegAUP.Editable = True
        Me.txtBegAUP.EnforceLowerCase = False
        Me.txtBegAUP.EnforceNormalCase = False
        Me.txtBegAUP.EnforceUpperCase = False
        Me.txtBegAUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBegAUP.HasAssociateLabel = False
        Me.txtBegAUP.Location = New System.Drawing.Point(338, 137)
        Me.txtBegAUP.MaxLength = 12
        Me.txtBegAUP.MoneyPrecision = 4
        Me.txtBegAUP.Name = "txtBegAUP"
        Me.txtBegAUP.Size = New System.Drawing.Size(90, 21)
        Me.txtBegAUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtBegAUP.StripTabsFromClipboardText = True
        Me.txtBegAUP.TabIndex = 128
        Me.txtBegAUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 141)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 13)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "Beg Inventory (UOI) :"
        '
        'txtBegInventory
        '
        Me.txtBegInventory.AllowNegativeNumbers = False
        Me.txtBegInventory.AssociateLabel = Nothing
        Me.txtBegInventory.AssociateLabelAutoSize = False
        Me.txtBegInventory.AssociateLabelHighlightOnFocus = False
        Me.txtBegInventory.AssociateLabelPadding = 0
        Me.txtBegInventory.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtBegInventory.AssociateLabelText = Nothing
        Me.txtBegInventory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegInventory.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBegInventory.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBegInventory.ChangeBackColorOnFocus = True
        Me.txtBegInventory.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtBegInventory.Editable = True
        Me.txtBegInventory.EnforceLowerCase = False
        Me.txtBegInventory.EnforceNormalCase = False
        Me.txtBegInventory.EnforceUpperCase = False
        Me.txtBegInventory.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBegInventory.HasAssociateLabel = False
        Me.txtBegInventory.Location = New System.Drawing.Point(130, 137)
        Me.txtBegInventory.MaxLength = 9
        Me.txtBegInventory.MoneyPrecision = 2
        Me.txtBegInventory.Name = "txtBegInventory"
        Me.txtBegInventory.Size = New System.Drawing.Size(71, 21)
        Me.txtBegInventory.StripTabsAndNewlinesFromClipboardText = False
        Me.txtBegInventory.StripTabsFromClipboardText = True
        Me.txtBegInventory.TabIndex = 126
        Me.txtBegInventory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 117)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(895, 13)
        Me.Label22.TabIndex = 125
        Me.Label22.Text = "____________________________________________________________________________________________________________________________________________________"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(668, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, 13)
        Me.Label21.TabIndex = 124
        Me.Label21.Text = "Max issues per site :"
        '
        'txtMaxIssues
        '
        Me.txtMaxIssues.AllowNegativeNumbers = False
        Me.txtMaxIssues.AssociateLabel = Nothing
        Me.txtMaxIssues.AssociateLabelAutoSize = False
        Me.txtMaxIssues.AssociateLabelHighlightOnFocus = False
        Me.txtMaxIssues.AssociateLabelPadding = 0
        Me.txtMaxIssues.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMaxIssues.AssociateLabelText = Nothing
        Me.txtMaxIssues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxIssues.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxIssues.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMaxIssues.ChangeBackColorOnFocus = True
        Me.txtMaxIssues.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtMaxIssues.Editable = True
        Me.txtMaxIssues.EnforceLowerCase = False
        Me.txtMaxIssues.EnforceNormalCase = False
        Me.txtMaxIssues.EnforceUpperCase = False
        Me.txtMaxIssues.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxIssues.HasAssociateLabel = False
        Me.txtMaxIssues.Location = New System.Drawing.Point(779, 93)
        Me.txtMaxIssues.MaxLength = 9
        Me.txtMaxIssues.MoneyPrecision = 2
        Me.txtMaxIssues.Name = "txtMaxIssues"
        Me.txtMaxIssues.Size = New System.Drawing.Size(71, 21)
        Me.txtMaxIssues.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMaxIssues.StripTabsFromClipboardText = True
        Me.txtMaxIssues.TabIndex = 13
        Me.txtMaxIssues.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(416, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 13)
        Me.Label18.TabIndex = 122
        Me.Label18.Text = "Max backissued per site:"
        '
        'txtMaxBackIssued
        '
        Me.txtMaxBackIssued.AllowNegativeNumbers = False
        Me.txtMaxBackIssued.AssociateLabel = Nothing
        Me.txtMaxBackIssued.AssociateLabelAutoSize = False
        Me.txtMaxBackIssued.AssociateLabelHighlightOnFocus = False
        Me.txtMaxBackIssued.AssociateLabelPadding = 0
        Me.txtMaxBackIssued.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMaxBackIssued.AssociateLabelText = Nothing
        Me.txtMaxBackIssued.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxBackIssued.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxBackIssued.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMaxBackIssued.ChangeBackColorOnFocus = True
        Me.txtMaxBackIssued.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtMaxBackIssued.Editable = True
        Me.txtMaxBackIssued.EnforceLowerCase = False
        Me.txtMaxBackIssued.EnforceNormalCase = False
        Me.txtMaxBackIssued.EnforceUpperCase = False
        Me.txtMaxBackIssued.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxBackIssued.HasAssociateLabel = False
        Me.txtMaxBackIssued.Location = New System.Drawing.Point(546, 93)
        Me.txtMaxBackIssued.MaxLength = 9
        Me.txtMaxBackIssued.MoneyPrecision = 2
        Me.txtMaxBackIssued.Name = "txtMaxBackIssued"
        Me.txtMaxBackIssued.Size = New System.Drawing.Size(71, 21)
        Me.txtMaxBackIssued.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMaxBackIssued.StripTabsFromClipboardText = True
        Me.txtMaxBackIssued.TabIndex = 12
        Me.txtMaxBackIssued.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(299, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 120
        Me.Label19.Text = "high :"
        '
        'txtIssueEditHigh
        '
        Me.txtIssueEditHigh.AllowNegativeNumbers = False
        Me.txtIssueEditHigh.AssociateLabel = Nothing
        Me.txtIssueEditHigh.AssociateLabelAutoSize = False
        Me.txtIssueEditHigh.AssociateLabelHighlightOnFocus = False
        Me.txtIssueEditHigh.AssociateLabelPadding = 0
        Me.txtIssueEditHigh.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueEditHigh.AssociateLabelText = Nothing
        Me.txtIssueEditHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueEditHigh.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueEditHigh.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueEditHigh.ChangeBackColorOnFocus = True
        Me.txtIssueEditHigh.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtIssueEditHigh.Editable = True
        Me.txtIssueEditHigh.EnforceLowerCase = False
        Me.txtIssueEditHigh.EnforceNormalCase = False
        Me.txtIssueEditHigh.EnforceUpperCase = False
        Me.txtIssueEditHigh.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueEditHigh.HasAssociateLabel = False
        Me.txtIssueEditHigh.Location = New System.Drawing.Point(338, 93)
        Me.txtIssueEditHigh.MaxLength = 9
        Me.txtIssueEditHigh.MoneyPrecision = 2
        Me.txtIssueEditHigh.Name = "txtIssueEditHigh"
        Me.txtIssueEditHigh.Size = New System.Drawing.Size(71, 21)
        Me.txtIssueEditHigh.StripTabsAndNewlinesFromClipboardText = False
        Me.txtIssueEditHigh.StripTabsFromClipboardText = True
        Me.txtIssueEditHigh.TabIndex = 11
        Me.txtIssueEditHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(47, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 13)
        Me.Label20.TabIndex = 118
        Me.Label20.Text = "Issue edit low :"
        '
        'txtIssueEditLow
        '
        Me.txtIssueEditLow.AllowNegativeNumbers = False
        Me.txtIssueEditLow.AssociateLabel = Nothing
        Me.txtIssueEditLow.AssociateLabelAutoSize = False
        Me.txtIssueEditLow.AssociateLabelHighlightOnFocus = False
        Me.txtIssueEditLow.AssociateLabelPadding = 0
        Me.txtIssueEditLow.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueEditLow.AssociateLabelText = Nothing
        Me.txtIssueEditLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueEditLow.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueEditLow.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueEditLow.ChangeBackColorOnFocus = True
        Me.txtIssueEditLow.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtIssueEditLow.Editable = True
        Me.txtIssueEditLow.EnforceLowerCase = False
        Me.txtIssueEditLow.EnforceNormalCase = False
        Me.txtIssueEditLow.EnforceUpperCase = False
        Me.txtIssueEditLow.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueEditLow.HasAssociateLabel = False
        Me.txtIssueEditLow.Location = New System.Drawing.Point(130, 93)
        Me.txtIssueEditLow.MaxLength = 9
        Me.txtIssueEditLow.MoneyPrecision = 2
        Me.txtIssueEditLow.Name = "txtIssueEditLow"
        Me.txtIssueEditLow.Size = New System.Drawing.Size(71, 21)
        Me.txtIssueEditLow.StripTabsAndNewlinesFromClipboardText = False
        Me.txtIssueEditLow.StripTabsFromClipboardText = True
        Me.txtIssueEditLow.TabIndex = 10
        Me.txtIssueEditLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(856, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 116
        Me.Label16.Text = "(UOI)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(642, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 13)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "Max orders backordered :"
        '
        'txtMaxBackOrdered
        '
        Me.txtMaxBackOrdered.AllowNegativeNumbers = False
        Me.txtMaxBackOrdered.AssociateLabel = Nothing
        Me.txtMaxBackOrdered.AssociateLabelAutoSize = False
        Me.txtMaxBackOrdered.AssociateLabelHighlightOnFocus = False
        Me.txtMaxBackOrdered.AssociateLabelPadding = 0
        Me.txtMaxBackOrdered.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMaxBackOrdered.AssociateLabelText = Nothing
        Me.txtMaxBackOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxBackOrdered.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxBackOrdered.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMaxBackOrdered.ChangeBackColorOnFocus = True
        Me.txtMaxBackOrdered.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtMaxBackOrdered.Editable = True
        Me.txtMaxBackOrdered.EnforceLowerCase = False
        Me.txtMaxBackOrdered.EnforceNormalCase = False
        Me.txtMaxBackOrdered.EnforceUpperCase = False
        Me.txtMaxBackOrdered.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxBackOrdered.HasAssociateLabel = False
        Me.txtMaxBackOrdered.Location = New System.Drawing.Point(779, 66)
        Me.txtMaxBackOrdered.MaxLength = 9
        Me.txtMaxBackOrdered.MoneyPrecision = 2
        Me.txtMaxBackOrdered.Name = "txtMaxBackOrdered"
        Me.txtMaxBackOrdered.Size = New System.Drawing.Size(71, 21)
        Me.txtMaxBackOrdered.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMaxBackOrdered.StripTabsFromClipboardText = True
        Me.txtMaxBackOrdered.TabIndex = 9
        Me.txtMaxBackOrdered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(415, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = "(UOI)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(207, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 112
        Me.Label14.Text = "(UOI)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(252, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 111
        Me.Label13.Text = "Re-order point :"
        '
        'txtReorderPoint
        '
        Me.txtReorderPoint.AllowNegativeNumbers = False
        Me.txtReorderPoint.AssociateLabel = Nothing
        Me.txtReorderPoint.AssociateLabelAutoSize = False
        Me.txtReorderPoint.AssociateLabelHighlightOnFocus = False
        Me.txtReorderPoint.AssociateLabelPadding = 0
        Me.txtReorderPoint.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtReorderPoint.AssociateLabelText = Nothing
        Me.txtReorderPoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReorderPoint.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReorderPoint.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReorderPoint.ChangeBackColorOnFocus = True
        Me.txtReorderPoint.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtReorderPoint.Editable = True
        Me.txtReorderPoint.EnforceLowerCase = False
        Me.txtReorderPoint.EnforceNormalCase = False
        Me.txtReorderPoint.EnforceUpperCase = False
        Me.txtReorderPoint.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReorderPoint.HasAssociateLabel = False
        Me.txtReorderPoint.Location = New System.Drawing.Point(338, 66)
        Me.txtReorderPoint.MaxLength = 9
        Me.txtReorderPoint.MoneyPrecision = 2
        Me.txtReorderPoint.Name = "txtReorderPoint"
        Me.txtReorderPoint.Size = New System.Drawing.Size(71, 21)
        Me.txtReorderPoint.StripTabsAndNewlinesFromClipboardText = False
        Me.txtReorderPoint.StripTabsFromClipboardText = True
        Me.txtReorderPoint.TabIndex = 8
        Me.txtReorderPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 109
        Me.Label12.Text = "Max on-hand :"
        '
        'txtMaxOnHand
        '
        Me.txtMaxOnHand.AllowNegativeNumbers = False
        Me.txtMaxOnHand.AssociateLabel = Nothing
        Me.txtMaxOnHand.AssociateLabelAutoSize = False
        Me.txtMaxOnHand.AssociateLabelHighlightOnFocus = False
        Me.txtMaxOnHand.AssociateLabelPadding = 0
        Me.txtMaxOnHand.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMaxOnHand.AssociateLabelText = Nothing
        Me.txtMaxOnHand.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxOnHand.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaxOnHand.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMaxOnHand.ChangeBackColorOnFocus = True
        Me.txtMaxOnHand.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtMaxOnHand.Editable = True
        Me.txtMaxOnHand.EnforceLowerCase = False
        Me.txtMaxOnHand.EnforceNormalCase = False
        Me.txtMaxOnHand.EnforceUpperCase = False
        Me.txtMaxOnHand.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxOnHand.HasAssociateLabel = False
        Me.txtMaxOnHand.Location = New System.Drawing.Point(130, 66)
        Me.txtMaxOnHand.MaxLength = 9
        Me.txtMaxOnHand.MoneyPrecision = 2
        Me.txtMaxOnHand.Name = "txtMaxOnHand"
        Me.txtMaxOnHand.Size = New System.Drawing.Size(71, 21)
        Me.txtMaxOnHand.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMaxOnHand.StripTabsFromClipboardText = True
        Me.txtMaxOnHand.TabIndex = 7
        Me.txtMaxOnHand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(566, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "to UOI :"
        '
        'txtToUOI
        '
        Me.txtToUOI.AllowNegativeNumbers = False
        Me.txtToUOI.AssociateLabel = Nothing
        Me.txtToUOI.AssociateLabelAutoSize = False
        Me.txtToUOI.AssociateLabelHighlightOnFocus = False
        Me.txtToUOI.AssociateLabelPadding = 0
        Me.txtToUOI.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtToUOI.AssociateLabelText = Nothing
        Me.txtToUOI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToUOI.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToUOI.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToUOI.ChangeBackColorOnFocus = True
        Me.txtToUOI.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtToUOI.Editable = True
        Me.txtToUOI.EnforceLowerCase = False
        Me.txtToUOI.EnforceNormalCase = False
        Me.txtToUOI.EnforceUpperCase = False
        Me.txtToUOI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToUOI.HasAssociateLabel = False
        Me.txtToUOI.Location = New System.Drawing.Point(616, 39)
        Me.txtToUOI.MaxLength = 6
        Me.txtToUOI.MoneyPrecision = 2
        Me.txtToUOI.Name = "txtToUOI"
        Me.txtToUOI.Size = New System.Drawing.Size(51, 21)
        Me.txtToUOI.StripTabsAndNewlinesFromClipboardText = False
        Me.txtToUOI.StripTabsFromClipboardText = True
        Me.txtToUOI.TabIndex = 6
        Me.txtToUOI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(441, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Ratio UOO :"
        '
        'txtRatioUOO
        '
        Me.txtRatioUOO.AllowNegativeNumbers = False
        Me.txtRatioUOO.AssociateLabel = Nothing
        Me.txtRatioUOO.AssociateLabelAutoSize = False
        Me.txtRatioUOO.AssociateLabelHighlightOnFocus = False
        Me.txtRatioUOO.AssociateLabelPadding = 0
        Me.txtRatioUOO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtRatioUOO.AssociateLabelText = Nothing
        Me.txtRatioUOO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRatioUOO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRatioUOO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRatioUOO.ChangeBackColorOnFocus = True
        Me.txtRatioUOO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtRatioUOO.Editable = True
        Me.txtRatioUOO.EnforceLowerCase = False
        Me.txtRatioUOO.EnforceNormalCase = False
        Me.txtRatioUOO.EnforceUpperCase = False
        Me.txtRatioUOO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatioUOO.HasAssociateLabel = False
        Me.txtRatioUOO.Location = New System.Drawing.Point(512, 39)
        Me.txtRatioUOO.MaxLength = 6
        Me.txtRatioUOO.MoneyPrecision = 2
        Me.txtRatioUOO.Name = "txtRatioUOO"
        Me.txtRatioUOO.Size = New System.Drawing.Size(51, 21)
        Me.txtRatioUOO.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRatioUOO.StripTabsFromClipboardText = True
        Me.txtRatioUOO.TabIndex = 5
        Me.txtRatioUOO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Unit/Issue desc :"
        '
        'txtUnitIssueDesc
        '
        Me.txtUnitIssueDesc.AllowNegativeNumbers = False
        Me.txtUnitIssueDesc.AssociateLabel = Nothing
        Me.txtUnitIssueDesc.AssociateLabelAutoSize = False
        Me.txtUnitIssueDesc.AssociateLabelHighlightOnFocus = False
        Me.txtUnitIssueDesc.AssociateLabelPadding = 0
        Me.txtUnitIssueDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtUnitIssueDesc.AssociateLabelText = Nothing
        Me.txtUnitIssueDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitIssueDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitIssueDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitIssueDesc.ChangeBackColorOnFocus = True
        Me.txtUnitIssueDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtUnitIssueDesc.Editable = True
        Me.txtUnitIssueDesc.EnforceLowerCase = False
        Me.txtUnitIssueDesc.EnforceNormalCase = False
        Me.txtUnitIssueDesc.EnforceUpperCase = False
        Me.txtUnitIssueDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitIssueDesc.HasAssociateLabel = False
        Me.txtUnitIssueDesc.Location = New System.Drawing.Point(338, 39)
        Me.txtUnitIssueDesc.MaxLength = 8
        Me.txtUnitIssueDesc.MoneyPrecision = 2
        Me.txtUnitIssueDesc.Name = "txtUnitIssueDesc"
        Me.txtUnitIssueDesc.Size = New System.Drawing.Size(62, 21)
        Me.txtUnitIssueDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.txtUnitIssueDesc.StripTabsFromClipboardText = True
        Me.txtUnitIssueDesc.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Unit/Order desc :"
        '
        'txtUnitOrderDesc
        '
        Me.txtUnitOrderDesc.AllowNegativeNumbers = False
        Me.txtUnitOrderDesc.AssociateLabel = Nothing
        Me.txtUnitOrderDesc.AssociateLabelAutoSize = False
        Me.txtUnitOrderDesc.AssociateLabelHighlightOnFocus = False
        Me.txtUnitOrderDesc.AssociateLabelPadding = 0
        Me.txtUnitOrderDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtUnitOrderDesc.AssociateLabelText = Nothing
        Me.txtUnitOrderDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitOrderDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitOrderDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitOrderDesc.ChangeBackColorOnFocus = True
        Me.txtUnitOrderDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtUnitOrderDesc.Editable = True
        Me.txtUnitOrderDesc.EnforceLowerCase = False
        Me.txtUnitOrderDesc.EnforceNormalCase = False
        Me.txtUnitOrderDesc.EnforceUpperCase = False
        Me.txtUnitOrderDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitOrderDesc.HasAssociateLabel = False
        Me.txtUnitOrderDesc.Location = New System.Drawing.Point(130, 39)
        Me.txtUnitOrderDesc.MaxLength = 8
        Me.txtUnitOrderDesc.MoneyPrecision = 2
        Me.txtUnitOrderDesc.Name = "txtUnitOrderDesc"
        Me.txtUnitOrderDesc.Size = New System.Drawing.Size(62, 21)
        Me.txtUnitOrderDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.txtUnitOrderDesc.StripTabsFromClipboardText = True
        Me.txtUnitOrderDesc.TabIndex = 3
        '
        'lblNoOfAddtlWHLoc
        '
        Me.lblNoOfAddtlWHLoc.AutoSize = True
        Me.lblNoOfAddtlWHLoc.Location = New System.Drawing.Point(492, 16)
        Me.lblNoOfAddtlWHLoc.Name = "lblNoOfAddtlWHLoc"
        Me.lblNoOfAddtlWHLoc.Size = New System.Drawing.Size(110, 13)
        Me.lblNoOfAddtlWHLoc.TabIndex = 99
        Me.lblNoOfAddtlWHLoc.Tag = "No of addtl locations : "
        Me.lblNoOfAddtlWHLoc.Text = "No of addtl locations :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 13)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Primary WH location :"
        '
        'lblPrimaryWHLoc_1
        '
        Me.lblPrimaryWHLoc_1.AutoSize = True
        Me.lblPrimaryWHLoc_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrimaryWHLoc_1.Location = New System.Drawing.Point(214, 14)
        Me.lblPrimaryWHLoc_1.Name = "lblPrimaryWHLoc_1"
        Me.lblPrimaryWHLoc_1.Size = New System.Drawing.Size(218, 16)
        Me.lblPrimaryWHLoc_1.TabIndex = 97
        Me.lblPrimaryWHLoc_1.Text = ".............................."
        '
        'txtPrimaryWHLoc_1
        '
        Me.txtPrimaryWHLoc_1.AllowNegativeNumbers = False
        Me.txtPrimaryWHLoc_1.AssociateLabel = Nothing
        Me.txtPrimaryWHLoc_1.AssociateLabelAutoSize = False
        Me.txtPrimaryWHLoc_1.AssociateLabelHighlightOnFocus = False
        Me.txtPrimaryWHLoc_1.AssociateLabelPadding = 0
        Me.txtPrimaryWHLoc_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPrimaryWHLoc_1.AssociateLabelText = Nothing
        Me.txtPrimaryWHLoc_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPrimaryWHLoc_1.ChangeBackColorOnFocus = True
        Me.txtPrimaryWHLoc_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtPrimaryWHLoc_1.Editable = True
        Me.txtPrimaryWHLoc_1.EnforceLowerCase = False
        Me.txtPrimaryWHLoc_1.EnforceNormalCase = False
        Me.txtPrimaryWHLoc_1.EnforceUpperCase = False
        Me.txtPrimaryWHLoc_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryWHLoc_1.HasAssociateLabel = False
        Me.txtPrimaryWHLoc_1.Location = New System.Drawing.Point(130, 12)
        Me.txtPrimaryWHLoc_1.MaxLength = 8
        Me.txtPrimaryWHLoc_1.MoneyPrecision = 2
        Me.txtPrimaryWHLoc_1.Name = "txtPrimaryWHLoc_1"
        Me.txtPrimaryWHLoc_1.Size = New System.Drawing.Size(62, 21)
        Me.txtPrimaryWHLoc_1.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPrimaryWHLoc_1.StripTabsFromClipboardText = True
        Me.txtPrimaryWHLoc_1.TabIndex = 2
        '
        'tpUsageInfo
        '
        Me.tpUsageInfo.BackColor = System.Drawing.Color.DarkGray
        Me.tpUsageInfo.Controls.Add(Me.Panel10)
        Me.tpUsageInfo.Controls.Add(Me.Panel9)
        Me.tpUsageInfo.Controls.Add(Me.Panel8)
        Me.tpUsageInfo.Controls.Add(Me.Panel7)
        Me.tpUsageInfo.Controls.Add(Me.Panel6)
        Me.tpUsageInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpUsageInfo.Name = "tpUsageInfo"
        Me.tpUsageInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUsageInfo.Size = New System.Drawing.Size(920, 457)
        Me.tpUsageInfo.TabIndex = 1
        Me.tpUsageInfo.Text = "Usage Info"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightGray
        Me.Panel10.Controls.Add(Me.Label35)
        Me.Panel10.Controls.Add(Me.lblTotalEnc)
        Me.Panel10.Controls.Add(Me.lblBackIssuesEnc)
        Me.Panel10.Controls.Add(Me.lblIssuesEnc)
        Me.Panel10.Controls.Add(Me.Label78)
        Me.Panel10.Controls.Add(Me.lblCredits)
        Me.Panel10.Controls.Add(Me.lblBackIssues)
        Me.Panel10.Controls.Add(Me.lblIssues)
        Me.Panel10.Controls.Add(Me.Label82)
        Me.Panel10.Controls.Add(Me.lblCancels)
        Me.Panel10.Location = New System.Drawing.Point(458, 8)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(453, 266)
        Me.Panel10.TabIndex = 9
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(19, 157)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(166, 13)
        Me.Label35.TabIndex = 139
        Me.Label35.Text = "BackIssues and IssueBacks"
        '
        'lblTotalEnc
        '
        Me.lblTotalEnc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalEnc.Location = New System.Drawing.Point(30, 238)
        Me.lblTotalEnc.Name = "lblTotalEnc"
        Me.lblTotalEnc.Size = New System.Drawing.Size(351, 15)
        Me.lblTotalEnc.TabIndex = 138
        Me.lblTotalEnc.Tag = "D"
        Me.lblTotalEnc.Text = "Total encumbered Issues/Issuebacks :"
        Me.lblTotalEnc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackIssuesEnc
        '
        Me.lblBackIssuesEnc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackIssuesEnc.Location = New System.Drawing.Point(30, 209)
        Me.lblBackIssuesEnc.Name = "lblBackIssuesEnc"
        Me.lblBackIssuesEnc.Size = New System.Drawing.Size(351, 15)
        Me.lblBackIssuesEnc.TabIndex = 137
        Me.lblBackIssuesEnc.Tag = "D"
        Me.lblBackIssuesEnc.Text = "             Encumbered Issuebacks :"
        Me.lblBackIssuesEnc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssuesEnc
        '
        Me.lblIssuesEnc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuesEnc.Location = New System.Drawing.Point(30, 108)
        Me.lblIssuesEnc.Name = "lblIssuesEnc"
        Me.lblIssuesEnc.Size = New System.Drawing.Size(351, 15)
        Me.lblIssuesEnc.TabIndex = 136
        Me.lblIssuesEnc.Tag = "D"
        Me.lblIssuesEnc.Text = "                            Issues :"
        Me.lblIssuesEnc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(19, 86)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(191, 13)
        Me.Label78.TabIndex = 135
        Me.Label78.Text = "Encumbered Issues and Cancels"
        '
        'lblCredits
        '
        Me.lblCredits.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredits.Location = New System.Drawing.Point(30, 59)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(351, 15)
        Me.lblCredits.TabIndex = 134
        Me.lblCredits.Tag = "D"
        Me.lblCredits.Text = "                           Credits :"
        Me.lblCredits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackIssues
        '
        Me.lblBackIssues.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackIssues.Location = New System.Drawing.Point(30, 179)
        Me.lblBackIssues.Name = "lblBackIssues"
        Me.lblBackIssues.Size = New System.Drawing.Size(351, 15)
        Me.lblBackIssues.TabIndex = 133
        Me.lblBackIssues.Tag = "D"
        Me.lblBackIssues.Text = "                Pending Backissues :"
        Me.lblBackIssues.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssues
        '
        Me.lblIssues.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssues.Location = New System.Drawing.Point(30, 31)
        Me.lblIssues.Name = "lblIssues"
        Me.lblIssues.Size = New System.Drawing.Size(351, 15)
        Me.lblIssues.TabIndex = 132
        Me.lblIssues.Tag = "D"
        Me.lblIssues.Text = "                            Issues :"
        Me.lblIssues.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(19, 13)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(111, 13)
        Me.Label82.TabIndex = 131
        Me.Label82.Text = "Issues and Credits"
        '
        'lblCancels
        '
        Me.lblCancels.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancels.Location = New System.Drawing.Point(30, 133)
        Me.lblCancels.Name = "lblCancels"
        Me.lblCancels.Size = New System.Drawing.Size(351, 15)
        Me.lblCancels.TabIndex = 126
        Me.lblCancels.Tag = "D"
        Me.lblCancels.Text = "                           Cancels :"
        Me.lblCancels.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.Controls.Add(Me.lblInitInventory)
        Me.Panel9.Controls.Add(Me.lblBegInventory)
        Me.Panel9.Controls.Add(Me.lblAdjustments)
        Me.Panel9.Controls.Add(Me.Label43)
        Me.Panel9.Controls.Add(Me.lblUOI)
        Me.Panel9.Controls.Add(Me.lblUOO)
        Me.Panel9.Controls.Add(Me.Label73)
        Me.Panel9.Controls.Add(Me.lblBackorders)
        Me.Panel9.Controls.Add(Me.lblOnOrder)
        Me.Panel9.Controls.Add(Me.lblOrders)
        Me.Panel9.Controls.Add(Me.Label67)
        Me.Panel9.Location = New System.Drawing.Point(6, 8)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(446, 266)
        Me.Panel9.TabIndex = 8
        '
        'lblInitInventory
        '
        Me.lblInitInventory.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInitInventory.Location = New System.Drawing.Point(38, 31)
        Me.lblInitInventory.Name = "lblInitInventory"
        Me.lblInitInventory.Size = New System.Drawing.Size(313, 15)
        Me.lblInitInventory.TabIndex = 134
        Me.lblInitInventory.Tag = "D"
        Me.lblInitInventory.Text = "Init Inventory :"
        Me.lblInitInventory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBegInventory
        '
        Me.lblBegInventory.AutoSize = True
        Me.lblBegInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBegInventory.Location = New System.Drawing.Point(12, 13)
        Me.lblBegInventory.Name = "lblBegInventory"
        Me.lblBegInventory.Size = New System.Drawing.Size(120, 13)
        Me.lblBegInventory.TabIndex = 133
        Me.lblBegInventory.Tag = ""
        Me.lblBegInventory.Text = "Beg Inventory (UOI)"
        Me.lblBegInventory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAdjustments
        '
        Me.lblAdjustments.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjustments.Location = New System.Drawing.Point(38, 238)
        Me.lblAdjustments.Name = "lblAdjustments"
        Me.lblAdjustments.Size = New System.Drawing.Size(313, 15)
        Me.lblAdjustments.TabIndex = 132
        Me.lblAdjustments.Tag = "D"
        Me.lblAdjustments.Text = "      Adjusted :"
        Me.lblAdjustments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(12, 220)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(75, 13)
        Me.Label43.TabIndex = 131
        Me.Label43.Text = "Adjustments"
        '
        'lblUOI
        '
        Me.lblUOI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOI.Location = New System.Drawing.Point(38, 196)
        Me.lblUOI.Name = "lblUOI"
        Me.lblUOI.Size = New System.Drawing.Size(313, 15)
        Me.lblUOI.TabIndex = 130
        Me.lblUOI.Tag = "D"
        Me.lblUOI.Text = "Units of issue :"
        Me.lblUOI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUOO
        '
        Me.lblUOO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOO.Location = New System.Drawing.Point(38, 166)
        Me.lblUOO.Name = "lblUOO"
        Me.lblUOO.Size = New System.Drawing.Size(313, 15)
        Me.lblUOO.TabIndex = 129
        Me.lblUOO.Tag = "D"
        Me.lblUOO.Text = "Units of order :"
        Me.lblUOO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(12, 144)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(57, 13)
        Me.Label73.TabIndex = 128
        Me.Label73.Text = "Receipts"
        '
        'lblBackorders
        '
        Me.lblBackorders.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackorders.Location = New System.Drawing.Point(38, 120)
        Me.lblBackorders.Name = "lblBackorders"
        Me.lblBackorders.Size = New System.Drawing.Size(313, 15)
        Me.lblBackorders.TabIndex = 127
        Me.lblBackorders.Tag = "D"
        Me.lblBackorders.Text = "    Backorders :"
        Me.lblBackorders.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOnOrder
        '
        Me.lblOnOrder.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnOrder.Location = New System.Drawing.Point(38, 98)
        Me.lblOnOrder.Name = "lblOnOrder"
        Me.lblOnOrder.Size = New System.Drawing.Size(313, 15)
        Me.lblOnOrder.TabIndex = 125
        Me.lblOnOrder.Tag = "D"
        Me.lblOnOrder.Text = "      On-order :"
        Me.lblOnOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrders
        '
        Me.lblOrders.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrders.Location = New System.Drawing.Point(38, 76)
        Me.lblOrders.Name = "lblOrders"
        Me.lblOrders.Size = New System.Drawing.Size(313, 15)
        Me.lblOrders.TabIndex = 124
        Me.lblOrders.Tag = "D"
        Me.lblOrders.Text = "        Orders :"
        Me.lblOrders.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(17, 61)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(44, 13)
        Me.Label67.TabIndex = 123
        Me.Label67.Text = "Orders"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGray
        Me.Panel8.Controls.Add(Me.lblSoH)
        Me.Panel8.Controls.Add(Me.lblSoS)
        Me.Panel8.Location = New System.Drawing.Point(458, 280)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(453, 46)
        Me.Panel8.TabIndex = 7
        '
        'lblSoH
        '
        Me.lblSoH.AutoSize = True
        Me.lblSoH.Location = New System.Drawing.Point(244, 16)
        Me.lblSoH.Name = "lblSoH"
        Me.lblSoH.Size = New System.Drawing.Size(85, 13)
        Me.lblSoH.TabIndex = 126
        Me.lblSoH.Tag = "D"
        Me.lblSoH.Text = "Stock on Hand :"
        '
        'lblSoS
        '
        Me.lblSoS.AutoSize = True
        Me.lblSoS.Location = New System.Drawing.Point(30, 16)
        Me.lblSoS.Name = "lblSoS"
        Me.lblSoS.Size = New System.Drawing.Size(81, 13)
        Me.lblSoS.TabIndex = 124
        Me.lblSoS.Tag = "D"
        Me.lblSoS.Text = "Stock on shelf :"
        Me.lblSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightGray
        Me.Panel7.Controls.Add(Me.lblCUP)
        Me.Panel7.Controls.Add(Me.lblCurrVal)
        Me.Panel7.Controls.Add(Me.lblAUP)
        Me.Panel7.Location = New System.Drawing.Point(6, 280)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(446, 46)
        Me.Panel7.TabIndex = 6
        '
        'lblCUP
        '
        Me.lblCUP.AutoSize = True
        Me.lblCUP.Location = New System.Drawing.Point(124, 16)
        Me.lblCUP.Name = "lblCUP"
        Me.lblCUP.Size = New System.Drawing.Size(35, 13)
        Me.lblCUP.TabIndex = 133
        Me.lblCUP.Tag = "D"
        Me.lblCUP.Text = "CUP :"
        '
        'lblCurrVal
        '
        Me.lblCurrVal.AutoSize = True
        Me.lblCurrVal.Location = New System.Drawing.Point(262, 16)
        Me.lblCurrVal.Name = "lblCurrVal"
        Me.lblCurrVal.Size = New System.Drawing.Size(61, 13)
        Me.lblCurrVal.TabIndex = 135
        Me.lblCurrVal.Tag = "D"
        Me.lblCurrVal.Text = "Curr value :"
        '
        'lblAUP
        '
        Me.lblAUP.AutoSize = True
        Me.lblAUP.Location = New System.Drawing.Point(12, 16)
        Me.lblAUP.Name = "lblAUP"
        Me.lblAUP.Size = New System.Drawing.Size(35, 13)
        Me.lblAUP.TabIndex = 131
        Me.lblAUP.Tag = "D"
        Me.lblAUP.Text = "AUP :"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightGray
        Me.Panel6.Controls.Add(Me.lblPriorFY_2_5)
        Me.Panel6.Controls.Add(Me.lblPriorFY_2_4)
        Me.Panel6.Controls.Add(Me.lblPriorFY_2_3)
        Me.Panel6.Controls.Add(Me.lblPriorFY_2_2)
        Me.Panel6.Controls.Add(Me.lblPriorFY_2_1)
        Me.Panel6.Controls.Add(Me.Label53)
        Me.Panel6.Controls.Add(Me.lblLastReceiptUP)
        Me.Panel6.Controls.Add(Me.lblVendorName_2)
        Me.Panel6.Controls.Add(Me.lblLastReceiptDt)
        Me.Panel6.Controls.Add(Me.lblLastVendor)
        Me.Panel6.Controls.Add(Me.lblLastPO)
        Me.Panel6.Controls.Add(Me.lblLastOrderUP)
        Me.Panel6.Controls.Add(Me.lblLastOrderDt)
        Me.Panel6.Location = New System.Drawing.Point(6, 332)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(905, 118)
        Me.Panel6.TabIndex = 5
        '
        'lblPriorFY_2_5
        '
        Me.lblPriorFY_2_5.AutoSize = True
        Me.lblPriorFY_2_5.Location = New System.Drawing.Point(627, 92)
        Me.lblPriorFY_2_5.Name = "lblPriorFY_2_5"
        Me.lblPriorFY_2_5.Size = New System.Drawing.Size(16, 13)
        Me.lblPriorFY_2_5.TabIndex = 157
        Me.lblPriorFY_2_5.Tag = "D"
        Me.lblPriorFY_2_5.Text = "5."
        Me.lblPriorFY_2_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPriorFY_2_4
        '
        Me.lblPriorFY_2_4.AutoSize = True
        Me.lblPriorFY_2_4.Location = New System.Drawing.Point(505, 92)
        Me.lblPriorFY_2_4.Name = "lblPriorFY_2_4"
        Me.lblPriorFY_2_4.Size = New System.Drawing.Size(16, 13)
        Me.lblPriorFY_2_4.TabIndex = 155
        Me.lblPriorFY_2_4.Tag = "D"
        Me.lblPriorFY_2_4.Text = "4."
        Me.lblPriorFY_2_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPriorFY_2_3
        '
        Me.lblPriorFY_2_3.AutoSize = True
        Me.lblPriorFY_2_3.Location = New System.Drawing.Point(383, 92)
        Me.lblPriorFY_2_3.Name = "lblPriorFY_2_3"
        Me.lblPriorFY_2_3.Size = New System.Drawing.Size(16, 13)
        Me.lblPriorFY_2_3.TabIndex = 153
        Me.lblPriorFY_2_3.Tag = "D"
        Me.lblPriorFY_2_3.Text = "3."
        Me.lblPriorFY_2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPriorFY_2_2
        '
        Me.lblPriorFY_2_2.AutoSize = True
        Me.lblPriorFY_2_2.Location = New System.Drawing.Point(262, 92)
        Me.lblPriorFY_2_2.Name = "lblPriorFY_2_2"
        Me.lblPriorFY_2_2.Size = New System.Drawing.Size(16, 13)
        Me.lblPriorFY_2_2.TabIndex = 151
        Me.lblPriorFY_2_2.Tag = "D"
        Me.lblPriorFY_2_2.Text = "2."
        Me.lblPriorFY_2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPriorFY_2_1
        '
        Me.lblPriorFY_2_1.AutoSize = True
        Me.lblPriorFY_2_1.Location = New System.Drawing.Point(141, 92)
        Me.lblPriorFY_2_1.Name = "lblPriorFY_2_1"
        Me.lblPriorFY_2_1.Size = New System.Drawing.Size(16, 13)
        Me.lblPriorFY_2_1.TabIndex = 149
        Me.lblPriorFY_2_1.Tag = "D"
        Me.lblPriorFY_2_1.Text = "1."
        Me.lblPriorFY_2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(33, 92)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(82, 13)
        Me.Label53.TabIndex = 148
        Me.Label53.Text = "Prior FY issues :"
        '
        'lblLastReceiptUP
        '
        Me.lblLastReceiptUP.AutoSize = True
        Me.lblLastReceiptUP.Location = New System.Drawing.Point(201, 52)
        Me.lblLastReceiptUP.Name = "lblLastReceiptUP"
        Me.lblLastReceiptUP.Size = New System.Drawing.Size(114, 13)
        Me.lblLastReceiptUP.TabIndex = 146
        Me.lblLastReceiptUP.Tag = "D"
        Me.lblLastReceiptUP.Text = "Last receipt unit price :"
        '
        'lblVendorName_2
        '
        Me.lblVendorName_2.AutoSize = True
        Me.lblVendorName_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendorName_2.Location = New System.Drawing.Point(671, 12)
        Me.lblVendorName_2.Name = "lblVendorName_2"
        Me.lblVendorName_2.Size = New System.Drawing.Size(218, 16)
        Me.lblVendorName_2.TabIndex = 142
        Me.lblVendorName_2.Text = ".............................."
        '
        'lblLastReceiptDt
        '
        Me.lblLastReceiptDt.AutoSize = True
        Me.lblLastReceiptDt.Location = New System.Drawing.Point(23, 52)
        Me.lblLastReceiptDt.Name = "lblLastReceiptDt"
        Me.lblLastReceiptDt.Size = New System.Drawing.Size(92, 13)
        Me.lblLastReceiptDt.TabIndex = 143
        Me.lblLastReceiptDt.Tag = "Last receipt date :"
        Me.lblLastReceiptDt.Text = "Last receipt date :"
        '
        'lblLastVendor
        '
        Me.lblLastVendor.AutoSize = True
        Me.lblLastVendor.Location = New System.Drawing.Point(555, 13)
        Me.lblLastVendor.Name = "lblLastVendor"
        Me.lblLastVendor.Size = New System.Drawing.Size(72, 13)
        Me.lblLastVendor.TabIndex = 141
        Me.lblLastVendor.Tag = "D"
        Me.lblLastVendor.Text = "Last vendor : "
        '
        'lblLastPO
        '
        Me.lblLastPO.AutoSize = True
        Me.lblLastPO.Location = New System.Drawing.Point(434, 13)
        Me.lblLastPO.Name = "lblLastPO"
        Me.lblLastPO.Size = New System.Drawing.Size(51, 13)
        Me.lblLastPO.TabIndex = 139
        Me.lblLastPO.Tag = "D"
        Me.lblLastPO.Text = "Last PO :"
        '
        'lblLastOrderUP
        '
        Me.lblLastOrderUP.AutoSize = True
        Me.lblLastOrderUP.Location = New System.Drawing.Point(209, 13)
        Me.lblLastOrderUP.Name = "lblLastOrderUP"
        Me.lblLastOrderUP.Size = New System.Drawing.Size(106, 13)
        Me.lblLastOrderUP.TabIndex = 137
        Me.lblLastOrderUP.Tag = "D"
        Me.lblLastOrderUP.Text = "Last order unit price :"
        '
        'lblLastOrderDt
        '
        Me.lblLastOrderDt.AutoSize = True
        Me.lblLastOrderDt.Location = New System.Drawing.Point(31, 13)
        Me.lblLastOrderDt.Name = "lblLastOrderDt"
        Me.lblLastOrderDt.Size = New System.Drawing.Size(84, 13)
        Me.lblLastOrderDt.TabIndex = 130
        Me.lblLastOrderDt.Tag = "Last order date :"
        Me.lblLastOrderDt.Text = "Last order date :"
        '
        'tpExpandedDesc
        '
        Me.tpExpandedDesc.BackColor = System.Drawing.Color.DarkGray
        Me.tpExpandedDesc.Controls.Add(Me.txtExpandedDesc)
        Me.tpExpandedDesc.Location = New System.Drawing.Point(4, 22)
        Me.tpExpandedDesc.Name = "tpExpandedDesc"
        Me.tpExpandedDesc.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExpandedDesc.Size = New System.Drawing.Size(920, 457)
        Me.tpExpandedDesc.TabIndex = 2
        Me.tpExpandedDesc.Text = "Expanded Desc"
        '
        'txtExpandedDesc
        '
        Me.txtExpandedDesc.AllowNegativeNumbers = False
        Me.txtExpandedDesc.AssociateLabel = Nothing
        Me.txtExpandedDesc.AssociateLabelAutoSize = False
        Me.txtExpandedDesc.AssociateLabelHighlightOnFocus = False
        Me.txtExpandedDesc.AssociateLabelPadding = 0
        Me.txtExpandedDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtExpandedDesc.AssociateLabelText = Nothing
        Me.txtExpandedDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExpandedDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExpandedDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExpandedDesc.ChangeBackColorOnFocus = True
        Me.txtExpandedDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtExpandedDesc.Editable = True
        Me.txtExpandedDesc.EnforceLowerCase = False
        Me.txtExpandedDesc.EnforceNormalCase = False
        Me.txtExpandedDesc.EnforceUpperCase = False
        Me.txtExpandedDesc.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpandedDesc.HasAssociateLabel = False
        Me.txtExpandedDesc.Location = New System.Drawing.Point(263, 26)
        Me.txtExpandedDesc.MaxLength = 2880
        Me.txtExpandedDesc.MoneyPrecision = 2
        Me.txtExpandedDesc.Multiline = True
        Me.txtExpandedDesc.Name = "txtExpandedDesc"
        Me.txtExpandedDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExpandedDesc.Size = New System.Drawing.Size(267, 407)
        Me.txtExpandedDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExpandedDesc.StripTabsFromClipboardText = True
        Me.txtExpandedDesc.TabIndex = 0
        '
        'tpAddtlWHLocations
        '
        Me.tpAddtlWHLocations.BackColor = System.Drawing.Color.LightGray
        Me.tpAddtlWHLocations.Controls.Add(Me.tlpAWL)
        Me.tpAddtlWHLocations.Controls.Add(Me.Label85)
        Me.tpAddtlWHLocations.Controls.Add(Me.Label83)
        Me.tpAddtlWHLocations.Controls.Add(Me.lblPrimaryWHLoc_2)
        Me.tpAddtlWHLocations.Controls.Add(Me.txtPrimaryWHLoc_2)
        Me.tpAddtlWHLocations.Location = New System.Drawing.Point(4, 22)
        Me.tpAddtlWHLocations.Name = "tpAddtlWHLocations"
        Me.tpAddtlWHLocations.Size = New System.Drawing.Size(920, 457)
        Me.tpAddtlWHLocations.TabIndex = 3
        Me.tpAddtlWHLocations.Text = "Addtl Locations"
        '
        'tlpAWL
        '
        Me.tlpAWL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tlpAWL.AutoScroll = True
        Me.tlpAWL.ColumnCount = 3
        Me.tlpAWL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpAWL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.14686!))
        Me.tlpAWL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 89.85313!))
        Me.tlpAWL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAWL.Controls.Add(Me.txtAWL_1, 1, 0)
        Me.tlpAWL.Controls.Add(Me.lblAWL_1, 2, 0)
        Me.tlpAWL.Controls.Add(Me.lblAWLNo_1, 0, 0)
        Me.tlpAWL.Location = New System.Drawing.Point(102, 76)
        Me.tlpAWL.Name = "tlpAWL"
        Me.tlpAWL.RowCount = 1
        Me.tlpAWL.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAWL.Size = New System.Drawing.Size(702, 351)
        Me.tlpAWL.TabIndex = 108
        '
        'txtAWL_1
        '
        Me.txtAWL_1.AllowNegativeNumbers = False
        Me.txtAWL_1.AssociateLabel = Nothing
        Me.txtAWL_1.AssociateLabelAutoSize = False
        Me.txtAWL_1.AssociateLabelHighlightOnFocus = False
        Me.txtAWL_1.AssociateLabelPadding = 0
        Me.txtAWL_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAWL_1.AssociateLabelText = Nothing
        Me.txtAWL_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAWL_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAWL_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAWL_1.ChangeBackColorOnFocus = True
        Me.txtAWL_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtAWL_1.Editable = True
        Me.txtAWL_1.EnforceLowerCase = False
        Me.txtAWL_1.EnforceNormalCase = False
        Me.txtAWL_1.EnforceUpperCase = False
        Me.txtAWL_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAWL_1.HasAssociateLabel = False
        Me.txtAWL_1.Location = New System.Drawing.Point(39, 3)
        Me.txtAWL_1.MaxLength = 8
        Me.txtAWL_1.MoneyPrecision = 2
        Me.txtAWL_1.Name = "txtAWL_1"
        Me.txtAWL_1.Size = New System.Drawing.Size(61, 21)
        Me.txtAWL_1.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAWL_1.StripTabsFromClipboardText = True
        Me.txtAWL_1.TabIndex = 104
        '
        'lblAWL_1
        '
        Me.lblAWL_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAWL_1.Location = New System.Drawing.Point(106, 0)
        Me.lblAWL_1.Name = "lblAWL_1"
        Me.lblAWL_1.Size = New System.Drawing.Size(327, 24)
        Me.lblAWL_1.TabIndex = 105
        Me.lblAWL_1.Text = ".............................."
        Me.lblAWL_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAWLNo_1
        '
        Me.lblAWLNo_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAWLNo_1.Location = New System.Drawing.Point(3, 0)
        Me.lblAWLNo_1.Name = "lblAWLNo_1"
        Me.lblAWLNo_1.Size = New System.Drawing.Size(30, 24)
        Me.lblAWLNo_1.TabIndex = 106
        Me.lblAWLNo_1.Text = "01."
        Me.lblAWLNo_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(25, 48)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(190, 13)
        Me.Label85.TabIndex = 102
        Me.Label85.Text = "Additional Warehouse Locations"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(25, 14)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 13)
        Me.Label83.TabIndex = 101
        Me.Label83.Text = "Primary WH location :"
        '
        'lblPrimaryWHLoc_2
        '
        Me.lblPrimaryWHLoc_2.AutoSize = True
        Me.lblPrimaryWHLoc_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrimaryWHLoc_2.Location = New System.Drawing.Point(224, 14)
        Me.lblPrimaryWHLoc_2.Name = "lblPrimaryWHLoc_2"
        Me.lblPrimaryWHLoc_2.Size = New System.Drawing.Size(218, 16)
        Me.lblPrimaryWHLoc_2.TabIndex = 100
        Me.lblPrimaryWHLoc_2.Text = ".............................."
        '
        'txtPrimaryWHLoc_2
        '
        Me.txtPrimaryWHLoc_2.AllowNegativeNumbers = False
        Me.txtPrimaryWHLoc_2.AssociateLabel = Nothing
        Me.txtPrimaryWHLoc_2.AssociateLabelAutoSize = False
        Me.txtPrimaryWHLoc_2.AssociateLabelHighlightOnFocus = False
        Me.txtPrimaryWHLoc_2.AssociateLabelPadding = 0
        Me.txtPrimaryWHLoc_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPrimaryWHLoc_2.AssociateLabelText = Nothing
        Me.txtPrimaryWHLoc_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPrimaryWHLoc_2.ChangeBackColorOnFocus = True
        Me.txtPrimaryWHLoc_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtPrimaryWHLoc_2.Editable = True
        Me.txtPrimaryWHLoc_2.EnforceLowerCase = False
        Me.txtPrimaryWHLoc_2.EnforceNormalCase = False
        Me.txtPrimaryWHLoc_2.EnforceUpperCase = False
        Me.txtPrimaryWHLoc_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryWHLoc_2.HasAssociateLabel = False
        Me.txtPrimaryWHLoc_2.Location = New System.Drawing.Point(140, 10)
        Me.txtPrimaryWHLoc_2.MaxLength = 8
        Me.txtPrimaryWHLoc_2.MoneyPrecision = 2
        Me.txtPrimaryWHLoc_2.Name = "txtPrimaryWHLoc_2"
        Me.txtPrimaryWHLoc_2.Size = New System.Drawing.Size(62, 21)
        Me.txtPrimaryWHLoc_2.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPrimaryWHLoc_2.StripTabsFromClipboardText = True
        Me.txtPrimaryWHLoc_2.TabIndex = 0
        '
        'lblOpenFY
        '
        Me.lblOpenFY.AutoSize = True
        Me.lblOpenFY.Location = New System.Drawing.Point(843, 18)
        Me.lblOpenFY.Name = "lblOpenFY"
        Me.lblOpenFY.Size = New System.Drawing.Size(55, 13)
        Me.lblOpenFY.TabIndex = 55
        Me.lblOpenFY.Tag = "Open FY : "
        Me.lblOpenFY.Text = "Open FY :"
        '
        'lblStockClassName
        '
        Me.lblStockClassName.AutoSize = True
        Me.lblStockClassName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStockClassName.Location = New System.Drawing.Point(612, 17)
        Me.lblStockClassName.Name = "lblStockClassName"
        Me.lblStockClassName.Size = New System.Drawing.Size(218, 16)
        Me.lblStockClassName.TabIndex = 54
        Me.lblStockClassName.Text = ".............................."
        '
        'txtSCNo
        '
        Me.txtSCNo.AllowNegativeNumbers = False
        Me.txtSCNo.AssociateLabel = Nothing
        Me.txtSCNo.AssociateLabelAutoSize = False
        Me.txtSCNo.AssociateLabelHighlightOnFocus = False
        Me.txtSCNo.AssociateLabelPadding = 0
        Me.txtSCNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSCNo.AssociateLabelText = Nothing
        Me.txtSCNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSCNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSCNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSCNo.ChangeBackColorOnFocus = True
        Me.txtSCNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtSCNo.Editable = True
        Me.txtSCNo.EnforceLowerCase = False
        Me.txtSCNo.EnforceNormalCase = False
        Me.txtSCNo.EnforceUpperCase = False
        Me.txtSCNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCNo.HasAssociateLabel = False
        Me.txtSCNo.Location = New System.Drawing.Point(585, 13)
        Me.txtSCNo.MaxLength = 2
        Me.txtSCNo.MoneyPrecision = 2
        Me.txtSCNo.Name = "txtSCNo"
        Me.txtSCNo.Size = New System.Drawing.Size(21, 21)
        Me.txtSCNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSCNo.StripTabsFromClipboardText = True
        Me.txtSCNo.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(494, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Stock Class No :"
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(241, 17)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(218, 16)
        Me.lblWHName.TabIndex = 50
        Me.lblWHName.Text = ".............................."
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
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(83, 13)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "FY :"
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
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.LettersDigitsSpecialChars
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(214, 13)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWH.StripTabsFromClipboardText = True
        Me.txtWH.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Warehouse No :"
        '
        'chkInclude
        '
        Me.chkInclude.AutoSize = True
        Me.chkInclude.Editable = True
        Me.chkInclude.Location = New System.Drawing.Point(789, 46)
        Me.chkInclude.Name = "chkInclude"
        Me.chkInclude.Size = New System.Drawing.Size(161, 17)
        Me.chkInclude.TabIndex = 6
        Me.chkInclude.Text = "Include stock item in catalog"
        Me.chkInclude.UseVisualStyleBackColor = True
        '
        'txtShortDesc
        '
        Me.txtShortDesc.AllowNegativeNumbers = False
        Me.txtShortDesc.AssociateLabel = Nothing
        Me.txtShortDesc.AssociateLabelAutoSize = False
        Me.txtShortDesc.AssociateLabelHighlightOnFocus = False
        Me.txtShortDesc.AssociateLabelPadding = 0
        Me.txtShortDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtShortDesc.AssociateLabelText = Nothing
        Me.txtShortDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtShortDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtShortDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtShortDesc.ChangeBackColorOnFocus = True
        Me.txtShortDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Letters
        Me.txtShortDesc.Editable = True
        Me.txtShortDesc.EnforceLowerCase = False
        Me.txtShortDesc.EnforceNormalCase = False
        Me.txtShortDesc.EnforceUpperCase = False
        Me.txtShortDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortDesc.HasAssociateLabel = False
        Me.txtShortDesc.Location = New System.Drawing.Point(586, 44)
        Me.txtShortDesc.MaxLength = 24
        Me.txtShortDesc.MoneyPrecision = 2
        Me.txtShortDesc.Name = "txtShortDesc"
        Me.txtShortDesc.Size = New System.Drawing.Size(175, 21)
        Me.txtShortDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.txtShortDesc.StripTabsFromClipboardText = True
        Me.txtShortDesc.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(514, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Short Desc :"
        '
        'ttAddWHSC
        '
        Me.ttAddWHSC.BackColor = System.Drawing.Color.Pink
        Me.ttAddWHSC.IsBalloon = True
        '
        'ttAddSCSC
        '
        Me.ttAddSCSC.BackColor = System.Drawing.Color.Pink
        Me.ttAddSCSC.IsBalloon = True
        '
        'frmStockItemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 716)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmStockItemInfo"
        Me.Text = "Stock Item Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tpStockDefinition.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpUsageInfo.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tpExpandedDesc.ResumeLayout(False)
        Me.tpExpandedDesc.PerformLayout()
        Me.tpAddtlWHLocations.ResumeLayout(False)
        Me.tpAddtlWHLocations.PerformLayout()
        Me.tlpAWL.ResumeLayout(False)
        Me.tlpAWL.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
