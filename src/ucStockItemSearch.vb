' Declares part of a Windows Forms user control: grid text columns whose events methods can
' handle, private state for a current record, an image, a link node and a search flag, and two
' user32 imports that read and build icons through an IconInfo structure.
Imports System.Runtime.InteropServices
Imports QSSNETBase.TELTANORBaseControl
Imports QSSNETDatabases.Databases
Imports QSSNETDatabases.ConsignmentDatabases
Imports QSSNETShared.TELTANORDataSort
Imports QSSNETShared.AppParms
Imports QSSNETShared.TELTANORConversion
Imports QSSNETShared.TELTANORString
Imports QSSNETDatabases.MasterfileBroker
Imports FOURSHAREDUTILITIES.QSSVB6Utility
Imports QSSNETDatabases.CommonSharedRoutines
Imports QSSNETBase.TELTANORBaseForm
Imports TELTANORSystem.GUI.Controls
Imports QSSNETShared
Imports System.Drawing.Text
Imports QSSNETControls
Imports QSSNETBase

''' <summary>
''' The stock item search control contains the functionality for searching stock.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With Friend and WithEvents, code in the same assembly can reach these columns and attach
    ''' methods to their events with Handles clauses.
    ''' </summary>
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
    Friend WithEvents colInclude As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Const BAD_PRIORFY_VALUE As Integer = 538976288

    Private _currRecord As STOCKRecord

    Private _lastExpandCollapseImage As Bitmap

    Private _callingNode As LinkNode

    ''' <summary>
    ''' As a Boolean field it starts False until some code sets it.
    ''' </summary>
    Private _SearchPerformed As Boolean

    ''' <summary>
    ''' ExactSpelling makes the runtime look up exactly this entry name, and SetLastError keeps the
    ''' Win32 error for Marshal.GetLastWin32Error when the call returns IntPtr.Zero; the caller owns
    ''' the new icon handle and frees it with DestroyIcon.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function CreateIconIndirect(ByRef icon As IconInfo) As IntPtr
    End Function
    ''' <summary>
    ''' Passed ByRef so the native call can fill piconinfo for hIcon; it returns False on failure.
    ''' </summary>
    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetIconInfo(ByVal hIcon As IntPtr, _
    ByRef piconinfo As IconInfo) As Boolean
    End Function
End Class
