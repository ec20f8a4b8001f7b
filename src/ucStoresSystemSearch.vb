' Searches stores-system masterfile records by FY, warehouse range, name and audit ID, lists the
' results in a grid and opens a maintenance form for the chosen row. PerformSearch checks the
' inputs with ValidateSearchParms, pads the range values, fetches records through GetRecords,
' sorts them and hands them to DisplaySearchResults. DisplaySearchResults builds one row per
' record and keeps the record in the row's Tag. The navigation methods, ShowSelectedRecord,
' UpdateRecordOnGrid and RemoveRecordFromGrid all work from those Tags. _loadGeneration is shared
' by the fill loop and ClearResultsGrid so that a fill in progress can notice it has been
' superseded and stop.
Imports TELTANOR.Interface.FrontEnd
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.NumericConstants
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports MasterfileBroker

Public Class ucStoresSystemSearch
    ''' <summary>
    ''' These fields take their defaults from the session's global warehouse and user values at
    ''' construction, and PerformStartupChores assigns the same warehouse and district values again.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' Holds the record last shown or being added; ShowSelectedRecord overwrites it from the
    ''' current row's Tag in every mode except add.
    ''' </summary>
    Private _currRecord As STORES_SYSTEMRecord
    Private _callingNode As LinkNode
    ''' <summary>
    ''' Raised by every clear and every grid fill; a running fill compares the value it captured
    ''' against this one to learn that it was superseded.
    ''' </summary>
    Private _loadGeneration As Integer

    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        ' Called after InitializeComponent because it writes to the grid and text boxes created
        ' there.
        PerformStartupChores()
    End Sub

    Public ReadOnly Property StartUpControl As Control
        Get
            ' ClearSearchPanel also moves focus to txtTo, so both agree on the first field to
            ' edit.
            Return txtTo
        End Get
    End Property

    Public Property CallingNode As LinkNode
        Get
            Return _callingNode
        End Get
        Set(value As LinkNode)
            _callingNode = value
            ' The node is stored before the caption is set, and any exception while reading its
            ' text is swallowed, so the assignment still takes effect.
            Try
                If value IsNot Nothing Then
                    lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property CurrWH As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    Public Property CurrDist As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrRecord As STORES_SYSTEMRecord
        Get
            Return _currRecord
        End Get
        Set(value As STORES_SYSTEMRecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False at the first failure, after showing a status message and focusing the field
    ''' involved. The checks run in this order: FY present, FY accessible, warehouse range. A range
    ''' that passes may still come back with a warning, which is shown in a message box while the
    ''' search goes ahead.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        Dim msg As String
        Dim FY As String

        ' Runs the same numeric validation the text boxes use on Validating, so values typed
        ' without leaving a field are normalised before they are checked.
        FormatNumericFields()

        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        End If

        FY = Trim(txtFY.Text)
        If Not GlobalServerCalls.IsFYAccessible(FY) Then
            DisplayStatusInMainForm("You do not have access to FY: " & FY)
            txtFY.Focus()
            Return False
        End If

        'check WH range
        If GlobalServerCalls.ValidateWarehouseRange(txtFrom.Text, txtTo.Text, msg) Then
            If Not String.IsNullOrEmpty(msg) Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Validation report")
            End If
            Return True
        End If

        DisplayStatusInMainForm(msg)
        Return False
    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    Private Sub FormatNumericFields()
        ' A fresh CancelEventArgs is passed each time and its Cancel result is ignored, so only
        ' the validator's effect on the text matters here.
        HandleNumericFieldsValidating(txtFY, New CancelEventArgs)
        HandleNumericFieldsValidating(txtFrom, New CancelEventArgs)
        HandleNumericFieldsValidating(txtTo, New CancelEventArgs)
    End Sub

    Private Sub PerformStartupChores()
        ' Grid exports are written to a temp folder under the user's data path.
        grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        CurrWH = __GlobalWarehouse.Key
        CurrDist = TELTANORClass.UserDiNo
        PopulateFiscalYears()
        EnableDisableDistFYChange()
        ClearAll()
    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub

    Private Sub PopulateFiscalYears()
    End Sub

    Public Sub OutputGrid()
        grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' The four navigation methods share the same guards and do nothing when the grid has no rows
    ''' collection or zero rows; otherwise they move the current row and open that row in the given
    ''' mode.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub
            .GoToRow(0)
            ShowSelectedRecord(mode)
        End With
    End Sub


    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub
            Dim row As Integer = .GetCurrentRow
            ' On the first row the method leaves without reopening the record.
            If row = 0 Then Exit Sub
            .GoToRow(row - 1)
            ShowSelectedRecord(mode)
        End With
    End Sub

    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub
            Dim row As Integer = .GetCurrentRow
            ' With 5 rows and the current row at 4, the method leaves without reopening the
            ' record.
            If row = .RowCount - 1 Then Exit Sub
            .GoToRow(row + 1)
            ShowSelectedRecord(mode)
        End With
    End Sub

    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub
            .GoToRow(.RowCount - 1)
            ShowSelectedRecord(mode)
        End With
    End Sub


    ''' <summary>
    ''' Starts from a fresh empty record. If an open maintenance screen is found, it is restored
    ''' from minimised, given the new record and focused; otherwise a new frmStoresSystemInfo opens
    ''' in add mode. Unlike ShowSelectedRecord, this path does not pass on the calling node.
    ''' </summary>
    Public Sub LaunchAddScreen()
        CurrRecord = New STORES_SYSTEMRecord
        Dim frmMaint As frmMasterfileMaintenanceFormBase
        frmMaint = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.ADD_FORM_MODE)
        If frmMaint IsNot Nothing Then
            If frmMaint.WindowState = FormWindowState.Minimized Then frmMaint.WindowState = FormWindowState.Normal
            frmMaint.CurrMasterfileRecord = CurrRecord
            frmMaint.DisplayData()
            frmMaint.Focus()
        Else
            With New frmStoresSystemInfo(Me.FindForm, CurrRecord)
                .ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_FORM_MODE)
            End With
        End If
    End Sub


    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        Dim frmMaint As frmMasterfileMaintenanceFormBase

        ' In add mode the record already in CurrRecord is used. In other modes it comes from the
        ' current row's Tag, and any failure while reading that Tag ends the method silently.
        If mode <> DATA_FORM_MODE.ADD_FORM_MODE Then
            Try
                CurrRecord = grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        ' A row whose Tag is Nothing leaves CurrRecord as Nothing, and no form opens.
        If CurrRecord Is Nothing Then Exit Sub

        frmMaint = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
        If frmMaint IsNot Nothing Then
            If frmMaint.WindowState = FormWindowState.Minimized Then frmMaint.WindowState = FormWindowState.Normal
            frmMaint.CurrMasterfileRecord = CurrRecord
            frmMaint.DisplayData()
            frmMaint.CurrCallingNode = CallingNode
            frmMaint.Focus()
        Else
            With New frmStoresSystemInfo(Me.FindForm, CurrRecord, mode)
                .CurrCallingNode = CallingNode
                .ShowForm(Me.FindForm)
            End With
        End If
    End Sub


    Public Sub PerformSearch()
        ' Clears any stale status from an earlier search before validation writes a new message.
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then Exit Sub

        Dim searchResults() As MasterfileRecordBase
        Dim searchParms As New GenericMasterfileSearchParms

        With searchParms
            ' Dist and WH come from the session globals rather than the CurrDist and CurrWH
            ' properties; only the range bounds come from the text boxes.
            .Dist = TELTANORClass.UserDiNo
            .WH = __GlobalWarehouse.Key
            .FY = txtFY.Text
            .FromVal = Trim(txtFrom.Text)
            ' An empty bound becomes eight spaces; any other bound is fitted to eight characters
            ' with "0" as the fill character.
            .FromVal = IIf(String.IsNullOrEmpty(.FromVal), Space(8), CoreRoutines.GetFixedLengthString(.FromVal, 8, "0"c, False))
            .ToVal = Trim(txtTo.Text)
            .ToVal = IIf(String.IsNullOrEmpty(.ToVal), Space(8), CoreRoutines.GetFixedLengthString(.ToVal, 8, "0"c, False))
            ' The name is fitted to 30 characters and the audit ID to 8, both filled with spaces.
            .NameOrDesc = CoreRoutines.GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
            .AuditID = CoreRoutines.GetFixedLengthString(txtAuditID.Text.ToString, 8, " "c, True)
        End With

        ' Rebuilds the parameters through the constructor from the values just set, with Nothing
        ' as the last argument.
        searchParms = New GenericMasterfileSearchParms(searchParms.Dist, searchParms.WH, searchParms.FY, searchParms.FromVal, searchParms.ToVal, searchParms.NameOrDesc, searchParms.AuditID, Nothing)
        searchResults = GetRecords(searchParms)

        With grdSearchResults
            .ClearGrid()
            If searchResults IsNot Nothing Then
                If searchResults.Length > 0 Then
                    ' The first element serves as the IComparer, so the order is whatever the
                    ' record type's comparison defines.
                    Array.Sort(searchResults, searchResults(0))
                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(searchResults)
                    ' This final status replaces the per-row progress messages written by
                    ' DisplaySearchResults.
                    DisplayStatusInMainForm(searchResults.Length.ToString & " record(s) found")
                    Exit Sub
                End If
            End If
        End With
        DisplayStatusInMainForm("No records found")
    End Sub

    ''' <summary>
    ''' Adds rows in array order. Warehouse names are fetched from the server once per distinct
    ''' warehouse number and kept in a local dictionary; a warehouse the server doesn't return shows
    ''' a placeholder name. Each row's Tag holds the STORES_SYSTEMRecord that the other methods read
    ''' later.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        With grdSearchResults
            .ClearGrid()
            ' Raised before the Nothing check, so even an empty call stops any fill that is still
            ' looping.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If searchResults Is Nothing Then Exit Sub

            Dim currRow As Integer = 0
            Dim warehouses As New Dictionary(Of String, String)
            Dim searchWH As String = Nothing
            Dim currWHName As String = Nothing

            For Each curr As MasterfileRecordBase In searchResults
                Dim currRecord As New STORES_SYSTEMRecord(curr.Value)
                If currRecord Is Nothing Then Continue For

                DisplayStatusInMainForm("Displaying " & (currRow + 1).ToString & " of " & CStr(searchResults.Length) & " record(s)")
                ' DoEvents repaints the status and also lets user actions run in the middle of the
                ' loop, which is why the generation and row-count check comes before each row is
                ' added.
                Application.DoEvents()

                currRecord.CellImage = Nothing

                Dim storesSystem As STRSYS.STORES_SYSTEM = CType(currRecord.Value, STRSYS.STORES_SYSTEM)
                ' The formatted warehouse number serves both as the cache key and as the text for
                ' column 1.
                searchWH = GetFormattedNumericValue(storesSystem.WhNo.ToString, 0, 2, False)
                If Not warehouses.ContainsKey(searchWH) Then
                    Dim currWHRecord As WAREHOUSERecord = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New  _
                                                                MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, searchWH)), WAREHOUSERecord)

                    If currWHRecord IsNot Nothing Then
                        currWHName = Trim(CType(currWHRecord.Value, STRSYS.WAREHOUSE).Name)
                    Else
                        currWHName = "WAREHOUSE NOT DEFINED"
                    End If

                    warehouses.Add(searchWH, currWHName)
                Else
                    currWHName = warehouses(searchWH)
                End If

                ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                If gen <> _loadGeneration OrElse .RowCount <> currRow Then Exit Sub
                ' AddRow appends, so after three rows currRow and RowCount are both 3, and the new
                ' row is index 3, the index the SetCellValue calls use.
                .AddRow()
                .SetCellValue(0, currRow, GetFormattedNumericValue(storesSystem.YrNo.ToString, 0, 2, False))
                .SetCellValue(1, currRow, searchWH)
                .SetCellValue(2, currRow, currWHName)
                ' Column 0 shows the year, 1 the warehouse number and 2 its name; columns 3 to 6
                ' show the add and change operators and dates, and column 7 shows the time made
                ' from TimeStamp.
                .SetCellValue(3, currRow, storesSystem.OprIdAdd)
                .SetCellValue(4, currRow, GetDateInStandardTELTANORFomat(storesSystem.DateAdded))
                .SetCellValue(5, currRow, storesSystem.OprIdChg)
                .SetCellValue(6, currRow, GetDateInStandardTELTANORFomat(storesSystem.DateChged))
                .SetCellValue(7, currRow, MakeTime(storesSystem.TimeStamp))
                .Rows(currRow).Tag = currRecord

                currRow = currRow + 1
            Next

        End With
    End Sub

    ''' <summary>
    ''' Finds the first row whose Tag equals rec under the record type's &lt;&gt; operator, rewrites
    ''' that row's cells from rec's value, replaces its Tag and repaints it. Column 2 is not written
    ''' here.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing Then Exit Sub

        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub

            For i As Integer = 0 To .RowCount - 1
                Dim currRec As MasterfileRecordBase = TryCast(.Rows(i).Tag, MasterfileRecordBase)
                ' The scan stops at the first row without a record Tag, so rows after it are never
                ' compared.
                If currRec Is Nothing Then Exit For 'notify user here
                If rec <> currRec Then Continue For

                Dim currRecord As New STORES_SYSTEMRecord(rec.Value)
                If currRecord Is Nothing Then Exit For

                Dim storesSystem As STRSYS.STORES_SYSTEM = CType(currRecord.Value, STRSYS.STORES_SYSTEM)
                .SetCellValue(0, i, GetFormattedNumericValue(storesSystem.YrNo.ToString, 0, 2, False))
                .SetCellValue(1, i, GetFormattedNumericValue(storesSystem.WhNo.ToString, 0, 2, False))
                .SetCellValue(3, i, storesSystem.OprIdAdd)
                .SetCellValue(4, i, GetDateInStandardTELTANORFomat(storesSystem.DateAdded))
                .SetCellValue(5, i, storesSystem.OprIdChg)
                .SetCellValue(6, i, GetDateInStandardTELTANORFomat(storesSystem.DateChged))
                .SetCellValue(7, i, MakeTime(storesSystem.TimeStamp))
                ' The Tag becomes a new record built from rec's value, so later opens from this
                ' row use the updated data.
                .Rows(i).Tag = currRecord
                .InvalidateRow(i)
                Exit For
            Next
        End With
    End Sub


    ''' <summary>
    ''' Uses the same match rule as UpdateRecordOnGrid and removes only the first matching row.
    ''' Leaving the loop right after RemoveRow avoids indexing rows that have shifted up.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing Then Exit Sub

        With grdSearchResults
            If .Rows Is Nothing Then Exit Sub
            If .RowCount <= 0 Then Exit Sub

            For i As Integer = 0 To .RowCount - 1
                Dim currRec As MasterfileRecordBase = TryCast(.Rows(i).Tag, MasterfileRecordBase)
                If currRec Is Nothing Then Exit For 'notify user here
                If rec <> currRec Then Continue For

                .RemoveRow(i)
                Exit For
            Next
        End With
    End Sub

    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' Runs the server search through the shared socket proxy; the empty STORES_SYSTEMRecord
        ' tells it which record type to return.
        Return SearchMasterfileRecord(_MySocketProxy, parms, New STORES_SYSTEMRecord)
    End Function

    Friend Sub ClearSearchPanel()
        Try
            ' Takes the two characters that start at index 2, so a four-character FY "1234" gives
            ' "34". Any exception here skips the remaining resets and is swallowed.
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtFrom.Text = __GlobalWarehouse.Key
            txtTo.Clear()
            txtName.Clear()
            txtAuditID.Clear()
            txtTo.Focus()
        Catch ex As Exception
        End Try
    End Sub


    Friend Sub ClearResultsGrid()
        ' Raised before clearing, so a fill loop paused in DoEvents sees the change and stops
        ' instead of adding rows to the cleared grid.
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub


    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub


    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' A row index of -1 is the column header, so header double-clicks open nothing.
        If e.RowIndex = -1 Then Exit Sub

        ShowSelectedRecord(DATA_FORM_MODE.UPDATE_FORM_MODE)
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
    End Sub

    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try
            Using thisFormat As New StringFormat
            thisFormat.Alignment = StringAlignment.Center

            ' A negative column index with a row index of zero or more is a row header cell. Its
            ' background is painted and a 1-based row number is drawn centred, so row index 0
            ' shows "1". Setting Handled skips the default painting.
            If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                e.PaintBackground(e.ClipBounds, True)
                e.Graphics.DrawString((e.RowIndex + 1).ToString, Me.Font, Brushes.Black, e.CellBounds, thisFormat)
                e.Handled = True
            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row in update mode, and any exception it raises is
            ' shown in the main form's status.
            If e.Control = True And e.KeyCode = Global.System.Windows.Forms.Keys.Enter Then
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(DATA_FORM_MODE.UPDATE_FORM_MODE)
                End If
            End If

        Catch ex As Exception
            _mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Validating for the three numeric text boxes and is also called directly by
    ''' FormatNumericFields; the work is done by the shared numeric validator.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTo.Validating, txtFY.Validating, txtFrom.Validating
        If sender IsNot Nothing Then
            VirtualReportForm.ValidateNumericValues(sender, e)
        End If
    End Sub


    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

End Class
