Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.QSSNETBase.CoreRoutines
Imports MasterfileBroker

Public Class ucFYControlSearch

    ''' <summary>
    ''' These initializers read the globals when the control is constructed. PerformStartupChores
    ''' re-reads warehouse and district but not FY.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    Private _currRecord As FY_CONTROLRecord
    Private _callingNode As LinkNode
    Private _loadGeneration As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'Set the control mode 
        Me.Dock = DockStyle.Fill

        'Perform any startup chores here
        PerformStartupChores()

    End Sub

    Public ReadOnly Property StartUpControl() As Control
        Get
            ' The name box gets first focus; ClearSearchPanel also focuses it.
            Return txtName
        End Get
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            Try
                If Not value Is Nothing Then
                    ' The caption shows the calling node's text. Failures are ignored and the
                    ' caption keeps its previous text.
                    lblCaption.Text = Trim(value.Text)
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

    Public Property CurrRecord() As FY_CONTROLRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As FY_CONTROLRecord)
            _currRecord = value
        End Set
    End Property

    Private Function ValidateSearchParms() As Boolean

        'Pad out the numeric fields before validating
        FormatNumericFields()

        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        End If

        Dim fy As String = Trim(txtFY.Text)
        If Not IsFYAccessible(fy) Then
            DisplayStatusInMainForm("You do not have access to FY: " & fy)
            txtFY.Focus()
            Return False
        End If

        Dim errStr As String = Nothing
        ' True with a non-empty errStr is a warning: it is shown, and the search still runs. False
        ' blocks the search and errStr goes to the status bar.
        If ValidateWarehouseRange(txtFrom.Text, txtTo.Text, errStr) Then

            If Not String.IsNullOrEmpty(errStr) Then
                MsgBox(errStr, MsgBoxStyle.Exclamation, "Validation report")
            End If

            Return True
        Else

            DisplayStatusInMainForm(errStr)
            Return False
        End If

    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    Private Sub FormatNumericFields()

        'Pad out the numeric fields with leading zeros 
        HandleNumericFieldsValidating(txtFY, New CancelEventArgs)
        HandleNumericFieldsValidating(txtFrom, New CancelEventArgs)
        HandleNumericFieldsValidating(txtTo, New CancelEventArgs)

    End Sub

    Private Sub PerformStartupChores()

        ' Grid output files go to the user's temp folder under the data path.
        grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        'Set the current warehouse and district
        CurrWH = __GlobalWarehouse.Key
        CurrDist = TELTANORClass.UserDiNo

        'Populate combo(s)
        PopulateFiscalYears()

        'Perform startup social duties
        EnableDisableDistFYChange()

        'Clear all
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
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim currIndex As Integer = .GetCurrentRow
                ' No move when already on the first row.
                If currIndex <> 0 Then
                    .GoToRow(currIndex - 1)
                    ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub

    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        With grdSearchResults
            If Not .Rows Is Nothing AndAlso .RowCount > 0 Then
                Dim currIndex As Integer = .GetCurrentRow
                ' No move when already on the last row.
                If currIndex <> .RowCount - 1 Then
                    .GoToRow(currIndex + 1)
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

        'Create a new record of the appropriate type
        CurrRecord = New FY_CONTROLRecord

        'Attempt to retrieve a maintenance screen for XXX masterfile that is currently 
        'loaded in edit mode so that the user is not able to instantiate another instance of the same form
        Dim maintForm As frmMasterfileMaintenanceFormBase

        ' Same reuse check as ShowSelectedRecord, but for a blank record in add mode.
        maintForm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.ADD_RECORD)

        'If the target masterfile is already being maintained then
        If Not maintForm Is Nothing Then

            'Restore the form from its minimized state if need be
            If maintForm.WindowState = FormWindowState.Minimized Then maintForm.WindowState = FormWindowState.Normal

            'Ok display the data 
            maintForm.CurrMasterfileRecord = CurrRecord
            maintForm.DisplayData()

            'Set focus to the target form
            maintForm.Focus()
        Else

            'Launch a maintenance screeen for this masterfile with a record just for adding a new masterfile record
            Dim screen As New frmFYControlInfo(Me.FindForm, CurrRecord)
            screen.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_RECORD)

        End If


    End Sub

    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)

        ' In add mode the record already in CurrRecord is kept. Otherwise the current row's Tag is
        ' taken, and a failed lookup or cast quietly ends the call.
        If mode <> DATA_FORM_MODE.ADD_RECORD Then
            Try
                'Get the current masterfile record that is assigned to the current selected row
                CurrRecord = DirectCast(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, FY_CONTROLRecord)

            Catch ex As Exception
                Exit Sub
            End Try
        End If

        ' A Tag of Nothing leaves CurrRecord Nothing, so no screen opens.
        If Not CurrRecord Is Nothing Then

            'Attempt to retrieve a maintenance screen for XXX masterfile that is currently 
            'loaded in edit mode so that the user is not able to instantiate another instance of the same form
            Dim maintForm As frmMasterfileMaintenanceFormBase

            ' An already open maintenance screen for this record is reused, so a second instance
            ' of the same form is never created.
            maintForm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)

            'If the target masterfile is already being maintained then
            If Not maintForm Is Nothing Then

                'Restore the form from its minimized state if need be
                If maintForm.WindowState = FormWindowState.Minimized Then maintForm.WindowState = FormWindowState.Normal

                'Ok display the data 
                maintForm.CurrMasterfileRecord = CurrRecord
                maintForm.DisplayData()

                'Reset calling node
                maintForm.CurrCallingNode = Me.CallingNode

                'Set focus to the target form
                maintForm.Focus()
            Else

                'Launch a maintenance screeen for this masterfile with the retrieved record 
                Dim screen As New frmFYControlInfo(Me.FindForm, CurrRecord, mode)
                screen.CurrCallingNode = Me.CallingNode
                screen.ShowForm(Me.FindForm)

            End If
        End If

    End Sub


#Region "Search Logic"

    Public Sub PerformSearch()

        ' Clears any message left from the previous search.
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then Exit Sub

        Dim searchParms As New GenericMasterfileSearchParms

        With searchParms
            ' District and warehouse come from the user globals, not from the CurrDist and CurrWH
            ' properties.
            .Dist = TELTANORClass.UserDiNo
            .WH = __GlobalWarehouse.Key
            .FY = Trim(txtFY.Text)
            .FromVal = Trim(txtFrom.Text)
            ' A blank bound becomes eight spaces. Anything else is filled out with "0" to eight
            ' characters.
            .FromVal = IIf(String.IsNullOrEmpty(.FromVal), Space(8), GetFixedLengthString(.FromVal, 8, "0"c, False))
            .ToVal = Trim(txtTo.Text)
            .ToVal = IIf(String.IsNullOrEmpty(.ToVal), Space(8), GetFixedLengthString(.ToVal, 8, "0"c, False))
            ' The name is padded with spaces to 30 characters. The audit ID is padded to 8,
            ' although its text box accepts only 4.
            .NameOrDesc = GetFixedLengthString(txtName.Text.ToString, 30, " "c, True)
            .AuditID = GetFixedLengthString(txtAuditID.Text.ToString, 8, " "c, True)
        End With

        ' The parameters are rebuilt through the constructor from the values set above, with
        ' Nothing as the last argument.
        searchParms = New GenericMasterfileSearchParms(searchParms.Dist, searchParms.WH, searchParms.FY, _
                                                        searchParms.FromVal, searchParms.ToVal, searchParms.NameOrDesc, searchParms.AuditID, Nothing)
        '####################################################################################################################


        Dim searchResults() As MasterfileRecordBase = GetRecords(searchParms)
        ' The grid is emptied before the result check, so a search that finds nothing leaves it
        ' blank.
        grdSearchResults.ClearGrid()
        If Not searchResults Is Nothing Then
            If searchResults.Length > 0 Then
                ' The first result serves as the IComparer for the whole array, so the record type
                ' must be able to compare records. The results are sorted in place before they are
                ' displayed.
                Array.Sort(searchResults, searchResults(0))
                DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(searchResults)
                DisplayStatusInMainForm(searchResults.Length.ToString & " record(s) found")
            Else
                DisplayStatusInMainForm("No records found")
            End If
        Else
            DisplayStatusInMainForm("No records found")
        End If

    End Sub

    'Should be called after each search 
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

        With grdSearchResults

            'Clear out the grid 
            .ClearGrid()
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration

            If Not searchResults Is Nothing Then

                Dim searchResultsRowCount As Integer = 0
                ' Warehouse names are cached for this search only, so each warehouse number is
                ' fetched once. A warehouse that cannot be fetched is cached as "WAREHOUSE NOT
                ' DEFINED" and is not retried within the same search.
                Dim assocCurrentWHNoDescriptionDictionary As New Dictionary(Of String, String)
                Dim currWh As String = Nothing
                Dim currWHName As String = Nothing

                For Each mfData As MasterfileRecordBase In searchResults

                    'Cast the masterfile record
                    Dim tmpMfRec As New FY_CONTROLRecord(mfData.Value)

                    If Not tmpMfRec Is Nothing Then

                        'Update Status
                        DisplayStatusInMainForm("Displaying " & (searchResultsRowCount + 1).ToString & " of " & searchResults.Length & " record(s)")

                        'Refresh msg
                        System.Windows.Forms.Application.DoEvents()

                        'DISABLE THE ROW CELL IMAGE
                        tmpMfRec.CellImage = Nothing

                        'Get currrent record from record object
                        Dim currRec As STRSYS.FY_CONTROL = DirectCast(tmpMfRec.Value, STRSYS.FY_CONTROL)

                        'Get the form's WH number
                        currWh = GetFormattedNumericValue(currRec.WhNo.ToString, 0, 2, False)

                        'Attempt to retrieve the description for the Current WH
                        If Not assocCurrentWHNoDescriptionDictionary.ContainsKey(currWh) Then

                            'Get the data for the current warehouse
                            Dim whRec As WAREHOUSERecord = DirectCast(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, currWh)), WAREHOUSERecord)

                            'If the warehouse data is valid then 
                            If Not whRec Is Nothing Then

                                'Ok extract the warehouse name from the warehouse record
                                currWHName = Trim(DirectCast(whRec.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name)
                            Else

                                'Set the warehouse name 
                                currWHName = "WAREHOUSE NOT DEFINED"
                            End If

                            'Add the result to the dictionary 
                            assocCurrentWHNoDescriptionDictionary.Add(currWh, currWHName)
                        Else

                            'Get the warehouse's name from the cached values previsouly set-up for the current search
                            currWHName = assocCurrentWHNoDescriptionDictionary.Item(currWh)
                        End If

                        ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                        If gen <> _loadGeneration OrElse .RowCount <> searchResultsRowCount Then Exit Sub
                        ' Column indices 0 to 8 follow the designer's AddRange order (colFY
                        ' through colTime). Reordering columns in the designer means changing
                        ' these indices here and in UpdateRecordOnGrid. Each row's Tag gets its
                        ' FY_CONTROLRecord, which ShowSelectedRecord, UpdateRecordOnGrid and
                        ' RemoveRecordFromGrid read back.
                        .AddRow()
                        .SetCellValue(0, searchResultsRowCount, currRec.YrNo)
                        .SetCellValue(1, searchResultsRowCount, GetFormattedNumericValue(currRec.WhNo, 0, 2, False))
                        .SetCellValue(2, searchResultsRowCount, currWHName)

                        'Set status
                        Dim status As String = currRec.Status
                        If Not String.IsNullOrEmpty(status) Then
                            ' Any status containing "O" shows as Open and any other non-empty
                            ' status shows as Closed. A null or empty status is shown unchanged.
                            status = IIf(status.Contains("O"), "Open", "Closed")
                        End If
                        .SetCellValue(3, searchResultsRowCount, status)

                        .SetCellValue(4, searchResultsRowCount, currRec.OprIdAdd)
                        .SetCellValue(5, searchResultsRowCount, GetDateInStandardTELTANORFomat(currRec.DateAdded))
                        .SetCellValue(6, searchResultsRowCount, currRec.OprIdChg)
                        .SetCellValue(7, searchResultsRowCount, GetDateInStandardTELTANORFomat(currRec.DateChged))
                        .SetCellValue(8, searchResultsRowCount, MakeTime(currRec.TimeStamp))

                        'Assign the corresponding masterfile record to each row tag
                        .Rows(searchResultsRowCount).Tag = tmpMfRec

                        'Increment search result row count
                        searchResultsRowCount += 1

                    End If

                Next

            End If

        End With


    End Sub

    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

        'Abort if the record is not defined
        If rec Is Nothing Then Exit Sub

        'Abort if no grid items have been fetched 
        With grdSearchResults
            ' The scan stops at the first row whose Tag is not a MasterfileRecordBase, so rows
            ' after it are never checked.
            If .Rows Is Nothing OrElse .RowCount <= 0 Then Exit Sub

            For rowCount As Integer = 0 To .RowCount - 1
                Dim associatedRecord As MasterfileRecordBase = TryCast(.Rows(rowCount).Tag, MasterfileRecordBase)

                'Abort if the associated record object for the target row is not defined
                If associatedRecord Is Nothing Then Exit Sub

                'If the record is found then 
                If Not (rec <> associatedRecord) Then

                    'Cast the temp record 
                    Dim tmpMfRec As New FY_CONTROLRecord(rec.Value)

                    'Abort if the cast failed 
                    If tmpMfRec Is Nothing Then Exit Sub

                    'Get record
                    Dim currRec As STRSYS.FY_CONTROL = DirectCast(tmpMfRec.Value, STRSYS.FY_CONTROL)

                    'Get grid
                    With grdSearchResults
                        .SetCellValue(0, rowCount, currRec.YrNo)
                        Dim currWh As String = GetFormattedNumericValue(currRec.WhNo.ToString, 0, 2, False)
                        .SetCellValue(1, rowCount, currWh)
                        Dim whRec As WAREHOUSERecord = DirectCast(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, currWh)), WAREHOUSERecord)
                        If Not whRec Is Nothing Then
                            .SetCellValue(2, rowCount, Trim(DirectCast(whRec.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name))
                        Else
                            .SetCellValue(2, rowCount, "WAREHOUSE NOT DEFINED")
                        End If
                        Dim status As String = currRec.Status
                        If Not String.IsNullOrEmpty(status) Then
                            status = IIf(status.Contains("O"), "Open", "Closed")
                        End If
                        .SetCellValue(3, rowCount, status)
                        .SetCellValue(4, rowCount, currRec.OprIdAdd)
                        .SetCellValue(5, rowCount, GetDateInStandardTELTANORFomat(currRec.DateAdded))
                        .SetCellValue(6, rowCount, currRec.OprIdChg)
                        .SetCellValue(7, rowCount, GetDateInStandardTELTANORFomat(currRec.DateChged))
                        .SetCellValue(8, rowCount, MakeTime(currRec.TimeStamp))

                        'Re-assign the tag 
                        .Rows(rowCount).Tag = tmpMfRec

                        'Repaint the row 
                        .InvalidateRow(rowCount)

                        ' Only the first matching row is updated.
                        Exit Sub

                    End With


                End If

            Next

        End With

    End Sub

    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

        'Abort if the record is not defined
        If rec Is Nothing Then Exit Sub

        'Abort if no grid items have been fetched 
        With grdSearchResults
            If .Rows Is Nothing OrElse .RowCount <= 0 Then Exit Sub

            For rowCount As Integer = 0 To .RowCount - 1
                Dim associatedRecord As MasterfileRecordBase = TryCast(.Rows(rowCount).Tag, MasterfileRecordBase)

                'Abort if the associated record object for the target row is not defined
                If associatedRecord Is Nothing Then Exit Sub

                'If the record is found then 
                If Not (rec <> associatedRecord) Then

                    'Remove the row containing the record 
                    .RemoveRow(rowCount)

                    ' Exit right after removing a row. The loop bound was fixed at the old
                    ' RowCount, so going on would index past the new last row.
                    Exit Sub

                End If


            Next

        End With

    End Sub


    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' The empty FY_CONTROLRecord tells the search which record type to return.
        Return SearchMasterfileRecord(_MySocketProxy, parms, New FY_CONTROLRecord)
    End Function


    Friend Sub ClearSearchPanel()
        ' FY gets the two characters from index 2 of the global FY, e.g. "2024" gives "24", to fit
        ' txtFY's two-character limit. Any exception is swallowed, so later fields may be left as
        ' they were.
        Try
            'Populate fy field
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            'populate from field with user's default warehouse
            txtFrom.Text = __GlobalWarehouse.Key
            txtTo.Clear()
            txtName.Clear()
            txtAuditID.Clear()
            txtName.Focus()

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

#End Region

#Region "GRID BEHAVIORS"

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row index -1 is the column header row, so double-clicking a header opens nothing.
        If e.RowIndex <> -1 Then
            ShowSelectedRecord(DATA_FORM_MODE.VIEW_RECORD)
        End If
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting


    End Sub

    Private Sub grdSearchResults_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdSearchResults.CellPainting

        Try

            Using sf As New System.Drawing.StringFormat
                sf.Alignment = StringAlignment.Center

                'Paint row num
                If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then
                    ' Row header cells (column index below zero) are painted with a 1-based row
                    ' number. Painting errors are swallowed so a bad cell never breaks the grid.
                    e.PaintBackground(e.ClipBounds, True)
                    e.Graphics.DrawString((e.RowIndex + 1).ToString, Me.Font, Brushes.Black, e.CellBounds, sf)
                    e.Handled = True
                End If
            End Using

        Catch ex As Exception
        End Try


    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try

            ' Ctrl+Enter opens the current row for viewing, like a double-click. Errors go to the
            ' status bar.
            If e.Control And e.KeyCode = Keys.Enter Then
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(DATA_FORM_MODE.VIEW_RECORD)
                End If
            End If

        Catch ex As Exception
            _mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

#End Region

#Region "Validation Logic"

    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles txtFrom.Validating, txtTo.Validating, txtFY.Validating
        ' FormatNumericFields also calls this handler directly with a fresh CancelEventArgs, so
        ' any Cancel it sets on that path is ignored.
        If Not sender Is Nothing Then VirtualReportForm.ValidateNumericValues(sender, e)
    End Sub

#End Region

    Private Sub DistFYSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

End Class
