' Declares the grid-column fields and two state fields for a maintenance form that inherits from
' TalveVo.frmMasterfileMaintenanceFormBase, and releases its designer components on disposal.
' Other parts of this partial class share these fields. The columns are declared WithEvents, so
' Handles clauses can attach to their events.
Imports NExpandLib.NExpandLib
Imports TELTANORSystem.TELTANORExceptionClasses
Imports TELTANORSystem.DataConversionFunctions
Imports TELTANORSystem.Masterfile_Maintenance.GUI_Windows.Masterfiles
Imports TELTANORSystem.System_Options_Accounting
Imports TELTANORSystem.System_Options_Inventory
Imports TELTANORSystem.MasterfileReferences
Imports TELTANORSystem.DateManipulationFunctions
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddReceiptsBatch
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are Friend, other code in the same assembly can reach the columns
    ''' directly, not only this form.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This column uses the project's own date-picker column type instead of a standard
    ''' DataGridView column, so its cell editing follows that control.
    ''' </summary>
    Friend WithEvents Column6 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " Main Variables "
    ''' <summary>
    ''' Holds a single STORES_SYSTEMRecord for the form; it stays Nothing until some code assigns
    ''' it.
    ''' </summary>
    Private _currWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord
    ''' <summary>
    ''' As a Boolean field it starts False, so suppression is off until code sets it.
    ''' </summary>
    Private _SupressDirtyFlag As Boolean
#End Region

    ''' <summary>
    ''' Marking Dispose as non-user code makes the debugger step over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class Dispose still runs even if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from finalization, and managed objects must
            ' not be touched, so components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
