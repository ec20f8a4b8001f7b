Imports TELTANORSystem.GUI.Controls

''' <summary>The issue jobs (ISUPDT): find, add, extend, delete, copy an issue and cancel an item.</summary>
Public Class IssueTests

    <Fact>
    Public Sub Explore()
        Dim s As String = App.Run(Function()
                                      Dim sb As New System.Text.StringBuilder
                                      Dim walk As Action(Of TreeNodeCollection) = Nothing
                                      walk = Sub(ns)
                                                 For Each n As TreeNode In ns
                                                     sb.Append(n.GetType().Name & ":" & n.Text & ":" & If(TypeOf n Is TalveVo.LinkNode, CType(n, TalveVo.LinkNode).ModuleOrTaskName, "") & ";")
                                                     walk(n.Nodes)
                                                 Next
                                             End Sub
                                      walk(App.Find(Of TreeView)(App.Main, "treeAP").Nodes)
                                      System.IO.File.WriteAllText("/tmp/tc/tree.txt", sb.ToString())
                                      App.OpenTask("ISUPDT")
                                      Dim ctrl As TalveVo.ucIssuesSearch = CType(App.Main.CurrVisibleSearchControl, TalveVo.ucIssuesSearch)
                                      App.Type(App.Find(Of Control)(ctrl, "txtIssueNo"), "000001")
                                      App.Click(App.Main, "tsbSearch")
                                      Dim g As TELTANORGridNET = App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
                                      Process.Start("import", "-window root /tmp/tc/search.png").WaitForExit()
                                      Return g.Rows.Count & " " & App.Find(Of Control)(ctrl, "lblOrderDescription").Text & " | " & App.AllMessages()
                                  End Function)
        Assert.Equal("", s)
    End Sub

End Class
