' A search panel for stock class masterfile records: the user enters a warehouse, a from/to number
' range, a name and an audit ID, and PerformSearch validates them, sends fixed-length parameters
' to MasterfileBroker, sorts the returned records and loads them into grdSearchResults, tagging
' each row with its record. Double-click, Ctrl+Enter and the
' ShowFirst/ShowPrevious/ShowNext/ShowLast methods move the grid's current row, read that row's
' tag into CurrRecord, and either refresh an already loaded maintenance screen or open a
' frmStockClassInfo form. UpdateRecordOnGrid and RemoveRecordFromGrid keep the grid in step after
' a record changes elsewhere. Warehouse validation relies on the Validating handler storing the
' looked-up warehouse in lblWHName.Tag before ValidateSearchParms checks it. A load generation
' counter lets a grid fill that yields to the message loop stop when another load or a clear
' happens meanwhile.
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase
Public Class ucStockClassSearch
#Region "Public construct"
    Shared Sub New()
    End Sub
    Sub New()
        InitializeComponent()
        ' Fills the host container; this is set before PerformStartupChores runs.
        Me.Dock = DockStyle.Fill
        ' Must follow InitializeComponent, because the startup steps use the grid and the search
        ' text boxes.
        PerformStartupChores()
    End Sub
#End Region
    ''' <summary>
    ''' Hosts can focus this control first, which opens the panel on the range start field.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            Return txtFrom
        End Get
    End Property
    Private _callingNode As LinkNode
#Region "Public properties"
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            ' The node is stored before the caption update, so it stays set even if reading its
            ' text throws; that exception is swallowed and the caption keeps its old text.
            _callingNode = value
            Try
                If value IsNot Nothing Then
                    Me.lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property
#End Region
#Region "Private variables"
    ''' <summary>
    ''' These three initialisers take the global warehouse, user district and user year when the
    ''' control is built; PerformStartupChores assigns the warehouse and district again.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' Set from the current row's tag by ShowSelectedRecord, or to a new empty record by
    ''' LaunchAddScreen.
    ''' </summary>
    Private _currRecord As MasterfileBroker.STOCK_CLASSRecord
    ''' <summary>
    ''' Bumped by every DisplaySearchResults call; a running fill compares its own copy against it
    ''' to notice that a newer fill has started.
    ''' </summary>
    Private _loadGeneration As Integer

    ''' <summary>
    ''' PerformSearch takes the warehouse from txtWarehouse and the district and year from
    ''' TELTANORClass, not from CurrWH, CurrDist or CurrFY.
    ''' </summary>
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


    Public Property CurrRecord() As MasterfileBroker.STOCK_CLASSRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_CLASSRecord)
            _currRecord = value
        End Set
    End Property
#End Region
#Region "Validation rules for the search parms"
    Private Function ValidateSearchParms() As Boolean
        ' Runs the Validating logic first, so lblWHName.Tag reflects the current warehouse text
        ' before the checks below read it.
        FormatNumericFields()
        ' The checks run in order (blank, not found, no access), and only the first failing one
        ' reports a message.
        If String.IsNullOrEmpty(Trim(txtWarehouse.Text)) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        ElseIf lblWHName.Tag Is Nothing Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        ElseIf Not GlobalServerCalls.IsWarehouseAccessible(txtWarehouse.Text) Then
            DisplayStatusInMainForm("You do not have access to WH: " + txtWarehouse.Text)
            txtWarehouse.Focus()
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Supporting methods to validation/search/clear the search parms and results"
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub
    Private Sub FormatNumericFields()
        ' Calls the Validating handler directly with fresh CancelEventArgs, so numeric validation
        ' and the warehouse lookup run even when focus never left a field; any Cancel the handler
        ' sets is discarded.
        Me.HandleNumericFieldsValidating(txtWarehouse, New CancelEventArgs)
        Me.HandleNumericFieldsValidating(txtFrom, New CancelEventArgs)
        Me.HandleNumericFieldsValidating(txtTo, New CancelEventArgs)
    End Sub
#End Region
    'Public methods
#Region "Run at startup"
    Private Sub PerformStartupChores()
        ' Grid exports are written to a temp folder under the user data path.
        grdSearchResults.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        Me.CurrWH = __GlobalWarehouse.Key
        Me.CurrDist = TELTANORClass.UserDiNo
        PopulateFiscalYears()
        EnableDisableDistFYChange()
        ' Also puts the global warehouse in txtWarehouse and runs its lookup, so lblWHName is
        ' filled before the first search.
        ClearAll()
    End Sub
    Private Sub EnableDisableDistFYChange()
    End Sub
    Private Sub PopulateFiscalYears()
    End Sub
#End Region
#Region "Perform Grid actions"
    Public Sub OutputGrid()
        grdSearchResults.OutputGrid()
    End Sub
#End Region
#Region "Display Records"
    ' Show selected record on form
    Public Sub ShowFirst(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            ' With no rows nothing happens; the row is moved first because ShowSelectedRecord
            ' reads the grid's current row.
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    Public Sub ShowPrevious(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim rowNo As Integer = .GetCurrentRow
                ' Navigation does not wrap: on row 0 ShowPrevious does nothing.
                If rowNo <> 0 Then
                    .GoToRow(rowNo - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    Public Sub ShowNext(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim rowNo As Integer = .GetCurrentRow
                ' With 5 rows and current row 4, rowNo equals RowCount - 1, so ShowNext stops
                ' without opening anything.
                If rowNo <> .RowCount - 1 Then
                    .GoToRow(rowNo + 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    Public Sub ShowLast(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    ' Launch record addition screen
    Public Sub LaunchAddScreen()
        ' Starts from a new empty record; unlike ShowSelectedRecord, this path does not pass
        ' CallingNode to the form.
        CurrRecord = New MasterfileBroker.STOCK_CLASSRecord
        'Check if a maintenance screen has already been loaded - if so bring it in focus for add
        'otherwise launch one
        Dim maintScreen As frmMasterfileMaintenanceFormBase = _
            frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
        If maintScreen IsNot Nothing Then
            ' A minimized screen is restored before it is refilled with the new record and
            ' focused.
            If maintScreen.WindowState = FormWindowState.Minimized Then
                maintScreen.WindowState = FormWindowState.Normal
            End If
            maintScreen.CurrMasterfileRecord = CurrRecord
            maintScreen.DisplayData()
            maintScreen.Focus()
        Else
            Dim info As New frmStockClassInfo(Me.FindForm, CurrRecord)
            info.ShowForm(Me.FindForm, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
        End If
    End Sub
    ' Show selected record
    Public Sub ShowSelectedRecord(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        ' In ADD_RECORD mode the existing CurrRecord is kept; in other modes it comes from the
        ' current row's tag, and any failure to read it (no current row, index out of range, a tag
        ' of another type) leaves silently.
        If mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD Then
            Try
                CurrRecord = CType(grdSearchResults.Rows.Item(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.STOCK_CLASSRecord)
            Catch ex As Exception
                'Error retrieving the master record, exit
                Exit Sub
            End Try
        End If
        ' A row with no tag gives Nothing here, and then no form is shown.
        If CurrRecord IsNot Nothing Then
            'Check if a maintenance screen has already been loaded - if so bring it in focus
            'Otherwise launch it
            Dim maintScreen As frmMasterfileMaintenanceFormBase = _
                   frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
            ' A loaded screen is reused: restored, given the record, redrawn and given the calling
            ' node; otherwise a new frmStockClassInfo opens in the requested mode.
            If maintScreen IsNot Nothing Then
                If maintScreen.WindowState = FormWindowState.Minimized Then
                    maintScreen.WindowState = FormWindowState.Normal
                End If
                maintScreen.CurrMasterfileRecord = CurrRecord
                maintScreen.DisplayData()
                maintScreen.CurrCallingNode = CallingNode
                maintScreen.Focus()
            Else
                Dim info As New frmStockClassInfo(Me.FindForm, CurrRecord, mode) With {.CurrCallingNode = CallingNode}
                info.ShowForm(Me.FindForm)
            End If
        End If
    End Sub
#End Region
#Region "Search for records"
    Public Sub PerformSearch()
        'Clear the status pnl of any previously displayed messages
        DisplayStatusInMainForm(Nothing)
        ' Stops before any server call when validation fails; the failing check has already posted
        ' its message.
        If Not ValidateSearchParms() Then Exit Sub
        Dim parms As New MasterfileBroker.GenericMasterfileSearchParms
        With parms
            .Dist = TELTANORClass.UserDiNo
            .WH = txtWarehouse.Text
            .FY = TELTANORClass.UserYear
            .FromVal = Trim(txtFrom.Text)
            ' A blank bound becomes eight spaces; otherwise the value goes through
            ' GetFixedLengthString with length 8 and '0' as fill, and the To bound is built the
            ' same way.
            .FromVal = CStr(IIf(String.IsNullOrEmpty(.FromVal), Space(8), _
                CoreRoutines.GetFixedLengthString(.FromVal, 8, "0"c, False)))
            .ToVal = Trim(txtTo.Text)
            .ToVal = CStr(IIf(String.IsNullOrEmpty(.ToVal), Space(8), _
                CoreRoutines.GetFixedLengthString(.ToVal, 8, "0"c, False)))
            ' Name and audit ID use space fill with lengths 30 and 8, and are not trimmed first.
            .NameOrDesc = CoreRoutines.GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
            .AuditID = CoreRoutines.GetFixedLengthString(txtAuditID.Text.ToString, 8, " "c, True)
        End With
        parms = New MasterfileBroker.GenericMasterfileSearchParms(parms.Dist, parms.WH, parms.FY, parms.FromVal, parms.ToVal, parms.NameOrDesc, parms.AuditID, Nothing)
        Dim results As MasterfileRecordBase() = GetRecords(parms)

        ' The grid is cleared before the results are checked, so a search with no hits leaves an
        ' empty grid.
        grdSearchResults.ClearGrid()

        If results IsNot Nothing Then
            If results.Length > 0 Then
                ' The first record is cast to IComparer(Of MasterfileRecordBase) and used as the
                ' comparer for the whole array, so the record type must implement that interface
                ' or the cast throws.
                Array.Sort(Of MasterfileRecordBase)(results, CType(results(0), IComparer(Of MasterfileRecordBase)))
                DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(results)
                DisplayStatusInMainForm(results.Length.ToString & " record(s) found")
            Else
                DisplayStatusInMainForm("No records found")
            End If
        Else
            DisplayStatusInMainForm("No records found")
        End If
    End Sub
#End Region

#Region "Grid manipulation"
    ''' <summary>
    ''' Each result's Value is wrapped in a STOCK_CLASSRecord and written as one row at index idx,
    ''' which always equals the number of rows added so far.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults As MasterfileRecordBase())
        With grdSearchResults
            .ClearGrid()
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If searchResults IsNot Nothing Then
                Dim idx As Integer = 0
                For Each result As MasterfileRecordBase In searchResults
                    Dim strucRec As New MasterfileBroker.STOCK_CLASSRecord(result.Value)
                    If strucRec IsNot Nothing Then
                        DisplayStatusInMainForm("Displaying " + (idx + 1).ToString + " of " & searchResults.Length.ToString + " record(s)")
                        ' Lets the UI repaint and show progress, but can also run other handlers
                        ' such as a new search or a clear.
                        Application.DoEvents()
                        ' Stop if the grid was cleared, changed or reloaded while messages ran.
                        If gen <> _loadGeneration OrElse .RowCount <> idx Then Exit Sub
                        strucRec.CellImage = Nothing
                        Dim stockClass As TELTANORSystem.Databases.STRSYS.STOCK_CLASS = CType(strucRec.Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS)
                        'Don't load images here, load only when 'Show last detail line" is pressed. Use OnCellExit event handler
                        .AddRow()
                        ' Columns 0 to 6 hold number, name, adding operator, date added, changing
                        ' operator, date changed and time; UpdateRecordOnGrid writes the same
                        ' layout.
                        .SetCellValue(0, idx, stockClass.No)
                        .SetCellValue(1, idx, stockClass.Name)
                        .SetCellValue(2, idx, stockClass.OprIdAdd)
                        .SetCellValue(3, idx, GetDateInStandardTELTANORFomat(stockClass.DateAdded))
                        .SetCellValue(4, idx, stockClass.OprIdChg)
                        .SetCellValue(5, idx, GetDateInStandardTELTANORFomat(stockClass.DateChged))
                        .SetCellValue(6, idx, MakeTime(stockClass.TimeStamp))
                        ' The tag is what navigation, ShowSelectedRecord, UpdateRecordOnGrid and
                        ' RemoveRecordFromGrid read back.
                        .Rows.Item(idx).Tag = strucRec
                        idx += 1
                    End If
                Next
                ' The rows end up ordered by the name column, not by the array order from
                ' PerformSearch; each tag moves with its row.
                .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Scans rows in order and changes only the first row whose tag matches rec by the record
    ''' type's &lt;&gt; operator; with no match nothing changes.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        'Check that a row exists for this record, if so then update the record
        If rec Is Nothing Then Exit Sub
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub
        For i As Integer = 0 To grdSearchResults.RowCount - 1
            Dim tag As MasterfileRecordBase = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            ' The scan ends at the first row without a record tag, so rows after it are never
            ' checked.
            If tag Is Nothing Then Exit For
            If Not (rec <> tag) Then
                'Update the grid row with info from the rec and return
                Dim strucRec As New MasterfileBroker.STOCK_CLASSRecord(rec.Value)
                If strucRec Is Nothing Then Exit For
                Dim stockClass As TELTANORSystem.Databases.STRSYS.STOCK_CLASS = CType(strucRec.Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS)
                With grdSearchResults
                    .SetCellValue(0, i, stockClass.No)
                    .SetCellValue(1, i, stockClass.Name)
                    .SetCellValue(2, i, stockClass.OprIdAdd)
                    .SetCellValue(3, i, GetDateInStandardTELTANORFomat(stockClass.DateAdded))
                    .SetCellValue(4, i, stockClass.OprIdChg)
                    .SetCellValue(5, i, GetDateInStandardTELTANORFomat(stockClass.DateChged))
                    .SetCellValue(6, i, MakeTime(stockClass.TimeStamp))
                    .Rows.Item(i).Tag = strucRec
                    ' Rewriting the cells and the tag alone may not repaint the row, so it is
                    ' invalidated here.
                    .InvalidateRow(i)
                End With
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same matching rule as UpdateRecordOnGrid and removes only the first matching row;
    ''' the row numbers in the row headers are drawn from the row index, so rows below it are
    ''' renumbered.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        'Check that a row exists for this record, if so then delete the record
        If rec Is Nothing Then Exit Sub
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub
        For i As Integer = 0 To grdSearchResults.RowCount - 1
            Dim tag As MasterfileRecordBase = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If tag Is Nothing Then Exit For
            If Not (rec <> tag) Then
                grdSearchResults.RemoveRow(i)
                Exit Sub
            End If
        Next
    End Sub
#End Region
#Region "Retrieve records for the selected searh parms"
    ''' <summary>
    ''' Returns the broker's array as is; PerformSearch treats both Nothing and an empty array as no
    ''' records found.
    ''' </summary>
    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.STOCK_CLASSRecord())
    End Function
#End Region
#Region "Clear Search parms and Results"
    Friend Sub ClearSearchPanel()
        ' Any exception skips the remaining steps silently; if the warehouse lookup throws, the
        ' other fields are not cleared.
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            ' Refreshes lblWHName and its tag for the reset warehouse before the other fields are
            ' cleared.
            FormatNumericFields()
            txtFrom.Clear()
            txtTo.Clear()
            txtName.Clear()
            txtAuditID.Clear()
            txtFrom.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub
    ''' <summary>
    ''' Clears the search fields first, then the results grid.
    ''' </summary>
    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub
#End Region
#Region "Event handlers"
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' RowIndex -1 is the column header; ShowSelectedRecord reads the grid's current row, not
        ' e.RowIndex.
        If e.RowIndex <> -1 Then ShowSelectedRecord(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_REC_NO_LOCKING)
    End Sub
    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
    End Sub
    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try
            Using strForrmat As New StringFormat
            strForrmat.Alignment = StringAlignment.Center
            ' Only row header cells of data rows are drawn here, with the 1-based row number
            ' centred, so row index 0 shows "1"; Handled stops the default header painting.
            If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                e.PaintBackground(e.ClipBounds, True)
                e.Graphics.DrawString((e.RowIndex + 1).ToString, _
                     Me.Font, Brushes.Black, e.CellBounds, strForrmat)
                e.Handled = True
            End If
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' In VB the comparison binds tighter than And, so this tests Ctrl held and Enter
            ' pressed together.
            If e.Control And e.KeyCode = Keys.Enter Then
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_REC_NO_LOCKING)
                End If
            End If
        Catch ex As Exception
            ' Unlike the other handlers, errors here are shown in the status bar instead of being
            ' swallowed.
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly by FormatNumericFields; the shared numeric validation runs for all
    ''' three fields, and only the warehouse field gets the lookup.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As CancelEventArgs) _
                Handles txtWarehouse.Validating, txtFrom.Validating, txtTo.Validating
        If sender Is Nothing Then Exit Sub
        VirtualReportForm.ValidateNumericValues(sender, e)
        If sender Is txtWarehouse Then
            Dim strWarehouse As String
            strWarehouse = txtWarehouse.Text
            Dim foreColorOK As Color = Color.Blue
            Dim foreColorKO As Color = Color.Maroon
            ' The text is not trimmed, so a value of spaces only still goes to the lookup.
            If Not String.IsNullOrEmpty(strWarehouse) Then
                ' The lookup uses __GlobalDistrict.DistNo, while the search itself sends
                ' TELTANORClass.UserDiNo.
                Dim parms As New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, strWarehouse)
                Dim warehouse As MasterfileBroker.WAREHOUSERecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, parms), MasterfileBroker.WAREHOUSERecord)
                If warehouse IsNot Nothing Then
                    With lblWHName
                        .ForeColor = foreColorOK
                        .Text = Trim(CType(warehouse.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name)
                        ' Storing the found record in the tag is what lets ValidateSearchParms
                        ' accept the warehouse.
                        .Tag = warehouse
                    End With
                Else
                    With lblWHName
                        ' Blank and unknown warehouses both get the maroon placeholder and a
                        ' Nothing tag, which ValidateSearchParms reports as not defined.
                        .ForeColor = foreColorKO
                        .Text = "<WAREHOUSE NOT DEFINED>"
                        .Tag = Nothing
                    End With
                End If
            Else
                With lblWHName
                    .ForeColor = foreColorKO
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        End If
    End Sub
    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

#End Region
End Class
