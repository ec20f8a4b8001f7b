Imports TELTANORSystem.GUI.Controls

''' <summary>The stock jobs: stock item maintenance, stock lookup, stock tracking, adjustments and transfers.</summary>
Public Class StockTests

    <Fact>
    Public Sub Explore()
        Dim s As String = App.Run(Function()
                                      App.OpenTask("SKUPDT")
                                      App.Click(App.Main, "tsbSearch")
                                      Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
                                      Dim n As Integer = App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults").Rows.Count
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      App.Type(App.Find(Of Control)(f, "txtSCNo"), "01")
                                      App.Type(App.Find(Of Control)(f, "txtStockNo"), "000901")
                                      App.Type(App.Find(Of Control)(f, "txtDescription"), "TEST STAPLER")
                                      App.Type(App.Find(Of Control)(f, "txtPrimaryWHLoc_1"), "A-01-01")
                                      App.Type(App.Find(Of Control)(f, "txtUnitOrderDesc"), "EA")
                                      App.Type(App.Find(Of Control)(f, "txtRatioUOO"), "1")
                                      App.Type(App.Find(Of Control)(f, "txtToUOI"), "1")
                                      App.Type(App.Find(Of Control)(f, "txtBegInventory"), "10")
                                      App.Type(App.Find(Of Control)(f, "txtBegAUP"), "2.5")
                                      App.Click(f, "tsbSave")
                                      Return n & " / " & f.GetStatus() & " / " & App.AllMessages()
                                  End Function)
        Assert.Equal("", s)
    End Sub

End Class
