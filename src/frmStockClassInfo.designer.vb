Imports TELTANORSystem.GUI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockClassInfo
    Inherits frmMasterfileMaintenanceFormBase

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
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.lblWHName = New System.Windows.Forms.Label
        Me.btnWHOverrideRFLU = New System.Windows.Forms.Button
        Me.btnWHOverrideSCLU = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbDollarPct = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.acctWHOverrideRF = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblWHDefaultRFAcctClass = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.acctWHOverrideSC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblWHDefaultSCAcctClass = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblAcctClassHeader = New System.Windows.Forms.Label
        Me.txtRestockingFee = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSurchargePct = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkSurcharge = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAbbrev = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.lblLastChangedBy = New System.Windows.Forms.Label
        Me.lblAddedBy = New System.Windows.Forms.Label
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.bwAcctSC = New System.ComponentModel.BackgroundWorker
        Me.bwAcctRF = New System.ComponentModel.BackgroundWorker
        Me.pnlSearchParms.SuspendLayout()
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
        Me.pnlSearchParms.Controls.Add(Me.btnWHOverrideRFLU)
        Me.pnlSearchParms.Controls.Add(Me.btnWHOverrideSCLU)
        Me.pnlSearchParms.Controls.Add(Me.Label10)
        Me.pnlSearchParms.Controls.Add(Me.cmbDollarPct)
        Me.pnlSearchParms.Controls.Add(Me.acctWHOverrideRF)
        Me.pnlSearchParms.Controls.Add(Me.Label9)
        Me.pnlSearchParms.Controls.Add(Me.lblWHDefaultRFAcctClass)
        Me.pnlSearchParms.Controls.Add(Me.Label11)
        Me.pnlSearchParms.Controls.Add(Me.acctWHOverrideSC)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Controls.Add(Me.lblWHDefaultSCAcctClass)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.lblAcctClassHeader)
        Me.pnlSearchParms.Controls.Add(Me.txtRestockingFee)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtSurchargePct)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.chkSurcharge)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtAbbrev)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.txtName)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.txtNo)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(32, 93)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(557, 454)
        Me.pnlSearchParms.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(220, 25)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(47, 13)
        Me.lblWHName.TabIndex = 46
        Me.lblWHName.Text = ".........."
        '
        'btnWHOverrideRFLU
        '
        Me.btnWHOverrideRFLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHOverrideRFLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHOverrideRFLU.Location = New System.Drawing.Point(178, 319)
        Me.btnWHOverrideRFLU.Name = "btnWHOverrideRFLU"
        Me.btnWHOverrideRFLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHOverrideRFLU.TabIndex = 10
        Me.btnWHOverrideRFLU.Text = "L"
        Me.btnWHOverrideRFLU.UseVisualStyleBackColor = True
        '
        'btnWHOverrideSCLU
        '
        Me.btnWHOverrideSCLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWHOverrideSCLU.ForeColor = System.Drawing.Color.Blue
        Me.btnWHOverrideSCLU.Location = New System.Drawing.Point(178, 266)
        Me.btnWHOverrideSCLU.Name = "btnWHOverrideSCLU"
        Me.btnWHOverrideSCLU.Size = New System.Drawing.Size(28, 20)
        Me.btnWHOverrideSCLU.TabIndex = 8
        Me.btnWHOverrideSCLU.Text = "L"
        Me.btnWHOverrideSCLU.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(329, 191)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "(Dollar/Percentage)"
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
        Me.cmbDollarPct.Location = New System.Drawing.Point(253, 188)
        Me.cmbDollarPct.Name = "cmbDollarPct"
        Me.cmbDollarPct.Size = New System.Drawing.Size(70, 21)
        Me.cmbDollarPct.TabIndex = 7
        '
        'acctWHOverrideRF
        '
        Me.acctWHOverrideRF.AcctTitle = "Set Fields"
        Me.acctWHOverrideRF.AllowDropList = False
        Me.acctWHOverrideRF.AllowLookUp = False
        Me.acctWHOverrideRF.AllowPseudo = True
        Me.acctWHOverrideRF.AllowQuestionMark = True
        Me.acctWHOverrideRF.AllowQuestionMarksHistory = False
        Me.acctWHOverrideRF.AssociateLabelAutoSize = False
        Me.acctWHOverrideRF.AssociateLabelHighlightOnFocus = True
        Me.acctWHOverrideRF.AssociateLabelPadding = 5
        Me.acctWHOverrideRF.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.acctWHOverrideRF.AssociateLabelText = "Set Fields"
        Me.acctWHOverrideRF.BackColor = System.Drawing.Color.White
        Me.acctWHOverrideRF.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHOverrideRF.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHOverrideRF.ChangeBackColorOnFocus = True
        Me.acctWHOverrideRF.ClipText = ""
        Me.acctWHOverrideRF.DataName = "Account"
        Me.acctWHOverrideRF.Editable = True
        Me.acctWHOverrideRF.FldCount = 0
        Me.acctWHOverrideRF.FldPresetAllFields = ""
        Me.acctWHOverrideRF.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHOverrideRF.FormattedText = ""
        Me.acctWHOverrideRF.FormattingEnabled = True
        Me.acctWHOverrideRF.GrowOnGotFocus = False
        Me.acctWHOverrideRF.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHOverrideRF.HasAssociateLabel = False
        Me.acctWHOverrideRF.IsMasterFile = False
        Me.acctWHOverrideRF.Location = New System.Drawing.Point(212, 318)
        Me.acctWHOverrideRF.Name = "acctWHOverrideRF"
        Me.acctWHOverrideRF.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHOverrideRF.PseudoMode = False
        Me.acctWHOverrideRF.SelLength = 0
        Me.acctWHOverrideRF.SelStart = 0
        Me.acctWHOverrideRF.Size = New System.Drawing.Size(263, 22)
        Me.acctWHOverrideRF.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(54, 323)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Override restocking fee :"
        '
        'lblWHDefaultRFAcctClass
        '
        Me.lblWHDefaultRFAcctClass.AutoSize = True
        Me.lblWHDefaultRFAcctClass.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHDefaultRFAcctClass.Location = New System.Drawing.Point(212, 299)
        Me.lblWHDefaultRFAcctClass.Name = "lblWHDefaultRFAcctClass"
        Me.lblWHDefaultRFAcctClass.Size = New System.Drawing.Size(259, 14)
        Me.lblWHDefaultRFAcctClass.TabIndex = 37
        Me.lblWHDefaultRFAcctClass.Text = "------------------------------------"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "WH default restocking fee :"
        '
        'acctWHOverrideSC
        '
        Me.acctWHOverrideSC.AcctTitle = "Set Fields"
        Me.acctWHOverrideSC.AllowDropList = False
        Me.acctWHOverrideSC.AllowLookUp = False
        Me.acctWHOverrideSC.AllowPseudo = True
        Me.acctWHOverrideSC.AllowQuestionMark = True
        Me.acctWHOverrideSC.AllowQuestionMarksHistory = False
        Me.acctWHOverrideSC.AssociateLabelAutoSize = False
        Me.acctWHOverrideSC.AssociateLabelHighlightOnFocus = True
        Me.acctWHOverrideSC.AssociateLabelPadding = 5
        Me.acctWHOverrideSC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.acctWHOverrideSC.AssociateLabelText = "Set Fields"
        Me.acctWHOverrideSC.BackColor = System.Drawing.Color.White
        Me.acctWHOverrideSC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctWHOverrideSC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctWHOverrideSC.ChangeBackColorOnFocus = True
        Me.acctWHOverrideSC.ClipText = ""
        Me.acctWHOverrideSC.DataName = "Account"
        Me.acctWHOverrideSC.Editable = True
        Me.acctWHOverrideSC.FldCount = 0
        Me.acctWHOverrideSC.FldPresetAllFields = ""
        Me.acctWHOverrideSC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctWHOverrideSC.FormattedText = ""
        Me.acctWHOverrideSC.FormattingEnabled = True
        Me.acctWHOverrideSC.GrowOnGotFocus = False
        Me.acctWHOverrideSC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctWHOverrideSC.HasAssociateLabel = False
        Me.acctWHOverrideSC.IsMasterFile = False
        Me.acctWHOverrideSC.Location = New System.Drawing.Point(212, 265)
        Me.acctWHOverrideSC.Name = "acctWHOverrideSC"
        Me.acctWHOverrideSC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctWHOverrideSC.PseudoMode = False
        Me.acctWHOverrideSC.SelLength = 0
        Me.acctWHOverrideSC.SelStart = 0
        Me.acctWHOverrideSC.Size = New System.Drawing.Size(263, 22)
        Me.acctWHOverrideSC.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(74, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Override surcharge :"
        '
        'lblWHDefaultSCAcctClass
        '
        Me.lblWHDefaultSCAcctClass.AutoSize = True
        Me.lblWHDefaultSCAcctClass.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHDefaultSCAcctClass.Location = New System.Drawing.Point(209, 246)
        Me.lblWHDefaultSCAcctClass.Name = "lblWHDefaultSCAcctClass"
        Me.lblWHDefaultSCAcctClass.Size = New System.Drawing.Size(259, 14)
        Me.lblWHDefaultSCAcctClass.TabIndex = 33
        Me.lblWHDefaultSCAcctClass.Text = "------------------------------------"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(60, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "WH default surcharge :"
        '
        'lblAcctClassHeader
        '
        Me.lblAcctClassHeader.AutoSize = True
        Me.lblAcctClassHeader.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader.Location = New System.Drawing.Point(209, 226)
        Me.lblAcctClassHeader.Name = "lblAcctClassHeader"
        Me.lblAcctClassHeader.Size = New System.Drawing.Size(259, 14)
        Me.lblAcctClassHeader.TabIndex = 31
        Me.lblAcctClassHeader.Text = "------------------------------------"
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
        Me.txtRestockingFee.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers_Decimal_Only
        Me.txtRestockingFee.Editable = True
        Me.txtRestockingFee.EnforceLowerCase = False
        Me.txtRestockingFee.EnforceNormalCase = False
        Me.txtRestockingFee.EnforceUpperCase = False
        Me.txtRestockingFee.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRestockingFee.HasAssociateLabel = False
        Me.txtRestockingFee.Location = New System.Drawing.Point(182, 188)
        Me.txtRestockingFee.MaxLength = 8
        Me.txtRestockingFee.MoneyPrecision = 2
        Me.txtRestockingFee.Name = "txtRestockingFee"
        Me.txtRestockingFee.Size = New System.Drawing.Size(65, 21)
        Me.txtRestockingFee.TabIndex = 6
        Me.txtRestockingFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(39, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Stock class restocking fee :"
        '
        'txtSurchargePct
        '
        Me.txtSurchargePct.AllowNegativeNumbers = False
        Me.txtSurchargePct.AssociateLabel = Nothing
        Me.txtSurchargePct.AssociateLabelAutoSize = False
        Me.txtSurchargePct.AssociateLabelHighlightOnFocus = False
        Me.txtSurchargePct.AssociateLabelPadding = 0
        Me.txtSurchargePct.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSurchargePct.AssociateLabelText = Nothing
        Me.txtSurchargePct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSurchargePct.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSurchargePct.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSurchargePct.ChangeBackColorOnFocus = True
        Me.txtSurchargePct.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers_Decimal_Only
        Me.txtSurchargePct.Editable = True
        Me.txtSurchargePct.EnforceLowerCase = False
        Me.txtSurchargePct.EnforceNormalCase = False
        Me.txtSurchargePct.EnforceUpperCase = False
        Me.txtSurchargePct.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurchargePct.HasAssociateLabel = False
        Me.txtSurchargePct.Location = New System.Drawing.Point(182, 161)
        Me.txtSurchargePct.MaxLength = 8
        Me.txtSurchargePct.MoneyPrecision = 4
        Me.txtSurchargePct.Name = "txtSurchargePct"
        Me.txtSurchargePct.Size = New System.Drawing.Size(65, 21)
        Me.txtSurchargePct.TabIndex = 5
        Me.txtSurchargePct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(48, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Stock class surcharge % :"
        '
        'chkSurcharge
        '
        Me.chkSurcharge.AutoSize = True
        Me.chkSurcharge.Editable = True
        Me.chkSurcharge.Location = New System.Drawing.Point(182, 138)
        Me.chkSurcharge.Name = "chkSurcharge"
        Me.chkSurcharge.Size = New System.Drawing.Size(188, 17)
        Me.chkSurcharge.TabIndex = 4
        Me.chkSurcharge.Text = "Add stock class surcharge to AUP"
        Me.chkSurcharge.UseVisualStyleBackColor = True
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
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers_Integers_Only
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(182, 21)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(92, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Warehouse No :"
        '
        'txtAbbrev
        '
        Me.txtAbbrev.AllowNegativeNumbers = False
        Me.txtAbbrev.AssociateLabel = Nothing
        Me.txtAbbrev.AssociateLabelAutoSize = False
        Me.txtAbbrev.AssociateLabelHighlightOnFocus = False
        Me.txtAbbrev.AssociateLabelPadding = 0
        Me.txtAbbrev.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAbbrev.AssociateLabelText = Nothing
        Me.txtAbbrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAbbrev.ChangeBackColorOnFocus = True
        Me.txtAbbrev.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumerics
        Me.txtAbbrev.Editable = True
        Me.txtAbbrev.EnforceLowerCase = False
        Me.txtAbbrev.EnforceNormalCase = False
        Me.txtAbbrev.EnforceUpperCase = False
        Me.txtAbbrev.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbbrev.HasAssociateLabel = False
        Me.txtAbbrev.Location = New System.Drawing.Point(182, 96)
        Me.txtAbbrev.MaxLength = 8
        Me.txtAbbrev.MoneyPrecision = 2
        Me.txtAbbrev.Name = "txtAbbrev"
        Me.txtAbbrev.Size = New System.Drawing.Size(65, 21)
        Me.txtAbbrev.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Abbrev :"
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(32, 371)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(494, 61)
        Me.pnlAudit.TabIndex = 18
        '
        'lblLastChangedBy
        '
        Me.lblLastChangedBy.AutoSize = True
        Me.lblLastChangedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChangedBy.Location = New System.Drawing.Point(16, 36)
        Me.lblLastChangedBy.Name = "lblLastChangedBy"
        Me.lblLastChangedBy.Size = New System.Drawing.Size(84, 15)
        Me.lblLastChangedBy.TabIndex = 2
        Me.lblLastChangedBy.Text = "Changed by:"
        '
        'lblAddedBy
        '
        Me.lblAddedBy.AutoSize = True
        Me.lblAddedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddedBy.Location = New System.Drawing.Point(30, 10)
        Me.lblAddedBy.Name = "lblAddedBy"
        Me.lblAddedBy.Size = New System.Drawing.Size(70, 15)
        Me.lblAddedBy.TabIndex = 1
        Me.lblAddedBy.Text = "Added by:"
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumerics
        Me.txtName.Editable = True
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(182, 71)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(217, 21)
        Me.txtName.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(136, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Name :"
        '
        'txtNo
        '
        Me.txtNo.AllowNegativeNumbers = False
        Me.txtNo.AssociateLabel = Nothing
        Me.txtNo.AssociateLabelAutoSize = False
        Me.txtNo.AssociateLabelHighlightOnFocus = False
        Me.txtNo.AssociateLabelPadding = 0
        Me.txtNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtNo.AssociateLabelText = Nothing
        Me.txtNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNo.ChangeBackColorOnFocus = True
        Me.txtNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers_Integers_Only
        Me.txtNo.Editable = True
        Me.txtNo.EnforceLowerCase = False
        Me.txtNo.EnforceNormalCase = False
        Me.txtNo.EnforceUpperCase = False
        Me.txtNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.HasAssociateLabel = False
        Me.txtNo.Location = New System.Drawing.Point(182, 46)
        Me.txtNo.MaxLength = 2
        Me.txtNo.MoneyPrecision = 2
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(21, 21)
        Me.txtNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(91, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Stock Class No :"
        '
        'bwAcctSC
        '
        '
        'bwAcctRF
        '
        '
        'frmStockClassInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 577)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmStockClassInfo"
        Me.Text = "Stock Class Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAbbrev As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSurchargePct As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkSurcharge As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents lblWHDefaultSCAcctClass As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblAcctClassHeader As System.Windows.Forms.Label
    Friend WithEvents txtRestockingFee As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents acctWHOverrideSC As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents acctWHOverrideRF As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblWHDefaultRFAcctClass As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbDollarPct As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents btnWHOverrideSCLU As System.Windows.Forms.Button
    Friend WithEvents btnWHOverrideRFLU As System.Windows.Forms.Button
    Friend WithEvents bwAcctSC As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctRF As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblWHName As System.Windows.Forms.Label
End Class
