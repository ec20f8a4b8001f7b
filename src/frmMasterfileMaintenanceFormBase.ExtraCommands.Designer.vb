Partial Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsbInspectStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTrackStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOutputGridSplitter As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmOutputOrderItemsGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOutputReceiptDetailsGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIssueItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRemoveIssueItemLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearUnsavedIssueItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmIssueItemGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCopyDefaultAcct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRestoreDefaultColumnOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRestoreDefaultColumnOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbResetCreditCheckBoxes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmResetCreditCheckBoxes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAutoCopyDefaultAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSaveAndNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInstaPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInstaprintSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInstaprintNeverGenerate As ToolStripMenuItem
    Friend WithEvents tsmInstaprintPromptGenerate As ToolStripMenuItem
    Friend WithEvents tsmInstaprintAlwaysGenerate As ToolStripMenuItem
    Friend WithEvents tsddInstaprintSettings As ToolStripDropDownButton
    Friend WithEvents tsmiInstaprintNeverGenerate As ToolStripMenuItem
    Friend WithEvents tsmiInstaprintPromptGenerate As ToolStripMenuItem
    Friend WithEvents tsmiInstaprintAlwaysGenerate As ToolStripMenuItem
    Friend WithEvents tsbInstaPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAddBatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmAddBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbBatchPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmBatchPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmReceiveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStockLookup As System.Windows.Forms.ToolStripMenuItem
End Class
