' Holds the designer-generated half of frmOrdersInfo, which builds on
' TalveVo.frmMasterfileMaintenanceFormBase. It declares the grid columns, label, lookup button and
' timer that the designer wires up. It also keeps form-level state shared with the rest of the
' partial class: the current system, order, stock item and vendor records and the last line
' number. Dispose releases the component container before handing off to the base form.
Option Explicit On
Option Infer Off
Imports QSSDBAccess.DatabaseAccess
Imports TELTANORSystem.GUI.Components.modGridControlSubroutines
Imports TELTANORSystem.GUI.Components.modGridControlStructures
Imports TELTANORSystem.GUI.Components.modGridNetControlSubroutines
Imports TELTANORSystem.GUI.Components.modGridNetControlStructures

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdersInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is always disposed, even if disposing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer. The
            ' Nothing check covers a form to which the designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach through Handles clauses.
    ''' </summary>
    Friend WithEvents colVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCommitStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnStockLookup As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

#Region "Constants"
    ''' <summary>
    ''' Public, so the value 500 can be read without a form instance.
    ''' </summary>
    Public Const MAX_ITEMS As Integer = 500
#End Region

#Region "Member Variables"
    Private _currWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord
    Private _currOrderRecord As MasterfileBroker.STORES_ORDERRecord
    Private _currStockItem As MasterfileBroker.STOCKRecord
    Private _currVendorRecord As MasterfileBroker.VENDORRecord

    ''' <summary>
    ''' Holds Nothing until the first assignment.
    ''' </summary>
    Private _currLastLineNo As String

#End Region

    ''' <summary>
    ''' A fixed value shared by every instance of the form.
    ''' </summary>
    Public Const CallingContext As String = "SO"

#Region "Lookup Details"
#End Region

End Class
