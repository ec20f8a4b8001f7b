<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStoresSystemInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlIssueApproval As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents chkLevel_2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkLevel_1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbRestricted As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkLevel_3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkEditWarehouseLocations As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkEditStockClassification As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkStoresIntegratedWithGL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtDaysAllowed As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMonth_12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMonth_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbDateControl As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnWHRVLU As System.Windows.Forms.Button
    Friend WithEvents acctWHRV As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnWHRFLU As System.Windows.Forms.Button
    Friend WithEvents btnWHSCLU As System.Windows.Forms.Button
    Friend WithEvents acctWHRF As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents acctWHSC As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblAcctClassHeader_1 As System.Windows.Forms.Label
    Friend WithEvents btnSCRFLU As System.Windows.Forms.Button
    Friend WithEvents acctSCRF As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSISCLU As System.Windows.Forms.Button
    Friend WithEvents btnSCSCLU As System.Windows.Forms.Button
    Friend WithEvents acctSISC As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents acctSCSC As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btnSIRFLU As System.Windows.Forms.Button
    Friend WithEvents acctSIRF As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents cmbGLMode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbBudgetAcctCtrl As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtNsiGLOffset As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtRctGLOffset As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtAdjGLOffset As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblAcctClassHeader_2 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents bwAcctWHSC As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctWHRF As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctSCSC As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctSCRF As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctSISC As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctSIRF As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwAcctWHRV As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSurcharge As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtDefaultPurchaseTax As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbDollarPct As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtRestockingFee As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSurchargePct As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btnWHASLU As System.Windows.Forms.Button
    Friend WithEvents acctWHAS As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents bwAcctWHAS As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
End Class
