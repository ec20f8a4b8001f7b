' Designer-side half of a report form built on TalveVo.VirtualReportForm: it declares the menu
' strip with its File and Options items, the info labels, a lookup context menu and a tooltip, and
' releases the designer container on disposal. It also declares private fields for the current
' report's request parameters, its request response, warehouse data and a status strip manager.
Imports MasterfileBroker
Imports TELTANORNetDatabases
Imports ReportLauncher
Imports TELTANORSystem.TELTANORNetBase

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPL0100
    Inherits TalveVo.VirtualReportForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only if the
            ' container was created; on the finalizer path other managed objects must not be
            ' touched.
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
    ''' WithEvents lets handlers bind to these controls through Handles clauses in any part of this
    ''' partial class.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewJobScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRetainParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearOnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRetrieveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmUndoChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSubmitJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    ''' <summary>
    ''' Context menu holding the single Lookup item.
    ''' </summary>
    Friend WithEvents cmsLookup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmLookup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Typed as Object, so this field can hold a reference to any kind of caller.
    ''' </summary>
    Private _caller As Object
    ''' <summary>
    ''' Request parameters typed specifically for PL0100, while the response below uses the general
    ''' ReportRequestResponse type.
    ''' </summary>
    Private _currReportReqParms As PL0100RequestParms
    Private _currReportRequestResponse As ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currReportTitle As String
    Private _SSManager As TELTANORStatusStripManager
#Region "DB Objects"

    ''' <summary>
    ''' Full warehouse record, kept beside the plain warehouse string in _currWarehouse.
    ''' </summary>
    Private _currWH As MasterfileBroker.WAREHOUSERecord


#End Region

#Region "Delegates"
    ''' <summary>
    ''' Stays Nothing until a TELTANORTextBox reference is assigned.
    ''' </summary>
    Private _lookupTarget As TELTANORSystem.GUI.Controls.TELTANORTextBox
#End Region


End Class
