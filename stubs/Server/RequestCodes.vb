' Stand-in for the stores server: the one table of request codes (task module + CMD/OPT) the
' server answers. The codes of the MasterfileBroker requests whose senders were missing are the
' ones its comments list; the rest are read off the client.
Namespace StandIns.Server

    ''' <summary>One request the server knows: where it is sent, what it is called, how it travels.</summary>
    Public Class RequestCode
        Public ModuleName As String
        Public Cmd As String
        Public Opt As String
        ''' <summary>The client method that sends it (the name the handlers select on).</summary>
        Public Name As String
        ''' <summary>"S" a single message; "M" a multi-part upload (01, 02..., 03) answered after the 03;
        ''' "1" a single message sent with Status 01; "3" a single message sent with Status 03.</summary>
        Public Form As String
        ''' <summary>True for a batch job (answered with the next job number, kept in the job log).</summary>
        Public IsJob As Boolean
        ''' <summary>True for the requests of the transaction modules.</summary>
        Public IsTransaction As Boolean
    End Class

    Public NotInheritable Class RequestCodes

        Private Sub New()
        End Sub

        Private Shared ReadOnly _codes As New List(Of RequestCode)

        Private Shared Sub C(ByVal moduleName As String, ByVal cmd As String, ByVal opt As String, ByVal name As String, Optional ByVal form As String = "S", Optional ByVal isJob As Boolean = False, Optional ByVal isTransaction As Boolean = False)
            _codes.Add(New RequestCode With {.ModuleName = moduleName, .Cmd = cmd, .Opt = opt, .Name = name, .Form = form, .IsJob = isJob, .IsTransaction = isTransaction})
        End Sub

        Shared Sub New()
            ' FASTINIT
            C("FASTINIT", "03", "01", "GetAccessibleWarehouses")
            C("FASTINIT", "03", "02", "GetAccessibleFY")
            C("FASTINIT", "03", "03", "GetAccessibleSites")
            C("FASTINIT", "03", "04", "GetUsersecValidationInfo")
            C("FASTINIT", "03", "05", "GetSoftwareDate")
            C("FASTINIT", "10", "01", "LinkNode.RetrieveAll")
            ' FASTAC
            C("FASTAC", "18", "02", "ValidateAccountClassNumber")
            C("FASTAC", "18", "03", "ValidateAccountClassPseudoCode")
            C("FASTAC", "10", "06", "GetAdditionalAcctClassValidationInfo")
            C("FASTAC", "03", "04", "PerformBudgetCheckConsolidated", "M")
            C("FASTAC", "03", "01", "PerformBudgetCheck")
            C("FASTAC", "03", "02", "GetAccountBalance", "3")
            C("FASTAC", "03", "03", "GetBalanceCheckResult")
            C("FASTAC", "02", "01", "ValidateGLOffsetObject")
            C("FASTAC", "02", "02", "ValidateWHParmsInfo")
            ' FASTCM
            C("FASTCM", "05", "01", "GetGLDSYSDistrict")
            C("FASTCM", "02", "02", "AddChangeOdometerRecord")
            C("FASTCM", "03", "02", "AddChangeProgOptionRecord")
            C("FASTCM", "06", "03", "LaunchFYEndJobFY1200", "S", True)
            C("FASTCM", "06", "01", "GetOpenFYInfo")
            C("FASTCM", "06", "02", "GetYearEndRecCountInfo")
            C("FASTCM", "01", "01", "GetMasterfileRecord")
            C("FASTCM", "01", "02", "SearchMasterfileRecord")
            C("FASTCM", "01", "03", "AddMasterfileRecord")
            C("FASTCM", "01", "04", "ChangeMasterfileRecord")
            C("FASTCM", "01", "05", "DeleteMasterfileRecord")
            C("FASTCM", "02", "01", "GetAllOdometers")
            C("FASTCM", "03", "01", "GetAllProgOptions")
            ' FASTSTK
            C("FASTSTK", "04", "12", "ValidateStockSecurity")
            C("FASTSTK", "04", "02", "AddStockRecord", "M")
            C("FASTSTK", "04", "03", "ChangeStockRecord", "M")
            C("FASTSTK", "07", "01", "GetStockExtRecord")
            C("FASTSTK", "07", "02", "AddChangeStockExtRecord", "M")
            C("FASTSTK", "07", "04", "DeleteStockExtRecord")
            C("FASTSTK", "06", "01", "GetStockDescRecords")
            C("FASTSTK", "06", "02", "AddChangeStockDescRecord", "M")
            C("FASTSTK", "06", "04", "DeleteStockDescRecord", "M")
            C("FASTSTK", "02", "01", "GetStockQuantityInfo")
            C("FASTSTK", "02", "04", "GetUpdatedStockQuantityInfo")
            C("FASTSTK", "02", "02", "GetStockSurchargeInfo")
            C("FASTSTK", "01", "01", "GetStockRecord")
            C("FASTSTK", "05", "01", "SearchStockItemRecord")
            C("FASTSTK", "08", "01", "GetStockTrackingInfo", "S", False, True)
            C("FASTSTK", "08", "02", "GetTransactionDetailInfo", "S", False, True)
            C("FASTSTK", "08", "03", "GetTransactionDetailInfoForGridOutput", "S", False, True)
            ' PROSET
            C("PROSET", "08", "01", "RetrieveSerializedObject", "1")
            C("PROSET", "08", "02", "SaveSerializedObject", "M")
            ' Jobs
            C("FASTRPT", "02", "01", "RequestReport", "S", True)
            C("FASTPL", "03", "01", "GeneratePickList", "S", True)
            C("FASTPL", "06", "01", "AutofillPickList", "S", True)
            C("FASTISS", "12", "01", "AutoPostBI", "S", True)
            C("FASTISS", "12", "02", "GlobalDeleteIssue", "S", True)
            ' Transaction modules: the single-message oddities are listed
            ' here so that the dispatcher answers them at once.
            C("FASTISS", "14", "01", "GetIssueBackIssueCountsInfo", "1", False, True)
            C("FASTCR", "03", "01", "AddCreditRecord", "1", False, True)
            C("FASTCR", "03", "03", "ChangeCreditRecord", "1", False, True)
        End Sub

        ''' <summary>The code of a request, or Nothing when the server does not know it.</summary>
        Public Shared Function Find(ByVal moduleName As String, ByVal cmd As String, ByVal opt As String) As RequestCode
            For Each rc As RequestCode In _codes
                If rc.ModuleName = moduleName AndAlso rc.Cmd = cmd AndAlso rc.Opt = opt Then Return rc
            Next
            Return Nothing
        End Function

        ''' <summary>Adds a code (for a transaction module file that registers its own requests).</summary>
        Public Shared Sub Add(ByVal rc As RequestCode)
            _codes.RemoveAll(Function(x) x.ModuleName = rc.ModuleName AndAlso x.Cmd = rc.Cmd AndAlso x.Opt = rc.Opt)
            _codes.Add(rc)
        End Sub

        Public Shared ReadOnly Property All As List(Of RequestCode)
            Get
                Return _codes
            End Get
        End Property

    End Class

End Namespace
