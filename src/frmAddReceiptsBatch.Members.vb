Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

#Region " Enumerations "
    ''' <summary>
    ''' FY control windows a batch of receipts is checked against.
    ''' </summary>
    Public Enum FYValidityChecks As Integer
        STORES_RECEIPT_ADD = MasterfileBroker.TransactionTypes.RCT
    End Enum
#End Region

End Class
