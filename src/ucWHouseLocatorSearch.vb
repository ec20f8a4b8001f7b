' Searches warehouse locator masterfile records by warehouse, code range, name and audit ID, lists
' the matches in a grid, and opens a maintenance form for a chosen row. PerformSearch validates
' the warehouse through the lookup in HandleNumericFieldsValidating, which leaves the found
' warehouse record in lblWHName.Tag. It then builds fixed-width search parameters, fetches records
' through MasterfileBroker and fills the grid with DisplaySearchResults, storing each row's record
' in the row's Tag. The navigation methods move the grid's current row and reopen that row through
' ShowSelectedRecord. The shared counter _displayVersion lets a running grid fill stop as soon as
' a newer search, fill or clear begins. UpdateRecordOnGrid and RemoveRecordFromGrid keep the grid
' in step when a record changes or is deleted elsewhere.
Imports TELTANORSystem.TELTANORNetBase

Public Class ucWHouseLocatorSearch


#Region " Constructor "

    ''' <summary>
    ''' PerformStartupChores must run after InitializeComponent because it sets up the grid and
    ''' fills text boxes created there.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        Me.Dock = System.Windows.Forms.DockStyle.Fill

        Me.PerformStartupChores()

    End Sub

    ''' <summary>
    ''' Returns txtFrom, the same box that ClearSearchPanel gives focus to after a reset.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As System.Windows.Forms.Control
        Get
            Return txtFrom
        End Get
    End Property

#End Region


#Region " Custom Properties and Methods "

    ''' <summary>
    ''' These three fields start from the global warehouse, district and year; PerformSearch does
    ''' not read them and takes district and year directly from TELTANORClass.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
    Private _currRecord As MasterfileBroker.WHOUSE_LOCATORRecord
    Private _callingNode As LinkNode
    ''' <summary>
    ''' Incremented by every grid clear or fill; DisplaySearchResults compares its own captured copy
    ''' with this value to know when to stop.
    ''' </summary>
    Private _displayVersion As Integer = 0

    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal Value As LinkNode)

            _callingNode = Value
            ' A Nothing value keeps the old caption; any error while reading the node text is
            ' swallowed so the assignment itself still stands.
            Try
                If Not Value Is Nothing Then
                    lblCaption.Text = Trim(Value.Text)
                End If
            Catch ex As Exception

            End Try

        End Set
    End Property


    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal Value As String)
            _currWH = Value
        End Set
    End Property


    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal Value As String)
            _currDist = Value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property

    Public Property CurrRecord() As MasterfileBroker.WHOUSE_LOCATORRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal Value As MasterfileBroker.WHOUSE_LOCATORRecord)
            _currRecord = Value
        End Set
    End Property

    ''' <summary>
    ''' Refreshes the warehouse lookup first, so lblWHName.Tag matches the current txtWarehouse
    ''' text, then rejects an empty code, an undefined warehouse and an inaccessible one, in that
    ''' order; only the access failure moves focus back to the box.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        FormatNumericFields()

        Dim whCode As String = txtWarehouse.Text

        If String.IsNullOrEmpty(whCode) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            Return False
        End If

        ' The validating handler leaves the warehouse record here when the code exists and Nothing
        ' otherwise.
        If lblWHName.Tag Is Nothing Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        End If
        If IsWarehouseAccessible(whCode) = False Then
            DisplayStatusInMainForm("You do not have access to WH: " & whCode)
            txtWarehouse.Focus()
            Return False
        End If
        Return True
    End Function


    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub


    Private Sub FormatNumericFields()
        ' Calls the Validating handler directly with a fresh CancelEventArgs; any Cancel it sets
        ' is discarded, so only its effects on txtWarehouse and lblWHName count.
        HandleNumericFieldsValidating(txtWarehouse, New System.ComponentModel.CancelEventArgs)

    End Sub


    Private Sub PerformStartupChores()

        ' Grid output files go to a temp folder under the user data path.
        grdSearchResults.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        CurrWH = __GlobalWarehouse.Key
        CurrDist = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo

        PopulateFiscalYears()

        EnableDisableDistFYChange()

        ' ClearAll runs last so the default warehouse is placed in txtWarehouse and looked up
        ' before the first search.
        ClearAll()

    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub

    Private Sub PopulateFiscalYears()
    End Sub

    Public Sub OutputGrid()
        Me.grdSearchResults.OutputGrid()
    End Sub

    ''' <summary>
    ''' Does nothing when the grid has no rows; otherwise selects row 0 and opens it in the given
    ''' mode.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowPrevious(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow

                ' Already on the first row, so nothing is reopened; from row 3 the call moves to
                ' row 2.
                If currRow = 0 Then
                    Exit Sub
                End If

                .GoToRow(currRow - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowNext(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim currRow As Integer = .GetCurrentRow

                ' With 5 rows and the current row at index 4 this returns without reopening
                ' anything.
                If currRow = .RowCount - 1 Then
                    Exit Sub
                End If

                .GoToRow(currRow + 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowLast(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts a blank record in add mode; if an already loaded maintenance screen is returned it is
    ''' restored, handed the record and redisplayed, otherwise a new frmWarehouseLocatorInfo is
    ''' opened in add mode.
    ''' </summary>
    Public Sub LaunchAddScreen()
        CurrRecord = New MasterfileBroker.WHOUSE_LOCATORRecord
        Dim screen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.pmsAddMode)
        If screen IsNot Nothing Then
            If screen.WindowState = FormWindowState.Minimized Then screen.WindowState = FormWindowState.Normal
            screen.CurrMasterfileRecord = CurrRecord
            screen.DisplayData()
            screen.Focus()
        Else
            Dim frm As New frmWarehouseLocatorInfo(Me.FindForm, CurrRecord)
            frm.ShowForm(Me.FindForm, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.pmsAddMode)
        End If
    End Sub


    Public Sub ShowSelectedRecord(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        ' In add mode CurrRecord is used as already set, for example by LaunchAddScreen; in other
        ' modes it is taken from the current row's Tag, and any failure, such as no current row,
        ' leaves quietly.
        If mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.pmsAddMode Then
            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.WHOUSE_LOCATORRecord)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        If CurrRecord IsNot Nothing Then
            Dim screen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)

            ' A returned screen is reused and refreshed with the record and calling node;
            ' otherwise a new form is created for this record and mode.
            If screen IsNot Nothing Then
                If screen.WindowState = FormWindowState.Minimized Then screen.WindowState = FormWindowState.Normal
                screen.CurrMasterfileRecord = CurrRecord

                screen.DisplayData()

                screen.CurrCallingNode = CallingNode
                screen.Focus()
            Else
                Dim frm As New frmWarehouseLocatorInfo(Me.FindForm, CurrRecord, mode)
                frm.CurrCallingNode = CallingNode
                frm.ShowForm(Me.FindForm)
            End If
        End If
    End Sub


    Public Sub PerformSearch()
        ' Passes Nothing to the status display before validation, so a failed validation leaves
        ' only its own message.
        DisplayStatusInMainForm(Nothing)

        If ValidateSearchParms() Then
            Dim parms As New MasterfileBroker.GenericMasterfileSearchParms
            Dim recs() As MasterfileRecordBase
            With parms
                .Dist = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
                .FY = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
                .WH = Trim(txtWarehouse.Text)

                .FromVal = Trim(txtFrom.Text)
                ' An empty From value becomes eight spaces; a non-empty one is passed through
                ' GetFixedLengthString with length 8 and fill character "0". The To value below is
                ' treated the same way.
                .FromVal = CStr(IIf(String.IsNullOrEmpty(.FromVal), Space(8), CoreRoutines.GetFixedLengthString(.FromVal, 8, "0"c, False)))

                .ToVal = Trim(txtTo.Text)
                .ToVal = CStr(IIf(String.IsNullOrEmpty(.ToVal), Space(8), CoreRoutines.GetFixedLengthString(.ToVal, 8, "0"c, False)))

                ' Name is fixed to 30 characters and audit ID to 8, both filled with spaces.
                .NameOrDesc = CoreRoutines.GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
                .AuditID = CoreRoutines.GetFixedLengthString(txtAuditID.Text.ToString, 8, " "c, True)

            End With

            ' The With block above only gathers values; the parameters actually sent are rebuilt
            ' through the constructor with those values and Nothing as the last argument.
            parms = New MasterfileBroker.GenericMasterfileSearchParms(parms.Dist, parms.WH, parms.FY, parms.FromVal, parms.ToVal, parms.NameOrDesc, parms.AuditID, Nothing)
            recs = GetRecords(parms)

            ' Bumping the counter before clearing stops any fill loop still running from an
            ' earlier search; DisplaySearchResults bumps it again for its own run.
            _displayVersion += 1
            grdSearchResults.ClearGrid()

            If Not recs Is Nothing Then
                If recs.Length > 0 Then
                    ' The first record is cast to IComparer(Of MasterfileRecordBase) and used as
                    ' the sort comparer, so the record type must implement that interface or CType
                    ' throws.
                    Array.Sort(recs, CType(recs(0), IComparer(Of MasterfileRecordBase)))
                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(recs)
                    DisplayStatusInMainForm(recs.Length.ToString & " record(s) found")
                Else
                    DisplayStatusInMainForm("No records found")
                End If
            Else
                DisplayStatusInMainForm("No records found")
            End If
        End If
    End Sub


    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
        'first display the row 
        With grdSearchResults
            _displayVersion += 1
            ' Captures this fill's version; a later increment by another search or clear means
            ' this loop is outdated.
            Dim myVersion As Integer = _displayVersion
            .ClearGrid()

            If searchResults Is Nothing Then Exit Sub

            Dim x As Integer = 0
            For Each rec As MasterfileRecordBase In searchResults

                ' Each result is rewrapped as a WHOUSE_LOCATORRecord built from its Value, so the
                ' Tag always holds this record type.
                Dim recRow As New MasterfileBroker.WHOUSE_LOCATORRecord(rec.Value)

                If recRow IsNot Nothing Then
                    DisplayStatusInMainForm("Displaying " & (x + 1).ToString & " of " & searchResults.Length & " record(s)")
                    ' DoEvents repaints the status and handles queued input between rows; that
                    ' input may start another search or clear, and the next line then abandons
                    ' this fill, whose rows the newer call has already cleared.
                    System.Windows.Forms.Application.DoEvents()
                    If myVersion <> _displayVersion Then Exit Sub

                    recRow.CellImage = Nothing

                    Dim whLocator As TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR = CType(recRow.Value, TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR)

                    .AddRow()
                    ' Columns are 0 number, 1 name, 2 adding operator, 3 date added, 4 changing
                    ' operator, 5 date changed, 6 time stamp; UpdateRecordOnGrid writes the same
                    ' order.
                    .SetCellValue(0, x, whLocator.No)
                    .SetCellValue(1, x, whLocator.Name)
                    .SetCellValue(2, x, whLocator.OprIdAdd)
                    .SetCellValue(3, x, GetDateInStandardTELTANORFomat(whLocator.DateAdded))
                    .SetCellValue(4, x, whLocator.OprIdChg)
                    .SetCellValue(5, x, GetDateInStandardTELTANORFomat(whLocator.DateChged))
                    .SetCellValue(6, x, MakeTime(whLocator.TimeStamp))

                    ' ShowSelectedRecord, UpdateRecordOnGrid and RemoveRecordFromGrid all read the
                    ' record back from this Tag.
                    .Rows(x).Tag = recRow
                    x += 1
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Finds the first row whose Tag matches rec, rewrites its seven cells and Tag from rec and
    ''' repaints that row; the scan stops at the first row without a record Tag.
    ''' </summary>
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing Then Exit Sub
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub

        For i As Integer = 0 To grdSearchResults.RowCount - 1
            Dim currRec As MasterfileRecordBase = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If currRec Is Nothing Then Exit For

            ' Uses the <> operator defined for MasterfileRecordBase, so matching follows that
            ' operator rather than object identity.
            If Not (rec <> currRec) Then
                Dim recRow As New MasterfileBroker.WHOUSE_LOCATORRecord(rec.Value)

                If recRow Is Nothing Then Exit For

                Dim whLocator As TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR = CType(recRow.Value, TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR)

                With grdSearchResults
                    .SetCellValue(0, i, whLocator.No)
                    .SetCellValue(1, i, whLocator.Name)
                    .SetCellValue(2, i, whLocator.OprIdAdd)
                    .SetCellValue(3, i, GetDateInStandardTELTANORFomat(whLocator.DateAdded))
                    .SetCellValue(4, i, whLocator.OprIdChg)
                    .SetCellValue(5, i, GetDateInStandardTELTANORFomat(whLocator.DateChged))
                    .SetCellValue(6, i, MakeTime(whLocator.TimeStamp))

                    .Rows(i).Tag = recRow
                    .InvalidateRow(i)
                End With
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes only the first matching row, and stops at the first row whose Tag holds no record.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If rec Is Nothing Then Exit Sub
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Exit Sub

        For i As Integer = 0 To grdSearchResults.RowCount - 1
            Dim currRec As MasterfileRecordBase = TryCast(grdSearchResults.Rows(i).Tag, MasterfileRecordBase)
            If currRec Is Nothing Then Exit For

            If Not (rec <> currRec) Then
                grdSearchResults.RemoveRow(i)
                Exit Sub
            End If
        Next
    End Sub


    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' Searches through the shared socket proxy, passing a new empty WHOUSE_LOCATORRecord
        ' together with the parameters.
        Return MasterfileBroker.SearchMasterfileRecord(_MySocketProxy, parms, New MasterfileBroker.WHOUSE_LOCATORRecord)
    End Function


    Friend Sub ClearSearchPanel()
        'just defaults for now.  Can be changed
        Try

            txtWarehouse.Text = __GlobalWarehouse.Key
            ' Re-runs the warehouse lookup so lblWHName matches the reset default code.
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
        ' Incrementing the counter also cancels a fill still in progress.
        _displayVersion += 1
        grdSearchResults.ClearGrid()
    End Sub

    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub


#End Region


#Region " Search Grid Events "

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row index -1 is the column header, so double-clicking a header opens nothing.
        If e.RowIndex = -1 Then Exit Sub
        ShowSelectedRecord(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.pmsViewMode)
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
    End Sub

    Private Sub grdSearchResults_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting
        Try
            Using strFormat As New StringFormat
                strFormat.Alignment = StringAlignment.Center

                ' Only row header cells are custom painted: the background is drawn and the
                ' 1-based row number centered, so row index 0 shows "1"; Handled stops the default
                ' painting.
                If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                    e.PaintBackground(e.ClipBounds, True)
                    e.Graphics.DrawString((e.RowIndex + 1).ToString, Me.Font, Brushes.Black, e.CellBounds, strFormat)
                    e.Handled = True
                End If
            End Using

        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row in view mode; a current row below 0 means none is
            ' selected.
            If e.Control And e.KeyCode = Keys.Enter Then
                ' Launch the appropriate form
                If grdSearchResults.GetCurrentRow < 0 Then Exit Sub

                e.Handled = True
                ShowSelectedRecord(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.pmsViewMode)
            End If
        Catch ex As Exception
            _mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub


#End Region


#Region " Parameter Fields Events "


    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWarehouse.Validating
        If sender Is Nothing Then Exit Sub

        VirtualReportForm.ValidateNumericValues(sender, e)

        ' Reads txtWarehouse directly whatever the sender, so the lookup always reflects that box.
        Dim whCode As String = txtWarehouse.Text
        Dim defColor As Color = Color.Blue
        Dim errColor As Color = Color.Maroon

        If Not String.IsNullOrEmpty(whCode) Then
            ' Looks the code up for the global district; a found warehouse shows its trimmed name
            ' in blue with the record kept in Tag, while an empty or unknown code shows a maroon
            ' marker and clears Tag, which makes ValidateSearchParms reject the search.
            Dim rec As MasterfileBroker.WAREHOUSERecord = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whCode)), MasterfileBroker.WAREHOUSERecord)
            If rec IsNot Nothing Then
                With Me.lblWHName
                    .ForeColor = defColor
                    .Text = Trim(CType(rec.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name)
                    .Tag = rec
                End With
            Else

                With Me.lblWHName
                    .ForeColor = errColor
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            With Me.lblWHName
                .ForeColor = errColor
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
            End With

        End If
    End Sub

    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
