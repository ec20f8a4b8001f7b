' Decides whether this launch is an external report request and, when it is, runs that report in
' place of the main application. The command-line arguments are parsed into a ReportRequest; a
' missing request or blank report name returns False so startup continues normally. Otherwise
' global parameters and security are set up, the report form is run in its own message loop, and
' True is returned so the caller stops.
Imports TELTANORSystem.TELTANORNetBase

Public Class ExternalReportRequestManager

    Private Shared _isBusy As Boolean = False
    Private Shared theReportForm As IDataForm = Nothing
    Private Shared _currReport As ReportRequest = Nothing

    Public Shared Function ProcessExternalReportRequest(ByVal parms As String()) As Boolean

        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Resolving external report Request..", 80)

        CurrReport = ReportRequest.Parse(parms)

        ' False tells main that this is not a report request and the normal startup should
        ' continue.
        If CurrReport Is Nothing = True Then Return False
        If String.IsNullOrEmpty(Trim(CurrReport.RepName)) Then Return False

        ' The session that frmMain loads at start, which the report forms read; a failing step has
        ' told the user and the application ends.
        If Not GlobalServerCalls.InitializeGlobalParameters(GetType(ExternalReportRequestManager), EventArgs.Empty) Then Return True
        SystemSecurityManager.InitSystemSecurity()

        theReportForm = ReportLauncher.GetReportForm(GetType(ExternalReportRequestManager), Nothing, CurrReport)

        ' When no form matches the request the user is told, and True is still returned so the
        ' main form is not shown.
        If theReportForm Is Nothing Then

            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception

            End Try

            MsgBox("This report is under development", MsgBoxStyle.Critical, "Under construction")

            Return True
        End If

        TELTANORGlobal.RegisterTerminator(theReportForm)

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Launching Report..", 95)

        ' Blocks until the report form closes.
        Application.Run(CType(theReportForm, Form))
        Return True

    End Function

    Public Shared Property CurrReport As ReportRequest
        Get
            Return _currReport
        End Get
        Private Set(value As ReportRequest)
            _currReport = value
        End Set
    End Property
End Class
