' Declares the controls and working state of a report form built on TalveVo.VirtualReportForm:
' File menu items, ten numbered txtSk text boxes, a check box, an issue line number box and a
' warehouse name label. Private fields hold the caller, the report request and its response, and
' the current parameter values. Dispose releases the designer's component container before handing
' off to the base form.
Imports QSSNETControls.ControlHandlers
Imports QSSNETControls.ControlManagementDelegates
Imports TELTANORNetDatabases.WAREHOUSEData
Imports TalveVo.BI1200
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORData.TELTANORDataConnStrings
Imports TELTANORSystem.TELTANORData.DayPro.Shared.Procedures
Imports System.Data.SqlClient
Imports Microsoft.SqlServer
Imports TELTANORSystem.TELTANORData.DataOperationReturnValues

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBI1200
    Inherits TalveVo.VirtualReportForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These menu items are declared WithEvents, so their Click handlers can be attached with
    ''' Handles clauses anywhere in this partial class.
    ''' </summary>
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
    Friend WithEvents grpStock As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Ten numbered text boxes, declared from 10 down to 1, each with WithEvents so handlers can be
    ''' bound per box.
    ''' </summary>
    Friend WithEvents txtSk_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSk_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkPrintOutstanding As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIssueLineNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblWHName As System.Windows.Forms.Label

    ''' <summary>
    ''' Typed as Object, so using any member of the caller needs a cast or late binding.
    ''' </summary>
    Private _caller As Object

    ''' <summary>
    ''' The request parameters and the launcher's response are kept as fields, so they outlive any
    ''' single method call on the form.
    ''' </summary>
    Private _currReportReqParms As BI1200RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    'Current Parameter Values
    Private _currWarehouse As String
    ''' <summary>
    ''' Holds a warehouse record object alongside the plain _currWarehouse string.
    ''' </summary>
    Private _currWH As MasterfileBroker.WAREHOUSERecord
    Private _currFY As String
    Private _currStockNumber As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String
    Private _currReportType As String
    Private _currReportOption As String

    ''' <summary>
    ''' Manager for the form's status strip.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose, not during finalization, and only if
        ' the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs on both the disposing and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

End Class
