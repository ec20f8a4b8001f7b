Imports TELTANORSystem.GUI.Controls
Public Class IssueExplore
    <Fact>
    Public Sub Explore()
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 1 To 100
            If App.Run(Function()
                           Try
                               App.OpenTask("ISUPDT")
                               Return True
                           Catch ex As ArgumentException
                               Return False
                           End Try
                       End Function) Then Exit For
            Threading.Thread.Sleep(300)
        Next
        App.Run(Sub()
                    App.Click(App.Main, "tsbAdd")
                    Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                    App.Type(App.Find(Of Control)(f, "txtStockNo"), "101")
                    App.Type(App.Find(Of Control)(f, "txtQtyIssued"), "50")
                    App.Type(App.Find(Of Control)(f, "acctIAC"), "100-120-4100-00")
                    sb.AppendLine("after acct: " & f.GetStatus() & " | " & App.Find(Of Control)(f, "lblBalanceIAC").Text & " | " & App.AllMessages())
                    App.Click(f, "tsbAddItem")
                    sb.AppendLine("add item: " & f.GetStatus() & " rows=" & App.Find(Of TELTANORGridNET)(f, "grdSearchResults").Rows.Count & " | " & App.AllMessages())
                    App.ClearMessages()
                    App.Answer = DialogResult.No
                    App.Click(f, "tsbSaveAndReturn")
                    App.Answer = DialogResult.Yes
                    sb.AppendLine("save: " & f.GetStatus() & " | " & App.AllMessages())
                    f.SkipAskingForSavedChanges = True
                    f.Close()
                    sb.AppendLine("after close: disposed=" & f.IsDisposed & " visible=" & f.Visible & " msgs=" & App.AllMessages())
                    Dim ctrl As TalveVo.ucIssuesSearch = CType(App.Main.CurrVisibleSearchControl, TalveVo.ucIssuesSearch)
                    App.Type(App.Find(Of Control)(ctrl, "txtIssueNo"), "000002")
                    App.Click(App.Main, "tsbSearch")
                    App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults").GoToRow(1)
                    App.ClearMessages()
                    App.Click(App.Main, "tsbInspect")
                    Dim g As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                    sb.AppendLine("inspect: " & (g IsNot Nothing) & " | " & App.AllMessages())
                    If g IsNot Nothing Then
                        For Each n As String In {"txtWH", "txtFY", "txtIssueNo", "qdtIssueDt", "txtHeaderDesc", "cmbSite", "acctHAC", "txtStockNo", "txtQtyIssued", "acctIAC"}
                            Dim c As Control = App.Find(Of Control)(g, n)
                            sb.Append(n & "=" & c.Text & "(" & c.Enabled & ");")
                        Next
                        sb.AppendLine(" rows=" & App.Find(Of TELTANORGridNET)(g, "grdSearchResults").Rows.Count & " " & g.Mode.ToString() & " " & g.GetStatus())
                        g.Close()
                    End If
                End Sub)
        System.IO.File.WriteAllText("/tmp/tc/out.txt", sb.ToString())
    End Sub
End Class
