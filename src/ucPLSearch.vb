Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' Screen that finds pick-list items of a warehouse and FY by pick list, issue, line and stock
''' number, lists them in grdSearchResults (each row's Tag holds its PL_ITEMRecord), and opens
''' frmModifyPL on a row or deletes a row's item from its pick list.
''' </summary>
Public Class ucPLSearch

#Region "Fields"

    ''' <summary>
    ''' The four menu images are Shared, so they are loaded once for the type and every instance's
    ''' constructor assigns the same bitmaps to its row-menu items.
    ''' </summary>
    Private Shared _imageInspectStock As Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
    Private Shared _imageModify As Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
    Private Shared _imageDelete As Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

    ''' <summary>
    ''' Search modes sent in PicklistsGetParms.SearchMode: every item, items not yet filled, or
    ''' filled items.
    ''' </summary>
    Private Const SEARCH_ALL As String = "A"
    Private Const SEARCH_UNFILLED As String = "U"
    Private Const SEARCH_FILLED As String = "F"

    ''' <summary>
    ''' The navigation node that opened this screen: its text becomes the caption, its Writable flag
    ''' chooses change or inspect mode and enables Delete, and it is handed on to each maintenance
    ''' screen this control opens.
    ''' </summary>
    Private _callingNode As LinkNode
    ''' <summary>
    ''' Set by ShowSelectedRecord and LaunchDeleteScreen from the current row, and cleared after a
    ''' successful delete.
    ''' </summary>
    Private _currRecord As MasterfileBroker.PL_ITEMRecord = Nothing

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Docking can throw under some parents, so the error is swallowed and the control
            ' keeps its designed size.
            Me.Dock = DockStyle.Fill
        Catch ex As Exception
            '-- catch the control being child of some controls where it can't be docked
        End Try
        ' The menu images come from the Shared fields above, so no icon is loaded again per
        ' instance.
        tsmInspectStock.Image = _imageInspectStock
        tsmTrackStock.Image = _imageTrackStock
        tsmModifyPLItem.Image = _imageModify
        tsmDeletePLItem.Image = _imageDelete

        ' Fills the Show list and clears the panel, so a new screen opens with the default
        ' warehouse and FY and an empty grid.
        PerformStartupChores()

    End Sub

#Region "Properties"

    ''' <summary>
    ''' The control the host focuses first when it shows this screen.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            Return txtPLNo
        End Get
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            Try
                ' The caption is left unchanged when value is Nothing, and any error reading the
                ' node's text is ignored.
                If value IsNot Nothing Then lblCaption.Text = Trim(value.Text)
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The pick-list item last acted on.
    ''' </summary>
    Public Property CurrRecord() As MasterfileBroker.PL_ITEMRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.PL_ITEMRecord)
            _currRecord = value
        End Set
    End Property

#End Region

#Region "Search"

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        ' PerformSearch calls this with Nothing before validating, so an earlier message does not
        ' linger beside a new search.
        _mainForm.DisplayStatus(msg)
    End Sub

    Public Sub PerformStartupChores()
        Try
            ' Each choice carries its mode letter as its tag; PerformSearch and
            ' DisplaySearchResults read that tag, not the text. Index 0 makes "All items" the
            ' default.
            With cmbShowItems
                .Clear()
                .AddItem("All items", SEARCH_ALL)
                .AddItem("Items not filled", SEARCH_UNFILLED)
                .AddItem("Filled items", SEARCH_FILLED)
                .SelectedIndex = 0
            End With
            ' ClearAll also puts the global warehouse and FY into the search boxes.
            ClearAll()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub FormatNumericFields()
        ' Runs the same numeric formatting the Validated handlers use over all six boxes, so
        ' values typed without leaving the box are formatted before they are read.
        For Each box As TELTANORSystem.GUI.Controls.TELTANORTextBox In New TELTANORSystem.GUI.Controls.TELTANORTextBox() {txtWH, txtFY, txtPLNo, txtIssueNo, txtLineNo, txtStockNo}
            VirtualReportForm.ValidateNumericValues(box, EventArgs.Empty)
        Next
    End Sub

    ''' <summary>
    ''' Warehouse and FY are required and must be accessible; the other fields narrow the search
    ''' and may be blank.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        ' Formatting first means the trimmed values checked and sent below are the formatted ones.
        FormatNumericFields()

        ' FY is checked before the warehouse, so when both are blank focus goes to FY; each check
        ' stops at the first failure and shows only that message.
        Dim selectedFY As String = Trim(txtFY.Text)
        If String.IsNullOrEmpty(selectedFY) Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsFYAccessible(selectedFY) Then
            DisplayStatusInMainForm("You do not have access to FY: " & selectedFY)
            txtFY.Focus()
            Return False
        End If

        Dim wh As String = Trim(txtWH.Text)
        If String.IsNullOrEmpty(wh) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If
        ' ShowWarehouseName reads the warehouse from the server and also refreshes the name label,
        ' so a rejected number shows "<WH NOT DEFINED>" too.
        If ShowWarehouseName() Is Nothing Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            txtWH.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsWarehouseAccessible(wh) Then
            DisplayStatusInMainForm("You do not have access to WH: " & wh)
            txtWH.Focus()
            Return False
        End If

        If Not String.IsNullOrEmpty(Trim(txtLineNo.Text)) AndAlso String.IsNullOrEmpty(Trim(txtIssueNo.Text)) Then
            DisplayStatusInMainForm("Please enter the issue number of the line")
            txtIssueNo.Focus()
            Return False
        End If

        Return True
    End Function

    Public Sub PerformSearch()
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then Return

        ' A missing tag falls back to "A", so the server is always sent a mode.
        Dim searchMode As String = CStr(GetSelectedListItemTag(cmbShowItems))
        If String.IsNullOrEmpty(searchMode) Then searchMode = SEARCH_ALL
        Dim lineNo As String = Trim(txtLineNo.Text)
        ' The flag after the search mode is True only when a line number was entered; all text
        ' fields are trimmed and blank ones are sent as empty strings.
        Dim parms As New MasterfileBroker.MasterfileGetParms.PicklistsGetParms(TELTANORClass.UserDiNo, Trim(txtWH.Text), Trim(txtFY.Text), _
                                                                              Trim(txtPLNo.Text), Trim(txtIssueNo.Text), lineNo, Trim(txtStockNo.Text), _
                                                                              searchMode, Not String.IsNullOrEmpty(lineNo), False)
        DisplayStatusInMainForm("Searching pick list items, please wait...")
        ' The result may be Nothing or empty; DisplaySearchResults treats both as no items found.
        Dim results As MasterfileBroker.PL_ITEMRecord() = MasterfileBroker.GetPLItemRecords(EntryPoint._MySocketProxy, parms)
        DisplaySearchResults(results)
    End Sub

    ''' <summary>
    ''' Fills the grid, one row per item; each row's Tag holds its record.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileBroker.PL_ITEMRecord)
        ' The grid is cleared first, so an empty result never leaves the rows of the previous
        ' search on screen.
        ClearResultsGrid()
        If searchResults Is Nothing OrElse searchResults.Length = 0 Then
            DisplayStatusInMainForm("No pick list items found")
            Return
        End If

        ' Amounts show two decimals when __IsQDBI is set, and none otherwise.
        Dim numPrecision As Integer = IIf(__IsQDBI, 2, 0)
        Dim showMode As String = CStr(GetSelectedListItemTag(cmbShowItems))
        ' ctr counts rows actually added, so it is both the next row index and the final count;
        ' skipped Nothing records and filtered items take no index.
        Dim ctr As Integer = 0
        With grdSearchResults
            For Each rec As MasterfileBroker.PL_ITEMRecord In searchResults
                If rec Is Nothing Then Continue For
                ' The record's Value is cast to PL_ITEM; a record holding another type would throw
                ' here.
                Dim pl As PL_ITEM = CType(rec.Value, PL_ITEM)
                ' The "Show" choice is applied here as well, whatever the server made of it.
                If showMode = SEARCH_UNFILLED AndAlso Not isZeroDate(pl.DateFilled) Then Continue For
                ' With "Filled items" chosen, 5 returned items of which 2 are filled give ctr = 2;
                ' with "Items not filled" they give ctr = 3.
                If showMode = SEARCH_FILLED AndAlso isZeroDate(pl.DateFilled) Then Continue For
                .AddRow()
                .SetCellValue(0, ctr, pl.WhNo)
                ' Only the last two characters of the year are shown, e.g. "2024" becomes "24",
                ' the same form ClearSearchPanel puts in txtFY.
                .SetCellValue(1, ctr, Strings.Right(Trim(pl.YrNo), 2))
                .SetCellValue(2, ctr, Trim(pl.No))
                .SetCellValue(3, ctr, Trim(pl.IsNo))
                .SetCellValue(4, ctr, Trim(pl.LineNo))
                .SetCellValue(5, ctr, Trim(pl.SkNo))
                ' The stock description is optional; a missing stock record or any error leaves
                ' column 6 blank without stopping the fill.
                Try
                    If rec.TheStockRecord IsNot Nothing Then .SetCellValue(6, ctr, Trim(rec.TheStockRecord.ShortDesc))
                Catch ex As Exception
                End Try
                .SetCellValue(7, ctr, Trim(pl.SiteNo))
                ' Quantities use the precision chosen above and a width of 9; UpdateRecordOnGrid
                ' formats columns 8 to 11 the same way, so refreshed rows match.
                .SetCellValue(8, ctr, GetFormattedNumericValue(pl.Qty, numPrecision, 9, True))
                .SetCellValue(9, ctr, GetFormattedNumericValue(pl.FillAmt, numPrecision, 9, True))
                .SetCellValue(10, ctr, GetFormattedNumericValue(pl.CancAmt, numPrecision, 9, True))
                .SetCellValue(11, ctr, GetFormattedNumericValue(pl.BissAmt, numPrecision, 9, True))
                ' A zero DateFilled means the item is open; the same test drives the Show filter,
                ' the delete check and UpdateRecordOnGrid.
                .SetCellValue(12, ctr, IIf(isZeroDate(pl.DateFilled), "Open", "Filled"))
                ' Zero dates leave their cells empty rather than showing a zero date.
                If Not isZeroDate(pl.DateFilled) Then .SetCellValue(13, ctr, GetDateInStandardTELTANORFomat(pl.DateFilled))
                If Not isZeroDate(pl.DateAdded) Then .SetCellValue(14, ctr, GetDateInStandardTELTANORFomat(pl.DateAdded))
                ' The Tag is what GetSelectedRecord, UpdateRecordOnGrid and RemoveRecordFromGrid
                ' read, so every row must carry its record.
                .Rows(ctr).Tag = rec
                ctr += 1
            Next
            ' Selecting row 0 gives the navigation and action methods a current row right away.
            If .RowCount > 0 Then .GoToRow(0)
        End With
        ' The count is ctr, not the server's result length, so a result the Show filter empties
        ' still reports "No pick list items found".
        DisplayStatusInMainForm(If(ctr = 0, "No pick list items found", ctr.ToString & " pick list item(s) found"))
    End Sub

    ''' <summary>
    ''' Shows a saved item's new values on its row (the row whose record has the same key).
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        ' Rows are matched by Key, and only the first match is changed. Columns 8 to 13 are
        ' rewritten from rec; identity columns, the description and Date Added are left as they
        ' were.
        If rec Is Nothing Then Return
        For Each row As DataGridViewRow In grdSearchResults.Rows
            Dim rowRec As MasterfileRecordBase = TryCast(row.Tag, MasterfileRecordBase)
            If rowRec IsNot Nothing AndAlso rowRec.Key = rec.Key Then
                Dim pl As PL_ITEM = CType(rec.Value, PL_ITEM)
                Dim numPrecision As Integer = IIf(__IsQDBI, 2, 0)
                row.Cells(8).Value = GetFormattedNumericValue(pl.Qty, numPrecision, 9, True)
                row.Cells(9).Value = GetFormattedNumericValue(pl.FillAmt, numPrecision, 9, True)
                row.Cells(10).Value = GetFormattedNumericValue(pl.CancAmt, numPrecision, 9, True)
                row.Cells(11).Value = GetFormattedNumericValue(pl.BissAmt, numPrecision, 9, True)
                row.Cells(12).Value = IIf(isZeroDate(pl.DateFilled), "Open", "Filled")
                ' A date filled back to zero empties column 13, unlike the fill, which only ever
                ' writes it.
                row.Cells(13).Value = If(isZeroDate(pl.DateFilled), Nothing, GetDateInStandardTELTANORFomat(pl.DateFilled))
                ' The Tag is replaced so later actions on this row use the saved record and not
                ' the stale one.
                row.Tag = rec
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches by Key like UpdateRecordOnGrid; a record with no matching row changes nothing.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing Then Return
        For Each row As DataGridViewRow In grdSearchResults.Rows
            Dim rowRec As MasterfileRecordBase = TryCast(row.Tag, MasterfileRecordBase)
            If rowRec IsNot Nothing AndAlso rowRec.Key = rec.Key Then
                ' Exiting right after Remove keeps the For Each from going on over the collection
                ' it has just changed.
                grdSearchResults.Rows.Remove(row)
                Exit For
            End If
        Next
    End Sub

    Friend Sub ClearSearchPanel()
        Try
            ' Defaults come from the global warehouse and FY, with the FY cut to its last two
            ' characters; if either global is missing, the boxes keep their old text.
            txtWH.Text = __GlobalWarehouse.Key
            txtFY.Text = Strings.Right(__GlobalFY.FY, 2)
        Catch ex As Exception
        End Try
        txtPLNo.Clear()
        txtIssueNo.Clear()
        txtLineNo.Clear()
        txtStockNo.Clear()
        ' Returns the Show choice to "All items" only when the list has already been filled.
        If cmbShowItems.Items.Count > 0 Then cmbShowItems.SelectedIndex = 0
        FormatNumericFields()
        ' Refreshes the name label to match the default warehouse just entered.
        ShowWarehouseName()
    End Sub

    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub

    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
        Try
            ' Focus may fail while the control is not yet shown, so the error is ignored.
            txtPLNo.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ExpandCollapseSearchPanel()
        ' Hiding the search panel moves the results panel up to where the search panel began, and
        ' showing it puts the results 8 pixels below it.
        pnlSearchParms.Visible = Not pnlSearchParms.Visible
        If pnlSearchParms.Visible Then
            pnlSearchResults.Top = pnlSearchParms.Bottom + 8
        Else
            pnlSearchResults.Top = pnlSearchParms.Top
        End If
        ' The results panel fills the rest of the client area less an 8-pixel margin: with the
        ' search panel bottom at 120 and a client height of 600, top is 128 and height is 464.
        pnlSearchResults.Height = Me.ClientSize.Height - pnlSearchResults.Top - 8
    End Sub

    Public Sub OutputGrid()
        ' The output itself is done by the grid control.
        grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' Looks the warehouse up and shows its name. Returns the record, or Nothing when the
    ''' warehouse is not on file.
    ''' </summary>
    Private Function ShowWarehouseName() As MasterfileBroker.WAREHOUSERecord
        ' A blank number skips the server call, so whRec stays Nothing and the label shows "<WH
        ' NOT DEFINED>".
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim whNo As String = Trim(txtWH.Text)
        If Not String.IsNullOrEmpty(whNo) Then
            whRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(TELTANORClass.UserDiNo, whNo))
        End If
        If whRec IsNot Nothing Then
            lblWHName.ForeColor = Color.Blue
            lblWHName.Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
        Else
            lblWHName.ForeColor = Color.Maroon
            lblWHName.Text = "<WH NOT DEFINED>"
        End If
        Return whRec
    End Function

#End Region

#Region "Navigation and actions"

    ''' <summary>
    ''' In a one-line If the statements after the colon are also conditional, so ShowSelectedRecord
    ''' runs only when the grid has rows.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        If grdSearchResults.RowCount > 0 Then grdSearchResults.GoToRow(0) : ShowSelectedRecord(mode)
    End Sub

    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        ' At the first row, or with no current row, nothing happens and no screen opens.
        If grdSearchResults.CurrentRow Is Nothing OrElse grdSearchResults.CurrentRow.Index <= 0 Then Return
        grdSearchResults.GoToRow(grdSearchResults.CurrentRow.Index - 1) : ShowSelectedRecord(mode)
    End Sub

    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        ' At the last row this returns without moving or opening anything.
        If grdSearchResults.CurrentRow Is Nothing OrElse grdSearchResults.CurrentRow.Index >= grdSearchResults.RowCount - 1 Then Return
        grdSearchResults.GoToRow(grdSearchResults.CurrentRow.Index + 1) : ShowSelectedRecord(mode)
    End Sub

    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        If grdSearchResults.RowCount > 0 Then grdSearchResults.GoToRow(grdSearchResults.RowCount - 1) : ShowSelectedRecord(mode)
    End Sub

    ''' <summary>
    ''' Returns Nothing when there is no current row or its Tag is not a pick-list item record; any
    ''' error also yields Nothing.
    ''' </summary>
    Private Function GetSelectedRecord() As MasterfileBroker.PL_ITEMRecord
        Try
            If grdSearchResults.CurrentRow IsNot Nothing Then
                Return TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.PL_ITEMRecord)
            End If
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens frmModifyPL on the item of the current row (reusing a screen already open on it).
    ''' </summary>
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        ' CurrRecord is replaced even when nothing is selected, so after a call with no current
        ' row it is Nothing.
        CurrRecord = GetSelectedRecord()
        If CurrRecord Is Nothing Then Return

        ' If a maintenance screen is already open for this record in this mode, it is restored,
        ' reloaded with the record and focused instead of opening a second one.
        Dim maintScreen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
        If maintScreen IsNot Nothing Then
            If maintScreen.WindowState = FormWindowState.Minimized Then maintScreen.WindowState = FormWindowState.Normal
            maintScreen.CurrMasterfileRecord = CurrRecord
            maintScreen.DisplayData()
            maintScreen.CurrCallingNode = CallingNode
            maintScreen.Focus()
            Return
        End If

        ' A new frmModifyPL is owned by the form that hosts this control and gets the same calling
        ' node.
        Dim frm As New frmModifyPL(Me.FindForm, CurrRecord, mode)
        frm.CurrCallingNode = CallingNode
        frm.ShowForm(Me.FindForm, mode)
    End Sub

    Public Sub LaunchModifyScreen(ByVal sender As Object, ByVal e As EventArgs)
        ' Defaults to True: when CallingNode is Nothing, reading Writable throws, the error is
        ' swallowed and the screen opens in change mode.
        Dim writable As Boolean = True
        Try
            writable = CallingNode.Writable
        Catch ex As Exception
        End Try
        ShowSelectedRecord(IIf(writable, DATA_FORM_MODE.DATA_CHANGE, DATA_FORM_MODE.DATA_INSPECT))
    End Sub

    ''' <summary>
    ''' The Delete action of the main window: asks the user to confirm, deletes the item of the
    ''' current row from its pick list, and removes the row.
    ''' </summary>
    Public Sub LaunchDeleteScreen(ByVal sender As Object, ByVal e As EventArgs)
        ' Checks run in this order: a selected row, write access, not yet filled, no change screen
        ' open on it, then user confirmation; only after all of them is the server called.
        CurrRecord = GetSelectedRecord()
        If CurrRecord Is Nothing Then
            DisplayStatusInMainForm("Please select the pick list item to delete")
            Return
        End If
        Try
            ' A missing calling node does not block the delete; only a node whose Writable is
            ' False does.
            If CallingNode IsNot Nothing AndAlso Not CallingNode.Writable Then
                DisplayStatusInMainForm("You do not have write access to pick lists")
                Return
            End If
        Catch ex As Exception
        End Try

        Dim pl As PL_ITEM = CType(CurrRecord.Value, PL_ITEM)
        ' A non-zero DateFilled marks a filled item, and filled items are refused before any
        ' prompt.
        If Not isZeroDate(pl.DateFilled) Then
            DisplayStatusInMainForm("This pick list item has been filled and can't be deleted")
            Return
        End If
        ' Refusing while a change screen holds the item keeps that screen from working on an item
        ' that has been deleted.
        If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.DATA_CHANGE) Then
            MsgBox("This pick list item is being modified. Please complete that operation first", MsgBoxStyle.Exclamation, "Change in progress")
            Return
        End If
        ' Any answer but Yes, including closing the box, cancels the delete.
        If MsgBox("Delete stock item " & Trim(pl.SkNo) & " of issue " & Trim(pl.IsNo) & " line " & Trim(pl.LineNo) & _
                  " from pick list " & Trim(pl.No) & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm delete") <> MsgBoxResult.Yes Then
            Return
        End If

        ' The item is named for deletion by its district, warehouse, year, pick list, issue, line
        ' and stock numbers, all taken from the record.
        Dim parms As New MasterfileBroker.PicklistItemDeleteRequestParms(pl.DiNo, pl.WhNo, pl.YrNo, pl.No, pl.IsNo, pl.LineNo, pl.SkNo)
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.DeletePicklistItem(EntryPoint._MySocketProxy, parms)
        ' The row is removed and CurrRecord cleared only when the server reports success; on
        ' failure the row stays as it was.
        If result IsNot Nothing AndAlso result.IsSuccessful Then
            RemoveRecordFromGrid(CurrRecord)
            CurrRecord = Nothing
            DisplayStatusInMainForm("The pick list item was deleted")
        Else
            Dim errorMsg As String = "Failed to delete the pick list item"
            ' A non-blank server message is added on a new line of the error box.
            If result IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                errorMsg &= ControlChars.NewLine & "Msg from server: " & Trim(result.ServerMessage)
            End If
            MsgBox(errorMsg, MsgBoxStyle.Critical, "Delete failed")
        End If
    End Sub

    Public Sub InspectStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim rec As MasterfileBroker.PL_ITEMRecord = GetSelectedRecord()
        ' When no stock record can be found, neither menu action does anything.
        Dim stockRec As MasterfileBroker.STOCKRecord = GetStockOf(rec)
        If stockRec IsNot Nothing Then GlobalServerCalls.LaunchStockInspect(Me.FindForm, stockRec)
    End Sub

    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim rec As MasterfileBroker.PL_ITEMRecord = GetSelectedRecord()
        Dim stockRec As MasterfileBroker.STOCKRecord = GetStockOf(rec)
        If stockRec IsNot Nothing Then GlobalServerCalls.LaunchStockTracking(stockRec)
    End Sub

    ''' <summary>
    ''' The item's stock record: the one the search returned with it, else read from the server
    ''' and kept on the item.
    ''' </summary>
    Private Function GetStockOf(ByVal rec As MasterfileBroker.PL_ITEMRecord) As MasterfileBroker.STOCKRecord
        ' With no record, nothing is looked up.
        If rec Is Nothing Then Return Nothing
        ' The stock record is read only when the search did not return one, and is stored on the
        ' item so later inspect or track actions reuse it.
        If rec.TheStockRecord Is Nothing Then
            Dim pl As PL_ITEM = CType(rec.Value, PL_ITEM)
            ' The lookup uses the district of __GlobalDistrict with the item's warehouse, year and
            ' stock number.
            rec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, pl.WhNo, pl.YrNo, pl.SkNo))
        End If
        Return rec.TheStockRecord
    End Function

#End Region

#Region "Event handlers"

    Private Sub tsmModifyPLItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModifyPLItem.Click
        LaunchModifyScreen(sender, e)
    End Sub

    Private Sub tsmDeletePLItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmDeletePLItem.Click
        LaunchDeleteScreen(sender, e)
    End Sub

    Private Sub tsmInspectStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrackStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Double clicks on the column header (row index -1) are ignored.
        If e.RowIndex = -1 Then Exit Sub
        LaunchModifyScreen(sender, e)
    End Sub

    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdSearchResults.KeyDown
        ' Enter opens the current item and Delete starts the delete checks; both keys are marked
        ' handled so the grid does not also act on them.
        If e.KeyCode = Keys.Enter Then
            LaunchModifyScreen(sender, e)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            LaunchDeleteScreen(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A right click selects the row under the mouse and opens the row menu.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdSearchResults.MouseUp
        ' Only the right button opens the row menu; other clicks are left to the grid.
        If e.Button <> MouseButtons.Right Then Return
        Dim hitTestInfo As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
        ' Clicks on headers or empty space open no menu, so the menu always acts on a real row.
        If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
            grdSearchResults.GoToRow(hitTestInfo.RowIndex)
            Dim writable As Boolean = True
            Try
                writable = CallingNode.Writable
            Catch ex As Exception
            End Try
            ' The Delete item follows the node's Writable flag and stays enabled when there is no
            ' node, matching the default in LaunchModifyScreen.
            tsmDeletePLItem.Enabled = writable
            cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub SearchField_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtWH.KeyDown, txtFY.KeyDown, txtPLNo.KeyDown, txtIssueNo.KeyDown, txtLineNo.KeyDown, txtStockNo.KeyDown
        ' Enter in any of the six search boxes runs the search, and the key is marked handled.
        If e.KeyCode = Keys.Enter Then
            PerformSearch()
            e.Handled = True
        End If
    End Sub

    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtWH.Validated
        ' After formatting, the warehouse name is looked up again so the label follows each change
        ' to the number.
        VirtualReportForm.ValidateNumericValues(txtWH, e)
        ShowWarehouseName()
    End Sub

    Private Sub NumericField_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtFY.Validated, txtPLNo.Validated, txtIssueNo.Validated, txtLineNo.Validated, txtStockNo.Validated
        ' The sender is the box that lost focus, so one handler formats whichever of the five
        ' boxes changed.
        VirtualReportForm.ValidateNumericValues(sender, e)
    End Sub

#End Region

End Class
