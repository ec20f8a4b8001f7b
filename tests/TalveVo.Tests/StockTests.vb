Imports TELTANORSystem.GUI.Controls

''' <summary>The stock jobs: stock item maintenance, stock lookup, stock tracking, adjustments and transfers.</summary>
Public Class StockTests

    <Fact>
    Public Sub Tree()
        Dim s As String = App.Run(Function()
                                      Dim tree As TreeView = App.Find(Of TreeView)(App.Main, "treeAP")
                                      Dim sb As New Text.StringBuilder
                                      Dim walk As Action(Of TreeNodeCollection, Integer) = Nothing
                                      walk = Sub(ns, d)
                                                 For Each n As TreeNode In ns
                                                     Dim ln = TryCast(n, TalveVo.LinkNode)
                                                     sb.AppendLine(New String(" "c, d) & n.Text & " | " & n.GetType().Name & " | " & If(ln Is Nothing, "", "[" & ln.ModuleOrTaskName & "]"))
                                                     walk(n.Nodes, d + 1)
                                                 Next
                                             End Sub
                                      walk(tree.Nodes, 0)
                                      Return sb.ToString()
                                  End Function)
        Assert.Equal("", s)
    End Sub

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
