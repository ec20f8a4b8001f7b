Imports System.IO
Imports System.Text.RegularExpressions
Imports TELTANORSystem.GUI.Controls

''' <summary>
''' The issue jobs (ISUPDT): find, add, extend, delete and copy an issue, cancel part of an item, and
''' the stock on hand they change. Each test works on issues it adds itself (WH 01, FY 27).
''' </summary>
<Collection("Program")>
Public Class IssueTests

#Region "Steps"
    ''' <summary>Looks an issue up in the search control (UI thread).</summary>
    Private Shared Function Search(ByVal issueNo As String) As TalveVo.ucIssuesSearch
        App.OpenTask("ISUPDT")
        Dim ctrl As TalveVo.ucIssuesSearch = CType(App.Main.CurrVisibleSearchControl, TalveVo.ucIssuesSearch)
        App.Type(App.Find(Of Control)(ctrl, "txtFY"), "27")
        App.Type(App.Find(Of Control)(ctrl, "txtWH"), "01")
        App.Type(App.Find(Of Control)(ctrl, "txtIssueNo"), issueNo)
        App.Click(App.Main, "tsbSearch")
        Return ctrl
    End Function

    Private Shared Function Grid(ByVal root As Object) As TELTANORGridNET
        Return App.Find(Of TELTANORGridNET)(root, "grdSearchResults")
    End Function

    Private Shared Function Cell(ByVal ctrl As Object, ByVal row As Integer, ByVal column As String) As String
        Return Trim(CStr(Grid(ctrl).Rows(row).Cells(column).Value))
    End Function

    ''' <summary>Types an item line into the issue screen and adds it to the grid.</summary>
    Private Shared Sub AddLine(ByVal f As TalveVo.frmIssuesInfo, ByVal stockNo As String, ByVal qty As String, Optional ByVal acct As String = "100-110-4100-00")
        App.Type(App.Find(Of Control)(f, "txtStockNo"), stockNo)
        App.Type(App.Find(Of Control)(f, "txtQtyIssued"), qty)
        App.Type(App.Find(Of Control)(f, "acctIAC"), acct)
        App.Click(f, "tsbAddItem")
    End Sub

    ''' <summary>Saves the issue screen; returns the issue number of the "added" message.</summary>
    Private Shared Function Save(ByVal f As TalveVo.frmIssuesInfo) As String
        App.ClearMessages()
        App.Click(f, "tsbSaveAndReturn")
        CloseUnsaved(f)
        Return Regex.Match(App.AllMessages(), "Issue No (\d+) was added successfully").Groups(1).Value
    End Function

    ''' <summary>Adds an issue of one line through the toolbar's Add (UI thread); returns its number.</summary>
    Private Shared Function AddIssue(ByVal stockNo As String, ByVal qty As String) As String
        App.OpenTask("ISUPDT")
        App.Click(App.Main, "tsbAdd")
        Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
        App.Type(App.Find(Of Control)(f, "txtHeaderDesc"), "ISSUE TEST")
        AddLine(f, stockNo, qty)
        Return Save(f)
    End Function

    ''' <summary>The stock on hand the issue screen shows for a stock item (UI thread).</summary>
    Private Shared Function OnHand(ByVal stockNo As String) As Double
        App.OpenTask("ISUPDT")
        App.Click(App.Main, "tsbAdd")
        Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
        App.Type(App.Find(Of Control)(f, "txtStockNo"), stockNo)
        Dim soh As Double = CDbl(App.Find(Of Control)(f, "lblBeforeSoH").Text)
        CloseUnsaved(f)
        Return soh
    End Function

    ''' <summary>Closes the issue screen without its question about unsaved changes.</summary>
    Private Shared Sub CloseUnsaved(ByVal f As TalveVo.frmIssuesInfo)
        If f.IsDisposed Then Exit Sub
        f.SkipAskingForSavedChanges = True
        f.Close()
        Assert.True(f.IsDisposed)
    End Sub

    Private Shared ReadOnly _dialogs As New List(Of Form)

    ''' <summary>Answers the modal dialogs of type T with steps, once each, until EndDialogs.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal steps As Action(Of Form))
        App.DialogHandler = Function(d)
                                If Not TypeOf d Is T Then Return False
                                If _dialogs.Contains(d) Then Return True
                                _dialogs.Add(d)
                                steps(d)
                                Return True
                            End Function
    End Sub

    ''' <summary>Stops answering dialogs and disposes those answered (a form shown modally stays undisposed).</summary>
    Private Shared Sub EndDialogs()
        App.DialogHandler = Nothing
        App.Run(Sub()
                    For Each d As Form In _dialogs
                        d.Dispose()
                    Next
                    _dialogs.Clear()
                End Sub)
    End Sub

    Private Shared Function MainStatus() As String
        Return App.Find(Of TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager)(App.Main, "SSManager").getStatusMessage
    End Function
#End Region

    <Fact>
    Public Sub AddedIssueIsFoundAndTakesItsQuantityOffHand()
        ' On-hand for stock 104 is read before and after, so the check holds whatever quantity
        ' earlier tests left.
        Dim before As Double = App.Run(Function() OnHand("104"))
        Dim no As String = App.Run(Function() AddIssue("104", "5"))
        ' An empty number means no "added" message appeared, so the save did not go through.
        Assert.NotEqual("", no)
        Dim shown As String() = App.Run(Function()
                                            Dim ctrl As TalveVo.ucIssuesSearch = Search(no)
                                            Return New String() {App.Find(Of Control)(ctrl, "lblOrderDescription").Text, CStr(Grid(ctrl).Rows.Count), Cell(ctrl, 0, "colSkNo"), Cell(ctrl, 0, "colQtyIssued")}
                                        End Function)
        ' The expected values are the header description AddIssue typed, a single line, the stock
        ' number padded to six digits and the quantity shown with two decimals.
        Assert.Equal({"ISSUE TEST", "1", "000104", "5.00"}, shown)
        ' Issuing 5 lowers on-hand by exactly 5; for example, 40 before gives 35 after.
        Assert.Equal(before - 5, App.Run(Function() OnHand("104")))
    End Sub

    <Fact>
    Public Sub ExtendAddsALineAndKeepsTheLinesOnFile()
        ' The issue starts with one line of stock 101, quantity 2.
        Dim no As String = App.Run(Function() AddIssue("101", "2"))
        Dim lines As String = App.Run(Function()
                                          Search(no)
                                          ' Extend acts on the issue just found and opens the
                                          ' issue form holding its lines.
                                          App.Click(App.Main, "tsbExtend")
                                          Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                          AddLine(f, "103", "1")
                                          ' An extend save reports "changed", not "added", so the
                                          ' number Save returns is empty here and is ignored.
                                          Save(f)
                                          ' A fresh search reloads the lines from file rather than
                                          ' reading the form's grid.
                                          Dim ctrl As TalveVo.ucIssuesSearch = Search(no)
                                          Return Cell(ctrl, 0, "colSkNo") & " " & Cell(ctrl, 1, "colSkNo") & " " & Grid(ctrl).Rows.Count
                                      End Function)
        Assert.Contains("Issue No " & no & " was changed successfully", App.AllMessages())
        ' The original line stays first and the new line comes second, with no third row.
        Assert.Equal("000101 000103 2", lines)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheIssueAndPutsItsQuantityBack()
        Dim before As Double = App.Run(Function() OnHand("102"))
        Dim no As String = App.Run(Function() AddIssue("102", "6"))
        Dim shown As String = App.Run(Function()
                                          Dim ctrl As TalveVo.ucIssuesSearch = Search(no)
                                          ' Messages are cleared so that only the delete's message
                                          ' is checked below.
                                          App.ClearMessages()
                                          App.Click(App.Main, "tsbDelete")
                                          ' Searching again for the deleted number shows the
                                          ' not-on-file text in place of the header description.
                                          Return App.Find(Of Control)(Search(no), "lblOrderDescription").Text
                                      End Function)
        Assert.Contains("Issue record deleted successfully", App.AllMessages())
        Assert.Equal("<ISSUE NOT ON FILE>", shown)
        ' Deleting the issue returns its 6 units, so on-hand ends where it began.
        Assert.Equal(before, App.Run(Function() OnHand("102")))
    End Sub

    <Fact>
    Public Sub CopyStartsANewIssueWithTheLinesOfAnother()
        Dim source As String = App.Run(Function() AddIssue("101", "3"))
        ' The handler is set before Copy is clicked because the copy dialog opens modally during
        ' that click.
        OnDialog(Of TalveVo.frmCopyIssue)(Sub(d)
                                              App.Type(App.Find(Of Control)(d, "txtCopyIssueNum"), source)
                                              ' Mode S is chosen before Process, so the fetched
                                              ' line appears in grdMain, where its quantity can be
                                              ' edited.
                                              App.Find(Of ComboBox)(d, "cboItems").SelectedValue = "S"
                                              App.Click(d, "tsbProcess")
                                              ' Column 5 of the first row gets 2 in place of the
                                              ' source's 3, so the copy should carry quantity 2.
                                              App.Find(Of TELTANORGridNET)(d, "grdMain").Item(5, 0).Value = "2"
                                              App.Click(d, "tsbSave")
                                          End Sub)
        Try
            Dim copy As String() = App.Run(Function()
                                               App.OpenTask("ISUPDT")
                                               App.Click(App.Main, "tsbCopy")
                                               ' After the dialog saves, the issue form opens
                                               ' holding the copied line.
                                               Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                               ' The copied line costs the changed quantity at the unit price.
                                               Dim cost As String() = {Cell(f, 0, "colTotalCost"), Format(Math.Round(2 * CDbl(Cell(f, 0, "colIssueUnitPrice")), 2), "#,##0.00")}
                                               Dim no As String = Save(f)
                                               Dim ctrl As TalveVo.ucIssuesSearch = Search(no)
                                               ' The first element is "True" only if the save gave
                                               ' a number and that number differs from the source,
                                               ' which shows a new issue was made.
                                               Return New String() {CStr(no <> source AndAlso no <> ""), Cell(ctrl, 0, "colSkNo"), Cell(ctrl, 0, "colQtyIssued"), cost(0), cost(1)}
                                           End Function)
            ' Take(4) drops the computed cost, and copy(4) is the expected value for copy(3), so
            ' the grid's total cost must equal twice the unit price.
            Assert.Equal({"True", "000101", "2.00", copy(4)}, copy.Take(4))
        Finally
            ' EndDialogs runs even on failure, so this handler does not answer dialogs in later
            ' tests.
            EndDialogs()
        End Try
    End Sub

    ''' <summary>A copy in All mode takes the quantities of the issue fetched, not those of the grid of an issue fetched before in Select mode.</summary>
    <Fact>
    Public Sub CopyInAllModeKeepsTheQuantitiesOfTheIssueFetched()
        Dim first As String = App.Run(Function() AddIssue("101", "3"))
        ' The two issues hold 3 and 4 units, so the copied quantity shows which grid the copy
        ' used.
        Dim source As String = App.Run(Function() AddIssue("101", "4"))
        OnDialog(Of TalveVo.frmCopyIssue)(Sub(d)
                                              App.Type(App.Find(Of Control)(d, "txtCopyIssueNum"), first)
                                              App.Find(Of ComboBox)(d, "cboItems").SelectedValue = "S"
                                              ' The first fetch, in mode S, fills the dialog's
                                              ' grid with the first issue's line.
                                              App.Click(d, "tsbProcess")
                                              App.Find(Of ComboBox)(d, "cboItems").SelectedValue = "A"
                                              App.Type(App.Find(Of Control)(d, "txtCopyIssueNum"), source)
                                              ' The second fetch, in mode A, is of the source
                                              ' issue; the saved copy must take its 4 units, not
                                              ' the 3 still in the grid.
                                              App.Click(d, "tsbProcess")
                                              App.Click(d, "tsbSave")
                                          End Sub)
        Try
            Dim qty As String = App.Run(Function()
                                            App.OpenTask("ISUPDT")
                                            App.Click(App.Main, "tsbCopy")
                                            ' The copy is saved, and its first line's quantity is
                                            ' read from a fresh search on the new number.
                                            Return Cell(Search(Save(App.OpenForm(Of TalveVo.frmIssuesInfo)())), 0, "colQtyIssued")
                                        End Function)
            Assert.Equal("4.00", qty)
        Finally
            EndDialogs()
        End Try
    End Sub

    <Fact>
    Public Sub CancelPartOfAnItemPutsItBackOnHand()
        Dim before As Double = App.Run(Function() OnHand("103"))
        Dim no As String = App.Run(Function() AddIssue("103", "4"))
        ' The cancel dialog takes back 1 of the 4 units issued.
        OnDialog(Of TalveVo.dlgCancelIssueItem)(Sub(d)
                                                    App.Type(App.Find(Of Control)(d, "txtQtyCancelled"), "1")
                                                    App.Find(Of Button)(d, "OK_Button").PerformClick()
                                                End Sub)
        Try
            Dim shown As String = App.Run(Function()
                                              Dim ctrl As TalveVo.ucIssuesSearch = Search(no)
                                              ' The first line is made current because the cancel
                                              ' menu item acts on the current row.
                                              Grid(ctrl).GoToRow(0)
                                              App.Click(ctrl, "tsmCancelItem")
                                              Return MainStatus() & "|" & Cell(ctrl, 0, "colCancelled") & "|" & Cell(ctrl, 0, "colNetQtyIssued")
                                          End Function)
            ' The line shows 1.00 cancelled and a net of 4 - 1 = 3.00.
            Assert.Equal("The cancel request has been processed successfully|1.00|3.00", shown)
        Finally
            EndDialogs()
        End Try
        ' Only the net 3 units stay off hand: the 4 issued less the 1 put back.
        Assert.Equal(before - 3, App.Run(Function() OnHand("103")))
    End Sub

    ''' <summary>Account 100-120-4100-00 has at most 150.00 of its budget left (GLACCOUNT.txt); an issue of 100 units of stock 101 goes well past it.</summary>
    <Fact>
    Public Sub IssuePastItsAccountBudgetIsRefusedOnSave()
        ' On-hand is read first so the test can show that a refused save leaves it unchanged.
        Dim before As Double = App.Run(Function() OnHand("101"))
        Dim shown As String = App.Run(Function()
                                          App.OpenTask("ISUPDT")
                                          App.Click(App.Main, "tsbAdd")
                                          Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                          App.Type(App.Find(Of Control)(f, "txtHeaderDesc"), "OVER BUDGET")
                                          AddLine(f, "101", "100", "100-120-4100-00")
                                          App.ClearMessages()
                                          ' A refused save keeps the form open, so the grid still
                                          ' has its one line and the status text holds the budget
                                          ' error.
                                          App.Click(f, "tsbSaveAndReturn")
                                          Dim r As String = Grid(f).Rows.Count & "|" & f.IsDisposed & "|" & f.GetStatus()
                                          ' CloseUnsaved closes the form that the refused save
                                          ' left open.
                                          CloseUnsaved(f)
                                          Return r
                                      End Function)
        Assert.Equal("1|False|Account-class/Budget check errors ocurred", shown)
        ' The amount overdrawn follows the item's unit price, which the receipt tests move.
        Assert.Matches("100120410000 - Error: insufficient funds on BB summary record\. You are overdrawn by \$ [\d,]+\.\d\d\. - Line No\(s\): 1", App.AllMessages())
        Assert.DoesNotContain("was added successfully", App.AllMessages())
        ' Nothing was written, so on-hand is the same as before.
        Assert.Equal(before, App.Run(Function() OnHand("101")))
    End Sub

    ''' <summary>Two issues, each of two thirds of what account 100-120-4100-00 has left: the first spends its share, so the second is refused.</summary>
    <Fact>
    Public Sub AnIssueSpendsItsAccountsBudget()
        Dim shown As String = App.Run(Function()
                                          ' qty being Nothing marks the first pass, and r collects
                                          ' whether each save closed its form.
                                          Dim qty As String = Nothing, r As String = ""
                                          For i As Integer = 1 To 2
                                              App.OpenTask("ISUPDT")
                                              App.Click(App.Main, "tsbAdd")
                                              Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                              App.Type(App.Find(Of Control)(f, "txtHeaderDesc"), "BUDGET SPENT")
                                              If qty Is Nothing Then
                                                  App.Type(App.Find(Of Control)(f, "txtStockNo"), "101")
                                                  App.Type(App.Find(Of Control)(f, "txtQtyIssued"), "1")
                                                  App.Type(App.Find(Of Control)(f, "acctIAC"), "100-120-4100-00")
                                                  ' The balance label's text after its first colon is
                                                  ' parsed as the amount left on the account.
                                                  Dim left As Double = CDbl(App.Find(Of Control)(f, "lblBalanceIAC").Text.Split(":"c)(1))
                                                  ' Two thirds of the balance is divided by the unit
                                                  ' cost and floored to whole units. For example,
                                                  ' 150.00 left at 2.50 each gives 100 / 2.50 = 40
                                                  ' units, and two such issues cost 200.00, more than
                                                  ' is left.
                                                  qty = CStr(Math.Floor(left * 2 / 3 / CDbl(App.Find(Of Control)(f, "lblCUP").Text)))
                                              End If
                                              ' Both passes use the same quantity, which is
                                              ' computed once on the first pass.
                                              AddLine(f, "101", qty, "100-120-4100-00")
                                              App.ClearMessages()
                                              App.Click(f, "tsbSaveAndReturn")
                                              ' The result is True when Save and Return closed the
                                              ' form, that is, when the save went through.
                                              r &= f.IsDisposed & "|"
                                              CloseUnsaved(f)
                                          Next
                                          Return r & App.AllMessages()
                                      End Function)
        ' The first save closes its form; the second is refused and leaves its form open.
        Assert.StartsWith("True|False|", shown)
        Assert.Contains("100120410000 - Error: insufficient funds", shown)
    End Sub

    <Fact>
    Public Sub OverIssueAndOverCancelAreRefusedAndNumbersComeFromTheOdometer()
        ' An issue of more than is on hand is not taken into the issue.
        Dim refused As String = App.Run(Function()
                                            App.OpenTask("ISUPDT")
                                            App.Click(App.Main, "tsbAdd")
                                            Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                            ' The over-issue is refused when the line is added,
                                            ' before any save, so the grid stays empty.
                                            AddLine(f, "104", "99999")
                                            Dim status As String = f.GetStatus() & "|" & Grid(f).Rows.Count
                                            CloseUnsaved(f)
                                            Return status
                                        End Function)
        Assert.Equal("The quantity issued exceeds the stock on hand|0", refused)

        ' Consecutive issues take consecutive numbers off the IS odometer, which keeps the next one.
        Dim first As String = App.Run(Function() AddIssue("104", "1"))
        Dim second As String = App.Run(Function() AddIssue("104", "1"))
        Assert.Equal(CInt(first) + 1, CInt(second))
        ' The odometer file is read directly; the line starting 00127IS keeps the next issue
        ' number in the six characters after its first seven.
        Dim odometer As String = File.ReadAllLines(Path.Combine(App.DataFolder, "STRSYS.ODOMETER.dat")).First(Function(l) l.StartsWith("00127IS"))
        ' After issues n and n+1, the odometer stands at n+2.
        Assert.Equal(CInt(second) + 1, CInt(odometer.Substring(7, 6)))

        ' A cancel of more than the item's net quantity is refused by the dialog.
        OnDialog(Of TalveVo.dlgCancelIssueItem)(Sub(d)
                                                    ' Cancelling 2 when the second issue's net quantity
                                                    ' is 1 makes the dialog refuse.
                                                    App.Type(App.Find(Of Control)(d, "txtQtyCancelled"), "2")
                                                    App.Find(Of Button)(d, "OK_Button").PerformClick()
                                                    ' DialogResult is set to Cancel so the modal dialog
                                                    ' closes after the refused OK without a cancel being
                                                    ' processed.
                                                    d.DialogResult = DialogResult.Cancel
                                                End Sub)
        Try
            App.ClearMessages()
            Dim cancelled As String = App.Run(Function()
                                                  Dim ctrl As TalveVo.ucIssuesSearch = Search(second)
                                                  Grid(ctrl).GoToRow(0)
                                                  App.Click(ctrl, "tsmCancelItem")
                                                  ' A fresh search shows the line's cancelled quantity
                                                  ' still at zero.
                                                  Return Cell(Search(second), 0, "colCancelled")
                                              End Function)
            Assert.Contains("Cancel amount exceeds qy available to cancel (1.00) by 1.00", App.AllMessages())
            Assert.Equal("0.00", cancelled)
        Finally
            EndDialogs()
        End Try
    End Sub

End Class
