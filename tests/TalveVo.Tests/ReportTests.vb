Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The report request forms and the job forms, opened from the application tree: the parameters are
''' typed, Submit job is clicked and the request is read back from the server's job log (JOBLOG.txt),
''' or the job's effect from the data files.
''' </summary>
<Collection("Program")>
Public Class ReportTests

#Region "Report requests"

    ''' <summary>Listings that take the warehouse (and FY) and a title.</summary>
    <Theory>
    <InlineData("WH1100")> <InlineData("WL1100")> <InlineData("WS1100")> <InlineData("SI1100")>
    <InlineData("FC1100")> <InlineData("SS1100")> <InlineData("SC1100")> <InlineData("KS1100")>
    <InlineData("SK1100")> <InlineData("SK1200")> <InlineData("SK1205")> <InlineData("SK1300")>
    Public Sub ListingIsRequestedWithItsTitle(ByVal code As String)
        Dim line As String = Submit(code, Sub(f) App.Type(App.Find(Of Control)(f, "txtReportTitle"), "TF TITLE " & code))
        ' Submit opens the form for the code, runs this lambda to fill it, clicks Submit job and
        ' returns the newest job-log line. Putting the code in the title lets each case's line be
        ' told apart.
        Assert.Matches("\|RequestReport\|.{11}" & code & "ST\.!PJSTR\.!PACT\s+01.*TF TITLE " & code, line)
    End Sub

    ''' <summary>Reports over a date range: the typed dates and title go in the request.</summary>
    <Theory>
    <InlineData("ST1010")> <InlineData("ST1500")> <InlineData("ST1600")> <InlineData("TA1100")>
    <InlineData("SA1100")> <InlineData("SO1100")> <InlineData("SO1200")> <InlineData("BO1100")>
    <InlineData("SR1100")> <InlineData("IS1100")> <InlineData("IS1130")> <InlineData("CR1100")>
    <InlineData("CA1100")> <InlineData("BI1100")> <InlineData("BI1101")> <InlineData("BI1102")>
    <InlineData("BI1103")> <InlineData("BI1110")> <InlineData("RC1100")>
    Public Sub DateRangeReportIsRequestedWithItsDates(ByVal code As String)
        Dim line As String = Submit(code, Sub(f)
                                              ' The title is "TF " plus the code, and the pattern
                                              ' below looks for exactly that text.
                                              App.Type(App.Find(Of Control)(f, "txtReportTitle"), "TF " & code)
                                              ' Dates go through TypeDate, which types into the
                                              ' text box inside each picker so the form's own
                                              ' entry handling runs.
                                              TypeDate(f, "qdtStartDate", "08/01/2026")
                                              TypeDate(f, "qdtEndDate", "09/30/2026")
                                          End Sub)
        ' The typed 08/01/2026 and 09/30/2026 must appear after the title as "080126" followed
        ' directly by "093026". For example, a start of 12/31/2025 would have to show as "123125".
        Assert.Matches("\|RequestReport\|.{11}" & code & "ST\.!PJSTR\.!PACT\s+01.*TF " & code & ".*080126093026", line)
    End Sub

    <Fact>
    Public Sub StockCatalogIsRequestedForTheTypedStockNumbers()
        ' This form takes stock numbers instead of a title.
        Dim line As String = Submit("SK1150", Sub(f)
                                                  App.Type(App.Find(Of Control)(f, "txtStockNo_1"), "000101")
                                                  App.Type(App.Find(Of Control)(f, "txtStockNo_2"), "000102")
                                              End Sub)
        ' The two typed numbers must sit next to each other in the request, 000101 first and then
        ' 000102.
        Assert.Matches("\|RequestReport\|.{11}SK1150ST.*000101000102", line)
    End Sub

    <Fact>
    Public Sub WarehouseIssuesReportIsRequestedForTheTypedWarehouses()
        Dim line As String = Submit("IS1140", Sub(f)
                                                  App.Type(App.Find(Of Control)(f, "txtReportTitle"), "TF IS1140")
                                                  App.Type(App.Find(Of Control)(f, "txtWH_1"), "01")
                                                  App.Type(App.Find(Of Control)(f, "txtWH_2"), "02")
                                              End Sub)
        ' The title is padded with spaces, so "\s+" bridges the padding before the two typed
        ' warehouse codes, which run together as "0102". The characters "27" must come directly
        ' before the title.
        Assert.Matches("\|RequestReport\|.{11}IS1140ST.*27TF IS1140\s+0102", line)
    End Sub

    <Fact>
    Public Sub DeliverySlipsAreRequestedForTheTypedPickList()
        ' Only the first pick list box is filled. The pattern needs nothing but 000007 somewhere
        ' after the code.
        Dim line As String = Submit("IS1110", Sub(f) App.Type(App.Find(Of Control)(f, "txtPickList_1"), "000007"))
        Assert.Matches("\|RequestReport\|.{11}IS1110ST.*000007", line)
    End Sub

    <Fact>
    Public Sub PickListPrintIsRequestedForTheTypedPickList()
        Dim line As String = Submit("PL1100", Sub(f) App.Type(App.Find(Of Control)(f, "txtPickListNumber"), "000007"))
        ' The pattern allows any two digits between "01" and the typed pick list number, so the
        ' test does not depend on their value.
        Assert.Matches("\|RequestReport\|.{11}PL1100ST.*01\d\d000007", line)
    End Sub

    <Fact>
    Public Sub IssueApprovalsReportIsRequestedForTheTypedIssues()
        Dim line As String = Submit("IA1200", Sub(f)
                                                  App.Type(App.Find(Of Control)(f, "txtIssueNoFrom"), "000100")
                                                  App.Type(App.Find(Of Control)(f, "txtIssueNoTo"), "000200")
                                              End Sub)
        ' The from and to issue numbers must appear together, from first.
        Assert.Matches("\|RequestReport\|.{11}IA1200ST.*000100000200", line)
    End Sub

    <Fact>
    Public Sub FYInventoryReportIsRequestedWithTheIncludedEncumbrances()
        ' Only the checkbox changes here. The assertion is loose: it passes if "NYN" appears
        ' anywhere after RequestReport.
        Dim line As String = Submit("FY1300", Sub(f) App.Find(Of CheckBox)(f, "chkIncludeRBEnc").Checked = True)
        Assert.Matches("\|RequestReport\|.*NYN", line)
    End Sub

#End Region

#Region "Jobs"

    <Fact>
    Public Sub GeneratePickListPutsTheIssueOnThePickList()
        ' The issue has quantity 1, nothing back issued and level-1 approval "N". Its
        ' server-assigned number goes into both ends of the range, so only this issue is picked.
        Dim issue As String = AddIssue("TF PL0100", 1, 0, "N")
        Submit("PL0100", Sub(f)
                             App.Type(App.Find(Of Control)(f, "txtPickListNumber"), "700001")
                             App.Type(App.Find(Of Control)(f, "txtIssueNumberFrom"), issue)
                             App.Type(App.Find(Of Control)(f, "txtIssueNumberTo"), issue)
                             ' The tests pair index 1 of each selection combo with a typed value:
                             ' SC 02 here, and site 0201 below.
                             App.Find(Of ComboBox)(f, "cmbSCSelection").SelectedIndex = 1
                             App.Type(App.Find(Of Control)(f, "txtSC_1"), "02")
                             App.Find(Of ComboBox)(f, "cmbSiteSelection").SelectedIndex = 1
                             App.Type(App.Find(Of Control)(f, "txtSite_1"), "0201")
                             ' With fill immediately ticked, this job fills the line itself.
                             ' GeneratePickList leaves this unticked, so a separate autofill can
                             ' do the filling.
                             App.Find(Of CheckBox)(f, "chkFillImmediately").Checked = True
                         End Sub)
        ' The prefix is the district 001, warehouse 01 and year 27 that AddIssue writes, followed
        ' by the typed pick list number 700001 and the issue number. First throws if the job wrote
        ' no such line.
        Dim line As String = TableLines("PL_ITEM").First(Function(l) l.StartsWith("0010127700001" & issue))
        ' The 12-character field at offset 85 reads "00000000100+" for the one unit issued.
        ' AutofillFillsThePickListLines sees "00000000200+" for two units, so the field grows with
        ' the filled quantity.
        Assert.Equal("00000000100+", line.Substring(85, 12))
    End Sub

    <Fact>
    Public Sub AutofillFillsThePickListLines()
        Dim issue As String = AddIssue("TF PL1200", 2, 0, "N")
        ' The pick list is generated without fill immediately, so the PL1200 autofill below is
        ' what brings the line to 2.
        GeneratePickList("700002", issue)
        Submit("PL1200", Sub(f) App.Type(App.Find(Of Control)(f, "txtPL_1"), "700002"))
        Dim line As String = TableLines("PL_ITEM").First(Function(l) l.StartsWith("0010127700002" & issue))
        Assert.Equal("00000000200+", line.Substring(85, 12))
    End Sub

    <Fact>
    Public Sub PostBackIssuesPostsTheOutstandingQuantity()
        ' A back-issued amount of 2 also sets the item's back-issue flag inside AddIssue. That
        ' gives BI1200 something outstanding to post.
        Dim issue As String = AddIssue("TF BI1200", 1, 2, "N")
        Submit("BI1200", Sub(f)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoFrom"), issue)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoTo"), issue)
                             App.Find(Of ComboBox)(f, "cmbSiteSelection").SelectedIndex = 1
                             App.Type(App.Find(Of Control)(f, "txtSite_1"), "0201")
                             ' This test and the global delete choose index 1 of cmbReportOptions.
                             ' ReportModeJobsLeaveTheIssueAlone leaves the combo alone and expects
                             ' nothing to change.
                             App.Find(Of ComboBox)(f, "cmbReportOptions").SelectedIndex = 1
                         End Sub)
        ' BACK_ISSUE lines start with warehouse 01 and year 27, then the issue number, with no
        ' district. The character at offset 20 is "C" after posting and "Y" when the job ran in
        ' report mode.
        Dim line As String = TableLines("BACK_ISSUE").First(Function(l) l.StartsWith("0127" & issue))
        Assert.Equal("C", line.Substring(20, 1))
    End Sub

    <Fact>
    Public Sub GlobalDeleteRemovesThePendingIssue()
        ' Approval "P" on the first level makes the issue one that the chkPending_1 selection
        ' below picks up.
        Dim issue As String = AddIssue("TF IA1100", 1, 0, "P")
        ' Both flags are shared between the loop below and the dialog-handler lambda that captures
        ' them.
        Dim rightPasswords As Boolean, keptOnWrongPasswords As Boolean
        ' The handler answers only the approval login. It fills all three password boxes with
        ' LEVEL1 to LEVEL3, or with WRONG, according to rightPasswords at the moment the dialog
        ' opens. It returns False for any other dialog.
        App.DialogHandler = Function(d)
                                If d.Name <> "frmIA1200Login" Then Return False
                                For i As Integer = 1 To 3
                                    App.Find(Of Control)(d, "txtPass_" & i).Text = If(rightPasswords, "LEVEL" & i, "WRONG")
                                Next
                                App.Find(Of Button)(d, "btnOK").PerformClick()
                                Return True
                            End Function
        Try
            ' For Each reuses the rightPasswords variable declared above instead of declaring a
            ' new one. So the handler's captured variable is False on the first pass and True on
            ' the second.
            For Each rightPasswords In New Boolean() {False, True}
                Submit("IA1100", Sub(f)
                                     App.Type(App.Find(Of Control)(f, "txtIssueNoFrom"), issue)
                                     App.Type(App.Find(Of Control)(f, "txtIssueNoTo"), issue)
                                     App.Find(Of CheckBox)(f, "chkPending_1").Checked = True
                                     App.Find(Of ComboBox)(f, "cmbSiteSelection").SelectedIndex = 1
                                     App.Type(App.Find(Of Control)(f, "txtSite_1"), "0201")
                                     App.Find(Of ComboBox)(f, "cmbReportOptions").SelectedIndex = 1
                                 End Sub)
                ' The record is checked only after the wrong-password pass, where the issue must
                ' still be on file. The final assertion then requires it to be gone after the
                ' right passwords.
                If Not rightPasswords Then keptOnWrongPasswords = TableLines("ISSUE").Any(Function(l) l.StartsWith("0010127" & issue))
            Next
        Finally
            ' The handler is cleared in Finally so that a failing submission cannot leave it
            ' answering dialogs in later tests.
            App.DialogHandler = Nothing
        End Try
        ' Both results are joined into one string so a failure shows each of them. "True False"
        ' means the issue was kept after the wrong passwords and removed after the right ones.
        Assert.Equal("True False", keptOnWrongPasswords & " " & TableLines("ISSUE").Any(Function(l) l.StartsWith("0010127" & issue)))
    End Sub

    <Fact>
    Public Sub YearEndGeneratesTheNewFiscalYearsRecords()
        ' The year end needs an open control for warehouse 02, year 28, to generate into.
        ' AddFYControl dates that year from 07/01/2027 to 06/30/2028.
        AddFYControl("02", "28")
        ' The job shows a record-count dialog partway through. Clicking its OK lets the job finish
        ' inside the Submit call.
        App.DialogHandler = Function(d)
                                If d.Name <> "dlgFYRecordCounts" Then Return False
                                App.Find(Of Button)(d, "OK_Button").PerformClick()
                                Return True
                            End Function
        Try
            Submit("STRYRE", Sub(f)
                                 App.Type(App.Find(Of Control)(f, "txtWarehouse"), "02")
                                 App.Type(App.Find(Of Control)(f, "txtFY1"), "27")
                                 App.Type(App.Find(Of Control)(f, "txtFY2"), "28")
                                 App.Find(Of CheckBox)(f, "chkGenerateNewFYRecord").Checked = True
                                 App.Find(Of ComboBox)(f, "cmbProcessStockBalances").SelectedIndex = 0
                                 App.Find(Of CheckBox)(f, "chkInitVendorInfo").Checked = True
                             End Sub)
        Finally
            App.DialogHandler = Nothing
        End Try
        ' Option 1 starts 2028 with nothing on hand; the last vendor is cleared.
        Dim line As String = TableLines("STOCK").First(Function(l) l.StartsWith("0010228000201"))
        ' The prefix has warehouse 02 and year 28, followed by stock 000201. The fields at offset
        ' 281 (12 characters) and 599 (6 characters) are joined with a pipe so one assertion shows
        ' both.
        Assert.Equal("00000000000+|      ", line.Substring(281, 12) & "|" & line.Substring(599, 6))
    End Sub

#End Region

#Region "Rules"

    ''' <summary>A report with a missing or reversed date range is refused with its message and nothing is submitted.</summary>
    <Fact>
    Public Sub ReportWithBadDatesIsRefusedWithItsMessage()
        ' No start date is typed, so the form writes no job-log line. Submit then returns "status:
        ' " plus the form's message.
        Dim missing As String = Submit("SO1100", Sub(f) TypeDate(f, "qdtEndDate", "09/30/2026"))
        Dim reversed As String = Submit("SO1100", Sub(f)
                                                      TypeDate(f, "qdtStartDate", "09/30/2026")
                                                      TypeDate(f, "qdtEndDate", "08/01/2026")
                                                  End Sub)
        ' Both refusals are compared in one string, in the order missing, then reversed.
        Assert.Equal("status: Please enter the 'Starting date' | status: 'Ending date' can't be less than 'Starting date'", missing & " | " & reversed)
    End Sub

    ''' <summary>A pick list number already on file is refused.</summary>
    <Fact>
    Public Sub GeneratePickListRefusesAPickListNumberOnFile()
        Dim issue As String = AddIssue("TF PL0100 DUP", 1, 0, "N")
        ' The helper claims pick list number 700003 first, so the form below reuses a number
        ' already on file.
        GeneratePickList("700003", issue)
        Dim second As String = Submit("PL0100", Sub(f)
                                                    App.Type(App.Find(Of Control)(f, "txtPickListNumber"), "700003")
                                                    App.Type(App.Find(Of Control)(f, "txtIssueNumberFrom"), issue)
                                                End Sub)
        ' The refusal comes back as a status because no job-log line was written.
        Assert.Equal("status: This picklist number is already on file", second)
    End Sub

    ''' <summary>In report mode the back-issue posting and the global delete change nothing.</summary>
    <Fact>
    Public Sub ReportModeJobsLeaveTheIssueAlone()
        ' The issue is both pending and back issued, so each job would have something to change if
        ' it ran for real.
        Dim issue As String = AddIssue("TF REPORT MODE", 1, 2, "P")
        ' cmbReportOptions is not touched in either form, so both jobs run with the combo's
        ' default option.
        Submit("BI1200", Sub(f)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoFrom"), issue)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoTo"), issue)
                         End Sub)
        Submit("IA1100", Sub(f)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoFrom"), issue)
                             App.Type(App.Find(Of Control)(f, "txtIssueNoTo"), issue)
                             App.Find(Of CheckBox)(f, "chkPending_1").Checked = True
                         End Sub)
        Dim onFile As Boolean = TableLines("ISSUE").Any(Function(l) l.StartsWith("0010127" & issue))
        Dim biStatus As String = TableLines("BACK_ISSUE").First(Function(l) l.StartsWith("0127" & issue)).Substring(20, 1)
        ' "Y" is the unposted back-issue status. After a real post,
        ' PostBackIssuesPostsTheOutstandingQuantity sees "C" instead.
        Assert.Equal("True Y", onFile & " " & biStatus)
    End Sub

    ''' <summary>A saved preset comes back over changed parameters.</summary>
    <Fact>
    Public Sub SavedPresetIsRetrievedOverChanges()
        ' This test does not go through Submit, so it waits for the tree itself.
        WaitForTree()
        ' Saving, editing and retrieving must all happen on one form instance, so the whole
        ' sequence runs in a single App.Run.
        Dim title As String = App.Run(Function()
                                          Dim f As Form = OpenReport("WH1100")
                                          Try
                                              App.Type(App.Find(Of Control)(f, "txtReportTitle"), "TF PRESET")
                                              App.Click(f, "tsbSaveReportPreset")
                                              App.Type(App.Find(Of Control)(f, "txtReportTitle"), "TF CHANGED")
                                              ' Retrieving should overwrite "TF CHANGED" with the
                                              ' saved preset's title.
                                              App.Click(f, "tsbRetrieveReportPreset")
                                              Return App.Find(Of Control)(f, "txtReportTitle").Text
                                          Finally
                                              ' The form is closed even on failure, so a later
                                              ' OpenReport does not find this form among the open
                                              ' forms.
                                              f.Close()
                                          End Try
                                      End Function)
        Assert.Equal("TF PRESET", title)
    End Sub

    ''' <summary>View job script shows the script the server returned for the job just submitted.</summary>
    <Fact>
    Public Sub JobScriptShowsTheSubmittedJob()
        WaitForTree()
        Dim shown As String = App.Run(Function()
                                          Dim f As Form = OpenReport("WL1100")
                                          Try
                                              App.Click(f, "tsbSubmitJob")
                                              ' The script is viewed from the same form right
                                              ' after its submission, so it should belong to that
                                              ' job.
                                              App.Click(f, "tsmViewJobScript")
                                              Dim viewer As Form = App.OpenForm(Of TalveVo.frmJobScriptViewer)()
                                              Dim text As String = App.Find(Of Control)(viewer, "txtJobScript").Text
                                              viewer.Close()
                                              ' The first 10 characters of the script are "JOB "
                                              ' and six digits. They are joined with the first six
                                              ' characters of the newest job-log line.
                                              Return text.Substring(0, 10) & "|" & LogLines().Last().Substring(0, 6)
                                          Finally
                                              f.Close()
                                          End Try
                                      End Function)
        ' The backreference \1 requires the six digits shown in the viewer to equal the start of
        ' the log line.
        Assert.Matches("^JOB (\d{6})\|\1$", shown)
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>Defines (open) the FY control of a warehouse and year through the program's masterfile request.</summary>
    Private Shared Sub AddFYControl(ByVal wh As String, ByVal fy As String)
        WaitForTree()
        App.Run(Sub()
                    ' The control is built for the server's data type taken from the same proxy
                    ' that carries the request.
                    Dim fc As New STRSYS.FY_CONTROL(App.SocketProxy.ServerDataType)
                    fc.DiNo = "001" : fc.WhNo = wh : fc.YrNo = fy : fc.Status = "O"
                    For i As Integer = 0 To 8
                        ' The range runs from July 1 of the year before to June 30. For fy "28",
                        ' 2000 + 28 - 1 gives 07/01/2027 and 2000 + 28 gives 06/30/2028. All nine
                        ' slots get the same range.
                        fc.TrStartDate(i) = New Date(2000 + CInt(fy) - 1, 7, 1) : fc.TrEndDate(i) = New Date(2000 + CInt(fy), 6, 30)
                    Next
                    Dim rec As New TalveVo.MasterfileBroker.FY_CONTROLRecord(fc)
                    ' The record is sent as an Add, with an empty FY_CONTROLRecord as the prior
                    ' state. Unlike AddIssue, the result is not checked here.
                    TalveVo.MasterfileBroker.AddChangeDeleteMasterfileRecord(App.SocketProxy, New TalveVo.MasterfileBroker.MasterfileAddChangeDeleteRequestParms(rec), New TalveVo.MasterfileBroker.FY_CONTROLRecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Add)
                End Sub)
    End Sub

    ''' <summary>The lines of a STRSYS table's data file.</summary>
    Private Shared Function TableLines(ByVal table As String) As String()
        ' The whole file is read again on each call, so callers see what the jobs have written so
        ' far. File.ReadAllLines throws if the table's file does not exist.
        Return File.ReadAllLines(Path.Combine(App.DataFolder, "STRSYS." & table & ".dat"))
    End Function

    ''' <summary>Generates pick list pl for one issue through the Generate Pick Lists form.</summary>
    Private Shared Sub GeneratePickList(ByVal pl As String, ByVal issue As String)
        ' Only the number and the issue range are typed, with no fill immediately, so the lines
        ' are left for a later autofill.
        Submit("PL0100", Sub(f)
                             App.Type(App.Find(Of Control)(f, "txtPickListNumber"), pl)
                             App.Type(App.Find(Of Control)(f, "txtIssueNumberFrom"), issue)
                             App.Type(App.Find(Of Control)(f, "txtIssueNumberTo"), issue)
                         End Sub)
    End Sub

    ''' <summary>
    ''' Adds an issue of stock item 000101 (warehouse 01, FY 2027) through the program's own issue
    ''' request, with qty issued, backIssued on back issue and level-1 approval flag approval; returns its number.
    ''' </summary>
    Private Shared Function AddIssue(ByVal desc As String, ByVal qty As Double, ByVal backIssued As Double, ByVal approval As String) As String
        WaitForTree()
        Return App.Run(Function()
                           Dim proxy As TELTANORSocketProxy = App.SocketProxy
                           Dim iss As New STRSYS.ISSUE(proxy.ServerDataType)
                           ' The number is sent as "000000" and the real issue number is read back
                           ' from the add result.
                           iss.DiNo = "001" : iss.WhNo = "01" : iss.YrNo = "27" : iss.No = "000000" : iss.SiDist = "001" : iss.SiteNo = "0101"
                           iss.Desc = desc : iss.DateStamp = New Date(2026, 9, 15) : iss.GlMode = "E" : iss.AcctControl = "N"
                           ' Only the first approval level comes from the parameter. The other two
                           ' levels are always "N".
                           iss.ApprFlag = New String() {approval, "N", "N"}
                           Dim it As New STRSYS.ISSUE_ITEM(proxy.ServerDataType)
                           it.LineNo = "0001" : it.SkDiNo = "001" : it.SkWhNo = "01" : it.SkYrNo = "27" : it.SkNo = "000101"
                           it.SiDist = "001" : it.SiteNo = "0101" : it.Acctclass = "100110410000" : it.Status = "O"
                           it.OrderAmt = qty : it.UnitPrice = 4.462
                           Dim item As New TalveVo.MasterfileBroker.ISSUE_ITEMRecord(it)
                           ' BIFlag is set only when the back-issued quantity is positive. A
                           ' quantity of 0 leaves the item unflagged.
                           item.QtyBackIssued = backIssued : item.BIFlag = backIssued > 0
                           Dim rec As New TalveVo.MasterfileBroker.ISSUERecord(iss)
                           rec.ItemRecords = New TalveVo.MasterfileBroker.ISSUE_ITEMRecord() {item}
                           Dim r As TalveVo.MasterfileBroker.MasterfileAddChangeDeleteResult = TalveVo.MasterfileBroker.AddChangeIssueRecord(proxy, rec, New TalveVo.MasterfileBroker.ISSUERecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Add)
                           ' A refused add becomes an exception carrying the server's message, so
                           ' the test fails during setup instead of at its assertion.
                           If Not r.IsSuccessful Then Throw New InvalidOperationException(r.ServerMessage)
                           Return CType(r.UpdatedOrAddedOrDeletedRecord, TalveVo.MasterfileBroker.ISSUERecord).IssueNo
                       End Function)
    End Function

    ''' <summary>The lines of the server's job log.</summary>
    Private Shared Function LogLines() As String()
        Dim log As String = Path.Combine(App.DataFolder, "JOBLOG.txt")
        ' When the log does not exist yet the result is empty. Submit then counts 0 lines before,
        ' and the first job's line still counts as new.
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>
    ''' Opens a report or job node of the tree, lets fill type the parameters, clicks Submit job and
    ''' returns the job-log line the request wrote (or the form's status message when none was written).
    ''' </summary>
    Private Shared Function Submit(ByVal code As String, ByVal fill As Action(Of Form)) As String
        WaitForTree()
        Return App.Run(Function()
                           ' Lines are counted before the form opens, so only a line written by
                           ' this submission is returned.
                           Dim before As Integer = LogLines().Length
                           Dim f As Form = OpenReport(code)
                           Try
                               fill(f)
                               App.Click(f, "tsbSubmitJob")
                               Dim lines() As String = LogLines()
                               ' The log is read right after the click, so the job-log line must
                               ' already be written when Click returns. When no new line appeared,
                               ' the status message is returned, which is how the refusal tests
                               ' read validation messages.
                               Return If(lines.Length > before, lines(lines.Length - 1), "status: " & Status(f))
                           Finally
                               ' The form is closed even if fill or the click throws.
                               f.Close()
                           End Try
                       End Function)
    End Function

    ''' <summary>
    ''' Waits until the main window has loaded its application tree (its Load lets other work run
    ''' while it loads).
    ''' </summary>
    Private Shared Sub WaitForTree()
        ' The wait gives up after 30 seconds without failing, and the test goes on.
        Dim until As Date = Now.AddSeconds(30)
        ' Each check runs in its own App.Run, so the sleep below happens outside it.
        Do While App.Run(Function() App.Find(Of TreeView)(App.Main, "treeAP").Nodes.Count) = 0 AndAlso Now < until
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    Private Shared Function OpenReport(ByVal code As String) As Form
        App.OpenTask(code, True)
        Dim f As Form = Nothing
        ' The last VirtualReportForm in OpenForms is kept. If there is none the result is Nothing,
        ' and the caller's first Find fails.
        For Each o As Form In Application.OpenForms
            If TypeOf o Is TalveVo.VirtualReportForm Then f = o
        Next
        Return f
    End Function

    ''' <summary>The message the form shows on its status strip.</summary>
    Private Shared Function Status(ByVal f As Form) As String
        ' Controls.Find searches nested controls. Indexing (0) throws if the form has no ssStatus.
        Return CType(f.Controls.Find("ssStatus", True)(0), StatusStrip).Items("sspMessage").Text
    End Function

    ''' <summary>Types a date into a date box, as a user does.</summary>
    Private Shared Sub TypeDate(ByVal f As Form, ByVal name As String, ByVal value As String)
        Dim picker As Control = App.Find(Of Control)(f, name)
        ' The value is typed into the picker's first TextBoxBase child, not set on the picker.
        App.Type(picker.Controls.OfType(Of TextBoxBase)().First(), value)
    End Sub

#End Region

End Class
