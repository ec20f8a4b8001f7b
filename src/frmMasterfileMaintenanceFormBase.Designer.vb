Partial Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterfileMaintenanceFormBase))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddBatch = New System.Windows.Forms.ToolStripButton()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsddInstaprintSettings = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiInstaprintNeverGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInstaprintPromptGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInstaprintAlwaysGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbInstaPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbBatchPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbResetCreditCheckBoxes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbOutputGridSplitter = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmOutputOrderItemsGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOutputReceiptDetailsGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRestoreDefaultColumnOrder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbInspectStock = New System.Windows.Forms.ToolStripButton()
        Me.tsbTrackStock = New System.Windows.Forms.ToolStripButton()
        Me.tsbAttachments = New System.Windows.Forms.ToolStripButton()
        Me.tslDeactivate = New System.Windows.Forms.ToolStripLabel()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmResetCreditCheckBoxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInstaprintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInstaprintNeverGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInstaprintPromptGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInstaprintAlwaysGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInstaPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBatchPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAutoCopyDefaultAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRestoreDefaultColumnOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStockLookup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReceiveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAttachments = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIssueItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopyDefaultAcct = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRemoveIssueItemLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearUnsavedIssueItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmIssueItemGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.ToolStripSeparator1, Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.tsbSaveAndNext, Me.tsbDelete, Me.ToolStripSeparator9, Me.tsbInspect, Me.tsbAdd, Me.tsbAddBatch, Me.tsbChange, Me.ToolStripSeparator10, Me.tsbPrintScreen, Me.tsddInstaprintSettings, Me.tsbInstaPrint, Me.tsbBatchPreview, Me.tsbClearScreen, Me.tsbResetCreditCheckBoxes, Me.ToolStripSeparator11, Me.tsbGridOutput, Me.tsbOutputGridSplitter, Me.tsbRestoreDefaultColumnOrder, Me.ToolStripSeparator5, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.tss2, Me.tsbInspectStock, Me.tsbTrackStock, Me.tsbAttachments, Me.tslDeactivate})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(993, 31)
        Me.tsMain.TabIndex = 13
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(28, 28)
        Me.tsbExit.ToolTipText = "Close this form [F12]"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndReturn.Text = "ToolStripButton1"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "ToolStripButton1"
        '
        'tsbSaveAndNext
        '
        Me.tsbSaveAndNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndNext.Image = CType(resources.GetObject("tsbSaveAndNext.Image"), System.Drawing.Image)
        Me.tsbSaveAndNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndNext.Name = "tsbSaveAndNext"
        Me.tsbSaveAndNext.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndNext.Text = "ToolStripButton1"
        Me.tsbSaveAndNext.Visible = False
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 31)
        '
        'tsbInspect
        '
        Me.tsbInspect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspect.Image = CType(resources.GetObject("tsbInspect.Image"), System.Drawing.Image)
        Me.tsbInspect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspect.Text = "ToolStripButton5"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdd.Text = "ToolStripButton6"
        '
        'tsbAddBatch
        '
        Me.tsbAddBatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddBatch.Enabled = False
        Me.tsbAddBatch.Image = CType(resources.GetObject("tsbAddBatch.Image"), System.Drawing.Image)
        Me.tsbAddBatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddBatch.Name = "tsbAddBatch"
        Me.tsbAddBatch.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddBatch.Text = "ToolStripButton6"
        '
        'tsbChange
        '
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(28, 28)
        Me.tsbChange.Text = "ToolStripButton7"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        '
        'tsddInstaprintSettings
        '
        Me.tsddInstaprintSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddInstaprintSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiInstaprintNeverGenerate, Me.tsmiInstaprintPromptGenerate, Me.tsmiInstaprintAlwaysGenerate})
        Me.tsddInstaprintSettings.Image = CType(resources.GetObject("tsddInstaprintSettings.Image"), System.Drawing.Image)
        Me.tsddInstaprintSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddInstaprintSettings.Name = "tsddInstaprintSettings"
        Me.tsddInstaprintSettings.Size = New System.Drawing.Size(110, 28)
        Me.tsddInstaprintSettings.Text = "Instaprint Setting"
        Me.tsddInstaprintSettings.Visible = False
        '
        'tsmiInstaprintNeverGenerate
        '
        Me.tsmiInstaprintNeverGenerate.Name = "tsmiInstaprintNeverGenerate"
        Me.tsmiInstaprintNeverGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiInstaprintNeverGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmiInstaprintNeverGenerate.Tag = "0"
        Me.tsmiInstaprintNeverGenerate.Text = "Never generate an instaprint when saving a transaction"
        '
        'tsmiInstaprintPromptGenerate
        '
        Me.tsmiInstaprintPromptGenerate.Name = "tsmiInstaprintPromptGenerate"
        Me.tsmiInstaprintPromptGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmiInstaprintPromptGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmiInstaprintPromptGenerate.Tag = "1"
        Me.tsmiInstaprintPromptGenerate.Text = "Prompt whether or not to do an instaprint when saving each transaction"
        '
        'tsmiInstaprintAlwaysGenerate
        '
        Me.tsmiInstaprintAlwaysGenerate.Name = "tsmiInstaprintAlwaysGenerate"
        Me.tsmiInstaprintAlwaysGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmiInstaprintAlwaysGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmiInstaprintAlwaysGenerate.Tag = "2"
        Me.tsmiInstaprintAlwaysGenerate.Text = "Always generate an instaprint when saving a transaction"
        '
        'tsbInstaPrint
        '
        Me.tsbInstaPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInstaPrint.Enabled = False
        Me.tsbInstaPrint.Image = CType(resources.GetObject("tsbInstaPrint.Image"), System.Drawing.Image)
        Me.tsbInstaPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInstaPrint.Name = "tsbInstaPrint"
        Me.tsbInstaPrint.Size = New System.Drawing.Size(28, 28)
        Me.tsbInstaPrint.Text = "Reset Transaction selection [Ctrl+Shift+F1]"
        Me.tsbInstaPrint.ToolTipText = "Print Screen [F11]"
        '
        'tsbBatchPreview
        '
        Me.tsbBatchPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBatchPreview.Image = CType(resources.GetObject("tsbBatchPreview.Image"), System.Drawing.Image)
        Me.tsbBatchPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBatchPreview.Name = "tsbBatchPreview"
        Me.tsbBatchPreview.Size = New System.Drawing.Size(28, 28)
        Me.tsbBatchPreview.Text = "ToolStripButton1"
        Me.tsbBatchPreview.Visible = False
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearScreen.Text = "ToolStripButton8"
        '
        'tsbResetCreditCheckBoxes
        '
        Me.tsbResetCreditCheckBoxes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbResetCreditCheckBoxes.Image = CType(resources.GetObject("tsbResetCreditCheckBoxes.Image"), System.Drawing.Image)
        Me.tsbResetCreditCheckBoxes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResetCreditCheckBoxes.Name = "tsbResetCreditCheckBoxes"
        Me.tsbResetCreditCheckBoxes.Size = New System.Drawing.Size(28, 28)
        Me.tsbResetCreditCheckBoxes.Text = "Reset global selection and fee flags"
        Me.tsbResetCreditCheckBoxes.ToolTipText = "Reset global selection and fee flags [Ctrl+Alt+F1]"
        Me.tsbResetCreditCheckBoxes.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "GridOutput"
        Me.tsbGridOutput.ToolTipText = "GridOutput [Shift+F11]"
        Me.tsbGridOutput.Visible = False
        '
        'tsbOutputGridSplitter
        '
        Me.tsbOutputGridSplitter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOutputGridSplitter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOutputOrderItemsGrid, Me.tsmOutputReceiptDetailsGrid})
        Me.tsbOutputGridSplitter.Image = CType(resources.GetObject("tsbOutputGridSplitter.Image"), System.Drawing.Image)
        Me.tsbOutputGridSplitter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOutputGridSplitter.Name = "tsbOutputGridSplitter"
        Me.tsbOutputGridSplitter.Size = New System.Drawing.Size(40, 28)
        Me.tsbOutputGridSplitter.ToolTipText = "Grid output"
        Me.tsbOutputGridSplitter.Visible = False
        '
        'tsmOutputOrderItemsGrid
        '
        Me.tsmOutputOrderItemsGrid.Name = "tsmOutputOrderItemsGrid"
        Me.tsmOutputOrderItemsGrid.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmOutputOrderItemsGrid.Size = New System.Drawing.Size(296, 22)
        Me.tsmOutputOrderItemsGrid.Text = "Output order items grid"
        '
        'tsmOutputReceiptDetailsGrid
        '
        Me.tsmOutputReceiptDetailsGrid.Name = "tsmOutputReceiptDetailsGrid"
        Me.tsmOutputReceiptDetailsGrid.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmOutputReceiptDetailsGrid.Size = New System.Drawing.Size(296, 22)
        Me.tsmOutputReceiptDetailsGrid.Text = "Output receipt details grid"
        '
        'tsbRestoreDefaultColumnOrder
        '
        Me.tsbRestoreDefaultColumnOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRestoreDefaultColumnOrder.Image = CType(resources.GetObject("tsbRestoreDefaultColumnOrder.Image"), System.Drawing.Image)
        Me.tsbRestoreDefaultColumnOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRestoreDefaultColumnOrder.Name = "tsbRestoreDefaultColumnOrder"
        Me.tsbRestoreDefaultColumnOrder.Size = New System.Drawing.Size(28, 28)
        Me.tsbRestoreDefaultColumnOrder.Text = "Restore default column order [Alt+F11]"
        Me.tsbRestoreDefaultColumnOrder.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.Image = CType(resources.GetObject("tsbFirst.Image"), System.Drawing.Image)
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(28, 28)
        Me.tsbFirst.Text = "ToolStripButton1"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.Image = CType(resources.GetObject("tsbPrevious.Image"), System.Drawing.Image)
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrevious.Text = "ToolStripButton2"
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(28, 28)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.Image = CType(resources.GetObject("tsbLast.Image"), System.Drawing.Image)
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(28, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        Me.tss2.Size = New System.Drawing.Size(6, 31)
        Me.tss2.Visible = False
        '
        'tsbInspectStock
        '
        Me.tsbInspectStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspectStock.Image = CType(resources.GetObject("tsbInspectStock.Image"), System.Drawing.Image)
        Me.tsbInspectStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspectStock.Name = "tsbInspectStock"
        Me.tsbInspectStock.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspectStock.Text = "ToolStripButton1"
        Me.tsbInspectStock.Visible = False
        '
        'tsbTrackStock
        '
        Me.tsbTrackStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTrackStock.Image = CType(resources.GetObject("tsbTrackStock.Image"), System.Drawing.Image)
        Me.tsbTrackStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTrackStock.Name = "tsbTrackStock"
        Me.tsbTrackStock.Size = New System.Drawing.Size(28, 28)
        Me.tsbTrackStock.Text = "ToolStripButton2"
        Me.tsbTrackStock.Visible = False
        '
        'tsbAttachments
        '
        Me.tsbAttachments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAttachments.Image = CType(resources.GetObject("tsbAttachments.Image"), System.Drawing.Image)
        Me.tsbAttachments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAttachments.Name = "tsbAttachments"
        Me.tsbAttachments.Size = New System.Drawing.Size(28, 28)
        Me.tsbAttachments.Text = "Launch Attachments"
        Me.tsbAttachments.ToolTipText = "Launch Attachments [Ctrl+Shift+T]"
        Me.tsbAttachments.Visible = False
        '
        'tslDeactivate
        '
        Me.tslDeactivate.BackColor = System.Drawing.Color.Transparent
        Me.tslDeactivate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslDeactivate.ForeColor = System.Drawing.Color.Red
        Me.tslDeactivate.Name = "tslDeactivate"
        Me.tslDeactivate.Size = New System.Drawing.Size(151, 16)
        Me.tslDeactivate.Text = "****Deactivated****"
        Me.tslDeactivate.Visible = False
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions, Me.tsmIssueItems})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(993, 24)
        Me.msMain.TabIndex = 12
        Me.msMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.ToolStripSeparator2, Me.tsmExit})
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(189, 22)
        Me.tsmExit.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.tsmSaveAndNext, Me.tsmDelete, Me.ToolStripSeparator3, Me.tsmInspect, Me.tsmAdd, Me.tsmAddBatch, Me.tsmChange, Me.ToolStripSeparator4, Me.tsmClearScreen, Me.tsmResetCreditCheckBoxes, Me.ToolStripSeparator8, Me.tsmPrintScreen, Me.tsmInstaprintSettings, Me.tsmInstaPrint, Me.tsmBatchPreview, Me.tsmGridOutput, Me.ToolStripSeparator15, Me.tsmAutoCopyDefaultAccount, Me.tsmRestoreDefaultColumnOrder, Me.ToolStripSeparator6, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.tss1, Me.tsmInspectStock, Me.tsmStockLookup, Me.tsmTrackStock, Me.ToolStripSeparator16, Me.tsmReceiveAll, Me.ToolStripSeparator17, Me.tsmAttachments})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(324, 6)
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(327, 22)
        Me.tsmSaveAndReturn.Text = "Save and Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(327, 22)
        Me.tsmSaveAndStay.Text = "Save and Stay"
        '
        'tsmSaveAndNext
        '
        Me.tsmSaveAndNext.Name = "tsmSaveAndNext"
        Me.tsmSaveAndNext.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.tsmSaveAndNext.Size = New System.Drawing.Size(327, 22)
        Me.tsmSaveAndNext.Text = "Save and Next"
        Me.tsmSaveAndNext.Visible = False
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(327, 22)
        Me.tsmDelete.Text = "Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(324, 6)
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmInspect.Size = New System.Drawing.Size(327, 22)
        Me.tsmInspect.Text = "Switch to Inspect Mode"
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(327, 22)
        Me.tsmAdd.Text = "Switch to Add Mode"
        '
        'tsmAddBatch
        '
        Me.tsmAddBatch.Enabled = False
        Me.tsmAddBatch.Name = "tsmAddBatch"
        Me.tsmAddBatch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.tsmAddBatch.Size = New System.Drawing.Size(327, 22)
        Me.tsmAddBatch.Text = "Switch to Add Batch Mode"
        '
        'tsmChange
        '
        Me.tsmChange.Name = "tsmChange"
        Me.tsmChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmChange.Size = New System.Drawing.Size(327, 22)
        Me.tsmChange.Text = "Switch to Change Mode"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(324, 6)
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(327, 22)
        Me.tsmClearScreen.Text = "Clear screen"
        '
        'tsmResetCreditCheckBoxes
        '
        Me.tsmResetCreditCheckBoxes.Name = "tsmResetCreditCheckBoxes"
        Me.tsmResetCreditCheckBoxes.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmResetCreditCheckBoxes.Size = New System.Drawing.Size(327, 22)
        Me.tsmResetCreditCheckBoxes.Text = "Reset global selection and fee flags"
        Me.tsmResetCreditCheckBoxes.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(324, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(327, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'tsmInstaprintSettings
        '
        Me.tsmInstaprintSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmInstaprintNeverGenerate, Me.tsmInstaprintPromptGenerate, Me.tsmInstaprintAlwaysGenerate})
        Me.tsmInstaprintSettings.Name = "tsmInstaprintSettings"
        Me.tsmInstaprintSettings.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.tsmInstaprintSettings.Size = New System.Drawing.Size(327, 22)
        Me.tsmInstaprintSettings.Text = "Instaprint Setting"
        Me.tsmInstaprintSettings.Visible = False
        '
        'tsmInstaprintNeverGenerate
        '
        Me.tsmInstaprintNeverGenerate.Name = "tsmInstaprintNeverGenerate"
        Me.tsmInstaprintNeverGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmInstaprintNeverGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmInstaprintNeverGenerate.Tag = "0"
        Me.tsmInstaprintNeverGenerate.Text = "Never generate an instaprint when saving a transaction"
        '
        'tsmInstaprintPromptGenerate
        '
        Me.tsmInstaprintPromptGenerate.Name = "tsmInstaprintPromptGenerate"
        Me.tsmInstaprintPromptGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmInstaprintPromptGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmInstaprintPromptGenerate.Tag = "1"
        Me.tsmInstaprintPromptGenerate.Text = "Prompt whether or not to do an instaprint when saving each transaction"
        '
        'tsmInstaprintAlwaysGenerate
        '
        Me.tsmInstaprintAlwaysGenerate.Name = "tsmInstaprintAlwaysGenerate"
        Me.tsmInstaprintAlwaysGenerate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmInstaprintAlwaysGenerate.Size = New System.Drawing.Size(495, 22)
        Me.tsmInstaprintAlwaysGenerate.Tag = "2"
        Me.tsmInstaprintAlwaysGenerate.Text = "Always generate an instaprint when saving a transaction"
        '
        'tsmInstaPrint
        '
        Me.tsmInstaPrint.Enabled = False
        Me.tsmInstaPrint.Name = "tsmInstaPrint"
        Me.tsmInstaPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmInstaPrint.Size = New System.Drawing.Size(327, 22)
        Me.tsmInstaPrint.Text = "Instaprint"
        '
        'tsmBatchPreview
        '
        Me.tsmBatchPreview.Name = "tsmBatchPreview"
        Me.tsmBatchPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmBatchPreview.Size = New System.Drawing.Size(327, 22)
        Me.tsmBatchPreview.Text = "Preview"
        Me.tsmBatchPreview.Visible = False
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(327, 22)
        Me.tsmGridOutput.Text = "&Grid Output"
        Me.tsmGridOutput.Visible = False
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(324, 6)
        '
        'tsmAutoCopyDefaultAccount
        '
        Me.tsmAutoCopyDefaultAccount.CheckOnClick = True
        Me.tsmAutoCopyDefaultAccount.Name = "tsmAutoCopyDefaultAccount"
        Me.tsmAutoCopyDefaultAccount.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmAutoCopyDefaultAccount.Size = New System.Drawing.Size(327, 22)
        Me.tsmAutoCopyDefaultAccount.Text = "Automatically copy default account"
        Me.tsmAutoCopyDefaultAccount.Visible = False
        '
        'tsmRestoreDefaultColumnOrder
        '
        Me.tsmRestoreDefaultColumnOrder.Name = "tsmRestoreDefaultColumnOrder"
        Me.tsmRestoreDefaultColumnOrder.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmRestoreDefaultColumnOrder.Size = New System.Drawing.Size(327, 22)
        Me.tsmRestoreDefaultColumnOrder.Text = "Restore default column order"
        Me.tsmRestoreDefaultColumnOrder.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(324, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(327, 22)
        Me.tsmFirst.Text = "First record"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(327, 22)
        Me.tsmPrevious.Text = "Previous record"
        '
        'tsmNext
        '
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(327, 22)
        Me.tsmNext.Text = "Next record"
        '
        'tsmLast
        '
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(327, 22)
        Me.tsmLast.Text = "Last record"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(324, 6)
        Me.tss1.Visible = False
        '
        'tsmInspectStock
        '
        Me.tsmInspectStock.Name = "tsmInspectStock"
        Me.tsmInspectStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tsmInspectStock.Size = New System.Drawing.Size(327, 22)
        Me.tsmInspectStock.Text = "Inspect stoc&k item"
        Me.tsmInspectStock.Visible = False
        '
        'tsmStockLookup
        '
        Me.tsmStockLookup.Name = "tsmStockLookup"
        Me.tsmStockLookup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmStockLookup.Size = New System.Drawing.Size(327, 22)
        Me.tsmStockLookup.Text = "Stock Lookup"
        Me.tsmStockLookup.Visible = False
        '
        'tsmTrackStock
        '
        Me.tsmTrackStock.Name = "tsmTrackStock"
        Me.tsmTrackStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmTrackStock.Size = New System.Drawing.Size(327, 22)
        Me.tsmTrackStock.Text = "&Track stock item"
        Me.tsmTrackStock.Visible = False
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(324, 6)
        Me.ToolStripSeparator16.Visible = False
        '
        'tsmReceiveAll
        '
        Me.tsmReceiveAll.Name = "tsmReceiveAll"
        Me.tsmReceiveAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReceiveAll.Size = New System.Drawing.Size(327, 22)
        Me.tsmReceiveAll.Text = "Receive all items in full"
        Me.tsmReceiveAll.Visible = False
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(324, 6)
        '
        'tsmAttachments
        '
        Me.tsmAttachments.Name = "tsmAttachments"
        Me.tsmAttachments.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmAttachments.Size = New System.Drawing.Size(327, 22)
        Me.tsmAttachments.Text = "Launch Attachments"
        Me.tsmAttachments.Visible = False
        '
        'tsmIssueItems
        '
        Me.tsmIssueItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddItem, Me.tsmClearItem, Me.ToolStripSeparator14, Me.tsmCopyDefaultAcct, Me.ToolStripSeparator12, Me.tsmRemoveIssueItemLine, Me.tsmClearUnsavedIssueItems, Me.ToolStripSeparator13, Me.tsmIssueItemGridOutput})
        Me.tsmIssueItems.Name = "tsmIssueItems"
        Me.tsmIssueItems.Size = New System.Drawing.Size(48, 20)
        Me.tsmIssueItems.Text = "&Items"
        Me.tsmIssueItems.Visible = False
        '
        'tsmAddItem
        '
        Me.tsmAddItem.Name = "tsmAddItem"
        Me.tsmAddItem.ShortcutKeyDisplayString = "[Enter]"
        Me.tsmAddItem.Size = New System.Drawing.Size(281, 22)
        Me.tsmAddItem.Text = "Add current item"
        Me.tsmAddItem.ToolTipText = "Add current item [Enter]"
        '
        'tsmClearItem
        '
        Me.tsmClearItem.Name = "tsmClearItem"
        Me.tsmClearItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearItem.Size = New System.Drawing.Size(281, 22)
        Me.tsmClearItem.Text = "Clear current item info"
        Me.tsmClearItem.ToolTipText = "Clear current item info [Ctrl+Alt+F1]"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(278, 6)
        '
        'tsmCopyDefaultAcct
        '
        Me.tsmCopyDefaultAcct.Name = "tsmCopyDefaultAcct"
        Me.tsmCopyDefaultAcct.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmCopyDefaultAcct.Size = New System.Drawing.Size(281, 22)
        Me.tsmCopyDefaultAcct.Text = "Copy default account"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(278, 6)
        '
        'tsmRemoveIssueItemLine
        '
        Me.tsmRemoveIssueItemLine.Name = "tsmRemoveIssueItemLine"
        Me.tsmRemoveIssueItemLine.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmRemoveIssueItemLine.Size = New System.Drawing.Size(281, 22)
        Me.tsmRemoveIssueItemLine.Text = "Remove selected item line"
        Me.tsmRemoveIssueItemLine.ToolTipText = "Remove selected item line [Ctrl+Alt+F8]"
        '
        'tsmClearUnsavedIssueItems
        '
        Me.tsmClearUnsavedIssueItems.Name = "tsmClearUnsavedIssueItems"
        Me.tsmClearUnsavedIssueItems.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearUnsavedIssueItems.Size = New System.Drawing.Size(281, 22)
        Me.tsmClearUnsavedIssueItems.Text = "Remove all item lines"
        Me.tsmClearUnsavedIssueItems.ToolTipText = "Remove all item lines [Alt+Shift+F1]"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(278, 6)
        '
        'tsmIssueItemGridOutput
        '
        Me.tsmIssueItemGridOutput.Name = "tsmIssueItemGridOutput"
        Me.tsmIssueItemGridOutput.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmIssueItemGridOutput.Size = New System.Drawing.Size(281, 22)
        Me.tsmIssueItemGridOutput.Text = "&Grid output"
        '
        'frmMasterfileMaintenanceFormBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 317)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.KeyPreview = True
        Me.Name = "frmMasterfileMaintenanceFormBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMasterfileMaintenanceFormBase"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
