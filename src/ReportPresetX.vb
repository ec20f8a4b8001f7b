' Declares the class ReportPresetX with no members, so it has no state or behavior of its own.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORNetDatabases
Imports System.Data.SqlClient
Imports QSSNETControls.frmHelp
Imports TalveVo.cSQLUtilities
Imports TELTANORBaseClasses.TELTANORDropDownList
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants

Public Class ReportPresetX

End Class
