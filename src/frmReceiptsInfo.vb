' Declarations half of a receipt-details maintenance form built on the shared master-file
' maintenance base form. It declares the entry controls and labels for quantities, receipt date,
' unit conversion, price, tax, handling charge and back-order reason, plus shared highlight
' colours and fields that hold the current records. Its Dispose releases the designer component
' container before handing off to the base form.
Imports TELTANORNetDatabases.MasterfileBroker

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceiptsInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True) and
            ' only if the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this runs in Finally, the base form's cleanup still happens even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents txtQtyBOrdered As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtQtyDmgd As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtRctDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents txtToUOI As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRatioUOO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtUnitPrice As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtTax As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtHandlingCharge As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtBOrdReason As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblBackOrdersReceived As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBackOrdersRemaining As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblToUOI As System.Windows.Forms.Label
    Friend WithEvents lblRatioUOO As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Shared, so every instance of the form uses the same pair: opaque light red (R 255, G 128, B
    ''' 128) to highlight and white to clear.
    ''' </summary>
    Private Shared _highlightColor As Color = Color.FromArgb(255, 128, 128)
    Private Shared _unHighlightColor As Color = Color.White

    ''' <summary>
    ''' These context fields start as Nothing, so code that reads them must allow for that until
    ''' they are assigned.
    ''' </summary>
    Private _currWHParmRecord As STORES_SYSTEMRecord
    Private _currOrderRecord As STORES_ORDERRecord
    Private _currOrderItemRecord As STORES_ORDR_ITEMRecord
    Private _currStockItem As STOCKRecord
    Private _currVendorRecord As VENDORRecord
    Private _currAddReceiptParms As AddReceiptParms
    Private _currLastLineNo As String

End Class
