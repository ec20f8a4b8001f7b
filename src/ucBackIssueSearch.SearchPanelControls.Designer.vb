Partial Class ucBackIssueSearch
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grpStockNo As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockNo_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents qdtEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qdtStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents txtIssueNoTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIssueNoFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtIssueLineNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents grpSite As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSiteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtSite_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbReportSort As TELTANORSystem.GUI.Controls.TELTANORComboBox
End Class
