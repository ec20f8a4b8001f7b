' A report-request form built on VirtualReportForm: it declares the controls and the state fields
' the form works with. The controls are twenty numbered pick-list text boxes, a site panel and a
' route panel (each with a selection combo box and ten numbered text boxes), a routing-report
' panel and a delivery-slips panel (each with print check boxes and a sort combo box), and a
' fill-date picker. The private fields hold the caller, the current request parameters and
' launcher response, the warehouse, FY, the report title, and a status strip manager.
Imports System.Data.SqlClient
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports qsswcfwrapper
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIS1110
    Inherits VirtualReportForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    '  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the components container is released here, and only on an explicit Dispose
        ' (disposing True). On the finalizer path (disposing False) managed objects are left
        ' alone, and a form that never created the container skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If so VirtualReportForm's own cleanup runs for both
        ' values of disposing, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The pick-list boxes are twenty separate fields numbered 20 down to 1, not an array. Any code
    ''' that reads or clears all of them must name each one. Because they are WithEvents, handlers
    ''' declared with Handles stay attached when a field is reassigned.
    ''' </summary>
    Friend WithEvents txtPickList_20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPickList_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' The site panel holds cmbSiteSelection together with ten numbered site text boxes, following
    ''' the same single-field pattern as the pick lists.
    ''' </summary>
    Friend WithEvents grpSite As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents cmbSiteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtSite_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The route panel mirrors the site panel: one selection combo box plus ten separately declared
    ''' route text boxes.
    ''' </summary>
    Friend WithEvents grpRoute As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents cmbRouteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtRoute_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRoute_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The routing-report group has two print check boxes and its own sort combo, cmbSortByRR,
    ''' which is separate from the delivery-slip sort.
    ''' </summary>
    Friend WithEvents grpRoutingReport As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents chkPrintAWHLRR As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSortByRR As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkPrintRR As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    ''' <summary>
    ''' The delivery-slips group holds six check boxes and the cmbSortByDS sort combo.
    ''' </summary>
    Friend WithEvents grpDeliverySlips As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents chkPrintUPWHL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkTotalsBySD As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPrintDL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPrintAODS As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPrintOSBI As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPrintAWHLDS As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSortByDS As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkPrintDS As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' The fill date uses the library's TELTANORDateTimePicker2 rather than the standard
    ''' DateTimePicker, so its value and events follow that control.
    ''' </summary>
    Friend WithEvents qdtFillDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label9 As System.Windows.Forms.Label

#Region " Module Variables "

    ''' <summary>
    ''' _caller is typed Object, so it can hold any caller. Using its members needs a cast or late
    ''' binding.
    ''' </summary>
    Private _caller As Object
    ''' <summary>
    ''' These are the parameters of the current report request, typed as IS1110RequestParms.
    ''' </summary>
    Private _currReportReqParms As IS1110RequestParms
    ''' <summary>
    ''' This holds the ReportLauncher.ReportRequestResponse for the current request, kept in a field
    ''' alongside the request parameters.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    ''' <summary>
    ''' The warehouse, FY and title are plain strings, with no format or range enforced by this
    ''' declaration.
    ''' </summary>
    Private _currWarehouse As String
    Private _currFY As String
    Private _currReportTitle As String


    ''' <summary>
    ''' This is the TELTANORStatusStripManager instance the form keeps for its status strip.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

#End Region


End Class
