' The ucStockItemSearch control turns its search screen into a stock item search and lets the user
' step through the results. SavePresets writes every criterion on the screen into __globalPreset
' as bulk tags and saves them. PerformSearch reads the same controls into a StockSearchParms, runs
' GetStockItems, then sorts the results and loads them into grdSearchResults. The four Show*
' navigation methods move the grid's current row and call ShowSelectedRecord, which opens a
' maintenance screen for that row's record. LaunchAddScreen does the same for a new empty record,
' and both share CurrRecord and CallingNode.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

    'Method: SavePresets
    '   a.  Purpose:        This method saves the user's current selection criteria for future use
    '                       when the use wishes to perform a stock search using the same selection
    '                       criteria.
    '---------------------------------------------------------------------------------
    Public Sub SavePresets()
        ' These locals are reused by all three range loops below, and each loop overwrites them on
        ' every pass.
        Dim i As Integer
        Dim strLabelFromName As String
        Dim strLabelToName As String
        Dim txtFromBox As TELTANORTextBox
        Dim txtToBox As TELTANORTextBox

        '   Save the user's current selection criteria as bulk tags
        With __globalPreset
            ' Only the warehouse tag passes True as the third argument; every other tag passes
            ' False.
            .AddBulkTagValue("wh", txtWarehouse.Text, True)
            .AddBulkTagValue("fy", txtFY.Text, False)
            ' Both combo boxes are stored by SelectedIndex rather than by item or tag, so a saved
            ' preset depends on the list order. An empty selection is stored as "-1".
            .AddBulkTagValue("cmbsta", cmbStatus.SelectedIndex.ToString, False)
            .AddBulkTagValue("cmbcat", cmbCatFlag.SelectedIndex.ToString, False)
            .AddBulkTagValue("addby", txtAddedBy.Text, False)
            .AddBulkTagValue("chgby", txtLastChangedBy.Text, False)
            .AddBulkTagValue("usedby", txtLastUsedBy.Text, False)
            .AddBulkTagValue("lastpo", txtLastPONo.Text, False)
            .AddBulkTagValue("lastvn", txtLastVendorNo.Text, False)
            .AddBulkTagValue("txtuoo", txtUOO.Text, False)
            .AddBulkTagValue("txtuoi", txtUOI.Text, False)
            .AddBulkTagValue("desc", txtDescription.Text, False)
            .AddBulkTagValue("aupfr", txtAUPFrom.Text, False)
            .AddBulkTagValue("aupto", txtAUPTo.Text, False)
            .AddBulkTagValue("cupfr", txtCUPFrom.Text, False)
            .AddBulkTagValue("cupto", txtCUPTo.Text, False)
            ' Check box states are stored through BooleanToHPYesNo rather than as .NET Boolean
            ' text.
            .AddBulkTagValue("shdesc", BooleanToHPYesNo(chkShortDesc.Checked, False), False)
            .AddBulkTagValue("lndesc", BooleanToHPYesNo(chkLongDesc.Checked, False), False)
            .AddBulkTagValue("exdesc", BooleanToHPYesNo(chkExtDesc.Checked, False), False)
            .AddBulkTagValue("addlwh", BooleanToHPYesNo(chkSearchAddlWHLocators.Checked, False), False)
            ' Dates are stored as CCYYMMDD strings. PerformSearch, by contrast, passes
            ' DateOnScreen values directly.
            .AddBulkTagValue("lodatefr", getCCYYMMDDStringFromDate(dtpLastOrderDateFrom.DateOnScreen), False)
            .AddBulkTagValue("lodateto", getCCYYMMDDStringFromDate(dtpLastOrderDateTo.DateOnScreen), False)
            .AddBulkTagValue("lrdatefr", getCCYYMMDDStringFromDate(dtpLastReceiptDateFrom.DateOnScreen), False)
            .AddBulkTagValue("lrdateto", getCCYYMMDDStringFromDate(dtpLastReceiptDateTo.DateOnScreen), False)

            '   Process the stock number and stock class ranges
            For i = 1 To 5
                strLabelFromName = "txtStockNoFrom_"
                strLabelToName = "txtStockNoTo_"
                txtFromBox = CType(grpStockNoRange.Controls.Item(strLabelFromName & i.ToString), TELTANORTextBox)
                txtToBox = CType(grpStockNoRange.Controls.Item(strLabelToName & i.ToString), TELTANORTextBox)
                If Not txtFromBox Is Nothing Then .AddBulkTagValue("snfr_" & i.ToString, txtFromBox.Text, False)
                If Not txtToBox Is Nothing Then .AddBulkTagValue("snto_" & i.ToString, txtToBox.Text, False)
            Next i
            For i = 1 To 5
                strLabelFromName = "txtStockClassFrom_"
                strLabelToName = "txtStockClassTo_"
                txtFromBox = CType(grpStockClassRange.Controls.Item(strLabelFromName & i.ToString), TELTANORTextBox)
                txtToBox = CType(grpStockClassRange.Controls.Item(strLabelToName & i.ToString), TELTANORTextBox)
                If Not txtFromBox Is Nothing Then .AddBulkTagValue("scfr_" & i.ToString, txtFromBox.Text, False)
                If Not txtToBox Is Nothing Then .AddBulkTagValue("scto_" & i.ToString, txtToBox.Text, False)
            Next i
            ' The warehouse locator group has ten from/to pairs, giving tags "whlfr_1" through
            ' "whlto_10". The stock number and class groups have five pairs each.
            For i = 1 To 10
                strLabelFromName = "txtWHLocatorFrom_"
                strLabelToName = "txtWHLocatorTo_"
                txtFromBox = CType(grpWHLocatorRange.Controls.Item(strLabelFromName & i.ToString), TELTANORTextBox)
                txtToBox = CType(grpWHLocatorRange.Controls.Item(strLabelToName & i.ToString), TELTANORTextBox)
                If Not txtFromBox Is Nothing Then .AddBulkTagValue("whlfr_" & i.ToString, txtFromBox.Text, False)
                If Not txtToBox Is Nothing Then .AddBulkTagValue("whlto_" & i.ToString, txtToBox.Text, False)
            Next i
            ' This runs only after every tag above has been added. It saves under key "SKLU" for
            ' the current user's UserDiNo with "0001".
            .SaveBulkTags(__globalPresetSystem, "SKLU", TELTANORClass.UserDiNo, "0001")
        End With
    End Sub

    'Method: OutputGrid
    '   a.  Purpose: This method retrieves all rows and columns that are visible within the
    '                data grid and then outputs them.
    '---------------------------------------------------------------------------------
    Public Sub OutputGrid()
        ' Output is handled entirely by the grid's own OutputGrid.
        grdSearchResults.OutputGrid()
    End Sub

    'Method: ShowFirst
    '   a.  Purpose:            To display the first record in the search result set
    '---------------------------------------------------------------------------------
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            ' An empty or unpopulated grid makes this a no-op, so no screen is opened.
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If

        End With
    End Sub

    'Method: ShowPrevious
    '   a.  Purpose:            To display the previous record in the search result set
    '---------------------------------------------------------------------------------
    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim lngCurrRow As Integer = .GetCurrentRow()
                ' Navigation does not wrap: on the first row nothing happens and no screen is
                ' refreshed.
                If lngCurrRow <> 0 Then
                    .GoToRow(lngCurrRow - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub

    'Method: ShowNext
    '   a.  Purpose:            To display the next record in the search result set
    '---------------------------------------------------------------------------------
    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim lngCurrRow As Integer = .GetCurrentRow()
                ' Navigation does not wrap: with RowCount 5 and the current row at 4, the call
                ' does nothing.
                If lngCurrRow <> (.RowCount - 1) Then
                    .GoToRow(lngCurrRow + 1)
                    ShowSelectedRecord(mode)
                End If
            End If

        End With
    End Sub

    'Method: ShowLast
    '   a.  Purpose:            To display the last record in the searh result set
    '---------------------------------------------------------------------------------
    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    'Method: LaunchAddScreen
    '   a.  Purpose:            To display the form to add a stock item
    '---------------------------------------------------------------------------------
    Public Sub LaunchAddScreen()
        ' The new empty record is stored in CurrRecord first, so whichever screen is shown below
        ' edits that same object.
        CurrRecord = New MasterfileBroker.STOCKRecord
        Dim frmAddScreen As frmMasterfileMaintenanceFormBase
        frmAddScreen = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.MODE_ADD)

        ' If a screen is returned, it is restored from minimized, given the new record,
        ' redisplayed and focused. Otherwise a new frmStockItemInfo owned by the containing form
        ' is opened in add mode.
        If Not frmAddScreen Is Nothing Then
            If frmAddScreen.WindowState = FormWindowState.Minimized Then
                frmAddScreen.WindowState = FormWindowState.Normal
            End If
            frmAddScreen.CurrMasterfileRecord = CurrRecord
            frmAddScreen.DisplayData()
            frmAddScreen.Focus()
        Else
            Dim frmStockItemAddScreen As New frmStockItemInfo(Me.FindForm, CurrRecord)
            frmStockItemAddScreen.ShowForm(Me.FindForm, DATA_FORM_MODE.MODE_ADD)
        End If
    End Sub

    'Method: ShowSelectedRecord
    '   a.  Purpose:            Displays information about a selected stock item record from
    '                           the search results grid
    '---------------------------------------------------------------------------------
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        Dim frmMaintScreen As frmMasterfileMaintenanceFormBase
        ' In add mode the grid is not read and CurrRecord is used as it stands, for example the
        ' empty record set by LaunchAddScreen.
        If mode <> DATA_FORM_MODE.MODE_ADD Then
            Try
                ' Each grid row carries its STOCKRecord in Tag. A bad row index or a Tag of
                ' another type throws, which ends the method quietly without opening anything. A
                ' Nothing Tag leaves CurrRecord Nothing and is skipped below.
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.STOCKRecord)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If Not CurrRecord Is Nothing Then
            frmMaintScreen = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
            If Not frmMaintScreen Is Nothing Then
                If frmMaintScreen.WindowState = FormWindowState.Minimized Then
                    frmMaintScreen.WindowState = FormWindowState.Normal
                End If
                frmMaintScreen.CurrMasterfileRecord = CurrRecord
                frmMaintScreen.DisplayData()
                ' The existing screen receives CallingNode after DisplayData, whereas a new screen
                ' receives it before ShowForm.
                frmMaintScreen.CurrCallingNode = CallingNode
                frmMaintScreen.Focus()
            Else

                Dim frmStockItemMaintScreen As frmStockItemInfo = New frmStockItemInfo(Me.FindForm(), CurrRecord, mode)
                frmStockItemMaintScreen.CurrCallingNode = CallingNode
                frmStockItemMaintScreen.ShowForm(Me.FindForm)
            End If
        End If
    End Sub

    'Variables for Properties

    'Property procedures
    Public Property SearchPerformed() As Boolean
        Get
            ' PerformSearch sets this to True once validation passes, even when the search then
            ' returns no rows.
            Return _SearchPerformed
        End Get
        Set(ByVal Value As Boolean)
            _SearchPerformed = Value
        End Set
    End Property

    'Method: PerformSearch
    '   a.  Purpose:            To perform an inventory stock item search
    '---------------------------------------------------------------------------------
    Public Sub PerformSearch()

        ' SearchArray holds the broker's results as MasterfileRecordBase items and stays Nothing
        ' if GetStockItems returns nothing.
        Dim SearchParms As MasterfileBroker.StockSearchParms
        Dim SearchArray() As MasterfileRecordBase

        'Clear status bar
        DisplayStatusInMainForm(Nothing)

        'Make sure something was entered as a search parameter
        If Not ValidateSearchParms() Then Exit Sub

        'Flag search as performed
        SearchPerformed = True

        'Populate the search parmameters object
        SearchParms = New MasterfileBroker.StockSearchParms
        ' Every criterion is copied from the controls; blank text boxes are passed as empty
        ' strings rather than left unset.
        With SearchParms
            'Get the fiscal year
            .FY = getFullYear(txtFY.Text)

            'Get the warehouse no
            .WarehouseNo = txtWarehouse.Text
            ' Status is sent as the selected item's tag, while SavePresets stores the combo's
            ' index.
            .Status = GetSelectedListItemTag(cmbStatus)

            Dim strLabelFromName As String = Nothing
            Dim txtFromBox As TELTANORTextBox = Nothing
            Dim strLabelToName As String = Nothing
            Dim txtToBox As TELTANORTextBox = Nothing

            ' A single loop fills all three ranges. Locators use all ten passes, while stock
            ' numbers and classes use only i = 0 to 4. The array column is i and the control
            ' suffix is i + 1, so i = 2 reads "txtStockNoFrom_3" into StockNoRange(0, 2). Every
            ' named box must exist here, because .Text is read without a Nothing check.
            For i As Integer = 0 To 9
                If i <= 4 Then
                    'Get the Stock Number range
                    strLabelFromName = "txtStockNoFrom_" & (i + 1).ToString
                    txtFromBox = CType(grpStockNoRange.Controls.Item(strLabelFromName), TELTANORTextBox)
                    strLabelToName = "txtStockNoTo_" & (i + 1).ToString
                    txtToBox = CType(grpStockNoRange.Controls.Item(strLabelToName), TELTANORTextBox)
                    ' Row 0 of each range array holds the From value and row 1 holds the To value.
                    .StockNoRange(0, i) = txtFromBox.Text
                    .StockNoRange(1, i) = txtToBox.Text

                    'Get the S/K class range
                    strLabelFromName = "txtStockClassFrom_" & (i + 1).ToString
                    txtFromBox = CType(grpStockClassRange.Controls.Item(strLabelFromName), TELTANORTextBox)
                    strLabelToName = "txtStockClassTo_" & (i + 1).ToString
                    txtToBox = CType(grpStockClassRange.Controls.Item(strLabelToName), TELTANORTextBox)
                    .StockClassRange(0, i) = txtFromBox.Text
                    .StockClassRange(1, i) = txtToBox.Text
                End If

                'Get the warehouse locator range
                strLabelFromName = "txtWHLocatorFrom_" & (i + 1).ToString
                txtFromBox = CType(grpWHLocatorRange.Controls.Item(strLabelFromName), TELTANORTextBox)
                strLabelToName = "txtWHLocatorTo_" & (i + 1).ToString
                txtToBox = CType(grpWHLocatorRange.Controls.Item(strLabelToName), TELTANORTextBox)
                .WarehouseLocatorRange(0, i) = txtFromBox.Text
                .WarehouseLocatorRange(1, i) = txtToBox.Text
            Next i

            .AddedBy = txtAddedBy.Text
            .LastChangedBy = txtLastChangedBy.Text
            .LastUsedBy = txtLastUsedBy.Text
            .LastPONumberUsed = txtLastPONo.Text
            .LastVendorUsed = txtLastVendorNo.Text
            .DescSearchFlag = chkLongDesc.Checked
            .ShortDescSearchFlag = chkShortDesc.Checked
            .ExtDescSearchFlag = chkExtDesc.Checked

            .Description = txtDescription.Text
            .UnitOfIssue = txtUOI.Text
            .UnitOfOrder = txtUOO.Text
            ' Double.MinValue marks a price bound that was not entered. It stays in place when the
            ' text is blank or not numeric, so "abc" gives MinValue while "12.5" gives 12.5.
            .AUPStart = Double.MinValue
            .AUPEnd = Double.MinValue
            .CUPStart = Double.MinValue
            .CUPEnd = Double.MinValue

            ' Conversion errors are swallowed so that a value IsNumeric accepts but CType cannot
            ' convert keeps the MinValue marker.
            Try
                If IsNumeric(txtAUPFrom.Text) Then .AUPStart = CType(txtAUPFrom.Text, Double)
            Catch ex As Exception
            End Try

            Try
                If IsNumeric(txtAUPTo.Text) Then .AUPEnd = CType(txtAUPTo.Text, Double)
            Catch ex As Exception
            End Try

            Try
                If IsNumeric(txtCUPFrom.Text) Then .CUPStart = CType(txtCUPFrom.Text, Double)
            Catch ex As Exception
            End Try

            Try
                If IsNumeric(txtCUPTo.Text) Then .CUPEnd = CType(txtCUPTo.Text, Double)
            Catch ex As Exception
            End Try

            .LastOrderDateStart = dtpLastOrderDateFrom.DateOnScreen
            .LastOrderDateEnd = dtpLastOrderDateTo.DateOnScreen
            .LastReceiptDateStart = dtpLastReceiptDateFrom.DateOnScreen
            .LastReceiptDateEnd = dtpLastReceiptDateTo.DateOnScreen
            .SearchAddtlWHLocators = chkSearchAddlWHLocators.Checked
            ' The site number is left-padded with zeros to four characters, so "7" becomes "0007";
            ' a longer value is left as is.
            .DefaultSite = __GlobalSite.No.PadLeft(4, "0"c)
            .callingContext = "SK"

            ' TryCast yields Nothing when the selected item's tag is not a String, or when nothing
            ' is selected.
            .IncludeFlag = TryCast(GetSelectedListItemTag(cmbCatFlag), String)

        End With

        ' EnterSearchMode and ExitSearchMode bracket the broker call on the main form.
        EntryPoint._mainForm.EnterSearchMode()
        SearchArray = GetStockItems(SearchParms)
        EntryPoint._mainForm.ExitSearchMode()

        'Clear the grid
        grdSearchResults.ClearGrid()

        'Output the results
        If (Not SearchArray Is Nothing) Then
            ' Both a Nothing result and an empty array end in the same "No records found" status.
            If SearchArray.Length > 0 Then

                'Sort the results before adding them the grid (based on default sort order)
                Array.Sort(SearchArray, SearchArray(0))

                'Display results in grid
                DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(SearchArray)
                ' The status shows the sorted array's length, for example "12 record(s) found".
                DisplayStatusInMainForm(SearchArray.Length.ToString & " record(s) found")
            Else
                'Tell the user no records were found
                DisplayStatusInMainForm("No records found")
            End If
        Else
            'Tell the user no records were found
            DisplayStatusInMainForm("No records found")
        End If

    End Sub

End Class
