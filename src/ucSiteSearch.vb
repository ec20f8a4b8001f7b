' A user control that searches site masterfile records by a from/to number range, a name and an
' audit ID, lists the matches in a grid and opens a maintenance screen for the chosen row.
' PerformSearch checks the two numeric boxes, pads the inputs to fixed widths, fetches records
' through GetRecords, sorts them and hands them to DisplaySearchResults. That method adds one row
' per record and stores the record in the row's Tag. Navigation, double-click and Ctrl+Enter read
' the Tag back through ShowSelectedRecord, which either reuses an already loaded maintenance form
' or opens a frmSiteInfo. A load generation counter, raised by every clear and every fill, lets a
' fill that is still running stop once a newer clear or search has started.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Public Class ucSiteSearch
    ''' <summary>
    ''' PerformSearch reads TELTANORClass.UserDiNo and UserYear directly, not this field or _currFY,
    ''' so setting CurrDist or CurrFY does not change what is searched.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo

    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' Holds the record most recently opened or created; ShowSelectedRecord in ADD_MODE reuses
    ''' whatever is held here instead of reading the grid.
    ''' </summary>
    Private _currRecord As MasterfileBroker.SITERecord
    ''' <summary>
    ''' Passed on as CurrCallingNode to every maintenance form that ShowSelectedRecord opens or
    ''' reuses.
    ''' </summary>
    Private _callingNode As LinkNode

    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        PerformStartupChores()
    End Sub

    ''' <summary>
    ''' Returns txtFrom, so the host can put focus on the first search field.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            Return txtFrom
        End Get
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            ' A Nothing node leaves the caption as it was, and any error while setting the caption
            ' is swallowed.
            Try
                If value IsNot Nothing Then
                    lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception
            End Try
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

    Public Property CurrRecord() As MasterfileBroker.SITERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.SITERecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the same handler that the Validating events use, with fresh CancelEventArgs, so a
    ''' direct search call is checked even when focus never left the boxes; both boxes are always
    ''' checked before the flags are combined.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        ' The search goes ahead only when neither numeric check sets its Cancel flag.
        Dim fromArgs As New System.ComponentModel.CancelEventArgs
        Dim toArgs As New System.ComponentModel.CancelEventArgs
        HandleNumericFieldsValidating(txtFrom, fromArgs)
        HandleNumericFieldsValidating(txtTo, toArgs)
        Return Not (fromArgs.Cancel OrElse toArgs.Cancel)
    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Runs the numeric check on both boxes but throws away the Cancel flags, so only the handler's
    ''' effect on the boxes remains.
    ''' </summary>
    Private Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFrom, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtTo, New System.ComponentModel.CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Points the grid's save folder at the user's temp folder, resets the district, then clears
    ''' the grid, which also raises the load generation.
    ''' </summary>
    Private Sub PerformStartupChores()
        grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        CurrDist = TELTANORClass.UserDiNo
        PopulateFiscalYears()
        ClearResultsGrid()
        EnableDisableDistFYChange()
    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub

    Private Sub PopulateFiscalYears()
    End Sub

    Public Sub OutputGrid()
        grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' Moves to row 0 and opens it; an empty grid does nothing.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Already on row 0 means no move and no record is reopened.
    ''' </summary>
    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow
                If currRow = 0 Then Exit Sub
                .GoToRow(currRow - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Already on the last row (RowCount - 1) means no move; with 5 rows, row 4 stops here.
    ''' </summary>
    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow
                If currRow = .RowCount - 1 Then Exit Sub
                .GoToRow(currRow + 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Jumps to the row at RowCount - 1 and opens it.
    ''' </summary>
    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts a blank SITERecord. An already loaded ADD_MODE screen is restored if minimised and
    ''' given that record; otherwise a new frmSiteInfo owned by the containing form is opened.
    ''' Unlike ShowSelectedRecord, no access check is made and no calling node is passed.
    ''' </summary>
    Public Sub LaunchAddScreen()
        CurrRecord = New MasterfileBroker.SITERecord()
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.ADD_MODE)
        If Not frm Is Nothing Then
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.CurrMasterfileRecord = CurrRecord
            frm.DisplayData()
            frm.Focus()
        Else
            Dim frmInspectSite As New frmSiteInfo(Me.FindForm, CurrRecord)
            frmInspectSite.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_MODE)
        End If
    End Sub

    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        ' Outside ADD_MODE the record comes from the current row's Tag. Any failure, such as no
        ' current row, exits quietly. A Nothing Tag leaves CurrRecord Nothing, and nothing opens.
        If mode <> DATA_FORM_MODE.ADD_MODE Then
            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.SITERecord)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If CurrRecord IsNot Nothing Then
            ' Access was set in DisplaySearchResults from IsSiteAccessible; a denied site only
            ' gets a status message.
            If Not CurrRecord.Access.InspectAccess Then
                DisplayStatusInMainForm("You do not have access to this site")
                Exit Sub
            End If
            ' A maintenance form already loaded for this record is reused, restored, refreshed and
            ' focused; otherwise a new frmSiteInfo is opened in the requested mode.
            Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
            If Not frm Is Nothing Then
                If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
                frm.CurrMasterfileRecord = CurrRecord
                frm.DisplayData()
                frm.CurrCallingNode = CallingNode
                frm.Focus()
            Else
                Dim frmInspectSite As New frmSiteInfo(Me.FindForm, CurrRecord, mode)
                frmInspectSite.CurrCallingNode = CallingNode
                frmInspectSite.ShowForm(Me.FindForm)
            End If
        End If
    End Sub

    Private _ImageAccess As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap()
    Private _ImageNoAccess As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap()
    ''' <summary>
    ''' Grows by one slot per displayed row, so slot index equals row index; CellFormatting falls
    ''' back to it when a row's record has no CellImage.
    ''' </summary>
    Private _ImageToBeLoaded As Image() = Nothing
    ''' <summary>
    ''' Raised by each fill and each clear; a fill compares its captured value against it to learn
    ''' it has been superseded.
    ''' </summary>
    Private _loadGeneration As Integer

    Public Sub PerformSearch()
        ' Clears any earlier status message before the new search.
        DisplayStatusInMainForm(Nothing)
        If ValidateSearchParms() Then
            Dim params As New MasterfileBroker.GenericMasterfileSearchParms()
            With params
                .Dist = TELTANORClass.UserDiNo
                .FY = TELTANORClass.UserYear
                .FromVal = Trim(txtFrom.Text)
                ' A blank box becomes eight spaces; otherwise the trimmed value is fitted to eight
                ' characters with "0" as fill. The name and audit ID below use widths of 30 and 8
                ' with space fill.
                .FromVal = IIf(String.IsNullOrEmpty(.FromVal), Space(8), CoreRoutines.GetFixedLengthString(.FromVal, 8, "0"c, False))
                .ToVal = Trim(txtTo.Text)
                .ToVal = IIf(String.IsNullOrEmpty(.ToVal), Space(8), CoreRoutines.GetFixedLengthString(.ToVal, 8, "0"c, False))
                .NameOrDesc = CoreRoutines.GetFixedLengthString(txtName.Text.ToString(), 30, " "c, True)
                .AuditID = CoreRoutines.GetFixedLengthString(txtAuditID.Text.ToString(), 8, " "c, True)
            End With
            ' Rebuilds params through the full constructor so that the warehouse key from
            ' __GlobalWarehouse travels with the values set above.
            params = New MasterfileBroker.GenericMasterfileSearchParms(params.Dist, __GlobalWarehouse.Key, params.FY, params.FromVal, params.ToVal, params.NameOrDesc, params.AuditID, Nothing)

            Dim searchResults() As MasterfileRecordBase = GetRecords(params)
            grdSearchResults.ClearGrid()
            If Not searchResults Is Nothing Then
                If searchResults.Length > 0 Then
                    ' The first record is cast to IComparer(Of MasterfileRecordBase) and used as
                    ' the comparer, so the record type supplies the sort order.
                    Array.Sort(searchResults, CType(searchResults(0), IComparer(Of MasterfileRecordBase)))
                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(searchResults)
                    DisplayStatusInMainForm(searchResults.Length.ToString() & " record(s) found")
                Else
                    DisplayStatusInMainForm("No records found")
                End If
            Else
                DisplayStatusInMainForm("No records found")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows are added in array order, and row index always equals counter, which is the slot used
    ''' in _ImageToBeLoaded.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        With grdSearchResults
            .ClearGrid()
            ' Capturing the raised value lets the loop detect a later ClearResultsGrid or another
            ' fill.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If Not searchResults Is Nothing Then
                Dim counter As Integer = 0
                For Each rec As MasterfileRecordBase In searchResults
                    ' Each result is rewrapped as a SITERecord so the site fields, Access and
                    ' CellImage are available.
                    Dim currRec As MasterfileBroker.SITERecord = New MasterfileBroker.SITERecord(rec.Value)
                    If Not currRec Is Nothing Then
                        DisplayStatusInMainForm("Displaying " & (counter + 1).ToString() & " of " & searchResults.Length & " record(s)")
                        ' DoEvents lets the user click Clear or search again inside this loop,
                        ' which is why the generation check below exists.
                        Application.DoEvents()
                        ' One server call per record decides both the access flag and the icon.
                        Dim isAccessible As Boolean = GlobalServerCalls.IsSiteAccessible(currRec.Key)
                        ' ReDim Preserve keeps earlier icons and adds the slot for this row; for
                        ' counter 3 the array grows to four entries.
                        ReDim Preserve _ImageToBeLoaded(counter)
                        _ImageToBeLoaded(counter) = IIf(isAccessible, _ImageAccess, _ImageNoAccess)
                        currRec.Access = New MasterfileRecordBase.MasterfileRecordAccess(isAccessible)

                        currRec.CellImage = _ImageToBeLoaded(counter)
                        Dim SITE As STRSYS.SITE = currRec.Value

                        ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                        If gen <> _loadGeneration OrElse .RowCount <> counter Then Exit Sub
                        ' The RowCount check just above guarantees the new row gets index counter,
                        ' which every SetCellValue and the Tag below rely on.
                        .AddRow()
                        ' Columns are: 0 access yes/no, 1 site number, 2 name, 3 added-by, 4 date
                        ' added, 5 changed-by, 6 date changed, 7 timestamp.
                        .SetCellValue(0, counter, BooleanToHPYesNo(isAccessible, False))
                        .SetCellValue(1, counter, SITE.No)
                        .SetCellValue(2, counter, SITE.Name)
                        .SetCellValue(3, counter, SITE.OprIdAdd)
                        .SetCellValue(4, counter, GetDateInStandardTELTANORFomat(SITE.DateAdded))
                        .SetCellValue(5, counter, SITE.OprIdChg)
                        .SetCellValue(6, counter, GetDateInStandardTELTANORFomat(SITE.DateChged))
                        .SetCellValue(7, counter, MakeTime(SITE.TimeStamp))
                        ' The Tag is the link back to the record for ShowSelectedRecord,
                        ' UpdateRecordOnGrid, RemoveRecordFromGrid and CellFormatting.
                        .Rows(counter).Tag = currRec

                        ' Advances only when a row was added, keeping counter equal to RowCount.
                        counter += 1
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scans rows in order and rewrites the first row whose record matches. The scan stops at the
    ''' first row whose Tag is not a MasterfileRecordBase.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If Not rec Is Nothing Then
            With grdSearchResults
                If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                    Dim k As Integer
                    For k = 0 To .RowCount - 1
                        Dim currRec As MasterfileRecordBase = TryCast(.Rows(k).Tag, MasterfileRecordBase)
                        If currRec Is Nothing Then
                            Exit Sub
                        End If
                        ' The match uses the record type's own <> operator, not reference
                        ' equality.
                        If Not (rec <> currRec) Then
                            Dim nRec As MasterfileBroker.SITERecord = New MasterfileBroker.SITERecord(rec.Value)
                            If nRec Is Nothing Then Exit Sub
                            Dim SITE As STRSYS.SITE = nRec.Value
                            With grdSearchResults

                                ' Only columns 1 to 7 are rewritten; the access column keeps its
                                ' value.
                                .SetCellValue(1, k, SITE.No)
                                .SetCellValue(2, k, SITE.Name)
                                .SetCellValue(3, k, SITE.OprIdAdd)
                                .SetCellValue(4, k, GetDateInStandardTELTANORFomat(SITE.DateAdded))
                                .SetCellValue(5, k, SITE.OprIdChg)
                                .SetCellValue(6, k, GetDateInStandardTELTANORFomat(SITE.DateChged))
                                .SetCellValue(7, k, MakeTime(SITE.TimeStamp))
                                .Rows(k).Tag = nRec
                                ' Forces a repaint so the new values and the cell image are drawn
                                ' at once.
                                .InvalidateRow(k)

                            End With
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first matching row, and it stops at a row whose Tag is not a
    ''' MasterfileRecordBase.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If Not rec Is Nothing Then
            With grdSearchResults
                If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                    Dim k As Integer
                    For k = 0 To .RowCount - 1
                        Dim currRec As MasterfileRecordBase = TryCast(.Rows(k).Tag, MasterfileRecordBase)
                        If currRec Is Nothing Then
                            Exit Sub
                        End If
                        If Not (rec <> currRec) Then
                            grdSearchResults.RemoveRow(k)
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
    End Sub

    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' The blank SITERecord tells the broker which masterfile type to search.
        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.SITERecord())

    End Function

    Friend Sub ClearSearchPanel()
        ' Empties the four search inputs and puts focus back on txtFrom; errors are swallowed.
        Try

            txtFrom.Clear()
            txtTo.Clear()
            txtName.Clear()
            txtAuditID.Clear()

            txtFrom.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ClearResultsGrid()
        ' Raising the generation before clearing makes any running fill stop at its next check
        ' instead of adding rows to the emptied grid.
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

#Region "Overridables"

#Region "Grid Events"

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' RowIndex -1 is the column header, so header double-clicks open nothing.
        If e.RowIndex <> -1 Then
            ShowSelectedRecord(DATA_FORM_MODE.EDIT_MODE)
        End If
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
        ' Only column 0 is handled. The row's record CellImage is preferred, then the per-row slot
        ' in _ImageToBeLoaded. An index out of range falls into the catch and leaves the default
        ' value.
        If Not _ImageToBeLoaded Is Nothing Then
            If e.ColumnIndex = 0 Then
                Try
                    Dim row As DataGridViewRow = Nothing
                    Try
                        row = grdSearchResults.Rows(e.RowIndex)
                    Catch ex As Exception
                        'Just ignore and proceed
                    End Try

                    If Not row Is Nothing AndAlso Not row.Tag Is Nothing Then
                        Dim currRecord As MasterfileRecordBase = TryCast(row.Tag, MasterfileRecordBase)
                        If Not currRecord Is Nothing Then
                            If Not currRecord.CellImage Is Nothing Then
                                e.Value = currRecord.CellImage
                                Exit Sub
                            End If
                        End If
                    End If

                    e.Value = _ImageToBeLoaded(e.RowIndex)
                Catch ex As Exception
                    'Just ignore and proceed
                End Try
            End If
        End If
    End Sub

    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                ' Cells with column -1 are row headers; they get a centred 1-based row number, so
                ' row index 0 shows "1", and Handled suppresses default painting.
                If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                    e.PaintBackground(e.ClipBounds, True)
                    e.Graphics.DrawString((e.RowIndex + 1).ToString(), Me.Font, Brushes.Black, e.CellBounds, sf)
                    e.Handled = True
                End If
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Comparison binds tighter than And, so this reads Control And (KeyCode = Enter): only
            ' Ctrl+Enter opens the current row in EDIT_MODE.
            If e.Control And e.KeyCode = Keys.Enter Then
                If grdSearchResults.GetCurrentRow() >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(DATA_FORM_MODE.EDIT_MODE)
                End If
            End If
        Catch ex As Exception
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

#End Region

#Region "Other Events"

    ''' <summary>
    ''' Fires on Validating of both boxes and is also called directly by ValidateSearchParms and
    ''' FormatNumericFields; a Nothing sender is skipped and leaves Cancel unset.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFrom.Validating, txtTo.Validating
        If Not sender Is Nothing Then
            VirtualReportForm.ValidateNumericValues(sender, e)
        End If
    End Sub

    Private Sub DistFYSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#End Region

End Class
