' Partial designer half of a stock-item maintenance form built on
' frmMasterfileMaintenanceFormBase, declaring its labels, a Win32 message import with edit-control
' message codes, and fields for the current stock, description, quantity and surcharge records
' plus their clones.
Option Strict Off
Option Explicit On
Imports TELTANORSystem.BaseClasses
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Data
Imports qsscommonbaseclasses
Imports qsscommonutils
Imports MasterfileBroker
Imports MasterfileBroker.CommonConstants
Imports MasterfileBroker.CommonFieldFunctions
Imports qssnetwcfserviceswrapper

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockItemInfo
	
	Inherits frmMasterfileMaintenanceFormBase
	
	Private components As System.ComponentModel.IContainer
    Friend WithEvents lblInitInventory As System.Windows.Forms.Label
    Friend WithEvents lblSoS1 As System.Windows.Forms.Label
    Friend WithEvents lblSoH1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
	
	''' <summary>
	''' The lParam is pointer-sized, so a buffer address can be passed for EM_GETLINE, and an
	''' integer for the other messages.
	''' </summary>
	Private Declare Function SendMessageINT Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As IntPtr) As Integer
	
	'UPGRADE_INFO (#10000): TextBox array has been removed: txtPriorFY
	
	Const EM_GETLINECOUNT As Integer = &HBA
	''' <summary>
	''' For EM_GETLINE, the buffer's first word must hold its capacity before the call.
	''' </summary>
	Const EM_GETLINE As Integer = &HC4
	''' <summary>
	''' EM_LINELENGTH takes a character index, not a line number; pair it with EM_LINEINDEX to
	''' measure a given line.
	''' </summary>
	Const EM_LINELENGTH As Integer = &HC1
	Const EM_LINEINDEX As Integer = &HBB
	
    Private _currWHParmRecord As STORES_SYSTEMRecord
    Private _currStockExtRecord As STOCK_EXTRecord
    Private _currClonedStockExtRecord As STOCK_EXTRecord
    Private _currStockDescRecords As STOCK_DESCRecords
    Private _currClonedStockDescRecords As STOCK_DESCRecords
    Private _currStockQuantityInfo As StockQuantityInfo
    Private _currStockSurchargeInfo As StockSurchargeInfo

    Private _synchingFields As Boolean
	
	Private _askAboutGL As Boolean
	
	Private Const BAD_PRIORFY_VALUE As Integer = 538976288
	
End Class
