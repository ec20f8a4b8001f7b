Partial Class frmPL0100
    Inherits VirtualReportForm

    Friend WithEvents txtRoute_6 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtRoute_5 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtRoute_4 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtRoute_3 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtRoute_2 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtRoute_1 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents grpSC As System.Windows.Forms.GroupBox
    Friend WithEvents txtSC_10 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_9 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_8 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_7 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_6 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_5 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_4 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_3 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_2 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtSC_1 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents chkFillImmediately As QSSSystem.GUI.Controls.QSSCheckBox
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
End Class
