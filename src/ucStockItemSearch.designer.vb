Partial Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents grpStockNoRange As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockNoTo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoTo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpStockClassRange As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockClassTo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassTo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpWHLocatorRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWHLocatorTo_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWHLocatorFrom_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWHLocatorTo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWHLocatorFrom_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStockClassTo_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStockClassTo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassTo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkSearchAddlWHLocators As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLongDesc As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkExtDesc As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkShortDesc As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents grpUOIUOO As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtUOO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtUOI As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label

End Class
