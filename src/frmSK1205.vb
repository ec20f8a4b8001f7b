' Declares the controls and per-report state of a report form derived from
' TalveVo.VirtualReportForm, and releases the form's component container when the form is
' disposed. The controls offer five stock class combo boxes, a combo box for stock item selection,
' and thirty stock item text boxes gathered in one group box. The fields hold the calling object,
' the request parameters and response of the current report, the warehouse, FY and report title
' strings, and a status strip manager.
Imports TELTANORSystem.TELTANORNetBase.Utilities
Imports TELTANORSystem.TELTANORNetShared.Utilities
Imports TELTANORSystem.GUI.Validation
Imports TELTANORSystem.TELTANORNetDB.DBServices
Imports TELTANORSystem.TELTANORNetBase

Imports ReportLauncher
Imports Microsoft.VisualBasic.CallType
Imports TELTANORSystem


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmSK1205
    Inherits TalveVo.VirtualReportForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, where disposing is True. On the
        ' finalizer path, managed objects must not be touched. The Nothing check covers a form
        ' whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the inherited form always gets to release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The stock class combo boxes are numbered 1 and 5 through 8. WithEvents lets Handles clauses
    ''' bind to their events by field name.
    ''' </summary>
    Friend WithEvents cmbStockClass_1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents grpStockItems As GroupBox
    ''' <summary>
    ''' There are thirty stock item text boxes, declared from 30 down to 1. Each is WithEvents, so
    ''' renaming one breaks any Handles clause that refers to it.
    ''' </summary>
    Friend WithEvents txtStockItem_30 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_29 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_28 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_27 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_26 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_25 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_24 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_23 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_22 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_21 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockItem_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbStockItemsSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cmbStockClass_8 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbStockClass_7 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbStockClass_6 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbStockClass_5 As TELTANORSystem.GUI.Controls.TELTANORComboBox

#Region "  Member Variables  "


#Region "      Form Member Variables      "

    ''' <summary>
    ''' Typed as Object, so whatever is stored here can be used only through late binding or a cast.
    ''' </summary>
    Dim _caller As Object
    ''' <summary>
    ''' Holds the request parameters of the current report, using the SK1205-specific type, next to
    ''' the response field below.
    ''' </summary>
    Dim _currReportReqParms As SK1205RequestParms

    Dim _currReportRequestResponse As ReportRequestResponse


    ''' <summary>
    ''' Plain strings for the current warehouse, FY and report title. Nothing in their declarations
    ''' checks format or content.
    ''' </summary>
    Dim _currWarehouse As String
    Dim _currFY As String
    Dim _currReportTitle As String

#End Region

    ''' <summary>
    ''' Kept at form level, so one status strip manager serves every method of the form rather than
    ''' a single call.
    ''' </summary>
    Dim _SSManager As TELTANORStatusStripManager

#End Region

End Class

' End NameSpace TalveVo 
