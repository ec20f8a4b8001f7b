Imports System.Windows.Forms
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports System.Drawing

Partial Public Class dlgStockLookup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the row whose Tag matches rec and rewrites its cells from rec.Value, then shows or
    ''' hides it against the current status filter. The method does nothing when rec is Nothing or
    ''' the grid has no rows.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing OrElse grdSearchResults.Rows Is Nothing _
        OrElse grdSearchResults.RowCount <= 0 Then
            Exit Sub
        End If

        Dim stockRecToUpdate As New MasterfileBroker.STOCKRecord
        ' rec.Value must be a STRSYS.STOCK, or this cast throws before any row is touched.
        Dim stockRecToDisplay As STRSYS.STOCK = CType(rec.Value, STRSYS.STOCK)

        'Check to see if record has to be removed from the result set of the screen because 
        'the new status does not match the status searched for
        Dim displayRec = True
        ' Only indexes 0 (Active) and 1 (Deleted) filter rows. Any other index, including -1 when
        ' nothing is selected, shows the updated row whatever its status. A row whose new status
        ' no longer matches is hidden, not removed, so later updates and RemoveRecordFromGrid can
        ' still find it through its Tag.
        If cmbStatus.SelectedIndex >= 0 AndAlso cmbStatus.SelectedIndex < 2 Then
            'could be searching not on ALL status
            If cmbStatus.SelectedIndex = 0 Then
                'searching on Active
                If Trim(stockRecToDisplay.Status) = "D" Then
                    'new status would not match what is being searched-remove from screen
                    displayRec = False
                End If
            Else
                'searching on Deleted
                If Trim(stockRecToDisplay.Status) <> "D" Then
                    'new status would not match what is being searched-remove from screen
                    displayRec = False
                End If
            End If
        End If

        'cache to handle duplicate lookup
        Dim currentWHString = CStr(Nothing)
        ' These caches are rebuilt on every call and only one row is refreshed, so at most one
        ' class lookup and one vendor lookup are made.
        Dim classDescDict As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim currentClassKey As String = Nothing
        Dim currentClassDesc As String = Nothing

        Dim currentVendorString As String = CStr(Nothing)
        Dim vendorDict As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim currentVendorDesc As String = Nothing

        For i = 0 To grdSearchResults.RowCount - 1
            Dim rowRec = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            ' An untagged row or a Tag that is not a MasterfileRecordBase ends the whole search,
            ' so rows after it are never checked.
            If rowRec Is Nothing Then
                Exit Sub
            ElseIf Not rec <> rowRec Then

                ' The row gets a new STOCKRecord built from rec.Value, so rec itself is never
                ' stored in the grid. StockQuantityInfo is not carried into this new record.
                Dim newRec = New MasterfileBroker.STOCKRecord(rec.Value)
                If newRec Is Nothing Then
                    Exit Sub
                End If
                Dim stockRecToReplace As STRSYS.STOCK = CType(newRec.Value, STRSYS.STOCK)


                With grdSearchResults
                    '-----------
                    currentWHString = GetFormattedNumericValue(stockRecToReplace.WhNo, 0, 2, False)
                    currentClassKey = GetFormattedNumericValue(stockRecToReplace.ScNo.ToString, 0, 2, False)
                    If Not classDescDict.ContainsKey(currentClassKey) Then
                        Dim classRec = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, currentWHString, currentClassKey)), MasterfileBroker.STOCK_CLASSRecord)
                        If classRec IsNot Nothing Then
                            Dim stockClassRec As STRSYS.STOCK_CLASS = CType(classRec.Value, STRSYS.STOCK_CLASS)
                            currentClassDesc = Trim(stockClassRec.Name)
                        Else
                            currentClassDesc = String.Empty
                        End If
                        classDescDict.Add(currentClassKey, currentClassDesc)
                    Else
                        currentClassDesc = classDescDict(currentClassKey)
                    End If
                    '-----------
                    currentVendorString = GetFormattedNumericValue(stockRecToReplace.LastVendor.ToString, 0, 6, False)
                    If currentVendorString = "000000" Then
                        'There might be no last vendor because it has never been issued
                        currentVendorString = CStr(Nothing)
                        currentVendorDesc = CStr(Nothing)
                    ElseIf Not vendorDict.ContainsKey(currentVendorString) Then
                        Dim vendorRec = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, currentVendorString)), MasterfileBroker.VENDORRecord)
                        If vendorRec IsNot Nothing Then
                            Dim vendorRecord As GLDSYS.VENDOR = CType(vendorRec.Value, GLDSYS.VENDOR)
                            currentVendorDesc = Trim(vendorRecord.Name)
                        Else
                            currentVendorDesc = String.Empty
                        End If
                        vendorDict.Add(currentVendorString, currentVendorDesc)
                    Else
                        currentVendorDesc = vendorDict(currentVendorString)
                    End If
                    '-----------

                    Dim tempString = CStr(Nothing)
                    Dim prec = CInt(IIf(__IsQDBI, 2, 0))

                    ' This refresh rewrites columns 0 to 11 and 14 to 51. Columns 12, 13 and 52
                    ' keep the values written when the grid was filled.
                    .SetCellValue(0, i, stockRecToReplace.Status) ' STATUS
                    tempString = stockRecToReplace.No
                    .SetCellValue(1, i, GetFormattedNumericValue(tempString, 0, 6, False)) ' ITEM NUMBER
                    .SetCellValue(2, i, stockRecToReplace.Desc) ' DESCRIPTION
                    tempString = stockRecToReplace.ScNo
                    .SetCellValue(3, i, GetFormattedNumericValue(tempString, 0, 2, False)) ' SUBCLASS
                    .SetCellValue(4, i, currentClassDesc) ' Class Desc
                    .SetCellValue(5, i, stockRecToReplace.WlNo) ' WAREHOUSE LOCATION
                    .SetCellValue(6, i, FormatNumericString(stockRecToReplace.AvgUnitPrice, "#0.0000")) ' AVERAGE UNIT PRICE
                    .SetCellValue(7, i, FormatNumericString(stockRecToReplace.ChgUnitPrice, "#0.0000")) ' CHG UNIT PRICE
                    .SetCellValue(8, i, stockRecToReplace.UnitIssue) ' UNIT OF ISSUE
                    .SetCellValue(9, i, GetFormattedNumericValue(stockRecToReplace.RatioUoi, prec, 9, True)) ' CONV  RATIO UOI
                    .SetCellValue(10, i, stockRecToReplace.UnitOrder) ' UNIT OF ORDER
                    .SetCellValue(11, i, GetFormattedNumericValue(stockRecToReplace.RatioUoo, prec, 9, True)) ' CONV RATIO UOO
                    .SetCellValue(14, i, GetFormattedNumericValue(stockRecToReplace.InitInventory, prec, 9, True)) ' BY MONTH INITIAL INVENTORY
                    .SetCellValue(15, i, FormatNumericString(stockRecToReplace.InitAup, "#0.0000")) ' BY MONTH AVERAGE UNIT PRICE
                    .SetCellValue(16, i, GetFormattedNumericValue(stockRecToReplace.Orders, prec, 9, True)) ' BY MONTH ORDERS STOCK UNITS
                    .SetCellValue(17, i, GetFormattedNumericValue(stockRecToReplace.OnOrder, prec, 9, True)) ' BY MONTH ON ORDER STOCK UNITS
                    .SetCellValue(18, i, GetFormattedNumericValue(stockRecToReplace.OnBorder, prec, 9, True)) ' BY MONTH ON BACK ORDER STOCK UNITS
                    .SetCellValue(19, i, GetFormattedNumericValue(stockRecToReplace.Cancelled, prec, 9, True)) ' BY MONTH CANCELLED STOCK UNITS
                    .SetCellValue(20, i, GetFormattedNumericValue(stockRecToReplace.ReceiptsUoo, prec, 9, True)) ' BY MONTH RECEIPTS ORDER UNITS
                    .SetCellValue(21, i, GetFormattedNumericValue(stockRecToReplace.ReceiptsUoi, prec, 9, True)) ' BY MONTH RECEIPTS ISSUE UNITS
                    .SetCellValue(22, i, GetFormattedNumericValue(stockRecToReplace.Adjustments, prec, 9, True)) ' BY MONTH ADJUSTMENT STOCK UNITS
                    .SetCellValue(23, i, GetFormattedNumericValue(stockRecToReplace.Issued, prec, 9, True)) ' BY MONTH ISSUED STOCK UNITS
                    .SetCellValue(24, i, GetFormattedNumericValue(stockRecToReplace.IssuedBissue, prec, 9, True)) ' BY MONTH ISSUED ON BACK ORDER STOCK UNITS
                    .SetCellValue(25, i, GetFormattedNumericValue(stockRecToReplace.Credits, prec, 9, True)) ' '''''BY MONTH CREDIT STOCK UNITS
                    .SetCellValue(26, i, GetFormattedNumericValue(stockRecToReplace.EncIssues, prec, 9, True)) ' '''''BY MONTH EMERGENCY EMERGENCY ISSUED STOCK UNITS to Display 1: EMERGENCY ISSUES STOCK UNITS
                    .SetCellValue(27, i, GetFormattedNumericValue(stockRecToReplace.EncBissues, prec, 9, True)) ' '''''BY MONTH EMERGENCY ISSUED ON BACK ORDER STOCK UNITS
                    .SetCellValue(28, i, GetFormattedNumericValue(stockRecToReplace.ReOrder, prec, 9, True)) ' REORDER POINT
                    .SetCellValue(29, i, GetFormattedNumericValue(stockRecToReplace.MaxOnhand, prec, 9, True)) ' MAXIMUM ONHAND STOCK UNITS
                    .SetCellValue(30, i, GetFormattedNumericValue(stockRecToReplace.MaxOborder, prec, 9, True)) ' MAXIMUM ONORDER ONBORDER PLUS REORDER STOCK UNITS
                    .SetCellValue(31, i, GetFormattedNumericValue(stockRecToReplace.LowIssue, prec, 9, True)) ' LOW ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(32, i, GetFormattedNumericValue(stockRecToReplace.HighIssue, prec, 9, True)) ' HIGH ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(33, i, GetFormattedNumericValue(stockRecToReplace.MaxIssue, prec, 9, True)) ' MAXIMUM ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(34, i, GetFormattedNumericValue(stockRecToReplace.MaxIbissue, prec, 9, True)) ' MAXIMUM ISSUED ON BACK ORDER STOCK UNITS DURING QSSMONTHS

                    ' When the date is zero the cell is not written, so it keeps whatever the row
                    ' showed before this update.
                    If Not isZeroDate(stockRecToReplace.LastOrderDate) Then
                        .SetCellValue(35, i, GetDateInStandardTELTANORFomat((stockRecToReplace.LastOrderDate)))  'LAST ORDER DATE
                    End If
                    .SetCellValue(36, i, FormatNumericString(stockRecToReplace.LastOrderPrice, "#0.0000")) ' LAST ORDER PRICE
                    If Not isZeroDate(stockRecToReplace.LastRecDate) Then
                        .SetCellValue(37, i, GetDateInStandardTELTANORFomat(stockRecToReplace.LastRecDate)) ' LATEST RECEIVING DATE
                    End If
                    .SetCellValue(38, i, FormatNumericString(stockRecToReplace.LastRecPrice, "#0.0000")) ' LATEST RECEIVING PRICE PER ORDER NUMBER
                    .SetCellValue(39, i, stockRecToReplace.LastPoNo) ' LATEST RECEIVING DOCUMENT NUMBER
                    .SetCellValue(40, i, currentVendorString) ' VENDOR NUMBER of last vendor
                    .SetCellValue(41, i, currentVendorDesc) ' VENDOR NAME of last vendor

                    ' Columns 42 to 46 map to PriorFyNetIssues(0) to PriorFyNetIssues(4), so
                    ' column 44 shows element 2. A value equal to the compared constant is shown
                    ' as an empty cell. Otherwise it gets two decimals under __IsQDBI, or the
                    ' nearest whole number from CLng, which rounds half to even: 12.5 becomes 12
                    ' and 13.5 becomes 14.
                    For idx = 42 To 46
                        Dim tmpVal As Double = stockRecToReplace.PriorFyNetIssues(idx - 42)
                        If tmpVal <> BAD_PRIORFY_VALUE Then
                            If __IsQDBI Then
                                .SetCellValue(idx, i, Format(tmpVal, "#0.00"))
                            Else
                                .SetCellValue(idx, i, CLng(tmpVal).ToString)
                            End If
                        Else
                            .SetCellValue(idx, i, CStr(Nothing))
                        End If
                    Next

                    .SetCellValue(47, i, stockRecToReplace.OprIdAdd) 'OPR ID ADDED
                    .SetCellValue(48, i, GetDateInStandardTELTANORFomat(stockRecToReplace.DateAdded)) ' DATE ADDED
                    .SetCellValue(49, i, stockRecToReplace.OprIdChg) ' ''''OPR ID CHANGED
                    .SetCellValue(50, i, GetDateInStandardTELTANORFomat(stockRecToReplace.DateChged)) ' '''''DATE CHANGED
                    .SetCellValue(51, i, MakeTime(stockRecToReplace.TimeStamp)) ' '''''TIME STAMP

                    'because grid works on the rowtags to map rows to data on screen we are going to replace instead of creating a new grid record as done in grid population
                    .Rows(i).Tag = newRec

                    ' InvalidateRow runs before the visibility change, so the repaint shows the
                    ' new values.
                    .InvalidateRow(i) 'need to refresh screen of current row 
                    'show or hide row based on record status and status being searched for
                    .Rows(i).Visible = displayRec
                    'need to move grid to selected record which is the one being updated 
                    'if status was updated and record is currently being hidden
                    'Not going to worry if this fails as the record needs to be shown first
                    Try
                        .GoToRow(i)
                    Catch ex As Exception

                    End Try
                End With
                Exit Sub
            End If
        Next
    End Sub

    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing OrElse grdSearchResults.Rows Is Nothing _
          OrElse grdSearchResults.RowCount <= 0 Then
            Exit Sub
        End If

        ' Only the first matching row is removed, then the method returns. A row without a
        ' MasterfileRecordBase Tag ends the scan early, as in UpdateRecordOnGrid.
        For i = 0 To grdSearchResults.RowCount - 1
            Dim rowRec = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If rowRec Is Nothing Then
                Exit Sub
            ElseIf Not rec <> rowRec Then
                grdSearchResults.RemoveRow(i)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces the grid contents with one row per record and shows progress in the status text as
    ''' rows are added.
    ''' </summary>
    Public Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        With grdSearchResults
            ' The grid is cleared before the Nothing check, so a Nothing result still leaves an
            ' empty grid.
            .ClearGrid()
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If searchResults Is Nothing Then Exit Sub

            ' i only advances after a row is filled, so it stays the index of the row just added
            ' by AddRow.
            Dim i = 0
            'cache to handle duplicate lookup
            Dim currentWHString = CStr(Nothing)
            Dim classDescDict As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim currentClassKey As String = Nothing
            Dim currentClassDesc As String = Nothing

            Dim currentVendorString As String = CStr(Nothing)
            Dim vendorDict As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim currentVendorDesc As String = Nothing

            Try
                ' Column autosizing is switched off while rows are added and done once after the
                ' loop, so columns are not re-measured on every cell write.
                grdSearchResults.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Catch ex As Exception
                '8/31/2009: This try/catch block is required to fix an issue with VertScrollBar.Width
                'being raised for formats other than en-US
                'I have no idea why this was happening
            End Try

            For Each foundRec In searchResults
                Dim newRec = New MasterfileBroker.STOCKRecord(foundRec.Value)
                ' Every element of searchResults must be a STOCKRecord, or this cast throws and
                ' ends the fill part way. The quantity info is copied across because the new
                ' record is built from Value only, and columns 12 and 13 read it.
                newRec.StockQuantityInfo = CType(foundRec, MasterfileBroker.STOCKRecord).StockQuantityInfo
                If newRec IsNot Nothing Then
                    DisplayStatus("Displaying " & (i + 1).ToString & " of " & searchResults.Length & " record(s)")
                    ' This pumps the message queue so the status text repaints during a long fill.
                    ' Any queued UI event can also run here, including one that clears or refills
                    ' this grid; the check before AddRow then stops this fill.
                    Application.DoEvents()

                    Dim stockRec As STRSYS.STOCK = CType(newRec.Value, STRSYS.STOCK)
                    '-----------
                    currentWHString = GetFormattedNumericValue(stockRec.WhNo, 0, 2, False)
                    currentClassKey = GetFormattedNumericValue(stockRec.ScNo.ToString, 0, 2, False)
                    ' The cache is keyed by the formatted ScNo alone, though the lookup also
                    ' passes the WhNo string. Within one call, every row with the same ScNo reuses
                    ' the name from the first lookup, even if its WhNo differs. A missing class is
                    ' cached as an empty string, so it is not looked up again.
                    If Not classDescDict.ContainsKey(currentClassKey) Then
                        Dim classRec = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, currentWHString, currentClassKey)), MasterfileBroker.STOCK_CLASSRecord)
                        If classRec IsNot Nothing Then
                            Dim stockClassRec As STRSYS.STOCK_CLASS = CType(classRec.Value, STRSYS.STOCK_CLASS)
                            currentClassDesc = Trim(stockClassRec.Name)
                        Else
                            currentClassDesc = String.Empty
                        End If
                        classDescDict.Add(currentClassKey, currentClassDesc)
                    Else
                        currentClassDesc = classDescDict(currentClassKey)
                    End If
                    '-----------
                    currentVendorString = GetFormattedNumericValue(stockRec.LastVendor.ToString, 0, 6, False)
                    ' A zero last vendor is never looked up. Both vendor columns are left empty,
                    ' not shown as "000000".
                    If currentVendorString = "000000" Then
                        'There might be no last vendor because it has never been issued
                        currentVendorString = CStr(Nothing)
                        currentVendorDesc = CStr(Nothing)
                    ElseIf Not vendorDict.ContainsKey(currentVendorString) Then
                        Dim vendorRec = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, currentVendorString)), MasterfileBroker.VENDORRecord)
                        If vendorRec IsNot Nothing Then
                            Dim vendorRecord As GLDSYS.VENDOR = CType(vendorRec.Value, GLDSYS.VENDOR)
                            currentVendorDesc = Trim(vendorRecord.Name)
                        Else
                            currentVendorDesc = String.Empty
                        End If
                        vendorDict.Add(currentVendorString, currentVendorDesc)
                    Else
                        currentVendorDesc = vendorDict(currentVendorString)
                    End If
                    '-----------
                    ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                    If gen <> _loadGeneration OrElse .RowCount <> i Then Exit Sub
                    .AddRow()
                    Dim tempString = CStr(Nothing)
                    ' Quantities get 2 decimals when __IsQDBI is set and 0 otherwise. Prices
                    ' always use four decimals, for example 3.5 shows as 3.5000.
                    Dim prec = CInt(IIf(__IsQDBI, 2, 0))

                    .SetCellValue(0, i, stockRec.Status) ' STATUS
                    tempString = stockRec.No
                    .SetCellValue(1, i, GetFormattedNumericValue(tempString, 0, 6, False)) ' ITEM NUMBER
                    .SetCellValue(2, i, stockRec.Desc) ' DESCRIPTION
                    tempString = stockRec.ScNo
                    .SetCellValue(3, i, GetFormattedNumericValue(tempString, 0, 2, False)) ' SUBCLASS
                    .SetCellValue(4, i, currentClassDesc) ' Class Desc 
                    .SetCellValue(5, i, stockRec.WlNo) ' WAREHOUSE LOCATION
                    .SetCellValue(6, i, FormatNumericString(stockRec.AvgUnitPrice, "#0.0000")) ' AVERAGE UNIT PRICE
                    .SetCellValue(7, i, FormatNumericString(stockRec.ChgUnitPrice, "#0.0000")) ' CHG UNIT PRICE
                    .SetCellValue(8, i, stockRec.UnitIssue) ' UNIT OF ISSUE
                    .SetCellValue(9, i, GetFormattedNumericValue(stockRec.RatioUoi, prec, 9, True)) ' CONV  RATIO UOI
                    .SetCellValue(10, i, stockRec.UnitOrder) ' UNIT OF ORDER
                    .SetCellValue(11, i, GetFormattedNumericValue(stockRec.RatioUoo, prec, 9, True)) ' CONV RATIO UOO
                    .SetCellValue(12, i, GetFormattedNumericValue(newRec.StockQuantityInfo.StockOnShelf, prec, 9, True)) ' QTY ON SELF
                    .SetCellValue(13, i, GetFormattedNumericValue(newRec.StockQuantityInfo.StockOnHand, prec, 9, True)) ' STOCK ON HAND IN UOI
                    .SetCellValue(14, i, GetFormattedNumericValue(stockRec.InitInventory, prec, 9, True)) ' BY MONTH INITIAL INVENTORY
                    .SetCellValue(15, i, FormatNumericString(stockRec.InitAup, "#0.0000")) ' BY MONTH AVERAGE UNIT PRICE
                    .SetCellValue(16, i, GetFormattedNumericValue(stockRec.Orders, prec, 9, True)) ' BY MONTH ORDERS STOCK UNITS
                    .SetCellValue(17, i, GetFormattedNumericValue(stockRec.OnOrder, prec, 9, True)) ' BY MONTH ON ORDER STOCK UNITS
                    .SetCellValue(18, i, GetFormattedNumericValue(stockRec.OnBorder, prec, 9, True)) ' BY MONTH ON BACK ORDER STOCK UNITS
                    .SetCellValue(19, i, GetFormattedNumericValue(stockRec.Cancelled, prec, 9, True)) ' BY MONTH CANCELLED STOCK UNITS
                    .SetCellValue(20, i, GetFormattedNumericValue(stockRec.ReceiptsUoo, prec, 9, True)) ' BY MONTH RECEIPTS ORDER UNITS
                    .SetCellValue(21, i, GetFormattedNumericValue(stockRec.ReceiptsUoi, prec, 9, True)) ' BY MONTH RECEIPTS ISSUE UNITS
                    .SetCellValue(22, i, GetFormattedNumericValue(stockRec.Adjustments, prec, 9, True)) ' BY MONTH ADJUSTMENT STOCK UNITS
                    .SetCellValue(23, i, GetFormattedNumericValue(stockRec.Issued, prec, 9, True)) ' BY MONTH ISSUED STOCK UNITS
                    .SetCellValue(24, i, GetFormattedNumericValue(stockRec.IssuedBissue, prec, 9, True)) ' BY MONTH ISSUED ON BACK ORDER STOCK UNITS
                    .SetCellValue(25, i, GetFormattedNumericValue(stockRec.Credits, prec, 9, True)) ' '''''BY MONTH CREDIT STOCK UNITS
                    .SetCellValue(26, i, GetFormattedNumericValue(stockRec.EncIssues, prec, 9, True)) ' '''''BY MONTH EMERGENCY EMERGENCY ISSUED STOCK UNITS to Display 1: EMERGENCY ISSUES STOCK UNITS
                    .SetCellValue(27, i, GetFormattedNumericValue(stockRec.EncBissues, prec, 9, True)) ' '''''BY MONTH EMERGENCY ISSUED ON BACK ORDER STOCK UNITS
                    .SetCellValue(28, i, GetFormattedNumericValue(stockRec.ReOrder, prec, 9, True)) ' REORDER POINT
                    .SetCellValue(29, i, GetFormattedNumericValue(stockRec.MaxOnhand, prec, 9, True)) ' MAXIMUM ONHAND STOCK UNITS
                    .SetCellValue(30, i, GetFormattedNumericValue(stockRec.MaxOborder, prec, 9, True)) ' MAXIMUM ONORDER ONBORDER PLUS REORDER STOCK UNITS
                    .SetCellValue(31, i, GetFormattedNumericValue(stockRec.LowIssue, prec, 9, True)) ' LOW ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(32, i, GetFormattedNumericValue(stockRec.HighIssue, prec, 9, True)) ' HIGH ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(33, i, GetFormattedNumericValue(stockRec.MaxIssue, prec, 9, True)) ' MAXIMUM ISSUED STOCK UNITS DURING QSSMONTHS
                    .SetCellValue(34, i, GetFormattedNumericValue(stockRec.MaxIbissue, prec, 9, True)) ' MAXIMUM ISSUED ON BACK ORDER STOCK UNITS DURING QSSMONTHS
                    If Not isZeroDate(stockRec.LastOrderDate) Then
                        .SetCellValue(35, i, GetDateInStandardTELTANORFomat(stockRec.LastOrderDate)) ' LAST ORDER DATE
                    End If
                    .SetCellValue(36, i, FormatNumericString(stockRec.LastOrderPrice, "#0.0000")) ' LAST ORDER PRICE
                    If Not isZeroDate(stockRec.LastRecDate) Then
                        .SetCellValue(37, i, GetDateInStandardTELTANORFomat(stockRec.LastRecDate)) ' LATEST RECEIVING DATE
                    End If
                    .SetCellValue(38, i, FormatNumericString(stockRec.LastRecPrice, "#0.0000")) ' LATEST RECEIVING PRICE PER ORDER NUMBER
                    .SetCellValue(39, i, stockRec.LastPoNo) ' LATEST RECEIVING DOCUMENT NUMBER
                    .SetCellValue(40, i, currentVendorString) ' VENDOR NUMBER of last vendor
                    .SetCellValue(41, i, currentVendorDesc) ' VENDOR NAME of last vendor

                    'PRIVATE RECORD FIELDS
                    For idx = 42 To 46
                        Dim tmpVal As Double = stockRec.PriorFyNetIssues(idx - 42)
                        If tmpVal <> BAD_PRIORFY_VALUE Then
                            If __IsQDBI Then
                                .SetCellValue(idx, i, Format(tmpVal, "#0.00"))
                            Else
                                .SetCellValue(idx, i, CLng(tmpVal).ToString)
                            End If
                        Else
                            .SetCellValue(idx, i, CStr(Nothing))
                        End If
                    Next

                    .SetCellValue(47, i, stockRec.OprIdAdd) 'OPR ID ADDED
                    .SetCellValue(48, i, GetDateInStandardTELTANORFomat(stockRec.DateAdded)) ' DATE ADDED
                    .SetCellValue(49, i, stockRec.OprIdChg) ' ''''OPR ID CHANGED
                    .SetCellValue(50, i, GetDateInStandardTELTANORFomat(stockRec.DateChged)) ' '''''DATE CHANGED
                    .SetCellValue(51, i, MakeTime((stockRec.TimeStamp))) ' '''''TIME STAMP
                    .SetCellValue(52, i, stockRec.CatFlag) ''' CATALOG FLAG

                    ' The Tag is the only link from a row back to its record. UpdateRecordOnGrid,
                    ' RemoveRecordFromGrid and the inspect and track handlers all read it.
                    .Rows(i).Tag = newRec
                    i += 1
                End If
            Next

            ' GoToRow is only called when there is at least one row to go to.
            If .Rows.Count >= 1 Then
                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .GoToRow(0)
            End If
            ' After a search fills the grid, an expanded search panel is collapsed to give the
            ' results more room.
            If tsbExpandCollapse.Image Is frmMain._upImage Then
                ExpandCollapseSearchPanel()
            End If
        End With
    End Sub

    Public Sub ExpandCollapseSearchPanel()
        ' Panel state is read from the button image by reference, not from Panel1Collapsed. Both
        ' images must stay the shared frmMain instances, or the toggle will always take the expand
        ' branch.
        If tsbExpandCollapse.Image Is frmMain._upImage Then
            ' Collapse the search panel
            tsbExpandCollapse.Image = frmMain._downImage
            tsmExpandCollapse.Image = frmMain._downImage
            ' LastExpandCollapseImage records the state just applied.
            LastExpandCollapseImage = frmMain._downImage
            tsmExpandCollapse.Text = "Expand search panel"
            tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"
            SplitContainer1.Panel1Collapsed = True
        Else
            ' Expand the search panel
            tsbExpandCollapse.Image = frmMain._upImage
            tsmExpandCollapse.Image = frmMain._upImage
            LastExpandCollapseImage = frmMain._upImage
            tsmExpandCollapse.Text = "Collapse search panel"
            tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
            SplitContainer1.Panel1Collapsed = False
        End If
    End Sub

    ''' <summary>
    ''' The search runs through the shared socket proxy. A new empty STOCKRecord is passed along
    ''' with the parameters on every call.
    ''' </summary>
    Public Function GetStockItems(ByVal parms As MasterfileBroker.StockSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchStockItemRecord(_MySocketProxy, parms, New MasterfileBroker.STOCKRecord)
    End Function
    Public Sub ClearSearchPanel()
        'Clears all controls on the search panel
        Dim thisForm = Me.FindForm()
        If thisForm IsNot Nothing Then
            Dim listOfAllControlsOnForm As ArrayList = getAllControlsOnForm(thisForm)
            If listOfAllControlsOnForm IsNot Nothing Then
                For Each ctrl As Object In listOfAllControlsOnForm
                    ' The type must match exactly, so controls of a type derived from these two
                    ' are not cleared. Checkboxes are skipped here and set below.
                    If ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                        CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()
                    ElseIf ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORComboBox) Then
                        ' For cmbStatus, index 0 is the Active filter that UpdateRecordOnGrid
                        ' tests for.
                        CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORComboBox).SelectedIndex = 0
                    End If
                Next

                ' A cleared search panel is always left expanded so the defaults can be edited.
                If tsbExpandCollapse.Image Is frmMain._downImage Then ExpandCollapseSearchPanel()

                'Set default values Here

                txtWarehouse.Text = CType(__GlobalWarehouse.Value, STRSYS.WAREHOUSE).No
                txtFY.Text = TELTANORClass.UserYear
                chkLongDesc.Checked = True
                chkShortDesc.Checked = True
                chkExtDesc.Checked = True

                ClearDatesOnForm(thisForm)

                'set focus
                If txtWarehouse.Editable Then
                    txtWarehouse.Focus()
                ElseIf txtFY.Editable Then
                    txtFY.Focus()
                Else
                    cmbStatus.Focus()
                End If
            End If
        End If
    End Sub
    Public Sub ClearResultsGrid()
        'Clears resultsGrid
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    Private _loadGeneration As Integer

    Public Sub ClearAll()
        ' The search panel is reset before the grid is emptied.
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

    ''' <summary>
    ''' Does nothing when no row is current.
    ''' </summary>
    Public Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        If grdSearchResults.CurrentRow IsNot Nothing Then
            ' rec is Nothing when the current row's Tag is not a STOCKRecord, and it is passed on
            ' unchanged.
            Dim rec = TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.STOCKRecord)
            LaunchStockInspect(Me, rec)
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when no row is current.
    ''' </summary>
    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        If grdSearchResults.CurrentRow IsNot Nothing Then
            ' rec is Nothing when the current row's Tag is not a STOCKRecord, and it is passed on
            ' unchanged.
            Dim rec = TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.STOCKRecord)
            LaunchStockTracking(Me, rec)
        End If
    End Sub

    ''' <summary>
    ''' Returns the current row's record, or Nothing when no row is current or its Tag is not a
    ''' STOCKRecord.
    ''' </summary>
    Private Function GetSelectedStockItem() As MasterfileBroker.STOCKRecord
        Dim rec As MasterfileBroker.STOCKRecord = Nothing
        ' Any exception while reading the current row is swallowed, so callers only ever see a
        ' record or Nothing.
        Try
            If grdSearchResults.CurrentRow IsNot Nothing Then
                rec = TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.STOCKRecord)
            End If
        Catch ex As Exception

        End Try
        Return rec
    End Function

End Class
