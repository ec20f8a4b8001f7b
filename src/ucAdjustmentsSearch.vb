' Provides a search screen for stock adjustments and transfers: the user enters criteria, the
' control queries the server through MasterfileBroker over the main form's socket proxy, and it
' fills a results grid with one row per ADJUSTMENTRecord, each row's Tag holding its record. The
' constructor runs PerformStartupChores, which fills both combo lists and then clears the panel
' and grid. PerformSearch reads the panel into AdjustmentSearchParms, calls GetAdjustments, sorts
' the results and passes them to DisplaySearchResults, which collapses the search panel and shows
' a one-line summary. The expand/collapse toolbar image on EntryPoint._mainForm also records which
' layout is active, so that image and the panel sizes change together in
' ExpandCollapseSearchPanel. A generation counter lets a load that yields through
' Application.DoEvents stop once a clear or another load starts.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.GUI.Controls
Public Class ucAdjustmentsSearch
    Private Const BAD_PRIORFY_VALUE As Integer = &H20202020
    ''' <summary>
    ''' Seeded from the user's district and year when the control is built. PerformStartupChores
    ''' sets the district again.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' LaunchAddScreen replaces this with a fresh record before it opens the add screen.
    ''' </summary>
    Private _currRecord As MasterfileBroker.ADJUSTMENTRecord
    ''' <summary>
    ''' Written with the toolbar image on each toggle and at startup, so it mirrors the current
    ''' layout state.
    ''' </summary>
    Private _lastExpandCollapseImage As Bitmap = Nothing
    Private _upperPanelNormalSize As New Size(756, 220)
    ''' <summary>
    ''' A height of 0 hides the criteria panel completely while the results panel is moved up into
    ''' its place.
    ''' </summary>
    Private _upperPanelCollapsedSize As New Size(756, 0)
    Private _lowerPanelRegularLocation As New Point(13, 251)
    Private _lowerPanelExpandedLocation As New Point(13, 16)
    Private _callingNode As LinkNode
    Private _ImageAccess As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private _ImageNoAccess As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
    ''' <summary>
    ''' Per-row fallback images for column 0, indexed by grid row. While this is Nothing,
    ''' CellFormatting leaves column 0 alone.
    ''' </summary>
    Private _ImageToBeLoaded() As Image = Nothing
    ''' <summary>
    ''' Incremented by every DisplaySearchResults call and by ClearResultsGrid. A running load
    ''' compares its captured copy with this value to detect that it has been superseded.
    ''' </summary>
    Private _loadGeneration As Integer
    ''' <summary>
    ''' Shared, so each icon is loaded once for all instances rather than once per control.
    ''' </summary>
    Private Shared _imageStockItem As Image = TELTANORGlobal.GetTELTANORIcon("icoDISAPPEAR24").ToBitmap
    Private Shared _imageInspectStock As Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
    ''' <summary>
    ''' InitializeComponent must run before any control is touched. PerformStartupChores comes last
    ''' because it sets SelectedIndex values and the main form's toolbar image, so
    ''' EntryPoint._mainForm must already exist when this control is constructed.
    ''' </summary>
    Sub New()
        MyBase.New()
        MyClass.InitializeComponent()

        Me.Dock = DockStyle.Fill

        tsmInspect.Image = _imageInspectStock
        tsmTrack.Image = _imageTrackStock

        MyClass.PerformStartupChores()
    End Sub

    ''' <summary>
    ''' Assigning a node also copies its trimmed text into the caption label. Any exception is
    ''' swallowed, so the setter never throws, and a Nothing value leaves the caption unchanged.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            Try
                If (value IsNot Nothing) Then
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
    Public Property CurrRecord() As MasterfileBroker.ADJUSTMENTRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal Value As MasterfileBroker.ADJUSTMENTRecord)
            _currRecord = Value
        End Set
    End Property
    ''' <summary>
    ''' Toggles between the two layouts. The main form's toolbar image is compared by reference with
    ''' frmMain._upImage: the up image means the panel is expanded now, so this call collapses it.
    ''' Collapsing zeroes the criteria height, moves the results to (13,16), grows them by 226,
    ''' hides the stock number group and caption, and shows the summary label. Expanding reverses
    ''' each step.
    ''' </summary>
    Public Sub ExpandCollapseSearchPanel()
        If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
            With EntryPoint._mainForm
                .tsbExpandCollapse.Image = frmMain._downImage
                .tsmExpandCollapse.Image = frmMain._downImage
                MyClass.LastExpandCollapseImage = frmMain._downImage
                .tsmExpandCollapse.Text = "Expand search panel"
                .tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"

                MyClass.pnlSearchParms.Height = _upperPanelCollapsedSize.Height
                MyClass.pnlSearchResults.Location = _lowerPanelExpandedLocation
                ' The +226 here and the -226 in the other branch must stay equal, so any number of
                ' toggles leaves the results panel at its original height.
                MyClass.pnlSearchResults.Height += 226  'Accommodate moving the searchparms box here
                Me.grpStockNo.Visible = False
                MyClass.lblCaption.Visible = False
                Me.ShowSearchSummaryLabel(True)
            End With
        Else
            With EntryPoint._mainForm
                .tsbExpandCollapse.Image = frmMain._upImage
                .tsmExpandCollapse.Image = frmMain._upImage
                MyClass.LastExpandCollapseImage = frmMain._upImage
                .tsmExpandCollapse.Text = "Collapse search panel"
                .tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"

                MyClass.pnlSearchParms.Height = _upperPanelNormalSize.Height
                MyClass.pnlSearchResults.Height -= 226  'Accommodate moving the searchparms box here
                MyClass.pnlSearchResults.Location = _lowerPanelRegularLocation
                Me.grpStockNo.Visible = True
                MyClass.lblCaption.Visible = True
                Me.ShowSearchSummaryLabel(False)
            End With
        End If

        Try
            ' Keeps the results panel drawn above the criteria panel, which can overlap it in
            ' either layout.
            MyClass.pnlSearchResults.BringToFront()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the summary shown while the panel is collapsed, with each blank criterion shown as
    ''' "all". For example, warehouse "05", blank FY, zero dates and type AD give "WH:05 FY:all Adj
    ''' Date:all-all Adj type:AD". Any failure is swallowed and leaves the label as it was.
    ''' </summary>
    Private Sub ShowSearchSummaryLabel(ByVal show As Boolean)
        Try
            If Not show Then
                MyClass.lblSearchParms.Visible = False
                Exit Sub
            End If
            Dim NOT_AVAILABLE As String = "all"
            Dim whNo As String = NOT_AVAILABLE
            Dim fy As String = NOT_AVAILABLE
            Dim adjDateFrom As String = NOT_AVAILABLE
            Dim adjDateTo As String = NOT_AVAILABLE
            Dim adjType As String = NOT_AVAILABLE
            Dim xferFlag As String = NOT_AVAILABLE
            Dim xferWH As String = NOT_AVAILABLE
            If Not String.IsNullOrEmpty(Trim(Me.txtWarehouse.Text)) Then
                whNo = Me.txtWarehouse.Text
            End If
            If Not String.IsNullOrEmpty(Trim(Me.txtFY.Text)) Then
                fy = Me.txtFY.Text
            End If
            If Not isZeroDate(Me.dtpAdjDateFrom.DateOnScreen) Then
                adjDateFrom = Format(Me.dtpAdjDateFrom.DateOnScreen, "MM/dd/yy")
            End If
            If Not isZeroDate(Me.dtpAdjDateTo.DateOnScreen) Then
                adjDateTo = Format(Me.dtpAdjDateTo.DateOnScreen, "MM/dd/yy")
            End If
            Dim adjT As Object = GetSelectedListItemTag(Me.cmbAdjustmentType)
            ' The "All types" tag is two spaces, which trims to empty, so adjType stays "all".
            ' That case then falls into the longer summary that includes the transfer fields.
            If Not String.IsNullOrEmpty(Trim(CStr(adjT))) Then
                adjType = CStr(GetSelectedListItemTag(Me.cmbAdjustmentType))
            End If
            Dim xferDir As Object = GetSelectedListItemTag(Me.cmbWHTransferFlag)
            If Not String.IsNullOrEmpty(Trim(CStr(xferDir))) Then
                ' Uses the combo's display text, such as "From", rather than its one-letter tag.
                xferFlag = Me.cmbWHTransferFlag.Text
            End If
            If Not String.IsNullOrEmpty(Trim(MyClass.txtXFerWH.Text)) Then
                xferWH = MyClass.txtXFerWH.Text
            End If
            Dim searchSummary As String = String.Empty
            ' Only an exact "AD" omits the transfer direction and transfer warehouse, because
            ' those fields are disabled for plain adjustments.
            If adjType = "AD" Then
                searchSummary = "WH:" & whNo & " FY:" & fy & " Adj Date:" & adjDateFrom & "-" & adjDateTo & " Adj type:" & adjType
            Else
                searchSummary = "WH:" & whNo & " FY:" & fy & " Adj Date:" & adjDateFrom & "-" & adjDateTo & " Adj type:" & adjType & " Xfer direction:" & xferFlag & " Xfer WH:" & xferWH
            End If
            Me.lblSearchParms.Text = searchSummary
            Me.lblSearchParms.Visible = True
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Pads the numeric boxes, then fills a blank warehouse with the global warehouse number and a
    ''' blank FY with the user's year. It returns True in every case once those defaults are filled.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        MyClass.FormatNumericFields()
        If String.IsNullOrEmpty(Trim(MyClass.txtWarehouse.Text)) Then
            MyClass.txtWarehouse.Text = CType(__GlobalWarehouse.Value, WAREHOUSE).No
        End If
        If String.IsNullOrEmpty(Trim(MyClass.txtFY.Text)) Then
            MyClass.txtFY.Text = TELTANORClass.UserYear
        End If
        Return True
    End Function
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub
    ''' <summary>
    ''' Runs the numeric Validating logic by hand on each editable whole-number box, so the values
    ''' are padded even if focus never left the box before the search.
    ''' </summary>
    Private Sub FormatNumericFields()
        Dim frm As Form = MyClass.FindForm
        If (frm IsNot Nothing) Then
            Dim ctrls As ArrayList = getAllControlsOnForm(frm)
            If ctrls IsNot Nothing Then
                For Each ctrl As Object In ctrls
                    ' Exact type match, so subclasses of TELTANORTextBox are skipped. Scans every
                    ' control on the host form, not only this one's.
                    If ctrl.GetType Is GetType(TELTANORTextBox) Then
                        Dim q As TELTANORTextBox = CType(ctrl, TELTANORTextBox)
                        If q.Editable Then
                            If q.ContentSpec = TELTANOREnumerations.TELTANORTextSpec._WholeNumbers OrElse q.ContentSpec = TELTANOREnumerations.TELTANORTextSpec._NegativeWholeNumbers Then
                                ' A fresh CancelEventArgs is passed in and its Cancel flag is
                                ' never read, so the handler only reformats the text.
                                Me.HandleNumericFieldsValidating(q, New System.ComponentModel.CancelEventArgs)
                            End If
                        End If
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Order matters here. Both combos must be filled before ClearAll, because ClearSearchPanel
    ''' selects index 1 in the type list and -1 in the direction list.
    ''' </summary>
    Public Sub PerformStartupChores()
        '1. Set the save location for the grid output to disk
        MyClass.grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        '2. Set the date picker styles
        Try
            ' A styling failure is ignored so the rest of the startup still runs.
            ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle._Backdrop)
        Catch ex As Exception

        End Try

        '3. Set the district
        MyClass.CurrDist = TELTANORClass.UserDiNo

        '4. Enable or disable the district, FY changes based on the district master level
        Me.EnableDisableDistFYChange()

        ' Marks the layout as expanded, so the first ExpandCollapseSearchPanel call collapses the
        ' panel.
        EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
        MyClass.LastExpandCollapseImage = frmMain._upImage

        '5. Populate the transfer warehouse flags
        Me.PopulateTransferWHFlags()

        '6. Populate the adjustment types
        Me.PopulateAdjustmentTypes()
        '7. Clear all the fields on the search form
        MyClass.ClearAll()

    End Sub
    ''' <summary>
    ''' "All types" is tagged with two spaces, and Adjustments (index 1) is preselected. Selecting
    ''' it raises SelectedIndexChanged, which disables the transfer warehouse section.
    ''' </summary>
    Private Sub PopulateAdjustmentTypes()
        With Me.cmbAdjustmentType
            .Clear()
            .AddItem("All types", Space(2))
            .AddItem("Adjustments (AD)", "AD")
            .AddItem("Transfers (TF)", "TF")
            .SelectedIndex = 1
        End With

    End Sub
    ''' <summary>
    ''' Index -1 leaves no direction chosen. EnableDisableTransferWarehousesSection picks "Either
    ''' direction" when the section is turned on.
    ''' </summary>
    Private Sub PopulateTransferWHFlags()
        With Me.cmbWHTransferFlag
            .Clear()
            .AddItem("Either direction", "B")
            .AddItem("From", "F")
            .AddItem("To", "T")
            .SelectedIndex = -1
        End With
    End Sub
    ''' <summary>
    ''' Clears the date pickers on the whole host form, not only those inside this control.
    ''' </summary>
    Private Sub ResetDates()
        Dim f As Form = Me.FindForm()
        If f IsNot Nothing Then
            ClearDatesOnForm(f)
        End If
    End Sub
    Private Sub EnableDisableDistFYChange()

    End Sub
    ''' <summary>
    ''' Turning the section off clears the transfer warehouse and deselects the direction. Turning
    ''' it on selects index 0, "Either direction". The Try guards against the list being empty.
    ''' </summary>
    Private Sub EnableDisableTransferWarehousesSection(ByVal state As Boolean)
        If state = False Then
            MyClass.txtXFerWH.Clear()
            MyClass.cmbWHTransferFlag.SelectedIndex = -1

        Else
            Try
                MyClass.cmbWHTransferFlag.SelectedIndex = 0
            Catch ex As Exception

            End Try

        End If

        MyClass.txtXFerWH.Editable = state
        MyClass.txtXFerWH.TabStop = state
        MyClass.cmbWHTransferFlag.Editable = state
        MyClass.cmbWHTransferFlag.Enabled = state
        MyClass.cmbWHTransferFlag.TabStop = state
    End Sub
    ''' <summary>
    ''' When the section is turned off, the no-description box is unchecked before its state is
    ''' read, so noDesc is False and the description is then cleared. When the section is on, the
    ''' description stays editable only while that box is unchecked.
    ''' </summary>
    Private Sub EnableDisableAdjustmentDescSection(ByVal state As Boolean)
        Try
            If state = False Then
                MyClass.chkNoDesc.Checked = False
            End If
            'Manage the contents of the description field based upon the state of the Checked flag of the chkNoDesc control
            Dim noDesc As Boolean = MyClass.chkNoDesc.Checked
            MyClass.chkNoDesc.Editable = state
            MyClass.chkNoDesc.TabStop = state

            MyClass.txtDescription.Editable = state AndAlso (Not noDesc)
            MyClass.txtDescription.TabStop = state AndAlso (Not noDesc)

            If state = False Then
                MyClass.txtDescription.Clear()
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Used by chkNoDesc_CheckedChanged: a checked no-description box locks and clears the
    ''' description field.
    ''' </summary>
    Private Sub EnableDisableAdjDescription(ByVal state As Boolean)
        If state = False Then
            MyClass.txtDescription.Clear()
        End If
        MyClass.txtDescription.Editable = state
        MyClass.txtDescription.TabStop = state
    End Sub
    ''' <summary>
    ''' Column 0, which holds the FY, is normally hidden. It is shown only while the grid is written
    ''' out, so the export includes it, and then hidden again.
    ''' </summary>
    Public Sub OutputGrid()
        MyClass.grdSearchResults.Columns(0).Visible = True
        MyClass.grdSearchResults.OutputGrid()
        MyClass.grdSearchResults.Columns(0).Visible = False
    End Sub
    ''' <summary>
    ''' Selects row 0 and shows it. An empty grid does nothing.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With MyClass.grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(0)
                Me.ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Steps back one row. At row 0, or in an empty grid, nothing moves and nothing is shown.
    ''' </summary>
    Public Sub ShowPrevious(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With MyClass.grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim crntRowNo As Integer = .GetCurrentRow
                If crntRowNo <> 0 Then
                    .GoToRow(crntRowNo - 1)
                    Me.ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Steps forward one row. On the last row, RowCount - 1, the call does nothing.
    ''' </summary>
    Public Sub ShowNext(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With MyClass.grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                Dim crntRowNo As Integer = .GetCurrentRow
                If crntRowNo <> (.RowCount - 1) Then
                    .GoToRow(crntRowNo + 1)
                    Me.ShowSelectedRecord(mode)
                End If
            End If
        End With
    End Sub
    Public Sub ShowLast(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With MyClass.grdSearchResults
            If .Rows IsNot Nothing AndAlso .RowCount > 0 Then
                .GoToRow(.RowCount - 1)
                Me.ShowSelectedRecord(mode)
            End If
        End With
    End Sub
    ''' <summary>
    ''' When the setting is on, the panel is collapsed if it is expanded, the criteria are cleared
    ''' without re-expanding, and the grid is emptied. A new record is then created. If a
    ''' maintenance screen is already loaded for it and shares this control's name, that screen is
    ''' restored, given the record and redrawn. Otherwise a new frmAdjustmentInfo is opened in Add
    ''' mode, owned by the host form.
    ''' </summary>
    Public Sub LaunchAddScreen()
        If __SettingsClearSearchResultsWhenAddScreenIsLaunched Then
            'If the search panel is expanded, collapse it.
            If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
                Me.ExpandCollapseSearchPanel()
            End If
            'Clear the search panel
            MyClass.ClearSearchPanel(False)
            'Clear the search results grid
            MyClass.ClearResultsGrid()
        End If

        'Set up a new record
        MyClass.CurrRecord = New MasterfileBroker.ADJUSTMENTRecord
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(MyClass.CurrRecord, TELTANOREnumerations.DATA_FORM_MODE._Add)
        If frm IsNot Nothing AndAlso frm.Name = Me.Name Then 'Record maintenance form is already open: Update the current data on the screen
            If frm.WindowState = FormWindowState.Minimized Then
                frm.WindowState = FormWindowState.Normal
            End If
            frm.CurrMasterfileRecord = MyClass.CurrRecord
            frm.DisplayData()
            frm.Focus()
        Else 'Record maintenance form is not already open: Open the adjustment maintenance form in Add mode
            Dim fi As New frmAdjustmentInfo(Me.FindForm, MyClass.CurrRecord)
            fi.ShowForm(Me.FindForm, TELTANOREnumerations.DATA_FORM_MODE._Add)
        End If

    End Sub
    Public Sub ShowSelectedRecord(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Clears the status bar, fills in default criteria, builds the parameter object, runs the
    ''' server query between EnterSearchMode and ExitSearchMode, then shows the sorted results or a
    ''' "No records found" status.
    ''' </summary>
    Public Sub PerformSearch()
        Me.DisplayStatusInMainForm(Nothing)
        If Not Me.ValidateSearchParms() Then Exit Sub
        'Deduce the search parms
        Dim parms As New MasterfileBroker.AdjustmentSearchParms
        With parms
            ' getFullYear turns the FY text typed on screen into the form the search parameters
            ' expect.
            .FY = getFullYear(MyClass.txtFY.Text)
            .WarehouseNo = MyClass.txtWarehouse.Text
            .AdjustmentDateStart = MyClass.dtpAdjDateFrom.DateOnScreen()
            .AdjustmentDateEnd = MyClass.dtpAdjDateTo.DateOnScreen()
            .TransferWH = MyClass.txtXFerWH.Text
            .AdjustmentType = CStr(GetSelectedListItemTag(Me.cmbAdjustmentType))
            .TransferWHFlag = CStr(GetSelectedListItemTag(Me.cmbWHTransferFlag))
            Dim ctrlName As String = Nothing
            Dim stockNoTextBox As TELTANORTextBox = Nothing
            Dim idx As Integer = 0
            ' Reads the ten boxes txtStockNo_1 to txtStockNo_10 into StockNumbers(0) to
            ' StockNumbers(9). For example, idx 0 reads "txtStockNo_1". This needs all ten boxes
            ' inside grpStockNo and at least ten slots in StockNumbers.
            While True
                ctrlName = "txtStockNo_" & (idx + 1).ToString
                stockNoTextBox = CType(Me.grpStockNo.Controls(ctrlName), TELTANORTextBox)
                .StockNumbers(idx) = stockNoTextBox.Text
                idx += 1
                If idx = 10 Then
                    Exit While
                End If
            End While

            'Description stuff
            .BlankDescriptionFlag = MyClass.chkNoDesc.Checked
            .Description = MyClass.txtDescription.Text
            .AuditID = MyClass.txtAuditID.Text
            .AuditStartDate = MyClass.dtpAuditDtFrom.DateOnScreen()
            .AuditEndDate = MyClass.dtpAuditDtTo.DateOnScreen()
        End With

        'Perform the search
        EntryPoint._mainForm.EnterSearchMode()
        Dim searchResults() As MasterfileRecordBase = Me.GetAdjustments(parms)
        EntryPoint._mainForm.ExitSearchMode()

        'If we have any search results, display it, otherwise, emit a message and clear the search grid
        MyClass.grdSearchResults.ClearGrid()
        If searchResults IsNot Nothing Then
            If searchResults.Length > 0 Then
                ' The first result serves as the IComparer, so the order is whatever the record
                ' type's Compare defines.
                Array.Sort(searchResults, searchResults(0))
                Me.DisplayStatusInMainForm("Displaying search results...")
                Me.DisplaySearchResults(searchResults, False)
                Me.DisplayStatusInMainForm(searchResults.Length.ToString & " record(s) found")
            Else
                Me.DisplayStatusInMainForm("No records found")
            End If
        Else
            Me.DisplayStatusInMainForm("No records found")
        End If

    End Sub
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

    End Sub
    ''' <summary>
    ''' Finds the first row whose Tag matches rec using the record type's &lt;&gt; operator, removes
    ''' that row and stops. A Nothing rec, or reaching a row whose Tag is not a record, ends the
    ''' call without removing anything.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        Dim recCurrInGrid As MasterfileRecordBase = Nothing
        If rec Is Nothing Then Exit Sub
        If MyClass.grdSearchResults.Rows IsNot Nothing AndAlso MyClass.grdSearchResults.RowCount > 0 Then
            For idx As Integer = 0 To MyClass.grdSearchResults.RowCount - 1
                recCurrInGrid = TryCast(MyClass.grdSearchResults.Rows(idx).Tag, MasterfileRecordBase)
                If recCurrInGrid Is Nothing Then Exit Sub
                If rec <> recCurrInGrid Then Continue For
                MyClass.grdSearchResults.RemoveRow(idx)
                Exit Sub
            Next
        End If

    End Sub
    ''' <summary>
    ''' Adds one row per ADJUSTMENTRecord, either replacing the grid contents (clearGrid True) or
    ''' appending after the existing rows. After the load it selects row 0, allows column resizing,
    ''' collapses an expanded panel so the summary shows, and brings the control to the front.
    ''' Entries that are not adjustments are skipped without taking a row.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase, ByVal clearGrid As Boolean)
        With MyClass.grdSearchResults
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            Dim rowInOpn As Integer = 0
            If clearGrid Then
                .ClearGrid()
            Else
                ' When appending, writing starts at the current row count, so existing rows are
                ' kept. AddRecordToGrid relies on this.
                rowInOpn = .RowCount
            End If
            ' Captures this load's generation. If a clear or another load runs during DoEvents,
            ' the counter moves past gen and this load stops.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration
            If searchResults IsNot Nothing Then
                For Each mfrb As MasterfileRecordBase In searchResults
                    Dim ar As MasterfileBroker.ADJUSTMENTRecord = TryCast(mfrb, MasterfileBroker.ADJUSTMENTRecord)
                    If ar Is Nothing Then Continue For
                    ' The status count uses the full array length, and Application.DoEvents keeps
                    ' the screen responsive during long loads, which is why the check below is
                    ' needed.
                    DisplayStatusInMainForm("Displaying " & (rowInOpn + 1).ToString() & " of " & searchResults.Length & " record(s)")
                    Application.DoEvents()
                    Dim adj As ADJUSTMENT = ar.Value
                    Dim wh As String = GetFormattedNumericValue(adj.WhNo, 0, 2, False)
                    Dim fy As String = GetFormattedNumericValue(adj.YrNo, 0, 2, False)
                    Dim sk As String = GetFormattedNumericValue(adj.SkNo, 0, 6, False)
                    Dim sD As String = Trim(ar.StockDescription)

                    ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                    If gen <> _loadGeneration OrElse .RowCount <> rowInOpn Then Exit Sub
                    .AddRow()
                    ' Column layout: 0 FY, 1 source code, 2 stock no, 3 stock description, 4
                    ' quantity, 5 date stamp, 6 warehouse, 7 offset warehouse, 8 value, 9
                    ' description, 10 operator, 11 date added, 12 time.
                    .SetCellValue(0, rowInOpn, GetFormattedNumericValue(adj.YrNo, 0, 2, False))
                    .SetCellValue(6, rowInOpn, GetFormattedNumericValue(adj.WhNo, 0, 2, False))
                    .SetCellValue(2, rowInOpn, GetFormattedNumericValue(sk, 0, 6, False))
                    .SetCellValue(3, rowInOpn, sD)
                    If Not isZeroDate(adj.DateStamp) Then
                        .SetCellValue(5, rowInOpn, GetDateInStandardTELTANORFomat(adj.DateStamp))
                    End If
                    .SetCellValue(4, rowInOpn, adj.AdjQty.ToString)
                    .SetCellValue(8, rowInOpn, FormatNumericString(adj.AdjValue, "#,##0.00"))

                    'Like the manual, cram all the possible 3 separate lines for a description into one cell
                    Dim raw_desc As String = Nothing
                    ' Joins up to three description lines with CRLF and skips blank ones. For
                    ' example, "A", "" and "C" give "A", CRLF, "C". If all three lines are blank,
                    ' the cell gets Nothing.
                    For i As Integer = 0 To 2
                        If Not String.IsNullOrEmpty(Trim(adj.AdjDescription(i))) Then
                            raw_desc += Trim(adj.AdjDescription(i))
                            If i < 2 Then
                                raw_desc += vbCrLf
                            End If
                        End If
                    Next i
                    .SetCellValue(9, rowInOpn, raw_desc)

                    'Retrieve the originating WH
                    Dim transferWh As String = adj.OffsetWh
                    ' Only a non-AD source, such as a transfer, shows the padded offset warehouse.
                    ' Plain adjustments show "--".
                    If (adj.Source <> "AD") Then
                        .SetCellValue(7, rowInOpn, GetFormattedNumericValue(transferWh, 0, 2, False))
                    Else
                        .SetCellValue(7, rowInOpn, "--")
                    End If

                    ' raw_desc is reused here for the source code. A transfer with TfrToNew "Y"
                    ' becomes "TF*", the marker that the mouse-enter and tooltip handlers look
                    ' for.
                    raw_desc = adj.Source
                    If raw_desc = "TF" AndAlso adj.TfrToNew = "Y" Then
                        raw_desc = raw_desc & "*"
                    End If

                    .SetCellValue(1, rowInOpn, raw_desc)

                    .SetCellValue(10, rowInOpn, adj.OprIdAdd)
                    If Not isZeroDate(adj.DateAdded) Then
                        .SetCellValue(11, rowInOpn, GetDateInStandardTELTANORFomat(adj.DateAdded))
                    End If
                    .SetCellValue(12, rowInOpn, MakeTime(adj.TimeStamp))
                    ' The record is kept on the row, so the context menu actions,
                    ' RemoveRecordFromGrid and CellFormatting can get back to it.
                    .Rows(rowInOpn).Tag = ar
                    rowInOpn += 1
                Next
                If .Rows.Count >= 1 Then
                    .GoToRow(0)
                End If
                .AllowUserToResizeColumns = True
                'If the search panel is expanded, collapse it so that the search summary is shown
                If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
                    Me.ExpandCollapseSearchPanel()
                End If
                Try
                    Me.BringToFront()
                Catch ex As Exception

                End Try

            End If
        End With

    End Sub
    ''' <summary>
    ''' May return Nothing or an empty array. PerformSearch treats both as no records found.
    ''' </summary>
    Friend Function GetAdjustments(ByVal parms As MasterfileBroker.AdjustmentSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchADJUSTMENTRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.ADJUSTMENTRecord)
    End Function
    ''' <summary>
    ''' Clears every text box of the exact custom text box type on the host form, resets both
    ''' combos, and optionally re-expands a collapsed panel (when the down image is showing). It
    ''' then restores the warehouse and FY defaults, clears every date on the form and focuses the
    ''' first editable criterion.
    ''' </summary>
    Public Sub ClearSearchPanel(ByVal resetCollapsedSearchArea As Boolean)
        Dim frm As Form = Me.FindForm

        If frm IsNot Nothing Then
            Dim ctrls As ArrayList = getAllControlsOnForm(frm)
            If ctrls IsNot Nothing Then
                For Each ctrl As Object In ctrls
                    If ctrl.GetType Is GetType(TELTANORTextBox) Then
                        Dim q As TELTANORTextBox = CType(ctrl, TELTANORTextBox)
                        q.Clear()
                    Else
                        Dim tp As Type = ctrl.GetType
                        If tp Is GetType(TELTANORComboBox) Then
                        End If
                    End If
                Next
                ' Selecting index 1 (AD) raises SelectedIndexChanged, which disables and clears
                ' the transfer section again.
                Me.cmbAdjustmentType.SelectedIndex = 1
                Me.cmbWHTransferFlag.SelectedIndex = -1
                If resetCollapsedSearchArea Then
                    If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._downImage Then
                        Me.ExpandCollapseSearchPanel()
                    End If
                End If
                ' Setting the text raises txtWarehouse_TextChanged, which refreshes the transfer
                ' group caption.
                MyClass.txtWarehouse.Text = CType(__GlobalWarehouse.Value, WAREHOUSE).No
                MyClass.txtFY.Text = TELTANORClass.UserYear
                ClearDatesOnForm(frm)
                'Set the focus to the first editable search parm field. 
                If MyClass.txtWarehouse.Editable Then
                    MyClass.txtWarehouse.Focus()
                Else
                    If MyClass.txtFY.Editable Then
                        MyClass.txtFY.Focus()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Follows the same choice as the focus logic in ClearSearchPanel, but falls back to the FY box
    ''' even when it is not editable.
    ''' </summary>
    Public ReadOnly Property StartUpControl As Control
        Get
            If MyClass.txtWarehouse.Editable Then
                Return MyClass.txtWarehouse
            Else
                Return MyClass.txtFY
            End If
        End Get
    End Property

    Friend Sub ClearResultsGrid()
        ' The generation is incremented before clearing, so any load still in progress stops at
        ' its next check instead of writing into the emptied grid.
        _loadGeneration += 1
        MyClass.grdSearchResults.ClearGrid()
    End Sub
    Public Sub ClearAll()
        Me.ClearSearchPanel(True)
        Me.ClearResultsGrid()
    End Sub

    Public Sub AddRecordToGrid(ByVal mfrb As MasterfileRecordBase)
        If mfrb IsNot Nothing Then
            ' Wraps the single record in a one-element array and appends it after the existing
            ' rows.
            Dim arr(0) As MasterfileRecordBase
            arr(0) = mfrb
            Me.DisplaySearchResults(arr, False)
        End If
    End Sub

    Public Sub AddRecordToGrid(ByVal mfrb() As MasterfileRecordBase)
        If mfrb IsNot Nothing Then
            Me.DisplaySearchResults(mfrb, False)
        End If
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        'Disregard if a column header is double clicked
        If e.RowIndex = -1 Then Exit Sub
        ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE._Primary)
    End Sub

    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
        ' Runs only for column 0 and only while a fallback image array exists. A record's own
        ' CellImage takes priority, and otherwise the array entry for the row is used. An index
        ' outside the array is swallowed and the cell value is left as it was.
        If _ImageToBeLoaded IsNot Nothing AndAlso e.ColumnIndex = 0 Then
            Try
                Dim r As DataGridViewRow = Nothing
                Try
                    r = Me.grdSearchResults.Rows(e.RowIndex)
                Catch ex As Exception

                End Try
                If (r IsNot Nothing) AndAlso (r.Tag IsNot Nothing) Then
                    Dim mfrb As MasterfileRecordBase = TryCast(r.Tag, MasterfileRecordBase)
                    If (mfrb IsNot Nothing) AndAlso (mfrb.CellImage IsNot Nothing) Then
                        e.Value = mfrb.CellImage
                        Exit Sub
                    End If
                End If
                e.Value = _ImageToBeLoaded(e.RowIndex)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row. Any error goes to the main form's status bar
            ' instead of propagating.
            If e.Control = True And e.KeyCode = Keys.Enter Then
                If Me.grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    Me.ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE._Primary)
                End If
            End If
        Catch ex As Exception
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blank text is cleared. Otherwise the value is padded to the box's MaxLength with no
    ''' decimals, or with 4 decimals when the name contains AUP or CUP. FormatNumericFields also
    ''' calls this directly, outside of focus changes.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWarehouse.Validating, txtFY.Validating, _
    txtStockNo_8.Validating, txtStockNo_7.Validating, txtStockNo_6.Validating, txtStockNo_5.Validating, txtStockNo_4.Validating, txtStockNo_3.Validating, txtStockNo_2.Validating, txtStockNo_10.Validating, _
    txtStockNo_1.Validating, txtStockNo_9.Validating
        If sender IsNot Nothing Then
            Dim q As TELTANORTextBox = CType(sender, TELTANORTextBox)
            If String.IsNullOrEmpty(Trim(q.Text)) Then
                q.Clear()
            Else
                If q.Name.Contains("AUP") OrElse q.Name.Contains("CUP") Then
                    q.Text = GetFormattedNumericValue(q.Text, 4, q.MaxLength, False)
                Else
                    q.Text = GetFormattedNumericValue(q.Text, 0, q.MaxLength, False)
                End If
            End If
        End If

    End Sub

    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot Nothing Then

            Dim ctrlName As String = CType(sender, TELTANORComboBox).Name

            If ctrlName.Contains("FY") Then
            Else
            End If

        End If

    End Sub

    Private Sub cmbAdjustmentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAdjustmentType.SelectedIndexChanged
        With MyClass.cmbAdjustmentType
            ' Index 1 (AD) disables the transfer section and index 2 (TF) disables the description
            ' section. Index 0, all types, enables both sections.
            MyClass.EnableDisableTransferWarehousesSection(.SelectedIndex <> 1)
            MyClass.EnableDisableAdjustmentDescSection(.SelectedIndex <> 2)
        End With
    End Sub
    Private Sub chkNoDesc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoDesc.CheckedChanged
        ' For transfers the description section is already locked, so the checkbox is ignored.
        ' Otherwise a checked box locks and clears the description, and an unchecked box reopens
        ' it.
        If MyClass.cmbAdjustmentType.SelectedIndex <> 2 Then
            With MyClass.chkNoDesc
                MyClass.EnableDisableAdjDescription(Not .Checked)
            End With
        End If
    End Sub
    Private Sub txtWarehouse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.TextChanged
        Try
            ' The caption is the group's Tag text followed by the warehouse number forced to 2
            ' characters, padded with '_'. Formatting errors are ignored.
            Dim str As String = CoreRoutines.GetFixedLengthString(Me.txtWarehouse.Text, 2, "_"c, False)
            Me.grpXferDirection.Text = CStr(Me.grpXferDirection.Tag) & str
        Catch ex As Exception

        End Try

    End Sub

    Private Sub grdSearchResults_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellClick

    End Sub

    Public Property LastExpandCollapseImage() As Bitmap
        Get
            Return _lastExpandCollapseImage
        End Get
        Set(ByVal Value As Bitmap)
            _lastExpandCollapseImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes the adjustment record from the current row's Tag and fetches its stock record from the
    ''' server using the global district and the record's warehouse, year and stock number. It
    ''' stores the result on the record, then shows it in an already loaded maintenance screen in
    ''' look-up-only mode or in a new frmStockItemInfo. If no stock record comes back, an error box
    ''' is shown instead.
    ''' </summary>
    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInspect.Click
        'See if we have a valid row in the search grid that's been selected
        Dim dgvr As DataGridViewRow = Nothing
        Try
            dgvr = MyClass.grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try

        If dgvr IsNot Nothing Then

            Dim ar As MasterfileBroker.ADJUSTMENTRecord = Nothing
            Try
                ' A Tag that is not an ADJUSTMENTRecord makes CType throw. The exception is
                ' swallowed and ar stays Nothing, so the click does nothing.
                ar = CType(dgvr.Tag, MasterfileBroker.ADJUSTMENTRecord)
            Catch ex As Exception

            End Try
            If ar IsNot Nothing Then
                ar.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, _
                                                                          ar.WhNo, ar.YrNo, ar.SkNo))
                Dim stockRec As MasterfileBroker.STOCKRecord = ar.TheStockRecord
                If stockRec IsNot Nothing Then
                    Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(stockRec, TELTANOREnumerations.DATA_FORM_MODE._Primary)
                    If frm IsNot Nothing Then
                        If frm.WindowState = FormWindowState.Minimized Then
                            frm.WindowState = FormWindowState.Normal
                        End If
                        frm.LookUpOnly = True
                        frm.CurrMasterfileRecord = stockRec
                        frm.DisplayData()
                        frm.Focus()
                    Else
                        Dim sii As New frmStockItemInfo(Me.FindForm, stockRec, TELTANOREnumerations.DATA_FORM_MODE._Primary, True)
                        sii.ShowForm(Me.FindForm)
                    End If
                Else
                    MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Makes the same stock fetch as the inspect action and passes whatever comes back to stock
    ''' tracking.
    ''' </summary>
    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTrack.Click
        'See if we have a valid row in the search grid that's been selected
        Dim dgvr As DataGridViewRow = Nothing
        Try
            dgvr = MyClass.grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try

        If dgvr IsNot Nothing Then

            Dim ar As MasterfileBroker.ADJUSTMENTRecord = Nothing
            Try
                ar = CType(dgvr.Tag, MasterfileBroker.ADJUSTMENTRecord)
            Catch ex As Exception

            End Try
            If ar IsNot Nothing Then
                ar.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, _
                                                                          ar.WhNo, ar.YrNo, ar.SkNo))
                GlobalServerCalls.LaunchStockTracking(ar.TheStockRecord)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the change-description dialog for the current row's record. On OK with a new
    ''' description, the dialog's result is stored on the record and column 9 is rebuilt with the
    ''' same blank-skipping CRLF join used by DisplaySearchResults.
    ''' </summary>
    Private Sub tsmChangeDescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmChangeDescription.Click
        'See if we have a valid row in the search grid that's been selected
        Dim dgvr As DataGridViewRow = Nothing
        Try
            dgvr = MyClass.grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try

        If dgvr IsNot Nothing Then

            Dim ar As MasterfileBroker.ADJUSTMENTRecord = Nothing
            ar = TryCast(dgvr.Tag, MasterfileBroker.ADJUSTMENTRecord)
            If ar IsNot Nothing Then

                With dlgChangeAdjustmentDescription
                    .LaunchChangeAdjustmentDescriptionDialog(Me, e, ar)
                    If .DialogResult = DialogResult.OK Then
                        If .NewDescription IsNot Nothing Then
                            Dim str As String = Nothing
                            With ar
                                .Description = dlgChangeAdjustmentDescription.NewDescription
                                For idx As Integer = 0 To 2
                                    If Not String.IsNullOrEmpty(Trim(.Description(idx))) Then
                                        str += Trim(.Description(idx))
                                        If idx < 2 Then
                                            str += vbCrLf
                                        End If
                                    End If
                                Next
                            End With
                            MyClass.grdSearchResults.SetCellValue(9, dgvr.Index, str)
                        End If
                    End If
                End With
            End If
        End If
    End Sub

    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        ' The menu opens only over a data cell, never over headers or empty grid space.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = MyClass.grdSearchResults.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                If hti.RowIndex >= 0 Then
                    MyClass.cmsContext1.Show(MyClass.grdSearchResults, New Point(e.X, e.Y))
                End If
            End If
        End If
    End Sub
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        ' A right mouse-down first moves the current row to the clicked row, because the context
        ' menu actions read CurrentRow when they run.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = MyClass.grdSearchResults.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                If hti.RowIndex >= 0 Then
                    Try
                        MyClass.grdSearchResults.GoToRow(hti.RowIndex)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering over a "TF*" cell in the source column shows an explanation in the status bar.
    ''' CellMouseLeave clears it again.
    ''' </summary>
    Private Sub grdSearchResults_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseEnter
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        With MyClass.grdSearchResults
            If .RowCount < 1 Then Exit Sub
            If e.ColumnIndex <> colAdjSource.Index Then Exit Sub
            Dim str As String = CStr(.GetCellValue(e.ColumnIndex, e.RowIndex))
            If str = "TF*" Then
                Me.DisplayStatusInMainForm("Transferred as new stock item. No adjustment posted to 'to' WH.")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Converts a rectangle given relative to the control into screen coordinates, keeping its
    ''' size.
    ''' </summary>
    Private Function GetRectangleOnScreen(ByVal control As Control, ByVal rect As Rectangle) As Rectangle
        Dim point As Point = control.PointToScreen(rect.Location)
        Return New Rectangle(point, rect.Size)
    End Function
    ''' <summary>
    ''' Cells showing "TF*" get the transfer explanation as their tooltip, and other cells get none.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub grdSearchResults_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles grdSearchResults.CellToolTipTextNeeded
        Try
            If e.ColumnIndex <> colAdjSource.Index Then
                e.ToolTipText = Nothing
            End If
            Dim str As String = CStr(MyClass.grdSearchResults.GetCellValue(e.ColumnIndex, e.RowIndex))
            e.ToolTipText = CStr(IIf(str = "TF*", "Transferred as new stock item. NO adjustment posted to 'to' WH", Nothing))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grdSearchResults_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseLeave
        Try
            Me.DisplayStatusInMainForm(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdSearchResults_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdSearchResults.ColumnHeaderMouseClick
        Try
            If e.ColumnIndex = colAuditDate.Index Then
                ' A Static local keeps its value between clicks on this instance. It starts at
                ' "d", so the first click sorts ascending and each later click reverses the order.
                Static sortToggle As String = "d"
                Dim order As SortOrder
                If sortToggle = "a" Then
                    sortToggle = "d"
                Else
                    sortToggle = "a"
                End If
                order = SortOrder.Ascending
                If sortToggle = "a" Then
                    order = SortOrder.Ascending
                Else
                    order = SortOrder.Descending
                End If
                ' Only the audit date header triggers this custom sort. The other columns keep the
                ' grid's default header behaviour.
                MyClass.grdSearchResults.Sort(New RowComparer(order))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Orders grid rows by the colAuditDate cell read as a date, then breaks ties by comparing the
    ''' colAuditTime cell text as strings. The result is multiplied by the modifier, so Descending
    ''' simply flips the sign.
    ''' </summary>
    Private Class RowComparer : Implements System.Collections.IComparer
        Private sortOrderModifier As Integer = 1
        Public Sub New(ByVal direction As SortOrder)
            ' Any SortOrder other than Descending, including None, leaves the modifier at 1, which
            ' means ascending.
            If direction = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf direction = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
               Implements System.Collections.IComparer.Compare

            Dim rowX As System.Windows.Forms.DataGridViewRow = _
            CType(x, System.Windows.Forms.DataGridViewRow)
            Dim rowY As System.Windows.Forms.DataGridViewRow = _
            CType(y, System.Windows.Forms.DataGridViewRow)
            Dim result As Int32 = 0

            Dim firstDate As Date = TELTANORDateTimePicker.ZERO_DATE
            Dim secondDate As Date = TELTANORDateTimePicker.ZERO_DATE

            firstDate = CDate(rowX.Cells("colAuditDate").Value)
            secondDate = CDate(rowY.Cells("colAuditDate").Value)
            result = Date.Compare(firstDate, secondDate)
            If result = 0 Then
                result = String.Compare(rowX.Cells("colAuditTime").Value.ToString, rowY.Cells("colAuditTime").Value.ToString)
            End If
            Return result * sortOrderModifier
        End Function
    End Class

End Class
