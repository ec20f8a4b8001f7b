<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModifyPL
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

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
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.txtReason = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQtyToBI = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQtyCancelled = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAcctCtrl = New System.Windows.Forms.Label()
        Me.lblGLMode = New System.Windows.Forms.Label()
        Me.lblLevel_3 = New System.Windows.Forms.Label()
        Me.lblLevel_2 = New System.Windows.Forms.Label()
        Me.lblLevel_1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblSiteNo = New System.Windows.Forms.Label()
        Me.lblSiteDesc = New System.Windows.Forms.Label()
        Me.lblIssueNo = New System.Windows.Forms.Label()
        Me.lblIssueDescription = New System.Windows.Forms.Label()
        Me.lblPLNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.lblQtyRequested = New System.Windows.Forms.Label()
        Me.txtQtyFilled = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPoNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyOrd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyRcv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyBor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFillTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDSPD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdIssueItem = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TeltanorPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdIssueItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.txtReason)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyToBI)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyCancelled)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox1)
        Me.TeltanorPanel1.Controls.Add(Me.lblCaption)
        Me.TeltanorPanel1.Controls.Add(Me.lblQtyRequested)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyFilled)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox2)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox3)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(12, 83)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(717, 485)
        Me.TeltanorPanel1.TabIndex = 16
        '
        'txtReason
        '
        Me.txtReason.AllowNegativeNumbers = False
        Me.txtReason.AssociateLabel = Nothing
        Me.txtReason.AssociateLabelAutoSize = False
        Me.txtReason.AssociateLabelHighlightOnFocus = False
        Me.txtReason.AssociateLabelPadding = 0
        Me.txtReason.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.before
        Me.txtReason.AssociateLabelText = Nothing
        Me.txtReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReason.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReason.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReason.ChangeBackColorOnFocus = True
        Me.txtReason.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.general
        Me.txtReason.Editable = True
        Me.txtReason.EnforceLowerCase = False
        Me.txtReason.EnforceNormalCase = False
        Me.txtReason.EnforceUpperCase = False
        Me.txtReason.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReason.HasAssociateLabel = False
        Me.txtReason.Location = New System.Drawing.Point(157, 454)
        Me.txtReason.MaxLength = 30
        Me.txtReason.MoneyPrecision = 2
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(222, 21)
        Me.txtReason.TabIndex = 291
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 458)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 292
        Me.Label3.Text = "Delivery slip message :"
        '
        'txtQtyToBI
        '
        Me.txtQtyToBI.AllowNegativeNumbers = False
        Me.txtQtyToBI.AssociateLabel = Nothing
        Me.txtQtyToBI.AssociateLabelAutoSize = False
        Me.txtQtyToBI.AssociateLabelHighlightOnFocus = False
        Me.txtQtyToBI.AssociateLabelPadding = 0
        Me.txtQtyToBI.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.before
        Me.txtQtyToBI.AssociateLabelText = Nothing
        Me.txtQtyToBI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyToBI.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyToBI.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyToBI.ChangeBackColorOnFocus = True
        Me.txtQtyToBI.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.general
        Me.txtQtyToBI.Editable = True
        Me.txtQtyToBI.EnforceLowerCase = False
        Me.txtQtyToBI.EnforceNormalCase = False
        Me.txtQtyToBI.EnforceUpperCase = False
        Me.txtQtyToBI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyToBI.HasAssociateLabel = False
        Me.txtQtyToBI.Location = New System.Drawing.Point(606, 415)
        Me.txtQtyToBI.MaxLength = 10
        Me.txtQtyToBI.MoneyPrecision = 2
        Me.txtQtyToBI.Name = "txtQtyToBI"
        Me.txtQtyToBI.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyToBI.TabIndex = 290
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(482, 419)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 289
        Me.Label1.Text = "Qty to back issue :"
        '
        'txtQtyCancelled
        '
        Me.txtQtyCancelled.AllowNegativeNumbers = False
        Me.txtQtyCancelled.AssociateLabel = Nothing
        Me.txtQtyCancelled.AssociateLabelAutoSize = False
        Me.txtQtyCancelled.AssociateLabelHighlightOnFocus = False
        Me.txtQtyCancelled.AssociateLabelPadding = 0
        Me.txtQtyCancelled.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.before
        Me.txtQtyCancelled.AssociateLabelText = Nothing
        Me.txtQtyCancelled.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyCancelled.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyCancelled.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyCancelled.ChangeBackColorOnFocus = True
        Me.txtQtyCancelled.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.general
        Me.txtQtyCancelled.Editable = True
        Me.txtQtyCancelled.EnforceLowerCase = False
        Me.txtQtyCancelled.EnforceNormalCase = False
        Me.txtQtyCancelled.EnforceUpperCase = False
        Me.txtQtyCancelled.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyCancelled.HasAssociateLabel = False
        Me.txtQtyCancelled.Location = New System.Drawing.Point(320, 415)
        Me.txtQtyCancelled.MaxLength = 10
        Me.txtQtyCancelled.MoneyPrecision = 2
        Me.txtQtyCancelled.Name = "txtQtyCancelled"
        Me.txtQtyCancelled.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyCancelled.TabIndex = 288
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblAcctCtrl)
        Me.GroupBox1.Controls.Add(Me.lblGLMode)
        Me.GroupBox1.Controls.Add(Me.lblLevel_3)
        Me.GroupBox1.Controls.Add(Me.lblLevel_2)
        Me.GroupBox1.Controls.Add(Me.lblLevel_1)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.lblSiteNo)
        Me.GroupBox1.Controls.Add(Me.lblSiteDesc)
        Me.GroupBox1.Controls.Add(Me.lblIssueNo)
        Me.GroupBox1.Controls.Add(Me.lblIssueDescription)
        Me.GroupBox1.Controls.Add(Me.lblPLNo)
        Me.GroupBox1.Controls.Add(Me.lblFY)
        Me.GroupBox1.Controls.Add(Me.lblWH)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(694, 103)
        Me.GroupBox1.TabIndex = 248
        Me.GroupBox1.TabStop = False
        '
        'lblAcctCtrl
        '
        Me.lblAcctCtrl.AutoSize = True
        Me.lblAcctCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctCtrl.Location = New System.Drawing.Point(341, 79)
        Me.lblAcctCtrl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAcctCtrl.Name = "lblAcctCtrl"
        Me.lblAcctCtrl.Size = New System.Drawing.Size(53, 13)
        Me.lblAcctCtrl.TabIndex = 238
        Me.lblAcctCtrl.Tag = "Acct Ctrl :  "
        Me.lblAcctCtrl.Text = "Acct Ctrl :"
        '
        'lblGLMode
        '
        Me.lblGLMode.AutoSize = True
        Me.lblGLMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGLMode.Location = New System.Drawing.Point(16, 79)
        Me.lblGLMode.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGLMode.Name = "lblGLMode"
        Me.lblGLMode.Size = New System.Drawing.Size(57, 13)
        Me.lblGLMode.TabIndex = 237
        Me.lblGLMode.Tag = "GL Mode :  "
        Me.lblGLMode.Text = "GL Mode :"
        '
        'lblLevel_3
        '
        Me.lblLevel_3.AutoSize = True
        Me.lblLevel_3.Location = New System.Drawing.Point(600, 79)
        Me.lblLevel_3.Name = "lblLevel_3"
        Me.lblLevel_3.Size = New System.Drawing.Size(48, 13)
        Me.lblLevel_3.TabIndex = 236
        Me.lblLevel_3.Tag = "Level 3 : "
        Me.lblLevel_3.Text = "Level 3 :"
        '
        'lblLevel_2
        '
        Me.lblLevel_2.AutoSize = True
        Me.lblLevel_2.Location = New System.Drawing.Point(600, 58)
        Me.lblLevel_2.Name = "lblLevel_2"
        Me.lblLevel_2.Size = New System.Drawing.Size(48, 13)
        Me.lblLevel_2.TabIndex = 235
        Me.lblLevel_2.Tag = "Level 2 : "
        Me.lblLevel_2.Text = "Level 2 :"
        '
        'lblLevel_1
        '
        Me.lblLevel_1.AutoSize = True
        Me.lblLevel_1.Location = New System.Drawing.Point(600, 38)
        Me.lblLevel_1.Name = "lblLevel_1"
        Me.lblLevel_1.Size = New System.Drawing.Size(48, 13)
        Me.lblLevel_1.TabIndex = 234
        Me.lblLevel_1.Tag = "Level 1 : "
        Me.lblLevel_1.Text = "Level 1 :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(594, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 233
        Me.Label20.Text = "Approval Status"
        '
        'lblSiteNo
        '
        Me.lblSiteNo.AutoSize = True
        Me.lblSiteNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteNo.Location = New System.Drawing.Point(22, 58)
        Me.lblSiteNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteNo.Name = "lblSiteNo"
        Me.lblSiteNo.Size = New System.Drawing.Size(51, 13)
        Me.lblSiteNo.TabIndex = 175
        Me.lblSiteNo.Tag = "Site No :  "
        Me.lblSiteNo.Text = "Site No : "
        '
        'lblSiteDesc
        '
        Me.lblSiteDesc.AutoSize = True
        Me.lblSiteDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteDesc.Location = New System.Drawing.Point(135, 58)
        Me.lblSiteDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteDesc.Name = "lblSiteDesc"
        Me.lblSiteDesc.Size = New System.Drawing.Size(59, 13)
        Me.lblSiteDesc.TabIndex = 176
        Me.lblSiteDesc.Tag = "Site Desc : "
        Me.lblSiteDesc.Text = "Site Desc :"
        '
        'lblIssueNo
        '
        Me.lblIssueNo.AutoSize = True
        Me.lblIssueNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueNo.Location = New System.Drawing.Point(18, 38)
        Me.lblIssueNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueNo.Name = "lblIssueNo"
        Me.lblIssueNo.Size = New System.Drawing.Size(55, 13)
        Me.lblIssueNo.TabIndex = 174
        Me.lblIssueNo.Tag = "Issue No : "
        Me.lblIssueNo.Text = "Issue No :"
        '
        'lblIssueDescription
        '
        Me.lblIssueDescription.AutoSize = True
        Me.lblIssueDescription.Location = New System.Drawing.Point(328, 38)
        Me.lblIssueDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueDescription.Name = "lblIssueDescription"
        Me.lblIssueDescription.Size = New System.Drawing.Size(66, 13)
        Me.lblIssueDescription.TabIndex = 170
        Me.lblIssueDescription.Tag = "Issue Desc : "
        Me.lblIssueDescription.Text = "Issue Desc :"
        '
        'lblPLNo
        '
        Me.lblPLNo.AutoSize = True
        Me.lblPLNo.Location = New System.Drawing.Point(352, 16)
        Me.lblPLNo.Name = "lblPLNo"
        Me.lblPLNo.Size = New System.Drawing.Size(43, 13)
        Me.lblPLNo.TabIndex = 172
        Me.lblPLNo.Tag = "PL No : "
        Me.lblPLNo.Text = "PL No :"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(47, 16)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(26, 13)
        Me.lblFY.TabIndex = 169
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(162, 16)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 171
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(158, 38)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(36, 13)
        Me.lblDate.TabIndex = 173
        Me.lblDate.Tag = "Date :  "
        Me.lblDate.Text = "Date :"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(30, 392)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(358, 16)
        Me.lblCaption.TabIndex = 287
        Me.lblCaption.Tag = ""
        Me.lblCaption.Text = "Qty requested =       Fill                    +              Cancel"
        '
        'lblQtyRequested
        '
        Me.lblQtyRequested.AutoSize = True
        Me.lblQtyRequested.Location = New System.Drawing.Point(52, 419)
        Me.lblQtyRequested.Name = "lblQtyRequested"
        Me.lblQtyRequested.Size = New System.Drawing.Size(76, 13)
        Me.lblQtyRequested.TabIndex = 286
        Me.lblQtyRequested.Text = "Qty to cancel :"
        '
        'txtQtyFilled
        '
        Me.txtQtyFilled.AllowNegativeNumbers = False
        Me.txtQtyFilled.AssociateLabel = Nothing
        Me.txtQtyFilled.AssociateLabelAutoSize = False
        Me.txtQtyFilled.AssociateLabelHighlightOnFocus = False
        Me.txtQtyFilled.AssociateLabelPadding = 0
        Me.txtQtyFilled.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.before
        Me.txtQtyFilled.AssociateLabelText = Nothing
        Me.txtQtyFilled.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyFilled.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyFilled.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyFilled.ChangeBackColorOnFocus = True
        Me.txtQtyFilled.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.[decimal]
        Me.txtQtyFilled.Editable = True
        Me.txtQtyFilled.EnforceLowerCase = False
        Me.txtQtyFilled.EnforceNormalCase = False
        Me.txtQtyFilled.EnforceUpperCase = False
        Me.txtQtyFilled.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyFilled.HasAssociateLabel = False
        Me.txtQtyFilled.Location = New System.Drawing.Point(157, 415)
        Me.txtQtyFilled.MaxLength = 10
        Me.txtQtyFilled.MoneyPrecision = 2
        Me.txtQtyFilled.Name = "txtQtyFilled"
        Me.txtQtyFilled.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyFilled.TabIndex = 285
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.grdSearchResults)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 253)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(695, 127)
        Me.GroupBox2.TabIndex = 269
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Picklist Item"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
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
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.colPoNo, Me.DataGridViewTextBoxColumn6, Me.colQtyOrd, Me.colQtyRcv, Me.colCancelAmt, Me.colQtyBor, Me.colVendorNo, Me.DataGridViewTextBoxColumn7, Me.colItemCost, Me.colOrderDate, Me.colFillTime, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.colDSPD, Me.colOrderDescription})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBox
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!)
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
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Courier New", 8.25!)
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(7, 19)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.ShowCellToolTips = False
        Me.grdSearchResults.Size = New System.Drawing.Size(682, 96)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 9
        Me.grdSearchResults.TabStop = False
        Me.grdSearchResults.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.DataGridViewTextBoxColumn3.HeaderText = "Picklist"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 69
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Sk No"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Sk description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 119
        '
        'colPoNo
        '
        Me.colPoNo.HeaderText = "Issue No"
        Me.colPoNo.Name = "colPoNo"
        Me.colPoNo.ReadOnly = True
        Me.colPoNo.Width = 69
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "Line"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'colQtyOrd
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyOrd.DefaultCellStyle = DataGridViewCellStyle8
        Me.colQtyOrd.HeaderText = "Qty"
        Me.colQtyOrd.Name = "colQtyOrd"
        Me.colQtyOrd.ReadOnly = True
        Me.colQtyOrd.Width = 53
        '
        'colQtyRcv
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcv.DefaultCellStyle = DataGridViewCellStyle9
        Me.colQtyRcv.HeaderText = "Fill Amt"
        Me.colQtyRcv.Name = "colQtyRcv"
        Me.colQtyRcv.ReadOnly = True
        Me.colQtyRcv.Width = 62
        '
        'colCancelAmt
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelAmt.DefaultCellStyle = DataGridViewCellStyle10
        Me.colCancelAmt.HeaderText = "Cancel Amt"
        Me.colCancelAmt.Name = "colCancelAmt"
        Me.colCancelAmt.ReadOnly = True
        Me.colCancelAmt.Width = 75
        '
        'colQtyBor
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyBor.DefaultCellStyle = DataGridViewCellStyle11
        Me.colQtyBor.HeaderText = "Backissue Amt"
        Me.colQtyBor.Name = "colQtyBor"
        Me.colQtyBor.ReadOnly = True
        Me.colQtyBor.Width = 113
        '
        'colVendorNo
        '
        Me.colVendorNo.HeaderText = "Site"
        Me.colVendorNo.Name = "colVendorNo"
        Me.colVendorNo.ReadOnly = True
        Me.colVendorNo.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Acct Class"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 94
        '
        'colItemCost
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCost.DefaultCellStyle = DataGridViewCellStyle12
        Me.colItemCost.HeaderText = "Cost"
        Me.colItemCost.Name = "colItemCost"
        Me.colItemCost.ReadOnly = True
        Me.colItemCost.Width = 60
        '
        'colOrderDate
        '
        Me.colOrderDate.HeaderText = "Fill date"
        Me.colOrderDate.Name = "colOrderDate"
        Me.colOrderDate.ReadOnly = True
        Me.colOrderDate.Width = 62
        '
        'colFillTime
        '
        Me.colFillTime.HeaderText = "Fill time"
        Me.colFillTime.Name = "colFillTime"
        Me.colFillTime.ReadOnly = True
        Me.colFillTime.Width = 62
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Date added"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 94
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Picklist print date"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 125
        '
        'colDSPD
        '
        Me.colDSPD.HeaderText = "Delivery slip print date"
        Me.colDSPD.Name = "colDSPD"
        Me.colDSPD.ReadOnly = True
        Me.colDSPD.Width = 157
        '
        'colOrderDescription
        '
        Me.colOrderDescription.HeaderText = "Delivery slip message"
        Me.colOrderDescription.Name = "colOrderDescription"
        Me.colOrderDescription.ReadOnly = True
        Me.colOrderDescription.Width = 119
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.grdIssueItem)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(695, 127)
        Me.GroupBox3.TabIndex = 250
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Issue Item"
        '
        'grdIssueItem
        '
        Me.grdIssueItem.AllowAddNew = False
        Me.grdIssueItem.AllowUserToAddRows = False
        Me.grdIssueItem.AllowUserToOrderColumns = True
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdIssueItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.grdIssueItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdIssueItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdIssueItem.ChangeCellOnRightClick = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdIssueItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdIssueItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdIssueItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colSiteNo, Me.colSiteName, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colIssueUnitPrice, Me.colQtyIssued, Me.colTotalCost, Me.colUOI, Me.colStatus, Me.colPLNo, Me.colAcctClass, Me.colBI, Me.colBIRecd, Me.colCancelled, Me.colCredited, Me.colNetQtyIssued, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdIssueItem.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBox
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdIssueItem.DefaultCellStyle = DataGridViewCellStyle15
        Me.grdIssueItem.Editable = False
        Me.grdIssueItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdIssueItem.FileSaveLocation = ""
        Me.grdIssueItem.GlobalGLDSYSDistrict = Nothing
        Me.grdIssueItem.GridBold = False
        Me.grdIssueItem.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdIssueItem.GrowingCombo = False
        Me.grdIssueItem.HeaderBold = False
        Me.grdIssueItem.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdIssueItem.ImportBypassRowsWithDuplicateData = False
        Me.grdIssueItem.ImportColumns = 0
        Me.grdIssueItem.ImportMaximumRows = 10000
        Me.grdIssueItem.InterceptTabs = True
        Me.grdIssueItem.JustCalculateNoOfPages = False
        Me.grdIssueItem.Location = New System.Drawing.Point(7, 21)
        Me.grdIssueItem.MultiSelect = False
        Me.grdIssueItem.Name = "grdIssueItem"
        Me.grdIssueItem.Persistence = False
        Me.grdIssueItem.PresetNewAccountClassColumnWithWildCards = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdIssueItem.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdIssueItem.RowHeadersVisible = False
        Me.grdIssueItem.RowHeight = 22
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdIssueItem.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.grdIssueItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdIssueItem.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdIssueItem.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdIssueItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdIssueItem.Size = New System.Drawing.Size(682, 96)
        Me.grdIssueItem.SmartCombo = False
        Me.grdIssueItem.TabIndex = 8
        Me.grdIssueItem.TabStop = False
        Me.grdIssueItem.WordWrap = True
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle18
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
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle19
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle20
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 94
        '
        'colQtyIssued
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle21
        Me.colQtyIssued.HeaderText = "Requisition Qty"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        Me.colQtyIssued.Width = 125
        '
        'colTotalCost
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle22
        Me.colTotalCost.HeaderText = "Total cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 69
        '
        'colUOI
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle23
        Me.colUOI.HeaderText = "UOI"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 53
        '
        'colStatus
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle24
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 74
        '
        'colPLNo
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPLNo.DefaultCellStyle = DataGridViewCellStyle25
        Me.colPLNo.HeaderText = "Picklist"
        Me.colPLNo.Name = "colPLNo"
        Me.colPLNo.ReadOnly = True
        Me.colPLNo.Width = 88
        '
        'colAcctClass
        '
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAcctClass.DefaultCellStyle = DataGridViewCellStyle26
        Me.colAcctClass.HeaderText = "Acct class"
        Me.colAcctClass.Name = "colAcctClass"
        Me.colAcctClass.ReadOnly = True
        Me.colAcctClass.Width = 94
        '
        'colBI
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBI.DefaultCellStyle = DataGridViewCellStyle27
        Me.colBI.HeaderText = "Backissues"
        Me.colBI.Name = "colBI"
        Me.colBI.ReadOnly = True
        Me.colBI.Width = 102
        '
        'colBIRecd
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBIRecd.DefaultCellStyle = DataGridViewCellStyle28
        Me.colBIRecd.HeaderText = "Backissues Recd"
        Me.colBIRecd.Name = "colBIRecd"
        Me.colBIRecd.ReadOnly = True
        Me.colBIRecd.Width = 125
        '
        'colCancelled
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle29
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 113
        '
        'colCredited
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCredited.DefaultCellStyle = DataGridViewCellStyle30
        Me.colCredited.HeaderText = "Credited Qty"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.Width = 88
        '
        'colNetQtyIssued
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNetQtyIssued.DefaultCellStyle = DataGridViewCellStyle31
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
        'frmModifyPL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 598)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmModifyPL"
        Me.Text = "Modify Picklist"
        Me.Controls.SetChildIndex(Me.TeltanorPanel1, 0)
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdIssueItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSiteNo As System.Windows.Forms.Label
    Friend WithEvents lblSiteDesc As System.Windows.Forms.Label
    Friend WithEvents lblIssueNo As System.Windows.Forms.Label
    Friend WithEvents lblIssueDescription As System.Windows.Forms.Label
    Friend WithEvents lblPLNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblLevel_3 As System.Windows.Forms.Label
    Friend WithEvents lblLevel_2 As System.Windows.Forms.Label
    Friend WithEvents lblLevel_1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdIssueItem As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colWH As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDescription As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueUnitPrice As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyIssued As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalCost As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOI As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPLNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctClass As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBI As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBIRecd As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredited As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAcctCtrl As Windows.Forms.Label
    Friend WithEvents lblGLMode As Windows.Forms.Label
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents DataGridViewTextBoxColumn1 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPoNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyOrd As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcv As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelAmt As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyBor As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorNo As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCost As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFillTime As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDSPD As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDescription As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtReason As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents txtQtyToBI As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents txtQtyCancelled As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblCaption As Windows.Forms.Label
    Friend WithEvents lblQtyRequested As Windows.Forms.Label
    Friend WithEvents txtQtyFilled As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
End Class
