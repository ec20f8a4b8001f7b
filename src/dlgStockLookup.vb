' Holds the controls and state of a Windows Forms dialog for looking up stock records. It declares
' report-preset menu and toolbar items, a set of grid text columns, and private fields for the
' current record, site, calling context and search status. Every control field is Friend
' WithEvents, so any Handles clause in the class attaches to whichever object the field currently
' holds. Two of the flags are Shared, so all instances of the dialog see the same value for them.
' Two user32 functions are declared for building and reading icon handles through an IconInfo
' structure passed by reference.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase.Utilities
Imports MasterfileBroker
Imports System.Collections.Generic
Imports TELTANORSystem.DBManagement.StoredProcedures
Imports TELTANORSystem.DBManagement.Common
Imports TELTANORSystem.TELTANORNetBase.FileTransfer
Imports TELTANORSystem.TELTANORNetBase.GridExporter
Imports TELTANORSystem.TELTANORNetBase.Constants
Imports TELTANORSystem.TELTANORNetBase.Logger
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dlgStockLookup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Retrieval of a preset is offered both as a menu item and as a toolbar button. Because each
    ''' field is WithEvents, assigning a new control to it detaches the Handles-based handlers from
    ''' the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents tsmRetrieveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSaveReportPreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRetrieveReportPreset As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Every column is a text box column, so each cell is edited through a text box. How numbers
    ''' and dates are displayed depends on each column's cell style, not on the column type.
    ''' </summary>
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockClassNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockClassDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWHLocator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAUP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCUP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOIRatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOORatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSOH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBegInventory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBegInventoryAUP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrders As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOnOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBackOrders As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptsUOO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptsUOI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjustments As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssues As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBackIssues As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEncIssues As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEncBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReorder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxOH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxBO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueLow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueHigh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxIssues As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastOrderdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastOrderPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastReceiptsDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastReceiptsPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastVendorDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriorFTQ_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriorFYQ_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriorFYQ_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriorFYQ_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriorFYQ_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCatFlag As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " Class-level Variables & Delegates "
    Private Const BAD_PRIORFY_VALUE As Integer = 538976288
    ''' <summary>
    ''' These three fields are per-instance state, so a second dialog open at the same time keeps
    ''' its own record, site and context values.
    ''' </summary>
    Private _currRecord As STOCKRecord
    Private _currSiteNo As String
    Private _currCallingContext As String

    Private _lastExpandCollapseImage As Bitmap

    Private _callingNode As LinkNode

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    ''' <summary>
    ''' Shared, so there is one value for the whole application domain. A change made through any
    ''' dialog instance is seen by all of them, and the value remains after a dialog closes.
    ''' </summary>
    Private Shared _isVisible As Boolean
    ''' <summary>
    ''' Unlike the Shared flags on either side of it, this is an instance field, so each dialog
    ''' tracks its own search state.
    ''' </summary>
    Private _Searching As Boolean
    ''' <summary>
    ''' Also Shared, so its value carries across dialog instances until code resets it.
    ''' </summary>
    Private Shared _LookupLaunched As Boolean

    ''' <summary>
    ''' Win32 call that builds an icon or cursor from an IconInfo passed by reference. It returns
    ''' IntPtr.Zero on failure, and a non-zero handle must be released with DestroyIcon when it is
    ''' no longer needed.
    ''' </summary>
    Public Declare Function CreateIconIndirect Lib "user32" (ByRef icon As IconInfo) As IntPtr

    ''' <summary>
    ''' Fills the IconInfo for an existing icon handle and returns False on failure. The bitmap
    ''' handles it writes into the structure are new objects that the caller must free with
    ''' DeleteObject.
    ''' </summary>
    Public Declare Function GetIconInfo Lib "user32" (ByVal hIcon As IntPtr, ByRef piconinfo As IconInfo) As Boolean

#End Region

End Class
