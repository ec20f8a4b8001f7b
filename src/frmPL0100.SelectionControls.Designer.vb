Partial Public Class frmPL0100
    Inherits VirtualReportForm

    Friend WithEvents txtStock_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStock_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpSites As System.Windows.Forms.GroupBox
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
    Friend WithEvents cmbSiteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qdtEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qdtStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtIssueNumberTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIssueNumberFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpRoute As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSCSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtRoute_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
