<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBI1101
    Inherits TalveVo.VirtualReportForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBI1101))
        Me.lblReportInfo = New System.Windows.Forms.Label()
        Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbReportType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOrderNoTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtOrderNoFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(12, 103)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(592, 22)
        Me.lblReportInfo.TabIndex = 53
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
        Me.QssPanel1.Controls.Add(Me.cmbSortBy)
        Me.QssPanel1.Controls.Add(Me.Label6)
        Me.QssPanel1.Controls.Add(Me.txtFY)
        Me.QssPanel1.Controls.Add(Me.Label4)
        Me.QssPanel1.Controls.Add(Me.txtReportTitle)
        Me.QssPanel1.Controls.Add(Me.cmbReportType)
        Me.QssPanel1.Controls.Add(Me.txtWarehouse)
        Me.QssPanel1.Controls.Add(Me.Label7)
        Me.QssPanel1.Controls.Add(Me.Label3)
        Me.QssPanel1.Controls.Add(Me.txtOrderNoTo)
        Me.QssPanel1.Controls.Add(Me.txtOrderNoFrom)
        Me.QssPanel1.Controls.Add(Me.qdtEndDate)
        Me.QssPanel1.Controls.Add(Me.qdtStartDate)
        Me.QssPanel1.Controls.Add(Me.Label2)
        Me.QssPanel1.Controls.Add(Me.Label5)
        Me.QssPanel1.Controls.Add(Me.Label1)
        Me.QssPanel1.Curvature = 10
        Me.QssPanel1.Location = New System.Drawing.Point(15, 128)
        Me.QssPanel1.Name = "QssPanel1"
        Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.QssPanel1.Size = New System.Drawing.Size(589, 254)
        Me.QssPanel1.TabIndex = 52
        '
        'cmbSortBy
        '
        Me.cmbSortBy.AssociateLabel = Nothing
        Me.cmbSortBy.AssociateLabelAutoSize = False
        Me.cmbSortBy.AssociateLabelHighlightOnFocus = False
        Me.cmbSortBy.AssociateLabelPadding = 0
        Me.cmbSortBy.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.cmbSortBy.AssociateLabelText = Nothing
        Me.cmbSortBy.BackColor = System.Drawing.Color.White
        Me.cmbSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Editable = True
        Me.cmbSortBy.FormattingEnabled = True
        Me.cmbSortBy.GrowOnGotFocus = False
        Me.cmbSortBy.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.GrowToFitNone
        Me.cmbSortBy.HasAssociateLabel = False
        Me.cmbSortBy.IsMasterFile = False
        Me.cmbSortBy.Location = New System.Drawing.Point(220, 195)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(157, 21)
        Me.cmbSortBy.TabIndex = 48
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(171, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Sort by:"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(220, 58)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(191, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "FY:"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Alphanumeric
        Me.txtReportTitle.Editable = True
        Me.txtReportTitle.EnforceLowerCase = False
        Me.txtReportTitle.EnforceNormalCase = False
        Me.txtReportTitle.EnforceUpperCase = False
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle.HasAssociateLabel = False
        Me.txtReportTitle.Location = New System.Drawing.Point(220, 92)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 2
        '
        'cmbReportType
        '
        Me.cmbReportType.AssociateLabel = Nothing
        Me.cmbReportType.AssociateLabelAutoSize = False
        Me.cmbReportType.AssociateLabelHighlightOnFocus = False
        Me.cmbReportType.AssociateLabelPadding = 0
        Me.cmbReportType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.cmbReportType.AssociateLabelText = Nothing
        Me.cmbReportType.BackColor = System.Drawing.Color.White
        Me.cmbReportType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportType.Editable = True
        Me.cmbReportType.FormattingEnabled = True
        Me.cmbReportType.GrowOnGotFocus = False
        Me.cmbReportType.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.GrowToFitNone
        Me.cmbReportType.HasAssociateLabel = False
        Me.cmbReportType.IsMasterFile = False
        Me.cmbReportType.Location = New System.Drawing.Point(220, 128)
        Me.cmbReportType.Name = "cmbReportType"
        Me.cmbReportType.Size = New System.Drawing.Size(105, 21)
        Me.cmbReportType.TabIndex = 3
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(220, 24)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(149, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Warehouse:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(153, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Report title:"
        '
        'txtOrderNoTo
        '
        Me.txtOrderNoTo.AllowNegativeNumbers = False
        Me.txtOrderNoTo.AssociateLabel = Nothing
        Me.txtOrderNoTo.AssociateLabelAutoSize = False
        Me.txtOrderNoTo.AssociateLabelHighlightOnFocus = False
        Me.txtOrderNoTo.AssociateLabelPadding = 0
        Me.txtOrderNoTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtOrderNoTo.AssociateLabelText = Nothing
        Me.txtOrderNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOrderNoTo.ChangeBackColorOnFocus = True
        Me.txtOrderNoTo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.txtOrderNoTo.Editable = True
        Me.txtOrderNoTo.EnforceLowerCase = False
        Me.txtOrderNoTo.EnforceNormalCase = False
        Me.txtOrderNoTo.EnforceUpperCase = False
        Me.txtOrderNoTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNoTo.HasAssociateLabel = False
        Me.txtOrderNoTo.Location = New System.Drawing.Point(331, 165)
        Me.txtOrderNoTo.MaxLength = 6
        Me.txtOrderNoTo.MoneyPrecision = 2
        Me.txtOrderNoTo.Name = "txtOrderNoTo"
        Me.txtOrderNoTo.Size = New System.Drawing.Size(50, 21)
        Me.txtOrderNoTo.TabIndex = 5
        '
        'txtOrderNoFrom
        '
        Me.txtOrderNoFrom.AllowNegativeNumbers = False
        Me.txtOrderNoFrom.AssociateLabel = Nothing
        Me.txtOrderNoFrom.AssociateLabelAutoSize = False
        Me.txtOrderNoFrom.AssociateLabelHighlightOnFocus = False
        Me.txtOrderNoFrom.AssociateLabelPadding = 0
        Me.txtOrderNoFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtOrderNoFrom.AssociateLabelText = Nothing
        Me.txtOrderNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOrderNoFrom.ChangeBackColorOnFocus = True
        Me.txtOrderNoFrom.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.txtOrderNoFrom.Editable = True
        Me.txtOrderNoFrom.EnforceLowerCase = False
        Me.txtOrderNoFrom.EnforceNormalCase = False
        Me.txtOrderNoFrom.EnforceUpperCase = False
        Me.txtOrderNoFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNoFrom.HasAssociateLabel = False
        Me.txtOrderNoFrom.Location = New System.Drawing.Point(220, 165)
        Me.txtOrderNoFrom.MaxLength = 6
        Me.txtOrderNoFrom.MoneyPrecision = 2
        Me.txtOrderNoFrom.Name = "txtOrderNoFrom"
        Me.txtOrderNoFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtOrderNoFrom.TabIndex = 4
        '
        'qdtEndDate
        '
        Me.qdtEndDate.AssociateLabel = Nothing
        Me.qdtEndDate.AssociateLabelAutoSize = False
        Me.qdtEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdtEndDate.AssociateLabelPadding = 0
        Me.qdtEndDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.ShowCurrentDate
        Me.qdtEndDate.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.DateOnly
        Me.qdtEndDate.Editable = True
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = False
        Me.qdtEndDate.Location = New System.Drawing.Point(331, 165)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Style2DDigits
        Me.qdtEndDate.TabIndex = 10
        Me.qdtEndDate.TabStop = False
        Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'qdtStartDate
        '
        Me.qdtStartDate.AssociateLabel = Nothing
        Me.qdtStartDate.AssociateLabelAutoSize = False
        Me.qdtStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdtStartDate.AssociateLabelPadding = 0
        Me.qdtStartDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.ShowCurrentDate
        Me.qdtStartDate.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.DateOnly
        Me.qdtStartDate.Editable = True
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = False
        Me.qdtStartDate.Location = New System.Drawing.Point(220, 165)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Style2DDigits
        Me.qdtStartDate.TabIndex = 7
        Me.qdtStartDate.TabStop = False
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(92, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Date from:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(147, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Report type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(300, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "to"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(633, 31)
        Me.tsMain.TabIndex = 51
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
        Me.MenuStrip1.Size = New System.Drawing.Size(633, 24)
        Me.MenuStrip1.TabIndex = 50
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
        'frmBI1101
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 425)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.QssPanel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmBI1101"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmBI1101"
        Me.QssPanel1.ResumeLayout(False)
        Me.QssPanel1.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
    Friend WithEvents QssPanel1 As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents cmbSortBy As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFY As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents cmbReportType As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents txtWarehouse As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNoTo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtOrderNoFrom As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qdtEndDate As QSSSystem.GUI.Controls.QSSDateTimePicker
    Friend WithEvents qdtStartDate As QSSSystem.GUI.Controls.QSSDateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveReportPreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRetrieveReportPreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbUndoChanges As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSubmitJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewJobScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRetainParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearOnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRetrieveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmUndoChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSubmitJob As System.Windows.Forms.ToolStripMenuItem
End Class
