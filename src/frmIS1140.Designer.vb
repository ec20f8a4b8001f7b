<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIS1140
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIS1140))
        Me.lblReportInfo = New System.Windows.Forms.Label()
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
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grpWH = New System.Windows.Forms.GroupBox()
        Me.txtWH_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWH_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpWH.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(20, 94)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(592, 22)
        Me.lblReportInfo.TabIndex = 45
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(636, 31)
        Me.tsMain.TabIndex = 44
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
        Me.MenuStrip1.Size = New System.Drawing.Size(636, 24)
        Me.MenuStrip1.TabIndex = 43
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
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.grpWH)
        Me.TeltanorPanel1.Controls.Add(Me.txtFY)
        Me.TeltanorPanel1.Controls.Add(Me.txtReportTitle)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(23, 119)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(592, 258)
        Me.TeltanorPanel1.TabIndex = 42
        '
        'grpWH
        '
        Me.grpWH.Controls.Add(Me.txtWH_10)
        Me.grpWH.Controls.Add(Me.txtWH_9)
        Me.grpWH.Controls.Add(Me.txtWH_8)
        Me.grpWH.Controls.Add(Me.txtWH_7)
        Me.grpWH.Controls.Add(Me.txtWH_6)
        Me.grpWH.Controls.Add(Me.txtWH_5)
        Me.grpWH.Controls.Add(Me.txtWH_4)
        Me.grpWH.Controls.Add(Me.txtWH_3)
        Me.grpWH.Controls.Add(Me.txtWH_2)
        Me.grpWH.Controls.Add(Me.txtWH_1)
        Me.grpWH.Location = New System.Drawing.Point(100, 122)
        Me.grpWH.Name = "grpWH"
        Me.grpWH.Size = New System.Drawing.Size(359, 102)
        Me.grpWH.TabIndex = 51
        Me.grpWH.TabStop = False
        Me.grpWH.Text = "Warehouse numbers (blank = all)"
        '
        'txtWH_10
        '
        Me.txtWH_10.AllowNegativeNumbers = False
        Me.txtWH_10.AssociateLabel = Nothing
        Me.txtWH_10.AssociateLabelAutoSize = False
        Me.txtWH_10.AssociateLabelHighlightOnFocus = False
        Me.txtWH_10.AssociateLabelPadding = 0
        Me.txtWH_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_10.AssociateLabelText = Nothing
        Me.txtWH_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_10.ChangeBackColorOnFocus = True
        Me.txtWH_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_10.Editable = True
        Me.txtWH_10.EnforceLowerCase = False
        Me.txtWH_10.EnforceNormalCase = False
        Me.txtWH_10.EnforceUpperCase = False
        Me.txtWH_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_10.HasAssociateLabel = False
        Me.txtWH_10.Location = New System.Drawing.Point(316, 66)
        Me.txtWH_10.MaxLength = 2
        Me.txtWH_10.MoneyPrecision = 2
        Me.txtWH_10.Name = "txtWH_10"
        Me.txtWH_10.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_10.TabIndex = 9
        '
        'txtWH_9
        '
        Me.txtWH_9.AllowNegativeNumbers = False
        Me.txtWH_9.AssociateLabel = Nothing
        Me.txtWH_9.AssociateLabelAutoSize = False
        Me.txtWH_9.AssociateLabelHighlightOnFocus = False
        Me.txtWH_9.AssociateLabelPadding = 0
        Me.txtWH_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_9.AssociateLabelText = Nothing
        Me.txtWH_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_9.ChangeBackColorOnFocus = True
        Me.txtWH_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_9.Editable = True
        Me.txtWH_9.EnforceLowerCase = False
        Me.txtWH_9.EnforceNormalCase = False
        Me.txtWH_9.EnforceUpperCase = False
        Me.txtWH_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_9.HasAssociateLabel = False
        Me.txtWH_9.Location = New System.Drawing.Point(241, 66)
        Me.txtWH_9.MaxLength = 2
        Me.txtWH_9.MoneyPrecision = 2
        Me.txtWH_9.Name = "txtWH_9"
        Me.txtWH_9.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_9.TabIndex = 8
        '
        'txtWH_8
        '
        Me.txtWH_8.AllowNegativeNumbers = False
        Me.txtWH_8.AssociateLabel = Nothing
        Me.txtWH_8.AssociateLabelAutoSize = False
        Me.txtWH_8.AssociateLabelHighlightOnFocus = False
        Me.txtWH_8.AssociateLabelPadding = 0
        Me.txtWH_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_8.AssociateLabelText = Nothing
        Me.txtWH_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_8.ChangeBackColorOnFocus = True
        Me.txtWH_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_8.Editable = True
        Me.txtWH_8.EnforceLowerCase = False
        Me.txtWH_8.EnforceNormalCase = False
        Me.txtWH_8.EnforceUpperCase = False
        Me.txtWH_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_8.HasAssociateLabel = False
        Me.txtWH_8.Location = New System.Drawing.Point(166, 66)
        Me.txtWH_8.MaxLength = 2
        Me.txtWH_8.MoneyPrecision = 2
        Me.txtWH_8.Name = "txtWH_8"
        Me.txtWH_8.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_8.TabIndex = 7
        '
        'txtWH_7
        '
        Me.txtWH_7.AllowNegativeNumbers = False
        Me.txtWH_7.AssociateLabel = Nothing
        Me.txtWH_7.AssociateLabelAutoSize = False
        Me.txtWH_7.AssociateLabelHighlightOnFocus = False
        Me.txtWH_7.AssociateLabelPadding = 0
        Me.txtWH_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_7.AssociateLabelText = Nothing
        Me.txtWH_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_7.ChangeBackColorOnFocus = True
        Me.txtWH_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_7.Editable = True
        Me.txtWH_7.EnforceLowerCase = False
        Me.txtWH_7.EnforceNormalCase = False
        Me.txtWH_7.EnforceUpperCase = False
        Me.txtWH_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_7.HasAssociateLabel = False
        Me.txtWH_7.Location = New System.Drawing.Point(91, 66)
        Me.txtWH_7.MaxLength = 2
        Me.txtWH_7.MoneyPrecision = 2
        Me.txtWH_7.Name = "txtWH_7"
        Me.txtWH_7.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_7.TabIndex = 6
        '
        'txtWH_6
        '
        Me.txtWH_6.AllowNegativeNumbers = False
        Me.txtWH_6.AssociateLabel = Nothing
        Me.txtWH_6.AssociateLabelAutoSize = False
        Me.txtWH_6.AssociateLabelHighlightOnFocus = False
        Me.txtWH_6.AssociateLabelPadding = 0
        Me.txtWH_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_6.AssociateLabelText = Nothing
        Me.txtWH_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_6.ChangeBackColorOnFocus = True
        Me.txtWH_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_6.Editable = True
        Me.txtWH_6.EnforceLowerCase = False
        Me.txtWH_6.EnforceNormalCase = False
        Me.txtWH_6.EnforceUpperCase = False
        Me.txtWH_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_6.HasAssociateLabel = False
        Me.txtWH_6.Location = New System.Drawing.Point(16, 66)
        Me.txtWH_6.MaxLength = 2
        Me.txtWH_6.MoneyPrecision = 2
        Me.txtWH_6.Name = "txtWH_6"
        Me.txtWH_6.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_6.TabIndex = 5
        '
        'txtWH_5
        '
        Me.txtWH_5.AllowNegativeNumbers = False
        Me.txtWH_5.AssociateLabel = Nothing
        Me.txtWH_5.AssociateLabelAutoSize = False
        Me.txtWH_5.AssociateLabelHighlightOnFocus = False
        Me.txtWH_5.AssociateLabelPadding = 0
        Me.txtWH_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_5.AssociateLabelText = Nothing
        Me.txtWH_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_5.ChangeBackColorOnFocus = True
        Me.txtWH_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_5.Editable = True
        Me.txtWH_5.EnforceLowerCase = False
        Me.txtWH_5.EnforceNormalCase = False
        Me.txtWH_5.EnforceUpperCase = False
        Me.txtWH_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_5.HasAssociateLabel = False
        Me.txtWH_5.Location = New System.Drawing.Point(316, 29)
        Me.txtWH_5.MaxLength = 2
        Me.txtWH_5.MoneyPrecision = 2
        Me.txtWH_5.Name = "txtWH_5"
        Me.txtWH_5.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_5.TabIndex = 4
        '
        'txtWH_4
        '
        Me.txtWH_4.AllowNegativeNumbers = False
        Me.txtWH_4.AssociateLabel = Nothing
        Me.txtWH_4.AssociateLabelAutoSize = False
        Me.txtWH_4.AssociateLabelHighlightOnFocus = False
        Me.txtWH_4.AssociateLabelPadding = 0
        Me.txtWH_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_4.AssociateLabelText = Nothing
        Me.txtWH_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_4.ChangeBackColorOnFocus = True
        Me.txtWH_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_4.Editable = True
        Me.txtWH_4.EnforceLowerCase = False
        Me.txtWH_4.EnforceNormalCase = False
        Me.txtWH_4.EnforceUpperCase = False
        Me.txtWH_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_4.HasAssociateLabel = False
        Me.txtWH_4.Location = New System.Drawing.Point(241, 29)
        Me.txtWH_4.MaxLength = 2
        Me.txtWH_4.MoneyPrecision = 2
        Me.txtWH_4.Name = "txtWH_4"
        Me.txtWH_4.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_4.TabIndex = 3
        '
        'txtWH_3
        '
        Me.txtWH_3.AllowNegativeNumbers = False
        Me.txtWH_3.AssociateLabel = Nothing
        Me.txtWH_3.AssociateLabelAutoSize = False
        Me.txtWH_3.AssociateLabelHighlightOnFocus = False
        Me.txtWH_3.AssociateLabelPadding = 0
        Me.txtWH_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_3.AssociateLabelText = Nothing
        Me.txtWH_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_3.ChangeBackColorOnFocus = True
        Me.txtWH_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_3.Editable = True
        Me.txtWH_3.EnforceLowerCase = False
        Me.txtWH_3.EnforceNormalCase = False
        Me.txtWH_3.EnforceUpperCase = False
        Me.txtWH_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_3.HasAssociateLabel = False
        Me.txtWH_3.Location = New System.Drawing.Point(166, 29)
        Me.txtWH_3.MaxLength = 2
        Me.txtWH_3.MoneyPrecision = 2
        Me.txtWH_3.Name = "txtWH_3"
        Me.txtWH_3.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_3.TabIndex = 2
        '
        'txtWH_2
        '
        Me.txtWH_2.AllowNegativeNumbers = False
        Me.txtWH_2.AssociateLabel = Nothing
        Me.txtWH_2.AssociateLabelAutoSize = False
        Me.txtWH_2.AssociateLabelHighlightOnFocus = False
        Me.txtWH_2.AssociateLabelPadding = 0
        Me.txtWH_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_2.AssociateLabelText = Nothing
        Me.txtWH_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_2.ChangeBackColorOnFocus = True
        Me.txtWH_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_2.Editable = True
        Me.txtWH_2.EnforceLowerCase = False
        Me.txtWH_2.EnforceNormalCase = False
        Me.txtWH_2.EnforceUpperCase = False
        Me.txtWH_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_2.HasAssociateLabel = False
        Me.txtWH_2.Location = New System.Drawing.Point(91, 29)
        Me.txtWH_2.MaxLength = 2
        Me.txtWH_2.MoneyPrecision = 2
        Me.txtWH_2.Name = "txtWH_2"
        Me.txtWH_2.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_2.TabIndex = 1
        '
        'txtWH_1
        '
        Me.txtWH_1.AllowNegativeNumbers = False
        Me.txtWH_1.AssociateLabel = Nothing
        Me.txtWH_1.AssociateLabelAutoSize = False
        Me.txtWH_1.AssociateLabelHighlightOnFocus = False
        Me.txtWH_1.AssociateLabelPadding = 0
        Me.txtWH_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtWH_1.AssociateLabelText = Nothing
        Me.txtWH_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH_1.ChangeBackColorOnFocus = True
        Me.txtWH_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWH_1.Editable = True
        Me.txtWH_1.EnforceLowerCase = False
        Me.txtWH_1.EnforceNormalCase = False
        Me.txtWH_1.EnforceUpperCase = False
        Me.txtWH_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH_1.HasAssociateLabel = False
        Me.txtWH_1.Location = New System.Drawing.Point(16, 29)
        Me.txtWH_1.MaxLength = 2
        Me.txtWH_1.MoneyPrecision = 2
        Me.txtWH_1.Name = "txtWH_1"
        Me.txtWH_1.Size = New System.Drawing.Size(24, 21)
        Me.txtWH_1.TabIndex = 0
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(220, 31)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Before
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtReportTitle.Editable = True
        Me.txtReportTitle.EnforceLowerCase = False
        Me.txtReportTitle.EnforceNormalCase = False
        Me.txtReportTitle.EnforceUpperCase = False
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle.HasAssociateLabel = False
        Me.txtReportTitle.Location = New System.Drawing.Point(220, 72)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(191, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "FY:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(153, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Report title:"
        '
        'frmIS1140
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 426)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmIS1140"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmIS1140"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.grpWH.ResumeLayout(False)
        Me.grpWH.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblReportInfo As Label
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents tsbSaveReportPreset As ToolStripButton
    Friend WithEvents tsbRetrieveReportPreset As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsbUndoChanges As ToolStripButton
    Friend WithEvents tsbReset As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tsbPrintScreen As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsbSubmitJob As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents tsmFile As ToolStripMenuItem
    Friend WithEvents tsmShowStatus As ToolStripMenuItem
    Friend WithEvents tsmViewJobScript As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsmRetainParameters As ToolStripMenuItem
    Friend WithEvents tsmClearOnExit As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmClose As ToolStripMenuItem
    Friend WithEvents tsmOptions As ToolStripMenuItem
    Friend WithEvents tsmSaveReportPreset As ToolStripMenuItem
    Friend WithEvents tsmRetrieveReportPreset As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsmUndoChanges As ToolStripMenuItem
    Friend WithEvents tsmReset As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tsmPrintScreen As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsmSubmitJob As ToolStripMenuItem
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grpWH As GroupBox
    Friend WithEvents txtWH_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWH_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As Label
End Class
