Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' The report request forms and the job forms, opened from the application tree: the parameters are
''' typed, Submit job is clicked and the request is read back from the server's job log (JOBLOG.txt),
''' or the job's effect from the data files.
''' </summary>
Public Class ReportTests

#Region "Report requests"

    ''' <summary>Listings that take the warehouse (and FY) and a title.</summary>
    <Theory>
    <InlineData("WH1100")> <InlineData("WL1100")> <InlineData("WS1100")> <InlineData("SI1100")>
    <InlineData("FC1100")> <InlineData("SS1100")> <InlineData("SC1100")> <InlineData("KS1100")>
    <InlineData("SK1100")> <InlineData("SK1200")> <InlineData("SK1205")> <InlineData("SK1300")>
    Public Sub ListingIsRequestedWithItsTitle(ByVal code As String)
        Dim line As String = Submit(code, Sub(f) Type(App.Find(Of Control)(f, "txtReportTitle"), "TF TITLE " & code))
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
                                              Type(App.Find(Of Control)(f, "txtReportTitle"), "TF " & code)
                                              TypeDate(f, "qdtStartDate", "08/01/2026")
                                              TypeDate(f, "qdtEndDate", "09/30/2026")
                                          End Sub)
        Assert.Matches("\|RequestReport\|.{11}" & code & "ST\.!PJSTR\.!PACT\s+01.*TF " & code & ".*080126093026", line)
    End Sub

    <Fact>
    Public Sub StockCatalogIsRequestedForTheTypedStockNumbers()
        Dim line As String = Submit("SK1150", Sub(f)
                                                  Type(App.Find(Of Control)(f, "txtStockNo_1"), "000101")
                                                  Type(App.Find(Of Control)(f, "txtStockNo_2"), "000102")
                                              End Sub)
        Assert.Matches("\|RequestReport\|.{11}SK1150ST.*000101000102", line)
    End Sub

    <Fact>
    Public Sub WarehouseIssuesReportIsRequestedForTheTypedWarehouses()
        Dim line As String = Submit("IS1140", Sub(f)
                                                  Type(App.Find(Of Control)(f, "txtReportTitle"), "TF IS1140")
                                                  Type(App.Find(Of Control)(f, "txtWH_1"), "01")
                                                  Type(App.Find(Of Control)(f, "txtWH_2"), "02")
                                              End Sub)
        Assert.Matches("\|RequestReport\|.{11}IS1140ST.*27TF IS1140\s+0102", line)
    End Sub

    <Fact>
    Public Sub DeliverySlipsAreRequestedForTheTypedPickList()
        Dim line As String = Submit("IS1110", Sub(f) Type(App.Find(Of Control)(f, "txtPickList_1"), "000007"))
        Assert.Matches("\|RequestReport\|.{11}IS1110ST.*000007", line)
    End Sub

    <Fact>
    Public Sub PickListPrintIsRequestedForTheTypedPickList()
        Dim line As String = Submit("PL1100", Sub(f) Type(App.Find(Of Control)(f, "txtPickListNumber"), "000007"))
        Assert.Matches("\|RequestReport\|.{11}PL1100ST.*01\d\d000007", line)
    End Sub

    <Fact>
    Public Sub IssueApprovalsReportIsRequestedForTheTypedIssues()
        Dim line As String = Submit("IA1200", Sub(f)
                                                  Type(App.Find(Of Control)(f, "txtIssueNoFrom"), "000100")
                                                  Type(App.Find(Of Control)(f, "txtIssueNoTo"), "000200")
                                              End Sub)
        Assert.Matches("\|RequestReport\|.{11}IA1200ST.*000100000200", line)
    End Sub

    <Fact>
    Public Sub FYInventoryReportIsRequestedWithTheIncludedEncumbrances()
        Dim line As String = Submit("FY1300", Sub(f) App.Find(Of CheckBox)(f, "chkIncludeRBEnc").Checked = True)
        Assert.Matches("\|RequestReport\|.*NYN", line)
    End Sub

#End Region

#Region "Helpers"

    Private Shared Function LogLines() As String()
        Dim log As String = Path.Combine(App.DataFolder, "JOBLOG.txt")
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>
    ''' Opens a report or job node of the tree, lets fill type the parameters, clicks Submit job and
    ''' returns the job-log line the request wrote (or the form's status message when none was written).
    ''' </summary>
    Private Shared Function Submit(ByVal code As String, ByVal fill As Action(Of Form)) As String
        WaitForTree()
        Return App.Run(Function()
                           Dim before As Integer = LogLines().Length
                           Dim f As Form = OpenReport(code)
                           Try
                               fill(f)
                               App.Click(f, "tsbSubmitJob")
                               Dim lines() As String = LogLines()
                               Return If(lines.Length > before, lines(lines.Length - 1), "status: " & Status(f))
                           Finally
                               f.Close()
                           End Try
                       End Function)
    End Function

    ''' <summary>
    ''' Waits until the main window has loaded its application tree (its Load lets other work run
    ''' while it loads).
    ''' </summary>
    Private Shared Sub WaitForTree()
        Dim until As Date = Now.AddSeconds(30)
        Do While App.Run(Function() App.Find(Of TreeView)(App.Main, "treeAP").Nodes.Count) = 0 AndAlso Now < until
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Types a value into a box and leaves it, so that its validation runs (Mono's names).</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal value As String)
        box.Focus()
        box.Text = value
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim ce As New System.ComponentModel.CancelEventArgs()
        GetType(Control).GetMethod("FireValidating", flags).Invoke(box, New Object() {ce})
        If Not ce.Cancel Then GetType(Control).GetMethod("FireValidated", flags).Invoke(box, Nothing)
    End Sub

    Private Shared Function OpenReport(ByVal code As String) As Form
        App.OpenTask(code, True)
        Dim f As Form = Nothing
        For Each o As Form In Application.OpenForms
            If TypeOf o Is TalveVo.VirtualReportForm Then f = o
        Next
        Return f
    End Function

    ''' <summary>The message the form shows on its status strip.</summary>
    Private Shared Function Status(ByVal f As Form) As String
        Return CType(f.Controls.Find("ssStatus", True)(0), StatusStrip).Items("sspMessage").Text
    End Function

    ''' <summary>Types a date into a date box, as a user does.</summary>
    Private Shared Sub TypeDate(ByVal f As Form, ByVal name As String, ByVal value As String)
        Dim picker As Control = App.Find(Of Control)(f, name)
        Type(picker.Controls.OfType(Of TextBoxBase)().First(), value)
    End Sub

#End Region

End Class
