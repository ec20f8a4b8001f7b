<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIssueApprovalSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.ttTFNewItem = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmDeleteIssue = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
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
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbReportSort = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.grpIssueSelection = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkApproved_3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkApproved_2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkApproved_1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPending_3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPending_2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPending_1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colDi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Appr1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Appr2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Appr3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colrDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCreditAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSurcharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsmViewIssueDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsContext1.SuspendLayout()
        Me.pnlSearchParms.SuspendLayout()
        Me.grpSite.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpIssueSelection.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ttTFNewItem
        '
        Me.ttTFNewItem.BackColor = System.Drawing.Color.Pink
        Me.ttTFNewItem.IsBalloon = True
        Me.ttTFNewItem.ShowAlways = True
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDeleteIssue, Me.tsmViewIssueDetails})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(235, 70)
        '
        'tsmDeleteIssue
        '
        Me.tsmDeleteIssue.Name = "tsmDeleteIssue"
        Me.tsmDeleteIssue.Size = New System.Drawing.Size(234, 22)
        Me.tsmDeleteIssue.Text = "&Delete this issue"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(292, 13)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(175, 13)
        Me.lblCaption.TabIndex = 9
        Me.lblCaption.Text = "SEARCH ISSUE APPROVALS"
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.grpSite)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox2)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox10)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox8)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox9)
        Me.pnlSearchParms.Controls.Add(Me.grpIssueSelection)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(13, 29)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(756, 207)
        Me.pnlSearchParms.TabIndex = 0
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
        Me.grpSite.Location = New System.Drawing.Point(316, 69)
        Me.grpSite.Name = "grpSite"
        Me.grpSite.Size = New System.Drawing.Size(422, 75)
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
        Me.cmbSiteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.cmbSiteSelection.AssociateLabelText = Nothing
        Me.cmbSiteSelection.BackColor = System.Drawing.Color.White
        Me.cmbSiteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSiteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteSelection.Editable = True
        Me.cmbSiteSelection.FormattingEnabled = True
        Me.cmbSiteSelection.GrowOnGotFocus = False
        Me.cmbSiteSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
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
        Me.txtSite_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = True
        Me.txtSite_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = True
        Me.txtSite_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = True
        Me.txtSite_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = True
        Me.txtSite_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = True
        Me.txtSite_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = True
        Me.txtSite_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = True
        Me.txtSite_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = True
        Me.txtSite_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = True
        Me.txtSite_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.txtSite_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = True
        Me.txtSite_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        Me.GroupBox2.Location = New System.Drawing.Point(454, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 50)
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
        Me.txtIssueNoTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtIssueNoTo.AssociateLabelText = Nothing
        Me.txtIssueNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNoTo.ChangeBackColorOnFocus = True
        Me.txtIssueNoTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
        Me.txtIssueNoTo.Editable = True
        Me.txtIssueNoTo.EnforceLowerCase = False
        Me.txtIssueNoTo.EnforceNormalCase = False
        Me.txtIssueNoTo.EnforceUpperCase = False
        Me.txtIssueNoTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNoTo.HasAssociateLabel = False
        Me.txtIssueNoTo.Location = New System.Drawing.Point(166, 20)
        Me.txtIssueNoTo.MaxLength = 6
        Me.txtIssueNoTo.MoneyPrecision = 2
        Me.txtIssueNoTo.Name = "txtIssueNoTo"
        Me.txtIssueNoTo.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNoTo.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(117, 23)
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
        Me.txtIssueNoFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtIssueNoFrom.AssociateLabelText = Nothing
        Me.txtIssueNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueNoFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueNoFrom.ChangeBackColorOnFocus = True
        Me.txtIssueNoFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
        Me.txtIssueNoFrom.Editable = True
        Me.txtIssueNoFrom.EnforceLowerCase = False
        Me.txtIssueNoFrom.EnforceNormalCase = False
        Me.txtIssueNoFrom.EnforceUpperCase = False
        Me.txtIssueNoFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueNoFrom.HasAssociateLabel = False
        Me.txtIssueNoFrom.Location = New System.Drawing.Point(36, 20)
        Me.txtIssueNoFrom.MaxLength = 6
        Me.txtIssueNoFrom.MoneyPrecision = 2
        Me.txtIssueNoFrom.Name = "txtIssueNoFrom"
        Me.txtIssueNoFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtIssueNoFrom.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblWHName)
        Me.GroupBox10.Controls.Add(Me.txtFY)
        Me.GroupBox10.Controls.Add(Me.txtWarehouse)
        Me.GroupBox10.Location = New System.Drawing.Point(10, 11)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(222, 50)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "&Warehouse                                         FY"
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
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(182, 23)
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
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalAllCapsIfAlpha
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
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbReportSort)
        Me.GroupBox8.Location = New System.Drawing.Point(319, 150)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(419, 50)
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
        Me.cmbReportSort.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.cmbReportSort.AssociateLabelText = Nothing
        Me.cmbReportSort.BackColor = System.Drawing.Color.White
        Me.cmbReportSort.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSort.Editable = True
        Me.cmbReportSort.FormattingEnabled = True
        Me.cmbReportSort.GrowOnGotFocus = False
        Me.cmbReportSort.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbReportSort.HasAssociateLabel = False
        Me.cmbReportSort.IsMasterFile = False
        Me.cmbReportSort.Location = New System.Drawing.Point(15, 20)
        Me.cmbReportSort.Name = "cmbReportSort"
        Me.cmbReportSort.Size = New System.Drawing.Size(262, 21)
        Me.cmbReportSort.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.qdtEndDate)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.qdtStartDate)
        Me.GroupBox9.Location = New System.Drawing.Point(238, 13)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(207, 50)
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
        Me.qdtEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.BlankDateOnError
        Me.qdtEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtEndDate.Editable = True
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = False
        Me.qdtEndDate.Location = New System.Drawing.Point(117, 20)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.AllCapsMonth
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
        Me.qdtStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveCenterJustified
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.BlankDateOnError
        Me.qdtStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtStartDate.Editable = True
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = False
        Me.qdtStartDate.Location = New System.Drawing.Point(6, 20)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.AllCapsMonth
        Me.qdtStartDate.TabIndex = 0
        Me.qdtStartDate.TabStop = False
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'grpIssueSelection
        '
        Me.grpIssueSelection.Controls.Add(Me.Label6)
        Me.grpIssueSelection.Controls.Add(Me.Label5)
        Me.grpIssueSelection.Controls.Add(Me.Label4)
        Me.grpIssueSelection.Controls.Add(Me.chkApproved_3)
        Me.grpIssueSelection.Controls.Add(Me.chkApproved_2)
        Me.grpIssueSelection.Controls.Add(Me.chkApproved_1)
        Me.grpIssueSelection.Controls.Add(Me.chkPending_3)
        Me.grpIssueSelection.Controls.Add(Me.chkPending_2)
        Me.grpIssueSelection.Controls.Add(Me.chkPending_1)
        Me.grpIssueSelection.Controls.Add(Me.Label3)
        Me.grpIssueSelection.Controls.Add(Me.Label2)
        Me.grpIssueSelection.Controls.Add(Me.Label1)
        Me.grpIssueSelection.Location = New System.Drawing.Point(10, 69)
        Me.grpIssueSelection.Name = "grpIssueSelection"
        Me.grpIssueSelection.Size = New System.Drawing.Size(300, 131)
        Me.grpIssueSelection.TabIndex = 4
        Me.grpIssueSelection.TabStop = False
        Me.grpIssueSelection.Tag = "C"
        Me.grpIssueSelection.Text = "Iss&ue selection"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(246, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Level 3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(193, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "Level 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(140, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Level 1"
        '
        'chkApproved_3
        '
        Me.chkApproved_3.AutoSize = True
        Me.chkApproved_3.Editable = True
        Me.chkApproved_3.Location = New System.Drawing.Point(260, 76)
        Me.chkApproved_3.Name = "chkApproved_3"
        Me.chkApproved_3.Size = New System.Drawing.Size(15, 14)
        Me.chkApproved_3.TabIndex = 5
        Me.chkApproved_3.UseVisualStyleBackColor = True
        '
        'chkApproved_2
        '
        Me.chkApproved_2.AutoSize = True
        Me.chkApproved_2.Editable = True
        Me.chkApproved_2.Location = New System.Drawing.Point(209, 76)
        Me.chkApproved_2.Name = "chkApproved_2"
        Me.chkApproved_2.Size = New System.Drawing.Size(15, 14)
        Me.chkApproved_2.TabIndex = 4
        Me.chkApproved_2.UseVisualStyleBackColor = True
        '
        'chkApproved_1
        '
        Me.chkApproved_1.AutoSize = True
        Me.chkApproved_1.Editable = True
        Me.chkApproved_1.Location = New System.Drawing.Point(158, 76)
        Me.chkApproved_1.Name = "chkApproved_1"
        Me.chkApproved_1.Size = New System.Drawing.Size(15, 14)
        Me.chkApproved_1.TabIndex = 3
        Me.chkApproved_1.UseVisualStyleBackColor = True
        '
        'chkPending_3
        '
        Me.chkPending_3.AutoSize = True
        Me.chkPending_3.Editable = True
        Me.chkPending_3.Location = New System.Drawing.Point(260, 49)
        Me.chkPending_3.Name = "chkPending_3"
        Me.chkPending_3.Size = New System.Drawing.Size(15, 14)
        Me.chkPending_3.TabIndex = 2
        Me.chkPending_3.UseVisualStyleBackColor = True
        '
        'chkPending_2
        '
        Me.chkPending_2.AutoSize = True
        Me.chkPending_2.Editable = True
        Me.chkPending_2.Location = New System.Drawing.Point(209, 49)
        Me.chkPending_2.Name = "chkPending_2"
        Me.chkPending_2.Size = New System.Drawing.Size(15, 14)
        Me.chkPending_2.TabIndex = 1
        Me.chkPending_2.UseVisualStyleBackColor = True
        '
        'chkPending_1
        '
        Me.chkPending_1.AutoSize = True
        Me.chkPending_1.Editable = True
        Me.chkPending_1.Location = New System.Drawing.Point(158, 49)
        Me.chkPending_1.Name = "chkPending_1"
        Me.chkPending_1.Size = New System.Drawing.Size(15, 14)
        Me.chkPending_1.TabIndex = 0
        Me.chkPending_1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(57, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "'A'pproved :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "'P'ending :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Select issue for :"
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(13, 242)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(756, 505)
        Me.pnlSearchResults.TabIndex = 8
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        Me.grdSearchResults.AllowUserToResizeColumns = False
        Me.grdSearchResults.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeight = 25
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDi, Me.colWH, Me.colFY, Me.colAdjSource, Me.Appr1, Me.Appr2, Me.Appr3, Me.colrDesc, Me.colStockNo, Me.colStockDesc, Me.colAdjValue, Me.colCancelAmt, Me.colCreditAmt, Me.colUnitPrice, Me.colSurcharge, Me.colAuditDate, Me.colDateChanged, Me.colAuditTime})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextColumn
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 10)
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
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(736, 485)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 0
        Me.grdSearchResults.TabStop = False
        Me.grdSearchResults.WordWrap = True
        '
        'colDi
        '
        Me.colDi.Frozen = True
        Me.colDi.HeaderText = "Dist"
        Me.colDi.Name = "colDi"
        Me.colDi.ReadOnly = True
        Me.colDi.Visible = False
        '
        'colWH
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWH.DefaultCellStyle = DataGridViewCellStyle6
        Me.colWH.Frozen = True
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 30
        '
        'colFY
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colFY.DefaultCellStyle = DataGridViewCellStyle7
        Me.colFY.Frozen = True
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 30
        '
        'colAdjSource
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colAdjSource.DefaultCellStyle = DataGridViewCellStyle8
        Me.colAdjSource.Frozen = True
        Me.colAdjSource.HeaderText = "Issue No"
        Me.colAdjSource.Name = "colAdjSource"
        Me.colAdjSource.ReadOnly = True
        '
        'Appr1
        '
        Me.Appr1.Frozen = True
        Me.Appr1.HeaderText = "Appr Level 1"
        Me.Appr1.Name = "Appr1"
        '
        'Appr2
        '
        Me.Appr2.Frozen = True
        Me.Appr2.HeaderText = "Appr Level 2"
        Me.Appr2.Name = "Appr2"
        '
        'Appr3
        '
        Me.Appr3.Frozen = True
        Me.Appr3.HeaderText = "Appr Level 3"
        Me.Appr3.Name = "Appr3"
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
        Me.colStockNo.HeaderText = "Site No"
        Me.colStockNo.Name = "colStockNo"
        Me.colStockNo.ReadOnly = True
        Me.colStockNo.Width = 60
        '
        'colStockDesc
        '
        Me.colStockDesc.HeaderText = "Site Desc"
        Me.colStockDesc.Name = "colStockDesc"
        Me.colStockDesc.ReadOnly = True
        Me.colStockDesc.Width = 200
        '
        'colAdjValue
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colAdjValue.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAdjValue.HeaderText = "Level 1 Appr Info"
        Me.colAdjValue.Name = "colAdjValue"
        Me.colAdjValue.ReadOnly = True
        Me.colAdjValue.Width = 90
        '
        'colCancelAmt
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCancelAmt.DefaultCellStyle = DataGridViewCellStyle12
        Me.colCancelAmt.HeaderText = "Level 2 Appr Info"
        Me.colCancelAmt.Name = "colCancelAmt"
        Me.colCancelAmt.ReadOnly = True
        '
        'colCreditAmt
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCreditAmt.DefaultCellStyle = DataGridViewCellStyle13
        Me.colCreditAmt.HeaderText = "Level 3 Appr Info"
        Me.colCreditAmt.Name = "colCreditAmt"
        Me.colCreditAmt.ReadOnly = True
        '
        'colUnitPrice
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUnitPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.colUnitPrice.HeaderText = "GL mode"
        Me.colUnitPrice.Name = "colUnitPrice"
        Me.colUnitPrice.ReadOnly = True
        '
        'colSurcharge
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSurcharge.DefaultCellStyle = DataGridViewCellStyle15
        Me.colSurcharge.HeaderText = "Acct control"
        Me.colSurcharge.Name = "colSurcharge"
        Me.colSurcharge.ReadOnly = True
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
        'tsmViewIssueDetails
        '
        Me.tsmViewIssueDetails.Name = "tsmViewIssueDetails"
        Me.tsmViewIssueDetails.Size = New System.Drawing.Size(234, 22)
        Me.tsmViewIssueDetails.Text = "View issue details and approve"
        '
        'ucIssueApprovalSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Name = "ucIssueApprovalSearch"
        Me.Size = New System.Drawing.Size(783, 760)
        Me.cmsContext1.ResumeLayout(False)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.grpSite.ResumeLayout(False)
        Me.grpSite.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpIssueSelection.ResumeLayout(False)
        Me.grpIssueSelection.PerformLayout()
        Me.pnlSearchResults.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ttTFNewItem As System.Windows.Forms.ToolTip
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmDeleteIssue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grpSite As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSiteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtSite_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIssueNoTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIssueNoFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbReportSort As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents qdtEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qdtStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpIssueSelection As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkApproved_3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkApproved_2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkApproved_1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPending_3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPending_2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPending_1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents colDi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Appr1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Appr2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Appr3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colrDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCreditAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurcharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmViewIssueDetails As System.Windows.Forms.ToolStripMenuItem

End Class
