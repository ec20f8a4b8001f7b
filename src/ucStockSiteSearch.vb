' A search screen for stock/site masterfile records. It takes FY, warehouse, stock number, a
' from/to range, a name and an audit ID, lists the matches in a grid, and opens a maintenance form
' for the chosen row. PerformSearch runs ValidateSearchParms, builds the broker search parameters,
' fetches and sorts the records, and hands them to DisplaySearchResults. That method fills one row
' per record and stores the record in the row Tag. Navigation, double-click and Ctrl+Enter all end
' in ShowSelectedRecord, which reads that Tag. Every clear or new search increments
' _displayVersion, so a fill paused inside Application.DoEvents stops instead of writing into a
' grid that has since changed.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports QSSDBStrsys = TELTANORSystem.Databases.STRSYS

Public Class ucStockSiteSearch

#Region " Constructor "

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Control constructor
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub New()
        ' InitializeComponent must run before PerformStartupChores, because startup writes to the
        ' grid and the text boxes that it creates.
        MyBase.New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        PerformStartupChores()
    End Sub
#End Region

#Region " Public Methods/Properties "

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: returns control that would receive focus when set on user control startup
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property StartUpControl() As Control
        Get
            ' The first search field; ClearSearchPanel also moves focus here after resetting the
            ' criteria.
            Return txtFrom
        End Get

    End Property

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Node passed when user selected a Linknode in the treeview
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private _callingNode As LinkNode
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            ' The node is stored even when it is Nothing, but then the caption keeps its previous
            ' text. ShowSelectedRecord hands this node to the maintenance form as CurrCallingNode.
            _callingNode = value

            ' Any error while setting the caption is swallowed, so assigning the property never
            ' throws.
            Try
                If (value IsNot Nothing) Then
                    Me.lblCaption.Text = Trim$(value.Text)
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Property for the current Warehouse number
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private _currWH As String = __GlobalWarehouse.Key
    ''' <summary>
    ''' Set from the global warehouse key when the field initialises, and again in
    ''' PerformStartupChores; the search itself reads txtWarehouse, not this property.
    ''' </summary>
    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Property for the current district number
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private _currDist As String = TELTANORClass.UserDiNo
    ''' <summary>
    ''' Search parameters take the district from the user setting directly, so changing this
    ''' property does not change what is searched.
    ''' </summary>
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Property for the current FY number
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private _currFY As String = TELTANORClass.UserYear
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Property for Contains the record that was last selected in the grid search result
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private _currRecord As MasterfileBroker.STOCK_SITERecord
    ''' <summary>
    ''' Holds the record handed to the maintenance form. ShowSelectedRecord sets it from the current
    ''' row Tag, and LaunchAddScreen sets it to a new empty record.
    ''' </summary>
    Public Property CurrRecord() As MasterfileBroker.STOCK_SITERecord
        Get
            Return Me._currRecord
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_SITERecord)
            Me._currRecord = value
        End Set
    End Property


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Display on the grid the latest search results
    ' Inputs: searchresults, array of records containng the search results
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

        'Clear results
        With Me.grdSearchResults
            ' newRow counts the rows added so far and indexes both the grid rows and
            ' _ImageToBeLoaded. Incrementing _displayVersion and keeping a local copy lets this
            ' loop notice when ClearResultsGrid, PerformSearch or another display call runs during
            ' DoEvents, so it can exit.
            Dim newRow As Integer = 0
            _displayVersion += 1
            Dim myVersion As Integer = _displayVersion
            Dim siteDict As New Dictionary(Of String, String)
            Dim currSiteNo As String = Nothing
            Dim currSiteName As String = Nothing

            ' Clearing first makes the row added for the n-th accepted record sit at index n-1,
            ' which the SetCellValue calls below rely on.
            .ClearGrid()

            'Populate the results
            If searchResults IsNot Nothing Then
                ' Per-call caches, so each distinct site number and stock number reaches the
                ' server once per display. For example, 50 records spread over 3 sites need 3 site
                ' lookups, not 50. The stock cache is keyed by the formatted stock number alone,
                ' so a repeated stock number reuses the first description fetched.
                Dim stockDict As New Dictionary(Of String, String)
                Dim currStockNo As String = Nothing
                Dim currStockDesc As String = Nothing
                Dim currWhNo As String = Nothing
                Dim currFYNo As String = Nothing


                ' Each result is rewrapped as a STOCK_SITERecord built from its Value before its
                ' fields are read.
                For Each searchRecord As MasterfileRecordBase In searchResults
                    '0- cast to actual
                    Dim stockSiteRec As MasterfileBroker.STOCK_SITERecord = New MasterfileBroker.STOCK_SITERecord(searchRecord.Value)

                    If stockSiteRec IsNot Nothing Then


                        'Update status
                        DisplayStatusInMainForm("Displaying " & (newRow + 1).ToString() & " of " & searchResults.Length & " record(s)")
                        Application.DoEvents()
                        ' A newer search or clear replaced the grid contents; stop filling it.
                        If myVersion <> _displayVersion Then Exit Sub

                        ' The record's Value is cast to the STOCK_SITE structure to read its
                        ' fields; a Value of another type throws here.
                        Dim stockSiteInfo As QSSDBStrsys.STOCK_SITE = CType(stockSiteRec.Value, QSSDBStrsys.STOCK_SITE)

                        ' Warehouse, FY, site and stock numbers are formatted with width arguments
                        ' 2, 2, 4 and 6. The access checks, the lookup parameters and the cache
                        ' keys all use these formatted strings.
                        currWhNo = modGlobal.GetFormattedNumericValue(stockSiteInfo.WhNo, 0, 2)
                        currFYNo = modGlobal.GetFormattedNumericValue(stockSiteInfo.YrNo, 0, 2)
                        currSiteNo = modGlobal.GetFormattedNumericValue(stockSiteInfo.No.ToString(), 0, 4)
                        currStockNo = modGlobal.GetFormattedNumericValue(stockSiteInfo.SkStock, 0, 6)

                        ' A row is accessible only when both the site and the warehouse are.
                        ' AndAlso skips the warehouse call when the site check already fails.
                        Dim currAccess As Boolean = GlobalServerCalls.IsSiteAccessible(currSiteNo) AndAlso _
                         GlobalServerCalls.IsWarehouseAccessible(currWhNo)
                        'Set the cell of the grid
                        ReDim Preserve _ImageToBeLoaded(newRow)
                        ' The array is grown by one slot per row, so slot newRow matches grid row
                        ' newRow. CellFormatting falls back to this array when a row's record
                        ' carries no image.
                        _ImageToBeLoaded(newRow) = IIf(currAccess, _ImageAccess, _ImageNoAccess)
                        ' Storing the access flag on the record lets ShowSelectedRecord refuse to
                        ' open rows the user may not inspect. The image stored here is the one
                        ' CellFormatting prefers.
                        stockSiteRec.Access = New MasterfileRecordBase.MasterfileRecordAccess(currAccess)
                        stockSiteRec.CellImage = _ImageToBeLoaded(newRow)


                        'Get the current site
                        If (siteDict.ContainsKey(currSiteNo) = False) Then
                            ' Sites are looked up under the global district number. A missing site
                            ' is shown and cached as "SITE NOT DEFINED", so it is not looked up
                            ' again in this call.
                            Dim siteRec As MasterfileBroker.SITERecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(__GlobalDistrict.DistNo, currSiteNo)), MasterfileBroker.SITERecord)
                            If (siteRec IsNot Nothing) Then
                                currSiteName = Trim$(CType(siteRec.Value, QSSDBStrsys.SITE).Name)
                            Else
                                currSiteName = "SITE NOT DEFINED"
                            End If
                            siteDict.Add(currSiteNo, currSiteName)
                        Else
                            currSiteName = siteDict(currSiteNo)

                        End If


                        'Get the current stock
                        If (stockDict.ContainsKey(currStockNo) = False) Then
                            ' Stock is looked up by district, warehouse, FY and stock number. A
                            ' missing stock record is cached as "STOCK NOT DEFINED".
                            Dim currStockRec As MasterfileBroker.STOCKRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, currWhNo, currFYNo, currStockNo))
                            If currStockRec IsNot Nothing Then
                                currStockDesc = Trim$(currStockRec.Description)
                                Else
                                currStockDesc = "STOCK NOT DEFINED"
                            End If
                            stockDict.Add(currStockNo, currStockDesc)
                            Else
                            currStockDesc = stockDict(currStockNo)
                        End If


                        ' The lookups above wait on the server and run messages too; check again.
                        If myVersion <> _displayVersion Then Exit Sub
                        ' The row is added only after the second version check, so a stopped fill
                        ' never leaves a half-written row.
                        .AddRow()


                        ' Column layout: 0 access Yes/No (drawn as an image by CellFormatting), 1
                        ' YrNo, 2 SkStock, 3 stock description, 4 site No, 5 site name, 6
                        ' OprIdAdd, 7 DateAdded, 8 OprIdChg, 9 DateChged, 10 TimeStamp.
                        ' UpdateRecordOnGrid writes the same column numbers.
                        .SetCellValue(0, newRow, modGlobal.BooleanToHPYesNo(currAccess))
                        .SetCellValue(1, newRow, stockSiteInfo.YrNo)
                        .SetCellValue(2, newRow, stockSiteInfo.SkStock)
                        .SetCellValue(3, newRow, Trim$(currStockDesc))
                        .SetCellValue(4, newRow, stockSiteInfo.No)
                        .SetCellValue(5, newRow, currSiteName)
                        .SetCellValue(6, newRow, stockSiteInfo.OprIdAdd)
                        .SetCellValue(7, newRow, modGlobal.GetDateInStandardTELTANORFomat(stockSiteInfo.DateAdded))
                        .SetCellValue(8, newRow, stockSiteInfo.OprIdChg)
                        .SetCellValue(9, newRow, modGlobal.GetDateInStandardTELTANORFomat(stockSiteInfo.DateChged))
                        .SetCellValue(10, newRow, modGlobal.MakeTime(stockSiteInfo.TimeStamp))

                        ' The Tag is how the other methods get back from a row to its record:
                        ' ShowSelectedRecord, UpdateRecordOnGrid, RemoveRecordFromGrid and
                        ' CellFormatting all read it.
                        .Rows(newRow).Tag = (stockSiteRec)
                        newRow = newRow + 1
                    End If

                Next searchRecord

                'Adjust column widths to determine column autosising
                If .Rows.Count >= 1 Then
                    ' Columns are sized once after all rows exist rather than per row, and the
                    ' first row is then made current.
                    .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    .GoToRow(0)

                End If

            End If
        End With

    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Displays the first stock/site record on the search results grid
    ' Inputs: mode, - an element in the DATA_FORM_MODE enumerator
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub ShowFirst(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            ' Does nothing on an empty grid, so the navigation buttons are harmless before any
            ' search.
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Displays the previous stock/site record on the search results grid
    ' Inputs: mode, - an element in the DATA_FORM_MODE enumerator
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub ShowPrevious(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                ' On the first row ShowPrevious does nothing, and no form is opened.
                Dim currRowIndx As Integer = .GetCurrentRow
                If (currRowIndx <> 0) Then

                    .GoToRow(currRowIndx - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Displays the next stock/site record on the search results grid
    ' Inputs: mode, - an element in the DATA_FORM_MODE enumerator
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub ShowNext(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                Dim currRowIndx As Integer = .GetCurrentRow
                ' On the last row (RowCount - 1) ShowNext does nothing. For example, with 5 rows
                ' and row 4 current, no move happens.
                If (currRowIndx <> (.RowCount - 1)) Then

                    .GoToRow(currRowIndx + 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Displays the last stock/site record on the search results grid
    ' Inputs: mode, - an element in the DATA_FORM_MODE enumerator
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub ShowLast(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                ' The last row is at index RowCount - 1.
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Launches the ADD screen
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub LaunchAddScreen()

        ' The add screen starts from an empty record that is also kept in CurrRecord. When the
        ' lookup returns an already loaded maintenance form, that form is restored from minimised
        ' and reloaded with the record. Otherwise a new frmStockSiteInfo opens in add mode. Unlike
        ' ShowSelectedRecord, this path does not pass CallingNode.
        Me.CurrRecord = New MasterfileBroker.STOCK_SITERecord()
        Dim frm As frmMasterfileMaintenanceFormBase
        frm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(Me.CurrRecord, TELTANOREnumerations.DATA_FORM_MODE.AddMode)
        If frm IsNot Nothing Then
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.CurrMasterfileRecord = Me.CurrRecord
            frm.DisplayData()
            frm.Focus()
        Else

            Dim CurrSiteInfoEntryForm As New frmStockSiteInfo(Me.FindForm(), Me.CurrRecord)
            CurrSiteInfoEntryForm.ShowForm(Me.FindForm(), TELTANOREnumerations.DATA_FORM_MODE.AddMode)
        End If
    End Sub
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Display the user selected record in the grid in the data entry form
    ' Inputs: mode, - an element in the DATA_FORM_MODE enumerator
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Sub ShowSelectedRecord(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

        ' In add mode the grid is not read and the CurrRecord already set is used.
        If mode <> TELTANOREnumerations.DATA_FORM_MODE.AddMode Then

            Try
                ' Any failure reading the current row, such as no current row or a Tag of another
                ' type, ends the method without a message. A row whose Tag is Nothing leaves
                ' CurrRecord Nothing, and the block below is then skipped.
                Me.CurrRecord = CType(Me.grdSearchResults.Rows(Me.grdSearchResults.GetCurrentRow()).Tag, MasterfileBroker.STOCK_SITERecord)

            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If Me.CurrRecord IsNot Nothing Then

            ' Uses the Access flag set in DisplaySearchResults; a refused record only sets a
            ' status message and opens nothing.
            If Me.CurrRecord.Access.InspectAccess = False Then
                Me.DisplayStatusInMainForm("You do not have access to this record")
                Return
            End If
            Dim frm As frmMasterfileMaintenanceFormBase
            frm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(Me.CurrRecord, mode)
            If frm IsNot Nothing Then
                If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
                ' The record is assigned before DisplayData so the form shows this row. The
                ' calling node is passed on after the data is displayed.
                frm.CurrMasterfileRecord = Me.CurrRecord
                frm.DisplayData()
                frm.CurrCallingNode = Me.CallingNode
                frm.Focus()
            Else
                ' When no maintenance form is already loaded, a new one is created with this
                ' record, the requested mode and the calling node.
                Dim CurrSiteInfoEntryForm As New frmStockSiteInfo(Me.FindForm(), Me.CurrRecord, mode)
                CurrSiteInfoEntryForm.CurrCallingNode = Me.CallingNode
                CurrSiteInfoEntryForm.ShowForm(Me.FindForm())
            End If
        End If

    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Searches the tables for the record that user desired
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub PerformSearch()

        'Clear status
        DisplayStatusInMainForm(Nothing)

        'Validate search parms
        If ValidateSearchParms() = False Then Exit Sub


        'Create the search parameters
        Dim searchParms As New MasterfileBroker.GenericMasterfileSearchParms
        ' Blank from/to values become 8 spaces. Other values go through GetFixedLengthString with
        ' length 8 and fill '0'. Name and audit ID use lengths 30 and 8 with space fill.
        With searchParms
            ' The district comes from TELTANORClass.UserDiNo, not from CurrDist.
            .Dist = TELTANORClass.UserDiNo
            .WH = Me.txtWarehouse.Text
            .FY = Me.txtFY.Text
            .FromVal = Trim$(Me.txtFrom.Text)
            .FromVal = IIf(String.IsNullOrEmpty(.FromVal), Space(8), CoreRoutines.GetFixedLengthString(.FromVal, 8, "0"c))
            .ToVal = Trim$(Me.txtTo.Text)
            .ToVal = IIf(String.IsNullOrEmpty(.ToVal), Space(8), CoreRoutines.GetFixedLengthString(.ToVal, 8, "0"c))
            .NameOrDesc = CoreRoutines.GetFixedLengthString(Me.txtName.Text.ToString, 30, " "c, True)
            .AuditID = CoreRoutines.GetFixedLengthString(Me.txtAuditID.Text.ToString, 8, " "c, True)
            .StockNumber = Me.txtStockNo.Text

        End With

        ' The parameter object is rebuilt through its constructor from the values just assigned,
        ' in the same field order.
        searchParms = New MasterfileBroker.GenericMasterfileSearchParms _
        (searchParms.Dist, searchParms.WH, searchParms.FY, _
        searchParms.FromVal, searchParms.ToVal, searchParms.NameOrDesc, searchParms.AuditID, _
         searchParms.StockNumber)

        'Get the matched records
        Dim searchResults() As MasterfileRecordBase = GetRecords(searchParms)

        'grid to clear
        With Me.grdSearchResults
            ' Incrementing the version before clearing makes any display still running inside
            ' DoEvents stop at its next check. DisplaySearchResults then increments it again for
            ' its own run.
            _displayVersion += 1
            .ClearGrid()

            If searchResults IsNot Nothing Then
                If searchResults.Length > 0 Then
                    ' The first element is passed as the IComparer, so the record type's own
                    ' comparison decides the display order.
                    Array.Sort(searchResults, searchResults(0))

                    'Display results
                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(searchResults)
                    ' Overwrites the per-row "Displaying n of m" status once filling has finished.
                    DisplayStatusInMainForm(searchResults.Length.ToString() & " record(s) found")
                Else
                    'No search results
                    DisplayStatusInMainForm("No records found")
                End If
            Else

                'No search results
                DisplayStatusInMainForm("No records found")
            End If
        End With
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Clear the criteria fields and result area
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub ClearAll()
        ' Criteria are reset before the grid is cleared; ClearResultsGrid also stops any fill
        ' still in progress.
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Save the grid to the file system
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub OutputGrid()
        ' Writes to the FileSaveLocation set in PerformStartupChores.
        grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' Finds the first row whose Tag equals rec under the record type's &lt;&gt; operator. It
    ''' rewrites columns 1, 2, 4 and 6 to 10 and the Tag, then repaints that row. The access,
    ''' description and site name columns (0, 3, 5) keep their old values. Scanning stops at the
    ''' first row whose Tag is not a MasterfileRecordBase, and only one match is updated.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If rec IsNot Nothing AndAlso
            Me.grdSearchResults.Rows IsNot Nothing AndAlso
            Not (Me.grdSearchResults.RowCount <= 0) Then

            Dim gridRec As MasterfileRecordBase

            For cnt As Integer = 0 To Me.grdSearchResults.RowCount - 1
                gridRec = TryCast(Me.grdSearchResults.Rows(cnt).Tag, MasterfileRecordBase)
                If gridRec Is Nothing Then Exit For
                If Not (rec <> gridRec) Then
                    Dim siteRec As MasterfileBroker.STOCK_SITERecord = _
                       New MasterfileBroker.STOCK_SITERecord(rec.Value)
                    If siteRec Is Nothing Then Exit For
                    Dim stockSiteInfo As QSSDBStrsys.STOCK_SITE = _
                            CType(siteRec.Value, QSSDBStrsys.STOCK_SITE)

                    With Me.grdSearchResults
                        .SetCellValue(1, cnt, stockSiteInfo.YrNo)
                        .SetCellValue(2, cnt, stockSiteInfo.SkStock)
                        .SetCellValue(4, cnt, stockSiteInfo.No)
                        .SetCellValue(6, cnt, stockSiteInfo.OprIdAdd)
                        .SetCellValue(7, cnt, modGlobal.GetDateInStandardTELTANORFomat(stockSiteInfo.DateAdded))
                        .SetCellValue(8, cnt, stockSiteInfo.OprIdChg)
                        .SetCellValue(9, cnt, modGlobal.GetDateInStandardTELTANORFomat(stockSiteInfo.DateChged))
                        .SetCellValue(10, cnt, modGlobal.MakeTime(stockSiteInfo.TimeStamp))
                        .Rows(cnt).Tag = siteRec
                        .InvalidateRow(cnt)
                    End With
                    Exit For
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Uses the same matching as UpdateRecordOnGrid and removes at most one row, the first match.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec IsNot Nothing AndAlso
            Me.grdSearchResults.Rows IsNot Nothing AndAlso
            Not (Me.grdSearchResults.RowCount <= 0) Then

            Dim gridRec As MasterfileRecordBase

            For cnt As Integer = 0 To Me.grdSearchResults.RowCount - 1
                gridRec = TryCast(Me.grdSearchResults.Rows(cnt).Tag, MasterfileRecordBase)
                If gridRec Is Nothing Then Exit For
                If Not (rec <> gridRec) Then
                    Me.grdSearchResults.RemoveRow(cnt)
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

#Region " Private/Friend Methods "

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Get the search results
    ' Inputs: searchParms, search criteria
    ' Output: returns array of search results, nothing if no results
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' The empty STOCK_SITERecord passed in selects which masterfile the broker searches.
        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.STOCK_SITERecord)
    End Function


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Validate the parameters entered
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Function ValidateSearchParms() As Boolean

        ' Formatting runs first so the checks below see formatted text. It also re-runs the
        ' warehouse lookup that sets lblWHName.Tag.
        FormatNumericFields()

        ' Checks run in order: FY present, FY accessible, warehouse present, warehouse defined,
        ' warehouse accessible. The first failure posts a message and returns False.
        If String.IsNullOrEmpty(Trim$(Me.txtFY.Text)) Then
            DisplayStatusInMainForm("Please enter the FY")
            Me.txtFY.Focus()
            Return False
        End If

        If Not GlobalServerCalls.IsFYAccessible(Trim$(Me.txtFY.Text)) Then
            DisplayStatusInMainForm("You do not have access to FY: " & Trim$(Me.txtFY.Text))
            Me.txtFY.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Trim$(Me.txtWarehouse.Text)) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        End If

        ' The Tag is Nothing when the last warehouse lookup in HandleNumericFieldsValidating found
        ' no record; this check leaves focus where it is.
        If (lblWHName.Tag Is Nothing) Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        End If

        If Not GlobalServerCalls.IsWarehouseAccessible(Me.txtWarehouse.Text) Then
            DisplayStatusInMainForm("You do not have access to WH: " & Me.txtWarehouse.Text)
            Me.txtWarehouse.Focus()
            Return False
        End If

        Return True
    End Function

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Display text in parent form status area
    ' Inputs: msg, - string to display in parent form status area
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        ' PerformSearch passes Nothing here to clear the status area before validating.
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Format the numeric fields
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub FormatNumericFields()

        ' The validating handler is called directly with new CancelEventArgs, so any Cancel it
        ' sets is ignored here. Calling it for txtWarehouse also refreshes the warehouse name
        ' label.
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtWarehouse, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtStockNo, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtFrom, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtTo, New System.ComponentModel.CancelEventArgs)

    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Perform tasks when control starts up
    ' Inputs: None
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub PerformStartupChores()
        ' Grid output goes to a temp subfolder under the user data path.
        grdSearchResults.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        Me.CurrWH = __GlobalWarehouse.Key
        Me.CurrDist = TELTANORClass.UserDiNo

        ' ClearAll runs last so the search fields are filled with their defaults after the other
        ' startup steps.
        PopulateFiscalYears()
        EnableDisableDistFYChange()
        ClearAll()

    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Allow or disallow user changes of Warehouse and FY depending on settings
    ' Inputs: none
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub EnableDisableDistFYChange()
    End Sub


    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Get list of FY from server and load to combo
    ' Inputs: none
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub PopulateFiscalYears()
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Reset the search criteria fields on screen
    ' Inputs: none
    ' Output: none
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Friend Sub ClearSearchPanel()
        Try
            ' The FY box gets two characters starting at index 2, so an FY of "2024" becomes "24".
            ' If any step here throws, the error is swallowed and the fields after it are left
            ' uncleared.
            Me.txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            ' Formats the defaults and looks up the default warehouse, so lblWHName.Tag is valid
            ' before the first search.
            FormatNumericFields()
            Me.txtStockNo.Clear()
            Me.txtFrom.Clear()
            Me.txtTo.Clear()
            Me.txtName.Clear()
            Me.txtAuditID.Clear()

            Me.txtFrom.Focus()

        Catch ex As Exception

        End Try
    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////////
    ' Description: Clear grid
    ' Inputs: None
    ' Output: NOne
    ' Remarks:
    ' ////////////////////////////////////////////////////////////////////////////////////////////
    Friend Sub ClearResultsGrid()
        ' Incrementing the version makes a fill paused in DoEvents exit instead of adding rows to
        ' the cleared grid.
        _displayVersion += 1
        grdSearchResults.ClearGrid()
    End Sub
#End Region

#Region " Grid Event Handlers "


    ' /////////////////////////////////////////////////////////////////////////
    ' Description: Display the selected record in the grid
    ' Parameters: - sender - source of the event.
    '              e - A DataGridViewCellEventArgs that contains the
    ' Returns: N/A
    ' Module:
    ' Exceptions: 
    ' Remarks: 
    ' Revision History:
    '///////////////////////////////////////////////////////////////////////
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick

        ' RowIndex -1 is the column header row, which opens nothing.
        If e.RowIndex <> -1 Then
            ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.BrowseMode)
        End If
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
        ' Column 0 shows an image instead of the Yes/No text. The row record's CellImage is used
        ' first; otherwise the image comes from _ImageToBeLoaded by row index. Any index or lookup
        ' error leaves the default value.
        If _ImageToBeLoaded IsNot Nothing Then
            If (e.ColumnIndex = 0) Then
                Try
                    Dim currRow As DataGridViewRow = Nothing
                    Try
                        currRow = Me.grdSearchResults.Rows(e.RowIndex)
                    Catch ex As Exception
                    End Try
                    If currRow IsNot Nothing AndAlso currRow.Tag IsNot Nothing Then
                        Dim CurrTableRecord As MasterfileRecordBase = TryCast(currRow.Tag, MasterfileRecordBase)
                        If CurrTableRecord IsNot Nothing AndAlso CurrTableRecord.CellImage IsNot Nothing Then
                            e.Value = CurrTableRecord.CellImage
                            Exit Sub
                        End If
                    End If
                    e.Value = _ImageToBeLoaded(e.RowIndex)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub grdSearchResults_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try


            ' For row header cells (ColumnIndex < 0) the 1-based row number is drawn centred, so
            ' row index 0 shows "1". Handled stops the default header painting.
            Using format As New StringFormat()
                format.Alignment = StringAlignment.Center

                If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then

                    e.PaintBackground(e.ClipBounds, True)
                    e.Graphics.DrawString((e.RowIndex + 1).ToString(), Me.Font, Brushes.Black, e.CellBounds, format)
                    e.Handled = True
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub


    Private Sub grdSearchResults_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Comparison binds tighter than And, and And tighter than AndAlso. So this reads as
            ' (Control And KeyCode = Enter) AndAlso a current row exists, meaning only Ctrl+Enter
            ' opens the row in browse mode.
            If e.Control And e.KeyCode = Keys.Enter AndAlso (grdSearchResults.GetCurrentRow >= 0) Then
                e.Handled = True
                ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.BrowseMode)
            End If

        Catch ex As Exception
            ' Errors from opening the record are shown in the status area instead of being raised.
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Both icons are converted to bitmaps once per control instance and shared by every row.
    ''' </summary>
    Private ReadOnly _ImageAccess As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private ReadOnly _ImageNoAccess As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
    ''' <summary>
    ''' Indexed by grid row; it stays Nothing until the first display, and CellFormatting does
    ''' nothing while it is Nothing.
    ''' </summary>
    Private _ImageToBeLoaded() As Image = Nothing
    ''' <summary>
    ''' Incremented by each clear, search and display; a running display compares it with its own
    ''' copy to decide whether to stop.
    ''' </summary>
    Private _displayVersion As Integer = 0

#End Region

#Region " Control Event Handlers "

    ''' <summary>
    ''' ValidateNumericValues runs first for every numeric box. For the warehouse box the record is
    ''' then looked up under the global district. A found record sets a blue name and Tag = record;
    ''' a blank or unknown warehouse sets the maroon "&lt;WAREHOUSE NOT DEFINED&gt;" text and Tag =
    ''' Nothing. ValidateSearchParms depends on that Tag.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtTo.Validating, txtFrom.Validating, txtFY.Validating, txtWarehouse.Validating, txtStockNo.Validating
        If sender IsNot Nothing Then
            VirtualReportForm.ValidateNumericValues(sender, e)
            If sender Is txtWarehouse Then
                Dim validColor As Color = Color.Blue
                Dim invalidColor As Color = Color.Maroon
                Dim whKey As String = txtWarehouse.Text
                If Not String.IsNullOrEmpty(whKey) Then
                    ' CType throws when the broker returns a record of another type; Nothing
                    ' passes through and goes to the not-defined branch.
                    Dim whRecord As MasterfileBroker.WAREHOUSERecord = _
                        CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, _
                                                                   New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whKey)), _
                                                                   MasterfileBroker.WAREHOUSERecord)

                    If whRecord IsNot Nothing Then
                        With Me.lblWHName
                            .ForeColor = validColor
                            .Text = Trim$(CType(whRecord.Value, QSSDBStrsys.WAREHOUSE).Name)
                            .Tag = whRecord
                        End With
                    Else

                        With Me.lblWHName
                            .ForeColor = invalidColor
                            .Text = "<WAREHOUSE NOT DEFINED>"
                            .Tag = Nothing
                        End With

                    End If

                Else
                    With Me.lblWHName
                        .ForeColor = invalidColor
                        .Text = "<WAREHOUSE NOT DEFINED>"
                        .Tag = Nothing
                    End With
                End If
            End If
        End If


    End Sub

    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
