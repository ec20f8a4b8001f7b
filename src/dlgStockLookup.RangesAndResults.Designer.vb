Partial Class dlgStockLookup
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtStockClassTo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassTo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStockClassTo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassTo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockClassFrom_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpStockNoRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtStockNoTo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtStockNoTo_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoTo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtStockNoTo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoTo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNoFrom_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbInspectStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTrackStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTrackStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmReturnSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCatFlag As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents tsmSaveReportPreset As System.Windows.Forms.ToolStripMenuItem
End Class
