Partial Class frmStoresSystemInfo
    Inherits frmMasterfileMaintenanceFormBase

End Class
