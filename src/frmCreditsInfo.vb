' Holds the designer-side members of a form built on frmMasterfileMaintenanceFormBase: disposal of
' its component container, eight grid text columns, a Win32 SendMessage import with edit-control
' message codes, public constants, and private fields for the current records, settings and lookup
' dictionaries. The fields are shared state for the rest of the partial class.
Imports System.Data.OleDb
Imports TalveVo.MasterfileBroker
Imports TELTANORSystem.GUI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreditsInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), and components
            ' is Nothing when the designer created none.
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
    ''' WithEvents lets other parts of the partial class attach handlers to these columns through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn

#Region " Constants "
    ''' <summary>
    ''' The ANSI SendMessageA entry point is used, and lParam is an IntPtr so a buffer pointer can
    ''' be passed.
    ''' </summary>
    Private Declare Function SendMessageINT Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As IntPtr) As Integer
    ''' <summary>
    ''' These are standard Win32 edit-control message identifiers to be sent through SendMessageINT.
    ''' </summary>
    Private Const EM_GETLINECOUNT As Integer = &HBA
    Private Const EM_GETLINE As Integer = &HC4
    Private Const EM_LINELENGTH As Integer = &HC1
    Private Const EM_LINEINDEX As Integer = &HBB

    Public Const MAX_ISSUE_ITEMS As Integer = 500
    Public Const BUDGET_TYPE_FLAG As String = "W"
    Public Const PROGRAM_NAME As String = "ISUPDT"
#End Region

#Region " Module Scope Variables "

    ''' <summary>
    ''' No field is set in this part, so each holds its type's default until other code assigns it.
    ''' </summary>
    Private _currOneAccountPerIssue As Boolean
    Private _currOdometersProgoptions As ODOMETERS_PROG_OPTIONSRecords
    Private _currWHParmRecord As STORES_SYSTEMRecord
    Private _currWHSiteParmRecord As WHOUSE_SITERecord
    Private _currStockSiteParmRecord As STOCK_SITERecord
    Private _currFYControlRecord As FY_CONTROLRecord
    Private _currSite As SITERecord
    Private _currWH As WAREHOUSERecord
    Private _currDist As String
    Private _currFY As FiscalYear
    Private _currIssueRecord As ISSUERecord
    Private _currIssueItemRecord As ISSUE_ITEMRecord
    Private _currStockItem As STOCKRecord
    Private _currVendorRecord As VENDORRecord
    Private _autoNumberingOn As Boolean
    Private _currAcctControl As String
    Private _currGLMode As String
    Private _currLevel1Flag As String
    Private _currLevel2Flag As String
    Private _currLevel3Flag As String
    Private _currRunningTotal As Double
    ''' <summary>
    ''' The dictionaries are created with the form, so they are never Nothing but start empty; the
    ''' default comparer matches String keys case-sensitively.
    ''' </summary>
    Private _glModeDictionary As New Generic.Dictionary(Of String, String)
    Private _statusDictionary As New Generic.Dictionary(Of String, String)
    Private _acctCtrlDictionary As New Generic.Dictionary(Of String, String)
    Private _forceIssueNoValidation As Boolean

#End Region

End Class
