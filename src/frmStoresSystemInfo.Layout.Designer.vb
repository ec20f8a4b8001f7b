Partial Class frmStoresSystemInfo
    Inherits frmMasterfileMaintenanceFormBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnSIRFLU = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnSISCLU = New System.Windows.Forms.Button()
        Me.lblAcctClassHeader_2 = New System.Windows.Forms.Label()
        Me.btnWHASLU = New System.Windows.Forms.Button()
        Me.acctSIRF = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.acctWHAS = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSCRFLU = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.acctSISC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.acctSCRF = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnWHRFLU = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.acctWHRF = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.txtNsiGLOffset = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSCSCLU = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnWHRVLU = New System.Windows.Forms.Button()
        Me.txtRctGLOffset = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.acctWHRV = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.acctSCSC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAdjGLOffset = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbGLMode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbBudgetAcctCtrl = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkStoresIntegratedWithGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblAcctClassHeader_1 = New System.Windows.Forms.Label()
        Me.btnWHSCLU = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.acctWHSC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.pnlIssueApproval = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSurcharge = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtDefaultPurchaseTax = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbDollarPct = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtRestockingFee = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSurchargePct = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMonth_12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMonth_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbDateControl = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDaysAllowed = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkEditWarehouseLocations = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkEditStockClassification = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkLevel_3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkLevel_1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkLevel_2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbRestricted = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.bwAcctWHSC = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctWHRF = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctSCSC = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctSCRF = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctSISC = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctSIRF = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctWHRV = New System.ComponentModel.BackgroundWorker()
        Me.bwAcctWHAS = New System.ComponentModel.BackgroundWorker()
        Me.pnlSearchParms.SuspendLayout()
        Me.TeltanorPanel2.SuspendLayout()
        Me.pnlIssueApproval.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.TeltanorPanel2)
        Me.pnlSearchParms.Controls.Add(Me.pnlIssueApproval)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 83)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(1014, 630)
        Me.pnlSearchParms.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(399, 17)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(47, 13)
        Me.lblWHName.TabIndex = 50
        Me.lblWHName.Text = ".........."
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.LightGray
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.Label42)
        Me.TeltanorPanel2.Controls.Add(Me.btnSIRFLU)
        Me.TeltanorPanel2.Controls.Add(Me.Label33)
        Me.TeltanorPanel2.Controls.Add(Me.btnSISCLU)
        Me.TeltanorPanel2.Controls.Add(Me.lblAcctClassHeader_2)
        Me.TeltanorPanel2.Controls.Add(Me.btnWHASLU)
        Me.TeltanorPanel2.Controls.Add(Me.acctSIRF)
        Me.TeltanorPanel2.Controls.Add(Me.acctWHAS)
        Me.TeltanorPanel2.Controls.Add(Me.Label8)
        Me.TeltanorPanel2.Controls.Add(Me.btnSCRFLU)
        Me.TeltanorPanel2.Controls.Add(Me.Label41)
        Me.TeltanorPanel2.Controls.Add(Me.acctSISC)
        Me.TeltanorPanel2.Controls.Add(Me.acctSCRF)
        Me.TeltanorPanel2.Controls.Add(Me.Label30)
        Me.TeltanorPanel2.Controls.Add(Me.Label32)
        Me.TeltanorPanel2.Controls.Add(Me.btnWHRFLU)
        Me.TeltanorPanel2.Controls.Add(Me.Label38)
        Me.TeltanorPanel2.Controls.Add(Me.acctWHRF)
        Me.TeltanorPanel2.Controls.Add(Me.txtNsiGLOffset)
        Me.TeltanorPanel2.Controls.Add(Me.Label9)
        Me.TeltanorPanel2.Controls.Add(Me.btnSCSCLU)
        Me.TeltanorPanel2.Controls.Add(Me.Label37)
        Me.TeltanorPanel2.Controls.Add(Me.btnWHRVLU)
        Me.TeltanorPanel2.Controls.Add(Me.txtRctGLOffset)
        Me.TeltanorPanel2.Controls.Add(Me.acctWHRV)
        Me.TeltanorPanel2.Controls.Add(Me.acctSCSC)
        Me.TeltanorPanel2.Controls.Add(Me.Label36)
        Me.TeltanorPanel2.Controls.Add(Me.Label31)
        Me.TeltanorPanel2.Controls.Add(Me.Label11)
        Me.TeltanorPanel2.Controls.Add(Me.txtAdjGLOffset)
        Me.TeltanorPanel2.Controls.Add(Me.cmbGLMode)
        Me.TeltanorPanel2.Controls.Add(Me.Label35)
        Me.TeltanorPanel2.Controls.Add(Me.cmbBudgetAcctCtrl)
        Me.TeltanorPanel2.Controls.Add(Me.Label34)
        Me.TeltanorPanel2.Controls.Add(Me.chkStoresIntegratedWithGL)
        Me.TeltanorPanel2.Controls.Add(Me.lblAcctClassHeader_1)
        Me.TeltanorPanel2.Controls.Add(Me.btnWHSCLU)
        Me.TeltanorPanel2.Controls.Add(Me.Label7)
        Me.TeltanorPanel2.Controls.Add(Me.acctWHSC)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(27, 302)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(974, 281)
        Me.TeltanorPanel2.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 218)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 13)
        Me.Label42.TabIndex = 127
        Me.Label42.Text = "GL Offset objects :"
        '
        'btnSIRFLU
        '
        Me.btnSIRFLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSIRFLU.ForeColor = System.Drawing.Color.Blue
        Me.btnSIRFLU.Location = New System.Drawing.Point(618, 186)
        Me.btnSIRFLU.Name = "btnSIRFLU"
        Me.btnSIRFLU.Size = New System.Drawing.Size(28, 20)
        Me.btnSIRFLU.TabIndex = 17
        Me.btnSIRFLU.Text = "L"
        Me.btnSIRFLU.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(479, 190)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(133, 13)
        Me.Label33.TabIndex = 124
        Me.Label33.Text = "Stock item restocking fee :"
        '
        'btnSISCLU
        '
        Me.btnSISCLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSISCLU.ForeColor = System.Drawing.Color.Blue
        Me.btnSISCLU.Location = New System.Drawing.Point(618, 159)
        Me.btnSISCLU.Name = "btnSISCLU"
        Me.btnSISCLU.Size = New System.Drawing.Size(28, 20)
        Me.btnSISCLU.TabIndex = 15
        Me.btnSISCLU.Text = "L"
        Me.btnSISCLU.UseVisualStyleBackColor = True
        '
        'lblAcctClassHeader_2
        '
        Me.lblAcctClassHeader_2.AutoSize = True
        Me.lblAcctClassHeader_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader_2.Location = New System.Drawing.Point(656, 87)
        Me.lblAcctClassHeader_2.Name = "lblAcctClassHeader_2"
        Me.lblAcctClassHeader_2.Size = New System.Drawing.Size(259, 14)
        Me.lblAcctClassHeader_2.TabIndex = 125
        Me.lblAcctClassHeader_2.Text = "------------------------------------"
        '
        'btnWHASLU
        '
        Me.btnWHASLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHASLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHASLU.Location = New System.Drawing.Point(113, 105)
        Me.btnWHASLU.Name = "btnWHASLU"
        Me.btnWHASLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHASLU.TabIndex = 3
        Me.btnWHASLU.Text = "L"
        Me.btnWHASLU.UseVisualStyleBackColor = True
        '
        'acctSIRF
        '
        Me.acctSIRF.AcctTitle = "Set Fields"
        Me.acctSIRF.AllowDropList = False
        Me.acctSIRF.AllowLookUp = False
        Me.acctSIRF.AllowPseudo = True
        Me.acctSIRF.AllowQuestionMark = True
        Me.acctSIRF.AllowQuestionMarksHistory = False
        Me.acctSIRF.AssociateLabelAutoSize = False
        Me.acctSIRF.AssociateLabelHighlightOnFocus = True
        Me.acctSIRF.AssociateLabelPadding = 5
        Me.acctSIRF.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctSIRF.AssociateLabelText = "Set Fields"
        Me.acctSIRF.BackColor = System.Drawing.Color.White
        Me.acctSIRF.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctSIRF.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctSIRF.ChangeBackColorOnFocus = True
        Me.acctSIRF.ClipText = ""
        Me.acctSIRF.DataName = "Account"
        Me.acctSIRF.Editable = True
        Me.acctSIRF.FldCount = 0
        Me.acctSIRF.FldPresetAllFields = ""
        Me.acctSIRF.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctSIRF.FormattedText = ""
        Me.acctSIRF.FormattingEnabled = True
        Me.acctSIRF.GrowOnGotFocus = False
        Me.acctSIRF.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctSIRF.HasAssociateLabel = False
        Me.acctSIRF.IsMasterFile = False
        Me.acctSIRF.Location = New System.Drawing.Point(652, 185)
        Me.acctSIRF.Name = "acctSIRF"
        Me.acctSIRF.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctSIRF.PseudoMode = False
        Me.acctSIRF.SelLength = 0
        Me.acctSIRF.SelStart = 0
        Me.acctSIRF.Size = New System.Drawing.Size(263, 22)
        Me.acctSIRF.TabIndex = 18
        '
        'acctWHAS
        '
        Me.acctWHAS.AcctTitle = "Set Fields"
        Me.acctWHAS.AllowDropList = False
        Me.acctWHAS.AllowLookUp = False
        Me.acctWHAS.AllowPseudo = True
        Me.acctWHAS.AllowQuestionMark = True
        Me.acctWHAS.AllowQuestionMarksHistory = False
        Me.acctWHAS.AssociateLabelAutoSize = False
        Me.acctWHAS.AssociateLabelHighlightOnFocus = True
        Me.acctWHAS.AssociateLabelPadding = 5
        Me.acctWHAS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctWHAS.AssociateLabelText = "Set Fields"
        Me.acctWHAS.BackColor = System.Drawing.Color.White
        Me.acctWHAS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHAS.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHAS.ChangeBackColorOnFocus = True
        Me.acctWHAS.ClipText = ""
        Me.acctWHAS.DataName = "Account"
        Me.acctWHAS.Editable = True
        Me.acctWHAS.FldCount = 0
        Me.acctWHAS.FldPresetAllFields = ""
        Me.acctWHAS.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHAS.FormattedText = ""
        Me.acctWHAS.FormattingEnabled = True
        Me.acctWHAS.GrowOnGotFocus = False
        Me.acctWHAS.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHAS.HasAssociateLabel = False
        Me.acctWHAS.IsMasterFile = False
        Me.acctWHAS.Location = New System.Drawing.Point(147, 104)
        Me.acctWHAS.Name = "acctWHAS"
        Me.acctWHAS.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHAS.PseudoMode = False
        Me.acctWHAS.SelLength = 0
        Me.acctWHAS.SelStart = 0
        Me.acctWHAS.Size = New System.Drawing.Size(263, 22)
        Me.acctWHAS.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(499, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 119
        Me.Label8.Text = "Stock item surcharge :"
        '
        'btnSCRFLU
        '
        Me.btnSCRFLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSCRFLU.ForeColor = System.Drawing.Color.Blue
        Me.btnSCRFLU.Location = New System.Drawing.Point(618, 132)
        Me.btnSCRFLU.Name = "btnSCRFLU"
        Me.btnSCRFLU.Size = New System.Drawing.Size(28, 20)
        Me.btnSCRFLU.TabIndex = 13
        Me.btnSCRFLU.Text = "L"
        Me.btnSCRFLU.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(47, 109)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(60, 13)
        Me.Label41.TabIndex = 110
        Me.Label41.Text = "WH asset :"
        '
        'acctSISC
        '
        Me.acctSISC.AcctTitle = "Set Fields"
        Me.acctSISC.AllowDropList = False
        Me.acctSISC.AllowLookUp = False
        Me.acctSISC.AllowPseudo = True
        Me.acctSISC.AllowQuestionMark = True
        Me.acctSISC.AllowQuestionMarksHistory = False
        Me.acctSISC.AssociateLabelAutoSize = False
        Me.acctSISC.AssociateLabelHighlightOnFocus = True
        Me.acctSISC.AssociateLabelPadding = 5
        Me.acctSISC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctSISC.AssociateLabelText = "Set Fields"
        Me.acctSISC.BackColor = System.Drawing.Color.White
        Me.acctSISC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctSISC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctSISC.ChangeBackColorOnFocus = True
        Me.acctSISC.ClipText = ""
        Me.acctSISC.DataName = "Account"
        Me.acctSISC.Editable = True
        Me.acctSISC.FldCount = 0
        Me.acctSISC.FldPresetAllFields = ""
        Me.acctSISC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctSISC.FormattedText = ""
        Me.acctSISC.FormattingEnabled = True
        Me.acctSISC.GrowOnGotFocus = False
        Me.acctSISC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctSISC.HasAssociateLabel = False
        Me.acctSISC.IsMasterFile = False
        Me.acctSISC.Location = New System.Drawing.Point(652, 158)
        Me.acctSISC.Name = "acctSISC"
        Me.acctSISC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctSISC.PseudoMode = False
        Me.acctSISC.SelLength = 0
        Me.acctSISC.SelStart = 0
        Me.acctSISC.Size = New System.Drawing.Size(263, 22)
        Me.acctSISC.TabIndex = 16
        '
        'acctSCRF
        '
        Me.acctSCRF.AcctTitle = "Set Fields"
        Me.acctSCRF.AllowDropList = False
        Me.acctSCRF.AllowLookUp = False
        Me.acctSCRF.AllowPseudo = True
        Me.acctSCRF.AllowQuestionMark = True
        Me.acctSCRF.AllowQuestionMarksHistory = False
        Me.acctSCRF.AssociateLabelAutoSize = False
        Me.acctSCRF.AssociateLabelHighlightOnFocus = True
        Me.acctSCRF.AssociateLabelPadding = 5
        Me.acctSCRF.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctSCRF.AssociateLabelText = "Set Fields"
        Me.acctSCRF.BackColor = System.Drawing.Color.White
        Me.acctSCRF.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctSCRF.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctSCRF.ChangeBackColorOnFocus = True
        Me.acctSCRF.ClipText = ""
        Me.acctSCRF.DataName = "Account"
        Me.acctSCRF.Editable = True
        Me.acctSCRF.FldCount = 0
        Me.acctSCRF.FldPresetAllFields = ""
        Me.acctSCRF.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctSCRF.FormattedText = ""
        Me.acctSCRF.FormattingEnabled = True
        Me.acctSCRF.GrowOnGotFocus = False
        Me.acctSCRF.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctSCRF.HasAssociateLabel = False
        Me.acctSCRF.IsMasterFile = False
        Me.acctSCRF.Location = New System.Drawing.Point(652, 131)
        Me.acctSCRF.Name = "acctSCRF"
        Me.acctSCRF.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctSCRF.PseudoMode = False
        Me.acctSCRF.SelLength = 0
        Me.acctSCRF.SelStart = 0
        Me.acctSCRF.Size = New System.Drawing.Size(263, 22)
        Me.acctSCRF.TabIndex = 14
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(23, 190)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 13)
        Me.Label30.TabIndex = 109
        Me.Label30.Text = "WH restocking :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label32.Location = New System.Drawing.Point(10, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(102, 13)
        Me.Label32.TabIndex = 106
        Me.Label32.Text = "Financial Control"
        '
        'btnWHRFLU
        '
        Me.btnWHRFLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHRFLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHRFLU.Location = New System.Drawing.Point(113, 186)
        Me.btnWHRFLU.Name = "btnWHRFLU"
        Me.btnWHRFLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHRFLU.TabIndex = 9
        Me.btnWHRFLU.Text = "L"
        Me.btnWHRFLU.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(413, 218)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(91, 13)
        Me.Label38.TabIndex = 105
        Me.Label38.Text = "New stock items :"
        '
        'acctWHRF
        '
        Me.acctWHRF.AcctTitle = "Set Fields"
        Me.acctWHRF.AllowDropList = False
        Me.acctWHRF.AllowLookUp = False
        Me.acctWHRF.AllowPseudo = True
        Me.acctWHRF.AllowQuestionMark = True
        Me.acctWHRF.AllowQuestionMarksHistory = False
        Me.acctWHRF.AssociateLabelAutoSize = False
        Me.acctWHRF.AssociateLabelHighlightOnFocus = True
        Me.acctWHRF.AssociateLabelPadding = 5
        Me.acctWHRF.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctWHRF.AssociateLabelText = "Set Fields"
        Me.acctWHRF.BackColor = System.Drawing.Color.White
        Me.acctWHRF.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHRF.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHRF.ChangeBackColorOnFocus = True
        Me.acctWHRF.ClipText = ""
        Me.acctWHRF.DataName = "Account"
        Me.acctWHRF.Editable = True
        Me.acctWHRF.FldCount = 0
        Me.acctWHRF.FldPresetAllFields = ""
        Me.acctWHRF.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHRF.FormattedText = ""
        Me.acctWHRF.FormattingEnabled = True
        Me.acctWHRF.GrowOnGotFocus = False
        Me.acctWHRF.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHRF.HasAssociateLabel = False
        Me.acctWHRF.IsMasterFile = False
        Me.acctWHRF.Location = New System.Drawing.Point(147, 185)
        Me.acctWHRF.Name = "acctWHRF"
        Me.acctWHRF.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHRF.PseudoMode = False
        Me.acctWHRF.SelLength = 0
        Me.acctWHRF.SelStart = 0
        Me.acctWHRF.Size = New System.Drawing.Size(263, 22)
        Me.acctWHRF.TabIndex = 10
        '
        'txtNsiGLOffset
        '
        Me.txtNsiGLOffset.AllowNegativeNumbers = False
        Me.txtNsiGLOffset.AssociateLabel = Nothing
        Me.txtNsiGLOffset.AssociateLabelAutoSize = False
        Me.txtNsiGLOffset.AssociateLabelHighlightOnFocus = False
        Me.txtNsiGLOffset.AssociateLabelPadding = 0
        Me.txtNsiGLOffset.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtNsiGLOffset.AssociateLabelText = Nothing
        Me.txtNsiGLOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNsiGLOffset.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNsiGLOffset.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNsiGLOffset.ChangeBackColorOnFocus = True
        Me.txtNsiGLOffset.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtNsiGLOffset.Editable = True
        Me.txtNsiGLOffset.EnforceLowerCase = False
        Me.txtNsiGLOffset.EnforceNormalCase = False
        Me.txtNsiGLOffset.EnforceUpperCase = False
        Me.txtNsiGLOffset.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNsiGLOffset.HasAssociateLabel = False
        Me.txtNsiGLOffset.Location = New System.Drawing.Point(510, 214)
        Me.txtNsiGLOffset.MaxLength = 8
        Me.txtNsiGLOffset.MoneyPrecision = 4
        Me.txtNsiGLOffset.Name = "txtNsiGLOffset"
        Me.txtNsiGLOffset.Size = New System.Drawing.Size(65, 21)
        Me.txtNsiGLOffset.TabIndex = 21
        Me.txtNsiGLOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(474, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 13)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = "Stock class restocking fee :"
        '
        'btnSCSCLU
        '
        Me.btnSCSCLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSCSCLU.ForeColor = System.Drawing.Color.Blue
        Me.btnSCSCLU.Location = New System.Drawing.Point(618, 105)
        Me.btnSCSCLU.Name = "btnSCSCLU"
        Me.btnSCSCLU.Size = New System.Drawing.Size(28, 20)
        Me.btnSCSCLU.TabIndex = 11
        Me.btnSCSCLU.Text = "L"
        Me.btnSCSCLU.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(273, 218)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 103
        Me.Label37.Text = "Receipts :"
        '
        'btnWHRVLU
        '
        Me.btnWHRVLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHRVLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHRVLU.Location = New System.Drawing.Point(113, 159)
        Me.btnWHRVLU.Name = "btnWHRVLU"
        Me.btnWHRVLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHRVLU.TabIndex = 7
        Me.btnWHRVLU.Text = "L"
        Me.btnWHRVLU.UseVisualStyleBackColor = True
        '
        'txtRctGLOffset
        '
        Me.txtRctGLOffset.AllowNegativeNumbers = False
        Me.txtRctGLOffset.AssociateLabel = Nothing
        Me.txtRctGLOffset.AssociateLabelAutoSize = False
        Me.txtRctGLOffset.AssociateLabelHighlightOnFocus = False
        Me.txtRctGLOffset.AssociateLabelPadding = 0
        Me.txtRctGLOffset.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtRctGLOffset.AssociateLabelText = Nothing
        Me.txtRctGLOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRctGLOffset.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRctGLOffset.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRctGLOffset.ChangeBackColorOnFocus = True
        Me.txtRctGLOffset.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtRctGLOffset.Editable = True
        Me.txtRctGLOffset.EnforceLowerCase = False
        Me.txtRctGLOffset.EnforceNormalCase = False
        Me.txtRctGLOffset.EnforceUpperCase = False
        Me.txtRctGLOffset.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRctGLOffset.HasAssociateLabel = False
        Me.txtRctGLOffset.Location = New System.Drawing.Point(334, 214)
        Me.txtRctGLOffset.MaxLength = 8
        Me.txtRctGLOffset.MoneyPrecision = 4
        Me.txtRctGLOffset.Name = "txtRctGLOffset"
        Me.txtRctGLOffset.Size = New System.Drawing.Size(65, 21)
        Me.txtRctGLOffset.TabIndex = 20
        Me.txtRctGLOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'acctWHRV
        '
        Me.acctWHRV.AcctTitle = "Set Fields"
        Me.acctWHRV.AllowDropList = False
        Me.acctWHRV.AllowLookUp = False
        Me.acctWHRV.AllowPseudo = True
        Me.acctWHRV.AllowQuestionMark = True
        Me.acctWHRV.AllowQuestionMarksHistory = False
        Me.acctWHRV.AssociateLabelAutoSize = False
        Me.acctWHRV.AssociateLabelHighlightOnFocus = True
        Me.acctWHRV.AssociateLabelPadding = 5
        Me.acctWHRV.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctWHRV.AssociateLabelText = "Set Fields"
        Me.acctWHRV.BackColor = System.Drawing.Color.White
        Me.acctWHRV.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHRV.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHRV.ChangeBackColorOnFocus = True
        Me.acctWHRV.ClipText = ""
        Me.acctWHRV.DataName = "Account"
        Me.acctWHRV.Editable = True
        Me.acctWHRV.FldCount = 0
        Me.acctWHRV.FldPresetAllFields = ""
        Me.acctWHRV.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHRV.FormattedText = ""
        Me.acctWHRV.FormattingEnabled = True
        Me.acctWHRV.GrowOnGotFocus = False
        Me.acctWHRV.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHRV.HasAssociateLabel = False
        Me.acctWHRV.IsMasterFile = False
        Me.acctWHRV.Location = New System.Drawing.Point(147, 158)
        Me.acctWHRV.Name = "acctWHRV"
        Me.acctWHRV.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHRV.PseudoMode = False
        Me.acctWHRV.SelLength = 0
        Me.acctWHRV.SelStart = 0
        Me.acctWHRV.Size = New System.Drawing.Size(263, 22)
        Me.acctWHRV.TabIndex = 8
        '
        'acctSCSC
        '
        Me.acctSCSC.AcctTitle = "Set Fields"
        Me.acctSCSC.AllowDropList = False
        Me.acctSCSC.AllowLookUp = False
        Me.acctSCSC.AllowPseudo = True
        Me.acctSCSC.AllowQuestionMark = True
        Me.acctSCSC.AllowQuestionMarksHistory = False
        Me.acctSCSC.AssociateLabelAutoSize = False
        Me.acctSCSC.AssociateLabelHighlightOnFocus = True
        Me.acctSCSC.AssociateLabelPadding = 5
        Me.acctSCSC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctSCSC.AssociateLabelText = "Set Fields"
        Me.acctSCSC.BackColor = System.Drawing.Color.White
        Me.acctSCSC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctSCSC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctSCSC.ChangeBackColorOnFocus = True
        Me.acctSCSC.ClipText = ""
        Me.acctSCSC.DataName = "Account"
        Me.acctSCSC.Editable = True
        Me.acctSCSC.FldCount = 0
        Me.acctSCSC.FldPresetAllFields = ""
        Me.acctSCSC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctSCSC.FormattedText = ""
        Me.acctSCSC.FormattingEnabled = True
        Me.acctSCSC.GrowOnGotFocus = False
        Me.acctSCSC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctSCSC.HasAssociateLabel = False
        Me.acctSCSC.IsMasterFile = False
        Me.acctSCSC.Location = New System.Drawing.Point(652, 104)
        Me.acctSCSC.Name = "acctSCSC"
        Me.acctSCSC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctSCSC.PseudoMode = False
        Me.acctSCSC.SelLength = 0
        Me.acctSCSC.SelStart = 0
        Me.acctSCSC.Size = New System.Drawing.Size(263, 22)
        Me.acctSCSC.TabIndex = 12
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(112, 218)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 13)
        Me.Label36.TabIndex = 101
        Me.Label36.Text = "Adjustments :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(494, 109)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(118, 13)
        Me.Label31.TabIndex = 114
        Me.Label31.Text = "Stock class surcharge :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 13)
        Me.Label11.TabIndex = 103
        Me.Label11.Text = "WH revaluation :"
        '
        'txtAdjGLOffset
        '
        Me.txtAdjGLOffset.AllowNegativeNumbers = False
        Me.txtAdjGLOffset.AssociateLabel = Nothing
        Me.txtAdjGLOffset.AssociateLabelAutoSize = False
        Me.txtAdjGLOffset.AssociateLabelHighlightOnFocus = False
        Me.txtAdjGLOffset.AssociateLabelPadding = 0
        Me.txtAdjGLOffset.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtAdjGLOffset.AssociateLabelText = Nothing
        Me.txtAdjGLOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjGLOffset.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjGLOffset.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjGLOffset.ChangeBackColorOnFocus = True
        Me.txtAdjGLOffset.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtAdjGLOffset.Editable = True
        Me.txtAdjGLOffset.EnforceLowerCase = False
        Me.txtAdjGLOffset.EnforceNormalCase = False
        Me.txtAdjGLOffset.EnforceUpperCase = False
        Me.txtAdjGLOffset.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjGLOffset.HasAssociateLabel = False
        Me.txtAdjGLOffset.Location = New System.Drawing.Point(187, 214)
        Me.txtAdjGLOffset.MaxLength = 8
        Me.txtAdjGLOffset.MoneyPrecision = 4
        Me.txtAdjGLOffset.Name = "txtAdjGLOffset"
        Me.txtAdjGLOffset.Size = New System.Drawing.Size(65, 21)
        Me.txtAdjGLOffset.TabIndex = 19
        Me.txtAdjGLOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbGLMode
        '
        Me.cmbGLMode.AssociateLabel = Nothing
        Me.cmbGLMode.AssociateLabelAutoSize = False
        Me.cmbGLMode.AssociateLabelHighlightOnFocus = False
        Me.cmbGLMode.AssociateLabelPadding = 0
        Me.cmbGLMode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbGLMode.AssociateLabelText = Nothing
        Me.cmbGLMode.BackColor = System.Drawing.Color.White
        Me.cmbGLMode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbGLMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGLMode.Editable = True
        Me.cmbGLMode.FormattingEnabled = True
        Me.cmbGLMode.GrowOnGotFocus = False
        Me.cmbGLMode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbGLMode.HasAssociateLabel = False
        Me.cmbGLMode.IsMasterFile = False
        Me.cmbGLMode.Location = New System.Drawing.Point(652, 57)
        Me.cmbGLMode.Name = "cmbGLMode"
        Me.cmbGLMode.Size = New System.Drawing.Size(147, 21)
        Me.cmbGLMode.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(582, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 13)
        Me.Label35.TabIndex = 73
        Me.Label35.Text = "Post Mode :"
        '
        'cmbBudgetAcctCtrl
        '
        Me.cmbBudgetAcctCtrl.AssociateLabel = Nothing
        Me.cmbBudgetAcctCtrl.AssociateLabelAutoSize = False
        Me.cmbBudgetAcctCtrl.AssociateLabelHighlightOnFocus = False
        Me.cmbBudgetAcctCtrl.AssociateLabelPadding = 0
        Me.cmbBudgetAcctCtrl.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbBudgetAcctCtrl.AssociateLabelText = Nothing
        Me.cmbBudgetAcctCtrl.BackColor = System.Drawing.Color.White
        Me.cmbBudgetAcctCtrl.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbBudgetAcctCtrl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBudgetAcctCtrl.Editable = True
        Me.cmbBudgetAcctCtrl.FormattingEnabled = True
        Me.cmbBudgetAcctCtrl.GrowOnGotFocus = False
        Me.cmbBudgetAcctCtrl.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbBudgetAcctCtrl.HasAssociateLabel = False
        Me.cmbBudgetAcctCtrl.IsMasterFile = False
        Me.cmbBudgetAcctCtrl.Location = New System.Drawing.Point(147, 58)
        Me.cmbBudgetAcctCtrl.Name = "cmbBudgetAcctCtrl"
        Me.cmbBudgetAcctCtrl.Size = New System.Drawing.Size(147, 21)
        Me.cmbBudgetAcctCtrl.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(35, 61)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(106, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Budget acct control :"
        '
        'chkStoresIntegratedWithGL
        '
        Me.chkStoresIntegratedWithGL.AutoSize = True
        Me.chkStoresIntegratedWithGL.Editable = True
        Me.chkStoresIntegratedWithGL.Location = New System.Drawing.Point(320, 13)
        Me.chkStoresIntegratedWithGL.Name = "chkStoresIntegratedWithGL"
        Me.chkStoresIntegratedWithGL.Size = New System.Drawing.Size(145, 17)
        Me.chkStoresIntegratedWithGL.TabIndex = 0
        Me.chkStoresIntegratedWithGL.Text = "Stores integrated with GL"
        Me.chkStoresIntegratedWithGL.UseVisualStyleBackColor = True
        '
        'lblAcctClassHeader_1
        '
        Me.lblAcctClassHeader_1.AutoSize = True
        Me.lblAcctClassHeader_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader_1.Location = New System.Drawing.Point(151, 87)
        Me.lblAcctClassHeader_1.Name = "lblAcctClassHeader_1"
        Me.lblAcctClassHeader_1.Size = New System.Drawing.Size(259, 14)
        Me.lblAcctClassHeader_1.TabIndex = 99
        Me.lblAcctClassHeader_1.Text = "------------------------------------"
        '
        'btnWHSCLU
        '
        Me.btnWHSCLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHSCLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHSCLU.Location = New System.Drawing.Point(113, 132)
        Me.btnWHSCLU.Name = "btnWHSCLU"
        Me.btnWHSCLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHSCLU.TabIndex = 5
        Me.btnWHSCLU.Text = "L"
        Me.btnWHSCLU.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "WH surcharge :"
        '
        'acctWHSC
        '
        Me.acctWHSC.AcctTitle = "Set Fields"
        Me.acctWHSC.AllowDropList = False
        Me.acctWHSC.AllowLookUp = False
        Me.acctWHSC.AllowPseudo = True
        Me.acctWHSC.AllowQuestionMark = True
        Me.acctWHSC.AllowQuestionMarksHistory = False
        Me.acctWHSC.AssociateLabelAutoSize = False
        Me.acctWHSC.AssociateLabelHighlightOnFocus = True
        Me.acctWHSC.AssociateLabelPadding = 5
        Me.acctWHSC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CenterLeft
        Me.acctWHSC.AssociateLabelText = "Set Fields"
        Me.acctWHSC.BackColor = System.Drawing.Color.White
        Me.acctWHSC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHSC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHSC.ChangeBackColorOnFocus = True
        Me.acctWHSC.ClipText = ""
        Me.acctWHSC.DataName = "Account"
        Me.acctWHSC.Editable = True
        Me.acctWHSC.FldCount = 0
        Me.acctWHSC.FldPresetAllFields = ""
        Me.acctWHSC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHSC.FormattedText = ""
        Me.acctWHSC.FormattingEnabled = True
        Me.acctWHSC.GrowOnGotFocus = False
        Me.acctWHSC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHSC.HasAssociateLabel = False
        Me.acctWHSC.IsMasterFile = False
        Me.acctWHSC.Location = New System.Drawing.Point(147, 131)
        Me.acctWHSC.Name = "acctWHSC"
        Me.acctWHSC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHSC.PseudoMode = False
        Me.acctWHSC.SelLength = 0
        Me.acctWHSC.SelStart = 0
        Me.acctWHSC.Size = New System.Drawing.Size(263, 22)
        Me.acctWHSC.TabIndex = 6
        '
        'pnlIssueApproval
        '
        Me.pnlIssueApproval.BackColor = System.Drawing.Color.LightGray
        Me.pnlIssueApproval.BorderColor = System.Drawing.Color.Black
        Me.pnlIssueApproval.Controls.Add(Me.Label40)
        Me.pnlIssueApproval.Controls.Add(Me.Label39)
        Me.pnlIssueApproval.Controls.Add(Me.Label16)
        Me.pnlIssueApproval.Controls.Add(Me.Label14)
        Me.pnlIssueApproval.Controls.Add(Me.Label5)
        Me.pnlIssueApproval.Controls.Add(Me.cmbSurcharge)
        Me.pnlIssueApproval.Controls.Add(Me.txtDefaultPurchaseTax)
        Me.pnlIssueApproval.Controls.Add(Me.Label10)
        Me.pnlIssueApproval.Controls.Add(Me.cmbDollarPct)
        Me.pnlIssueApproval.Controls.Add(Me.txtRestockingFee)
        Me.pnlIssueApproval.Controls.Add(Me.Label6)
        Me.pnlIssueApproval.Controls.Add(Me.txtSurchargePct)
        Me.pnlIssueApproval.Controls.Add(Me.Label4)
        Me.pnlIssueApproval.Controls.Add(Me.Label3)
        Me.pnlIssueApproval.Controls.Add(Me.Label26)
        Me.pnlIssueApproval.Controls.Add(Me.Label27)
        Me.pnlIssueApproval.Controls.Add(Me.Label28)
        Me.pnlIssueApproval.Controls.Add(Me.Label29)
        Me.pnlIssueApproval.Controls.Add(Me.Label22)
        Me.pnlIssueApproval.Controls.Add(Me.Label23)
        Me.pnlIssueApproval.Controls.Add(Me.Label24)
        Me.pnlIssueApproval.Controls.Add(Me.Label25)
        Me.pnlIssueApproval.Controls.Add(Me.Label20)
        Me.pnlIssueApproval.Controls.Add(Me.Label21)
        Me.pnlIssueApproval.Controls.Add(Me.Label19)
        Me.pnlIssueApproval.Controls.Add(Me.Label18)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_12)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_11)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_10)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_9)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_8)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_7)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_6)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_5)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_4)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_3)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_2)
        Me.pnlIssueApproval.Controls.Add(Me.txtMonth_1)
        Me.pnlIssueApproval.Controls.Add(Me.cmbDateControl)
        Me.pnlIssueApproval.Controls.Add(Me.Label17)
        Me.pnlIssueApproval.Controls.Add(Me.txtDaysAllowed)
        Me.pnlIssueApproval.Controls.Add(Me.Label15)
        Me.pnlIssueApproval.Controls.Add(Me.chkEditWarehouseLocations)
        Me.pnlIssueApproval.Controls.Add(Me.chkEditStockClassification)
        Me.pnlIssueApproval.Controls.Add(Me.chkLevel_3)
        Me.pnlIssueApproval.Controls.Add(Me.Label12)
        Me.pnlIssueApproval.Controls.Add(Me.chkLevel_1)
        Me.pnlIssueApproval.Controls.Add(Me.chkLevel_2)
        Me.pnlIssueApproval.Controls.Add(Me.Label13)
        Me.pnlIssueApproval.Controls.Add(Me.cmbRestricted)
        Me.pnlIssueApproval.Curvature = 10
        Me.pnlIssueApproval.Location = New System.Drawing.Point(27, 40)
        Me.pnlIssueApproval.Name = "pnlIssueApproval"
        Me.pnlIssueApproval.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlIssueApproval.Size = New System.Drawing.Size(974, 256)
        Me.pnlIssueApproval.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(81, 232)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(140, 13)
        Me.Label40.TabIndex = 110
        Me.Label40.Text = "Issue last date in FY month :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(275, 162)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(121, 13)
        Me.Label39.TabIndex = 109
        Me.Label39.Text = "(blank/0000 = unlimited)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(133, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 13)
        Me.Label16.TabIndex = 108
        Me.Label16.Text = "Stock item edits :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 13)
        Me.Label14.TabIndex = 107
        Me.Label14.Text = "Warehouse Control"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "Add warehouse surcharge to AUP? :"
        '
        'cmbSurcharge
        '
        Me.cmbSurcharge.AssociateLabel = Nothing
        Me.cmbSurcharge.AssociateLabelAutoSize = False
        Me.cmbSurcharge.AssociateLabelHighlightOnFocus = False
        Me.cmbSurcharge.AssociateLabelPadding = 0
        Me.cmbSurcharge.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbSurcharge.AssociateLabelText = Nothing
        Me.cmbSurcharge.BackColor = System.Drawing.Color.White
        Me.cmbSurcharge.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSurcharge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSurcharge.Editable = True
        Me.cmbSurcharge.FormattingEnabled = True
        Me.cmbSurcharge.GrowOnGotFocus = False
        Me.cmbSurcharge.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSurcharge.HasAssociateLabel = False
        Me.cmbSurcharge.IsMasterFile = False
        Me.cmbSurcharge.Location = New System.Drawing.Point(233, 60)
        Me.cmbSurcharge.Name = "cmbSurcharge"
        Me.cmbSurcharge.Size = New System.Drawing.Size(147, 21)
        Me.cmbSurcharge.TabIndex = 1
        '
        'txtDefaultPurchaseTax
        '
        Me.txtDefaultPurchaseTax.AllowNegativeNumbers = False
        Me.txtDefaultPurchaseTax.AssociateLabel = Nothing
        Me.txtDefaultPurchaseTax.AssociateLabelAutoSize = False
        Me.txtDefaultPurchaseTax.AssociateLabelHighlightOnFocus = False
        Me.txtDefaultPurchaseTax.AssociateLabelPadding = 0
        Me.txtDefaultPurchaseTax.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtDefaultPurchaseTax.AssociateLabelText = Nothing
        Me.txtDefaultPurchaseTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDefaultPurchaseTax.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDefaultPurchaseTax.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDefaultPurchaseTax.ChangeBackColorOnFocus = True
        Me.txtDefaultPurchaseTax.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Percent
        Me.txtDefaultPurchaseTax.Editable = True
        Me.txtDefaultPurchaseTax.EnforceLowerCase = False
        Me.txtDefaultPurchaseTax.EnforceNormalCase = False
        Me.txtDefaultPurchaseTax.EnforceUpperCase = False
        Me.txtDefaultPurchaseTax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultPurchaseTax.HasAssociateLabel = False
        Me.txtDefaultPurchaseTax.Location = New System.Drawing.Point(233, 35)
        Me.txtDefaultPurchaseTax.MaxLength = 8
        Me.txtDefaultPurchaseTax.MoneyPrecision = 4
        Me.txtDefaultPurchaseTax.Name = "txtDefaultPurchaseTax"
        Me.txtDefaultPurchaseTax.Size = New System.Drawing.Size(65, 21)
        Me.txtDefaultPurchaseTax.TabIndex = 0
        Me.txtDefaultPurchaseTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(380, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 105
        Me.Label10.Text = "(Dollar/Percentage)"
        '
        'cmbDollarPct
        '
        Me.cmbDollarPct.AssociateLabel = Nothing
        Me.cmbDollarPct.AssociateLabelAutoSize = False
        Me.cmbDollarPct.AssociateLabelHighlightOnFocus = False
        Me.cmbDollarPct.AssociateLabelPadding = 0
        Me.cmbDollarPct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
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
        Me.cmbDollarPct.Location = New System.Drawing.Point(304, 87)
        Me.cmbDollarPct.Name = "cmbDollarPct"
        Me.cmbDollarPct.Size = New System.Drawing.Size(70, 21)
        Me.cmbDollarPct.TabIndex = 4
        '
        'txtRestockingFee
        '
        Me.txtRestockingFee.AllowNegativeNumbers = False
        Me.txtRestockingFee.AssociateLabel = Nothing
        Me.txtRestockingFee.AssociateLabelAutoSize = False
        Me.txtRestockingFee.AssociateLabelHighlightOnFocus = False
        Me.txtRestockingFee.AssociateLabelPadding = 0
        Me.txtRestockingFee.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtRestockingFee.AssociateLabelText = Nothing
        Me.txtRestockingFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRestockingFee.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRestockingFee.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRestockingFee.ChangeBackColorOnFocus = True
        Me.txtRestockingFee.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Percent
        Me.txtRestockingFee.Editable = True
        Me.txtRestockingFee.EnforceLowerCase = False
        Me.txtRestockingFee.EnforceNormalCase = False
        Me.txtRestockingFee.EnforceUpperCase = False
        Me.txtRestockingFee.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRestockingFee.HasAssociateLabel = False
        Me.txtRestockingFee.Location = New System.Drawing.Point(233, 87)
        Me.txtRestockingFee.MaxLength = 8
        Me.txtRestockingFee.MoneyPrecision = 4
        Me.txtRestockingFee.Name = "txtRestockingFee"
        Me.txtRestockingFee.Size = New System.Drawing.Size(65, 21)
        Me.txtRestockingFee.TabIndex = 3
        Me.txtRestockingFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Warehouse restocking fee :"
        '
        'txtSurchargePct
        '
        Me.txtSurchargePct.AllowNegativeNumbers = False
        Me.txtSurchargePct.AssociateLabel = Nothing
        Me.txtSurchargePct.AssociateLabelAutoSize = False
        Me.txtSurchargePct.AssociateLabelHighlightOnFocus = False
        Me.txtSurchargePct.AssociateLabelPadding = 0
        Me.txtSurchargePct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtSurchargePct.AssociateLabelText = Nothing
        Me.txtSurchargePct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSurchargePct.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSurchargePct.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSurchargePct.ChangeBackColorOnFocus = True
        Me.txtSurchargePct.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Percent
        Me.txtSurchargePct.Editable = True
        Me.txtSurchargePct.EnforceLowerCase = False
        Me.txtSurchargePct.EnforceNormalCase = False
        Me.txtSurchargePct.EnforceUpperCase = False
        Me.txtSurchargePct.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurchargePct.HasAssociateLabel = False
        Me.txtSurchargePct.Location = New System.Drawing.Point(466, 60)
        Me.txtSurchargePct.MaxLength = 8
        Me.txtSurchargePct.MoneyPrecision = 4
        Me.txtSurchargePct.Name = "txtSurchargePct"
        Me.txtSurchargePct.Size = New System.Drawing.Size(65, 21)
        Me.txtSurchargePct.TabIndex = 2
        Me.txtSurchargePct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(388, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Surcharge % :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Default purchase tax percent for orders :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(555, 209)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "J"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(526, 209)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 15)
        Me.Label27.TabIndex = 94
        Me.Label27.Text = "M"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(497, 209)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 15)
        Me.Label28.TabIndex = 93
        Me.Label28.Text = "A"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(468, 209)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 15)
        Me.Label29.TabIndex = 92
        Me.Label29.Text = "M"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(439, 209)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 15)
        Me.Label22.TabIndex = 91
        Me.Label22.Text = "F"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(410, 209)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 15)
        Me.Label23.TabIndex = 90
        Me.Label23.Text = "J"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(381, 209)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 15)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "D"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(352, 209)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 15)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "N"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(323, 209)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 15)
        Me.Label20.TabIndex = 87
        Me.Label20.Text = "O"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(294, 209)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 15)
        Me.Label21.TabIndex = 86
        Me.Label21.Text = "S"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(265, 209)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 15)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "A"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(234, 209)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 15)
        Me.Label18.TabIndex = 84
        Me.Label18.Text = "J"
        '
        'txtMonth_12
        '
        Me.txtMonth_12.AllowNegativeNumbers = False
        Me.txtMonth_12.AssociateLabel = Nothing
        Me.txtMonth_12.AssociateLabelAutoSize = False
        Me.txtMonth_12.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_12.AssociateLabelPadding = 0
        Me.txtMonth_12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_12.AssociateLabelText = Nothing
        Me.txtMonth_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_12.ChangeBackColorOnFocus = True
        Me.txtMonth_12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_12.Editable = True
        Me.txtMonth_12.EnforceLowerCase = False
        Me.txtMonth_12.EnforceNormalCase = False
        Me.txtMonth_12.EnforceUpperCase = False
        Me.txtMonth_12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_12.HasAssociateLabel = False
        Me.txtMonth_12.Location = New System.Drawing.Point(552, 228)
        Me.txtMonth_12.MaxLength = 2
        Me.txtMonth_12.MoneyPrecision = 2
        Me.txtMonth_12.Name = "txtMonth_12"
        Me.txtMonth_12.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_12.TabIndex = 25
        '
        'txtMonth_11
        '
        Me.txtMonth_11.AllowNegativeNumbers = False
        Me.txtMonth_11.AssociateLabel = Nothing
        Me.txtMonth_11.AssociateLabelAutoSize = False
        Me.txtMonth_11.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_11.AssociateLabelPadding = 0
        Me.txtMonth_11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_11.AssociateLabelText = Nothing
        Me.txtMonth_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_11.ChangeBackColorOnFocus = True
        Me.txtMonth_11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_11.Editable = True
        Me.txtMonth_11.EnforceLowerCase = False
        Me.txtMonth_11.EnforceNormalCase = False
        Me.txtMonth_11.EnforceUpperCase = False
        Me.txtMonth_11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_11.HasAssociateLabel = False
        Me.txtMonth_11.Location = New System.Drawing.Point(523, 228)
        Me.txtMonth_11.MaxLength = 2
        Me.txtMonth_11.MoneyPrecision = 2
        Me.txtMonth_11.Name = "txtMonth_11"
        Me.txtMonth_11.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_11.TabIndex = 24
        '
        'txtMonth_10
        '
        Me.txtMonth_10.AllowNegativeNumbers = False
        Me.txtMonth_10.AssociateLabel = Nothing
        Me.txtMonth_10.AssociateLabelAutoSize = False
        Me.txtMonth_10.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_10.AssociateLabelPadding = 0
        Me.txtMonth_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_10.AssociateLabelText = Nothing
        Me.txtMonth_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_10.ChangeBackColorOnFocus = True
        Me.txtMonth_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_10.Editable = True
        Me.txtMonth_10.EnforceLowerCase = False
        Me.txtMonth_10.EnforceNormalCase = False
        Me.txtMonth_10.EnforceUpperCase = False
        Me.txtMonth_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_10.HasAssociateLabel = False
        Me.txtMonth_10.Location = New System.Drawing.Point(494, 228)
        Me.txtMonth_10.MaxLength = 2
        Me.txtMonth_10.MoneyPrecision = 2
        Me.txtMonth_10.Name = "txtMonth_10"
        Me.txtMonth_10.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_10.TabIndex = 23
        '
        'txtMonth_9
        '
        Me.txtMonth_9.AllowNegativeNumbers = False
        Me.txtMonth_9.AssociateLabel = Nothing
        Me.txtMonth_9.AssociateLabelAutoSize = False
        Me.txtMonth_9.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_9.AssociateLabelPadding = 0
        Me.txtMonth_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_9.AssociateLabelText = Nothing
        Me.txtMonth_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_9.ChangeBackColorOnFocus = True
        Me.txtMonth_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_9.Editable = True
        Me.txtMonth_9.EnforceLowerCase = False
        Me.txtMonth_9.EnforceNormalCase = False
        Me.txtMonth_9.EnforceUpperCase = False
        Me.txtMonth_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_9.HasAssociateLabel = False
        Me.txtMonth_9.Location = New System.Drawing.Point(465, 228)
        Me.txtMonth_9.MaxLength = 2
        Me.txtMonth_9.MoneyPrecision = 2
        Me.txtMonth_9.Name = "txtMonth_9"
        Me.txtMonth_9.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_9.TabIndex = 22
        '
        'txtMonth_8
        '
        Me.txtMonth_8.AllowNegativeNumbers = False
        Me.txtMonth_8.AssociateLabel = Nothing
        Me.txtMonth_8.AssociateLabelAutoSize = False
        Me.txtMonth_8.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_8.AssociateLabelPadding = 0
        Me.txtMonth_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_8.AssociateLabelText = Nothing
        Me.txtMonth_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_8.ChangeBackColorOnFocus = True
        Me.txtMonth_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_8.Editable = True
        Me.txtMonth_8.EnforceLowerCase = False
        Me.txtMonth_8.EnforceNormalCase = False
        Me.txtMonth_8.EnforceUpperCase = False
        Me.txtMonth_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_8.HasAssociateLabel = False
        Me.txtMonth_8.Location = New System.Drawing.Point(436, 228)
        Me.txtMonth_8.MaxLength = 2
        Me.txtMonth_8.MoneyPrecision = 2
        Me.txtMonth_8.Name = "txtMonth_8"
        Me.txtMonth_8.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_8.TabIndex = 21
        '
        'txtMonth_7
        '
        Me.txtMonth_7.AllowNegativeNumbers = False
        Me.txtMonth_7.AssociateLabel = Nothing
        Me.txtMonth_7.AssociateLabelAutoSize = False
        Me.txtMonth_7.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_7.AssociateLabelPadding = 0
        Me.txtMonth_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_7.AssociateLabelText = Nothing
        Me.txtMonth_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_7.ChangeBackColorOnFocus = True
        Me.txtMonth_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_7.Editable = True
        Me.txtMonth_7.EnforceLowerCase = False
        Me.txtMonth_7.EnforceNormalCase = False
        Me.txtMonth_7.EnforceUpperCase = False
        Me.txtMonth_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_7.HasAssociateLabel = False
        Me.txtMonth_7.Location = New System.Drawing.Point(407, 228)
        Me.txtMonth_7.MaxLength = 2
        Me.txtMonth_7.MoneyPrecision = 2
        Me.txtMonth_7.Name = "txtMonth_7"
        Me.txtMonth_7.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_7.TabIndex = 20
        '
        'txtMonth_6
        '
        Me.txtMonth_6.AllowNegativeNumbers = False
        Me.txtMonth_6.AssociateLabel = Nothing
        Me.txtMonth_6.AssociateLabelAutoSize = False
        Me.txtMonth_6.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_6.AssociateLabelPadding = 0
        Me.txtMonth_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_6.AssociateLabelText = Nothing
        Me.txtMonth_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_6.ChangeBackColorOnFocus = True
        Me.txtMonth_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_6.Editable = True
        Me.txtMonth_6.EnforceLowerCase = False
        Me.txtMonth_6.EnforceNormalCase = False
        Me.txtMonth_6.EnforceUpperCase = False
        Me.txtMonth_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_6.HasAssociateLabel = False
        Me.txtMonth_6.Location = New System.Drawing.Point(378, 228)
        Me.txtMonth_6.MaxLength = 2
        Me.txtMonth_6.MoneyPrecision = 2
        Me.txtMonth_6.Name = "txtMonth_6"
        Me.txtMonth_6.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_6.TabIndex = 19
        '
        'txtMonth_5
        '
        Me.txtMonth_5.AllowNegativeNumbers = False
        Me.txtMonth_5.AssociateLabel = Nothing
        Me.txtMonth_5.AssociateLabelAutoSize = False
        Me.txtMonth_5.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_5.AssociateLabelPadding = 0
        Me.txtMonth_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_5.AssociateLabelText = Nothing
        Me.txtMonth_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_5.ChangeBackColorOnFocus = True
        Me.txtMonth_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_5.Editable = True
        Me.txtMonth_5.EnforceLowerCase = False
        Me.txtMonth_5.EnforceNormalCase = False
        Me.txtMonth_5.EnforceUpperCase = False
        Me.txtMonth_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_5.HasAssociateLabel = False
        Me.txtMonth_5.Location = New System.Drawing.Point(349, 228)
        Me.txtMonth_5.MaxLength = 2
        Me.txtMonth_5.MoneyPrecision = 2
        Me.txtMonth_5.Name = "txtMonth_5"
        Me.txtMonth_5.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_5.TabIndex = 18
        '
        'txtMonth_4
        '
        Me.txtMonth_4.AllowNegativeNumbers = False
        Me.txtMonth_4.AssociateLabel = Nothing
        Me.txtMonth_4.AssociateLabelAutoSize = False
        Me.txtMonth_4.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_4.AssociateLabelPadding = 0
        Me.txtMonth_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_4.AssociateLabelText = Nothing
        Me.txtMonth_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_4.ChangeBackColorOnFocus = True
        Me.txtMonth_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_4.Editable = True
        Me.txtMonth_4.EnforceLowerCase = False
        Me.txtMonth_4.EnforceNormalCase = False
        Me.txtMonth_4.EnforceUpperCase = False
        Me.txtMonth_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_4.HasAssociateLabel = False
        Me.txtMonth_4.Location = New System.Drawing.Point(320, 228)
        Me.txtMonth_4.MaxLength = 2
        Me.txtMonth_4.MoneyPrecision = 2
        Me.txtMonth_4.Name = "txtMonth_4"
        Me.txtMonth_4.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_4.TabIndex = 17
        '
        'txtMonth_3
        '
        Me.txtMonth_3.AllowNegativeNumbers = False
        Me.txtMonth_3.AssociateLabel = Nothing
        Me.txtMonth_3.AssociateLabelAutoSize = False
        Me.txtMonth_3.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_3.AssociateLabelPadding = 0
        Me.txtMonth_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_3.AssociateLabelText = Nothing
        Me.txtMonth_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_3.ChangeBackColorOnFocus = True
        Me.txtMonth_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_3.Editable = True
        Me.txtMonth_3.EnforceLowerCase = False
        Me.txtMonth_3.EnforceNormalCase = False
        Me.txtMonth_3.EnforceUpperCase = False
        Me.txtMonth_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_3.HasAssociateLabel = False
        Me.txtMonth_3.Location = New System.Drawing.Point(291, 228)
        Me.txtMonth_3.MaxLength = 2
        Me.txtMonth_3.MoneyPrecision = 2
        Me.txtMonth_3.Name = "txtMonth_3"
        Me.txtMonth_3.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_3.TabIndex = 16
        '
        'txtMonth_2
        '
        Me.txtMonth_2.AllowNegativeNumbers = False
        Me.txtMonth_2.AssociateLabel = Nothing
        Me.txtMonth_2.AssociateLabelAutoSize = False
        Me.txtMonth_2.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_2.AssociateLabelPadding = 0
        Me.txtMonth_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_2.AssociateLabelText = Nothing
        Me.txtMonth_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_2.ChangeBackColorOnFocus = True
        Me.txtMonth_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_2.Editable = True
        Me.txtMonth_2.EnforceLowerCase = False
        Me.txtMonth_2.EnforceNormalCase = False
        Me.txtMonth_2.EnforceUpperCase = False
        Me.txtMonth_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_2.HasAssociateLabel = False
        Me.txtMonth_2.Location = New System.Drawing.Point(262, 228)
        Me.txtMonth_2.MaxLength = 2
        Me.txtMonth_2.MoneyPrecision = 2
        Me.txtMonth_2.Name = "txtMonth_2"
        Me.txtMonth_2.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_2.TabIndex = 15
        '
        'txtMonth_1
        '
        Me.txtMonth_1.AllowNegativeNumbers = False
        Me.txtMonth_1.AssociateLabel = Nothing
        Me.txtMonth_1.AssociateLabelAutoSize = False
        Me.txtMonth_1.AssociateLabelHighlightOnFocus = False
        Me.txtMonth_1.AssociateLabelPadding = 0
        Me.txtMonth_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtMonth_1.AssociateLabelText = Nothing
        Me.txtMonth_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMonth_1.ChangeBackColorOnFocus = True
        Me.txtMonth_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtMonth_1.Editable = True
        Me.txtMonth_1.EnforceLowerCase = False
        Me.txtMonth_1.EnforceNormalCase = False
        Me.txtMonth_1.EnforceUpperCase = False
        Me.txtMonth_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth_1.HasAssociateLabel = False
        Me.txtMonth_1.Location = New System.Drawing.Point(233, 228)
        Me.txtMonth_1.MaxLength = 2
        Me.txtMonth_1.MoneyPrecision = 2
        Me.txtMonth_1.Name = "txtMonth_1"
        Me.txtMonth_1.Size = New System.Drawing.Size(21, 21)
        Me.txtMonth_1.TabIndex = 14
        '
        'cmbDateControl
        '
        Me.cmbDateControl.AssociateLabel = Nothing
        Me.cmbDateControl.AssociateLabelAutoSize = False
        Me.cmbDateControl.AssociateLabelHighlightOnFocus = False
        Me.cmbDateControl.AssociateLabelPadding = 0
        Me.cmbDateControl.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbDateControl.AssociateLabelText = Nothing
        Me.cmbDateControl.BackColor = System.Drawing.Color.White
        Me.cmbDateControl.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDateControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateControl.Editable = True
        Me.cmbDateControl.FormattingEnabled = True
        Me.cmbDateControl.GrowOnGotFocus = False
        Me.cmbDateControl.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbDateControl.HasAssociateLabel = False
        Me.cmbDateControl.IsMasterFile = False
        Me.cmbDateControl.Location = New System.Drawing.Point(233, 185)
        Me.cmbDateControl.Name = "cmbDateControl"
        Me.cmbDateControl.Size = New System.Drawing.Size(147, 21)
        Me.cmbDateControl.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(124, 188)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 13)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Issue date control :"
        '
        'txtDaysAllowed
        '
        Me.txtDaysAllowed.AllowNegativeNumbers = False
        Me.txtDaysAllowed.AssociateLabel = Nothing
        Me.txtDaysAllowed.AssociateLabelAutoSize = False
        Me.txtDaysAllowed.AssociateLabelHighlightOnFocus = False
        Me.txtDaysAllowed.AssociateLabelPadding = 0
        Me.txtDaysAllowed.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtDaysAllowed.AssociateLabelText = Nothing
        Me.txtDaysAllowed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDaysAllowed.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDaysAllowed.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDaysAllowed.ChangeBackColorOnFocus = True
        Me.txtDaysAllowed.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtDaysAllowed.Editable = True
        Me.txtDaysAllowed.EnforceLowerCase = False
        Me.txtDaysAllowed.EnforceNormalCase = False
        Me.txtDaysAllowed.EnforceUpperCase = False
        Me.txtDaysAllowed.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDaysAllowed.HasAssociateLabel = False
        Me.txtDaysAllowed.Location = New System.Drawing.Point(233, 158)
        Me.txtDaysAllowed.MaxLength = 4
        Me.txtDaysAllowed.MoneyPrecision = 2
        Me.txtDaysAllowed.Name = "txtDaysAllowed"
        Me.txtDaysAllowed.Size = New System.Drawing.Size(36, 21)
        Me.txtDaysAllowed.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(27, 162)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(194, 13)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Issue extend maximum number of days :"
        '
        'chkEditWarehouseLocations
        '
        Me.chkEditWarehouseLocations.AutoSize = True
        Me.chkEditWarehouseLocations.Editable = True
        Me.chkEditWarehouseLocations.Location = New System.Drawing.Point(375, 113)
        Me.chkEditWarehouseLocations.Name = "chkEditWarehouseLocations"
        Me.chkEditWarehouseLocations.Size = New System.Drawing.Size(130, 17)
        Me.chkEditWarehouseLocations.TabIndex = 6
        Me.chkEditWarehouseLocations.Text = "Warehouse Locations"
        Me.chkEditWarehouseLocations.UseVisualStyleBackColor = True
        '
        'chkEditStockClassification
        '
        Me.chkEditStockClassification.AutoSize = True
        Me.chkEditStockClassification.Editable = True
        Me.chkEditStockClassification.Location = New System.Drawing.Point(233, 113)
        Me.chkEditStockClassification.Name = "chkEditStockClassification"
        Me.chkEditStockClassification.Size = New System.Drawing.Size(123, 17)
        Me.chkEditStockClassification.TabIndex = 5
        Me.chkEditStockClassification.Text = "Stock Classifications"
        Me.chkEditStockClassification.UseVisualStyleBackColor = True
        '
        'chkLevel_3
        '
        Me.chkLevel_3.AutoSize = True
        Me.chkLevel_3.Editable = True
        Me.chkLevel_3.Location = New System.Drawing.Point(375, 137)
        Me.chkLevel_3.Name = "chkLevel_3"
        Me.chkLevel_3.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_3.TabIndex = 9
        Me.chkLevel_3.Text = "Level 3"
        Me.chkLevel_3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(98, 139)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 13)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "Issue approval required :"
        '
        'chkLevel_1
        '
        Me.chkLevel_1.AutoSize = True
        Me.chkLevel_1.Editable = True
        Me.chkLevel_1.Location = New System.Drawing.Point(233, 137)
        Me.chkLevel_1.Name = "chkLevel_1"
        Me.chkLevel_1.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_1.TabIndex = 7
        Me.chkLevel_1.Text = "Level 1"
        Me.chkLevel_1.UseVisualStyleBackColor = True
        '
        'chkLevel_2
        '
        Me.chkLevel_2.AutoSize = True
        Me.chkLevel_2.Editable = True
        Me.chkLevel_2.Location = New System.Drawing.Point(304, 137)
        Me.chkLevel_2.Name = "chkLevel_2"
        Me.chkLevel_2.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_2.TabIndex = 8
        Me.chkLevel_2.Text = "Level 2"
        Me.chkLevel_2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(447, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Restricted level :"
        '
        'cmbRestricted
        '
        Me.cmbRestricted.AssociateLabel = Nothing
        Me.cmbRestricted.AssociateLabelAutoSize = False
        Me.cmbRestricted.AssociateLabelHighlightOnFocus = False
        Me.cmbRestricted.AssociateLabelPadding = 0
        Me.cmbRestricted.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbRestricted.AssociateLabelText = Nothing
        Me.cmbRestricted.BackColor = System.Drawing.Color.White
        Me.cmbRestricted.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRestricted.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRestricted.Editable = True
        Me.cmbRestricted.FormattingEnabled = True
        Me.cmbRestricted.GrowOnGotFocus = False
        Me.cmbRestricted.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbRestricted.HasAssociateLabel = False
        Me.cmbRestricted.IsMasterFile = False
        Me.cmbRestricted.Location = New System.Drawing.Point(539, 135)
        Me.cmbRestricted.Name = "cmbRestricted"
        Me.cmbRestricted.Size = New System.Drawing.Size(36, 21)
        Me.cmbRestricted.TabIndex = 11
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(719, 13)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(688, 17)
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
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RealNumber
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(356, 13)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(266, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Warehouse No :"
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(27, 589)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(974, 28)
        Me.pnlAudit.TabIndex = 18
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
        'frmStoresSystemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 759)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmStoresSystemInfo"
        Me.Text = "Warehouse Parameters Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.TeltanorPanel2.ResumeLayout(False)
        Me.TeltanorPanel2.PerformLayout()
        Me.pnlIssueApproval.ResumeLayout(False)
        Me.pnlIssueApproval.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
