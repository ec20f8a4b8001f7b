Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Warehouse-parameter checks and the site / stock class lists (combo boxes and lookups) that
''' the screens and report forms share. All of them go through the masterfile requests.
''' </summary>
Partial Public Class MasterfileBroker

#Region " Warehouse parameters "

    ''' <summary>
    ''' The result of the last warehouse parameter check, shown again by the two-argument
    ''' ShowWHParmsValidationDialog.
    ''' </summary>
    Private Shared _lastWHParmsValidationResult As ValidateWHParmsResult

    ''' <summary>
    ''' The year the user works in: the global fiscal year, else the signed-on year.
    ''' </summary>
    Private Shared Function CurrentFY() As String
        If __GlobalFY IsNot Nothing AndAlso Not String.IsNullOrEmpty(__GlobalFY.FY) Then Return __GlobalFY.FY
        Return TELTANORClass.UserYear
    End Function

    ''' <summary>
    ''' The warehouse parameters record of warehouse wh in the user's district and year; Nothing
    ''' when there is none.
    ''' </summary>
    Public Shared Function GetWHParmRecordForWH(ByVal wh As String) As STORES_SYSTEMRecord
        If String.IsNullOrEmpty(Trim(wh)) Then Return Nothing
        Dim rec As MasterfileRecordBase = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STORES_SYSTEMGetParms(__GlobalDistrict.DistNo, Trim(wh), CurrentFY()))
        If rec Is Nothing Then Return Nothing
        Return New STORES_SYSTEMRecord(rec.Value)
    End Function

    ''' <summary>
    ''' Asks the finance server whether the accounts and objects of warehouse wh's parameters are
    ''' set up; the result is kept for ShowWHParmsValidationDialog.
    ''' </summary>
    Public Shared Function GetWHParmsValidationResult(ByVal sender As Object, ByVal e As EventArgs, ByVal wh As String) As ValidateWHParmsResult
        Dim result As ValidateWHParmsResult = ValidateWHParmsInfo(EntryPoint._MySocketProxy, New ValidateWHParmsInfoGetParms(__GlobalDistrict.DistNo, Trim(wh), CurrentFY()))
        _lastWHParmsValidationResult = result
        Return result
    End Function

    ''' <summary>
    ''' True when the parameters of the user's warehouse pass the check.
    ''' </summary>
    Public Shared Function ValidateWHParms(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        If __GlobalWarehouse Is Nothing Then Return False
        Dim result As ValidateWHParmsResult = GetWHParmsValidationResult(sender, e, __GlobalWarehouse.WhNo)
        Return result IsNot Nothing AndAlso result.IsAllValid
    End Function

    ''' <summary>
    ''' Tells the user which accounts of the warehouse parameters failed the check.
    ''' </summary>
    Public Shared Sub ShowWHParmsValidationDialog(ByVal sender As Object, ByVal e As EventArgs, ByVal result As ValidateWHParmsResult)
        Dim owner As IWin32Window = TryCast(sender, Control)
        If owner IsNot Nothing Then owner = CType(sender, Control).FindForm()
        Dim text As String
        If result Is Nothing Then
            text = "The warehouse parameters could not be checked: no answer from the server."
        Else
            text = result.ToString()
        End If
        MessageBox.Show(owner, text, "Warehouse parameters check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Shows the result of the last warehouse parameter check.
    ''' </summary>
    Public Shared Sub ShowWHParmsValidationDialog(ByVal sender As Object, ByVal e As EventArgs)
        ShowWHParmsValidationDialog(sender, e, _lastWHParmsValidationResult)
    End Sub

    ''' <summary>
    ''' True when warehouse wh is on file in the user's district and the user may work in it.
    ''' </summary>
    Public Shared Function ValidateWHNumber(ByVal wh As String) As Boolean
        If String.IsNullOrEmpty(Trim(wh)) Then Return False
        Dim rec As MasterfileRecordBase = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, Trim(wh)))
        If rec Is Nothing Then Return False
        Return GlobalServerCalls.IsWarehouseAccessible(Trim(wh))
    End Function

#End Region

#Region " Masterfile list box population "

    ''' <summary>
    ''' Fills a combo box with the district's sites ("site - name", tag = site number). Where the
    ''' user's accessible sites are known only those are listed.
    ''' </summary>
    Public Shared Sub PopulateSitesInCombo(ByVal combo As QSSSystem.GUI.Controls.QSSComboBox, ByVal dist As String, ByVal addBlankEntry As Boolean, ByVal sortByName As Boolean)
        If combo Is Nothing Then Exit Sub
        Dim sites As List(Of SITERecord) = GetSites(dist)
        If __GlobalAccessibleSitesDictionary IsNot Nothing AndAlso __GlobalAccessibleSitesDictionary.Count > 0 Then
            sites = sites.FindAll(Function(s) GlobalServerCalls.IsSiteAccessible(s.Key))
        End If
        If sortByName Then sites.Sort(Function(a, b) String.Compare(SiteName(a), SiteName(b), StringComparison.OrdinalIgnoreCase))
        combo.Clear()
        If addBlankEntry Then combo.AddItem(Space(1), Space(1))
        For Each s As SITERecord In sites
            combo.AddItem(Trim(s.Key) & " - " & SiteName(s), s.Key)
        Next
        If combo.Items.Count > 0 Then combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills a combo box with the stock classes of warehouse wh ("class - name", tag = class
    ''' number); without wh, the user's warehouse.
    ''' </summary>
    Public Shared Sub PopulateStockClassesInCombo(ByVal combo As QSSSystem.GUI.Controls.QSSComboBox, ByVal dist As String, ByVal addBlankEntry As Boolean, ByVal sortByName As Boolean, Optional ByVal wh As String = Nothing)
        If combo Is Nothing Then Exit Sub
        If String.IsNullOrEmpty(wh) AndAlso __GlobalWarehouse IsNot Nothing Then wh = __GlobalWarehouse.WhNo
        Dim classes As List(Of STOCK_CLASSRecord) = GetStockClasses(dist, wh)
        If sortByName Then classes.Sort(Function(a, b) String.Compare(StockClassName(a), StockClassName(b), StringComparison.OrdinalIgnoreCase))
        combo.Clear()
        If addBlankEntry Then combo.AddItem(Space(1), Space(1))
        For Each sc As STOCK_CLASSRecord In classes
            Dim no As String = CType(sc.Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS).No
            combo.AddItem(Trim(no) & " - " & StockClassName(sc), no)
        Next
        If combo.Items.Count > 0 Then combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lets the user pick a site from the district's sites; the pick goes to the callback.
    ''' </summary>
    Public Shared Sub LaunchSiteLookup(ByVal sender As Form, ByVal e As EventArgs, ByVal callback As MasterfileLookupSelectionDelegate)
        LaunchSiteLookup(sender, e, Nothing, callback)
    End Sub

    Public Shared Sub LaunchSiteLookup(ByVal sender As Form, ByVal e As EventArgs, ByVal currentCode As String, ByVal callback As MasterfileLookupSelectionDelegate)
        Dim entries As New List(Of KeyValuePair(Of String, String))
        For Each s As SITERecord In GetSites(TELTANORClass.UserDiNo)
            entries.Add(New KeyValuePair(Of String, String)(s.Key, SiteName(s)))
        Next
        ShowLookup(sender, "Sites", entries, currentCode, callback)
    End Sub

    ''' <summary>
    ''' Lets the user pick a stock class of warehouse wh; the pick goes to the callback.
    ''' </summary>
    Public Shared Sub LaunchStockClassLookup(ByVal sender As Form, ByVal e As EventArgs, ByVal wh As String, ByVal callback As MasterfileLookupSelectionDelegate)
        LaunchStockClassLookup(sender, e, wh, Nothing, callback)
    End Sub

    Public Shared Sub LaunchStockClassLookup(ByVal sender As Form, ByVal e As EventArgs, ByVal wh As String, ByVal currentCode As String, ByVal callback As MasterfileLookupSelectionDelegate)
        Dim entries As New List(Of KeyValuePair(Of String, String))
        For Each sc As STOCK_CLASSRecord In GetStockClasses(TELTANORClass.UserDiNo, wh)
            entries.Add(New KeyValuePair(Of String, String)(CType(sc.Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS).No, StockClassName(sc)))
        Next
        ShowLookup(sender, "Stock classes of warehouse " & wh, entries, currentCode, callback)
    End Sub

    Private Shared Function GetSites(ByVal dist As String) As List(Of SITERecord)
        Dim result As New List(Of SITERecord)
        Dim parms As New GenericMasterfileSearchParms(dist, Space(2), CurrentFY(), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        Dim recs() As MasterfileRecordBase = SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New SITERecord)
        If recs IsNot Nothing Then
            For Each r As MasterfileRecordBase In recs
                If r IsNot Nothing Then result.Add(New SITERecord(r.Value))
            Next
        End If
        Return result
    End Function

    Private Shared Function GetStockClasses(ByVal dist As String, ByVal wh As String) As List(Of STOCK_CLASSRecord)
        Dim result As New List(Of STOCK_CLASSRecord)
        Dim parms As New GenericMasterfileSearchParms(dist, GetFixedLengthString(Trim(wh), 2, "0"c, False), CurrentFY(), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        Dim recs() As MasterfileRecordBase = SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New STOCK_CLASSRecord)
        If recs IsNot Nothing Then
            For Each r As MasterfileRecordBase In recs
                If r IsNot Nothing Then result.Add(New STOCK_CLASSRecord(r.Value))
            Next
        End If
        Return result
    End Function

    Private Shared Function SiteName(ByVal s As SITERecord) As String
        Return Trim(CType(s.Value, TELTANORSystem.Databases.STRSYS.SITE).Name)
    End Function

    Private Shared Function StockClassName(ByVal sc As STOCK_CLASSRecord) As String
        Return Trim(CType(sc.Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS).Name)
    End Function

    ''' <summary>
    ''' A pick list of code/name entries; OK or a double click hands the chosen entry to the
    ''' callback, Cancel or Escape hands nothing.
    ''' </summary>
    Private Shared Sub ShowLookup(ByVal owner As Form, ByVal title As String, ByVal entries As List(Of KeyValuePair(Of String, String)), ByVal currentCode As String, ByVal callback As MasterfileLookupSelectionDelegate)
        Using dlg As New Form
            dlg.Text = title
            dlg.FormBorderStyle = FormBorderStyle.SizableToolWindow
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.ClientSize = New System.Drawing.Size(360, 320)
            dlg.ShowInTaskbar = False

            Dim lstEntries As New ListBox
            lstEntries.Dock = DockStyle.Fill
            lstEntries.IntegralHeight = False
            For Each kvp As KeyValuePair(Of String, String) In entries
                lstEntries.Items.Add(Trim(kvp.Key) & " - " & kvp.Value)
                If Not String.IsNullOrEmpty(currentCode) AndAlso Trim(kvp.Key) = Trim(currentCode) Then
                    lstEntries.SelectedIndex = lstEntries.Items.Count - 1
                End If
            Next
            If lstEntries.SelectedIndex < 0 AndAlso lstEntries.Items.Count > 0 Then lstEntries.SelectedIndex = 0

            Dim pnlButtons As New FlowLayoutPanel
            pnlButtons.Dock = DockStyle.Bottom
            pnlButtons.FlowDirection = FlowDirection.RightToLeft
            pnlButtons.Height = 34
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            pnlButtons.Controls.Add(btnCancel)
            pnlButtons.Controls.Add(btnOK)

            dlg.Controls.Add(lstEntries)
            dlg.Controls.Add(pnlButtons)
            dlg.AcceptButton = btnOK
            dlg.CancelButton = btnCancel
            AddHandler lstEntries.DoubleClick, Sub(s, ev) dlg.DialogResult = DialogResult.OK

            If dlg.ShowDialog(owner) = DialogResult.OK AndAlso lstEntries.SelectedIndex >= 0 AndAlso callback IsNot Nothing Then
                callback(entries(lstEntries.SelectedIndex))
            End If
        End Using
    End Sub

#End Region

End Class

Partial Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' The site record of site siteNo in the user's district, for warehouse key wh and year fy
    ''' (sites are kept per district, so the site record is the same for every warehouse and year);
    ''' Nothing when the site is not on file.
    ''' </summary>
    Public Shared Function GetSiteRecord(ByVal wh As String, ByVal fy As String, ByVal siteNo As String) As MasterfileBroker.SITERecord
        Dim rec As MasterfileRecordBase = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(TELTANORClass.UserDiNo, siteNo))
        If rec Is Nothing Then Return Nothing
        Return New MasterfileBroker.SITERecord(rec.Value)
    End Function

End Class
