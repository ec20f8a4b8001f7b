Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.GUI.Controls

''' <summary>The masterfile searches and maintenance screens, driven from the main window.</summary>
Public Class MasterfileTests

    ''' <summary>Opens the task's search control and searches with the given fields typed in; returns the grid.</summary>
    Private Shared Function Search(ByVal task As String, ParamArray fields() As String) As TELTANORGridNET
        OpenTask(task)
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        For i As Integer = 0 To fields.Length - 2 Step 2
            TypeIn(App.Find(Of Control)(ctrl, fields(i)), fields(i + 1))
        Next
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>Selects a task's tree node, letting the tree finish loading first when the program has just started.</summary>
    Private Shared Sub OpenTask(ByVal task As String, Optional ByVal doubleClick As Boolean = False)
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                App.OpenTask(task, doubleClick)
                Exit Sub
            Catch ex As ArgumentException When Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>The cell texts of a grid column.</summary>
    Private Shared Function Column(ByVal grid As TELTANORGridNET, ByVal col As Integer) As List(Of String)
        Dim list As New List(Of String)
        If grid.Rows.Count = 0 Then list.Add("nothing")
        For Each r As DataGridViewRow In grid.Rows
            list.Add(Trim(CStr(r.Cells(col).Value)))
        Next
        Return list
    End Function

    ''' <summary>Types the given fields (name, value pairs) on a form or control.</summary>
    Private Shared Sub Fill(ByVal root As Control, ParamArray fields() As String)
        For i As Integer = 0 To fields.Length - 2 Step 2
            Dim c As Control = App.Find(Of Control)(root, fields(i))
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = (fields(i + 1) = "Y")
            ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                CType(c, ComboBox).SelectedIndex = CType(c, ComboBox).FindStringExact(fields(i + 1))
            Else
                TypeIn(c, fields(i + 1))
            End If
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

    ''' <summary>
    ''' A maintenance job as a user does it: Add on the main toolbar, the fields typed, Save and return;
    ''' a search; Change, the change fields typed, Save and return; Change again and Delete on the
    ''' screen's toolbar; a search after each step. Returns what the user saw at each step.
    ''' </summary>
    Private Shared Function AddChangeDelete(Of T As TalveVo.frmMasterfileMaintenanceFormBase)(ByVal task As String, ByVal searchFields() As String, ByVal col As Integer, ByVal addFields() As String, ByVal changeFields() As String) As String
        Return App.Run(Function()
                           App.ClearMessages()
                           OpenTask(task)
                           App.Click(App.Main, "tsbAdd")
                           Dim f As T = App.OpenForm(Of T)()
                           Fill(f, addFields)
                           App.Click(f, "tsbSaveAndReturn")
                           Dim r As String = "added " & If(f.IsDisposed, "", f.GetStatus())
                           Dim g As TELTANORGridNET = Search(task, searchFields)
                           r &= " found " & String.Join(",", Column(g, col))
                           App.Click(App.Main, "tsbChange")
                           f = App.OpenForm(Of T)()
                           If f Is Nothing Then Return r & " | no form " & App.AllMessages()
                           r &= " | " & f.Mode.ToString()
                           Fill(f, changeFields)
                           App.Click(f, "tsbSaveAndReturn")
                           r &= " changed " & f.IsDisposed & " " & String.Join(",", Column(g, col))
                           g = Search(task, searchFields)
                           r &= " found " & String.Join(",", Column(g, col))
                           App.Click(App.Main, "tsbChange")
                           f = App.OpenForm(Of T)()
                           App.Click(f, "tsbDelete")
                           r &= " | deleted " & f.IsDisposed & " " & g.Rows.Count
                           g = Search(task, searchFields)
                           r &= " found " & g.Rows.Count & " | " & App.AllMessages()
                           If Not f.IsDisposed Then f.Close()
                           Return r
                       End Function)
    End Function

    <Fact>
    Public Sub WarehouseAddChangeDelete()
        Dim s As String = AddChangeDelete(Of TalveVo.frmWarehouseInfo)("WHUPDT", {"txtFrom", "09", "txtTo", "09"}, 2, {"txtNo", "9", "txtName", "TEST WAREHOUSE", "txtAbbrev", "TESTWH"}, {"txtName", "RENAMED WAREHOUSE"})
        File.WriteAllText("/tmp/ta_dbg.txt", s)
        Assert.Equal("", s)
    End Sub

    <Fact>
    Public Sub LocatorAddChangeDelete()
        Dim s As String = AddChangeDelete(Of TalveVo.frmWarehouseLocatorInfo)("WLUPDT", {"txtFrom", "Z-99"}, 1, {"txtWH", "01", "txtNo", "Z-99", "txtName", "TEST BIN", "txtAbbrev", "TB"}, {"txtName", "RENAMED BIN"})
        File.WriteAllText("/tmp/ta_dbg2.txt", s)
        Assert.Equal("", s)
    End Sub

    <Fact>
    Public Sub SiteAddChangeDelete()
        Dim s As String = AddChangeDelete(Of TalveVo.frmSiteInfo)("SIUPDT", {"txtFrom", "0999", "txtTo", "0999"}, 2, {"txtNo", "999", "txtName", "TEST SCHOOL", "txtAbbrev", "TEST"}, {"txtName", "RENAMED SCHOOL"})
        File.WriteAllText("/tmp/ta_dbg3.txt", s)
        Assert.Equal("", s)
    End Sub

    <Fact>
    Public Sub StockClassAddChangeDelete()
        Dim s As String = AddChangeDelete(Of TalveVo.frmStockClassInfo)("SCUPDT", {"txtWarehouse", "01", "txtFrom", "99", "txtTo", "99"}, 1, {"txtWH", "01", "txtNo", "99", "txtName", "TEST CLASS", "txtAbbrev", "TC", "chkSurcharge", "Y", "txtSurchargePct", "5"}, {"txtName", "RENAMED CLASS"})
        File.WriteAllText("/tmp/ta_dbg4.txt", s & " | " & String.Join("/", DataLines("STOCK_CLASS")))
        Assert.Equal("", s)
    End Sub

    <Fact>
    Public Sub FYControlAddChangeDelete()
        Dim dlg As String = ""
        App.DialogHandler = Function(d As Form)
                                If TypeOf d Is TalveVo.dlgFYStatus Then
                                    dlg &= App.Find(Of Label)(d, "lblStatus_3").Text
                                    d.DialogResult = DialogResult.OK
                                    Return True
                                End If
                                Return False
                            End Function
        Dim s As String = AddChangeDelete(Of TalveVo.frmFYControlInfo)("FCUPDT", {"txtFY", "28", "txtFrom", "01", "txtTo", "01"}, 3, {"txtFY", "28"}, {"cmbStatus", "Closed"})
        App.DialogHandler = Nothing
        File.WriteAllText("/tmp/ta_dbg5.txt", s & " | " & dlg & String.Join("/", DataLines("FY_CONTROL")))
        Assert.Equal("", s)
    End Sub

    ''' <summary>Warehouse parameters of WH 02 FY 27: changed, refused as a second add, deleted and added again.</summary>
    <Fact>
    Public Sub WarehouseParmsChangeDeleteAdd()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      Dim find() As String = {"txtFY", "27", "txtFrom", "02", "txtTo", "02"}
                                      Dim g As TELTANORGridNET = Search("WPUPDT", find)
                                      Dim r As String = "found " & String.Join(",", Column(g, 1))
                                      App.Click(App.Main, "tsbChange")
                                      Dim f As TalveVo.frmStoresSystemInfo = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      Fill(f, "txtDefaultPurchaseTax", "7.25")
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " | changed " & If(f.IsDisposed, "", f.GetStatus() & f.ActiveControl.Name & "[" & f.ActiveControl.Text & "] fy " & App.Find(Of Control)(f, "txtFY").Text) & " " & WHParms("02").Substring(74, 8)
                                      App.Click(App.Main, "tsbAdd")
                                      f = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      Fill(f, "txtWH", "02", "txtFY", "27")
                                      App.Click(f, "tsbSaveAndStay")
                                      r &= " | second add: " & f.GetStatus()
                                      f.ClearDirtyFlag()
                                      f.Close()
                                      App.Click(App.Main, "tsbChange")
                                      f = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      App.Click(f, "tsbDelete")
                                      r &= " | deleted " & If(f.IsDisposed, "", f.GetStatus() & f.IsDirty) & " " & Search("WPUPDT", find).Rows.Count & " " & (WHParms("02") Is Nothing)
                                      App.Click(App.Main, "tsbAdd")
                                      f = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      Fill(f, "txtWH", "02", "txtFY", "27", "txtSurchargePct", "3", "txtDefaultPurchaseTax", "6.5", "txtDaysAllowed", "30",
                                           "txtAdjGLOffset", "1400", "txtRctGLOffset", "1400", "txtNsiGLOffset", "4920",
                                           "acctWHAS", "100-000-1400-00", "acctWHSC", "100-000-4900-00", "acctWHRF", "100-000-4910-00", "acctWHRV", "100-000-4920-00",
                                           "acctSCSC", "100-000-4900-00", "acctSCRF", "100-000-4910-00", "acctSISC", "100-000-4900-00", "acctSIRF", "100-000-4910-00")
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " | added " & f.IsDisposed & " " & Search("WPUPDT", find).Rows.Count & " " & WHParms("02").Substring(74, 8)
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        File.WriteAllText("/tmp/ta_dbg6.txt", s & " | " & String.Join("/", DataLines("STORES_SYSTEM")))
        Assert.Equal("", s)
    End Sub

    ''' <summary>The data-file line of a warehouse's FY 27 parameters, or Nothing.</summary>
    Private Shared Function WHParms(ByVal wh As String) As String
        Return DataLines("STORES_SYSTEM").FirstOrDefault(Function(l) l.StartsWith("001" & wh & "27"))
    End Function

    ''' <summary>Program options and odometers: the pick-list odometer changed (and put back), a new year's odometers added, a year on file refused.</summary>
    <Fact>
    Public Sub OdometersChangeAndAdd()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      OpenTask("STPROD", True)
                                      Dim f As TalveVo.frmStprodInfo = App.OpenForm(Of TalveVo.frmStprodInfo)()
                                      Dim r As String = App.Find(Of Control)(f, "txtFY").Text & " " & App.Find(Of Control)(f, "txtPLUPDT_OD").Text
                                      App.Click(f, "tsbChange")
                                      Dim was As String = App.Find(Of Control)(f, "txtPLUPDT_OD").Text
                                      Fill(f, "txtPLUPDT_OD", "000123")
                                      App.Click(f, "tsbSaveAndStay")
                                      r &= " | changed " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00127PL")))
                                      Fill(f, "txtPLUPDT_OD", was)
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " " & f.IsDisposed & " " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00127PL")))
                                      OpenTask("STPROD", True)
                                      f = App.OpenForm(Of TalveVo.frmStprodInfo)()
                                      App.Click(f, "tsbAdd")
                                      Fill(f, "txtFY", "27")
                                      r &= " | add 27: " & f.GetStatus() & "[" & App.Find(Of Control)(f, "txtFY").Text & "]" & f.Mode.ToString()
                                      Fill(f, "txtFY", "28", "txtISUPDT_OD", "000500", "txtPLUPDT_OD", "000600", "txtSOUPDT_OD", "000700")
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " | added " & f.IsDisposed & " " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00128")))
                                      If Not f.IsDisposed Then f.Close()
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        File.WriteAllText("/tmp/ta_dbg7.txt", s)
        Assert.Equal("", s)
    End Sub

End Class
