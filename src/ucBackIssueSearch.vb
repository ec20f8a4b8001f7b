' Declares the designer-managed parts of a WinForms user control: a caption label, a context menu
' with four items, a tooltip, a set of grid text columns and two radio buttons. It also holds a
' few private state fields for the current records, an image and a link node. Dispose releases the
' designer component container and then the base control, in that order.
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Toolbar
Imports TELTANORSystem.Keys
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.General.Objects
Imports TELTANORSystem.Objects
Imports TELTANORSystem.Wizards
Imports TELTANORSystem.General
Imports TELTANORNetDatabases
Imports TELTANORNetDatabases.DAODict
Imports TELTANORNetDatabases.TalveVoDatabase
Imports TELTANORSystem.GUI.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucBackIssueSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), not
            ' during finalization, and only if the designer ever created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This always runs last, so the UserControl's own cleanup happens after the designer
            ' components are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in the class attach to these controls' events through Handles
    ''' clauses. Friend scope makes them reachable from elsewhere in the same assembly.
    ''' </summary>
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmInspect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttTFNewItem As System.Windows.Forms.ToolTip
    Friend WithEvents tsmOnlineSelectBI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelOutstandingBI As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are DataGridViewTextBoxColumn instances. Like every WithEvents field here, each one
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents colDi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOffsetWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCreditAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurcharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbShowSelected As System.Windows.Forms.RadioButton
    Friend WithEvents rbShowAll As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Private Const is fixed at this value and can only be read inside this class.
    ''' </summary>
    Private Const BAD_PRIORFY_VALUE As Integer = &H20202020

    ''' <summary>
    ''' The current record objects start as Nothing, so any code that reads them needs a null check
    ''' before use.
    ''' </summary>
    Private _currRecord As MasterfileBroker.BACK_ISSUERecord
    Private _currWH As MasterfileBroker.WAREHOUSERecord

    Private _lastExpandCollapseImage As Bitmap

    ''' <summary>
    ''' A reference field that starts as Nothing until it is assigned.
    ''' </summary>
    Private _callingNode As LinkNode

    ''' <summary>
    ''' An array of Image that starts as Nothing rather than as an empty array. Indexing it or
    ''' reading Length before it is assigned throws.
    ''' </summary>
    Private _ImageToBeLoaded() As Image

End Class
