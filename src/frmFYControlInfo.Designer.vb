<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFYControlInfo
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbStatus = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTr_1 = New System.Windows.Forms.Label()
        Me.qdtStart_1 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_1 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_2 = New System.Windows.Forms.Label()
        Me.qdtStart_2 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_2 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_3 = New System.Windows.Forms.Label()
        Me.qdtStart_3 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_3 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_4 = New System.Windows.Forms.Label()
        Me.qdtStart_4 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_4 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_5 = New System.Windows.Forms.Label()
        Me.qdtStart_5 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_5 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_6 = New System.Windows.Forms.Label()
        Me.qdtStart_6 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_6 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_7 = New System.Windows.Forms.Label()
        Me.qdtStart_7 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_7 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_8 = New System.Windows.Forms.Label()
        Me.qdtStart_8 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_8 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.lblTr_9 = New System.Windows.Forms.Label()
        Me.qdtStart_9 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtEnd_9 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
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
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.cmbStatus)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_1)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_1)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_1)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_2)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_2)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_2)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_3)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_3)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_3)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_4)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_4)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_4)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_5)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_5)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_5)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_6)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_6)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_6)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_7)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_7)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_7)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_8)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_8)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_8)
        Me.pnlSearchParms.Controls.Add(Me.lblTr_9)
        Me.pnlSearchParms.Controls.Add(Me.qdtStart_9)
        Me.pnlSearchParms.Controls.Add(Me.qdtEnd_9)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(31, 96)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(557, 470)
        Me.pnlSearchParms.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Warehouse :"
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
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(147, 20)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(22, 21)
        Me.txtWH.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = False
        Me.lblWHName.Location = New System.Drawing.Point(180, 24)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(200, 13)
        Me.lblWHName.TabIndex = 21
        Me.lblWHName.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(112, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "FY :"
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
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(147, 48)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Status :"
        '
        'cmbStatus
        '
        Me.cmbStatus.AssociateLabel = Nothing
        Me.cmbStatus.AssociateLabelAutoSize = False
        Me.cmbStatus.AssociateLabelHighlightOnFocus = False
        Me.cmbStatus.AssociateLabelPadding = 0
        Me.cmbStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.cmbStatus.AssociateLabelText = Nothing
        Me.cmbStatus.BackColor = System.Drawing.Color.White
        Me.cmbStatus.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Editable = True
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.GrowOnGotFocus = False
        Me.cmbStatus.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbStatus.HasAssociateLabel = False
        Me.cmbStatus.IsMasterFile = False
        Me.cmbStatus.Location = New System.Drawing.Point(147, 76)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(100, 21)
        Me.cmbStatus.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Transaction date ranges"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(147, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "From"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(267, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "To"
        '
        'lblTr_1
        '
        Me.lblTr_1.AutoSize = True
        Me.lblTr_1.Location = New System.Drawing.Point(38, 150)
        Me.lblTr_1.Name = "lblTr_1"
        Me.lblTr_1.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_1.TabIndex = 41
        Me.lblTr_1.Text = "Stores :"
        '
        'qdtStart_1
        '
        Me.qdtStart_1.AssociateLabel = Nothing
        Me.qdtStart_1.AssociateLabelAutoSize = False
        Me.qdtStart_1.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_1.AssociateLabelPadding = 0
        Me.qdtStart_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_1.AssociateLabelText = Nothing
        Me.qdtStart_1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_1.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_1.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_1.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_1.Editable = True
        Me.qdtStart_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_1.HasAssociateLabel = False
        Me.qdtStart_1.Location = New System.Drawing.Point(147, 146)
        Me.qdtStart_1.Name = "qdtStart_1"
        Me.qdtStart_1.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_1.TabIndex = 3
        '
        'qdtEnd_1
        '
        Me.qdtEnd_1.AssociateLabel = Nothing
        Me.qdtEnd_1.AssociateLabelAutoSize = False
        Me.qdtEnd_1.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_1.AssociateLabelPadding = 0
        Me.qdtEnd_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_1.AssociateLabelText = Nothing
        Me.qdtEnd_1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_1.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_1.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_1.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_1.Editable = True
        Me.qdtEnd_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_1.HasAssociateLabel = False
        Me.qdtEnd_1.Location = New System.Drawing.Point(267, 146)
        Me.qdtEnd_1.Name = "qdtEnd_1"
        Me.qdtEnd_1.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_1.TabIndex = 4
        '
        'lblTr_2
        '
        Me.lblTr_2.AutoSize = True
        Me.lblTr_2.Location = New System.Drawing.Point(38, 176)
        Me.lblTr_2.Name = "lblTr_2"
        Me.lblTr_2.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_2.TabIndex = 42
        Me.lblTr_2.Text = "Issues :"
        '
        'qdtStart_2
        '
        Me.qdtStart_2.AssociateLabel = Nothing
        Me.qdtStart_2.AssociateLabelAutoSize = False
        Me.qdtStart_2.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_2.AssociateLabelPadding = 0
        Me.qdtStart_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_2.AssociateLabelText = Nothing
        Me.qdtStart_2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_2.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_2.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_2.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_2.Editable = True
        Me.qdtStart_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_2.HasAssociateLabel = False
        Me.qdtStart_2.Location = New System.Drawing.Point(147, 172)
        Me.qdtStart_2.Name = "qdtStart_2"
        Me.qdtStart_2.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_2.TabIndex = 5
        '
        'qdtEnd_2
        '
        Me.qdtEnd_2.AssociateLabel = Nothing
        Me.qdtEnd_2.AssociateLabelAutoSize = False
        Me.qdtEnd_2.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_2.AssociateLabelPadding = 0
        Me.qdtEnd_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_2.AssociateLabelText = Nothing
        Me.qdtEnd_2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_2.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_2.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_2.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_2.Editable = True
        Me.qdtEnd_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_2.HasAssociateLabel = False
        Me.qdtEnd_2.Location = New System.Drawing.Point(267, 172)
        Me.qdtEnd_2.Name = "qdtEnd_2"
        Me.qdtEnd_2.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_2.TabIndex = 6
        '
        'lblTr_3
        '
        Me.lblTr_3.AutoSize = True
        Me.lblTr_3.Location = New System.Drawing.Point(38, 202)
        Me.lblTr_3.Name = "lblTr_3"
        Me.lblTr_3.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_3.TabIndex = 43
        Me.lblTr_3.Text = "Orders :"
        '
        'qdtStart_3
        '
        Me.qdtStart_3.AssociateLabel = Nothing
        Me.qdtStart_3.AssociateLabelAutoSize = False
        Me.qdtStart_3.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_3.AssociateLabelPadding = 0
        Me.qdtStart_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_3.AssociateLabelText = Nothing
        Me.qdtStart_3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_3.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_3.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_3.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_3.Editable = True
        Me.qdtStart_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_3.HasAssociateLabel = False
        Me.qdtStart_3.Location = New System.Drawing.Point(147, 198)
        Me.qdtStart_3.Name = "qdtStart_3"
        Me.qdtStart_3.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_3.TabIndex = 7
        '
        'qdtEnd_3
        '
        Me.qdtEnd_3.AssociateLabel = Nothing
        Me.qdtEnd_3.AssociateLabelAutoSize = False
        Me.qdtEnd_3.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_3.AssociateLabelPadding = 0
        Me.qdtEnd_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_3.AssociateLabelText = Nothing
        Me.qdtEnd_3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_3.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_3.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_3.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_3.Editable = True
        Me.qdtEnd_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_3.HasAssociateLabel = False
        Me.qdtEnd_3.Location = New System.Drawing.Point(267, 198)
        Me.qdtEnd_3.Name = "qdtEnd_3"
        Me.qdtEnd_3.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_3.TabIndex = 8
        '
        'lblTr_4
        '
        Me.lblTr_4.AutoSize = True
        Me.lblTr_4.Location = New System.Drawing.Point(38, 228)
        Me.lblTr_4.Name = "lblTr_4"
        Me.lblTr_4.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_4.TabIndex = 44
        Me.lblTr_4.Text = "Transfers :"
        '
        'qdtStart_4
        '
        Me.qdtStart_4.AssociateLabel = Nothing
        Me.qdtStart_4.AssociateLabelAutoSize = False
        Me.qdtStart_4.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_4.AssociateLabelPadding = 0
        Me.qdtStart_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_4.AssociateLabelText = Nothing
        Me.qdtStart_4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_4.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_4.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_4.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_4.Editable = True
        Me.qdtStart_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_4.HasAssociateLabel = False
        Me.qdtStart_4.Location = New System.Drawing.Point(147, 224)
        Me.qdtStart_4.Name = "qdtStart_4"
        Me.qdtStart_4.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_4.TabIndex = 9
        '
        'qdtEnd_4
        '
        Me.qdtEnd_4.AssociateLabel = Nothing
        Me.qdtEnd_4.AssociateLabelAutoSize = False
        Me.qdtEnd_4.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_4.AssociateLabelPadding = 0
        Me.qdtEnd_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_4.AssociateLabelText = Nothing
        Me.qdtEnd_4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_4.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_4.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_4.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_4.Editable = True
        Me.qdtEnd_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_4.HasAssociateLabel = False
        Me.qdtEnd_4.Location = New System.Drawing.Point(267, 224)
        Me.qdtEnd_4.Name = "qdtEnd_4"
        Me.qdtEnd_4.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_4.TabIndex = 10
        '
        'lblTr_5
        '
        Me.lblTr_5.AutoSize = True
        Me.lblTr_5.Location = New System.Drawing.Point(38, 254)
        Me.lblTr_5.Name = "lblTr_5"
        Me.lblTr_5.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_5.TabIndex = 45
        Me.lblTr_5.Text = "Credits :"
        '
        'qdtStart_5
        '
        Me.qdtStart_5.AssociateLabel = Nothing
        Me.qdtStart_5.AssociateLabelAutoSize = False
        Me.qdtStart_5.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_5.AssociateLabelPadding = 0
        Me.qdtStart_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_5.AssociateLabelText = Nothing
        Me.qdtStart_5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_5.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_5.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_5.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_5.Editable = True
        Me.qdtStart_5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_5.HasAssociateLabel = False
        Me.qdtStart_5.Location = New System.Drawing.Point(147, 250)
        Me.qdtStart_5.Name = "qdtStart_5"
        Me.qdtStart_5.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_5.TabIndex = 11
        '
        'qdtEnd_5
        '
        Me.qdtEnd_5.AssociateLabel = Nothing
        Me.qdtEnd_5.AssociateLabelAutoSize = False
        Me.qdtEnd_5.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_5.AssociateLabelPadding = 0
        Me.qdtEnd_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_5.AssociateLabelText = Nothing
        Me.qdtEnd_5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_5.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_5.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_5.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_5.Editable = True
        Me.qdtEnd_5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_5.HasAssociateLabel = False
        Me.qdtEnd_5.Location = New System.Drawing.Point(267, 250)
        Me.qdtEnd_5.Name = "qdtEnd_5"
        Me.qdtEnd_5.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_5.TabIndex = 12
        '
        'lblTr_6
        '
        Me.lblTr_6.AutoSize = True
        Me.lblTr_6.Location = New System.Drawing.Point(38, 280)
        Me.lblTr_6.Name = "lblTr_6"
        Me.lblTr_6.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_6.TabIndex = 46
        Me.lblTr_6.Text = "Pick lists :"
        '
        'qdtStart_6
        '
        Me.qdtStart_6.AssociateLabel = Nothing
        Me.qdtStart_6.AssociateLabelAutoSize = False
        Me.qdtStart_6.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_6.AssociateLabelPadding = 0
        Me.qdtStart_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_6.AssociateLabelText = Nothing
        Me.qdtStart_6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_6.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_6.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_6.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_6.Editable = True
        Me.qdtStart_6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_6.HasAssociateLabel = False
        Me.qdtStart_6.Location = New System.Drawing.Point(147, 276)
        Me.qdtStart_6.Name = "qdtStart_6"
        Me.qdtStart_6.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_6.TabIndex = 13
        '
        'qdtEnd_6
        '
        Me.qdtEnd_6.AssociateLabel = Nothing
        Me.qdtEnd_6.AssociateLabelAutoSize = False
        Me.qdtEnd_6.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_6.AssociateLabelPadding = 0
        Me.qdtEnd_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_6.AssociateLabelText = Nothing
        Me.qdtEnd_6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_6.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_6.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_6.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_6.Editable = True
        Me.qdtEnd_6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_6.HasAssociateLabel = False
        Me.qdtEnd_6.Location = New System.Drawing.Point(267, 276)
        Me.qdtEnd_6.Name = "qdtEnd_6"
        Me.qdtEnd_6.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_6.TabIndex = 14
        '
        'lblTr_7
        '
        Me.lblTr_7.AutoSize = True
        Me.lblTr_7.Location = New System.Drawing.Point(38, 306)
        Me.lblTr_7.Name = "lblTr_7"
        Me.lblTr_7.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_7.TabIndex = 47
        Me.lblTr_7.Text = "Stock classes :"
        '
        'qdtStart_7
        '
        Me.qdtStart_7.AssociateLabel = Nothing
        Me.qdtStart_7.AssociateLabelAutoSize = False
        Me.qdtStart_7.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_7.AssociateLabelPadding = 0
        Me.qdtStart_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_7.AssociateLabelText = Nothing
        Me.qdtStart_7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_7.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_7.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_7.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_7.Editable = True
        Me.qdtStart_7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_7.HasAssociateLabel = False
        Me.qdtStart_7.Location = New System.Drawing.Point(147, 302)
        Me.qdtStart_7.Name = "qdtStart_7"
        Me.qdtStart_7.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_7.TabIndex = 15
        '
        'qdtEnd_7
        '
        Me.qdtEnd_7.AssociateLabel = Nothing
        Me.qdtEnd_7.AssociateLabelAutoSize = False
        Me.qdtEnd_7.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_7.AssociateLabelPadding = 0
        Me.qdtEnd_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_7.AssociateLabelText = Nothing
        Me.qdtEnd_7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_7.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_7.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_7.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_7.Editable = True
        Me.qdtEnd_7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_7.HasAssociateLabel = False
        Me.qdtEnd_7.Location = New System.Drawing.Point(267, 302)
        Me.qdtEnd_7.Name = "qdtEnd_7"
        Me.qdtEnd_7.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_7.TabIndex = 16
        '
        'lblTr_8
        '
        Me.lblTr_8.AutoSize = True
        Me.lblTr_8.Location = New System.Drawing.Point(38, 332)
        Me.lblTr_8.Name = "lblTr_8"
        Me.lblTr_8.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_8.TabIndex = 48
        Me.lblTr_8.Text = "Receipts :"
        '
        'qdtStart_8
        '
        Me.qdtStart_8.AssociateLabel = Nothing
        Me.qdtStart_8.AssociateLabelAutoSize = False
        Me.qdtStart_8.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_8.AssociateLabelPadding = 0
        Me.qdtStart_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_8.AssociateLabelText = Nothing
        Me.qdtStart_8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_8.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_8.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_8.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_8.Editable = True
        Me.qdtStart_8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_8.HasAssociateLabel = False
        Me.qdtStart_8.Location = New System.Drawing.Point(147, 328)
        Me.qdtStart_8.Name = "qdtStart_8"
        Me.qdtStart_8.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_8.TabIndex = 17
        '
        'qdtEnd_8
        '
        Me.qdtEnd_8.AssociateLabel = Nothing
        Me.qdtEnd_8.AssociateLabelAutoSize = False
        Me.qdtEnd_8.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_8.AssociateLabelPadding = 0
        Me.qdtEnd_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_8.AssociateLabelText = Nothing
        Me.qdtEnd_8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_8.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_8.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_8.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_8.Editable = True
        Me.qdtEnd_8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_8.HasAssociateLabel = False
        Me.qdtEnd_8.Location = New System.Drawing.Point(267, 328)
        Me.qdtEnd_8.Name = "qdtEnd_8"
        Me.qdtEnd_8.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_8.TabIndex = 18
        '
        'lblTr_9
        '
        Me.lblTr_9.AutoSize = True
        Me.lblTr_9.Location = New System.Drawing.Point(38, 358)
        Me.lblTr_9.Name = "lblTr_9"
        Me.lblTr_9.Size = New System.Drawing.Size(100, 13)
        Me.lblTr_9.TabIndex = 49
        Me.lblTr_9.Text = "Year end :"
        '
        'qdtStart_9
        '
        Me.qdtStart_9.AssociateLabel = Nothing
        Me.qdtStart_9.AssociateLabelAutoSize = False
        Me.qdtStart_9.AssociateLabelHighlightOnFocus = False
        Me.qdtStart_9.AssociateLabelPadding = 0
        Me.qdtStart_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtStart_9.AssociateLabelText = Nothing
        Me.qdtStart_9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStart_9.CustomFormat = "MM/dd/yyyy"
        Me.qdtStart_9.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtStart_9.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtStart_9.Editable = True
        Me.qdtStart_9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStart_9.HasAssociateLabel = False
        Me.qdtStart_9.Location = New System.Drawing.Point(147, 354)
        Me.qdtStart_9.Name = "qdtStart_9"
        Me.qdtStart_9.Size = New System.Drawing.Size(100, 20)
        Me.qdtStart_9.TabIndex = 19
        '
        'qdtEnd_9
        '
        Me.qdtEnd_9.AssociateLabel = Nothing
        Me.qdtEnd_9.AssociateLabelAutoSize = False
        Me.qdtEnd_9.AssociateLabelHighlightOnFocus = False
        Me.qdtEnd_9.AssociateLabelPadding = 0
        Me.qdtEnd_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtEnd_9.AssociateLabelText = Nothing
        Me.qdtEnd_9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEnd_9.CustomFormat = "MM/dd/yyyy"
        Me.qdtEnd_9.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtEnd_9.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtEnd_9.Editable = True
        Me.qdtEnd_9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEnd_9.HasAssociateLabel = False
        Me.qdtEnd_9.Location = New System.Drawing.Point(267, 354)
        Me.qdtEnd_9.Name = "qdtEnd_9"
        Me.qdtEnd_9.Size = New System.Drawing.Size(100, 20)
        Me.qdtEnd_9.TabIndex = 20
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(32, 390)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(494, 61)
        Me.pnlAudit.TabIndex = 30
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
        'frmFYControlInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 585)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmFYControlInfo"
        Me.Text = "FY Control Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTr_1 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_2 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_2 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_2 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_3 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_3 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_3 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_4 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_4 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_4 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_5 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_5 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_5 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_6 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_6 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_6 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_7 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_7 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_7 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_8 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_8 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_8 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents lblTr_9 As System.Windows.Forms.Label
    Friend WithEvents qdtStart_9 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtEnd_9 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label

End Class
