<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmST1010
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
        Me.grpStock = New System.Windows.Forms.GroupBox()
        Me.txtStock_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStock_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpStock.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(19, 95)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(592, 22)
        Me.lblReportInfo.TabIndex = 41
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
        Me.tsMain.TabIndex = 40
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSaveReportPreset
        '
        Me.tsbSaveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveReportPreset.Image = Nothing
        Me.tsbSaveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveReportPreset.Name = "tsbSaveReportPreset"
        Me.tsbSaveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveReportPreset.Text = "ToolStripButton1"
        '
        'tsbRetrieveReportPreset
        '
        Me.tsbRetrieveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRetrieveReportPreset.Image = Nothing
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
        Me.tsbUndoChanges.Image = Nothing
        Me.tsbUndoChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndoChanges.Name = "tsbUndoChanges"
        Me.tsbUndoChanges.Size = New System.Drawing.Size(28, 28)
        Me.tsbUndoChanges.Text = "ToolStripButton4"
        '
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Image = Nothing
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
        Me.tsbPrintScreen.Image = Nothing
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
        Me.tsbSubmitJob.Image = Nothing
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
        Me.MenuStrip1.TabIndex = 39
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
        Me.TeltanorPanel1.Controls.Add(Me.grpStock)
        Me.TeltanorPanel1.Controls.Add(Me.txtFY)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.txtReportTitle)
        Me.TeltanorPanel1.Controls.Add(Me.txtWarehouse)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.qdtEndDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Controls.Add(Me.qdtStartDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(22, 120)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(592, 302)
        Me.TeltanorPanel1.TabIndex = 38
        '
        'grpStock
        '
        Me.grpStock.Controls.Add(Me.txtStock_10)
        Me.grpStock.Controls.Add(Me.txtStock_9)
        Me.grpStock.Controls.Add(Me.txtStock_8)
        Me.grpStock.Controls.Add(Me.txtStock_7)
        Me.grpStock.Controls.Add(Me.txtStock_6)
        Me.grpStock.Controls.Add(Me.txtStock_5)
        Me.grpStock.Controls.Add(Me.txtStock_4)
        Me.grpStock.Controls.Add(Me.txtStock_3)
        Me.grpStock.Controls.Add(Me.txtStock_2)
        Me.grpStock.Controls.Add(Me.txtStock_1)
        Me.grpStock.Location = New System.Drawing.Point(99, 170)
        Me.grpStock.Name = "grpStock"
        Me.grpStock.Size = New System.Drawing.Size(359, 102)
        Me.grpStock.TabIndex = 51
        Me.grpStock.TabStop = False
        Me.grpStock.Text = "Stock Numbers (blank = all)"
        '
        'txtStock_10
        '
        Me.txtStock_10.AllowNegativeNumbers = False
        Me.txtStock_10.AssociateLabel = Nothing
        Me.txtStock_10.AssociateLabelAutoSize = False
        Me.txtStock_10.AssociateLabelHighlightOnFocus = False
        Me.txtStock_10.AssociateLabelPadding = 0
        Me.txtStock_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_10.AssociateLabelText = Nothing
        Me.txtStock_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_10.ChangeBackColorOnFocus = True
        Me.txtStock_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_10.Editable = True
        Me.txtStock_10.EnforceLowerCase = False
        Me.txtStock_10.EnforceNormalCase = False
        Me.txtStock_10.EnforceUpperCase = False
        Me.txtStock_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_10.HasAssociateLabel = False
        Me.txtStock_10.Location = New System.Drawing.Point(288, 66)
        Me.txtStock_10.MaxLength = 6
        Me.txtStock_10.MoneyPrecision = 2
        Me.txtStock_10.Name = "txtStock_10"
        Me.txtStock_10.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_10.TabIndex = 9
        '
        'txtStock_9
        '
        Me.txtStock_9.AllowNegativeNumbers = False
        Me.txtStock_9.AssociateLabel = Nothing
        Me.txtStock_9.AssociateLabelAutoSize = False
        Me.txtStock_9.AssociateLabelHighlightOnFocus = False
        Me.txtStock_9.AssociateLabelPadding = 0
        Me.txtStock_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_9.AssociateLabelText = Nothing
        Me.txtStock_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_9.ChangeBackColorOnFocus = True
        Me.txtStock_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_9.Editable = True
        Me.txtStock_9.EnforceLowerCase = False
        Me.txtStock_9.EnforceNormalCase = False
        Me.txtStock_9.EnforceUpperCase = False
        Me.txtStock_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_9.HasAssociateLabel = False
        Me.txtStock_9.Location = New System.Drawing.Point(220, 66)
        Me.txtStock_9.MaxLength = 6
        Me.txtStock_9.MoneyPrecision = 2
        Me.txtStock_9.Name = "txtStock_9"
        Me.txtStock_9.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_9.TabIndex = 8
        '
        'txtStock_8
        '
        Me.txtStock_8.AllowNegativeNumbers = False
        Me.txtStock_8.AssociateLabel = Nothing
        Me.txtStock_8.AssociateLabelAutoSize = False
        Me.txtStock_8.AssociateLabelHighlightOnFocus = False
        Me.txtStock_8.AssociateLabelPadding = 0
        Me.txtStock_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_8.AssociateLabelText = Nothing
        Me.txtStock_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_8.ChangeBackColorOnFocus = True
        Me.txtStock_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_8.Editable = True
        Me.txtStock_8.EnforceLowerCase = False
        Me.txtStock_8.EnforceNormalCase = False
        Me.txtStock_8.EnforceUpperCase = False
        Me.txtStock_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_8.HasAssociateLabel = False
        Me.txtStock_8.Location = New System.Drawing.Point(152, 66)
        Me.txtStock_8.MaxLength = 6
        Me.txtStock_8.MoneyPrecision = 2
        Me.txtStock_8.Name = "txtStock_8"
        Me.txtStock_8.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_8.TabIndex = 7
        '
        'txtStock_7
        '
        Me.txtStock_7.AllowNegativeNumbers = False
        Me.txtStock_7.AssociateLabel = Nothing
        Me.txtStock_7.AssociateLabelAutoSize = False
        Me.txtStock_7.AssociateLabelHighlightOnFocus = False
        Me.txtStock_7.AssociateLabelPadding = 0
        Me.txtStock_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_7.AssociateLabelText = Nothing
        Me.txtStock_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_7.ChangeBackColorOnFocus = True
        Me.txtStock_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_7.Editable = True
        Me.txtStock_7.EnforceLowerCase = False
        Me.txtStock_7.EnforceNormalCase = False
        Me.txtStock_7.EnforceUpperCase = False
        Me.txtStock_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_7.HasAssociateLabel = False
        Me.txtStock_7.Location = New System.Drawing.Point(84, 66)
        Me.txtStock_7.MaxLength = 6
        Me.txtStock_7.MoneyPrecision = 2
        Me.txtStock_7.Name = "txtStock_7"
        Me.txtStock_7.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_7.TabIndex = 6
        '
        'txtStock_6
        '
        Me.txtStock_6.AllowNegativeNumbers = False
        Me.txtStock_6.AssociateLabel = Nothing
        Me.txtStock_6.AssociateLabelAutoSize = False
        Me.txtStock_6.AssociateLabelHighlightOnFocus = False
        Me.txtStock_6.AssociateLabelPadding = 0
        Me.txtStock_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_6.AssociateLabelText = Nothing
        Me.txtStock_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_6.ChangeBackColorOnFocus = True
        Me.txtStock_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_6.Editable = True
        Me.txtStock_6.EnforceLowerCase = False
        Me.txtStock_6.EnforceNormalCase = False
        Me.txtStock_6.EnforceUpperCase = False
        Me.txtStock_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_6.HasAssociateLabel = False
        Me.txtStock_6.Location = New System.Drawing.Point(16, 66)
        Me.txtStock_6.MaxLength = 6
        Me.txtStock_6.MoneyPrecision = 2
        Me.txtStock_6.Name = "txtStock_6"
        Me.txtStock_6.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_6.TabIndex = 5
        '
        'txtStock_5
        '
        Me.txtStock_5.AllowNegativeNumbers = False
        Me.txtStock_5.AssociateLabel = Nothing
        Me.txtStock_5.AssociateLabelAutoSize = False
        Me.txtStock_5.AssociateLabelHighlightOnFocus = False
        Me.txtStock_5.AssociateLabelPadding = 0
        Me.txtStock_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_5.AssociateLabelText = Nothing
        Me.txtStock_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_5.ChangeBackColorOnFocus = True
        Me.txtStock_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_5.Editable = True
        Me.txtStock_5.EnforceLowerCase = False
        Me.txtStock_5.EnforceNormalCase = False
        Me.txtStock_5.EnforceUpperCase = False
        Me.txtStock_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_5.HasAssociateLabel = False
        Me.txtStock_5.Location = New System.Drawing.Point(288, 29)
        Me.txtStock_5.MaxLength = 6
        Me.txtStock_5.MoneyPrecision = 2
        Me.txtStock_5.Name = "txtStock_5"
        Me.txtStock_5.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_5.TabIndex = 4
        '
        'txtStock_4
        '
        Me.txtStock_4.AllowNegativeNumbers = False
        Me.txtStock_4.AssociateLabel = Nothing
        Me.txtStock_4.AssociateLabelAutoSize = False
        Me.txtStock_4.AssociateLabelHighlightOnFocus = False
        Me.txtStock_4.AssociateLabelPadding = 0
        Me.txtStock_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_4.AssociateLabelText = Nothing
        Me.txtStock_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_4.ChangeBackColorOnFocus = True
        Me.txtStock_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_4.Editable = True
        Me.txtStock_4.EnforceLowerCase = False
        Me.txtStock_4.EnforceNormalCase = False
        Me.txtStock_4.EnforceUpperCase = False
        Me.txtStock_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_4.HasAssociateLabel = False
        Me.txtStock_4.Location = New System.Drawing.Point(220, 29)
        Me.txtStock_4.MaxLength = 6
        Me.txtStock_4.MoneyPrecision = 2
        Me.txtStock_4.Name = "txtStock_4"
        Me.txtStock_4.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_4.TabIndex = 3
        '
        'txtStock_3
        '
        Me.txtStock_3.AllowNegativeNumbers = False
        Me.txtStock_3.AssociateLabel = Nothing
        Me.txtStock_3.AssociateLabelAutoSize = False
        Me.txtStock_3.AssociateLabelHighlightOnFocus = False
        Me.txtStock_3.AssociateLabelPadding = 0
        Me.txtStock_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_3.AssociateLabelText = Nothing
        Me.txtStock_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_3.ChangeBackColorOnFocus = True
        Me.txtStock_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_3.Editable = True
        Me.txtStock_3.EnforceLowerCase = False
        Me.txtStock_3.EnforceNormalCase = False
        Me.txtStock_3.EnforceUpperCase = False
        Me.txtStock_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_3.HasAssociateLabel = False
        Me.txtStock_3.Location = New System.Drawing.Point(152, 29)
        Me.txtStock_3.MaxLength = 6
        Me.txtStock_3.MoneyPrecision = 2
        Me.txtStock_3.Name = "txtStock_3"
        Me.txtStock_3.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_3.TabIndex = 2
        '
        'txtStock_2
        '
        Me.txtStock_2.AllowNegativeNumbers = False
        Me.txtStock_2.AssociateLabel = Nothing
        Me.txtStock_2.AssociateLabelAutoSize = False
        Me.txtStock_2.AssociateLabelHighlightOnFocus = False
        Me.txtStock_2.AssociateLabelPadding = 0
        Me.txtStock_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_2.AssociateLabelText = Nothing
        Me.txtStock_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_2.ChangeBackColorOnFocus = True
        Me.txtStock_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_2.Editable = True
        Me.txtStock_2.EnforceLowerCase = False
        Me.txtStock_2.EnforceNormalCase = False
        Me.txtStock_2.EnforceUpperCase = False
        Me.txtStock_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_2.HasAssociateLabel = False
        Me.txtStock_2.Location = New System.Drawing.Point(84, 29)
        Me.txtStock_2.MaxLength = 6
        Me.txtStock_2.MoneyPrecision = 2
        Me.txtStock_2.Name = "txtStock_2"
        Me.txtStock_2.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_2.TabIndex = 1
        '
        'txtStock_1
        '
        Me.txtStock_1.AllowNegativeNumbers = False
        Me.txtStock_1.AssociateLabel = Nothing
        Me.txtStock_1.AssociateLabelAutoSize = False
        Me.txtStock_1.AssociateLabelHighlightOnFocus = False
        Me.txtStock_1.AssociateLabelPadding = 0
        Me.txtStock_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStock_1.AssociateLabelText = Nothing
        Me.txtStock_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStock_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStock_1.ChangeBackColorOnFocus = True
        Me.txtStock_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.txtStock_1.Editable = True
        Me.txtStock_1.EnforceLowerCase = False
        Me.txtStock_1.EnforceNormalCase = False
        Me.txtStock_1.EnforceUpperCase = False
        Me.txtStock_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock_1.HasAssociateLabel = False
        Me.txtStock_1.Location = New System.Drawing.Point(16, 29)
        Me.txtStock_1.MaxLength = 6
        Me.txtStock_1.MoneyPrecision = 2
        Me.txtStock_1.Name = "txtStock_1"
        Me.txtStock_1.Size = New System.Drawing.Size(51, 21)
        Me.txtStock_1.TabIndex = 0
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
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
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
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Normal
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
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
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
        'qdtEndDate
        '
        Me.qdtEndDate.AssociateLabel = Nothing
        Me.qdtEndDate.AssociateLabelAutoSize = False
        Me.qdtEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdtEndDate.AssociateLabelPadding = 0
        Me.qdtEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtEndDate.AssociateLabelText = Nothing
        Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.RedErrorIcon
        Me.qdtEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dtfSingleSpace
        Me.qdtEndDate.Editable = True
        Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtEndDate.HasAssociateLabel = False
        Me.qdtEndDate.Location = New System.Drawing.Point(331, 126)
        Me.qdtEndDate.Name = "qdtEndDate"
        Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.cboDatePicker
        Me.qdtEndDate.TabIndex = 10
        Me.qdtEndDate.TabStop = False
        Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(92, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Date from:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qdtStartDate
        '
        Me.qdtStartDate.AssociateLabel = Nothing
        Me.qdtStartDate.AssociateLabelAutoSize = False
        Me.qdtStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdtStartDate.AssociateLabelPadding = 0
        Me.qdtStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtStartDate.AssociateLabelText = Nothing
        Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.RedErrorIcon
        Me.qdtStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dtfSingleSpace
        Me.qdtStartDate.Editable = True
        Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStartDate.HasAssociateLabel = False
        Me.qdtStartDate.Location = New System.Drawing.Point(220, 126)
        Me.qdtStartDate.Name = "qdtStartDate"
        Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.cboDatePicker
        Me.qdtStartDate.TabIndex = 7
        Me.qdtStartDate.TabStop = False
        Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(300, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "to"
        '
        'frmST1010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 470)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmST1010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Report ST1010"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.grpStock.ResumeLayout(False)
        Me.grpStock.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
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
    Friend WithEvents grpStock As System.Windows.Forms.GroupBox
    Friend WithEvents txtStock_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents qdtEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qdtStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
