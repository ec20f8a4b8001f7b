Imports TELTANORSystem.General.DataAccess
Imports TELTANORSystem.General.BOValidation
Imports TELTANORSystem.General.UserNotifications
Imports TELTANORSystem.General.ApplicationStartup
Imports TELTANORSystem.General.Cryptography
Imports TELTANORSystem.General.Shared
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DomainModel
Imports TELTANORSystem.DomainModel.Stores

Partial Public Class frmStoresSystemInfo

    Inherits frmMasterfileMaintenanceFormBase

#Region "   field declarations  "

#End Region

End Class
