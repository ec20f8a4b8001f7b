''' <summary>
''' The chains of field checks the info screens run as the user leaves a field. A
''' receipt's quantities recomputing its amounts is covered by
''' OrderTests.ReceiptTakesItsShareOfTheOrdersTaxAndHandling.
''' </summary>
<Collection("Program")>
Public Class FieldCheckTests

    ''' <summary>
    ''' Stock number 999 is not on file. The check pads it, marks the description and sets the
    ''' status, and adding the line is refused.
    ''' </summary>
    <Fact>
    Public Sub IssueScreenRefusesAStockNumberNotOnFile()
        Dim shown As String = App.Run(Function()
                                          App.OpenTask("ISUPDT")
                                          App.Click(App.Main, "tsbAdd")
                                          Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                          App.Type(App.Find(Of Control)(f, "txtStockNo"), "999")
                                          ' The expected result shows the number padded to 000999,
                                          ' the placeholder description and the status message
                                          ' from the stock-number check.
                                          Dim s As String = String.Join("|", App.Find(Of Control)(f, "txtStockNo").Text, App.Find(Of Control)(f, "lblStockDesc").Text, f.GetStatus())
                                          App.Type(App.Find(Of Control)(f, "txtQtyIssued"), "1")
                                          App.Click(f, "tsbAddItem")
                                          ' Zero rows show that Add Item put no line on the issue
                                          ' for the invalid stock item.
                                          s &= "|" & App.Find(Of DataGridView)(f, "grdSearchResults").Rows.Count
                                          ' The skip flag lets Close discard the half-filled issue
                                          ' without asking.
                                          f.SkipAskingForSavedChanges = True
                                          f.Close()
                                          Return s
                                      End Function)
        Assert.Equal("000999|<STOCK ITEM NOT DEFINED>|Invalid stock item|0", shown)
    End Sub

    ''' <summary>
    ''' A beginning inventory of 4 at an AUP of 1 gives a value of 4.00. Typing a value of 10 then
    ''' makes the AUP 10 / 4 = 2.5000.
    ''' </summary>
    <Fact>
    Public Sub StockItemBeginningValueRecomputesItsAUP()
        Dim shown As String = App.Run(Function()
                                          App.OpenTask("SKUPDT")
                                          App.Click(App.Main, "tsbAdd")
                                          Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                          App.Type(App.Find(Of Control)(f, "txtBegInventory"), "4")
                                          App.Type(App.Find(Of Control)(f, "txtBegAUP"), "1")
                                          ' The value is read right after the AUP field is left,
                                          ' so it shows the first recomputation, 4 × 1.
                                          Dim s As String = App.Find(Of Control)(f, "txtBegValue").Text
                                          App.Type(App.Find(Of Control)(f, "txtBegValue"), "10")
                                          s &= "|" & App.Find(Of Control)(f, "txtBegAUP").Text
                                          ' The new stock item is never saved, so the
                                          ' unsaved-changes prompt is skipped when the form
                                          ' closes.
                                          f.SkipAskingForSavedChanges = True
                                          f.Close()
                                          Return s
                                      End Function)
        Assert.Equal("4.00|2.5000", shown)
    End Sub

End Class
