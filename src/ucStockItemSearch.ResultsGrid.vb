' Search results for stock items are shown in a grid, refreshed for one row or removed, alongside
' the search panel that is collapsed, expanded and reset around them. DisplaySearchResults fills
' one row per record and stores a new STOCKRecord in each row's Tag. UpdateRecordOnGrid and
' RemoveRecordFromGrid later find a row by comparing that Tag object by reference. A load counter,
' _loadGeneration, is raised by every clear and every new load. A load in progress checks it after
' each record's server lookups and stops as soon as it changes. The toolbar button's image is the
' only record of whether the panel is collapsed.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports teltanor = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases

Partial Public Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Nothing happens for a null record or an empty grid. Otherwise the matching row is rewritten
    ''' in place from the record's STOCK value, and the row's visibility is set again from the
    ''' status filter.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing OrElse grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub

        Dim r As New MasterfileBroker.STOCKRecord
        Dim s As STRSYS.STOCK
        Dim showRec As Boolean
        Dim whNo As String
        Dim scNo As String
        Dim scNm As String
        Dim scName As New Dictionary(Of String, String)
        Dim outClass As MasterfileBroker.STOCK_CLASSRecord

        Dim ld As STRSYS.STOCK_CLASS
        Dim i As Integer
        Dim lastVendorNo As String
        Dim lastVendorNm As String
        Dim lastVendorName As New Dictionary(Of String, String)
        Dim outVend As MasterfileBroker.VENDORRecord
        Dim lv As GLDSYS.VENDOR

        s = DirectCast(rec.Value, STRSYS.STOCK)
        showRec = True
        ' The status filter only acts for combo indexes 0 and 1. Index 0 hides status "D" and
        ' index 1 shows only "D". For example, a "D" item under index 0 is rewritten but hidden,
        ' while any other index leaves every row visible.
        If cmbStatus.SelectedIndex >= 0 AndAlso cmbStatus.SelectedIndex < 2 Then
            If cmbStatus.SelectedIndex = 0 AndAlso Trim(s.Status) = "D" Then showRec = False
            If cmbStatus.SelectedIndex = 1 AndAlso Trim(s.Status) <> "D" Then showRec = False

        End If

        ' The name caches are new on every call. Each call therefore asks the server at most once
        ' for the class and once for the vendor of the one row it updates.
        whNo = Nothing
        scName = New Dictionary(Of String, String)
        scNo = Nothing
        scNm = Nothing
        lastVendorName = New Dictionary(Of String, String)
        lastVendorNo = Nothing
        lastVendorNm = Nothing

        ' Rows are scanned from the top and the scan stops at the first row whose Tag is not a
        ' MasterfileRecordBase. A tagged row after an untagged one is never reached.
        For i = 0 To grdSearchResults.RowCount - 1
            Dim r2 As MasterfileRecordBase
            Dim numPrecision As Integer
            r2 = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If r2 Is Nothing Then Exit For
            ' The match is by object identity, not by stock number. The caller must pass the very
            ' object held in the row's Tag.
            If rec Is r2 Then
                ' The row gets a fresh STOCKRecord over the same Value, and the Tag is swapped to
                ' it below. After this call the object that was passed in no longer matches the
                ' row.
                r = New MasterfileBroker.STOCKRecord(rec.Value)
                If r Is Nothing Then
                    Exit For
                Else
                    s = DirectCast(r.Value, STRSYS.STOCK)
                End If
                With grdSearchResults
                    whNo = getFormattedNumericValue(s.WhNo, 0, 2, False)
                    scNo = getFormattedNumericValue(s.ScNo.ToString, 0, 2, False)
                    ' Class names are cached by class number alone, while the query also sends the
                    ' warehouse number. A missing class is cached as an empty name, so it is not
                    ' queried again.
                    If scName.ContainsKey(scNo) = False Then
                        outClass = DirectCast(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, whNo, scNo)), MasterfileBroker.STOCK_CLASSRecord)
                        If Not outClass Is Nothing Then
                            ld = DirectCast(outClass.Value, STRSYS.STOCK_CLASS)
                            scNm = Trim(ld.Name)
                        Else
                            scNm = ""
                        End If
                        scName.Add(scNo, scNm)
                    Else
                        scNm = scName.Item(scNo)
                    End If

                    'giving lastVendor value
                    lastVendorNo = getFormattedNumericValue(s.LastVendor.ToString, 0, 6, False)
                    ' A last vendor that formats to all zeros means no vendor. Both vendor cells
                    ' get Nothing, and the lookup is skipped by jumping to the grid update.
                    If lastVendorNo = "000000" Then
                        lastVendorNo = Nothing
                        lastVendorNm = Nothing
                        GoTo proceedWithPopulatingGrid
                    End If
                    If lastVendorName.ContainsKey(lastVendorNo) = False Then
                        ' A vendor the server does not return is shown with an empty name and
                        ' cached that way.
                        outVend = DirectCast(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, lastVendorNo)), MasterfileBroker.VENDORRecord)
                        If Not outVend Is Nothing Then
                            lv = DirectCast(outVend.Value, GLDSYS.VENDOR)
                            lastVendorNm = Trim(lv.Name)
                        Else
                            lastVendorNm = ""
                        End If
                        lastVendorName.Add(lastVendorNo, lastVendorNm)
                    Else
                        lastVendorNm = lastVendorName.Item(lastVendorNo)
                    End If
proceedWithPopulatingGrid:
                    ' Quantities get two decimals when __IsQDBI is set and none otherwise. Prices
                    ' below always use four decimals through "#0.0000".
                    numPrecision = CInt(IIf(__IsQDBI, 2, 0))
                    'UPDATE 
                    .SetCellValue(0, i, s.Status)
                    .SetCellValue(1, i, getFormattedNumericValue(s.No, 0, 6, False))
                    .SetCellValue(2, i, s.Desc)
                    .SetCellValue(3, i, getFormattedNumericValue(s.ScNo, 0, 2, False))
                    .SetCellValue(4, i, scNm)
                    .SetCellValue(5, i, s.WlNo)
                    .SetCellValue(6, i, formatNumericString(s.AvgUnitPrice, "#0.0000"))
                    .SetCellValue(7, i, formatNumericString(s.ChgUnitPrice, "#0.0000"))
                    .SetCellValue(8, i, s.UnitIssue)
                    .SetCellValue(9, i, getFormattedNumericValue(s.RatioUoi, numPrecision, 9, True))
                    .SetCellValue(10, i, s.UnitOrder)
                    .SetCellValue(11, i, getFormattedNumericValue(s.RatioUoo, numPrecision, 9, True))
                    .SetCellValue(14, i, getFormattedNumericValue(s.InitInventory, numPrecision, 9, True))
                    .SetCellValue(15, i, formatNumericString(s.InitAup, "#0.0000"))
                    .SetCellValue(16, i, getFormattedNumericValue(s.Orders, numPrecision, 9, True))
                    .SetCellValue(17, i, getFormattedNumericValue(s.OnOrder, numPrecision, 9, True))
                    .SetCellValue(18, i, getFormattedNumericValue(s.OnBorder, numPrecision, 9, True))
                    .SetCellValue(19, i, getFormattedNumericValue(s.Cancelled, numPrecision, 9, True))
                    .SetCellValue(20, i, getFormattedNumericValue(s.ReceiptsUoo, numPrecision, 9, True))
                    .SetCellValue(21, i, getFormattedNumericValue(s.ReceiptsUoi, numPrecision, 9, True))
                    .SetCellValue(22, i, getFormattedNumericValue(s.Adjustments, numPrecision, 9, True))
                    .SetCellValue(23, i, getFormattedNumericValue(s.Issued, numPrecision, 9, True))
                    .SetCellValue(24, i, getFormattedNumericValue(s.IssuedBissue, numPrecision, 9, True))
                    .SetCellValue(25, i, getFormattedNumericValue(s.Credits, numPrecision, 9, True))
                    .SetCellValue(26, i, getFormattedNumericValue(s.EncIssues, numPrecision, 9, True))
                    .SetCellValue(27, i, getFormattedNumericValue(s.EncBissues, numPrecision, 9, True))
                    .SetCellValue(28, i, getFormattedNumericValue(s.ReOrder, numPrecision, 9, True))
                    .SetCellValue(29, i, getFormattedNumericValue(s.MaxOnhand, numPrecision, 9, True))
                    .SetCellValue(30, i, getFormattedNumericValue(s.MaxOborder, numPrecision, 9, True))
                    .SetCellValue(31, i, getFormattedNumericValue(s.LowIssue, numPrecision, 9, True))
                    .SetCellValue(32, i, getFormattedNumericValue(s.HighIssue, numPrecision, 9, True))
                    .SetCellValue(33, i, getFormattedNumericValue(s.MaxIssue, numPrecision, 9, True))
                    .SetCellValue(34, i, getFormattedNumericValue(s.MaxIbissue, numPrecision, 9, True))
                    ' A zero date leaves its cell untouched, so the previous value stays on
                    ' screen. The same holds for the receipt date below.
                    If Not isZeroDate(s.LastOrderDate) Then
                        .SetCellValue(35, i, getDateInStandardTELTANORFomat(s.LastOrderDate))
                    End If
                    .SetCellValue(36, i, formatNumericString(s.LastOrderPrice, "#0.0000"))
                    If Not isZeroDate(s.LastRecDate) Then
                        .SetCellValue(37, i, GetDateInStandardTELTANORFomat(s.LastRecDate))
                    End If
                    .SetCellValue(38, i, FormatNumericString(s.LastRecPrice, "#0.0000"))

                    .SetCellValue(39, i, s.LastPoNo)
                    .SetCellValue(40, i, lastVendorNo)
                    .SetCellValue(41, i, lastVendorNm)

                    Dim cnt As Integer
                    ' Columns 42 to 46 take PriorFyNetIssues entries 0 to 4, so column 44 shows
                    ' entry 2. The BAD_PRIORFY_VALUE marker empties the cell. Without __IsQDBI,
                    ' CLng rounds half to even, so 12.5 shows "12" and 13.5 shows "14". With it,
                    ' 12.5 shows "12.50".
                    For cnt = 42 To 46
                        Dim issues As Double = s.PriorFyNetIssues(cnt - 42)
                        If issues <> BAD_PRIORFY_VALUE Then
                            If __IsQDBI Then
                                .SetCellValue(cnt, i, Format(issues, "#0.00"))
                            Else
                                .SetCellValue(cnt, i, CLng(issues).ToString())
                            End If
                        Else
                            .SetCellValue(cnt, i, Nothing)
                        End If
                    Next
                    .SetCellValue(47, i, s.OprIdAdd)
                    .SetCellValue(48, i, GetDateInStandardTELTANORFomat(s.DateAdded))
                    .SetCellValue(49, i, s.OprIdChg)
                    .SetCellValue(50, i, GetDateInStandardTELTANORFomat(s.DateChged))
                    .SetCellValue(51, i, MakeTime(s.TimeStamp))
                    .SetCellValue(52, i, s.CatFlag)
                    'save tag and adjust visibility

                    grdSearchResults.Rows(i).Tag = r
                    grdSearchResults.Rows(i).Visible = showRec
                    ' Any exception from moving to the row is swallowed, so the rewritten cells
                    ' and Tag still stand.
                    Try
                        .GoToRow(i)
                    Catch ex As Exception
                        'ignore
                    End Try
                End With
                ' Only the first matching row is updated.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The row is found the same way as in UpdateRecordOnGrid: by reference against each row's Tag,
    ''' stopping at the first untagged row. Only the first match is removed, and a record with no
    ''' match changes nothing.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing OrElse grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub

        For i = 0 To grdSearchResults.RowCount - 1
            Dim r2 As MasterfileRecordBase
            r2 = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If r2 Is Nothing Then Exit For
            If rec Is r2 Then
                grdSearchResults.RemoveRow(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The grid is cleared and the load counter raised before anything else. A null array therefore
    ''' still empties the grid and cancels any load already running.
    ''' </summary>
    Public Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        With grdSearchResults
            .ClearGrid()
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If searchResults Is Nothing Then Exit Sub
            Dim numRecs As Integer = 0
            Dim whNo As String = Nothing
            Dim scName As New Dictionary(Of String, String)
            Dim scNo As String = Nothing
            Dim scNm As String = Nothing
            Dim lastVendorNo As String = Nothing
            Dim lastVendorName As New Dictionary(Of String, String)
            Dim lastVendorNm As String = Nothing

            Try
                ' Automatic column sizing is off while rows are added, then sized once at the end
                ' and switched back on. Without this, every cell write could trigger a resize.
                grdSearchResults.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Catch ex As Exception
            End Try

            For Each rec In searchResults
                Dim r As MasterfileBroker.STOCKRecord
                Dim s As STRSYS.STOCK
                Dim outClass As MasterfileBroker.STOCK_CLASSRecord

                ' Each input record must be a STOCKRecord, or the DirectCast on the next line
                ' throws. Its quantity info is carried over to the new record because the
                ' constructor is given only the Value.
                r = New MasterfileBroker.STOCKRecord(rec.Value)
                r.StockQuantityInfo = DirectCast(rec, MasterfileBroker.STOCKRecord).StockQuantityInfo
                If r Is Nothing Then Continue For

                ' The status text counts from one, so the third record of 40 shows "Displaying 3
                ' of 40 record(s)".
                DisplayStatusInMainForm("Displaying " & (numRecs + 1).ToString() & " of " & searchResults.Length & " record(s)")
                ' Pumping messages keeps the form responsive during long loads. It also lets a
                ' clear or a new search run in the middle of this loop.
                Application.DoEvents()

                s = DirectCast(r.Value, STRSYS.STOCK)
                whNo = getFormattedNumericValue(s.WhNo, 0, 2, False)
                'if their is any change in the warehouse, then the class will be changed
                'i store the class name in a dictionary table so we don't have to query the database everytime
                scNo = getFormattedNumericValue(s.ScNo.ToString, 0, 2, False)
                ' The cache lives for the whole load, so rows that share a class number cost one
                ' server query in total.
                If scName.ContainsKey(scNo) = False Then
                    outClass = DirectCast(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, whNo, scNo)), MasterfileBroker.STOCK_CLASSRecord)
                    If Not outClass Is Nothing Then
                        Dim ld As STRSYS.STOCK_CLASS = DirectCast(outClass.Value, STRSYS.STOCK_CLASS)
                        scNm = Trim(ld.Name)
                    Else
                        scNm = ""
                    End If
                    scName.Add(scNo, scNm)
                Else
                    scNm = scName.Item(scNo)
                End If

                'giving lastVendor value
                lastVendorNo = getFormattedNumericValue(s.LastVendor.ToString, 0, 6, False)
                ' As in UpdateRecordOnGrid, an all-zero vendor skips the lookup and leaves both
                ' vendor cells as Nothing.
                If lastVendorNo = "000000" Then
                    lastVendorNo = Nothing
                    lastVendorNm = Nothing
                    GoTo proceedWithPopulatingGrid
                End If
                If lastVendorName.ContainsKey(lastVendorNo) = False Then
                    Dim outVend As MasterfileBroker.VENDORRecord
                    Dim lv As GLDSYS.VENDOR
                    outVend = DirectCast(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, lastVendorNo)), MasterfileBroker.VENDORRecord)
                    If Not outVend Is Nothing Then
                        lv = DirectCast(outVend.Value, GLDSYS.VENDOR)
                        lastVendorNm = Trim(lv.Name)
                    Else
                        lastVendorNm = ""
                    End If
                    lastVendorName.Add(lastVendorNo, lastVendorNm)
                Else
                    lastVendorNm = lastVendorName.Item(lastVendorNo)
                End If
proceedWithPopulatingGrid:

                ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                If gen <> _loadGeneration OrElse .RowCount <> numRecs Then Exit Sub
                ' The new row is appended at index numRecs, which every cell write below relies
                ' on.
                .AddRow()
                'assign data from database 
                ' 2 when __IsQDBI is set, 0 otherwise. It is passed as the second argument to
                ' every quantity format below.
                Dim numPrecision As Integer = CInt(IIf(__IsQDBI, 2, 0))
                .SetCellValue(0, numRecs, s.Status)
                .SetCellValue(1, numRecs, getFormattedNumericValue(s.No, 0, 6, False))
                .SetCellValue(2, numRecs, s.Desc)
                .SetCellValue(3, numRecs, getFormattedNumericValue(s.ScNo, 0, 2, False))
                .SetCellValue(4, numRecs, scNm)
                .SetCellValue(5, numRecs, s.WlNo)
                .SetCellValue(6, numRecs, formatNumericString(s.AvgUnitPrice, "#0.0000"))
                .SetCellValue(7, numRecs, formatNumericString(s.ChgUnitPrice, "#0.0000"))
                .SetCellValue(8, numRecs, s.UnitIssue)
                .SetCellValue(9, numRecs, getFormattedNumericValue(s.RatioUoi, numPrecision, 9, True))
                .SetCellValue(10, numRecs, s.UnitOrder)
                .SetCellValue(11, numRecs, getFormattedNumericValue(s.RatioUoo, numPrecision, 9, True))
                ' Shelf and hand quantities come from the carried-over StockQuantityInfo rather
                ' than the STOCK value. Only this method writes columns 12 and 13.
                .SetCellValue(12, numRecs, getFormattedNumericValue(r.StockQuantityInfo.StockOnShelf, numPrecision, 9, True))
                .SetCellValue(13, numRecs, getFormattedNumericValue(r.StockQuantityInfo.StockOnHand, numPrecision, 9, True))
                .SetCellValue(14, numRecs, getFormattedNumericValue(s.InitInventory, numPrecision, 9, True))
                .SetCellValue(15, numRecs, formatNumericString(s.InitAup, "#0.0000"))
                .SetCellValue(16, numRecs, getFormattedNumericValue(s.Orders, numPrecision, 9, True))
                .SetCellValue(17, numRecs, getFormattedNumericValue(s.OnOrder, numPrecision, 9, True))
                .SetCellValue(18, numRecs, getFormattedNumericValue(s.OnBorder, numPrecision, 9, True))
                .SetCellValue(19, numRecs, getFormattedNumericValue(s.Cancelled, numPrecision, 9, True))
                .SetCellValue(20, numRecs, getFormattedNumericValue(s.ReceiptsUoo, numPrecision, 9, True))
                .SetCellValue(21, numRecs, getFormattedNumericValue(s.ReceiptsUoi, numPrecision, 9, True))
                .SetCellValue(22, numRecs, getFormattedNumericValue(s.Adjustments, numPrecision, 9, True))
                .SetCellValue(23, numRecs, getFormattedNumericValue(s.Issued, numPrecision, 9, True))
                .SetCellValue(24, numRecs, getFormattedNumericValue(s.IssuedBissue, numPrecision, 9, True))
                .SetCellValue(25, numRecs, getFormattedNumericValue(s.Credits, numPrecision, 9, True))
                .SetCellValue(26, numRecs, getFormattedNumericValue(s.EncIssues, numPrecision, 9, True))
                .SetCellValue(27, numRecs, getFormattedNumericValue(s.EncBissues, numPrecision, 9, True))
                .SetCellValue(28, numRecs, getFormattedNumericValue(s.ReOrder, numPrecision, 9, True))
                .SetCellValue(29, numRecs, getFormattedNumericValue(s.MaxOnhand, numPrecision, 9, True))
                .SetCellValue(30, numRecs, getFormattedNumericValue(s.MaxOborder, numPrecision, 9, True))
                .SetCellValue(31, numRecs, getFormattedNumericValue(s.LowIssue, numPrecision, 9, True))
                .SetCellValue(32, numRecs, getFormattedNumericValue(s.HighIssue, numPrecision, 9, True))
                .SetCellValue(33, numRecs, getFormattedNumericValue(s.MaxIssue, numPrecision, 9, True))
                .SetCellValue(34, numRecs, getFormattedNumericValue(s.MaxIbissue, numPrecision, 9, True))
                ' A zero date leaves the new row's cell empty.
                If Not isZeroDate(s.LastOrderDate) Then
                    .SetCellValue(35, numRecs, getDateInStandardTELTANORFomat(s.LastOrderDate))
                End If
                .SetCellValue(36, numRecs, formatNumericString(s.LastOrderPrice, "#0.0000"))
                If Not isZeroDate(s.LastRecDate) Then
                    .SetCellValue(37, numRecs, getDateInStandardTELTANORFomat(s.LastRecDate))
                End If
                .SetCellValue(38, numRecs, formatNumericString(s.LastRecPrice, "#0.0000"))
                .SetCellValue(39, numRecs, s.LastPoNo)
                .SetCellValue(40, numRecs, lastVendorNo)
                .SetCellValue(41, numRecs, lastVendorNm)
                Dim cnt As Integer
                For cnt = 42 To 46
                    Dim issues As Double = s.PriorFyNetIssues(cnt - 42)
                    If issues <> BAD_PRIORFY_VALUE Then
                        If __IsQDBI Then
                            .SetCellValue(cnt, numRecs, Format(issues, "#0.00"))
                        Else
                            .SetCellValue(cnt, numRecs, CLng(issues).ToString())
                        End If
                    Else
                        .SetCellValue(cnt, numRecs, Nothing)
                    End If
                Next
                .SetCellValue(47, numRecs, s.OprIdAdd)
                .SetCellValue(48, numRecs, getDateInStandardTELTANORFomat(s.DateAdded))
                .SetCellValue(49, numRecs, s.OprIdChg)
                .SetCellValue(50, numRecs, getDateInStandardTELTANORFomat(s.DateChged))
                .SetCellValue(51, numRecs, makeTime(s.TimeStamp))
                .SetCellValue(52, numRecs, s.CatFlag)
                'save tag
                .Rows(numRecs).Tag = r
                ' numRecs counts the rows actually added, so it is also the index of the next row.
                numRecs += 1
            Next

            ' Sizing and selecting the first row only happen when at least one row was added.
            If .Rows.Count >= 1 Then
                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .GoToRow(0)
            End If
            'collapse the search panel
            If _mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then ExpandCollapseSearchPanel()

            Try
                grdSearchResults.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The toggle's direction depends only on the button image, compared by reference to the shared
    ''' images. Collapsing adds 472 to the results panel's height and expanding subtracts 472. Both
    ''' branches must stay in step, or the height drifts with each toggle.
    ''' </summary>
    Public Sub ExpandCollapseSearchPanel()
        If _mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
            With _mainForm
                .tsbExpandCollapse.Image = frmMain._downImage
                .tsmExpandCollapse.Image = frmMain._downImage
                LastExpandCollapseImage = frmMain._downImage
                .tsmExpandCollapse.Text = "Expand search panel"
                .tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"
                ' When collapsing, the results panel moves up first and then grows into the freed
                ' space. Three option groups are hidden until the panel is expanded again.
                pnlSearchParms.Height = _upperPanelCollapsedSize.Height
                pnlSearchResults.Location = _lowerPanelExpandedLocation
                pnlSearchResults.Height += 472
                grpStockNoRange.Visible = False
                grpPOVE.Visible = False
                grpUOIUOO.Visible = False
            End With
        Else
            With _mainForm
                .tsbExpandCollapse.Image = frmMain._upImage
                .tsmExpandCollapse.Image = frmMain._upImage
                LastExpandCollapseImage = frmMain._upImage
                .tsmExpandCollapse.Text = "Collapse search panel"
                .tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
                ' When expanding, the results panel shrinks and returns to its normal location,
                ' and the hidden groups are shown again.
                pnlSearchParms.Height = _upperPanelNormalSize.Height
                pnlSearchResults.Height -= 472
                pnlSearchResults.Location = _lowerPanelRegularLocation
                grpStockNoRange.Visible = True
                grpPOVE.Visible = True
                grpUOIUOO.Visible = True
            End With
        End If
        Try
            ' Bringing the results panel to the front keeps it visible above the search panel at
            ' either size; a failure here is ignored.
            pnlSearchResults.BringToFront()
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    ''' <summary>
    ''' The search runs through the broker over this control's socket proxy, and the broker's array
    ''' is returned as is.
    ''' </summary>
    Public Function GetStockItems(ByVal parms As MasterfileBroker.StockSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchStockItemRecord(_MySocketProxy, parms, New MasterfileBroker.STOCKRecord())
    End Function

    Public Sub ClearSearchPanel()
        ' Without a parent form there is nothing to reset, so the method returns at once.
        Dim frm As Form = Me.FindForm
        If frm Is Nothing Then Exit Sub

        Dim allControls As ArrayList = getAllControlsOnForm(frm)
        If allControls Is Nothing Then Exit Sub
        ' The whole parent form is scanned, not just this panel. Only controls whose type is
        ' exactly TELTANORTextBox or TELTANORComboBox are reset; subclasses are skipped.
        For Each item In allControls
            If item.GetType() Is GetType(TELTANORTextBox) Then
                DirectCast(item, TELTANORTextBox).Clear()
            ElseIf item.GetType() Is GetType(TELTANORComboBox) Then
                ' Setting cmbStatus to index 0 here also restores the filter that hides status "D"
                ' items.
                DirectCast(item, TELTANORComboBox).SelectedIndex = 0
            End If
        Next

        'collapse the search panel
        If _mainForm.tsbExpandCollapse.Image Is frmMain._downImage Then ExpandCollapseSearchPanel()

        ' Warehouse and fiscal year are refilled with the session defaults rather than left blank.
        txtWarehouse.Text = DirectCast(__GlobalWarehouse.Value, STRSYS.WAREHOUSE).No
        txtFY.Text = TELTANORClass.UserYear

        chkLongDesc.Checked = True
        chkShortDesc.Checked = True
        chkExtDesc.Checked = True

        ' Dates are cleared by a separate call because the type scan above only resets the two
        ' exact control types.
        ClearDatesOnForm(frm)

        ' Focus goes to the first editable of warehouse and fiscal year, and otherwise to the
        ' status combo.
        If txtWarehouse.Editable Then
            txtWarehouse.Focus()
        ElseIf txtFY.Editable Then
            txtFY.Focus()
        Else
            cmbStatus.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The counter is raised before the grid is cleared. A DisplaySearchResults still running sees
    ''' the change at its next check and stops instead of adding rows to the emptied grid.
    ''' </summary>
    Friend Sub ClearResultsGrid()
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    ''' <summary>
    ''' Written only by DisplaySearchResults and ClearResultsGrid. A load compares its own copy of
    ''' this value against it after each record's lookups.
    ''' </summary>
    Private _loadGeneration As Integer

    ''' <summary>
    ''' The panel is reset, the grid emptied with any running load cancelled, and SearchPerformed
    ''' cleared.
    ''' </summary>
    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
        SearchPerformed = False
    End Sub

    ''' <summary>
    ''' The event-handler signature lets this be wired to a menu or button. It opens the selected
    ''' record in view mode.
    ''' </summary>
    Public Sub InspectStockItem(ByVal sender As Object, ByVal e As EventArgs)
        ShowSelectedRecord(teltanor.DATA_FORM_MODE.VIEW)
    End Sub
End Class
