' Backs a back-issue search control: it runs the search, fills the results grid, moves through its
' rows and opens stock or back-issue screens for the selected row. PerformSearch builds the search
' parameters from the screen fields, fetches records through _MySocketProxy and passes them to
' DisplaySearchResults. DisplaySearchResults stores each BACK_ISSUERecord in its row's Tag. Every
' launcher and RemoveRecordFromGrid later reads the record back from that Tag. Related master
' records fetched on demand are cached on the BACK_ISSUERecord, so later launches for the same row
' skip the server calls.
Imports QSSSystem.GUI.Controls
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.QSSNetBase.QSSClass
Partial Public Class ucBackIssueSearch
    Inherits System.Windows.Forms.UserControl

#Region " Form - Specific Code "

#Region " Access to properties on Form "


#End Region

#Region " Screen Navigation code "

    ''' <summary>
    ''' Reads the current row's record, fetches its stock record only when none is cached yet and
    ''' stores it on the record for later calls. The lookup uses the global district number, not the
    ''' record's DiNo. If there is no issue item record and no cached stock, LaunchStockTracking
    ''' still runs and receives Nothing. A non-BACK_ISSUERecord Tag makes TryCast return Nothing,
    ''' and then nothing happens.
    ''' </summary>
    Public Sub TrackStockItem(sender As Object, e As EventArgs)
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try
        If currRow IsNot Nothing Then
            Dim backIssueRecord As BACK_ISSUERecord = Nothing
            Try
                backIssueRecord = TryCast(currRow.Tag(), BACK_ISSUERecord)
            Catch ex As Exception

            End Try
            If backIssueRecord IsNot Nothing Then
                If backIssueRecord.TheStockRecord Is Nothing AndAlso backIssueRecord.TheIssueItemRecord IsNot Nothing Then
                    backIssueRecord.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, backIssueRecord.TheIssueItemRecord.WhNo, _
                                                                backIssueRecord.TheIssueItemRecord.YrNo, backIssueRecord.TheIssueItemRecord.SkNo))
                End If
                LaunchStockTracking(backIssueRecord.TheStockRecord)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lazy stock lookup and caching as TrackStockItem, but opens the inspect screen with this
    ''' control as owner; both handlers share the cached TheStockRecord.
    ''' </summary>
    Public Sub InspectStockItem(sender As Object, e As EventArgs)
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try
        If currRow IsNot Nothing Then
            Dim backIssueRecord As BACK_ISSUERecord = Nothing
            Try
                backIssueRecord = TryCast(currRow.Tag(), BACK_ISSUERecord)
            Catch ex As Exception

            End Try
            If backIssueRecord IsNot Nothing Then
                If backIssueRecord.TheStockRecord Is Nothing AndAlso backIssueRecord.TheIssueItemRecord IsNot Nothing Then
                    backIssueRecord.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, backIssueRecord.TheIssueItemRecord.WhNo, _
                                                                backIssueRecord.TheIssueItemRecord.YrNo, backIssueRecord.TheIssueItemRecord.SkNo))
                End If
                LaunchStockInspect(Me, backIssueRecord.TheStockRecord)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 0 (the district number, as filled by DisplaySearchResults) is shown only while the
    ''' grid is output and is hidden again afterwards, whatever its state was before.
    ''' </summary>
    Public Sub OutputGrid()
        grdSearchResults.Columns(0).Visible = True
        grdSearchResults.OutputGrid()
        grdSearchResults.Columns(0).Visible = False
    End Sub

    Public Sub ShowFirst(mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stays put on the first row. For example, at row 0 nothing moves and ShowSelectedRecord is
    ''' not called.
    ''' </summary>
    Public Sub ShowPrevious(mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow()
                If currRow <> 0 Then
                    .GoToRow(currRow - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stays put on the last row. For example, with RowCount 5 and current row 4, currRow equals
    ''' RowCount - 1, so there is no move and no refresh.
    ''' </summary>
    Public Sub ShowNext(mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow()
                If currRow <> .RowCount - 1 Then
                    .GoToRow(currRow + 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub

    Public Sub ShowLast(mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub LaunchAddScreen()
    End Sub

    ''' <summary>
    ''' Opens the back-issue resolution form for the selected row after resolving its warehouse,
    ''' warehouse parameters, site and stock, and after checking the user's access to them.
    ''' CurrRecord is a field, so it keeps the last selected record even when a later step exits
    ''' early.
    ''' </summary>
    Public Sub LaunchSelectBIScreen(sender As Object, e As EventArgs)
        Try
            modGlobal.DisplayStatusInMainForm(sender, e, "Launching back issue resolution screen. Please wait...")

            Try
                ' CType throws for a Tag of another type; the catch then exits silently and leaves
                ' the "Launching" status text showing. A Nothing Tag passes here and is stopped by
                ' the next check.
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, BACK_ISSUERecord)
            Catch ex As Exception
                Exit Sub
            End Try

            If CurrRecord Is Nothing Then Exit Sub

            ' A zero or negative QtyAvailableForCancel blocks the launch. When there is no issue
            ' item record this check is skipped and the launch continues, unlike in
            ' LaunchCancelScreen.
            If CurrRecord.TheIssueItemRecord IsNot Nothing Then
                If CurrRecord.TheIssueItemRecord.QtyAvailableForCancel <= 0 Then
                    DisplayStatusInMainForm("This issue item has no back issues to be resolved")
                    Return
                End If
            End If

            Dim theSiteRec As SITERecord = Nothing
            Dim theWarehouseRec As WAREHOUSERecord = Nothing
            Dim theStockRec As STOCKRecord = Nothing
            Dim theWHParmRec As STORES_SYSTEMRecord = Nothing

            ' Each lookup has its own Try, so one failed server call does not stop the others. A
            ' failure leaves its field Nothing, and the checks below report it. Records already
            ' cached on CurrRecord are not fetched again.
            With CurrRecord
                Try
                    If .TheWHRecord Is Nothing Then
                        theWarehouseRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(CurrRecord.DiNo, CurrRecord.WHNo))
                        .TheWHRecord = theWarehouseRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheWHParmRecord Is Nothing Then
                        theWHParmRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.STORES_SYSTEMGetParms(CurrRecord.DiNo, CurrRecord.WHNo, CurrRecord.YrNo))
                        .TheWHParmRecord = theWHParmRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheSiteRecord Is Nothing Then
                        theSiteRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.SITEGetParms(CurrRecord.DiNo, CurrRecord.SiteNo))
                        .TheSiteRecord = theSiteRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheStockRecord Is Nothing Then
                        ' Stock quantity information is attached before the stock record is
                        ' cached, so a cached stock record already carries it. If the stock record
                        ' is not found, Nothing is cached and reported below.
                        theStockRec = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(CurrRecord.DiNo, CurrRecord.WHNo, CurrRecord.YrNo, CurrRecord.SkNo))
                        If theStockRec IsNot Nothing Then
                            Dim stockQtyParms As New StockQuantityGetParms(__GlobalDistrict.DistNo, theStockRec.WhNo, theStockRec.SkNo, _
                                                                                              getFullYear(theStockRec.YrNo), "0000", True)
                            theStockRec.StockQuantityInfo = GetStockQuantityInfo(_MySocketProxy, stockQtyParms)
                        End If
                        .TheStockRecord = theStockRec
                    End If
                Catch ex As Exception

                End Try


            End With

            ' Missing records are reported in a fixed order (warehouse, parameters, site, stock)
            ' and only the first one found is shown. The access checks come after, because they
            ' dereference TheWHRecord and TheSiteRecord.
            With CurrRecord
                If .TheWHRecord Is Nothing Then
                    DisplayStatusInMainForm("The warehouse could not be resolved")
                    Exit Sub
                End If
                If .TheWHParmRecord Is Nothing Then
                    DisplayStatusInMainForm("The warehouse parameters record could not be resolved")
                    Exit Sub
                End If
                If .TheSiteRecord Is Nothing Then
                    DisplayStatusInMainForm("The site could not be resolved")
                    Exit Sub
                End If
                If .TheStockRecord Is Nothing Then
                    DisplayStatusInMainForm("The stock information could not be resolved")
                    Exit Sub
                End If

                If Not IsWarehouseAccessible(.TheWHRecord.WhNo) Then
                    DisplayStatusInMainForm("You do not have access to this issue's warehouse")
                    Exit Sub
                End If

                If Not IsSiteAccessible(.TheSiteRecord.No) Then
                    DisplayStatusInMainForm("You do not have access to this issue's site")
                    Exit Sub
                End If
            End With

            ' Keeps a second maintenance screen from opening for the same record in modify mode.
            ' LaunchCancelScreen queries with the same record and mode and opens the same form
            ' class.
            If frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.MODIFY_RECORD_MODE) IsNot Nothing Then
                MsgBox("You are already in the process of resolving back issues", vbOKOnly + vbExclamation, "BI resolution in progress")
                Exit Sub
            End If

            Dim frm As New frmBackIssueInfo(_mainForm, CurrRecord)
            frm.ShowForm(_mainForm, DATA_FORM_MODE.MODIFY_RECORD_MODE)

            ' Passing Nothing clears the "Launching" status once the form has been shown.
            modGlobal.DisplayStatusInMainForm(sender, e, Nothing)
        Catch ex As Exception
            DisplayStatusInMainForm("The back issue resolution screen could not be launched: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as LaunchSelectBIScreen, with two differences: a missing issue item
    ''' record stops the launch here, and the form opens in cancel mode.
    ''' </summary>
    Public Sub LaunchCancelScreen(sender As Object, e As EventArgs)
        Try
            modGlobal.DisplayStatusInMainForm(sender, e, "Launching cancel outstanding back issues screen. Please wait...")

            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, BACK_ISSUERecord)
            Catch ex As Exception
                Exit Sub
            End Try

            If CurrRecord Is Nothing Then Exit Sub

            If CurrRecord.TheIssueItemRecord IsNot Nothing Then
                If CurrRecord.TheIssueItemRecord.QtyAvailableForCancel <= 0 Then
                    DisplayStatusInMainForm("This issue item has no outstanding back issues to be cancelled")
                    Return
                End If
            Else
                DisplayStatusInMainForm("Issue item information could not be retrieved")
                Exit Sub
            End If

            Dim theSiteRec As SITERecord = Nothing
            Dim theWarehouseRec As WAREHOUSERecord = Nothing
            Dim theStockRec As STOCKRecord = Nothing
            Dim theWHParmRec As STORES_SYSTEMRecord = Nothing

            With CurrRecord
                Try
                    If .TheWHRecord Is Nothing Then
                        theWarehouseRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(CurrRecord.DiNo, CurrRecord.WHNo))
                        .TheWHRecord = theWarehouseRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheWHParmRecord Is Nothing Then
                        theWHParmRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.STORES_SYSTEMGetParms(CurrRecord.DiNo, CurrRecord.WHNo, CurrRecord.YrNo))
                        .TheWHParmRecord = theWHParmRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheSiteRecord Is Nothing Then
                        theSiteRec = GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.SITEGetParms(CurrRecord.DiNo, CurrRecord.SiteNo))
                        .TheSiteRecord = theSiteRec
                    End If
                Catch ex As Exception

                End Try
                Try
                    If .TheStockRecord Is Nothing Then
                        theStockRec = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(CurrRecord.DiNo, CurrRecord.WHNo, CurrRecord.YrNo, CurrRecord.SkNo))
                        If theStockRec IsNot Nothing Then
                            Dim stockQtyParms As New StockQuantityGetParms(__GlobalDistrict.DistNo, theStockRec.WhNo, theStockRec.SkNo, _
                                                                                              getFullYear(theStockRec.YrNo), "0000", True)
                            theStockRec.StockQuantityInfo = GetStockQuantityInfo(_MySocketProxy, stockQtyParms)
                        End If
                        .TheStockRecord = theStockRec
                    End If
                Catch ex As Exception

                End Try


            End With

            With CurrRecord
                If .TheWHRecord Is Nothing Then
                    DisplayStatusInMainForm("The warehouse could not be resolved")
                    Exit Sub
                End If
                If .TheWHParmRecord Is Nothing Then
                    DisplayStatusInMainForm("The warehouse parameters record could not be resolved")
                    Exit Sub
                End If
                If .TheSiteRecord Is Nothing Then
                    DisplayStatusInMainForm("The site could not be resolved")
                    Exit Sub
                End If
                If .TheStockRecord Is Nothing Then
                    DisplayStatusInMainForm("The stock information could not be resolved")
                    Exit Sub
                End If

                If Not IsWarehouseAccessible(.TheWHRecord.WhNo) Then
                    DisplayStatusInMainForm("You do not have access to this issue's warehouse")
                    Exit Sub
                End If

                If Not IsSiteAccessible(.TheSiteRecord.No) Then
                    DisplayStatusInMainForm("You do not have access to this issue's site")
                    Exit Sub
                End If
            End With

            If frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.MODIFY_RECORD_MODE) IsNot Nothing Then
                MsgBox("You are already in the process of working with back issues", vbOKOnly + vbExclamation, "BI resolution in progress")
                Exit Sub
            End If

            Dim frm As New frmBackIssueInfo(_mainForm, CurrRecord)
            ' IsCancelMode must be set before ShowForm so that the form opens in cancel mode
            ' rather than resolution mode.
            frm.IsCancelMode = True
            frm.ShowForm(_mainForm, DATA_FORM_MODE.MODIFY_RECORD_MODE)

            modGlobal.DisplayStatusInMainForm(sender, e, Nothing)
        Catch ex As Exception
            DisplayStatusInMainForm("The cancel outstanding back issues screen could not be launched: " & ex.Message)

        End Try
    End Sub


#End Region

#Region " Screen data processing code "

    Public Sub ShowSelectedRecord(mode As DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Builds BackIssuesGetParms from the screen, queries the server and replaces the grid contents
    ''' with the results. Nothing is searched when ValidateSearchParms fails. FormatNumericFields
    ''' runs first, so the numeric text boxes are formatted before they are validated and read.
    ''' </summary>
    Public Sub PerformSearch()
        DisplayStatusInMainForm(String.Empty)

        FormatNumericFields()

        If ValidateSearchParms() Then
            Dim searchParms As New MasterfileGetParms.BackIssuesGetParms(UserDiNo, __GlobalWarehouse.WhNo, UserYear, _
                                                                                                            txtWarehouse.Text)
            With searchParms
                .FromDate = qdtStartDate.DateOnScreen
                .ToDate = qdtEndDate.DateOnScreen
                ' A single entered date becomes a one-day range. For example, an empty start date
                ' with an end date set gives FromDate equal to ToDate. When both dates are empty,
                ' both are left as they are.
                If isZeroDate(.FromDate) AndAlso Not isZeroDate(.ToDate) Then .FromDate = .ToDate
                If isZeroDate(.ToDate) AndAlso Not isZeroDate(.FromDate) Then .ToDate = .FromDate
                .FYToProcess = txtFY.Text
                .IssueNoFrom = txtIssueNoFrom.Text
                .IssueNoTo = txtIssueNoTo.Text
                ' For example, From "000123" with To empty searches 000123 to 000123, and both
                ' empty searches 000001 to 999999.
                If String.IsNullOrEmpty(.IssueNoTo) Then
                    .IssueNoTo = .IssueNoFrom
                End If
                If String.IsNullOrEmpty(.IssueNoFrom) AndAlso String.IsNullOrEmpty(.IssueNoTo) Then
                    .IssueNoFrom = "000001"
                    .IssueNoTo = "999999"
                End If
                .LineNo = txtIssueLineNo.Text
                .SiteFlag = GetSelectedListItemTag(cmbSiteSelection)
                ' Reads the ten text boxes txtStockNo_1 to txtStockNo_10 into SkNos(0) to SkNos(9)
                ' by control name, so renaming a box breaks the CType. When the site combo is at
                ' index 2, SiteNos is not filled from the site boxes.
                For indx As Integer = 1 To 10
                    Dim txtStockNo As QSSTextBox = CType(grpStockNo.Controls("txtStockNo_" & indx.ToString()), QSSTextBox)
                    .SkNos(indx - 1) = txtStockNo.Text
                    If cmbSiteSelection.SelectedIndex <> 2 Then
                        Dim txtSiteNo As QSSTextBox = CType(grpSite.Controls("txtSite_" & indx.ToString()), QSSTextBox)
                        .SiteNos(indx - 1) = txtSiteNo.Text
                    End If
                Next indx
                .SortFlag = GetSelectedListItemTag(cmbReportSort)
                .PrintBI = rbShowAll.Checked
            End With

            Dim backissues() As BACK_ISSUERecord
            DisplayStatusInMainForm("Searching. Please wait...")
            backissues = GetBackIssueRecords(_MySocketProxy, searchParms)

            ' The grid is cleared here, and DisplaySearchResults is then called with clearGrid
            ' False, so rows are appended starting from index 0.
            grdSearchResults.ClearGrid()

            ' A Nothing result and an empty array both report "No records found".
            If backissues IsNot Nothing Then
                If backissues.Length > 0 Then
                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(backissues, False)
                    DisplayStatusInMainForm(backissues.Length.ToString & " record(s) found")
                Else
                    DisplayStatusInMainForm("No records found")
                End If
            Else
                DisplayStatusInMainForm("No records found")
            End If
        End If
    End Sub

#End Region

#Region " Searching "

    Public Sub UpdateRecordOnGrid(rec As MasterfileRecordBase)
    End Sub

    ''' <summary>
    ''' Compares each row's Tag with the record using the type's &lt;&gt; operator and removes the
    ''' first match only. The scan stops at the first row without a MasterfileRecordBase Tag, so
    ''' rows after it are not checked.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(rec As MasterfileRecordBase)
        If rec Is Nothing Then Exit Sub
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub
        For indx As Integer = 0 To grdSearchResults.RowCount - 1
            Dim theRecord As MasterfileRecordBase = TryCast(grdSearchResults.Rows(indx).Tag, MasterfileRecordBase)
            If theRecord Is Nothing Then Exit For
            If Not (rec <> theRecord) Then
                grdSearchResults.RemoveRow(indx)
                Exit Sub
            End If
        Next indx
    End Sub

#End Region

#Region " help Code "
    ''' <summary>
    ''' Appends one grid row per non-Nothing record, starting after any existing rows when clearGrid
    ''' is False. Each row's Tag is set to its record, which the launchers and RemoveRecordFromGrid
    ''' depend on.
    ''' </summary>
    Friend Sub DisplaySearchResults(searchResults() As BACK_ISSUERecord, clearGrid As Boolean)
        With grdSearchResults
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            Dim indx As Integer = 0

            If clearGrid Then .ClearGrid() Else indx = .RowCount
            ' Each call takes a new generation number. An older call still looping after DoEvents
            ' sees the mismatch and stops adding rows.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration

            If searchResults IsNot Nothing Then
                If searchResults.Length > 1 Then
                    ' Sorts the caller's array in place using the record type's comparison, so
                    ' rows appear in that order, not in server order.
                    Array.Sort(searchResults)
                End If

                For Each searchResult As BACK_ISSUERecord In searchResults
                    If searchResult IsNot Nothing Then
                        ' The count shown starts at the existing row count when appending. For
                        ' example, with 3 rows already present, the first message reads "4 of" the
                        ' array length.
                        DisplayStatusInMainForm("Displaying " & (indx + 1).ToString() & " of " & searchResults.Length & " record(s)")
                        Application.DoEvents()

                        Dim theIssueRecord As ISSUERecord = searchResult.TheIssueHeaderRecord
                        Dim issueItemRec As ISSUE_ITEMRecord = searchResult.TheIssueItemRecord

                        Dim currWhNo As String = GetFormattedNumericValue(searchResult.TheIssueItemRecord.WhNo, 0, 2, False)
                        Dim currYrNo As String = GetFormattedNumericValue(searchResult.TheIssueItemRecord.YrNo, 0, 2, False)
                        Dim currSkNo As String = GetFormattedNumericValue(searchResult.TheIssueItemRecord.SkNo, 0, 6, False)
                        Dim currSkLongDesc As String = Trim(searchResult.TheIssueItemRecord.StockLongDescription)
                        ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                        If gen <> _loadGeneration OrElse .RowCount <> indx Then Exit Sub
                        .AddRow()
                        .SetCellValue(0, indx, theIssueRecord.DiNo)
                        .SetCellValue(1, indx, theIssueRecord.WhNo)
                        .SetCellValue(2, indx, theIssueRecord.YrNo)
                        .SetCellValue(3, indx, theIssueRecord.IssueNo)
                        .SetCellValue(4, indx, issueItemRec.LineNo)
                        .SetCellValue(5, indx, theIssueRecord.Desc)
                        .SetCellValue(6, indx, issueItemRec.SkNo)
                        .SetCellValue(7, indx, issueItemRec.StockLongDescription)
                        .SetCellValue(8, indx, issueItemRec.PLNo)
                        .SetCellValue(9, indx, GetFormattedNumericValue(issueItemRec.QtyBackIssued, __DecPrec, 9, True))
                        .SetCellValue(10, indx, GetFormattedNumericValue(issueItemRec.QtyBIRecvd, __DecPrec, 9, True))
                        ' Outstanding quantity shown in column 11. For example, 10 back-issued
                        ' minus 4 received gives 6.
                        Dim qtyBackIssuedToResolve As Double = issueItemRec.QtyBackIssued - issueItemRec.QtyBIRecvd
                        .SetCellValue(11, indx, GetFormattedNumericValue(qtyBackIssuedToResolve, __DecPrec, 9, True))
                        .SetCellValue(12, indx, GetFormattedNumericValue(issueItemRec.CancelAmt, __DecPrec, 9, True))
                        .SetCellValue(13, indx, GetFormattedNumericValue(issueItemRec.CreditAmt, __DecPrec, 9, True))
                        .SetCellValue(14, indx, GetFormattedNumericValue(issueItemRec.NetQtyIssued, __DecPrec, 9, True))
                        ' Surcharge is always shown with 2 decimals and unit price with 4; the
                        ' quantity columns use __DecPrec.
                        .SetCellValue(15, indx, GetFormattedNumericValue(issueItemRec.Surcharge, 2, 9, True))
                        .SetCellValue(16, indx, GetFormattedNumericValue(issueItemRec.UnitPrice, 4, 9, True))
                        .SetCellValue(17, indx, Trim(issueItemRec.BIDescription))
                        .SetCellValue(18, indx, Trim(issueItemRec.AddedBy))
                        Dim dateToFormat As Date = issueItemRec.DateAdded
                        ' Zero dates leave their cells empty. The time in column 22 is written
                        ' only together with a non-zero changed date.
                        If Not isZeroDate(dateToFormat) Then .SetCellValue(19, indx, GetDateInStandardQSSFomat(dateToFormat))
                        .SetCellValue(20, indx, Trim(issueItemRec.ChangedBy))
                        dateToFormat = issueItemRec.DateChanged
                        If Not isZeroDate(dateToFormat) Then
                            .SetCellValue(21, indx, GetDateInStandardQSSFomat(dateToFormat))
                            .SetCellValue(22, indx, MakeTime(issueItemRec.TimeStamp))
                        End If
                        .Rows(indx).Tag = searchResult
                        indx = indx + 1
                    End If
                Next

                ' Selects the first row after loading. This step, and the steps below, are skipped
                ' when the loop exited on a generation or row-count mismatch.
                If .Rows.Count >= 1 Then
                    .GoToRow(0)
                End If

                .AllowUserToResizeColumns = True

                ' ExpandCollapseSearchPanel is called only while the toolbar button shows
                ' frmMain._upImage.
                If _mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then ExpandCollapseSearchPanel()

                ' A failure to bring the control to the front is ignored; the grid has already
                ' been filled.
                Try
                    Me.BringToFront()
                Catch ex As Exception

                End Try
            End If
        End With
    End Sub
#End Region

#End Region

End Class
