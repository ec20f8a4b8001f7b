Option Explicit On
Option Strict On

Imports QSSDBAccessWrapper
Imports TELTANORSystem
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.TELTANORGridNET
Imports TELTANORSystem.GUI.Utilities
Imports TELTANORSystem.GUI.Validation
Imports TELTANORSystem.Utilities
Imports TELTANORSystem.Validation
Imports TELTANORNetDatabases
Imports TELTANORNetDatabases.MasterfileBroker
Imports QSSNETBase.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base class is disposed even if disposing the component container
        ' throws. The container is only disposed when disposing is True. On the finalizer path
        ' (disposing False), managed objects may already have been collected.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tsmIssueItemsGridPanel As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRemoveIssueItemLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClearUnsavedIssueItems As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread. Controls may be touched only from
    ''' ProgressChanged or RunWorkerCompleted, which are raised back on the UI thread when
    ''' RunWorkerAsync is called from it.
    ''' </summary>
    Friend WithEvents bwAcctHAC As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' The same threading rule applies as for bwAcctHAC. The two workers can run at the same time,
    ''' so neither should rely on the other having finished.
    ''' </summary>
    Friend WithEvents bwAcctIAC As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblStockDesc As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmTrackStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbIssueItemGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAcctCtrl As System.Windows.Forms.Label
    Friend WithEvents lblPostMode As System.Windows.Forms.Label
    Friend WithEvents lblBalanceHAC As System.Windows.Forms.Label
    Friend WithEvents lblBalanceIAC As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator_4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCopyDefaultAcct As System.Windows.Forms.ToolStripButton
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCommitStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPLNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBIDEsc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBIRecd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbSite As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tsbCopyIssueItemLine As ToolStripButton
    Friend WithEvents btnStockLookup As Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Its handler can update controls
    ''' directly, but the form does not respond while the handler runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

#Region "Constants"

    'The maximum number of stock items you can add to an order
    'at one time is 500. This was arbitrarily chosen as a 
    'reasonable limit. 
    Public Const MAX_ISSUE_ITEMS As Integer = 500

    'Budget type flag. This flag is inserted to the transaction
    'table upon posting.
    Public Const BUDGET_TYPE_FLAG As String = "W"

    ''' <summary>
    ''' Public constants are copied into every assembly that references them when that assembly is
    ''' compiled. Changing this value does not reach other assemblies until they are rebuilt.
    ''' </summary>
    Public Const PROGRAM_NAME As String = "ISUPDT"

    ''' <summary>
    ''' Keep this text identical to the *AUTO* marker described with _autoNumberingOn, since the two
    ''' must match character for character, asterisks included.
    ''' </summary>
    Private Const STR_AUTO As String = "*AUTO*"

#End Region

#Region "Member Variables"

    'Odometers control
    Private _currOdometersProgoptions As ODOMETERS_PROG_OPTIONSRecords

    'STORES_SYSTEM parameters
    Private _currWHParmRecord As STORES_SYSTEMRecord
    Private _currWHSiteParmRecord As WHOUSE_SITERecord
    Private _currStockSiteParmRecord As STOCK_SITERecord
    Private _currFYControlRecord As FY_CONTROLRecord

    'Currently selected site, distribution center, Fiscal Year and vendor
    Private _currSite As SITERecord
    Private _currWH As WAREHOUSERecord
    Private _currIssueRecord As ISSUERecord
    Private _currStockItem As STOCKRecord
    Private _currVendorRecord As VENDORRecord

    'Auto-numbering variable. Indicates how the
    'issue number is set. If this variable is true, the *AUTO*
    'issue number is read from the stores system file, incremented
    'and saved back to that file. If the variable is false,
    'the issue number is set manually by the user. 

    'Controls whether the budget/forecast fields should be displayed
    Private _currAcctControl As String
    Private _currGLMode As String
    Private _currLevel1Flag As String
    Private _currLevel2Flag As String
    Private _currLevel3Flag As String

    'Keeps a running total for the order.
    'Needed for the suom3 fields 

    'Flags
    Private _datePickerDroppedDown As Boolean

    ' Flag used to determine if run in NonLive data mode (train/test/edu)

#End Region

#Region "New procedural feature to track stock issue status"

#Region "Member variables and dictionaries"

    ''' <summary>
    ''' Shared, so one dictionary serves every open instance of this form for the life of the
    ''' application. Entries added by one issue screen are seen by all others. String keys use the
    ''' default comparer, which is case-sensitive.
    ''' </summary>
    Private Shared AccountValidationConsolidatedDictionary As New Dictionary(Of String, AccountValidationConsolidated)
    ''' <summary>
    ''' Shared across all form instances, like AccountValidationConsolidatedDictionary. Keys
    ''' differing only in case are stored as separate entries.
    ''' </summary>
    Private Shared AccountObjectRangeValidationDictionary As New Dictionary(Of String, AccountObjectRangeValidation)

#End Region

#End Region

#Region "Properties"

    'When using the coding pad insert special character 
    'include MaskInputRejected, Enter or Space to open calendar for date fields

#End Region

    ''' <summary>
    ''' Nothing until assigned; a loop over it before then throws rather than doing nothing.
    ''' </summary>
    Private _headerAreaControls() As Control

#Region "Validation"

    Private hardSoftErrFlag As String
    Private _validationFailingControl As Control

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising this event needs no null
    ''' check.
    ''' </summary>
    Event SiteNumberValidated As SiteNumberValidatedEventHandler
    Public Delegate Sub SiteNumberValidatedEventHandler(ByVal sender As Object, ByVal e As EventArgs, ByVal newSiteNo As String)

#End Region

    ''' <summary>
    ''' Public constant, so the same rebuild rule as PROGRAM_NAME applies to any assembly that reads
    ''' it.
    ''' </summary>
    Public Const CallingContext As String = "IS"

End Class
