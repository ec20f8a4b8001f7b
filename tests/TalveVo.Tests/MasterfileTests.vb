Imports TELTANORSystem.GUI.Controls

''' <summary>The masterfile searches and maintenance screens, driven from the main window.</summary>
Public Class MasterfileTests

    <Fact>
    Public Sub WarehouseSearchListsTheDistrictsWarehouses()
        Dim rows As Integer = App.Run(Function()
                                          App.OpenTask("WHUPDT")
                                          App.Click(App.Main, "tsbSearch")
                                          Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
                                          Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults").Rows.Count
                                      End Function)
        Assert.Equal(2, rows)
    End Sub

End Class
