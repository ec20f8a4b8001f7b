<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIS1100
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIS1100))
        Me.lblReportInfo = New System.Windows.Forms.Label()
        Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbStatus = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpSites = New System.Windows.Forms.GroupBox()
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
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkPrintSurcharge = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.chkPageBreak = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.cmbReportType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.txtOrderNoFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtOrderNoTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.grpSites.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(17, 99)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(698, 22)
        Me.lblReportInfo.TabIndex = 37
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
        Me.QssPanel1.Controls.Add(Me.cmbStatus)
        Me.QssPanel1.Controls.Add(Me.Label8)
        Me.QssPanel1.Controls.Add(Me.grpSites)
        Me.QssPanel1.Controls.Add(Me.txtFY)
        Me.QssPanel1.Controls.Add(Me.Label4)
        Me.QssPanel1.Controls.Add(Me.chkPrintSurcharge)
        Me.QssPanel1.Controls.Add(Me.txtReportTitle)
        Me.QssPanel1.Controls.Add(Me.cmbSortBy)
        Me.QssPanel1.Controls.Add(Me.chkPageBreak)
        Me.QssPanel1.Controls.Add(Me.cmbReportType)
        Me.QssPanel1.Controls.Add(Me.txtWarehouse)
        Me.QssPanel1.Controls.Add(Me.Label7)
        Me.QssPanel1.Controls.Add(Me.Label5)
        Me.QssPanel1.Controls.Add(Me.Label3)
        Me.QssPanel1.Controls.Add(Me.Label6)
        Me.QssPanel1.Controls.Add(Me.qdtEndDate)
        Me.QssPanel1.Controls.Add(Me.txtOrderNoFrom)
        Me.QssPanel1.Controls.Add(Me.txtOrderNoTo)
        Me.QssPanel1.Controls.Add(Me.qdtStartDate)
        Me.QssPanel1.Controls.Add(Me.Label2)
        Me.QssPanel1.Controls.Add(Me.Label1)
        Me.QssPanel1.Curvature = 10
        Me.QssPanel1.Location = New System.Drawing.Point(20, 124)
        Me.QssPanel1.Name = "QssPanel1"
        Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.QssPanel1.Size = New System.Drawing.Size(695, 409)
        Me.QssPanel1.TabIndex = 0
        '
        'cmbStatus
        '
        Me.cmbStatus.AssociateLabel = Nothing
        Me.cmbStatus.AssociateLabelAutoSize = False
        Me.cmbStatus.AssociateLabelHighlightOnFocus = False
        Me.cmbStatus.AssociateLabelPadding = 0
        Me.cmbStatus.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.cmbStatus.AssociateLabelText = Nothing
        Me.cmbStatus.BackColor = System.Drawing.Color.White
        Me.cmbStatus.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Editable = True
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.GrowOnGotFocus = False
        Me.cmbStatus.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.cmbStatus.HasAssociateLabel = False
        Me.cmbStatus.IsMasterFile = False
        Me.cmbStatus.Location = New System.Drawing.Point(221, 375)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(222, 21)
        Me.cmbStatus.TabIndex = 51
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(145, 378)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Issue status:"
        '
        'grpSites
        '
        Me.grpSites.BackColor = System.Drawing.Color.Transparent
        Me.grpSites.Controls.Add(Me.txtSite_10)
        Me.grpSites.Controls.Add(Me.txtSite_9)
        Me.grpSites.Controls.Add(Me.txtSite_8)
        Me.grpSites.Controls.Add(Me.txtSite_7)
        Me.grpSites.Controls.Add(Me.txtSite_6)
        Me.grpSites.Controls.Add(Me.txtSite_5)
        Me.grpSites.Controls.Add(Me.txtSite_4)
        Me.grpSites.Controls.Add(Me.txtSite_3)
        Me.grpSites.Controls.Add(Me.txtSite_2)
        Me.grpSites.Controls.Add(Me.txtSite_1)
        Me.grpSites.Location = New System.Drawing.Point(134, 196)
        Me.grpSites.Name = "grpSites"
        Me.grpSites.Size = New System.Drawing.Size(359, 102)
        Me.grpSites.TabIndex = 12
        Me.grpSites.TabStop = False
        Me.grpSites.Text = "Site Numbers (blank = all)"
        '
        'txtSite_10
        '
        Me.txtSite_10.AllowNegativeNumbers = False
        Me.txtSite_10.AssociateLabel = Nothing
        Me.txtSite_10.AssociateLabelAutoSize = False
        Me.txtSite_10.AssociateLabelHighlightOnFocus = False
        Me.txtSite_10.AssociateLabelPadding = 0
        Me.txtSite_10.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = True
        Me.txtSite_10.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_10.Editable = True
        Me.txtSite_10.EnforceLowerCase = False
        Me.txtSite_10.EnforceNormalCase = False
        Me.txtSite_10.EnforceUpperCase = False
        Me.txtSite_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_10.HasAssociateLabel = False
        Me.txtSite_10.Location = New System.Drawing.Point(304, 66)
        Me.txtSite_10.MaxLength = 4
        Me.txtSite_10.MoneyPrecision = 2
        Me.txtSite_10.Name = "txtSite_10"
        Me.txtSite_10.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_10.TabIndex = 9
        '
        'txtSite_9
        '
        Me.txtSite_9.AllowNegativeNumbers = False
        Me.txtSite_9.AssociateLabel = Nothing
        Me.txtSite_9.AssociateLabelAutoSize = False
        Me.txtSite_9.AssociateLabelHighlightOnFocus = False
        Me.txtSite_9.AssociateLabelPadding = 0
        Me.txtSite_9.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = True
        Me.txtSite_9.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_9.Editable = True
        Me.txtSite_9.EnforceLowerCase = False
        Me.txtSite_9.EnforceNormalCase = False
        Me.txtSite_9.EnforceUpperCase = False
        Me.txtSite_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_9.HasAssociateLabel = False
        Me.txtSite_9.Location = New System.Drawing.Point(232, 66)
        Me.txtSite_9.MaxLength = 4
        Me.txtSite_9.MoneyPrecision = 2
        Me.txtSite_9.Name = "txtSite_9"
        Me.txtSite_9.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_9.TabIndex = 8
        '
        'txtSite_8
        '
        Me.txtSite_8.AllowNegativeNumbers = False
        Me.txtSite_8.AssociateLabel = Nothing
        Me.txtSite_8.AssociateLabelAutoSize = False
        Me.txtSite_8.AssociateLabelHighlightOnFocus = False
        Me.txtSite_8.AssociateLabelPadding = 0
        Me.txtSite_8.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = True
        Me.txtSite_8.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_8.Editable = True
        Me.txtSite_8.EnforceLowerCase = False
        Me.txtSite_8.EnforceNormalCase = False
        Me.txtSite_8.EnforceUpperCase = False
        Me.txtSite_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_8.HasAssociateLabel = False
        Me.txtSite_8.Location = New System.Drawing.Point(160, 66)
        Me.txtSite_8.MaxLength = 4
        Me.txtSite_8.MoneyPrecision = 2
        Me.txtSite_8.Name = "txtSite_8"
        Me.txtSite_8.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_8.TabIndex = 7
        '
        'txtSite_7
        '
        Me.txtSite_7.AllowNegativeNumbers = False
        Me.txtSite_7.AssociateLabel = Nothing
        Me.txtSite_7.AssociateLabelAutoSize = False
        Me.txtSite_7.AssociateLabelHighlightOnFocus = False
        Me.txtSite_7.AssociateLabelPadding = 0
        Me.txtSite_7.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = True
        Me.txtSite_7.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_7.Editable = True
        Me.txtSite_7.EnforceLowerCase = False
        Me.txtSite_7.EnforceNormalCase = False
        Me.txtSite_7.EnforceUpperCase = False
        Me.txtSite_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_7.HasAssociateLabel = False
        Me.txtSite_7.Location = New System.Drawing.Point(88, 66)
        Me.txtSite_7.MaxLength = 4
        Me.txtSite_7.MoneyPrecision = 2
        Me.txtSite_7.Name = "txtSite_7"
        Me.txtSite_7.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_7.TabIndex = 6
        '
        'txtSite_6
        '
        Me.txtSite_6.AllowNegativeNumbers = False
        Me.txtSite_6.AssociateLabel = Nothing
        Me.txtSite_6.AssociateLabelAutoSize = False
        Me.txtSite_6.AssociateLabelHighlightOnFocus = False
        Me.txtSite_6.AssociateLabelPadding = 0
        Me.txtSite_6.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = True
        Me.txtSite_6.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_6.Editable = True
        Me.txtSite_6.EnforceLowerCase = False
        Me.txtSite_6.EnforceNormalCase = False
        Me.txtSite_6.EnforceUpperCase = False
        Me.txtSite_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_6.HasAssociateLabel = False
        Me.txtSite_6.Location = New System.Drawing.Point(16, 66)
        Me.txtSite_6.MaxLength = 4
        Me.txtSite_6.MoneyPrecision = 2
        Me.txtSite_6.Name = "txtSite_6"
        Me.txtSite_6.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_6.TabIndex = 5
        '
        'txtSite_5
        '
        Me.txtSite_5.AllowNegativeNumbers = False
        Me.txtSite_5.AssociateLabel = Nothing
        Me.txtSite_5.AssociateLabelAutoSize = False
        Me.txtSite_5.AssociateLabelHighlightOnFocus = False
        Me.txtSite_5.AssociateLabelPadding = 0
        Me.txtSite_5.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = True
        Me.txtSite_5.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_5.Editable = True
        Me.txtSite_5.EnforceLowerCase = False
        Me.txtSite_5.EnforceNormalCase = False
        Me.txtSite_5.EnforceUpperCase = False
        Me.txtSite_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_5.HasAssociateLabel = False
        Me.txtSite_5.Location = New System.Drawing.Point(304, 29)
        Me.txtSite_5.MaxLength = 4
        Me.txtSite_5.MoneyPrecision = 2
        Me.txtSite_5.Name = "txtSite_5"
        Me.txtSite_5.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_5.TabIndex = 4
        '
        'txtSite_4
        '
        Me.txtSite_4.AllowNegativeNumbers = False
        Me.txtSite_4.AssociateLabel = Nothing
        Me.txtSite_4.AssociateLabelAutoSize = False
        Me.txtSite_4.AssociateLabelHighlightOnFocus = False
        Me.txtSite_4.AssociateLabelPadding = 0
        Me.txtSite_4.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = True
        Me.txtSite_4.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_4.Editable = True
        Me.txtSite_4.EnforceLowerCase = False
        Me.txtSite_4.EnforceNormalCase = False
        Me.txtSite_4.EnforceUpperCase = False
        Me.txtSite_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_4.HasAssociateLabel = False
        Me.txtSite_4.Location = New System.Drawing.Point(232, 29)
        Me.txtSite_4.MaxLength = 4
        Me.txtSite_4.MoneyPrecision = 2
        Me.txtSite_4.Name = "txtSite_4"
        Me.txtSite_4.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_4.TabIndex = 3
        '
        'txtSite_3
        '
        Me.txtSite_3.AllowNegativeNumbers = False
        Me.txtSite_3.AssociateLabel = Nothing
        Me.txtSite_3.AssociateLabelAutoSize = False
        Me.txtSite_3.AssociateLabelHighlightOnFocus = False
        Me.txtSite_3.AssociateLabelPadding = 0
        Me.txtSite_3.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = True
        Me.txtSite_3.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_3.Editable = True
        Me.txtSite_3.EnforceLowerCase = False
        Me.txtSite_3.EnforceNormalCase = False
        Me.txtSite_3.EnforceUpperCase = False
        Me.txtSite_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_3.HasAssociateLabel = False
        Me.txtSite_3.Location = New System.Drawing.Point(160, 29)
        Me.txtSite_3.MaxLength = 4
        Me.txtSite_3.MoneyPrecision = 2
        Me.txtSite_3.Name = "txtSite_3"
        Me.txtSite_3.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_3.TabIndex = 2
        '
        'txtSite_2
        '
        Me.txtSite_2.AllowNegativeNumbers = False
        Me.txtSite_2.AssociateLabel = Nothing
        Me.txtSite_2.AssociateLabelAutoSize = False
        Me.txtSite_2.AssociateLabelHighlightOnFocus = False
        Me.txtSite_2.AssociateLabelPadding = 0
        Me.txtSite_2.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = True
        Me.txtSite_2.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_2.Editable = True
        Me.txtSite_2.EnforceLowerCase = False
        Me.txtSite_2.EnforceNormalCase = False
        Me.txtSite_2.EnforceUpperCase = False
        Me.txtSite_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_2.HasAssociateLabel = False
        Me.txtSite_2.Location = New System.Drawing.Point(88, 29)
        Me.txtSite_2.MaxLength = 4
        Me.txtSite_2.MoneyPrecision = 2
        Me.txtSite_2.Name = "txtSite_2"
        Me.txtSite_2.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_2.TabIndex = 1
        '
        'txtSite_1
        '
        Me.txtSite_1.AllowNegativeNumbers = False
        Me.txtSite_1.AssociateLabel = Nothing
        Me.txtSite_1.AssociateLabelAutoSize = False
        Me.txtSite_1.AssociateLabelHighlightOnFocus = False
        Me.txtSite_1.AssociateLabelPadding = 0
        Me.txtSite_1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = True
        Me.txtSite_1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtSite_1.Editable = True
        Me.txtSite_1.EnforceLowerCase = False
        Me.txtSite_1.EnforceNormalCase = False
        Me.txtSite_1.EnforceUpperCase = False
        Me.txtSite_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_1.HasAssociateLabel = False
        Me.txtSite_1.Location = New System.Drawing.Point(16, 29)
        Me.txtSite_1.MaxLength = 4
        Me.txtSite_1.MoneyPrecision = 2
        Me.txtSite_1.Name = "txtSite_1"
        Me.txtSite_1.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_1.TabIndex = 0
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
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
        'chkPrintSurcharge
        '
        Me.chkPrintSurcharge.AutoSize = True
        Me.chkPrintSurcharge.Editable = True
        Me.chkPrintSurcharge.Location = New System.Drawing.Point(220, 352)
        Me.chkPrintSurcharge.Name = "chkPrintSurcharge"
        Me.chkPrintSurcharge.Size = New System.Drawing.Size(121, 17)
        Me.chkPrintSurcharge.TabIndex = 15
        Me.chkPrintSurcharge.Text = "Print surcharge data"
        Me.chkPrintSurcharge.UseVisualStyleBackColor = True
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Any_ASCII_Character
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
        'cmbSortBy
        '
        Me.cmbSortBy.AssociateLabel = Nothing
        Me.cmbSortBy.AssociateLabelAutoSize = False
        Me.cmbSortBy.AssociateLabelHighlightOnFocus = False
        Me.cmbSortBy.AssociateLabelPadding = 0
        Me.cmbSortBy.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.cmbSortBy.AssociateLabelText = Nothing
        Me.cmbSortBy.BackColor = System.Drawing.Color.White
        Me.cmbSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Editable = True
        Me.cmbSortBy.FormattingEnabled = True
        Me.cmbSortBy.GrowOnGotFocus = False
        Me.cmbSortBy.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.cmbSortBy.HasAssociateLabel = False
        Me.cmbSortBy.IsMasterFile = False
        Me.cmbSortBy.Location = New System.Drawing.Point(221, 313)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(177, 21)
        Me.cmbSortBy.TabIndex = 13
        '
        'chkPageBreak
        '
        Me.chkPageBreak.AutoSize = True
        Me.chkPageBreak.Editable = True
        Me.chkPageBreak.Location = New System.Drawing.Point(417, 316)
        Me.chkPageBreak.Name = "chkPageBreak"
        Me.chkPageBreak.Size = New System.Drawing.Size(82, 17)
        Me.chkPageBreak.TabIndex = 14
        Me.chkPageBreak.Text = "Page Break"
        Me.chkPageBreak.UseVisualStyleBackColor = True
        '
        'cmbReportType
        '
        Me.cmbReportType.AssociateLabel = Nothing
        Me.cmbReportType.AssociateLabelAutoSize = False
        Me.cmbReportType.AssociateLabelHighlightOnFocus = False
        Me.cmbReportType.AssociateLabelPadding = 0
        Me.cmbReportType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.cmbReportType.AssociateLabelText = Nothing
        Me.cmbReportType.BackColor = System.Drawing.Color.White
        Me.cmbReportType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportType.Editable = True
        Me.cmbReportType.FormattingEnabled = True
        Me.cmbReportType.GrowOnGotFocus = False
        Me.cmbReportType.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.cmbReportType.HasAssociateLabel = False
        Me.cmbReportType.IsMasterFile = False
        Me.cmbReportType.Location = New System.Drawing.Point(220, 128)
        Me.cmbReportType.Name = "cmbReportType"
        Me.cmbReportType.Size = New System.Drawing.Size(121, 21)
        Me.cmbReportType.TabIndex = 3
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(155, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Extract by:"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 316)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Sort by:"
        '
        'qdtEndDate
        '
        Me.qdtEndDate.AssociateLabel = Nothing
        Me.qdtEndDate.AssociateLabelAutoSize = False
        Me.qdtEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdtEndDate.AssociateLabelPadding = 0
        Me.qdtEndDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.TodayDate
        Me.qdtEndDate.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.CCYYMMDD
        Me.qdtEndDate.Editable = True
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = False
        Me.qdtEndDate.Location = New System.Drawing.Point(330, 159)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Normal
        Me.qdtEndDate.TabIndex = 7
        Me.qdtEndDate.TabStop = False
        Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'txtOrderNoFrom
        '
        Me.txtOrderNoFrom.AllowNegativeNumbers = False
        Me.txtOrderNoFrom.AssociateLabel = Nothing
        Me.txtOrderNoFrom.AssociateLabelAutoSize = False
        Me.txtOrderNoFrom.AssociateLabelHighlightOnFocus = False
        Me.txtOrderNoFrom.AssociateLabelPadding = 0
        Me.txtOrderNoFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtOrderNoFrom.AssociateLabelText = Nothing
        Me.txtOrderNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOrderNoFrom.ChangeBackColorOnFocus = True
        Me.txtOrderNoFrom.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtOrderNoFrom.Editable = True
        Me.txtOrderNoFrom.EnforceLowerCase = False
        Me.txtOrderNoFrom.EnforceNormalCase = False
        Me.txtOrderNoFrom.EnforceUpperCase = False
        Me.txtOrderNoFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNoFrom.HasAssociateLabel = False
        Me.txtOrderNoFrom.Location = New System.Drawing.Point(220, 157)
        Me.txtOrderNoFrom.MaxLength = 6
        Me.txtOrderNoFrom.MoneyPrecision = 2
        Me.txtOrderNoFrom.Name = "txtOrderNoFrom"
        Me.txtOrderNoFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtOrderNoFrom.TabIndex = 4
        '
        'txtOrderNoTo
        '
        Me.txtOrderNoTo.AllowNegativeNumbers = False
        Me.txtOrderNoTo.AssociateLabel = Nothing
        Me.txtOrderNoTo.AssociateLabelAutoSize = False
        Me.txtOrderNoTo.AssociateLabelHighlightOnFocus = False
        Me.txtOrderNoTo.AssociateLabelPadding = 0
        Me.txtOrderNoTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.txtOrderNoTo.AssociateLabelText = Nothing
        Me.txtOrderNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNoTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOrderNoTo.ChangeBackColorOnFocus = True
        Me.txtOrderNoTo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numbers_0thru9Only
        Me.txtOrderNoTo.Editable = True
        Me.txtOrderNoTo.EnforceLowerCase = False
        Me.txtOrderNoTo.EnforceNormalCase = False
        Me.txtOrderNoTo.EnforceUpperCase = False
        Me.txtOrderNoTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNoTo.HasAssociateLabel = False
        Me.txtOrderNoTo.Location = New System.Drawing.Point(331, 158)
        Me.txtOrderNoTo.MaxLength = 6
        Me.txtOrderNoTo.MoneyPrecision = 2
        Me.txtOrderNoTo.Name = "txtOrderNoTo"
        Me.txtOrderNoTo.Size = New System.Drawing.Size(50, 21)
        Me.txtOrderNoTo.TabIndex = 5
        '
        'qdtStartDate
        '
        Me.qdtStartDate.AssociateLabel = Nothing
        Me.qdtStartDate.AssociateLabelAutoSize = False
        Me.qdtStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdtStartDate.AssociateLabelPadding = 0
        Me.qdtStartDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.HorizontalBefore
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.TodayDate
        Me.qdtStartDate.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.CCYYMMDD
        Me.qdtStartDate.Editable = True
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = False
        Me.qdtStartDate.Location = New System.Drawing.Point(221, 158)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Normal
        Me.qdtStartDate.TabIndex = 4
        Me.qdtStartDate.TabStop = False
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(92, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Date from:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(300, 163)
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
        Me.tsMain.Size = New System.Drawing.Size(739, 31)
        Me.tsMain.TabIndex = 35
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
        Me.MenuStrip1.Size = New System.Drawing.Size(739, 24)
        Me.MenuStrip1.TabIndex = 34
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.tsmViewJobScript, Me.ToolStripSeparator1, Me.tsmRetainParameters, Me.tsmClearOnExit, Me.ToolStripSeparator2, Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'tsmViewJobScript
        '
        Me.tsmViewJobScript.Name = "tsmViewJobScript"
        Me.tsmViewJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.tsmViewJobScript.Size = New System.Drawing.Size(189, 22)
        Me.tsmViewJobScript.Text = "&View job script"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'tsmRetainParameters
        '
        Me.tsmRetainParameters.Name = "tsmRetainParameters"
        Me.tsmRetainParameters.Size = New System.Drawing.Size(189, 22)
        Me.tsmRetainParameters.Text = "Retain &parameters"
        Me.tsmRetainParameters.Visible = False
        '
        'tsmClearOnExit
        '
        Me.tsmClearOnExit.Name = "tsmClearOnExit"
        Me.tsmClearOnExit.Size = New System.Drawing.Size(189, 22)
        Me.tsmClearOnExit.Text = "Clear on e&xit"
        Me.tsmClearOnExit.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(189, 22)
        Me.tsmClose.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveReportPreset, Me.tsmRetrieveReportPreset, Me.ToolStripSeparator3, Me.tsmUndoChanges, Me.tsmReset, Me.ToolStripSeparator7, Me.tsmPrintScreen, Me.ToolStripSeparator6, Me.tsmSubmitJob})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveReportPreset
        '
        Me.tsmSaveReportPreset.Name = "tsmSaveReportPreset"
        Me.tsmSaveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmSaveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmSaveReportPreset.Text = "Save &report preset"
        '
        'tsmRetrieveReportPreset
        '
        Me.tsmRetrieveReportPreset.Name = "tsmRetrieveReportPreset"
        Me.tsmRetrieveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmRetrieveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmRetrieveReportPreset.Text = "Re&trieve report preset"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'tsmUndoChanges
        '
        Me.tsmUndoChanges.Name = "tsmUndoChanges"
        Me.tsmUndoChanges.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmUndoChanges.Size = New System.Drawing.Size(230, 22)
        Me.tsmUndoChanges.Text = "&Undo changes"
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(230, 22)
        Me.tsmReset.Text = "Reset back to &defaults"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(230, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'tsmSubmitJob
        '
        Me.tsmSubmitJob.Name = "tsmSubmitJob"
        Me.tsmSubmitJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSubmitJob.Size = New System.Drawing.Size(230, 22)
        Me.tsmSubmitJob.Text = "Submit &job"
        '
        'frmIS1100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 580)
        Me.Controls.Add(Me.QssPanel1)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmIS1100"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "                                                                          Wa" & _
            "rehouse #                                                                         " & _
            " "
        Me.QssPanel1.ResumeLayout(False)
        Me.QssPanel1.PerformLayout()
        Me.grpSites.ResumeLayout(False)
        Me.grpSites.PerformLayout()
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNoTo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtOrderNoFrom As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qdtEndDate As QSSSystem.GUI.Controls.QSSDateTimePicker
    Friend WithEvents qdtStartDate As QSSSystem.GUI.Controls.QSSDateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents chkPrintSurcharge As QSSSystem.GUI.Controls.QSSCheckBox
    Friend WithEvents chkPageBreak As QSSSystem.GUI.Controls.QSSCheckBox
    Friend WithEvents grpSites As System.Windows.Forms.GroupBox
    Friend WithEvents txtSite_10 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_9 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_8 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_7 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_6 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_5 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_4 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_3 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_2 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSite_1 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents cmbStatus As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
