' Searches warehouse masterfile records by number range, name and audit ID, lists the matches in a
' grid with an access icon on each row, and opens a chosen record in a maintenance form.
' PerformSearch pads the typed values into fixed-width search parameters, fetches records through
' GetRecords, sorts them and passes them to DisplaySearchResults, which fills the grid row by row.
' Each row's Tag holds its WAREHOUSERecord, and _ImageToBeLoaded holds that row's icon at the same
' index. _loadGeneration is bumped by every clear or new load, so a fill that yields through
' DoEvents stops once a newer search or clear has begun. The navigation methods move the grid's
' current row and call ShowSelectedRecord, while UpdateRecordOnGrid and RemoveRecordFromGrid keep
' the rows and the icon array aligned.
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase

Public Class ucWarehouseSearch
    ''' <summary>
    ''' Docks to fill its parent, then runs the startup chores, which end by clearing the search
    ''' fields and the grid.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        PerformStartupChores()
    End Sub
    Public Sub New(ByVal callingNode As LinkNode)
        ' Chaining to the parameterless constructor first ensures lblCaption exists before the
        ' CallingNode setter writes to it.
        Me.New()
        Me.CallingNode = callingNode
    End Sub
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
            ' The node is stored before the caption is touched, so it is kept even if the caption
            ' update throws; that exception is swallowed, and a Nothing node leaves the caption
            ' unchanged.
            Try
                If Not value Is Nothing Then lblCaption.Text = Trim(value.Text)
            Catch exc As Exception
            End Try
        End Set
    End Property
    Private _callingNode As LinkNode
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
    Public Property CurrRecord() As WAREHOUSERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As WAREHOUSERecord)
            _currRecord = value
        End Set
    End Property
    ''' <summary>
    ''' Runs numeric validation on both range boxes and then returns True in every case, so
    ''' PerformSearch always goes on past its check.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        FormatNumericFields()
        Return True
    End Function
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub
    Private Sub FormatNumericFields()
        ' The Validating handler is called directly with fresh CancelEventArgs, so any Cancel it
        ' sets is discarded and only its formatting side effects remain.
        HandleNumericFieldsValidating(txtFrom, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtTo, New System.ComponentModel.CancelEventArgs)
    End Sub
    Private Sub PerformStartupChores()
        ' The grid's file save location is a temp folder under the user's QCC data path.
        grdSearchResults.FileSaveLocation = TELTANORPathDataQCCUser & _
                                            "\temp\"
        CurrDist = TELTANORClass.UserDiNo
        PopulateFiscalYears()
        EnableDisableDistFYChange()
        ' ClearAll runs last, so the control starts with empty search fields, an empty grid and a
        ' bumped load generation.
        ClearAll()
    End Sub
    Private Sub EnableDisableDistFYChange()

    End Sub
    Private Sub PopulateFiscalYears()

    End Sub
    Public Sub OutputGrid()
        grdSearchResults.OutputGrid()
    End Sub
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            ' Each navigation method does nothing when the grid has no rows.
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim idx As Integer = .GetCurrentRow
                ' At the first row nothing happens; from current row 3 the grid moves to row 2 and
                ' shows that record.
                If idx <> 0 Then
                    .GoToRow(idx - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim idx As Integer = .GetCurrentRow
                ' With RowCount 5, current row 4 is the last one and nothing happens; from row 2
                ' the grid moves to row 3.
                If idx <> .RowCount - 1 Then
                    .GoToRow(idx + 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    Public Sub LaunchAddScreen()
        ' A new, empty record is created, and either the form returned for it is restored,
        ' refilled and focused, or a new frmWarehouseInfo is shown in add mode.
        CurrRecord = New WAREHOUSERecord
        Dim dataForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile( _
                                                           CurrRecord, DATA_FORM_MODE.ADD_MODE)
        If Not dataForm Is Nothing Then
            If dataForm.WindowState = FormWindowState.Minimized Then dataForm.WindowState = _
                                                                     FormWindowState.Normal
            dataForm.CurrMasterfileRecord = CurrRecord
            dataForm.DisplayData()
            dataForm.Focus()
            Exit Sub
        End If
        Dim inputForm As New frmWarehouseInfo(Me.FindForm, CurrRecord)
        inputForm.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_MODE)
    End Sub
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        ' In add mode the existing CurrRecord is used as is; otherwise the record comes from the
        ' current row's Tag, and any failure there, such as no current row or a non-warehouse Tag,
        ' quietly ends the call.
        If mode <> DATA_FORM_MODE.ADD_MODE Then
            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, _
                             WAREHOUSERecord)
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If Not CurrRecord Is Nothing Then
            ' Access is checked before any form is opened; when it is denied, only a status
            ' message appears.
            If Not CurrRecord.Access.InspectAccess Then
                DisplayStatusInMainForm("You do not have access to this warehouse")
                Exit Sub
            End If
            ' When a form is returned for this record, it is restored if minimized, given the
            ' record and calling node, redisplayed and focused instead of opening a new window.
            Dim dataForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile( _
                                                               CurrRecord, mode)
            If Not dataForm Is Nothing Then
                If dataForm.WindowState = FormWindowState.Minimized Then dataForm.WindowState = _
                                                                         FormWindowState.Normal
                dataForm.CurrMasterfileRecord = CurrRecord
                dataForm.DisplayData()
                dataForm.CurrCallingNode = CallingNode
                dataForm.Focus()
                Exit Sub
            End If
            ' Here the mode goes to the constructor, while LaunchAddScreen passes it to ShowForm.
            Dim inputForm As frmWarehouseInfo = New frmWarehouseInfo(Me.FindForm, CurrRecord, mode)
            inputForm.CurrCallingNode = CallingNode
            inputForm.ShowForm(Me.FindForm)
        End If
    End Sub
    Public Sub PerformSearch()
        ' Passing Nothing clears the previous status text.
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then Exit Sub
        Dim srcParms As New GenericMasterfileSearchParms With {.Dist = TELTANORClass.UserDiNo, .FY = TELTANORClass.UserYear, _
                                                               .FromVal = Trim(txtFrom.Text)}
        ' An empty From value becomes eight spaces; otherwise it is brought to eight characters
        ' with '0' as the fill character, using the False flag.
        srcParms.FromVal = _
            CStr(IIf(String.IsNullOrEmpty(srcParms.FromVal), Space(8), _
                GetFixedLengthString(srcParms.FromVal, 8, "0"c, False)))
        srcParms.ToVal = Trim(txtTo.Text)
        ' The To value follows the same rule as From: eight spaces when empty, or eight characters
        ' filled with '0'.
        srcParms.ToVal = _
            CStr(IIf(String.IsNullOrEmpty(srcParms.ToVal), Space(8), GetFixedLengthString(srcParms.ToVal, _
                                                                                    8, "0"c, False)))
        ' Name and audit ID are fixed at 30 and 8 characters filled with spaces using the True
        ' flag, even when the boxes are empty.
        srcParms.NameOrDesc = GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
        srcParms.AuditID = GetFixedLengthString(txtAuditID.Text.ToString, 8, " "c, True)
        ' The search actually uses globalParms: srcParms' values, plus __GlobalWarehouse.Key as
        ' the second argument and Nothing as the last.
        Dim globalParms As New GenericMasterfileSearchParms(srcParms.Dist, _
                                                            __GlobalWarehouse.Key, srcParms.FY, _
                                                            srcParms.FromVal, srcParms.ToVal, _
                                                            srcParms.NameOrDesc, srcParms.AuditID, Nothing)
        Dim results() As MasterfileRecordBase = GetRecords(globalParms)
        ' Bumping the generation and clearing the grid before the results are shown makes any
        ' earlier fill still running stop at its next generation check.
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
        If Not results Is Nothing Then
            If results.Length > 0 Then
                ' This Array.Sort overload takes an IComparer(Of MasterfileRecordBase), so the
                ' first record itself serves as the comparer for the whole array.
                Array.Sort(Of MasterfileRecordBase)(results, results(0))
                DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(results)
                ' This message replaces the per-row progress text and reports the full result
                ' count, even if the fill stopped early.
                DisplayStatusInMainForm(results.Length.ToString & " record(s) found")
            Else
                DisplayStatusInMainForm("No records found")
            End If
        Else
            DisplayStatusInMainForm("No records found")
        End If
    End Sub
    Dim _currDist As String = TELTANORClass.UserDiNo
    Dim _currFY As String = TELTANORClass.UserYear
    Dim _currRecord As WAREHOUSERecord
    ''' <summary>
    ''' The two icons are created once per control and shared by every row, so rows with the same
    ''' access state reference the same Image.
    ''' </summary>
    Dim _ImageAccess As Image = GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap()
    Dim _ImageNoAccess As Image = GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap()
    ''' <summary>
    ''' Holds one icon per grid row at the same index, and stays Nothing until the first row is
    ''' loaded.
    ''' </summary>
    Dim _ImageToBeLoaded() As Image = Nothing
    ''' <summary>
    ''' Incremented by every load or clear; a fill compares it against the value it captured to
    ''' learn whether it has been superseded.
    ''' </summary>
    Dim _loadGeneration As Integer = 0
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        _loadGeneration += 1
        ' DoEvents below can run a click that starts a new search or clear, which changes
        ' _loadGeneration; the check after DoEvents then ends this older fill before it adds
        ' another row.
        Dim generation As Integer = _loadGeneration
        With grdSearchResults
            .ClearGrid()
            If Not searchResults Is Nothing Then
                Dim row As Integer = 0
                For Each rec As MasterfileRecordBase In searchResults
                    Dim res As WAREHOUSERecord = New WAREHOUSERecord(rec.Value)
                    If Not res Is Nothing Then
                        DisplayStatusInMainForm("Displaying " & (row + 1).ToString & " of " & searchResults.Length & _
                                                " record(s)")
                        System.Windows.Forms.Application.DoEvents()
                        If generation <> _loadGeneration Then Exit Sub
                        ' Each row costs one server call to learn whether the warehouse is
                        ' accessible.
                        Dim hasAccess As Boolean = GlobalServerCalls.IsWarehouseAccessible(res.Key)
                        ' The icon array grows by one entry per added row, so its length always
                        ' equals the number of rows added so far.
                        ReDim Preserve _ImageToBeLoaded(row)
                        _ImageToBeLoaded(row) = CType(IIf(hasAccess, _ImageAccess, _ImageNoAccess), Image)
                        res.Access = New MasterfileRecordBase.MasterfileRecordAccess(hasAccess)
                        res.CellImage = _ImageToBeLoaded(row)
                        Dim wh As WAREHOUSE = _
                            CType(res.Value, WAREHOUSE)
                        .AddRow()
                        ' Columns 0 to 7 hold access yes or no, number, name, added-by operator,
                        ' date added, changed-by operator, date changed and time.
                        .SetCellValue(0, row, BooleanToHPYesNo(hasAccess, False))
                        .SetCellValue(1, row, wh.No)
                        .SetCellValue(2, row, wh.Name)
                        .SetCellValue(3, row, wh.OprIdAdd)
                        .SetCellValue(4, row, GetDateInStandardTELTANORFomat(wh.DateAdded))
                        .SetCellValue(5, row, wh.OprIdChg)
                        .SetCellValue(6, row, GetDateInStandardTELTANORFomat(wh.DateChged))
                        .SetCellValue(7, row, MakeTime(wh.TimeStamp))
                        ' The Tag record is what ShowSelectedRecord, UpdateRecordOnGrid,
                        ' RemoveRecordFromGrid and CellFormatting later read back.
                        .Rows(row).Tag = res
                        row += 1
                    End If
                Next
            End If
        End With
    End Sub
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If Not rec Is Nothing Then
            With grdSearchResults
                If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                    ' The match uses the records' <> operator, and the scan stops at the first row
                    ' without a record Tag, so rows after such a row are never checked.
                    For i As Integer = 0 To .RowCount - 1
                        Dim foundRec As MasterfileRecordBase = TryCast(.Rows(i).Tag, MasterfileRecordBase)
                        If foundRec Is Nothing Then
                            Exit For
                        ElseIf Not (rec <> foundRec) Then
                            Dim res As WAREHOUSERecord = New WAREHOUSERecord(rec.Value)
                            If res Is Nothing Then Exit For
                            Dim hasAccess As Boolean = GlobalServerCalls.IsWarehouseAccessible(res.Key)
                            ' The icon array entry at i is overwritten, so the array must already
                            ' have an entry for this row, as it does after DisplaySearchResults.
                            _ImageToBeLoaded(i) = CType(IIf(hasAccess, _ImageAccess, _ImageNoAccess), Image)
                            res.Access = New MasterfileRecordBase.MasterfileRecordAccess(hasAccess)
                            res.CellImage = _ImageToBeLoaded(i)
                            Dim wh As WAREHOUSE = _
                                CType(res.Value, WAREHOUSE)
                            With grdSearchResults
                                .SetCellValue(0, i, BooleanToHPYesNo(hasAccess, False))
                                .SetCellValue(1, i, wh.No)
                                .SetCellValue(2, i, wh.Name)
                                .SetCellValue(3, i, wh.OprIdAdd)
                                .SetCellValue(4, i, GetDateInStandardTELTANORFomat(wh.DateAdded))
                                .SetCellValue(5, i, wh.OprIdChg)
                                .SetCellValue(6, i, GetDateInStandardTELTANORFomat(wh.DateChged))
                                .SetCellValue(7, i, MakeTime(wh.TimeStamp))
                                .Rows(i).Tag = res
                                ' Invalidating the row repaints it, and CellFormatting then shows
                                ' the new access icon.
                                .InvalidateRow(i)
                            End With
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
    End Sub
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If Not rec Is Nothing Then
            With grdSearchResults
                If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                    For i As Integer = 0 To .RowCount - 1
                        Dim foundRec As MasterfileRecordBase = TryCast(.Rows(i).Tag, MasterfileRecordBase)
                        If foundRec Is Nothing Then
                            Exit For
                        ElseIf Not (rec <> foundRec) Then
                            ' The icon array is rebuilt without entry i before the row is removed;
                            ' for example, length 4 with i = 1 gives length 3 holding the old
                            ' entries 0, 2 and 3, which keeps icons aligned with the remaining
                            ' rows.
                            Dim newArray(_ImageToBeLoaded.Length - 2) As System.Drawing.Image
                            Dim counter As Integer = 0
                            Dim index As Integer = 0
                            For Each item As System.Drawing.Image In _ImageToBeLoaded
                                If index <> i Then
                                    newArray(counter) = item
                                    counter += 1
                                End If
                                index += 1
                            Next
                            _ImageToBeLoaded = newArray
                            .RemoveRow(i)
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
    End Sub
    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()
        Return SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New WAREHOUSERecord)
    End Function
    Friend Sub ClearSearchPanel()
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
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub
    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row index -1 is the column header, so double-clicking it opens nothing.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ShowSelectedRecord(DATA_FORM_MODE.UNDEFINED_MODE)
    End Sub
    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
        ' In column 0 the row record's CellImage wins, and the icon array entry at the same index
        ' is the fallback; any index error is swallowed and leaves the default value.
        If Not _ImageToBeLoaded Is Nothing Then
            If e.ColumnIndex = 0 Then
                Try
                    Dim row As DataGridViewRow = Nothing
                    Try
                        row = grdSearchResults.Rows(e.RowIndex)
                    Catch ex As Exception
                    End Try
                    If Not row Is Nothing AndAlso Not row.Tag Is Nothing Then
                        Dim rec As MasterfileRecordBase = TryCast(row.Tag, MasterfileRecordBase)
                        If Not rec Is Nothing AndAlso Not rec.CellImage Is Nothing Then
                            e.Value = rec.CellImage
                            Exit Sub
                        End If
                    End If
                    e.Value = _ImageToBeLoaded(e.RowIndex)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try
            Using format As New StringFormat()
                format.Alignment = StringAlignment.Center
                ' Only row-header cells are custom painted, with the 1-based row number centred,
                ' so row index 0 shows "1"; every other cell uses default painting.
                If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                    e.PaintBackground(e.ClipBounds, True)
                    e.Graphics.DrawString((e.RowIndex + 1).ToString, Me.Font, Brushes.Black, _
                                          e.CellBounds, format)
                    e.Handled = True
                End If
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Comparison binds tighter than And here, so this is Control-held And Return-pressed:
            ' Ctrl+Enter opens the current row.
            If e.Control And e.KeyCode = Keys.Return Then
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(DATA_FORM_MODE.UNDEFINED_MODE)
                End If
            End If
        Catch ex As Exception
            ' Unlike the other handlers, which swallow exceptions, this one shows the exception
            ' message in the main form's status.
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handles Validating for both range boxes and is also called directly by FormatNumericFields;
    ''' a Nothing sender is ignored.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As System.Object, ByVal e As _
    System.ComponentModel.CancelEventArgs) Handles txtTo.Validating, txtFrom.Validating
        If Not sender Is Nothing Then
            VirtualReportForm.ValidateNumericValues(sender, e)
        End If
    End Sub
    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
