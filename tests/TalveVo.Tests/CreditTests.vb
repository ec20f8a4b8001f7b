Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TalveVo

''' <summary>
''' Credits (CRUPDT), back issues (BIUPDT), issue approvals (IAUPDT) and pick lists (PLUPDT), each on
''' issues of its own made for the test.
''' </summary>
<Collection("Program")>
Public Class CreditTests

#Region "Credits"

    ''' <summary>
    ''' Issues 4 of stock 000104 and credits 3 of them. The expected string begins with an empty
    ''' segment because AddCredit starts with the status bar text from before the save, and no
    ''' message was there yet.
    ''' </summary>
    <Fact>
    Public Sub AddingACreditPutsItBackOnHandWithTheRestockingFee()
        ' Stock 000104 is of stock class 03, which charges a restocking fee of 5.00.
        Dim result As String = App.Run(Function()
                                           ' An empty approvals string gives all three approval
                                           ' flags a blank in AddIssue, and a back-issue quantity
                                           ' of 0 leaves BIFlag False.
                                           Dim no As String = AddIssue("0201", "000104", 4, 0, "")
                                           ' The counter is read before and after because other
                                           ' tests can move the same stock item, so only the
                                           ' difference shows this credit. With 3 credited, the
                                           ' delta is 3.
                                           Dim before As Double = Stock("000104").Credits
                                           Dim shown As String = AddCredit(no, "3", "RETURNED UNOPENED")
                                           Dim credits As TELTANORGridNET = SearchCredits(no)
                                           ' The Double difference joins as "3", not "3.00". The
                                           ' grid cells come back as "3.00", "RETURNED UNOPENED"
                                           ' and "5.00", which is the quantity, the reason and the
                                           ' fee of the one credit row.
                                           Return String.Join("|", shown, Stock("000104").Credits - before, credits.Rows.Count,
                                                              Trim(credits.Rows(0).Cells(11).Value), Trim(credits.Rows(0).Cells(13).Value), credits.Rows(0).Cells(16).Value)
                                       End Function)
        Assert.Equal("|Total fee amount : 5.00|CREDIT record added successfully|3|1|3.00|RETURNED UNOPENED|5.00", result)
    End Sub

    <Fact>
    Public Sub ACreditOfMoreThanWasIssuedIsRefused()
        ' Two are issued and 5 are credited. The refusal has to come from the field checks, before
        ' anything is stored.
        Dim result As String = App.Run(Function()
                                           Dim no As String = AddIssue("0201", "000103", 2, 0, "")
                                           Dim shown As String = AddCredit(no, "5", "TOO MANY")
                                           ' Only the first segment of AddCredit's result is kept:
                                           ' the status right after the quantity and reason were
                                           ' entered. A row count of 0 shows that the later save
                                           ' click stored no credit.
                                           Return shown.Substring(0, shown.IndexOf("|")) & "|" & SearchCredits(no).Rows.Count
                                       End Function)
        Assert.Equal("Credit quantity can't exceed the net quantity issued|0", result)
    End Sub

    <Fact>
    Public Sub ChangingACreditDescription()
        Dim result As String = App.Run(Function()
                                           Dim no As String = AddIssue("0201", "000101", 2, 0, "")
                                           AddCredit(no, "1", "FIRST REASON")
                                           Dim credits As TELTANORGridNET = SearchCredits(no)
                                           ' The context-menu item acts on the grid's current
                                           ' cell, so the first credit row is made current before
                                           ' the menu is clicked.
                                           credits.CurrentCell = credits.Rows(0).Cells(11)
                                           ' The handler answers only the change-description
                                           ' dialog and returns False for every other form. It
                                           ' fills the new text and presses OK on the dialog.
                                           App.DialogHandler = Function(f As Form)
                                                                   If Not TypeOf f Is dlgChangeCreditDescription Then Return False
                                                                   App.Find(Of Control)(f, "txtAdjDescription").Text = "DAMAGED IN TRANSIT"
                                                                   App.Find(Of Button)(f, "OK_Button").PerformClick()
                                                                   Return True
                                                               End Function
                                           ' Try/Finally removes the handler even if the click
                                           ' throws, so later tests do not find this dialog
                                           ' answered for them.
                                           Try
                                               App.Click(App.Main.CurrVisibleSearchControl, "tsmChangeDescription")
                                           Finally
                                               App.DialogHandler = Nothing
                                           End Try
                                           ' The issue is searched again so that the description
                                           ' comes from a fresh read, not from the grid that was
                                           ' shown before the change.
                                           Return Trim(SearchCredits(no).Rows(0).Cells(13).Value)
                                       End Function)
        Assert.Equal("DAMAGED IN TRANSIT", result)
    End Sub

    <Fact>
    Public Sub BatchCreditsCreditSeveralLinesAtOnce()
        ' The issue has two lines, 0001 of 000104 and 0002 of 000103, each with 3 issued.
        Dim result As String = App.Run(Function()
                                           ' Stock 000104 is of stock class 03, which charges a restocking fee of 5.00.
                                           Dim no As String = AddIssue("0201", "000104", 3, 0, "", "000103")
                                           ' The batch form is opened from the credits search
                                           ' control, so the issue has to be loaded there first.
                                           SearchCredits(no)
                                           App.Click(App.Main, "tsbAddBatch")
                                           Dim frm As frmAddCreditBatch = App.OpenForm(Of frmAddCreditBatch)()
                                           Dim lines As DataGridView = App.Find(Of DataGridView)(frm, "grdCreditItems")
                                           ' Column 8 of each batch row takes the quantity to
                                           ' credit: 2 for the first line and 1 for the second.
                                           lines.Rows(0).Cells(8).Value = "2"
                                           lines.Rows(1).Cells(8).Value = "1"
                                           App.Click(frm, "tsbSaveAndStay")
                                           ' After the save, column 6 of the batch rows reads
                                           ' "2.00,1.00", the amounts just entered, now shown as
                                           ' credited.
                                           Dim shown As String = Status(frm) & "|" & String.Join(",", lines.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Trim(r.Cells(6).Value)))
                                           frm.Close()
                                           ' The search control keeps the issue it loaded. Its
                                           ' item records carry the per-line credit totals that
                                           ' are checked below.
                                           Dim uc As ucCreditsSearch = CType(App.Main.CurrVisibleSearchControl, ucCreditsSearch)
                                           Dim credits As TELTANORGridNET = SearchCredits(no)
                                           Return shown & "|" & String.Join(",", uc.CurrIssueRecord.ItemRecords.Select(Function(i) i.IssueCredits)) & "|" & credits.Rows(0).Cells(16).Value
                                       End Function)
        Assert.Equal("CREDIT record added successfully|2.00,1.00|2,1|5.00", result)
    End Sub

    ''' <summary>A credit with a reason and the 5.00 fee of stock class 03, then a batch credit of the same line on the same day: the first credit keeps what it said.</summary>
    <Fact>
    Public Sub ASecondCreditOfALineOnOneDayKeepsTheFirst()
        Dim result As String = App.Run(Function()
                                           ' Five are issued, so a credit of 3 and then a batch
                                           ' credit of 1 both stay within the net quantity issued.
                                           Dim no As String = AddIssue("0201", "000104", 5, 0, "")
                                           AddCredit(no, "3", "FIRST OF THE DAY")
                                           ' No search is run here. AddCredit left the credits
                                           ' search control showing this issue, and the batch form
                                           ' opens from that state.
                                           App.Click(App.Main, "tsbAddBatch")
                                           Dim frm As frmAddCreditBatch = App.OpenForm(Of frmAddCreditBatch)()
                                           ' One more unit is credited on row 0, the same line and
                                           ' the same day as the earlier credit.
                                           App.Find(Of DataGridView)(frm, "grdCreditItems").Rows(0).Cells(8).Value = "1"
                                           App.Click(frm, "tsbSaveAndStay")
                                           frm.Close()
                                           Dim credits As TELTANORGridNET = SearchCredits(no)
                                           ' Both credits are listed, "2". Only the row whose
                                           ' quantity is "3.00" is then reported, and it still
                                           ' carries the first reason and the 5.00 fee.
                                           Return credits.Rows.Count & " " & String.Join(",", credits.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Trim(r.Cells(11).Value) = "3.00").Select(Function(r) Trim(r.Cells(13).Value) & "|" & r.Cells(16).Value))
                                       End Function)
        Assert.Equal("2 FIRST OF THE DAY|5.00", result)
    End Sub

    ''' <summary>A line number typed on the credit screen that the issue does not have is refused with its message.</summary>
    <Fact>
    Public Sub ALineNumberNotOnTheIssueIsRefused()
        Dim result As String = App.Run(Function()
                                           Dim no As String = AddIssue("0201", "000101", 2, 0, "", "000102")
                                           SearchCredits(no)
                                           App.Click(App.Main, "tsbAdd")
                                           Dim frm As frmCreditsInfo = App.OpenForm(Of frmCreditsInfo)()
                                           Try
                                               ' Messages are cleared first, so the result holds
                                               ' only what the line-number check raised.
                                               App.ClearMessages()
                                               App.Type(App.Find(Of Control)(frm, "txtLineNo"), "0009")
                                               Return App.AllMessages()
                                           Finally
                                               ' The skip flag keeps Close from prompting about
                                               ' unsaved edits. The IsDisposed check covers a form
                                               ' that has already closed itself.
                                               frm.SkipAskingForSavedChanges = True
                                               If Not frm.IsDisposed Then frm.Close()
                                           End Try
                                       End Function)
        Assert.Equal("Invalid line number!", result)
    End Sub

#End Region

#Region "Back issues"

    <Fact>
    Public Sub ResolvingABackIssuePostsItsQuantity()
        Dim result As String = App.Run(Function()
                                           ' Two are issued and 3 are back-issued, so the back
                                           ' issue is outstanding for 3.
                                           Dim no As String = AddIssue("0201", "000102", 2, 3, "")
                                           Dim before As Double = Stock("000102").IssuedBissue
                                           Dim grid As TELTANORGridNET = SearchBackIssues(no)
                                           App.ClearMessages()
                                           ' Resolving 2 of the 3 should leave 1 outstanding and
                                           ' add 2 to the stock's issued-from-back-issue counter.
                                           PostBackIssue("tsmOnlineSelectBI", "2")
                                           ' The grid read here is the one taken before the post.
                                           ' The expected 1.00 is what remains, 3 - 2.
                                           Dim remaining As String = Trim(grid.Rows(0).Cells(11).Value)
                                           Return App.AllMessages() & "|" & remaining & "|" & (Stock("000102").IssuedBissue - before)
                                       End Function)
        Assert.Equal("Back issue resolution succeeded|1.00|2", result)
    End Sub

    <Fact>
    Public Sub CancellingAnOutstandingBackIssue()
        Dim result As String = App.Run(Function()
                                           ' The back issue is 2, and cancelling all 2 leaves
                                           ' nothing outstanding, so the search afterwards finds 0
                                           ' rows.
                                           Dim no As String = AddIssue("0201", "000102", 1, 2, "")
                                           SearchBackIssues(no)
                                           App.ClearMessages()
                                           PostBackIssue("tsmCancelOutstandingBI", "2")
                                           Return App.AllMessages() & "|" & SearchBackIssues(no).Rows.Count
                                       End Function)
        Assert.Equal("Back issue cancellation succeeded|0", result)
    End Sub

#End Region

#Region "Issue approvals"

    <Fact>
    Public Sub ApprovingIssuesInTheWorklist()
        Dim result As String = App.Run(Function()
                                           ' Flags "PP " mark the first two approval levels, and
                                           ' the issue goes to site 0001, so it shows up in the
                                           ' approvals worklist.
                                           Dim no As String = AddIssue("0001", "000102", 1, 0, "PP ")
                                           Dim grid As TELTANORGridNET = SearchApprovals()
                                           ' Column 3 holds the issue number that RowOf matches,
                                           ' and column 4 is ticked for this issue only.
                                           grid.Rows(RowOf(grid, no)).Cells(4).Value = True
                                           SaveApprovals("LEVEL1")
                                           Dim row As DataGridViewRow = SearchApprovals().Rows(RowOf(grid, no))
                                           ' The expected row shows column 4 Approved and column 5
                                           ' still False. It also shows "NR" in column 6 and, in
                                           ' column 7, the description AddIssue gave.
                                           Return String.Join("|", row.Cells(4).Value, row.Cells(5).Value, row.Cells(6).Value, Trim(CStr(row.Cells(7).Value)))
                                       End Function)
        Assert.Equal("Approved|False|NR|CREDIT TESTS", result)
    End Sub

    <Fact>
    Public Sub AWrongApprovalPasswordApprovesNothing()
        Dim result As String = App.Run(Function()
                                           ' Only the first approval level is flagged, so a single
                                           ' password dialog is expected.
                                           Dim no As String = AddIssue("0001", "000102", 1, 0, "P  ")
                                           Dim grid As TELTANORGridNET = SearchApprovals()
                                           grid.Rows(RowOf(grid, no)).Cells(4).Value = True
                                           SaveApprovals("WRONG")
                                           ' The failed password is reported on the main status
                                           ' bar, and column 4 reads False again after a fresh
                                           ' search.
                                           Return Status() & "|" & SearchApprovals().Rows(RowOf(grid, no)).Cells(4).Value
                                       End Function)
        Assert.Equal("Failed to validate approval password(s)|False", result)
    End Sub

    <Fact>
    Public Sub ApprovingASingleIssue()
        Dim result As String = App.Run(Function()
                                           ' Only the second flag is set, so the approval is given
                                           ' on level 2, with password LEVEL2.
                                           Dim no As String = AddIssue("0001", "000102", 1, 0, " P ")
                                           Dim grid As TELTANORGridNET = SearchApprovals()
                                           grid.CurrentCell = grid.Rows(RowOf(grid, no)).Cells(3)
                                           ' The detail view is a modal dialog: tick level 2 in it and save, once.
                                           Dim state As Integer = 0
                                           App.DialogHandler = Function(f As Form)
                                                                   ' The login dialog is answered only while this
                                                                   ' handler's own save is running (state 1). This
                                                                   ' keeps it from answering a password prompt raised
                                                                   ' at any other time.
                                                                   If TypeOf f Is frmIA1200Login AndAlso state = 1 Then
                                                                       state = 2
                                                                       App.Find(Of Control)(f, "txtPass_1").Text = "LEVEL2"
                                                                       App.Find(Of Button)(f, "btnOK").PerformClick()
                                                                       Return True
                                                                   End If
                                                                   If Not TypeOf f Is frmIssueApprovalInfo Then Return False
                                                                   ' After the tick has started, the detail form is
                                                                   ' still claimed while states 1 and 2 last. From
                                                                   ' state 3 on, False is returned for it.
                                                                   If state > 0 Then Return state < 3
                                                                   ' The screen fills itself once shown: tick only after that.
                                                                   If Not CType(f, frmIssueApprovalInfo).TrackDataChange Then Return True
                                                                   state = 1
                                                                   App.Find(Of CheckBox)(f, "chkApproval_2").Checked = True
                                                                   App.Click(f, "tsbSaveAndReturn")
                                                                   state = 3
                                                                   Return True
                                                               End Function
                                           Try
                                               App.Click(App.Main.CurrVisibleSearchControl, "tsmViewIssueDetails")
                                           Finally
                                               App.DialogHandler = Nothing
                                           End Try
                                           ' A result of 3 proves the save inside the dialog
                                           ' completed. Column 5 of a fresh search then reads
                                           ' Approved.
                                           Return state & "|" & CStr(SearchApprovals().Rows(RowOf(grid, no)).Cells(5).Value)
                                       End Function)
        Assert.Equal("3|Approved", result)
    End Sub

#End Region

#Region "Pick lists"

    <Fact>
    Public Sub ModifyingAPickListItemFillsCancelsAndBackIssues()
        Dim result As String = App.Run(Function()
                                           ' Three are issued of 000101, and MakePickList puts
                                           ' that line on a new pick list.
                                           Dim no As String = AddIssue("0201", "000101", 3, 0, "")
                                           MakePickList(no)
                                           SearchPickList(no)
                                           App.Click(App.Main, "tsbChange")
                                           Dim frm As frmModifyPL = App.OpenForm(Of frmModifyPL)()
                                           ' Filling 2 of 3 leaves 1, and the 1 typed as
                                           ' back-issued goes to a back issue. App.Type runs the
                                           ' field checks on each box.
                                           App.Type(App.Find(Of Control)(frm, "txtQtyFilled"), "2")
                                           App.Type(App.Find(Of Control)(frm, "txtQtyToBI"), "1")
                                           App.Click(frm, "tsbSaveAndStay")
                                           Dim shown As String = Status(frm)
                                           frm.Close()
                                           Dim row As DataGridViewRow = SearchPickList(no).Rows(0)
                                           ' The expected string shows the site, 2.00 filled, 1.00
                                           ' twice for the unfilled unit, and one back issue found
                                           ' for the issue.
                                           Return String.Join("|", shown, Trim(row.Cells(7).Value), Trim(row.Cells(9).Value), Trim(row.Cells(10).Value), Trim(row.Cells(11).Value), SearchBackIssues(no).Rows.Count)
                                       End Function)
        Assert.Equal("The picklist item has been modified successfully|0201|2.00|1.00|1.00|1", result)
    End Sub

    <Fact>
    Public Sub DeletingAPickListItem()
        Dim result As String = App.Run(Function()
                                           Dim no As String = AddIssue("0201", "000101", 1, 0, "")
                                           MakePickList(no)
                                           SearchPickList(no)
                                           ' The delete confirmation is a message, so clearing
                                           ' first leaves only that message in the result.
                                           App.ClearMessages()
                                           App.Click(App.Main, "tsbDelete")
                                           Return App.AllMessages() & "|" & SearchPickList(no).Rows.Count
                                       End Function)
        ' The issue and pick-list numbers are assigned by the server, so the pattern only requires
        ' six digits for each. A count of 0 shows the line is gone.
        Assert.Matches("^Delete stock item 000101 of issue \d{6} line 0001 from pick list \d{6}\?\|0$", result)
    End Sub

    <Fact>
    Public Sub LoweringTheCancelledQtyCutsALockedBackIssueToIt()
        Dim result As String = App.Run(Function()
                                           ' glMode "E" is passed through to the issue's GlMode.
                                           ' Every other test uses the default "X".
                                           Dim no As String = AddIssue("0201", "000101", 3, 0, "", glMode:="E")
                                           MakePickList(no)
                                           SearchPickList(no)
                                           App.Click(App.Main, "tsbChange")
                                           Dim frm As frmModifyPL = App.OpenForm(Of frmModifyPL)()
                                           ' All 3 are cancelled and 2 of them are back-issued,
                                           ' with nothing filled. This first save is what the
                                           ' second pass starts from.
                                           App.Type(App.Find(Of Control)(frm, "txtQtyCancelled"), "3")
                                           App.Type(App.Find(Of Control)(frm, "txtQtyToBI"), "2")
                                           App.Click(frm, "tsbSaveAndStay")
                                           Dim shown As String = Status(frm)
                                           frm.Close()
                                           ' Back-issue 2 of cancel 3 is stored (nothing filled, so the item stays open); a user
                                           ' without back-issue rights has the box locked.
                                           SearchPickList(no)
                                           App.Click(App.Main, "tsbChange")
                                           frm = App.OpenForm(Of frmModifyPL)()
                                           Dim bi As TELTANORTextBox = App.Find(Of TELTANORTextBox)(frm, "txtQtyToBI")
                                           ' Turning Editable off stands in for a user without
                                           ' back-issue rights, whose back-issue box is locked.
                                           bi.Editable = False
                                           ' Cancelled drops from 3 to 1. A locked back issue of 2
                                           ' cannot exceed it, so it is cut to 1.00.
                                           App.Type(App.Find(Of Control)(frm, "txtQtyCancelled"), "1")
                                           shown &= "|" & Trim(bi.Text)
                                           ' IsDirty is cleared so that Close does not ask to save
                                           ' the changed quantities. This second pass is never
                                           ' stored.
                                           frm.IsDirty = False
                                           frm.Close()
                                           Return shown
                                       End Function)
        Assert.Equal("The picklist item has been modified successfully|1.00", result)
    End Sub

#End Region

#Region "Helpers"

    <Fact>
    Public Sub DeletingAnIssueFromTheWorklist()
        Dim result As String = App.Run(Function()
                                           ' The issue gets a single "P" flag, so it is listed in
                                           ' the approvals worklist with the issue number in
                                           ' column 3.
                                           Dim no As String = AddIssue("0001", "000102", 1, 0, "P  ")
                                           Dim grid As TELTANORGridNET = SearchApprovals()
                                           grid.CurrentCell = grid.Rows(RowOf(grid, no)).Cells(3)
                                           App.ClearMessages()
                                           App.Click(App.Main, "tsbDelete")
                                           Return App.AllMessages() & "|" & RowOf(SearchApprovals(), no)
                                       End Function)
        ' The expected string shows the confirmation and the success message joined by " | ". A
        ' RowOf of -1 shows the issue is no longer in the worklist.
        Assert.Matches("^Are you sure you want to delete Issue # \d{6}\? \| Issue record deleted successfully\|-1$", result)
    End Sub

    ''' <summary>
    ''' A new issue of warehouse 01 for the site: a line of the stock item (and of the second one),
    ''' qty issued and biQty back-issued, approval flags as given (e.g. "P  "), GL mode glMode, added through the program's
    ''' broker as the issue screen adds it. Returns its number.
    ''' </summary>
    Private Shared Function AddIssue(ByVal site As String, ByVal stockNo As String, ByVal qty As Double, ByVal biQty As Double, ByVal approvals As String,
                                     Optional ByVal secondStockNo As String = Nothing, Optional ByVal glMode As String = "X") As String
        ' Both the issue and its lines are built for the server's data type before they are
        ' wrapped as broker records.
        Dim iss As New STRSYS.ISSUE(App.SocketProxy.ServerDataType)
        ' No is left empty so that the add assigns the issue number, which comes back as the
        ' function's result.
        iss.DiNo = "001" : iss.WhNo = "01" : iss.YrNo = "27" : iss.No = "" : iss.SiteNo = site : iss.SiDist = "001"
        iss.Desc = "CREDIT TESTS" : iss.DateStamp = Date.Today : iss.GlMode = glMode : iss.AcctControl = "3"
        ' The flags are padded to three places. For example, "" gives three blanks and "P" gives
        ' "P", " ", " ". Any character past the third is ignored.
        For i As Integer = 0 To 2
            iss.ApprFlag(i) = If(approvals.Length > i, approvals.Substring(i, 1), " ")
        Next
        Dim lines As New List(Of MasterfileBroker.ISSUE_ITEMRecord)
        ' There are one or two lines. Each gets the same quantity, price and back issue, so a
        ' two-line issue in the tests has both lines equal.
        For Each sk As String In If(secondStockNo Is Nothing, New String() {stockNo}, New String() {stockNo, secondStockNo})
            Dim it As New STRSYS.ISSUE_ITEM(App.SocketProxy.ServerDataType)
            ' Line numbers follow the list's count, so the lines are 0001 and then 0002.
            it.DiNo = "001" : it.WhNo = "01" : it.YrNo = "27" : it.LineNo = (lines.Count + 1).ToString("0000") : it.SkNo = sk : it.SiteNo = site
            it.OrderAmt = qty : it.UnitPrice = 1.25 : it.Status = "X" : it.Acctclass = "100120410000"
            Dim itRec As New MasterfileBroker.ISSUE_ITEMRecord(it)
            ' BIFlag is set only when biQty is positive. With 0, no back issue is made for the
            ' line.
            itRec.QtyBackIssued = biQty : itRec.BIFlag = biQty > 0
            lines.Add(itRec)
        Next
        Dim rec As New MasterfileBroker.ISSUERecord(iss)
        rec.ItemRecords = lines.ToArray()
        ' The add is passed an empty record as the prior state, as for a record that does not
        ' exist yet.
        Dim res As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeIssueRecord(App.SocketProxy, rec, New MasterfileBroker.ISSUERecord(), MasterfileBroker.MasterfileCommitOperation.Add)
        ' A failed add stops the test here, with the server's message as the reason.
        Assert.True(res.IsSuccessful, res.ServerMessage)
        Return CType(res.UpdatedOrAddedOrDeletedRecord, MasterfileBroker.ISSUERecord).IssueNo
    End Function

    ''' <summary>The stock item of warehouse 01, FY 27, as the program reads it.</summary>
    Private Shared Function Stock(ByVal stockNo As String) As STRSYS.STOCK
        ' The record is read fresh on each call, so the before and after values show what a test's
        ' action changed.
        Dim rec As MasterfileBroker.STOCKRecord = MasterfileBroker.GetStockRecord(App.SocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms("001", "01", "27", stockNo))
        Return CType(rec.Value, STRSYS.STOCK)
    End Function

    ''' <summary>Finds the issue on the credits search control; returns its credits grid (first line).</summary>
    Private Shared Function SearchCredits(ByVal issueNo As String) As TELTANORGridNET
        ' Clear runs before the issue number is typed, so criteria left by an earlier search
        ' cannot narrow this one.
        App.OpenTask("CRUPDT")
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        App.Click(App.Main, "tsbClear")
        App.Type(App.Find(Of Control)(ctrl, "txtIssueNo"), issueNo)
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdCredits")
    End Function

    ''' <summary>Adds a credit for the issue's first line on the credits screen; returns the fee shown.</summary>
    Private Shared Function AddCredit(ByVal issueNo As String, ByVal qty As String, ByVal reason As String) As String
        ' The add form works on the issue loaded in the search control, so the search has to come
        ' first.
        SearchCredits(issueNo)
        App.Click(App.Main, "tsbAdd")
        Dim frm As frmCreditsInfo = App.OpenForm(Of frmCreditsInfo)()
        Try
            ' The quantity is typed so its field checks run. The reason is set directly because
            ' nothing is checked on it.
            App.Type(App.Find(Of Control)(frm, "txtCredit"), qty)
            App.Find(Of Control)(frm, "txtReason").Text = reason
            ' The status and fee label are captured before saving, which is how a refusal raised
            ' by the checks shows up without a save.
            Dim shown As String = Status(frm) & "|" & App.Find(Of Control)(frm, "lblTotalFee").Text
            App.Click(frm, "tsbSaveAndStay")
            Return shown & "|" & Status(frm)
        Finally
            ' Save-and-stay leaves the form open, but Close is skipped if something already
            ' disposed of it.
            If Not frm.IsDisposed Then frm.Close()
        End Try
    End Function

    ''' <summary>Searches the outstanding back issues of one issue (Clear fills in the warehouse and FY).</summary>
    Private Shared Function SearchBackIssues(ByVal issueNo As String) As TELTANORGridNET
        App.OpenTask("BIUPDT")
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        App.Click(App.Main, "tsbClear")
        App.Type(App.Find(Of Control)(ctrl, "txtIssueNoFrom"), issueNo)
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>Opens the first back issue found with the context-menu item and posts (or cancels) qty.</summary>
    Private Shared Sub PostBackIssue(ByVal menuItem As String, ByVal qty As String)
        ' This works on whatever search control is visible, so SearchBackIssues has to have been
        ' run just before.
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        Dim grid As TELTANORGridNET = App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
        ' Making a cell of the first row current decides which back issue the menu item opens.
        grid.CurrentCell = grid.Rows(0).Cells(1)
        App.Click(ctrl, menuItem)
        Dim frm As frmBackIssueInfo = App.OpenForm(Of frmBackIssueInfo)()
        App.Type(App.Find(Of Control)(frm, "txtIssueBack"), qty)
        App.Click(frm, "tsbSaveAndReturn")
        ' Save-and-return normally closes the form itself, so Close runs only if it is still open.
        If Not frm.IsDisposed Then frm.Close()
    End Sub

    ''' <summary>Puts the issue's lines on a new pick list, by the request of the pick-list generation job (PL0100).</summary>
    Private Shared Sub MakePickList(ByVal issueNo As String)
        ' District, warehouse and year match what AddIssue writes, so the job can find the new
        ' issue.
        Dim spec As New frmPL0100.PL0100RequestParms("001", "01", "27", "CREDIT TESTS")
        ' Begin and end are both the one issue number, so only this test's issue goes on the list.
        spec.BegIssueNo = issueNo : spec.EndIssueNo = issueNo
        Assert.True(ReportLauncher.GeneratePickList(App.SocketProxy, spec).IsOK)
    End Sub

    ''' <summary>Finds the pick-list lines of an issue on the pick-list search control.</summary>
    Private Shared Function SearchPickList(ByVal issueNo As String) As TELTANORGridNET
        App.OpenTask("PLUPDT")
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        App.Click(App.Main, "tsbClear")
        App.Type(App.Find(Of Control)(ctrl, "txtIssueNo"), issueNo)
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>Searches the issue approval worklist of the user's warehouse and year.</summary>
    Private Shared Function SearchApprovals() As TELTANORGridNET
        ' No criteria are typed, so the whole worklist comes back, and callers find their issue
        ' with RowOf.
        App.OpenTask("IAUPDT")
        App.Click(App.Main, "tsbClear")
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(App.Main.CurrVisibleSearchControl, "grdSearchResults")
    End Function

    ''' <summary>
    ''' Rows are scanned for the first one whose column 3 equals the issue number. The result is -1
    ''' when none does, which the worklist delete test relies on.
    ''' </summary>
    Private Shared Function RowOf(ByVal grid As TELTANORGridNET, ByVal issueNo As String) As Integer
        For i As Integer = 0 To grid.Rows.Count - 1
            If CStr(grid.Rows(i).Cells(3).Value) = issueNo Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Saves the ticked approvals with the main toolbar, giving the password asked for.</summary>
    Private Shared Sub SaveApprovals(ByVal password As String)
        SavePasswords(password, Sub() App.Click(App.Main, "tsbSave"))
    End Sub

    ''' <summary>Runs save, answering the approval password dialog with password (once; then it is cancelled).</summary>
    Private Shared Sub SavePasswords(ByVal password As String, ByVal save As Action)
        ' The flag lets only the first password dialog be answered. Any later one gets False from
        ' the handler.
        Dim answered As Boolean = False
        App.DialogHandler = Function(f As Form)
                                If answered OrElse Not TypeOf f Is frmIA1200Login Then Return False
                                answered = True
                                App.Find(Of Control)(f, "txtPass_1").Text = password
                                App.Find(Of Button)(f, "btnOK").PerformClick()
                                Return True
                            End Function
        ' The handler is removed in Finally, so it cannot answer dialogs after this save, even if
        ' the save throws.
        Try
            save()
        Finally
            App.DialogHandler = Nothing
        End Try
    End Sub

    ''' <summary>The message on the status bar of a window (the main window when none is given).</summary>
    Private Shared Function Status(Optional ByVal frm As Form = Nothing) As String
        ' With no form given, the main window is used. Only the first StatusStrip among its direct
        ' controls, and only its first item, is read.
        Dim bar As StatusStrip = If(frm, App.Main).Controls.OfType(Of StatusStrip)().FirstOrDefault()
        ' A missing bar or a bar without items gives an empty string, not an error.
        If bar Is Nothing OrElse bar.Items.Count = 0 Then Return ""
        Return bar.Items(0).Text
    End Function

#End Region

End Class
