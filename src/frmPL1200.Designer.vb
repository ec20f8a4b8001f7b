<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPL1200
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPL1200))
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grpPL = New System.Windows.Forms.GroupBox()
        Me.txtPL_28 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_27 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_26 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_25 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_24 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_23 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_22 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_21 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPL_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblReportInfo = New System.Windows.Forms.Label()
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSortSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpPL.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(663, 31)
        Me.tsMain.TabIndex = 66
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grpPL)
        Me.GroupBox3.Controls.Add(Me.txtFY)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtWarehouse)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 116)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(627, 208)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pick list selection"
        '
        'grpPL
        '
        Me.grpPL.Controls.Add(Me.txtPL_28)
        Me.grpPL.Controls.Add(Me.txtPL_27)
        Me.grpPL.Controls.Add(Me.txtPL_26)
        Me.grpPL.Controls.Add(Me.txtPL_25)
        Me.grpPL.Controls.Add(Me.txtPL_24)
        Me.grpPL.Controls.Add(Me.txtPL_23)
        Me.grpPL.Controls.Add(Me.txtPL_22)
        Me.grpPL.Controls.Add(Me.txtPL_21)
        Me.grpPL.Controls.Add(Me.txtPL_20)
        Me.grpPL.Controls.Add(Me.txtPL_19)
        Me.grpPL.Controls.Add(Me.txtPL_18)
        Me.grpPL.Controls.Add(Me.txtPL_17)
        Me.grpPL.Controls.Add(Me.txtPL_16)
        Me.grpPL.Controls.Add(Me.txtPL_15)
        Me.grpPL.Controls.Add(Me.txtPL_14)
        Me.grpPL.Controls.Add(Me.txtPL_13)
        Me.grpPL.Controls.Add(Me.txtPL_12)
        Me.grpPL.Controls.Add(Me.txtPL_11)
        Me.grpPL.Controls.Add(Me.txtPL_10)
        Me.grpPL.Controls.Add(Me.txtPL_9)
        Me.grpPL.Controls.Add(Me.txtPL_8)
        Me.grpPL.Controls.Add(Me.txtPL_7)
        Me.grpPL.Controls.Add(Me.txtPL_6)
        Me.grpPL.Controls.Add(Me.txtPL_5)
        Me.grpPL.Controls.Add(Me.txtPL_4)
        Me.grpPL.Controls.Add(Me.txtPL_3)
        Me.grpPL.Controls.Add(Me.txtPL_2)
        Me.grpPL.Controls.Add(Me.txtPL_1)
        Me.grpPL.Location = New System.Drawing.Point(16, 57)
        Me.grpPL.Name = "grpPL"
        Me.grpPL.Size = New System.Drawing.Size(592, 142)
        Me.grpPL.TabIndex = 69
        Me.grpPL.TabStop = False
        Me.grpPL.Text = "Pick lists (at least one selection is required)"
        '
        'txtPL_28
        '
        Me.txtPL_28.AllowNegativeNumbers = False
        Me.txtPL_28.AssociateLabel = Nothing
        Me.txtPL_28.AssociateLabelAutoSize = False
        Me.txtPL_28.AssociateLabelHighlightOnFocus = False
        Me.txtPL_28.AssociateLabelPadding = 0
        Me.txtPL_28.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_28.AssociateLabelText = Nothing
        Me.txtPL_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_28.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_28.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_28.ChangeBackColorOnFocus = True
        Me.txtPL_28.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_28.Editable = True
        Me.txtPL_28.EnforceLowerCase = False
        Me.txtPL_28.EnforceNormalCase = False
        Me.txtPL_28.EnforceUpperCase = False
        Me.txtPL_28.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_28.HasAssociateLabel = False
        Me.txtPL_28.Location = New System.Drawing.Point(514, 112)
        Me.txtPL_28.MaxLength = 6
        Me.txtPL_28.MoneyPrecision = 2
        Me.txtPL_28.Name = "txtPL_28"
        Me.txtPL_28.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_28.TabIndex = 27
        '
        'txtPL_27
        '
        Me.txtPL_27.AllowNegativeNumbers = False
        Me.txtPL_27.AssociateLabel = Nothing
        Me.txtPL_27.AssociateLabelAutoSize = False
        Me.txtPL_27.AssociateLabelHighlightOnFocus = False
        Me.txtPL_27.AssociateLabelPadding = 0
        Me.txtPL_27.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_27.AssociateLabelText = Nothing
        Me.txtPL_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_27.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_27.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_27.ChangeBackColorOnFocus = True
        Me.txtPL_27.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_27.Editable = True
        Me.txtPL_27.EnforceLowerCase = False
        Me.txtPL_27.EnforceNormalCase = False
        Me.txtPL_27.EnforceUpperCase = False
        Me.txtPL_27.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_27.HasAssociateLabel = False
        Me.txtPL_27.Location = New System.Drawing.Point(431, 111)
        Me.txtPL_27.MaxLength = 6
        Me.txtPL_27.MoneyPrecision = 2
        Me.txtPL_27.Name = "txtPL_27"
        Me.txtPL_27.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_27.TabIndex = 26
        '
        'txtPL_26
        '
        Me.txtPL_26.AllowNegativeNumbers = False
        Me.txtPL_26.AssociateLabel = Nothing
        Me.txtPL_26.AssociateLabelAutoSize = False
        Me.txtPL_26.AssociateLabelHighlightOnFocus = False
        Me.txtPL_26.AssociateLabelPadding = 0
        Me.txtPL_26.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_26.AssociateLabelText = Nothing
        Me.txtPL_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_26.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_26.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_26.ChangeBackColorOnFocus = True
        Me.txtPL_26.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_26.Editable = True
        Me.txtPL_26.EnforceLowerCase = False
        Me.txtPL_26.EnforceNormalCase = False
        Me.txtPL_26.EnforceUpperCase = False
        Me.txtPL_26.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_26.HasAssociateLabel = False
        Me.txtPL_26.Location = New System.Drawing.Point(347, 112)
        Me.txtPL_26.MaxLength = 6
        Me.txtPL_26.MoneyPrecision = 2
        Me.txtPL_26.Name = "txtPL_26"
        Me.txtPL_26.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_26.TabIndex = 25
        '
        'txtPL_25
        '
        Me.txtPL_25.AllowNegativeNumbers = False
        Me.txtPL_25.AssociateLabel = Nothing
        Me.txtPL_25.AssociateLabelAutoSize = False
        Me.txtPL_25.AssociateLabelHighlightOnFocus = False
        Me.txtPL_25.AssociateLabelPadding = 0
        Me.txtPL_25.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_25.AssociateLabelText = Nothing
        Me.txtPL_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_25.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_25.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_25.ChangeBackColorOnFocus = True
        Me.txtPL_25.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_25.Editable = True
        Me.txtPL_25.EnforceLowerCase = False
        Me.txtPL_25.EnforceNormalCase = False
        Me.txtPL_25.EnforceUpperCase = False
        Me.txtPL_25.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_25.HasAssociateLabel = False
        Me.txtPL_25.Location = New System.Drawing.Point(265, 110)
        Me.txtPL_25.MaxLength = 6
        Me.txtPL_25.MoneyPrecision = 2
        Me.txtPL_25.Name = "txtPL_25"
        Me.txtPL_25.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_25.TabIndex = 24
        '
        'txtPL_24
        '
        Me.txtPL_24.AllowNegativeNumbers = False
        Me.txtPL_24.AssociateLabel = Nothing
        Me.txtPL_24.AssociateLabelAutoSize = False
        Me.txtPL_24.AssociateLabelHighlightOnFocus = False
        Me.txtPL_24.AssociateLabelPadding = 0
        Me.txtPL_24.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_24.AssociateLabelText = Nothing
        Me.txtPL_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_24.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_24.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_24.ChangeBackColorOnFocus = True
        Me.txtPL_24.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_24.Editable = True
        Me.txtPL_24.EnforceLowerCase = False
        Me.txtPL_24.EnforceNormalCase = False
        Me.txtPL_24.EnforceUpperCase = False
        Me.txtPL_24.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_24.HasAssociateLabel = False
        Me.txtPL_24.Location = New System.Drawing.Point(181, 111)
        Me.txtPL_24.MaxLength = 6
        Me.txtPL_24.MoneyPrecision = 2
        Me.txtPL_24.Name = "txtPL_24"
        Me.txtPL_24.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_24.TabIndex = 23
        '
        'txtPL_23
        '
        Me.txtPL_23.AllowNegativeNumbers = False
        Me.txtPL_23.AssociateLabel = Nothing
        Me.txtPL_23.AssociateLabelAutoSize = False
        Me.txtPL_23.AssociateLabelHighlightOnFocus = False
        Me.txtPL_23.AssociateLabelPadding = 0
        Me.txtPL_23.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_23.AssociateLabelText = Nothing
        Me.txtPL_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_23.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_23.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_23.ChangeBackColorOnFocus = True
        Me.txtPL_23.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_23.Editable = True
        Me.txtPL_23.EnforceLowerCase = False
        Me.txtPL_23.EnforceNormalCase = False
        Me.txtPL_23.EnforceUpperCase = False
        Me.txtPL_23.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_23.HasAssociateLabel = False
        Me.txtPL_23.Location = New System.Drawing.Point(96, 111)
        Me.txtPL_23.MaxLength = 6
        Me.txtPL_23.MoneyPrecision = 2
        Me.txtPL_23.Name = "txtPL_23"
        Me.txtPL_23.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_23.TabIndex = 22
        '
        'txtPL_22
        '
        Me.txtPL_22.AllowNegativeNumbers = False
        Me.txtPL_22.AssociateLabel = Nothing
        Me.txtPL_22.AssociateLabelAutoSize = False
        Me.txtPL_22.AssociateLabelHighlightOnFocus = False
        Me.txtPL_22.AssociateLabelPadding = 0
        Me.txtPL_22.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_22.AssociateLabelText = Nothing
        Me.txtPL_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_22.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_22.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_22.ChangeBackColorOnFocus = True
        Me.txtPL_22.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_22.Editable = True
        Me.txtPL_22.EnforceLowerCase = False
        Me.txtPL_22.EnforceNormalCase = False
        Me.txtPL_22.EnforceUpperCase = False
        Me.txtPL_22.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_22.HasAssociateLabel = False
        Me.txtPL_22.Location = New System.Drawing.Point(16, 112)
        Me.txtPL_22.MaxLength = 6
        Me.txtPL_22.MoneyPrecision = 2
        Me.txtPL_22.Name = "txtPL_22"
        Me.txtPL_22.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_22.TabIndex = 21
        '
        'txtPL_21
        '
        Me.txtPL_21.AllowNegativeNumbers = False
        Me.txtPL_21.AssociateLabel = Nothing
        Me.txtPL_21.AssociateLabelAutoSize = False
        Me.txtPL_21.AssociateLabelHighlightOnFocus = False
        Me.txtPL_21.AssociateLabelPadding = 0
        Me.txtPL_21.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_21.AssociateLabelText = Nothing
        Me.txtPL_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_21.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_21.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_21.ChangeBackColorOnFocus = True
        Me.txtPL_21.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_21.Editable = True
        Me.txtPL_21.EnforceLowerCase = False
        Me.txtPL_21.EnforceNormalCase = False
        Me.txtPL_21.EnforceUpperCase = False
        Me.txtPL_21.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_21.HasAssociateLabel = False
        Me.txtPL_21.Location = New System.Drawing.Point(514, 84)
        Me.txtPL_21.MaxLength = 6
        Me.txtPL_21.MoneyPrecision = 2
        Me.txtPL_21.Name = "txtPL_21"
        Me.txtPL_21.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_21.TabIndex = 20
        '
        'txtPL_20
        '
        Me.txtPL_20.AllowNegativeNumbers = False
        Me.txtPL_20.AssociateLabel = Nothing
        Me.txtPL_20.AssociateLabelAutoSize = False
        Me.txtPL_20.AssociateLabelHighlightOnFocus = False
        Me.txtPL_20.AssociateLabelPadding = 0
        Me.txtPL_20.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_20.AssociateLabelText = Nothing
        Me.txtPL_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_20.ChangeBackColorOnFocus = True
        Me.txtPL_20.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_20.Editable = True
        Me.txtPL_20.EnforceLowerCase = False
        Me.txtPL_20.EnforceNormalCase = False
        Me.txtPL_20.EnforceUpperCase = False
        Me.txtPL_20.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_20.HasAssociateLabel = False
        Me.txtPL_20.Location = New System.Drawing.Point(431, 84)
        Me.txtPL_20.MaxLength = 6
        Me.txtPL_20.MoneyPrecision = 2
        Me.txtPL_20.Name = "txtPL_20"
        Me.txtPL_20.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_20.TabIndex = 19
        '
        'txtPL_19
        '
        Me.txtPL_19.AllowNegativeNumbers = False
        Me.txtPL_19.AssociateLabel = Nothing
        Me.txtPL_19.AssociateLabelAutoSize = False
        Me.txtPL_19.AssociateLabelHighlightOnFocus = False
        Me.txtPL_19.AssociateLabelPadding = 0
        Me.txtPL_19.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_19.AssociateLabelText = Nothing
        Me.txtPL_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_19.ChangeBackColorOnFocus = True
        Me.txtPL_19.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_19.Editable = True
        Me.txtPL_19.EnforceLowerCase = False
        Me.txtPL_19.EnforceNormalCase = False
        Me.txtPL_19.EnforceUpperCase = False
        Me.txtPL_19.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_19.HasAssociateLabel = False
        Me.txtPL_19.Location = New System.Drawing.Point(349, 85)
        Me.txtPL_19.MaxLength = 6
        Me.txtPL_19.MoneyPrecision = 2
        Me.txtPL_19.Name = "txtPL_19"
        Me.txtPL_19.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_19.TabIndex = 18
        '
        'txtPL_18
        '
        Me.txtPL_18.AllowNegativeNumbers = False
        Me.txtPL_18.AssociateLabel = Nothing
        Me.txtPL_18.AssociateLabelAutoSize = False
        Me.txtPL_18.AssociateLabelHighlightOnFocus = False
        Me.txtPL_18.AssociateLabelPadding = 0
        Me.txtPL_18.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_18.AssociateLabelText = Nothing
        Me.txtPL_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_18.ChangeBackColorOnFocus = True
        Me.txtPL_18.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_18.Editable = True
        Me.txtPL_18.EnforceLowerCase = False
        Me.txtPL_18.EnforceNormalCase = False
        Me.txtPL_18.EnforceUpperCase = False
        Me.txtPL_18.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_18.HasAssociateLabel = False
        Me.txtPL_18.Location = New System.Drawing.Point(265, 83)
        Me.txtPL_18.MaxLength = 6
        Me.txtPL_18.MoneyPrecision = 2
        Me.txtPL_18.Name = "txtPL_18"
        Me.txtPL_18.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_18.TabIndex = 17
        '
        'txtPL_17
        '
        Me.txtPL_17.AllowNegativeNumbers = False
        Me.txtPL_17.AssociateLabel = Nothing
        Me.txtPL_17.AssociateLabelAutoSize = False
        Me.txtPL_17.AssociateLabelHighlightOnFocus = False
        Me.txtPL_17.AssociateLabelPadding = 0
        Me.txtPL_17.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_17.AssociateLabelText = Nothing
        Me.txtPL_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_17.ChangeBackColorOnFocus = True
        Me.txtPL_17.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_17.Editable = True
        Me.txtPL_17.EnforceLowerCase = False
        Me.txtPL_17.EnforceNormalCase = False
        Me.txtPL_17.EnforceUpperCase = False
        Me.txtPL_17.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_17.HasAssociateLabel = False
        Me.txtPL_17.Location = New System.Drawing.Point(181, 84)
        Me.txtPL_17.MaxLength = 6
        Me.txtPL_17.MoneyPrecision = 2
        Me.txtPL_17.Name = "txtPL_17"
        Me.txtPL_17.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_17.TabIndex = 16
        '
        'txtPL_16
        '
        Me.txtPL_16.AllowNegativeNumbers = False
        Me.txtPL_16.AssociateLabel = Nothing
        Me.txtPL_16.AssociateLabelAutoSize = False
        Me.txtPL_16.AssociateLabelHighlightOnFocus = False
        Me.txtPL_16.AssociateLabelPadding = 0
        Me.txtPL_16.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_16.AssociateLabelText = Nothing
        Me.txtPL_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_16.ChangeBackColorOnFocus = True
        Me.txtPL_16.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_16.Editable = True
        Me.txtPL_16.EnforceLowerCase = False
        Me.txtPL_16.EnforceNormalCase = False
        Me.txtPL_16.EnforceUpperCase = False
        Me.txtPL_16.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_16.HasAssociateLabel = False
        Me.txtPL_16.Location = New System.Drawing.Point(97, 84)
        Me.txtPL_16.MaxLength = 6
        Me.txtPL_16.MoneyPrecision = 2
        Me.txtPL_16.Name = "txtPL_16"
        Me.txtPL_16.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_16.TabIndex = 15
        '
        'txtPL_15
        '
        Me.txtPL_15.AllowNegativeNumbers = False
        Me.txtPL_15.AssociateLabel = Nothing
        Me.txtPL_15.AssociateLabelAutoSize = False
        Me.txtPL_15.AssociateLabelHighlightOnFocus = False
        Me.txtPL_15.AssociateLabelPadding = 0
        Me.txtPL_15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_15.AssociateLabelText = Nothing
        Me.txtPL_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_15.ChangeBackColorOnFocus = True
        Me.txtPL_15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_15.Editable = True
        Me.txtPL_15.EnforceLowerCase = False
        Me.txtPL_15.EnforceNormalCase = False
        Me.txtPL_15.EnforceUpperCase = False
        Me.txtPL_15.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_15.HasAssociateLabel = False
        Me.txtPL_15.Location = New System.Drawing.Point(16, 84)
        Me.txtPL_15.MaxLength = 6
        Me.txtPL_15.MoneyPrecision = 2
        Me.txtPL_15.Name = "txtPL_15"
        Me.txtPL_15.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_15.TabIndex = 14
        '
        'txtPL_14
        '
        Me.txtPL_14.AllowNegativeNumbers = False
        Me.txtPL_14.AssociateLabel = Nothing
        Me.txtPL_14.AssociateLabelAutoSize = False
        Me.txtPL_14.AssociateLabelHighlightOnFocus = False
        Me.txtPL_14.AssociateLabelPadding = 0
        Me.txtPL_14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_14.AssociateLabelText = Nothing
        Me.txtPL_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_14.ChangeBackColorOnFocus = True
        Me.txtPL_14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_14.Editable = True
        Me.txtPL_14.EnforceLowerCase = False
        Me.txtPL_14.EnforceNormalCase = False
        Me.txtPL_14.EnforceUpperCase = False
        Me.txtPL_14.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_14.HasAssociateLabel = False
        Me.txtPL_14.Location = New System.Drawing.Point(514, 56)
        Me.txtPL_14.MaxLength = 6
        Me.txtPL_14.MoneyPrecision = 2
        Me.txtPL_14.Name = "txtPL_14"
        Me.txtPL_14.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_14.TabIndex = 13
        '
        'txtPL_13
        '
        Me.txtPL_13.AllowNegativeNumbers = False
        Me.txtPL_13.AssociateLabel = Nothing
        Me.txtPL_13.AssociateLabelAutoSize = False
        Me.txtPL_13.AssociateLabelHighlightOnFocus = False
        Me.txtPL_13.AssociateLabelPadding = 0
        Me.txtPL_13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_13.AssociateLabelText = Nothing
        Me.txtPL_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_13.ChangeBackColorOnFocus = True
        Me.txtPL_13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_13.Editable = True
        Me.txtPL_13.EnforceLowerCase = False
        Me.txtPL_13.EnforceNormalCase = False
        Me.txtPL_13.EnforceUpperCase = False
        Me.txtPL_13.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_13.HasAssociateLabel = False
        Me.txtPL_13.Location = New System.Drawing.Point(430, 56)
        Me.txtPL_13.MaxLength = 6
        Me.txtPL_13.MoneyPrecision = 2
        Me.txtPL_13.Name = "txtPL_13"
        Me.txtPL_13.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_13.TabIndex = 12
        '
        'txtPL_12
        '
        Me.txtPL_12.AllowNegativeNumbers = False
        Me.txtPL_12.AssociateLabel = Nothing
        Me.txtPL_12.AssociateLabelAutoSize = False
        Me.txtPL_12.AssociateLabelHighlightOnFocus = False
        Me.txtPL_12.AssociateLabelPadding = 0
        Me.txtPL_12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_12.AssociateLabelText = Nothing
        Me.txtPL_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_12.ChangeBackColorOnFocus = True
        Me.txtPL_12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_12.Editable = True
        Me.txtPL_12.EnforceLowerCase = False
        Me.txtPL_12.EnforceNormalCase = False
        Me.txtPL_12.EnforceUpperCase = False
        Me.txtPL_12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_12.HasAssociateLabel = False
        Me.txtPL_12.Location = New System.Drawing.Point(347, 56)
        Me.txtPL_12.MaxLength = 6
        Me.txtPL_12.MoneyPrecision = 2
        Me.txtPL_12.Name = "txtPL_12"
        Me.txtPL_12.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_12.TabIndex = 11
        '
        'txtPL_11
        '
        Me.txtPL_11.AllowNegativeNumbers = False
        Me.txtPL_11.AssociateLabel = Nothing
        Me.txtPL_11.AssociateLabelAutoSize = False
        Me.txtPL_11.AssociateLabelHighlightOnFocus = False
        Me.txtPL_11.AssociateLabelPadding = 0
        Me.txtPL_11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_11.AssociateLabelText = Nothing
        Me.txtPL_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_11.ChangeBackColorOnFocus = True
        Me.txtPL_11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_11.Editable = True
        Me.txtPL_11.EnforceLowerCase = False
        Me.txtPL_11.EnforceNormalCase = False
        Me.txtPL_11.EnforceUpperCase = False
        Me.txtPL_11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_11.HasAssociateLabel = False
        Me.txtPL_11.Location = New System.Drawing.Point(265, 56)
        Me.txtPL_11.MaxLength = 6
        Me.txtPL_11.MoneyPrecision = 2
        Me.txtPL_11.Name = "txtPL_11"
        Me.txtPL_11.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_11.TabIndex = 10
        '
        'txtPL_10
        '
        Me.txtPL_10.AllowNegativeNumbers = False
        Me.txtPL_10.AssociateLabel = Nothing
        Me.txtPL_10.AssociateLabelAutoSize = False
        Me.txtPL_10.AssociateLabelHighlightOnFocus = False
        Me.txtPL_10.AssociateLabelPadding = 0
        Me.txtPL_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_10.AssociateLabelText = Nothing
        Me.txtPL_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_10.ChangeBackColorOnFocus = True
        Me.txtPL_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_10.Editable = True
        Me.txtPL_10.EnforceLowerCase = False
        Me.txtPL_10.EnforceNormalCase = False
        Me.txtPL_10.EnforceUpperCase = False
        Me.txtPL_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_10.HasAssociateLabel = False
        Me.txtPL_10.Location = New System.Drawing.Point(180, 56)
        Me.txtPL_10.MaxLength = 6
        Me.txtPL_10.MoneyPrecision = 2
        Me.txtPL_10.Name = "txtPL_10"
        Me.txtPL_10.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_10.TabIndex = 9
        '
        'txtPL_9
        '
        Me.txtPL_9.AllowNegativeNumbers = False
        Me.txtPL_9.AssociateLabel = Nothing
        Me.txtPL_9.AssociateLabelAutoSize = False
        Me.txtPL_9.AssociateLabelHighlightOnFocus = False
        Me.txtPL_9.AssociateLabelPadding = 0
        Me.txtPL_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_9.AssociateLabelText = Nothing
        Me.txtPL_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_9.ChangeBackColorOnFocus = True
        Me.txtPL_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_9.Editable = True
        Me.txtPL_9.EnforceLowerCase = False
        Me.txtPL_9.EnforceNormalCase = False
        Me.txtPL_9.EnforceUpperCase = False
        Me.txtPL_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_9.HasAssociateLabel = False
        Me.txtPL_9.Location = New System.Drawing.Point(98, 56)
        Me.txtPL_9.MaxLength = 6
        Me.txtPL_9.MoneyPrecision = 2
        Me.txtPL_9.Name = "txtPL_9"
        Me.txtPL_9.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_9.TabIndex = 8
        '
        'txtPL_8
        '
        Me.txtPL_8.AllowNegativeNumbers = False
        Me.txtPL_8.AssociateLabel = Nothing
        Me.txtPL_8.AssociateLabelAutoSize = False
        Me.txtPL_8.AssociateLabelHighlightOnFocus = False
        Me.txtPL_8.AssociateLabelPadding = 0
        Me.txtPL_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_8.AssociateLabelText = Nothing
        Me.txtPL_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_8.ChangeBackColorOnFocus = True
        Me.txtPL_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_8.Editable = True
        Me.txtPL_8.EnforceLowerCase = False
        Me.txtPL_8.EnforceNormalCase = False
        Me.txtPL_8.EnforceUpperCase = False
        Me.txtPL_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_8.HasAssociateLabel = False
        Me.txtPL_8.Location = New System.Drawing.Point(16, 56)
        Me.txtPL_8.MaxLength = 6
        Me.txtPL_8.MoneyPrecision = 2
        Me.txtPL_8.Name = "txtPL_8"
        Me.txtPL_8.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_8.TabIndex = 7
        '
        'txtPL_7
        '
        Me.txtPL_7.AllowNegativeNumbers = False
        Me.txtPL_7.AssociateLabel = Nothing
        Me.txtPL_7.AssociateLabelAutoSize = False
        Me.txtPL_7.AssociateLabelHighlightOnFocus = False
        Me.txtPL_7.AssociateLabelPadding = 0
        Me.txtPL_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_7.AssociateLabelText = Nothing
        Me.txtPL_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_7.ChangeBackColorOnFocus = True
        Me.txtPL_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_7.Editable = True
        Me.txtPL_7.EnforceLowerCase = False
        Me.txtPL_7.EnforceNormalCase = False
        Me.txtPL_7.EnforceUpperCase = False
        Me.txtPL_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_7.HasAssociateLabel = False
        Me.txtPL_7.Location = New System.Drawing.Point(514, 29)
        Me.txtPL_7.MaxLength = 6
        Me.txtPL_7.MoneyPrecision = 2
        Me.txtPL_7.Name = "txtPL_7"
        Me.txtPL_7.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_7.TabIndex = 6
        '
        'txtPL_6
        '
        Me.txtPL_6.AllowNegativeNumbers = False
        Me.txtPL_6.AssociateLabel = Nothing
        Me.txtPL_6.AssociateLabelAutoSize = False
        Me.txtPL_6.AssociateLabelHighlightOnFocus = False
        Me.txtPL_6.AssociateLabelPadding = 0
        Me.txtPL_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_6.AssociateLabelText = Nothing
        Me.txtPL_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_6.ChangeBackColorOnFocus = True
        Me.txtPL_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_6.Editable = True
        Me.txtPL_6.EnforceLowerCase = False
        Me.txtPL_6.EnforceNormalCase = False
        Me.txtPL_6.EnforceUpperCase = False
        Me.txtPL_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_6.HasAssociateLabel = False
        Me.txtPL_6.Location = New System.Drawing.Point(431, 29)
        Me.txtPL_6.MaxLength = 6
        Me.txtPL_6.MoneyPrecision = 2
        Me.txtPL_6.Name = "txtPL_6"
        Me.txtPL_6.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_6.TabIndex = 5
        '
        'txtPL_5
        '
        Me.txtPL_5.AllowNegativeNumbers = False
        Me.txtPL_5.AssociateLabel = Nothing
        Me.txtPL_5.AssociateLabelAutoSize = False
        Me.txtPL_5.AssociateLabelHighlightOnFocus = False
        Me.txtPL_5.AssociateLabelPadding = 0
        Me.txtPL_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_5.AssociateLabelText = Nothing
        Me.txtPL_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_5.ChangeBackColorOnFocus = True
        Me.txtPL_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_5.Editable = True
        Me.txtPL_5.EnforceLowerCase = False
        Me.txtPL_5.EnforceNormalCase = False
        Me.txtPL_5.EnforceUpperCase = False
        Me.txtPL_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_5.HasAssociateLabel = False
        Me.txtPL_5.Location = New System.Drawing.Point(348, 29)
        Me.txtPL_5.MaxLength = 6
        Me.txtPL_5.MoneyPrecision = 2
        Me.txtPL_5.Name = "txtPL_5"
        Me.txtPL_5.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_5.TabIndex = 4
        '
        'txtPL_4
        '
        Me.txtPL_4.AllowNegativeNumbers = False
        Me.txtPL_4.AssociateLabel = Nothing
        Me.txtPL_4.AssociateLabelAutoSize = False
        Me.txtPL_4.AssociateLabelHighlightOnFocus = False
        Me.txtPL_4.AssociateLabelPadding = 0
        Me.txtPL_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_4.AssociateLabelText = Nothing
        Me.txtPL_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_4.ChangeBackColorOnFocus = True
        Me.txtPL_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_4.Editable = True
        Me.txtPL_4.EnforceLowerCase = False
        Me.txtPL_4.EnforceNormalCase = False
        Me.txtPL_4.EnforceUpperCase = False
        Me.txtPL_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_4.HasAssociateLabel = False
        Me.txtPL_4.Location = New System.Drawing.Point(265, 29)
        Me.txtPL_4.MaxLength = 6
        Me.txtPL_4.MoneyPrecision = 2
        Me.txtPL_4.Name = "txtPL_4"
        Me.txtPL_4.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_4.TabIndex = 3
        '
        'txtPL_3
        '
        Me.txtPL_3.AllowNegativeNumbers = False
        Me.txtPL_3.AssociateLabel = Nothing
        Me.txtPL_3.AssociateLabelAutoSize = False
        Me.txtPL_3.AssociateLabelHighlightOnFocus = False
        Me.txtPL_3.AssociateLabelPadding = 0
        Me.txtPL_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_3.AssociateLabelText = Nothing
        Me.txtPL_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_3.ChangeBackColorOnFocus = True
        Me.txtPL_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_3.Editable = True
        Me.txtPL_3.EnforceLowerCase = False
        Me.txtPL_3.EnforceNormalCase = False
        Me.txtPL_3.EnforceUpperCase = False
        Me.txtPL_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_3.HasAssociateLabel = False
        Me.txtPL_3.Location = New System.Drawing.Point(182, 29)
        Me.txtPL_3.MaxLength = 6
        Me.txtPL_3.MoneyPrecision = 2
        Me.txtPL_3.Name = "txtPL_3"
        Me.txtPL_3.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_3.TabIndex = 2
        '
        'txtPL_2
        '
        Me.txtPL_2.AllowNegativeNumbers = False
        Me.txtPL_2.AssociateLabel = Nothing
        Me.txtPL_2.AssociateLabelAutoSize = False
        Me.txtPL_2.AssociateLabelHighlightOnFocus = False
        Me.txtPL_2.AssociateLabelPadding = 0
        Me.txtPL_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_2.AssociateLabelText = Nothing
        Me.txtPL_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_2.ChangeBackColorOnFocus = True
        Me.txtPL_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_2.Editable = True
        Me.txtPL_2.EnforceLowerCase = False
        Me.txtPL_2.EnforceNormalCase = False
        Me.txtPL_2.EnforceUpperCase = False
        Me.txtPL_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_2.HasAssociateLabel = False
        Me.txtPL_2.Location = New System.Drawing.Point(99, 29)
        Me.txtPL_2.MaxLength = 6
        Me.txtPL_2.MoneyPrecision = 2
        Me.txtPL_2.Name = "txtPL_2"
        Me.txtPL_2.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_2.TabIndex = 1
        '
        'txtPL_1
        '
        Me.txtPL_1.AllowNegativeNumbers = False
        Me.txtPL_1.AssociateLabel = Nothing
        Me.txtPL_1.AssociateLabelAutoSize = False
        Me.txtPL_1.AssociateLabelHighlightOnFocus = False
        Me.txtPL_1.AssociateLabelPadding = 0
        Me.txtPL_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtPL_1.AssociateLabelText = Nothing
        Me.txtPL_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL_1.ChangeBackColorOnFocus = True
        Me.txtPL_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtPL_1.Editable = True
        Me.txtPL_1.EnforceLowerCase = False
        Me.txtPL_1.EnforceNormalCase = False
        Me.txtPL_1.EnforceUpperCase = False
        Me.txtPL_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPL_1.HasAssociateLabel = False
        Me.txtPL_1.Location = New System.Drawing.Point(16, 29)
        Me.txtPL_1.MaxLength = 6
        Me.txtPL_1.MoneyPrecision = 2
        Me.txtPL_1.Name = "txtPL_1"
        Me.txtPL_1.Size = New System.Drawing.Size(51, 21)
        Me.txtPL_1.TabIndex = 0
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
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(319, 29)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(290, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "FY:"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(229, 29)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 61
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Warehouse:"
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(23, 85)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(630, 26)
        Me.lblReportInfo.TabIndex = 67
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(663, 24)
        Me.MenuStrip1.TabIndex = 65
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 353)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Sort selection:"
        '
        'cmbSortSelection
        '
        Me.cmbSortSelection.AssociateLabel = Nothing
        Me.cmbSortSelection.AssociateLabelAutoSize = False
        Me.cmbSortSelection.AssociateLabelHighlightOnFocus = False
        Me.cmbSortSelection.AssociateLabelPadding = 0
        Me.cmbSortSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSortSelection.AssociateLabelText = Nothing
        Me.cmbSortSelection.BackColor = System.Drawing.Color.White
        Me.cmbSortSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortSelection.Editable = True
        Me.cmbSortSelection.FormattingEnabled = True
        Me.cmbSortSelection.GrowOnGotFocus = False
        Me.cmbSortSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSortSelection.HasAssociateLabel = False
        Me.cmbSortSelection.IsMasterFile = False
        Me.cmbSortSelection.Location = New System.Drawing.Point(114, 348)
        Me.cmbSortSelection.Name = "cmbSortSelection"
        Me.cmbSortSelection.Size = New System.Drawing.Size(177, 21)
        Me.cmbSortSelection.TabIndex = 69
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
        Me.txtReportTitle.Editable = True
        Me.txtReportTitle.EnforceLowerCase = False
        Me.txtReportTitle.EnforceNormalCase = False
        Me.txtReportTitle.EnforceUpperCase = False
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle.HasAssociateLabel = False
        Me.txtReportTitle.Location = New System.Drawing.Point(112, 380)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 71
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 384)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Report title:"
        '
        'frmPL1200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 438)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbSortSelection)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmPL1200"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "                                                                 Warehouse " & _
            "#                                                                 "
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpPL.ResumeLayout(False)
        Me.grpPL.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpPL As System.Windows.Forms.GroupBox
    Friend WithEvents txtPL_28 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_27 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_26 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_25 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_24 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_23 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_22 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_21 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPL_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSortSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
