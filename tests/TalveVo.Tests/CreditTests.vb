Imports TELTANORSystem.GUI.Controls

''' <summary>Credits, back issues, issue approvals and pick lists.</summary>
Public Class CreditTests

    <Fact>
    Public Sub Explore()
        Dim s As String = App.Run(Function()
                                      App.OpenTask("CRUPDT")
                                      Dim ctrl As TalveVo.ucCreditsSearch = CType(App.Main.CurrVisibleSearchControl, TalveVo.ucCreditsSearch)
                                      Type(App.Find(Of Control)(ctrl, "txtIssueNo"), "000002")
                                      App.Click(App.Main, "tsbSearch")
                                      Dim g As TELTANORGridNET = App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
                                      Application.DoEvents()
                                      Process.Start("import", "-window root /tmp/te/search.png").WaitForExit()
                                      Dim r As String = g.Rows.Count & " | " & App.AllMessages()
                                      App.Click(App.Main, "tsbAdd")
                                      Application.DoEvents()
                                      Process.Start("import", "-window root /tmp/te/add.png").WaitForExit()
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        Assert.Equal("", s)
    End Sub

    ''' <summary>Types a value into a box and leaves it, so that its validation runs (App.Type, by the events Mono raises).</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal value As String)
        box.Focus()
        box.Text = value
        Dim e As New System.ComponentModel.CancelEventArgs()
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(Control).GetMethod("OnValidating", flags).Invoke(box, New Object() {e})
        If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", flags).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

End Class
