Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.GUI.Controls

''' <summary>The masterfile searches and maintenance screens, driven from the main window.</summary>
Public Class MasterfileTests

    ''' <summary>Opens the task's search control and searches with the given fields typed in; returns the grid.</summary>
    Private Shared Function Search(ByVal task As String, ParamArray fields() As String) As TELTANORGridNET
        App.OpenTask(task)
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        For i As Integer = 0 To fields.Length - 2 Step 2
            TypeIn(App.Find(Of Control)(ctrl, fields(i)), fields(i + 1))
        Next
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>The cell texts of a grid column.</summary>
    Private Shared Function Column(ByVal grid As TELTANORGridNET, ByVal col As Integer) As List(Of String)
        Dim list As New List(Of String)
        For Each r As DataGridViewRow In grid.Rows
            list.Add(Trim(CStr(r.Cells(col).Value)))
        Next
        Return list
    End Function

    ''' <summary>Types the given fields (name, value pairs) on a form or control.</summary>
    Private Shared Sub Fill(ByVal root As Control, ParamArray fields() As String)
        For i As Integer = 0 To fields.Length - 2 Step 2
            TypeIn(App.Find(Of Control)(root, fields(i)), fields(i + 1))
        Next
    End Sub

    ''' <summary>Types a value into a box and leaves it, running its Validating/Validated handlers (Mono names them OnValidating/OnValidated).</summary>
    Private Shared Sub TypeIn(ByVal box As Control, ByVal value As String)
        box.Focus()
        box.Text = value
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim e As New System.ComponentModel.CancelEventArgs
        GetType(Control).GetMethod("OnValidating", flags).Invoke(box, New Object() {e})
        If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", flags).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function DataLines(ByVal table As String) As String()
        Return File.ReadAllLines(Path.Combine(App.DataFolder, "STRSYS." & table & ".dat")).Where(Function(l) Not l.StartsWith("#")).ToArray()
    End Function

    <Fact>
    Public Sub WarehouseAddChangeDelete()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      Search("WHUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmWarehouseInfo = App.OpenForm(Of TalveVo.frmWarehouseInfo)()
                                      Fill(f, "txtNo", "9", "txtName", "TEST WAREHOUSE", "txtAbbrev", "TESTWH")
                                      App.Click(f, "tsbSaveAndReturn")
                                      Dim r As String = f.IsDisposed & " "
                                      Dim g As TELTANORGridNET = Search("WHUPDT", "txtFrom", "09", "txtTo", "09")
                                      r &= g.Rows.Count & " " & String.Join(",", Column(g, 2)) & " | "
                                      App.Click(App.Main, "tsbChange")
                                      f = App.OpenForm(Of TalveVo.frmWarehouseInfo)()
                                      r &= f.Mode.ToString() & " " & App.Find(Of Control)(f, "txtName").Text & " "
                                      Fill(f, "txtName", "RENAMED WAREHOUSE")
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= f.IsDisposed & " " & String.Join(",", Column(g, 2)) & " | "
                                      App.Click(App.Main, "tsbChange")
                                      f = App.OpenForm(Of TalveVo.frmWarehouseInfo)()
                                      App.Click(f, "tsbDelete")
                                      r &= f.IsDisposed & " " & g.Rows.Count & " | " & App.AllMessages() & " | " & String.Join("/", DataLines("WAREHOUSE"))
                                      Return r
                                  End Function)
        File.WriteAllText("/tmp/ta_dbg.txt", s)
        Assert.Equal("", s)
    End Sub

End Class
