<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackIssueInfo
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
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblSoH = New System.Windows.Forms.Label()
        Me.lblRemainingBI = New System.Windows.Forms.Label()
        Me.lblBICost = New System.Windows.Forms.Label()
        Me.lblBIPrice = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTotalFee = New System.Windows.Forms.Label()
        Me.lblAvailableToCredit = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblTotalCredits = New System.Windows.Forms.Label()
        Me.txtIssueBack = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBIDescription = New System.Windows.Forms.Label()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.lblAcctClass = New System.Windows.Forms.Label()
        Me.lblLineNo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblSkNo = New System.Windows.Forms.Label()
        Me.lblBackIssued = New System.Windows.Forms.Label()
        Me.lblStockDesc = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblAcctClassHeader = New System.Windows.Forms.Label()
        Me.lblCancels = New System.Windows.Forms.Label()
        Me.lblBIRcv = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblUOI = New System.Windows.Forms.Label()
        Me.lblIssueQty = New System.Windows.Forms.Label()
        Me.lblIssuePrice = New System.Windows.Forms.Label()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.lblNetIssued = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblIssueNo = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblAcctCtrl = New System.Windows.Forms.Label()
        Me.lblGLMode = New System.Windows.Forms.Label()
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.lblSiteNo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblIssueDescription = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.lblApprovalTime_3 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_3 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_3 = New System.Windows.Forms.Label()
        Me.lblApprovalTime_2 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_2 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_2 = New System.Windows.Forms.Label()
        Me.lblApprovalTime_1 = New System.Windows.Forms.Label()
        Me.lblApprovalDate_1 = New System.Windows.Forms.Label()
        Me.lblApprovalStatus_1 = New System.Windows.Forms.Label()
        Me.pnlSearchParms.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 82)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(943, 472)
        Me.pnlSearchParms.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lblSoH)
        Me.GroupBox3.Controls.Add(Me.lblRemainingBI)
        Me.GroupBox3.Controls.Add(Me.lblBICost)
        Me.GroupBox3.Controls.Add(Me.lblBIPrice)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lblTotalFee)
        Me.GroupBox3.Controls.Add(Me.lblAvailableToCredit)
        Me.GroupBox3.Controls.Add(Me.lblQty)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.lblTotalCredits)
        Me.GroupBox3.Controls.Add(Me.txtIssueBack)
        Me.GroupBox3.Controls.Add(Me.qdtDate)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(18, 361)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(912, 98)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = ""
        Me.GroupBox3.Text = "Issue back information"
        '
        'lblSoH
        '
        Me.lblSoH.BackColor = System.Drawing.Color.Transparent
        Me.lblSoH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSoH.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSoH.Location = New System.Drawing.Point(635, 39)
        Me.lblSoH.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSoH.Name = "lblSoH"
        Me.lblSoH.Size = New System.Drawing.Size(99, 13)
        Me.lblSoH.TabIndex = 286
        Me.lblSoH.Tag = ""
        Me.lblSoH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemainingBI
        '
        Me.lblRemainingBI.BackColor = System.Drawing.Color.Transparent
        Me.lblRemainingBI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemainingBI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemainingBI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemainingBI.Location = New System.Drawing.Point(490, 39)
        Me.lblRemainingBI.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRemainingBI.Name = "lblRemainingBI"
        Me.lblRemainingBI.Size = New System.Drawing.Size(99, 13)
        Me.lblRemainingBI.TabIndex = 285
        Me.lblRemainingBI.Tag = ""
        Me.lblRemainingBI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBICost
        '
        Me.lblBICost.BackColor = System.Drawing.Color.Transparent
        Me.lblBICost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBICost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBICost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBICost.Location = New System.Drawing.Point(345, 40)
        Me.lblBICost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBICost.Name = "lblBICost"
        Me.lblBICost.Size = New System.Drawing.Size(99, 13)
        Me.lblBICost.TabIndex = 284
        Me.lblBICost.Tag = ""
        Me.lblBICost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBIPrice
        '
        Me.lblBIPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblBIPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBIPrice.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIPrice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBIPrice.Location = New System.Drawing.Point(200, 39)
        Me.lblBIPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBIPrice.Name = "lblBIPrice"
        Me.lblBIPrice.Size = New System.Drawing.Size(99, 13)
        Me.lblBIPrice.TabIndex = 283
        Me.lblBIPrice.Tag = ""
        Me.lblBIPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(268, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 273
        Me.Label4.Tag = ""
        Me.Label4.Text = "Price"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(156, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 268
        Me.Label3.Tag = ""
        Me.Label3.Text = "Qty"
        '
        'lblTotalFee
        '
        Me.lblTotalFee.AutoSize = True
        Me.lblTotalFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalFee.Location = New System.Drawing.Point(657, 16)
        Me.lblTotalFee.Name = "lblTotalFee"
        Me.lblTotalFee.Size = New System.Drawing.Size(77, 13)
        Me.lblTotalFee.TabIndex = 272
        Me.lblTotalFee.Tag = ""
        Me.lblTotalFee.Text = "Stock on hand"
        '
        'lblAvailableToCredit
        '
        Me.lblAvailableToCredit.AutoSize = True
        Me.lblAvailableToCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailableToCredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvailableToCredit.Location = New System.Drawing.Point(476, 16)
        Me.lblAvailableToCredit.Name = "lblAvailableToCredit"
        Me.lblAvailableToCredit.Size = New System.Drawing.Size(113, 13)
        Me.lblAvailableToCredit.TabIndex = 268
        Me.lblAvailableToCredit.Tag = ""
        Me.lblAvailableToCredit.Text = "Remaining backissues"
        '
        'lblQty
        '
        Me.lblQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQty.Location = New System.Drawing.Point(6, 39)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(73, 13)
        Me.lblQty.TabIndex = 0
        Me.lblQty.Text = "Issue back :"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(43, 67)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(36, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Date :"
        '
        'lblTotalCredits
        '
        Me.lblTotalCredits.AutoSize = True
        Me.lblTotalCredits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCredits.Location = New System.Drawing.Point(416, 16)
        Me.lblTotalCredits.Name = "lblTotalCredits"
        Me.lblTotalCredits.Size = New System.Drawing.Size(28, 13)
        Me.lblTotalCredits.TabIndex = 267
        Me.lblTotalCredits.Tag = ""
        Me.lblTotalCredits.Text = "Cost"
        '
        'txtIssueBack
        '
        Me.txtIssueBack.AllowNegativeNumbers = False
        Me.txtIssueBack.AssociateLabel = Nothing
        Me.txtIssueBack.AssociateLabelAutoSize = False
        Me.txtIssueBack.AssociateLabelHighlightOnFocus = False
        Me.txtIssueBack.AssociateLabelPadding = 0
        Me.txtIssueBack.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIssueBack.AssociateLabelText = Nothing
        Me.txtIssueBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueBack.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIssueBack.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIssueBack.ChangeBackColorOnFocus = True
        Me.txtIssueBack.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.DecimalMoney9
        Me.txtIssueBack.Editable = True
        Me.txtIssueBack.EnforceLowerCase = False
        Me.txtIssueBack.EnforceNormalCase = False
        Me.txtIssueBack.EnforceUpperCase = False
        Me.txtIssueBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIssueBack.HasAssociateLabel = False
        Me.txtIssueBack.Location = New System.Drawing.Point(96, 35)
        Me.txtIssueBack.MaxLength = 10
        Me.txtIssueBack.MoneyPrecision = 2
        Me.txtIssueBack.Name = "txtIssueBack"
        Me.txtIssueBack.Size = New System.Drawing.Size(85, 20)
        Me.txtIssueBack.TabIndex = 0
        Me.txtIssueBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qdtDate
        '
        Me.qdtDate.AssociateLabel = Nothing
        Me.qdtDate.AssociateLabelAutoSize = False
        Me.qdtDate.AssociateLabelHighlightOnFocus = False
        Me.qdtDate.AssociateLabelPadding = 0
        Me.qdtDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtDate.AssociateLabelText = Nothing
        Me.qdtDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TodaysDate
        Me.qdtDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MainView
        Me.qdtDate.Editable = True
        Me.qdtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qdtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtDate.HasAssociateLabel = False
        Me.qdtDate.Location = New System.Drawing.Point(96, 63)
        Me.qdtDate.Name = "qdtDate"
        Me.qdtDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.qdtDate.TabIndex = 1
        Me.qdtDate.TabStop = False
        Me.qdtDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblBIDescription)
        Me.GroupBox2.Controls.Add(Me.lblCredits)
        Me.GroupBox2.Controls.Add(Me.lblAcctClass)
        Me.GroupBox2.Controls.Add(Me.lblLineNo)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblSkNo)
        Me.GroupBox2.Controls.Add(Me.lblBackIssued)
        Me.GroupBox2.Controls.Add(Me.lblStockDesc)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.lblAcctClassHeader)
        Me.GroupBox2.Controls.Add(Me.lblCancels)
        Me.GroupBox2.Controls.Add(Me.lblBIRcv)
        Me.GroupBox2.Controls.Add(Me.lblStatus)
        Me.GroupBox2.Controls.Add(Me.lblUOI)
        Me.GroupBox2.Controls.Add(Me.lblIssueQty)
        Me.GroupBox2.Controls.Add(Me.lblIssuePrice)
        Me.GroupBox2.Controls.Add(Me.lblCost)
        Me.GroupBox2.Controls.Add(Me.lblNetIssued)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 217)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(912, 138)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Issue detail information"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(412, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 298
        Me.Label1.Tag = ""
        Me.Label1.Text = "BI Desc :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBIDescription
        '
        Me.lblBIDescription.AutoSize = True
        Me.lblBIDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIDescription.Location = New System.Drawing.Point(463, 78)
        Me.lblBIDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBIDescription.Name = "lblBIDescription"
        Me.lblBIDescription.Size = New System.Drawing.Size(287, 15)
        Me.lblBIDescription.TabIndex = 297
        Me.lblBIDescription.Text = "........................................"
        Me.lblBIDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCredits
        '
        Me.lblCredits.AutoSize = True
        Me.lblCredits.Location = New System.Drawing.Point(486, 118)
        Me.lblCredits.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(45, 13)
        Me.lblCredits.TabIndex = 296
        Me.lblCredits.Tag = "Credits : "
        Me.lblCredits.Text = "Credits :"
        '
        'lblAcctClass
        '
        Me.lblAcctClass.AutoSize = True
        Me.lblAcctClass.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClass.Location = New System.Drawing.Point(25, 92)
        Me.lblAcctClass.Name = "lblAcctClass"
        Me.lblAcctClass.Size = New System.Drawing.Size(259, 14)
        Me.lblAcctClass.TabIndex = 295
        Me.lblAcctClass.Text = "------------------------------------"
        '
        'lblLineNo
        '
        Me.lblLineNo.BackColor = System.Drawing.Color.Transparent
        Me.lblLineNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLineNo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineNo.Location = New System.Drawing.Point(18, 45)
        Me.lblLineNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLineNo.Name = "lblLineNo"
        Me.lblLineNo.Size = New System.Drawing.Size(33, 13)
        Me.lblLineNo.TabIndex = 294
        Me.lblLineNo.Tag = ""
        Me.lblLineNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 293
        Me.Label11.Text = "Line"
        '
        'lblSkNo
        '
        Me.lblSkNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSkNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSkNo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkNo.Location = New System.Drawing.Point(59, 45)
        Me.lblSkNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkNo.Name = "lblSkNo"
        Me.lblSkNo.Size = New System.Drawing.Size(59, 13)
        Me.lblSkNo.TabIndex = 292
        Me.lblSkNo.Tag = ""
        Me.lblSkNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackIssued
        '
        Me.lblBackIssued.AutoSize = True
        Me.lblBackIssued.Location = New System.Drawing.Point(15, 118)
        Me.lblBackIssued.Name = "lblBackIssued"
        Me.lblBackIssued.Size = New System.Drawing.Size(71, 13)
        Me.lblBackIssued.TabIndex = 291
        Me.lblBackIssued.Tag = "Back issued :  "
        Me.lblBackIssued.Text = "Back issued :"
        '
        'lblStockDesc
        '
        Me.lblStockDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStockDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStockDesc.Location = New System.Drawing.Point(126, 45)
        Me.lblStockDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockDesc.Name = "lblStockDesc"
        Me.lblStockDesc.Size = New System.Drawing.Size(230, 13)
        Me.lblStockDesc.TabIndex = 290
        Me.lblStockDesc.Tag = ""
        Me.lblStockDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(412, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 275
        Me.Label9.Text = "Issue Qty"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(123, 25)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 289
        Me.Label23.Text = "Stock Description"
        '
        'lblAcctClassHeader
        '
        Me.lblAcctClassHeader.AutoSize = True
        Me.lblAcctClassHeader.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader.ForeColor = System.Drawing.Color.Maroon
        Me.lblAcctClassHeader.Location = New System.Drawing.Point(25, 78)
        Me.lblAcctClassHeader.Name = "lblAcctClassHeader"
        Me.lblAcctClassHeader.Size = New System.Drawing.Size(259, 14)
        Me.lblAcctClassHeader.TabIndex = 288
        Me.lblAcctClassHeader.Text = "------------------------------------"
        '
        'lblCancels
        '
        Me.lblCancels.AutoSize = True
        Me.lblCancels.Location = New System.Drawing.Point(334, 118)
        Me.lblCancels.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCancels.Name = "lblCancels"
        Me.lblCancels.Size = New System.Drawing.Size(51, 13)
        Me.lblCancels.TabIndex = 287
        Me.lblCancels.Tag = "Cancels : "
        Me.lblCancels.Text = "Cancels :"
        '
        'lblBIRcv
        '
        Me.lblBIRcv.AutoSize = True
        Me.lblBIRcv.Location = New System.Drawing.Point(187, 118)
        Me.lblBIRcv.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBIRcv.Name = "lblBIRcv"
        Me.lblBIRcv.Size = New System.Drawing.Size(46, 13)
        Me.lblBIRcv.TabIndex = 286
        Me.lblBIRcv.Tag = "BI Rcv : "
        Me.lblBIRcv.Text = "BI Rcv :"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(798, 45)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(105, 13)
        Me.lblStatus.TabIndex = 285
        Me.lblStatus.Tag = ""
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUOI
        '
        Me.lblUOI.BackColor = System.Drawing.Color.Transparent
        Me.lblUOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUOI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOI.Location = New System.Drawing.Point(685, 45)
        Me.lblUOI.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUOI.Name = "lblUOI"
        Me.lblUOI.Size = New System.Drawing.Size(105, 13)
        Me.lblUOI.TabIndex = 284
        Me.lblUOI.Tag = ""
        Me.lblUOI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIssueQty
        '
        Me.lblIssueQty.BackColor = System.Drawing.Color.Transparent
        Me.lblIssueQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIssueQty.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueQty.Location = New System.Drawing.Point(364, 45)
        Me.lblIssueQty.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueQty.Name = "lblIssueQty"
        Me.lblIssueQty.Size = New System.Drawing.Size(99, 13)
        Me.lblIssueQty.TabIndex = 283
        Me.lblIssueQty.Tag = ""
        Me.lblIssueQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIssuePrice
        '
        Me.lblIssuePrice.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIssuePrice.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuePrice.Location = New System.Drawing.Point(471, 45)
        Me.lblIssuePrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssuePrice.Name = "lblIssuePrice"
        Me.lblIssuePrice.Size = New System.Drawing.Size(99, 13)
        Me.lblIssuePrice.TabIndex = 282
        Me.lblIssuePrice.Tag = ""
        Me.lblIssuePrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCost
        '
        Me.lblCost.BackColor = System.Drawing.Color.Transparent
        Me.lblCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.Location = New System.Drawing.Point(578, 45)
        Me.lblCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(99, 13)
        Me.lblCost.TabIndex = 281
        Me.lblCost.Tag = ""
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetIssued
        '
        Me.lblNetIssued.AutoSize = True
        Me.lblNetIssued.Location = New System.Drawing.Point(633, 118)
        Me.lblNetIssued.Name = "lblNetIssued"
        Me.lblNetIssued.Size = New System.Drawing.Size(63, 13)
        Me.lblNetIssued.TabIndex = 280
        Me.lblNetIssued.Tag = "Net issued : "
        Me.lblNetIssued.Text = "Net issued :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(832, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 279
        Me.Label39.Text = "Status"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(709, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 13)
        Me.Label38.TabIndex = 278
        Me.Label38.Text = "UOI Desc"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(649, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 277
        Me.Label8.Text = "Cost"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(512, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 276
        Me.Label36.Text = "Issue price"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(56, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 274
        Me.Label30.Text = "Stock No"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblWHName)
        Me.GroupBox1.Controls.Add(Me.lblFY)
        Me.GroupBox1.Controls.Add(Me.lblIssueNo)
        Me.GroupBox1.Controls.Add(Me.lblWH)
        Me.GroupBox1.Controls.Add(Me.lblAcctCtrl)
        Me.GroupBox1.Controls.Add(Me.lblGLMode)
        Me.GroupBox1.Controls.Add(Me.lblSiteName)
        Me.GroupBox1.Controls.Add(Me.lblSiteNo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblIssueDescription)
        Me.GroupBox1.Controls.Add(Me.lblIssueDate)
        Me.GroupBox1.Controls.Add(Me.lblApprovalTime_3)
        Me.GroupBox1.Controls.Add(Me.lblApprovalDate_3)
        Me.GroupBox1.Controls.Add(Me.lblApprovalStatus_3)
        Me.GroupBox1.Controls.Add(Me.lblApprovalTime_2)
        Me.GroupBox1.Controls.Add(Me.lblApprovalDate_2)
        Me.GroupBox1.Controls.Add(Me.lblApprovalStatus_2)
        Me.GroupBox1.Controls.Add(Me.lblApprovalTime_1)
        Me.GroupBox1.Controls.Add(Me.lblApprovalDate_1)
        Me.GroupBox1.Controls.Add(Me.lblApprovalStatus_1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(912, 194)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Issue header information"
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(262, 27)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(119, 15)
        Me.lblWHName.TabIndex = 213
        Me.lblWHName.Text = "................"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(82, 29)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(26, 13)
        Me.lblFY.TabIndex = 210
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblIssueNo
        '
        Me.lblIssueNo.AutoSize = True
        Me.lblIssueNo.Location = New System.Drawing.Point(445, 30)
        Me.lblIssueNo.Name = "lblIssueNo"
        Me.lblIssueNo.Size = New System.Drawing.Size(55, 13)
        Me.lblIssueNo.TabIndex = 212
        Me.lblIssueNo.Tag = "Issue No : "
        Me.lblIssueNo.Text = "Issue No :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(197, 29)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 211
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblAcctCtrl
        '
        Me.lblAcctCtrl.AutoSize = True
        Me.lblAcctCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctCtrl.Location = New System.Drawing.Point(447, 54)
        Me.lblAcctCtrl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAcctCtrl.Name = "lblAcctCtrl"
        Me.lblAcctCtrl.Size = New System.Drawing.Size(53, 13)
        Me.lblAcctCtrl.TabIndex = 209
        Me.lblAcctCtrl.Tag = "Acct Ctrl :  "
        Me.lblAcctCtrl.Text = "Acct Ctrl :"
        '
        'lblGLMode
        '
        Me.lblGLMode.AutoSize = True
        Me.lblGLMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGLMode.Location = New System.Drawing.Point(172, 53)
        Me.lblGLMode.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGLMode.Name = "lblGLMode"
        Me.lblGLMode.Size = New System.Drawing.Size(57, 13)
        Me.lblGLMode.TabIndex = 208
        Me.lblGLMode.Tag = "GL Mode :  "
        Me.lblGLMode.Text = "GL Mode :"
        '
        'lblSiteName
        '
        Me.lblSiteName.AutoSize = True
        Me.lblSiteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteName.Location = New System.Drawing.Point(440, 101)
        Me.lblSiteName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.Size = New System.Drawing.Size(60, 13)
        Me.lblSiteName.TabIndex = 207
        Me.lblSiteName.Tag = "Site name : "
        Me.lblSiteName.Text = "Site name :"
        '
        'lblSiteNo
        '
        Me.lblSiteNo.AutoSize = True
        Me.lblSiteNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteNo.Location = New System.Drawing.Point(57, 101)
        Me.lblSiteNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteNo.Name = "lblSiteNo"
        Me.lblSiteNo.Size = New System.Drawing.Size(51, 13)
        Me.lblSiteNo.TabIndex = 206
        Me.lblSiteNo.Tag = "Site No :  "
        Me.lblSiteNo.Text = "Site No : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 77)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 205
        Me.Label5.Tag = ""
        Me.Label5.Text = "Issue Desc :"
        '
        'lblIssueDescription
        '
        Me.lblIssueDescription.AutoSize = True
        Me.lblIssueDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDescription.Location = New System.Drawing.Point(108, 76)
        Me.lblIssueDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueDescription.Name = "lblIssueDescription"
        Me.lblIssueDescription.Size = New System.Drawing.Size(287, 15)
        Me.lblIssueDescription.TabIndex = 204
        Me.lblIssueDescription.Text = "........................................"
        Me.lblIssueDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssueDate
        '
        Me.lblIssueDate.AutoSize = True
        Me.lblIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDate.Location = New System.Drawing.Point(56, 53)
        Me.lblIssueDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(52, 13)
        Me.lblIssueDate.TabIndex = 203
        Me.lblIssueDate.Tag = "Issue Dt :  "
        Me.lblIssueDate.Text = "Issue Dt :"
        '
        'lblApprovalTime_3
        '
        Me.lblApprovalTime_3.AutoSize = True
        Me.lblApprovalTime_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_3.Location = New System.Drawing.Point(461, 171)
        Me.lblApprovalTime_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_3.Name = "lblApprovalTime_3"
        Me.lblApprovalTime_3.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_3.TabIndex = 202
        Me.lblApprovalTime_3.Tag = "Time  : "
        Me.lblApprovalTime_3.Text = "Time  :"
        '
        'lblApprovalDate_3
        '
        Me.lblApprovalDate_3.AutoSize = True
        Me.lblApprovalDate_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_3.Location = New System.Drawing.Point(196, 171)
        Me.lblApprovalDate_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_3.Name = "lblApprovalDate_3"
        Me.lblApprovalDate_3.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_3.TabIndex = 201
        Me.lblApprovalDate_3.Tag = "Date:  "
        Me.lblApprovalDate_3.Text = "Date:"
        '
        'lblApprovalStatus_3
        '
        Me.lblApprovalStatus_3.AutoSize = True
        Me.lblApprovalStatus_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_3.Location = New System.Drawing.Point(13, 171)
        Me.lblApprovalStatus_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_3.Name = "lblApprovalStatus_3"
        Me.lblApprovalStatus_3.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_3.TabIndex = 200
        Me.lblApprovalStatus_3.Tag = "Approval status 3 : "
        Me.lblApprovalStatus_3.Text = "Approval status 3 :"
        '
        'lblApprovalTime_2
        '
        Me.lblApprovalTime_2.AutoSize = True
        Me.lblApprovalTime_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_2.Location = New System.Drawing.Point(461, 148)
        Me.lblApprovalTime_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_2.Name = "lblApprovalTime_2"
        Me.lblApprovalTime_2.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_2.TabIndex = 199
        Me.lblApprovalTime_2.Tag = "Time  : "
        Me.lblApprovalTime_2.Text = "Time  :"
        '
        'lblApprovalDate_2
        '
        Me.lblApprovalDate_2.AutoSize = True
        Me.lblApprovalDate_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_2.Location = New System.Drawing.Point(196, 148)
        Me.lblApprovalDate_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_2.Name = "lblApprovalDate_2"
        Me.lblApprovalDate_2.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_2.TabIndex = 198
        Me.lblApprovalDate_2.Tag = "Date:  "
        Me.lblApprovalDate_2.Text = "Date:"
        '
        'lblApprovalStatus_2
        '
        Me.lblApprovalStatus_2.AutoSize = True
        Me.lblApprovalStatus_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_2.Location = New System.Drawing.Point(13, 148)
        Me.lblApprovalStatus_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_2.Name = "lblApprovalStatus_2"
        Me.lblApprovalStatus_2.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_2.TabIndex = 197
        Me.lblApprovalStatus_2.Tag = "Approval status 2 : "
        Me.lblApprovalStatus_2.Text = "Approval status 2 :"
        '
        'lblApprovalTime_1
        '
        Me.lblApprovalTime_1.AutoSize = True
        Me.lblApprovalTime_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalTime_1.Location = New System.Drawing.Point(461, 125)
        Me.lblApprovalTime_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalTime_1.Name = "lblApprovalTime_1"
        Me.lblApprovalTime_1.Size = New System.Drawing.Size(39, 13)
        Me.lblApprovalTime_1.TabIndex = 196
        Me.lblApprovalTime_1.Tag = "Time  : "
        Me.lblApprovalTime_1.Text = "Time  :"
        '
        'lblApprovalDate_1
        '
        Me.lblApprovalDate_1.AutoSize = True
        Me.lblApprovalDate_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalDate_1.Location = New System.Drawing.Point(196, 125)
        Me.lblApprovalDate_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalDate_1.Name = "lblApprovalDate_1"
        Me.lblApprovalDate_1.Size = New System.Drawing.Size(33, 13)
        Me.lblApprovalDate_1.TabIndex = 195
        Me.lblApprovalDate_1.Tag = "Date:  "
        Me.lblApprovalDate_1.Text = "Date:"
        '
        'lblApprovalStatus_1
        '
        Me.lblApprovalStatus_1.AutoSize = True
        Me.lblApprovalStatus_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_1.Location = New System.Drawing.Point(13, 125)
        Me.lblApprovalStatus_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_1.Name = "lblApprovalStatus_1"
        Me.lblApprovalStatus_1.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_1.TabIndex = 194
        Me.lblApprovalStatus_1.Tag = "Approval status 1 : "
        Me.lblApprovalStatus_1.Text = "Approval status 1 :"
        '
        'frmBackIssueInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(967, 580)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmBackIssueInfo"
        Me.Text = "Back issue resolution"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalFee As System.Windows.Forms.Label
    Friend WithEvents lblAvailableToCredit As System.Windows.Forms.Label
    Friend WithEvents lblTotalCredits As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents qdtDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtIssueBack As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblApprovalTime_3 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalDate_3 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalStatus_3 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalTime_2 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalDate_2 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalStatus_2 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalTime_1 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalDate_1 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalStatus_1 As System.Windows.Forms.Label
    Friend WithEvents lblAcctCtrl As System.Windows.Forms.Label
    Friend WithEvents lblGLMode As System.Windows.Forms.Label
    Friend WithEvents lblSiteName As System.Windows.Forms.Label
    Friend WithEvents lblSiteNo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIssueDescription As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblIssueNo As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblAcctClass As System.Windows.Forms.Label
    Friend WithEvents lblLineNo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSkNo As System.Windows.Forms.Label
    Friend WithEvents lblBackIssued As System.Windows.Forms.Label
    Friend WithEvents lblStockDesc As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblAcctClassHeader As System.Windows.Forms.Label
    Friend WithEvents lblCancels As System.Windows.Forms.Label
    Friend WithEvents lblBIRcv As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblUOI As System.Windows.Forms.Label
    Friend WithEvents lblIssueQty As System.Windows.Forms.Label
    Friend WithEvents lblIssuePrice As System.Windows.Forms.Label
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents lblNetIssued As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblCredits As System.Windows.Forms.Label
    Friend WithEvents lblSoH As System.Windows.Forms.Label
    Friend WithEvents lblRemainingBI As System.Windows.Forms.Label
    Friend WithEvents lblBICost As System.Windows.Forms.Label
    Friend WithEvents lblBIPrice As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBIDescription As System.Windows.Forms.Label
End Class
