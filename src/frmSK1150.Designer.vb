<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSK1150
    Inherits VirtualReportForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSK1150))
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
        Me.lblReportInfo = New System.Windows.Forms.Label()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbStockClass = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpStockNo = New System.Windows.Forms.GroupBox()
        Me.txtStockNo_20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbUnitPrice = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbDescription = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpStockNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(700, 31)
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
        Me.MenuStrip1.Size = New System.Drawing.Size(700, 24)
        Me.MenuStrip1.TabIndex = 34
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
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(19, 99)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(659, 22)
        Me.lblReportInfo.TabIndex = 38
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.cmbStockClass)
        Me.TeltanorPanel1.Controls.Add(Me.Label5)
        Me.TeltanorPanel1.Controls.Add(Me.grpStockNo)
        Me.TeltanorPanel1.Controls.Add(Me.cmbSortBy)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.txtFY)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.txtWarehouse)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.cmbUnitPrice)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.cmbDescription)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(22, 124)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(656, 337)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'cmbStockClass
        '
        Me.cmbStockClass.AssociateLabel = Nothing
        Me.cmbStockClass.AssociateLabelAutoSize = False
        Me.cmbStockClass.AssociateLabelHighlightOnFocus = False
        Me.cmbStockClass.AssociateLabelPadding = 0
        Me.cmbStockClass.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbStockClass.AssociateLabelText = Nothing
        Me.cmbStockClass.BackColor = System.Drawing.Color.White
        Me.cmbStockClass.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStockClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStockClass.Editable = True
        Me.cmbStockClass.FormattingEnabled = True
        Me.cmbStockClass.GrowOnGotFocus = False
        Me.cmbStockClass.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbStockClass.HasAssociateLabel = False
        Me.cmbStockClass.IsMasterFile = False
        Me.cmbStockClass.Location = New System.Drawing.Point(219, 96)
        Me.cmbStockClass.Name = "cmbStockClass"
        Me.cmbStockClass.Size = New System.Drawing.Size(293, 21)
        Me.cmbStockClass.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(150, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Stock class:"
        '
        'grpStockNo
        '
        Me.grpStockNo.Controls.Add(Me.txtStockNo_20)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_19)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_18)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_17)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_16)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_15)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_14)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_13)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_12)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_11)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_10)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_9)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_8)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_7)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_6)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_5)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_4)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_3)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_2)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_1)
        Me.grpStockNo.Location = New System.Drawing.Point(16, 214)
        Me.grpStockNo.Name = "grpStockNo"
        Me.grpStockNo.Size = New System.Drawing.Size(624, 102)
        Me.grpStockNo.TabIndex = 6
        Me.grpStockNo.TabStop = False
        Me.grpStockNo.Text = "Stock Numbers (blank = all)"
        '
        'txtStockNo_20
        '
        Me.txtStockNo_20.AllowNegativeNumbers = False
        Me.txtStockNo_20.AssociateLabel = Nothing
        Me.txtStockNo_20.AssociateLabelAutoSize = False
        Me.txtStockNo_20.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_20.AssociateLabelPadding = 0
        Me.txtStockNo_20.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_20.AssociateLabelText = Nothing
        Me.txtStockNo_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_20.ChangeBackColorOnFocus = True
        Me.txtStockNo_20.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_20.Editable = True
        Me.txtStockNo_20.EnforceLowerCase = False
        Me.txtStockNo_20.EnforceNormalCase = False
        Me.txtStockNo_20.EnforceUpperCase = False
        Me.txtStockNo_20.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_20.HasAssociateLabel = False
        Me.txtStockNo_20.Location = New System.Drawing.Point(556, 66)
        Me.txtStockNo_20.MaxLength = 6
        Me.txtStockNo_20.MoneyPrecision = 2
        Me.txtStockNo_20.Name = "txtStockNo_20"
        Me.txtStockNo_20.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_20.TabIndex = 19
        '
        'txtStockNo_19
        '
        Me.txtStockNo_19.AllowNegativeNumbers = False
        Me.txtStockNo_19.AssociateLabel = Nothing
        Me.txtStockNo_19.AssociateLabelAutoSize = False
        Me.txtStockNo_19.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_19.AssociateLabelPadding = 0
        Me.txtStockNo_19.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_19.AssociateLabelText = Nothing
        Me.txtStockNo_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_19.ChangeBackColorOnFocus = True
        Me.txtStockNo_19.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_19.Editable = True
        Me.txtStockNo_19.EnforceLowerCase = False
        Me.txtStockNo_19.EnforceNormalCase = False
        Me.txtStockNo_19.EnforceUpperCase = False
        Me.txtStockNo_19.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_19.HasAssociateLabel = False
        Me.txtStockNo_19.Location = New System.Drawing.Point(496, 66)
        Me.txtStockNo_19.MaxLength = 6
        Me.txtStockNo_19.MoneyPrecision = 2
        Me.txtStockNo_19.Name = "txtStockNo_19"
        Me.txtStockNo_19.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_19.TabIndex = 18
        '
        'txtStockNo_18
        '
        Me.txtStockNo_18.AllowNegativeNumbers = False
        Me.txtStockNo_18.AssociateLabel = Nothing
        Me.txtStockNo_18.AssociateLabelAutoSize = False
        Me.txtStockNo_18.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_18.AssociateLabelPadding = 0
        Me.txtStockNo_18.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_18.AssociateLabelText = Nothing
        Me.txtStockNo_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_18.ChangeBackColorOnFocus = True
        Me.txtStockNo_18.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_18.Editable = True
        Me.txtStockNo_18.EnforceLowerCase = False
        Me.txtStockNo_18.EnforceNormalCase = False
        Me.txtStockNo_18.EnforceUpperCase = False
        Me.txtStockNo_18.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_18.HasAssociateLabel = False
        Me.txtStockNo_18.Location = New System.Drawing.Point(436, 66)
        Me.txtStockNo_18.MaxLength = 6
        Me.txtStockNo_18.MoneyPrecision = 2
        Me.txtStockNo_18.Name = "txtStockNo_18"
        Me.txtStockNo_18.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_18.TabIndex = 17
        '
        'txtStockNo_17
        '
        Me.txtStockNo_17.AllowNegativeNumbers = False
        Me.txtStockNo_17.AssociateLabel = Nothing
        Me.txtStockNo_17.AssociateLabelAutoSize = False
        Me.txtStockNo_17.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_17.AssociateLabelPadding = 0
        Me.txtStockNo_17.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_17.AssociateLabelText = Nothing
        Me.txtStockNo_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_17.ChangeBackColorOnFocus = True
        Me.txtStockNo_17.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_17.Editable = True
        Me.txtStockNo_17.EnforceLowerCase = False
        Me.txtStockNo_17.EnforceNormalCase = False
        Me.txtStockNo_17.EnforceUpperCase = False
        Me.txtStockNo_17.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_17.HasAssociateLabel = False
        Me.txtStockNo_17.Location = New System.Drawing.Point(376, 66)
        Me.txtStockNo_17.MaxLength = 6
        Me.txtStockNo_17.MoneyPrecision = 2
        Me.txtStockNo_17.Name = "txtStockNo_17"
        Me.txtStockNo_17.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_17.TabIndex = 16
        '
        'txtStockNo_16
        '
        Me.txtStockNo_16.AllowNegativeNumbers = False
        Me.txtStockNo_16.AssociateLabel = Nothing
        Me.txtStockNo_16.AssociateLabelAutoSize = False
        Me.txtStockNo_16.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_16.AssociateLabelPadding = 0
        Me.txtStockNo_16.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_16.AssociateLabelText = Nothing
        Me.txtStockNo_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_16.ChangeBackColorOnFocus = True
        Me.txtStockNo_16.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_16.Editable = True
        Me.txtStockNo_16.EnforceLowerCase = False
        Me.txtStockNo_16.EnforceNormalCase = False
        Me.txtStockNo_16.EnforceUpperCase = False
        Me.txtStockNo_16.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_16.HasAssociateLabel = False
        Me.txtStockNo_16.Location = New System.Drawing.Point(316, 66)
        Me.txtStockNo_16.MaxLength = 6
        Me.txtStockNo_16.MoneyPrecision = 2
        Me.txtStockNo_16.Name = "txtStockNo_16"
        Me.txtStockNo_16.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_16.TabIndex = 15
        '
        'txtStockNo_15
        '
        Me.txtStockNo_15.AllowNegativeNumbers = False
        Me.txtStockNo_15.AssociateLabel = Nothing
        Me.txtStockNo_15.AssociateLabelAutoSize = False
        Me.txtStockNo_15.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_15.AssociateLabelPadding = 0
        Me.txtStockNo_15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_15.AssociateLabelText = Nothing
        Me.txtStockNo_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_15.ChangeBackColorOnFocus = True
        Me.txtStockNo_15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_15.Editable = True
        Me.txtStockNo_15.EnforceLowerCase = False
        Me.txtStockNo_15.EnforceNormalCase = False
        Me.txtStockNo_15.EnforceUpperCase = False
        Me.txtStockNo_15.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_15.HasAssociateLabel = False
        Me.txtStockNo_15.Location = New System.Drawing.Point(256, 66)
        Me.txtStockNo_15.MaxLength = 6
        Me.txtStockNo_15.MoneyPrecision = 2
        Me.txtStockNo_15.Name = "txtStockNo_15"
        Me.txtStockNo_15.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_15.TabIndex = 14
        '
        'txtStockNo_14
        '
        Me.txtStockNo_14.AllowNegativeNumbers = False
        Me.txtStockNo_14.AssociateLabel = Nothing
        Me.txtStockNo_14.AssociateLabelAutoSize = False
        Me.txtStockNo_14.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_14.AssociateLabelPadding = 0
        Me.txtStockNo_14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_14.AssociateLabelText = Nothing
        Me.txtStockNo_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_14.ChangeBackColorOnFocus = True
        Me.txtStockNo_14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_14.Editable = True
        Me.txtStockNo_14.EnforceLowerCase = False
        Me.txtStockNo_14.EnforceNormalCase = False
        Me.txtStockNo_14.EnforceUpperCase = False
        Me.txtStockNo_14.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_14.HasAssociateLabel = False
        Me.txtStockNo_14.Location = New System.Drawing.Point(196, 66)
        Me.txtStockNo_14.MaxLength = 6
        Me.txtStockNo_14.MoneyPrecision = 2
        Me.txtStockNo_14.Name = "txtStockNo_14"
        Me.txtStockNo_14.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_14.TabIndex = 13
        '
        'txtStockNo_13
        '
        Me.txtStockNo_13.AllowNegativeNumbers = False
        Me.txtStockNo_13.AssociateLabel = Nothing
        Me.txtStockNo_13.AssociateLabelAutoSize = False
        Me.txtStockNo_13.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_13.AssociateLabelPadding = 0
        Me.txtStockNo_13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_13.AssociateLabelText = Nothing
        Me.txtStockNo_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_13.ChangeBackColorOnFocus = True
        Me.txtStockNo_13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_13.Editable = True
        Me.txtStockNo_13.EnforceLowerCase = False
        Me.txtStockNo_13.EnforceNormalCase = False
        Me.txtStockNo_13.EnforceUpperCase = False
        Me.txtStockNo_13.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_13.HasAssociateLabel = False
        Me.txtStockNo_13.Location = New System.Drawing.Point(136, 66)
        Me.txtStockNo_13.MaxLength = 6
        Me.txtStockNo_13.MoneyPrecision = 2
        Me.txtStockNo_13.Name = "txtStockNo_13"
        Me.txtStockNo_13.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_13.TabIndex = 12
        '
        'txtStockNo_12
        '
        Me.txtStockNo_12.AllowNegativeNumbers = False
        Me.txtStockNo_12.AssociateLabel = Nothing
        Me.txtStockNo_12.AssociateLabelAutoSize = False
        Me.txtStockNo_12.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_12.AssociateLabelPadding = 0
        Me.txtStockNo_12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_12.AssociateLabelText = Nothing
        Me.txtStockNo_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_12.ChangeBackColorOnFocus = True
        Me.txtStockNo_12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_12.Editable = True
        Me.txtStockNo_12.EnforceLowerCase = False
        Me.txtStockNo_12.EnforceNormalCase = False
        Me.txtStockNo_12.EnforceUpperCase = False
        Me.txtStockNo_12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_12.HasAssociateLabel = False
        Me.txtStockNo_12.Location = New System.Drawing.Point(76, 66)
        Me.txtStockNo_12.MaxLength = 6
        Me.txtStockNo_12.MoneyPrecision = 2
        Me.txtStockNo_12.Name = "txtStockNo_12"
        Me.txtStockNo_12.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_12.TabIndex = 11
        '
        'txtStockNo_11
        '
        Me.txtStockNo_11.AllowNegativeNumbers = False
        Me.txtStockNo_11.AssociateLabel = Nothing
        Me.txtStockNo_11.AssociateLabelAutoSize = False
        Me.txtStockNo_11.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_11.AssociateLabelPadding = 0
        Me.txtStockNo_11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_11.AssociateLabelText = Nothing
        Me.txtStockNo_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_11.ChangeBackColorOnFocus = True
        Me.txtStockNo_11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_11.Editable = True
        Me.txtStockNo_11.EnforceLowerCase = False
        Me.txtStockNo_11.EnforceNormalCase = False
        Me.txtStockNo_11.EnforceUpperCase = False
        Me.txtStockNo_11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_11.HasAssociateLabel = False
        Me.txtStockNo_11.Location = New System.Drawing.Point(16, 66)
        Me.txtStockNo_11.MaxLength = 6
        Me.txtStockNo_11.MoneyPrecision = 2
        Me.txtStockNo_11.Name = "txtStockNo_11"
        Me.txtStockNo_11.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_11.TabIndex = 10
        '
        'txtStockNo_10
        '
        Me.txtStockNo_10.AllowNegativeNumbers = False
        Me.txtStockNo_10.AssociateLabel = Nothing
        Me.txtStockNo_10.AssociateLabelAutoSize = False
        Me.txtStockNo_10.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_10.AssociateLabelPadding = 0
        Me.txtStockNo_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_10.AssociateLabelText = Nothing
        Me.txtStockNo_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_10.ChangeBackColorOnFocus = True
        Me.txtStockNo_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_10.Editable = True
        Me.txtStockNo_10.EnforceLowerCase = False
        Me.txtStockNo_10.EnforceNormalCase = False
        Me.txtStockNo_10.EnforceUpperCase = False
        Me.txtStockNo_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_10.HasAssociateLabel = False
        Me.txtStockNo_10.Location = New System.Drawing.Point(556, 29)
        Me.txtStockNo_10.MaxLength = 6
        Me.txtStockNo_10.MoneyPrecision = 2
        Me.txtStockNo_10.Name = "txtStockNo_10"
        Me.txtStockNo_10.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_10.TabIndex = 9
        '
        'txtStockNo_9
        '
        Me.txtStockNo_9.AllowNegativeNumbers = False
        Me.txtStockNo_9.AssociateLabel = Nothing
        Me.txtStockNo_9.AssociateLabelAutoSize = False
        Me.txtStockNo_9.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_9.AssociateLabelPadding = 0
        Me.txtStockNo_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_9.AssociateLabelText = Nothing
        Me.txtStockNo_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_9.ChangeBackColorOnFocus = True
        Me.txtStockNo_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_9.Editable = True
        Me.txtStockNo_9.EnforceLowerCase = False
        Me.txtStockNo_9.EnforceNormalCase = False
        Me.txtStockNo_9.EnforceUpperCase = False
        Me.txtStockNo_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_9.HasAssociateLabel = False
        Me.txtStockNo_9.Location = New System.Drawing.Point(496, 29)
        Me.txtStockNo_9.MaxLength = 6
        Me.txtStockNo_9.MoneyPrecision = 2
        Me.txtStockNo_9.Name = "txtStockNo_9"
        Me.txtStockNo_9.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_9.TabIndex = 8
        '
        'txtStockNo_8
        '
        Me.txtStockNo_8.AllowNegativeNumbers = False
        Me.txtStockNo_8.AssociateLabel = Nothing
        Me.txtStockNo_8.AssociateLabelAutoSize = False
        Me.txtStockNo_8.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_8.AssociateLabelPadding = 0
        Me.txtStockNo_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_8.AssociateLabelText = Nothing
        Me.txtStockNo_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_8.ChangeBackColorOnFocus = True
        Me.txtStockNo_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_8.Editable = True
        Me.txtStockNo_8.EnforceLowerCase = False
        Me.txtStockNo_8.EnforceNormalCase = False
        Me.txtStockNo_8.EnforceUpperCase = False
        Me.txtStockNo_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_8.HasAssociateLabel = False
        Me.txtStockNo_8.Location = New System.Drawing.Point(436, 29)
        Me.txtStockNo_8.MaxLength = 6
        Me.txtStockNo_8.MoneyPrecision = 2
        Me.txtStockNo_8.Name = "txtStockNo_8"
        Me.txtStockNo_8.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_8.TabIndex = 7
        '
        'txtStockNo_7
        '
        Me.txtStockNo_7.AllowNegativeNumbers = False
        Me.txtStockNo_7.AssociateLabel = Nothing
        Me.txtStockNo_7.AssociateLabelAutoSize = False
        Me.txtStockNo_7.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_7.AssociateLabelPadding = 0
        Me.txtStockNo_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_7.AssociateLabelText = Nothing
        Me.txtStockNo_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_7.ChangeBackColorOnFocus = True
        Me.txtStockNo_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_7.Editable = True
        Me.txtStockNo_7.EnforceLowerCase = False
        Me.txtStockNo_7.EnforceNormalCase = False
        Me.txtStockNo_7.EnforceUpperCase = False
        Me.txtStockNo_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_7.HasAssociateLabel = False
        Me.txtStockNo_7.Location = New System.Drawing.Point(376, 29)
        Me.txtStockNo_7.MaxLength = 6
        Me.txtStockNo_7.MoneyPrecision = 2
        Me.txtStockNo_7.Name = "txtStockNo_7"
        Me.txtStockNo_7.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_7.TabIndex = 6
        '
        'txtStockNo_6
        '
        Me.txtStockNo_6.AllowNegativeNumbers = False
        Me.txtStockNo_6.AssociateLabel = Nothing
        Me.txtStockNo_6.AssociateLabelAutoSize = False
        Me.txtStockNo_6.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_6.AssociateLabelPadding = 0
        Me.txtStockNo_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_6.AssociateLabelText = Nothing
        Me.txtStockNo_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_6.ChangeBackColorOnFocus = True
        Me.txtStockNo_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_6.Editable = True
        Me.txtStockNo_6.EnforceLowerCase = False
        Me.txtStockNo_6.EnforceNormalCase = False
        Me.txtStockNo_6.EnforceUpperCase = False
        Me.txtStockNo_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_6.HasAssociateLabel = False
        Me.txtStockNo_6.Location = New System.Drawing.Point(316, 29)
        Me.txtStockNo_6.MaxLength = 6
        Me.txtStockNo_6.MoneyPrecision = 2
        Me.txtStockNo_6.Name = "txtStockNo_6"
        Me.txtStockNo_6.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_6.TabIndex = 5
        '
        'txtStockNo_5
        '
        Me.txtStockNo_5.AllowNegativeNumbers = False
        Me.txtStockNo_5.AssociateLabel = Nothing
        Me.txtStockNo_5.AssociateLabelAutoSize = False
        Me.txtStockNo_5.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_5.AssociateLabelPadding = 0
        Me.txtStockNo_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_5.AssociateLabelText = Nothing
        Me.txtStockNo_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_5.ChangeBackColorOnFocus = True
        Me.txtStockNo_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_5.Editable = True
        Me.txtStockNo_5.EnforceLowerCase = False
        Me.txtStockNo_5.EnforceNormalCase = False
        Me.txtStockNo_5.EnforceUpperCase = False
        Me.txtStockNo_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_5.HasAssociateLabel = False
        Me.txtStockNo_5.Location = New System.Drawing.Point(256, 29)
        Me.txtStockNo_5.MaxLength = 6
        Me.txtStockNo_5.MoneyPrecision = 2
        Me.txtStockNo_5.Name = "txtStockNo_5"
        Me.txtStockNo_5.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_5.TabIndex = 4
        '
        'txtStockNo_4
        '
        Me.txtStockNo_4.AllowNegativeNumbers = False
        Me.txtStockNo_4.AssociateLabel = Nothing
        Me.txtStockNo_4.AssociateLabelAutoSize = False
        Me.txtStockNo_4.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_4.AssociateLabelPadding = 0
        Me.txtStockNo_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_4.AssociateLabelText = Nothing
        Me.txtStockNo_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_4.ChangeBackColorOnFocus = True
        Me.txtStockNo_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_4.Editable = True
        Me.txtStockNo_4.EnforceLowerCase = False
        Me.txtStockNo_4.EnforceNormalCase = False
        Me.txtStockNo_4.EnforceUpperCase = False
        Me.txtStockNo_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_4.HasAssociateLabel = False
        Me.txtStockNo_4.Location = New System.Drawing.Point(196, 29)
        Me.txtStockNo_4.MaxLength = 6
        Me.txtStockNo_4.MoneyPrecision = 2
        Me.txtStockNo_4.Name = "txtStockNo_4"
        Me.txtStockNo_4.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_4.TabIndex = 3
        '
        'txtStockNo_3
        '
        Me.txtStockNo_3.AllowNegativeNumbers = False
        Me.txtStockNo_3.AssociateLabel = Nothing
        Me.txtStockNo_3.AssociateLabelAutoSize = False
        Me.txtStockNo_3.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_3.AssociateLabelPadding = 0
        Me.txtStockNo_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_3.AssociateLabelText = Nothing
        Me.txtStockNo_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_3.ChangeBackColorOnFocus = True
        Me.txtStockNo_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_3.Editable = True
        Me.txtStockNo_3.EnforceLowerCase = False
        Me.txtStockNo_3.EnforceNormalCase = False
        Me.txtStockNo_3.EnforceUpperCase = False
        Me.txtStockNo_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_3.HasAssociateLabel = False
        Me.txtStockNo_3.Location = New System.Drawing.Point(136, 29)
        Me.txtStockNo_3.MaxLength = 6
        Me.txtStockNo_3.MoneyPrecision = 2
        Me.txtStockNo_3.Name = "txtStockNo_3"
        Me.txtStockNo_3.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_3.TabIndex = 2
        '
        'txtStockNo_2
        '
        Me.txtStockNo_2.AllowNegativeNumbers = False
        Me.txtStockNo_2.AssociateLabel = Nothing
        Me.txtStockNo_2.AssociateLabelAutoSize = False
        Me.txtStockNo_2.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_2.AssociateLabelPadding = 0
        Me.txtStockNo_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_2.AssociateLabelText = Nothing
        Me.txtStockNo_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_2.ChangeBackColorOnFocus = True
        Me.txtStockNo_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_2.Editable = True
        Me.txtStockNo_2.EnforceLowerCase = False
        Me.txtStockNo_2.EnforceNormalCase = False
        Me.txtStockNo_2.EnforceUpperCase = False
        Me.txtStockNo_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_2.HasAssociateLabel = False
        Me.txtStockNo_2.Location = New System.Drawing.Point(76, 29)
        Me.txtStockNo_2.MaxLength = 6
        Me.txtStockNo_2.MoneyPrecision = 2
        Me.txtStockNo_2.Name = "txtStockNo_2"
        Me.txtStockNo_2.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_2.TabIndex = 1
        '
        'txtStockNo_1
        '
        Me.txtStockNo_1.AllowNegativeNumbers = False
        Me.txtStockNo_1.AssociateLabel = Nothing
        Me.txtStockNo_1.AssociateLabelAutoSize = False
        Me.txtStockNo_1.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_1.AssociateLabelPadding = 0
        Me.txtStockNo_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo_1.AssociateLabelText = Nothing
        Me.txtStockNo_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_1.ChangeBackColorOnFocus = True
        Me.txtStockNo_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStockNo_1.Editable = True
        Me.txtStockNo_1.EnforceLowerCase = False
        Me.txtStockNo_1.EnforceNormalCase = False
        Me.txtStockNo_1.EnforceUpperCase = False
        Me.txtStockNo_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_1.HasAssociateLabel = False
        Me.txtStockNo_1.Location = New System.Drawing.Point(16, 29)
        Me.txtStockNo_1.MaxLength = 6
        Me.txtStockNo_1.MoneyPrecision = 2
        Me.txtStockNo_1.Name = "txtStockNo_1"
        Me.txtStockNo_1.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_1.TabIndex = 0
        '
        'cmbSortBy
        '
        Me.cmbSortBy.AssociateLabel = Nothing
        Me.cmbSortBy.AssociateLabelAutoSize = False
        Me.cmbSortBy.AssociateLabelHighlightOnFocus = False
        Me.cmbSortBy.AssociateLabelPadding = 0
        Me.cmbSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbSortBy.AssociateLabelText = Nothing
        Me.cmbSortBy.BackColor = System.Drawing.Color.White
        Me.cmbSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Editable = True
        Me.cmbSortBy.FormattingEnabled = True
        Me.cmbSortBy.GrowOnGotFocus = False
        Me.cmbSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSortBy.HasAssociateLabel = False
        Me.cmbSortBy.IsMasterFile = False
        Me.cmbSortBy.Location = New System.Drawing.Point(220, 177)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(292, 21)
        Me.cmbSortBy.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Sort by:"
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
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(220, 68)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(191, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "FY:"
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
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(220, 41)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(149, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Warehouse:"
        '
        'cmbUnitPrice
        '
        Me.cmbUnitPrice.AssociateLabel = Nothing
        Me.cmbUnitPrice.AssociateLabelAutoSize = False
        Me.cmbUnitPrice.AssociateLabelHighlightOnFocus = False
        Me.cmbUnitPrice.AssociateLabelPadding = 0
        Me.cmbUnitPrice.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbUnitPrice.AssociateLabelText = Nothing
        Me.cmbUnitPrice.BackColor = System.Drawing.Color.White
        Me.cmbUnitPrice.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbUnitPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitPrice.Editable = True
        Me.cmbUnitPrice.FormattingEnabled = True
        Me.cmbUnitPrice.GrowOnGotFocus = False
        Me.cmbUnitPrice.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbUnitPrice.HasAssociateLabel = False
        Me.cmbUnitPrice.IsMasterFile = False
        Me.cmbUnitPrice.Location = New System.Drawing.Point(220, 150)
        Me.cmbUnitPrice.Name = "cmbUnitPrice"
        Me.cmbUnitPrice.Size = New System.Drawing.Size(292, 21)
        Me.cmbUnitPrice.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(159, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Unit price:"
        '
        'cmbDescription
        '
        Me.cmbDescription.AssociateLabel = Nothing
        Me.cmbDescription.AssociateLabelAutoSize = False
        Me.cmbDescription.AssociateLabelHighlightOnFocus = False
        Me.cmbDescription.AssociateLabelPadding = 0
        Me.cmbDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbDescription.AssociateLabelText = Nothing
        Me.cmbDescription.BackColor = System.Drawing.Color.White
        Me.cmbDescription.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription.Editable = True
        Me.cmbDescription.FormattingEnabled = True
        Me.cmbDescription.GrowOnGotFocus = False
        Me.cmbDescription.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbDescription.HasAssociateLabel = False
        Me.cmbDescription.IsMasterFile = False
        Me.cmbDescription.Location = New System.Drawing.Point(220, 123)
        Me.cmbDescription.Name = "cmbDescription"
        Me.cmbDescription.Size = New System.Drawing.Size(291, 21)
        Me.cmbDescription.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(151, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Description:"
        '
        'frmSK1150
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 502)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmSK1150"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "                                                                     Warehou" & _
            "se #                                                                     "
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.grpStockNo.ResumeLayout(False)
        Me.grpStockNo.PerformLayout()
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
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbUnitPrice As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDescription As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpStockNo As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockNo_20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbStockClass As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
