' A search panel for warehouse-site master records: it validates a fiscal year and warehouse, runs
' a server search, lists the matches in a grid and opens the chosen record in a maintenance form.
' PerformSearch calls ValidateSearchParms, which first re-runs the numeric-field handler so the
' warehouse lookup result in lblWHName.Tag matches the current text. It then builds padded search
' parameters, sorts the records returned and hands them to DisplaySearchResults, which tags each
' grid row with its record and an access icon. The navigation methods, a grid double-click and
' Ctrl+Enter all move or read the current row and then call ShowSelectedRecord, which reuses an
' already-loaded maintenance screen or opens a frmWarehouseSiteInfo. _loadGeneration is shared by
' loading and clearing, so a fill that yields through DoEvents stops once a clear or a newer
' search bumps it.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Imports QSS.QSSNetSockServiceWrapper
Imports QSS.QSSNetSockServiceWrapper.QSSNetSockServiceWrapper

Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.ConversionRoutines
Imports TELTANORSystem.Databases.STRSYS

Imports QSSSystem.GUI.Controls

Imports QSSSystem.QSSNetBase

Public Class ucWHouseSiteSearch

#Region "Private Variabless"
    ''' <summary>
    ''' Defaults for warehouse, district and year are taken from the session globals when the
    ''' control is created; PerformStartupChores sets the warehouse and district again.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = QSSClass.UserDiNo
    Private _currFY As String = QSSClass.UserYear
    ''' <summary>
    ''' The record being shown or added: ShowSelectedRecord reads it from the current row's Tag, and
    ''' LaunchAddScreen sets it to a blank record.
    ''' </summary>
    Private _currRecord As WHOUSE_SITERecord
    Private _callingNode As LinkNode = Nothing
    ''' <summary>
    ''' Column 0 shows one of these two icons, chosen per row by whether the user can access both
    ''' the site and its warehouse.
    ''' </summary>
    Private _ImageAccess As Image = QSSGlobal.GetQSSIcon("icoDOCOPTIONS24").ToBitmap
    Private _ImageNoAccess As Image = QSSGlobal.GetQSSIcon("icoDOCNOACCESS24").ToBitmap
    ''' <summary>
    ''' Holds one icon per loaded row index, grown as rows are added; CellFormatting uses it when a
    ''' row's record has no CellImage.
    ''' </summary>
    Private _ImageToBeLoaded() As Image = Nothing
    ''' <summary>
    ''' Bumped at the start of every load and every grid clear; a running load keeps its own copy
    ''' and abandons the fill once the two differ.
    ''' </summary>
    Private _loadGeneration As Integer
#End Region

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' InitializeComponent must run first because the startup chores write to the grid and text
        ' boxes it creates.
        Me.Dock = DockStyle.Fill
        Me.PerformStartupChores()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The control the host should focus first, which is the From box.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            Return Me.txtFrom
        End Get
    End Property

    ''' <summary>
    ''' The node is handed on to every maintenance screen ShowSelectedRecord opens or reuses.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            ' Setting Nothing stores it but leaves the caption unchanged, and any failure while
            ' copying the node text is ignored.
            _callingNode = value
            Try
                If (value IsNot Nothing) Then
                    Me.lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrRecord() As WHOUSE_SITERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As WHOUSE_SITERecord)
            _currRecord = value
        End Set
    End Property
#End Region

#Region "Validation & formatting"
    ''' <summary>
    ''' The checks run in a fixed order and the first failure posts a status message and returns
    ''' False: FY present, FY accessible, warehouse present, warehouse defined, warehouse
    ''' accessible. All but the "not defined" case also move focus to the offending box.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        Dim FY As String
        Dim Whse As String

        ' This must come first: it re-runs the warehouse lookup, which the Tag test below depends
        ' on.
        Call FormatNumericFields()

        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            Call DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        End If

        FY = Trim(txtFY.Text)
        If (GlobalServerCalls.IsFYAccessible(FY) = False) Then
            Call DisplayStatusInMainForm("You do not have access to FY: " & FY)
            txtFY.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Trim(txtWarehouse.Text)) Then
            Call DisplayStatusInMainForm("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If

        ' Tag is Nothing when the warehouse box was empty or the server lookup found no record.
        If lblWHName.Tag Is Nothing Then
            Call DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        End If

        Whse = Trim(txtWarehouse.Text)
        If (GlobalServerCalls.IsWarehouseAccessible(Whse) = False) Then
            Call DisplayStatusInMainForm("You do not have access to WH: " & Whse)
            txtWarehouse.Focus()
            Return False
        End If

        Return True

    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Each call gets a throwaway CancelEventArgs, so any Cancel set during validation is
    ''' discarded. Only the formatting and the warehouse lookup side effects matter here.
    ''' </summary>
    Private Sub FormatNumericFields()
        HandleNumericFieldsValidating(Me.txtFY, New CancelEventArgs())
        HandleNumericFieldsValidating(Me.txtWarehouse, New CancelEventArgs())
        HandleNumericFieldsValidating(Me.txtFrom, New CancelEventArgs())
        HandleNumericFieldsValidating(Me.txtTo, New CancelEventArgs())
    End Sub

#End Region

#Region "Search handling"
    ''' <summary>
    ''' Runs once from the constructor. ClearAll comes last, so the search panel starts from the
    ''' global FY and warehouse and the grid starts empty.
    ''' </summary>
    Private Sub PerformStartupChores()
        ' configure the grid
        Me.grdSearchResults.FileSaveLocation = QSSGlobal.QSSPathDataQCCUser & "\temp\"
        Me.CurrWH = __GlobalWarehouse.Key
        Me.CurrDist = QSSClass.UserDiNo
        ' Populate the formcombos
        Call PopulateFiscalYears()
        ' enable/disable district/FY changes
        Call EnableDisableDistFYChange()
        ' Clear all
        Call ClearAll()
    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub

    Private Sub PopulateFiscalYears()

    End Sub

    Public Sub OutputGrid()
        Call grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' Does nothing when the grid has no rows. Otherwise it selects row 0 and opens it in the given
    ''' mode.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                .GoToRow(0)
                Call ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stops at the top: with the current row at 0, nothing is selected and no screen opens.
    ''' </summary>
    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                Dim thisRowIndex As Integer

                thisRowIndex = .GetCurrentRow
                If (thisRowIndex = 0) Then Exit Sub
                .GoToRow(thisRowIndex - 1)
                Call ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stops at the bottom: with 5 rows and the current row at 4 (RowCount - 1), nothing happens.
    ''' </summary>
    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                Dim thisRowIndex As Integer

                thisRowIndex = .GetCurrentRow
                If (thisRowIndex = .RowCount - 1) Then Exit Sub
                .GoToRow(thisRowIndex + 1)
                Call ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                .GoToRow(.RowCount - 1)
                Call ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A blank record is created first. If a maintenance screen is already loaded for it in add
    ''' mode, that screen is restored if minimized, rebound to the record, redrawn and focused, and
    ''' no new form is opened.
    ''' </summary>
    Public Sub LaunchAddScreen()
        CurrRecord = New WHOUSE_SITERecord

        Dim maintScreen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.AddMode)
        If (maintScreen IsNot Nothing) Then
            If (maintScreen.WindowState = FormWindowState.Minimized) Then maintScreen.WindowState = FormWindowState.Normal
            maintScreen.CurrMasterfileRecord = Me.CurrRecord
            maintScreen.DisplayData()
            maintScreen.Focus()
            Exit Sub
        End If

        Dim whSiteInfo As frmWarehouseSiteInfo = _
            New frmWarehouseSiteInfo(Me.FindForm, CurrRecord)
        ' Unlike ShowSelectedRecord, the mode is passed to ShowForm here rather than to the
        ' constructor, and no calling node is set.
        whSiteInfo.ShowForm(Me.FindForm, DATA_FORM_MODE.AddMode)

    End Sub

    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        ' In add mode CurrRecord is kept as it is. Otherwise it comes from the current row's Tag,
        ' and any failure, such as no current row or a tag of another type, exits silently.
        If (mode <> DATA_FORM_MODE.AddMode) Then
            Try
                CurrRecord = _
                    CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, WHOUSE_SITERecord)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If (CurrRecord IsNot Nothing) Then
            ' Access was set on each record by DisplaySearchResults from the site and warehouse
            ' checks.
            If (CurrRecord.Access.InspectAccess = False) Then
                Call DisplayStatusInMainForm("You do not have access to this record")
                Exit Sub
            End If
            Dim maintScreen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
            If (maintScreen IsNot Nothing) Then
                If (maintScreen.WindowState = FormWindowState.Minimized) Then maintScreen.WindowState = FormWindowState.Normal
                maintScreen.CurrMasterfileRecord = Me.CurrRecord
                maintScreen.DisplayData()
                maintScreen.CurrCallingNode = Me.CallingNode
                maintScreen.Focus()
                Exit Sub
            End If

            Dim whSiteInfo As frmWarehouseSiteInfo = _
                New frmWarehouseSiteInfo(Me.FindForm, CurrRecord, mode)
            whSiteInfo.CurrCallingNode = Me.CallingNode
            whSiteInfo.ShowForm(Me.FindForm)
        End If
    End Sub

    Public Sub PerformSearch()
        Dim whSiteRecsFound() As MasterfileRecordBase
        ' The status line is reset before validation, so only this search's messages remain.
        Call DisplayStatusInMainForm(Nothing)

        If ValidateSearchParms() = True Then
            Dim searchParms As New GenericMasterfileSearchParms
            With searchParms
                .Dist = QSSClass.UserDiNo
                .WH = txtWarehouse.Text
                .FY = txtFY.Text
                .FromVal = Trim(txtFrom.Text)
                ' An empty bound becomes 8 spaces. Anything else is fixed to 8 characters using
                ' '0' as the fill, so a From of "12" is sent as an 8-character zero-filled value.
                .FromVal = CStr(IIf(String.IsNullOrEmpty(.FromVal), Space(8), GetFixedLengthString(.FromVal, 8, "0"c, False)))
                .ToVal = Trim(txtTo.Text)
                .ToVal = CStr(IIf(String.IsNullOrEmpty(.ToVal), Space(8), GetFixedLengthString(.ToVal, 8, "0"c, False)))
                ' Name and audit ID are fixed to 30 and 8 characters with spaces as the fill.
                .NameOrDesc = GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
                .AuditID = GetFixedLengthString(Me.txtAuditID.Text.ToString(), 8, " "c, True)
            End With
            searchParms = New GenericMasterfileSearchParms(searchParms.Dist, searchParms.WH, searchParms.FY, searchParms.FromVal, searchParms.ToVal, searchParms.NameOrDesc, searchParms.AuditID, Nothing)
            whSiteRecsFound = GetRecords(searchParms)
            ' The grid is cleared before the result is checked, so a search with no matches leaves
            ' it empty.
            grdSearchResults.ClearGrid()

            If (whSiteRecsFound IsNot Nothing) AndAlso (whSiteRecsFound.Length > 0) Then
                ' This Array.Sort overload takes an IComparer(Of MasterfileRecordBase), and the
                ' first record found serves as that comparer.
                Array.Sort(Of MasterfileRecordBase)(whSiteRecsFound, whSiteRecsFound(0))
                Call DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(whSiteRecsFound)
                Call DisplayStatusInMainForm(whSiteRecsFound.Length.ToString & " record(s) found")
            Else
                Call DisplayStatusInMainForm("No records found")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each result is rewrapped as a WHOUSE_SITERecord before its warehouse and site numbers are
    ''' formatted and checked for access. Site names come from a per-load cache, so each distinct
    ''' site number costs one server fetch; a missing site shows "SITE NOT DEFINED". Columns 0 to 8
    ''' hold: access, year, site, site name, added by, date added, changed by, date changed and
    ''' time.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

        With grdSearchResults
            .ClearGrid()
            ' The captured generation lets this loop detect a ClearResultsGrid or a newer load
            ' started during DoEvents or a server wait.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If (searchResults IsNot Nothing) Then
                Dim reading As MasterfileRecordBase

                Dim counter As Integer = 0
                Dim siteNames As New Dictionary(Of String, String)
                Dim siteNo As String = Nothing
                Dim whseSiteRecordRead As WHOUSE_SITERecord
                Dim siteData As SITE
                Dim WhseSite As WHOUSE_SITE
                Dim siteName As String = Nothing
                Dim whNo As String = Nothing

                For Each reading In searchResults
                    whseSiteRecordRead = New WHOUSE_SITERecord(reading.Value)
                    If (whseSiteRecordRead IsNot Nothing) Then
                        Call DisplayStatusInMainForm("Displaying " & (counter + 1).ToString & " of " & (searchResults.Length) & " record(s)")
                        ' DoEvents repaints the progress text but also processes user input, which
                        ' is why the loop re-checks the generation before each row.
                        Application.DoEvents()

                        WhseSite = CType(whseSiteRecordRead.Value, WHOUSE_SITE)
                        whNo = GetFormattedNumericValue(WhseSite.WhNo.ToString, 0, 2, False)
                        siteNo = GetFormattedNumericValue(WhseSite.SiNo.ToString, 0, 4, False)

                        Dim accessLevel As Boolean
                        accessLevel = GlobalServerCalls.IsSiteAccessible(siteNo) AndAlso _
                            GlobalServerCalls.IsWarehouseAccessible(whNo)
                        ' The array grows by exactly one per displayed row, so its index matches
                        ' the grid row index.
                        ReDim Preserve Me._ImageToBeLoaded(counter)
                        Me._ImageToBeLoaded(counter) = CType(IIf(accessLevel, Me._ImageAccess, Me._ImageNoAccess), Image)
                        ' Access and CellImage are stored on the record itself: ShowSelectedRecord
                        ' reads Access, and CellFormatting prefers CellImage.
                        whseSiteRecordRead.Access = New MasterfileRecordBase.MasterfileRecordAccess(accessLevel)
                        whseSiteRecordRead.CellImage = Me._ImageToBeLoaded(counter)

                        If (siteNames.ContainsKey(siteNo) = False) Then
                            ' Site name not in dictionary: add
                            Dim siteRec As SITERecord = _
                                CType(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.SITEGetParms(__GlobalDistrict.DistNo, siteNo)), SITERecord)
                            If (siteRec IsNot Nothing) Then
                                siteData = CType(siteRec.Value, SITE)
                                siteName = Trim(siteData.Name)
                            Else
                                siteName = "SITE NOT DEFINED"
                            End If
                            siteNames.Add(siteNo, siteName)
                        Else
                            ' Site name found:
                            siteName = siteNames.Item(siteNo)
                        End If

                        ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                        If gen <> _loadGeneration OrElse .RowCount <> counter Then Exit Sub
                        ' AddRow appends, so counter is the new row's index only because the check
                        ' just before confirmed RowCount equals counter.
                        .AddRow()
                        ' This yes/no text is replaced by the icon at display time through
                        ' CellFormatting.
                        .SetCellValue(0, counter, BooleanToHPYesNo(accessLevel, False))
                        .SetCellValue(1, counter, WhseSite.YrNo)
                        .SetCellValue(2, counter, siteNo)
                        .SetCellValue(3, counter, siteName)
                        .SetCellValue(4, counter, WhseSite.OprIdAdd)
                        .SetCellValue(5, counter, GetDateInStandardQSSFomat(WhseSite.DateAdded))
                        .SetCellValue(6, counter, WhseSite.OprIdChg)
                        .SetCellValue(7, counter, GetDateInStandardQSSFomat(WhseSite.DateChged))
                        .SetCellValue(8, counter, MakeTime(WhseSite.TimeStamp))
                        ' The Tag record is what selection, update, removal and icon formatting
                        ' all read back.
                        .Rows(counter).Tag = whseSiteRecordRead

                        counter += 1
                    End If
                Next

                If (.Rows.Count >= 1) Then
                    ' Columns are sized to their content and the first row selected only once
                    ' every row has been added.
                    .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    .GoToRow(0)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Finds the row whose Tag is the very same object as rec (reference identity, not equal
    ''' values). The scan stops at the first untagged row, and only the first match is updated.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

        If (rec Is Nothing) Then Exit Sub
        If (grdSearchResults.Rows Is Nothing) OrElse (grdSearchResults.RowCount <= 0) Then Exit Sub

        Dim tmpRecord As MasterfileRecordBase
        Dim counter As Integer
        Dim siteRec As WHOUSE_SITERecord

        For counter = 0 To grdSearchResults.RowCount - 1
            tmpRecord = TryCast(grdSearchResults.Rows(counter).Tag, MasterfileRecordBase)
            If (tmpRecord Is Nothing) Then Exit For
            If (rec Is tmpRecord) Then
                ' The row is retagged with this new wrapper, so later calls match siteRec rather
                ' than rec. It has no CellImage, so the icon falls back to the per-index array.
                siteRec = New WHOUSE_SITERecord(rec.Value)
                If (siteRec Is Nothing) Then Exit For

                Dim whSite As WHOUSE_SITE = CType(siteRec.Value, WHOUSE_SITE)
                With grdSearchResults
                    ' Columns 0 (access) and 3 (site name) are left as they were when the grid was
                    ' loaded.
                    .SetCellValue(1, counter, whSite.YrNo)
                    .SetCellValue(2, counter, GetFormattedNumericValue(whSite.SiNo.ToString, 0, 4, False))
                    .SetCellValue(4, counter, whSite.OprIdAdd)
                    .SetCellValue(5, counter, GetDateInStandardQSSFomat(whSite.DateAdded))
                    .SetCellValue(6, counter, whSite.OprIdChg)
                    .SetCellValue(7, counter, GetDateInStandardQSSFomat(whSite.DateChged))
                    .SetCellValue(8, counter, MakeTime(whSite.TimeStamp))
                    .Rows(counter).Tag = siteRec
                    .InvalidateRow(counter)
                End With
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Matches by reference exactly as UpdateRecordOnGrid does. After a removal, later rows shift
    ''' up while the per-index icon array does not, so those rows' icons come from their records'
    ''' CellImage.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

        If (rec Is Nothing) Then Exit Sub
        If (grdSearchResults.Rows Is Nothing) OrElse (grdSearchResults.RowCount <= 0) Then Exit Sub

        Dim tmpRecord As MasterfileRecordBase
        Dim counter As Integer

        For counter = 0 To grdSearchResults.RowCount - 1
            tmpRecord = TryCast(grdSearchResults.Rows(counter).Tag, MasterfileRecordBase)
            If (tmpRecord Is Nothing) Then Exit For
            If (rec Is tmpRecord) Then
                grdSearchResults.RemoveRow(counter)
                Exit For
            End If
        Next

    End Sub

    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()

        ' The blank WHOUSE_SITERecord tells the shared search routine which kind of master record
        ' to return.
        Return SearchMasterfileRecord(_MySocketProxy, parms, New WHOUSE_SITERecord)

    End Function

    Friend Sub ClearSearchPanel()
        Try
            ' The global FY is expected to have at least four characters; its third and fourth
            ' become the two-character entry. Any failure here is ignored silently.
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtWarehouse.Text = __GlobalWarehouse.Key

            ' Formatting after setting the warehouse also refreshes the warehouse name label and
            ' its Tag.
            Call FormatNumericFields()
            txtFrom.Clear()
            txtTo.Clear()
            txtName.Clear()
            txtAuditID.Clear()
            txtFrom.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ClearResultsGrid()
        ' Bumping the generation makes any load still running stop before adding its next row.
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    Public Sub ClearAll()
        Call ClearSearchPanel()
        Call ClearResultsGrid()
    End Sub
#End Region

#Region "Search grid events"
    ''' <summary>
    ''' DblClick event for the Search grid
    ''' </summary>
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick

        ' Row index -1 is the column header, which opens nothing.
        If (e.RowIndex = -1) Then
            Exit Sub
        End If

        ShowSelectedRecord(DATA_FORM_MODE.InspectMode)

    End Sub

    ''' <summary>
    ''' Only column 0 is changed. The row record's own CellImage wins, then the per-index icon
    ''' array; an out-of-range index is swallowed, leaving the cell's value unchanged.
    ''' </summary>
    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting

        If (_ImageToBeLoaded IsNot Nothing) AndAlso (e.ColumnIndex = 0) Then
            Try
                Dim gridRow As DataGridViewRow = Nothing
                Dim rowRec As MasterfileRecordBase = Nothing

                Try
                    gridRow = grdSearchResults.Rows(e.RowIndex)
                Catch ex As Exception : End Try

                If (gridRow IsNot Nothing) AndAlso (gridRow.Tag IsNot Nothing) Then
                    rowRec = TryCast(gridRow.Tag, MasterfileRecordBase)

                    If (rowRec IsNot Nothing) AndAlso (rowRec.CellImage IsNot Nothing) Then
                        e.Value = rowRec.CellImage
                        Exit Sub
                    End If
                End If

                e.Value = _ImageToBeLoaded(e.RowIndex)

            Catch ex As Exception : End Try
        End If

    End Sub

    ''' <summary>
    ''' Paints row-header cells (column index below 0) with a centred 1-based row number, so row
    ''' index 0 shows "1". Other cells keep default painting.
    ''' </summary>
    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting

        Try
            Using renderArgs As New System.Drawing.StringFormat
            renderArgs.Alignment = System.Drawing.StringAlignment.Center

            If (e.ColumnIndex < 0) AndAlso (e.RowIndex >= 0) Then
                e.PaintBackground(e.ClipBounds, True)
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), Me.Font, Brushes.Black, e.CellBounds, renderArgs)
                e.Handled = True
            End If
            End Using
        Catch ex As Exception : End Try

    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter on a current row opens it in inspect mode, the same as a double-click;
            ' any error is shown on the main form's status line.
            If e.Control And e.KeyCode = Keys.Enter Then
                If (grdSearchResults.GetCurrentRow() >= 0) Then
                    e.Handled = True
                    ShowSelectedRecord(DATA_FORM_MODE.InspectMode)
                End If
            End If
        Catch ex As Exception
            _mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub
#End Region

#Region "Control specific event handlers"
    ''' <summary>
    ''' Wired to the Validating event of the four numeric boxes and also called directly by
    ''' FormatNumericFields. After the shared numeric check, the warehouse box alone triggers a
    ''' server lookup that sets the name label's text, colour and Tag.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtFY.Validating, txtWarehouse.Validating, txtFrom.Validating, txtTo.Validating

        If (sender Is Nothing) Then Exit Sub
        VirtualReportForm.ValidateNumericValues(sender, e)

        ' WH Validation
        If (sender Is Me.txtWarehouse) Then

            Dim key As String = Me.txtWarehouse.Text
            Dim foreColorIfDefined As Color = Color.Blue
            Dim foreColorIfNotDefined As Color = Color.Maroon
            ' If the warehouse number is empty, show it as not defined
            If String.IsNullOrEmpty(key) Then
                With lblWHName
                    .ForeColor = foreColorIfNotDefined
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
                Exit Sub
            End If

            ' Every warehouse validation goes to the server. A found record is kept in the label's
            ' Tag, which ValidateSearchParms treats as "warehouse defined".
            Dim wh As WAREHOUSERecord = CType(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, key)), WAREHOUSERecord)
            If (wh IsNot Nothing) Then
                With lblWHName
                    .ForeColor = foreColorIfDefined
                    .Text = Trim(CType(wh.Value, WAREHOUSE).Name)
                    .Tag = wh
                End With
            Else
                With lblWHName
                    .ForeColor = foreColorIfNotDefined
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If

        End If

    End Sub
#End Region

#Region "Fields (& combos) changed event handlers"
    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

End Class
