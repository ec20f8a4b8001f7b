Partial Class frmPL0100
    Inherits TalveVo.VirtualReportForm

    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpPrintIIL As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents chkPrintIssuesInStockNumberOrder As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkModifiedPickListItemsOnly As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkIIPrintAddtlWHLocators As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbIISortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkPrintIssueItemList As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents grpPrintSSPL As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents chkSSPrintAddtlWHLocators As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSummarySubtotalsBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSSSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkPrintStockSummaryPickList As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPickListNumber As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpStock As System.Windows.Forms.GroupBox
    Friend WithEvents txtStock_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
