' Provides a user control for searching stock adjustment and transfer records, with a criteria
' panel above a results grid. PerformSearch reads the criteria into an AdjustmentSearchParms,
' sends it to the broker over EntryPoint._MySocketProxy, sorts the returned records and hands them
' to DisplaySearchResults. DisplaySearchResults fills the grid one row at a time and tags each row
' with its ADJUSTMENTRecord, which the navigation, removal and context-menu code read back.
' Whether the criteria panel is open is never stored here: it is read from which image object the
' main form's expand/collapse button holds. _loadGeneration is shared by DisplaySearchResults and
' ClearResultsGrid so that a row load in progress stops once the grid is cleared or reloaded.
Imports System.Windows.Forms

Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Messages
Imports TELTANORSystem.TELTANORNetBase

Imports MasterfileBroker.MasterfileGetParms

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORIcons
Imports TELTANORSystem.GUI.Controls


Public Class ucTransfersSearch

#Region "Private variables"
    Private Const BAD_PRIORFY_VALUE As Int32 = 538976288

    ''' <summary>
    ''' Both defaults are read from TELTANORClass when the instance is created; PerformStartupChores
    ''' reads UserDiNo again.
    ''' </summary>
    Private _currDist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear

    ''' <summary>
    ''' Replaced by a new empty record in LaunchAddScreen and handed to the maintenance form it
    ''' opens.
    ''' </summary>
    Private _currRecord As MasterfileBroker.ADJUSTMENTRecord

    ''' <summary>
    ''' Kept in step with the main form's expand/collapse button image each time that image is set
    ''' here.
    ''' </summary>
    Private _lastExpandCollapseImage As Bitmap = Nothing

    ''' <summary>
    ''' Only the heights of these two sizes and the two locations below are used, by
    ''' ExpandCollapseSearchPanel, to switch between the open layout (criteria 220 high, results at
    ''' y=251) and the collapsed one (criteria 0 high, results at y=16).
    ''' </summary>
    Private _upperPanelNormalSize As Size = New Size(756, 220)
    Private _upperPanelCollapsedSize As Size = New Size(756, 0)
    Private _lowerPanelRegularLocation As Point = New Point(13, 251)
    Private _lowerPanelExpandedLocation As Point = New Point(13, 16)

    Private _callingNode As LinkNode


    Private _ImageAccess As System.Drawing.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private _ImageNoAccess As System.Drawing.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap

    ''' <summary>
    ''' Shared fields are initialised once for the class, so every instance shares the same
    ''' context-menu bitmaps.
    ''' </summary>
    Private Shared _imageStockItem As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISAPPEAR24").ToBitmap
    Private Shared _imageInspectStock As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap

    ''' <summary>
    ''' Per-row images for grid column 0; while this is Nothing, grdSearchResults_CellFormatting
    ''' leaves that column alone.
    ''' </summary>
    Private _ImageToBeLoaded As Image() = Nothing
    ''' <summary>
    ''' Incremented by every DisplaySearchResults call and by ClearResultsGrid; a running load
    ''' compares the value it captured with this one to detect that a newer load or clear has
    ''' started.
    ''' </summary>
    Private _loadGeneration As Integer
#End Region

#Region "Public 'interface'"

#Region "Constructor(s)"
    ''' <summary>
    ''' InitializeComponent must run before the rest because the later steps use the designer
    ''' controls, and PerformStartupChores also needs EntryPoint._mainForm to exist.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Dock = DockStyle.Fill

        Me.tsmInspect.Image = _imageInspectStock
        Me.tsmTrack.Image = _imageTrackStock

        PerformStartupChores()

    End Sub

#End Region

#Region "Public 'properties'"
    ''' <summary>
    ''' Picks the control that should get focus first: the warehouse box when it is editable,
    ''' otherwise the FY box, whether or not the FY box is editable.
    ''' </summary>
    ReadOnly Property StartUpControl() As Control
        Get
            Dim startCntrl As Control
            If (txtWarehouse.Editable) Then
                startCntrl = Me.txtWarehouse
            Else
                startCntrl = Me.txtFY
            End If
            Return startCntrl
        End Get
    End Property

    ''' <summary>
    ''' Setting the node also copies its trimmed text into the caption; a Nothing node leaves the
    ''' caption unchanged, and any error while reading the text is swallowed after the field is
    ''' already stored.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            Try
                If value IsNot Nothing Then Me.lblCaption.Text = Trim$(value.Text)
            Catch ex As Exception
                'eat this exception for now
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

    Public Property CurrRecord() As MasterfileBroker.ADJUSTMENTRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.ADJUSTMENTRecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' The branch is chosen by reference identity: if the main form button holds frmMain._upImage
    ''' the criteria panel is open, so the first branch hides it (height 0), moves the results to
    ''' y=16, hides the stock-number group and caption, and shows the one-line criteria summary. The
    ''' second branch reverses each step, so calls alternate cleanly only while nothing else swaps
    ''' the button image.
    ''' </summary>
    Public Sub ExpandCollapseSearchPanel()
        'this method takes care of display upper search panel and collapse result grid to the bottom of the screeen
        If (EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage) Then
            'we need to expand search panel shown in the top half of the screen

            EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._downImage : EntryPoint._mainForm.tsmExpandCollapse.Image = frmMain._downImage
            Me.LastExpandCollapseImage = frmMain._downImage

            EntryPoint._mainForm.tsmExpandCollapse.Text = "Expand search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"

            Me.pnlSearchParms.Height = _upperPanelCollapsedSize.Height
            Me.pnlSearchResults.Location = _lowerPanelExpandedLocation
            ' The 226-pixel growth here is subtracted again in the other branch, so repeated
            ' toggles return the results panel to its original height.
            Me.pnlSearchResults.Height += 220 + 6
            Me.grpStockNo.Visible = False

            Me.lblCaption.Visible = False
            ShowSearchSummaryLabel(True)

        Else
            'user is asking to collapse search panel and leave only search results grid

            EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage : EntryPoint._mainForm.tsmExpandCollapse.Image = frmMain._upImage
            Me.LastExpandCollapseImage = frmMain._upImage

            EntryPoint._mainForm.tsmExpandCollapse.Text = "Collapse search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"

            Me.pnlSearchParms.Height = _upperPanelNormalSize.Height
            Me.pnlSearchResults.Height -= 220 + 6
            Me.pnlSearchResults.Location = _lowerPanelRegularLocation
            Me.grpStockNo.Visible = True

            Me.lblCaption.Visible = True
            ShowSearchSummaryLabel(False)
        End If
        Try
            ' Keeps the results panel drawn over the criteria panel where the two overlap; any
            ' failure is ignored.
            Me.pnlSearchResults.BringToFront()
        Catch ex As System.Exception
            'do nothing with this exception
        End Try
    End Sub

    ''' <summary>
    ''' Each criterion starts as "all" and is replaced only when its field has a value. For example,
    ''' warehouse "05", blank FY, no dates and type AD give "WH:05 FY:all Adj Date:all-all Adj
    ''' type:AD". Any exception leaves the label as it was.
    ''' </summary>
    Private Sub ShowSearchSummaryLabel(ByVal show As Boolean)
        Try
            If (Not show) Then
                Me.lblSearchParms.Visible = False
            Else
                'need to show label that gives information about search parameters
                Dim allOption As String, wh As String, fy As String, adjDtFrom As String, adjDtTo As String
                Dim adjType As String, xferFlag As String, xferWH As String

                allOption = "all" : wh = allOption : fy = allOption : adjDtFrom = allOption : adjDtTo = allOption
                adjType = allOption : xferFlag = allOption : xferWH = allOption


                If (Not String.IsNullOrEmpty(Trim$(txtWarehouse.Text))) Then wh = txtWarehouse.Text
                If (Not String.IsNullOrEmpty(Trim$(txtFY.Text))) Then fy = txtFY.Text

                ' A zero date counts as no limit; any other date is shown as MM/dd/yy.
                If (Not isZeroDate(dtpAdjDateFrom.DateOnScreen)) Then adjDtFrom = Format(dtpAdjDateFrom.DateOnScreen, "MM/dd/yy")
                If (Not isZeroDate(dtpAdjDateTo.DateOnScreen)) Then adjDtTo = Format(dtpAdjDateTo.DateOnScreen, "MM/dd/yy")

                ' The "All types" item has a two-space tag, which trims to empty and so shows as
                ' "all".
                If (Not String.IsNullOrEmpty(Trim$(CStr(GetSelectedListItemTag(cmbAdjustmentType))))) Then adjType = CStr(GetSelectedListItemTag(cmbAdjustmentType))

                ' Unlike the adjustment type, which shows its tag code, the direction shows the
                ' item's display text, for example "From".
                If (Not String.IsNullOrEmpty(Trim$(CStr(GetSelectedListItemTag(cmbWHTransferFlag))))) Then xferFlag = cmbWHTransferFlag.Text

                If (Not String.IsNullOrEmpty(Trim$(txtXFerWH.Text))) Then xferWH = txtXFerWH.Text

                Dim s As String = String.Empty
                ' Adjustment-only searches omit the transfer direction and transfer warehouse from
                ' the summary.
                If (adjType = "AD") Then
                    s = "WH:" & wh & " FY:" & fy & " Adj Date:" & adjDtFrom & "-" & adjDtTo & " Adj type:" & adjType
                Else
                    s = "WH:" & wh & " FY:" & fy & " Adj Date:" & adjDtFrom & "-" & adjDtTo & " Adj type:" & adjType & " Xfer direction:" & xferFlag & " Xfer WH:" & xferWH
                End If

                Me.lblSearchParms.Text = s
                Me.lblSearchParms.Visible = True
            End If
        Catch ex As System.Exception
            'eat this exception
        End Try
    End Sub

    ''' <summary>
    ''' Numeric fields are formatted first, then a blank warehouse takes the global warehouse number
    ''' and a blank FY takes the user year. Every path returns True, so PerformSearch always goes on
    ''' to search.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        FormatNumericFields()

        If (String.IsNullOrEmpty(Trim$(txtWarehouse.Text))) Then txtWarehouse.Text = CType(__GlobalWarehouse.Value, WAREHOUSE).No
        If (String.IsNullOrEmpty(Trim$(txtFY.Text))) Then txtFY.Text = TELTANORClass.UserYear

        Return True
    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' This walks every control on the parent form, not only this control. The exact-type test
    ''' skips subclasses of TELTANORTextBox. It also formats txtXFerWH, which has no Validating
    ''' handler of its own.
    ''' </summary>
    Private Sub FormatNumericFields()
        ' A control not yet placed on a form has no form, and nothing is formatted.
        Dim theForm As Form = Me.FindForm
        If (theForm IsNot Nothing) Then
            Dim allcontrols As System.Collections.ArrayList = getAllControlsOnForm(theForm)
            If (allcontrols) IsNot Nothing Then
                For Each obj As Object In allcontrols
                    Dim objType As Type = obj.GetType
                    If objType Is GetType(TELTANORTextBox) Then
                        Dim _temp As TELTANORTextBox = (CType(obj, TELTANORTextBox))
                        If (_temp.Editable) Then
                            If (_temp.ContentSpec = ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric) OrElse (_temp.ContentSpec = ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.SignedNumeric) Then
                                ' The handler is called directly with a fresh CancelEventArgs, and
                                ' its Cancel value is never read back.
                                HandleNumericFieldsValidating(_temp, New System.ComponentModel.CancelEventArgs)
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters: the transfer-flag and adjustment-type lists are filled before ClearAll,
    ''' because ClearAll sets SelectedIndex on both combos and those indexes need items to exist.
    ''' </summary>
    Public Sub PerformStartupChores()
        ' Grid exports go to a temp subfolder of the user data path; the trailing backslash is
        ' part of the stored value.
        Me.grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        ' Style changes apply to every date picker under this control.
        Try
            ' Date pickers are switched from the designer's up-down style to a calendar. Any failure
            ' is ignored.
            ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Calendar)
        Catch ex As System.Exception
            'eat this exception
        End Try

        Me.CurrDist = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        EnableDisableDistFYChange()

        ' Setting the up image marks the criteria panel as open. Because of this, ClearAll(True)
        ' below does not toggle the layout, and the first ExpandCollapseSearchPanel call collapses
        ' it.
        EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
        LastExpandCollapseImage = frmMain._upImage

        ' Flags must be filled first: the adjustment-type change handler sets
        ' cmbWHTransferFlag.SelectedIndex, which needs the flag items to exist.
        Call PopulateTransferWHFlags()
        Call PopulateAdjustmentTypes()
        Call ClearAll()
    End Sub

    ''' <summary>
    ''' Items are indexed 0 = all (tag of two spaces), 1 = AD, 2 = TF. The change handler maps the
    ''' default index 2 to transfer fields enabled and description fields disabled.
    ''' </summary>
    Private Sub PopulateAdjustmentTypes()
        With Me.cmbAdjustmentType
            .Clear()
            .AddItem("All types", Space(2))
            .AddItem("Adjustments (AD)", "AD")
            .AddItem("Transfers (TF)", "TF")
            .SelectedIndex = 2
        End With
    End Sub

    ''' <summary>
    ''' Tags B, F and T are what PerformSearch sends as TransferWHFlag; index 1 ("From") is the
    ''' default.
    ''' </summary>
    Private Sub PopulateTransferWHFlags()
        With Me.cmbWHTransferFlag
            .Clear()
            .AddItem("Either direction", "B")
            .AddItem("From", "F")
            .AddItem("To", "T")
            .SelectedIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' Clears the dates on the whole hosting form; a control not yet placed on a form is left
    ''' untouched.
    ''' </summary>
    Private Sub ResetDates()
        Dim f As Form = Me.FindForm
        If Not f Is Nothing Then ClearDatesOnForm(f)
    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub

    ''' <summary>
    ''' Enabling resets the direction to index 0 ("Either direction"), ignoring any error if the
    ''' list is empty. Disabling clears the transfer warehouse and description and deselects the
    ''' direction (-1). Either way, editability and tab stops follow the state.
    ''' </summary>
    Private Sub EnableDisableTransferWarehousesSection(ByVal state As Boolean)
        If (state) Then
            Try
                Me.cmbWHTransferFlag.SelectedIndex = 0
            Catch ex As Exception

            End Try
        Else
            Me.txtXFerWH.Clear()
            Me.cmbWHTransferFlag.SelectedIndex = -1

            Me.txtDescription.Clear()
        End If
        Me.txtXFerWH.Editable = state : Me.txtXFerWH.TabStop = state
        Me.cmbWHTransferFlag.Editable = state
        Me.cmbWHTransferFlag.Enabled = state : Me.cmbWHTransferFlag.TabStop = state
    End Sub

    ''' <summary>
    ''' When disabling, chkNoDesc is unchecked first, so blankDescFlagSet is False and the
    ''' description is locked only by the state. When enabling, a checked blank-description flag
    ''' keeps the description read-only. Errors are swallowed.
    ''' </summary>
    Private Sub EnableDisableAdjustmentDescSection(ByVal state As Boolean)
        Try
            If state = False Then
                ' The CheckedChanged this may raise does nothing here, because this path runs with
                ' adjustment type index 2 and that handler skips index 2.
                Me.chkNoDesc.Checked = False
            End If

            Dim blankDescFlagSet As Boolean = Me.chkNoDesc.Checked

            Me.chkNoDesc.Editable = state : Me.chkNoDesc.TabStop = state

            Me.txtDescription.Editable = state AndAlso Not blankDescFlagSet : Me.txtDescription.TabStop = state AndAlso Not blankDescFlagSet

            If (Not state) Then Me.txtDescription.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Used by the blank-description checkbox: a checked box means "search blank descriptions", so
    ''' the text is cleared and locked.
    ''' </summary>
    Private Sub EnableDisableAdjDescription(ByVal state As Boolean)
        If (Not state) Then
            Me.txtDescription.Clear()
        End If
        Me.txtDescription.Editable = state
        Me.txtDescription.TabStop = state
    End Sub

    ''' <summary>
    ''' Column 0 is hidden in normal display and is made visible only for the grid's own OutputGrid
    ''' call.
    ''' </summary>
    Public Sub OutputGrid()
        Me.grdSearchResults.Columns(0).Visible = True
        Me.grdSearchResults.OutputGrid()
        Me.grdSearchResults.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Each navigation method does nothing on an empty grid and calls ShowSelectedRecord only after
    ''' moving to another row.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                .GoToRow(0) : ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowPrevious(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                Dim cRow As Int32 = .GetCurrentRow
                ' At row 0 there is no previous row; because the If is on one line, the ':' puts
                ' ShowSelectedRecord under the same condition.
                If cRow <> 0 Then .GoToRow(cRow - 1) : ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowNext(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                Dim cRow As Int32 = .GetCurrentRow, lastRowindx As Int32 = .RowCount - 1
                If cRow <> lastRowindx Then .GoToRow(cRow + 1) : ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub ShowLast(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        With Me.grdSearchResults
            If (.Rows IsNot Nothing) AndAlso (.RowCount > 0) Then
                .GoToRow(.RowCount - 1) : ShowSelectedRecord(mode)
            End If
        End With
    End Sub

    Public Sub LaunchAddScreen()
        ' With this setting on, an open criteria panel is collapsed first, then the fields are
        ' cleared without reopening it, and the grid is emptied before the add screen appears.
        If __SettingsClearSearchResultsWhenAddScreenIsLaunched Then
            If (EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage) Then ExpandCollapseSearchPanel()
            Me.ClearSearchPanel(False)
            Me.ClearResultsGrid()
        End If

        Me.CurrRecord = New MasterfileBroker.ADJUSTMENTRecord

        Dim msf As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(Me.CurrRecord, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.addState)

        ' An open maintenance form is reused only when its Name matches this control's Name; it is
        ' restored if minimised and loaded with the new empty record. Otherwise a new
        ' frmTransferInfo is opened in add mode, owned by the hosting form.
        If (msf IsNot Nothing) AndAlso (msf.Name = Me.Name) Then
            If msf.WindowState = FormWindowState.Minimized Then msf.WindowState = FormWindowState.Normal
            msf.CurrMasterfileRecord = Me.CurrRecord
            msf.DisplayData() : msf.Focus()
        Else
            Dim ndf As New frmTransferInfo(Me.FindForm, Me.CurrRecord)
            ndf.ShowForm(Me.FindForm, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.addState)
        End If
    End Sub

    Public Sub ShowSelectedRecord(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Clears the status, fills in defaults, copies every criterion into the broker parameters,
    ''' runs the server search between EnterSearchMode and ExitSearchMode, then shows the sorted
    ''' results or "No records found" for both a Nothing and an empty result.
    ''' </summary>
    Public Sub PerformSearch()
        DisplayStatusInMainForm(Nothing)

        If (ValidateSearchParms()) Then
            Dim adjParms As New MasterfileBroker.AdjustmentSearchParms

            'setting up search parms
            With adjParms
                .FY = getFullYear(txtFY.Text)
                .WarehouseNo = txtWarehouse.Text
                .AdjustmentDateStart = dtpAdjDateFrom.DateOnScreen : .AdjustmentDateEnd = dtpAdjDateTo.DateOnScreen
                .TransferWH = txtXFerWH.Text

                ' With "All types" selected, the two-space tag is sent unchanged.
                .AdjustmentType = CStr(GetSelectedListItemTag(cmbAdjustmentType))
                .TransferWHFlag = CStr(GetSelectedListItemTag(cmbWHTransferFlag))


                Dim StrNoControl As String = Nothing, stockNoPart As TELTANORSystem.GUI.Controls.TELTANORTextBox = Nothing
                'first treat stoc numbers
                For q As Int32 = 0 To 9
                    StrNoControl = "txtStockNo_" & (q + 1).ToString
                    stockNoPart = CType(Me.grpStockNo.Controls(StrNoControl), TELTANORTextBox)
                    .StockNumbers(q) = stockNoPart.Text
                Next

                .BlankDescriptionFlag = Me.chkNoDesc.Checked

                .Description = Me.txtDescription.Text

                .AuditID = Me.txtAuditID.Text
                .AuditStartDate = Me.dtpAuditDtFrom.DateOnScreen : .AuditEndDate = Me.dtpAuditDtTo.DateOnScreen
            End With

            EntryPoint._mainForm.EnterSearchMode()
            Dim searchResults As MasterfileRecordBase() = GetAdjustments(adjParms)
            EntryPoint._mainForm.ExitSearchMode()

            ' The grid is emptied here, so DisplaySearchResults is called with clearGrid False and
            ' appends from row 0.
            Me.grdSearchResults.ClearGrid()

            If (searchResults IsNot Nothing) Then
                If (searchResults.Length > 0) Then
                    ' The first record acts as the comparer, so the order is whatever the record
                    ' type's Compare defines.
                    Array.Sort(searchResults, searchResults(0))

                    DisplayStatusInMainForm("Displaying search results...")
                    DisplaySearchResults(searchResults, False)
                    DisplayStatusInMainForm(searchResults.Length.ToString & " record(s) found")
                Else
                    DisplayStatusInMainForm("No records found")
                End If
            Else
                DisplayStatusInMainForm("No records found")
            End If
        End If
    End Sub

    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
    End Sub

    ''' <summary>
    ''' Scans rows in order and removes only the first row whose tagged record is not unequal to rec
    ''' under the type's &lt;&gt; operator. The first row without a record tag ends the scan.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        If (rec IsNot Nothing) Then
            If (Me.grdSearchResults.Rows IsNot Nothing) AndAlso (Me.grdSearchResults.RowCount > 0) Then
                For k As Int32 = 0 To Me.grdSearchResults.RowCount - 1
                    Dim temp As MasterfileRecordBase = TryCast(Me.grdSearchResults.Rows(k).Tag, MasterfileRecordBase)
                    If (temp IsNot Nothing) Then
                        If Not (rec <> temp) Then
                            Me.grdSearchResults.RemoveRow(k)
                            Exit Sub
                        End If
                        Continue For
                    Else
                        'there are no more records
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends rows after any existing ones unless clearGrid is True; AddRecordToGrid relies on
    ''' this. Records that are not ADJUSTMENTRecord are skipped without taking a row. Columns: 0
    ''' year, 1 source, 2 stock no, 3 stock description, 4 qty, 5 date stamp, 6 warehouse, 7
    ''' transfer warehouse, 8 value, 9 adjustment description, 10 operator, 11 date added, 12 time.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults As MasterfileRecordBase(), ByVal clearGrid As Boolean)
        With Me.grdSearchResults
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            Dim cRow As Int32 = 0

            'Clear grid
            If (clearGrid) Then .ClearGrid() Else cRow = .RowCount
            ' This load's generation is captured here; ClearResultsGrid or a later call raises the
            ' counter and so makes this load stop.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration


            If (searchResults IsNot Nothing) Then
                Dim stockDesc As String = Nothing
                For Each resultRec As MasterfileRecordBase In searchResults
                    Dim adjRec As MasterfileBroker.ADJUSTMENTRecord = TryCast(resultRec, MasterfileBroker.ADJUSTMENTRecord)
                    If (adjRec IsNot Nothing) Then
                        ' DoEvents lets the UI handle input between rows, which may clear the grid
                        ' or start another search before the next row is added.
                        Me.DisplayStatusInMainForm("Displaying " & (cRow + 1).ToString & " of " & searchResults.Length & " record(s)") : System.Windows.Forms.Application.DoEvents()
                        Dim rec As STRSYS.ADJUSTMENT = CType(adjRec.Value, STRSYS.ADJUSTMENT)
                        GetFormattedNumericValue(rec.WhNo, 0, 2, False)
                        GetFormattedNumericValue(rec.YrNo, 0, 2, False)
                        Dim fullSkNo As String = GetFormattedNumericValue(rec.SkNo, 0, 6, False)
                        stockDesc = Trim$(adjRec.StockDescription)

                        ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                        If gen <> _loadGeneration OrElse .RowCount <> cRow Then Exit Sub

                        .AddRow()
                        Dim tempVal As String = Nothing

                        'load values on grid
                        .SetCellValue(0, cRow, GetFormattedNumericValue(rec.YrNo, 0, 2, False))
                        .SetCellValue(6, cRow, GetFormattedNumericValue(rec.WhNo, 0, 2, False))

                        .SetCellValue(2, cRow, GetFormattedNumericValue(fullSkNo, 0, 6, False))
                        .SetCellValue(3, cRow, stockDesc)
                        If (Not isZeroDate(rec.DateStamp)) Then .SetCellValue(5, cRow, GetDateInStandardTELTANORFomat(rec.DateStamp))
                        .SetCellValue(4, cRow, rec.AdjQty.ToString)
                        .SetCellValue(8, cRow, FormatNumericString(rec.AdjValue, "#,##0.00"))

                        tempVal = Nothing
                        ' Joins up to three description lines, skipping blank ones. Lines "A", "",
                        ' "C" give "A", newline, "C". If only the first two are filled, a trailing
                        ' newline is left after "B". If all are blank the cell is set to Nothing.
                        For q As Int32 = 0 To 2
                            If (Not String.IsNullOrEmpty(Trim$(rec.AdjDescription(q)))) Then
                                tempVal &= Trim$(rec.AdjDescription(q))
                                If (q < 2) Then tempVal &= vbNewLine
                            End If
                        Next
                        .SetCellValue(9, cRow, tempVal)
                        tempVal = rec.OffsetWh

                        ' Adjustment (AD) rows have no transfer warehouse and show "--".
                        If (rec.Source <> "AD") Then
                            .SetCellValue(7, cRow, GetFormattedNumericValue(tempVal, 0, 2, False))
                        Else
                            .SetCellValue(7, cRow, "--")
                        End If


                        tempVal = rec.Source
                        ' "TF*" marks a transfer to a new stock item; the mouse-enter and tooltip
                        ' handlers look for this exact text.
                        If (tempVal = "TF") Then
                            If (rec.TfrToNew = "Y") Then tempVal &= "*"
                        End If
                        .SetCellValue(1, cRow, tempVal)

                        .SetCellValue(10, cRow, rec.OprIdAdd)

                        If (Not isZeroDate(rec.DateAdded)) Then .SetCellValue(11, cRow, GetDateInStandardTELTANORFomat(rec.DateAdded))
                        .SetCellValue(12, cRow, MakeTime(rec.TimeStamp))

                        ' The tag is what the context menu, RemoveRecordFromGrid and
                        ' CellFormatting read back.
                        .Rows(cRow).Tag = adjRec
                        cRow += 1
                    End If
                Next


                ' The first row is selected even when rows were appended.
                If (.Rows.Count >= 1) Then .GoToRow(0)
                .AllowUserToResizeColumns = True

                ' Any non-Nothing result set, even an empty one, collapses an open criteria panel
                ' so the grid gets the full height.
                If (EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage) Then ExpandCollapseSearchPanel()
                Try
                    Me.BringToFront()
                Catch ex As Exception
                    'don't do anything with this exception
                End Try
            End If
        End With
    End Sub

    Friend Function GetAdjustments(ByVal parms As MasterfileBroker.AdjustmentSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchADJUSTMENTRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.ADJUSTMENTRecord)
    End Function

    ''' <summary>
    ''' Clears every TELTANORTextBox of exactly that type on the whole hosting form, then restores
    ''' the defaults: type TF, direction From, global warehouse, user year and cleared dates. Focus
    ''' then goes to the first editable box of warehouse and FY. Nothing happens if the control is
    ''' not yet on a form.
    ''' </summary>
    Public Sub ClearSearchPanel(ByVal resetCollapsedSearchArea As Boolean)
        Dim m As Form = Me.FindForm
        If (m IsNot Nothing) Then
            Dim allControls As ArrayList = getAllControlsOnForm(m)

            If (allControls) IsNot Nothing Then
                For Each obj As Object In allControls
                    Dim objType As Type = obj.GetType
                    ' This clears every TELTANORTextBox on the whole form. Combo boxes are skipped
                    ' here and their indexes are reset explicitly below.
                    If (objType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox)) Then
                        CType(obj, TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()
                        Continue For
                    ElseIf (objType Is GetType(TELTANORSystem.GUI.Controls.TELTANORComboBox)) Then
                        Continue For
                    End If
                Next

                ' Type is set before direction because the type change handler sets the direction
                ' to index 0; setting the direction afterwards leaves it at 1 ("From").
                Me.cmbAdjustmentType.SelectedIndex = 2
                Me.cmbWHTransferFlag.SelectedIndex = 1

                ' Reopens the criteria panel only when asked to and only if it is currently
                ' collapsed (down image).
                If resetCollapsedSearchArea AndAlso (EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._downImage) Then
                    ExpandCollapseSearchPanel()
                End If

                Me.txtWarehouse.Text = CType(__GlobalWarehouse.Value, WAREHOUSE).No : Me.txtFY.Text = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
                ClearDatesOnForm(m)

                If (txtWarehouse.Editable) Then
                    txtWarehouse.Focus()
                ElseIf (txtFY.Editable) Then
                    txtFY.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The counter is raised before clearing, so a running DisplaySearchResults loop stops at its
    ''' next check instead of adding rows to the emptied grid.
    ''' </summary>
    Friend Sub ClearResultsGrid()
        _loadGeneration += 1
        Me.grdSearchResults.ClearGrid()
    End Sub

    Public Sub ClearAll()
        ClearSearchPanel(True)
        ClearResultsGrid()
    End Sub

    Public Sub AddRecordToGrid(ByVal mfrb As MasterfileRecordBase)
        If (mfrb IsNot Nothing) Then
            ' A single record is wrapped in a one-element array and appended after the existing
            ' rows.
            Dim k(0) As MasterfileRecordBase : k(0) = mfrb
            DisplaySearchResults(k, False)
        End If
    End Sub

    Public Sub AddRecordToGrid(ByVal mfrb As MasterfileRecordBase())
        If (mfrb IsNot Nothing) Then
            DisplaySearchResults(mfrb, False)
        End If
    End Sub
#End Region
#End Region

#Region "Control events"
    'Results grid events
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row index -1 is the column header and is ignored.
        If e.RowIndex <> -1 Then ShowSelectedRecord(ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.displayState)
    End Sub

    ''' <summary>
    ''' Only column 0 is handled, and only when row images are loaded. A record's own CellImage
    ''' wins; otherwise the image at the row's index in _ImageToBeLoaded is used. An index outside
    ''' the array is swallowed, leaving the cell value as it was.
    ''' </summary>
    Private Sub grdSearchResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSearchResults.CellFormatting
        If (_ImageToBeLoaded Is Nothing) OrElse (e.ColumnIndex <> 0) Then Exit Sub

        Try
            Dim theRow As DataGridViewRow = Nothing
            Try
                theRow = Me.grdSearchResults.Rows(e.RowIndex)
            Catch ex As Exception
                'eat this exception
            End Try

            If (theRow IsNot Nothing) AndAlso (theRow.Tag IsNot Nothing) Then
                Dim mfrb As MasterfileRecordBase = TryCast(theRow.Tag, MasterfileRecordBase)
                If (mfrb IsNot Nothing) AndAlso (mfrb.CellImage IsNot Nothing) Then e.Value = mfrb.CellImage : Exit Sub
            End If

            e.Value = _ImageToBeLoaded(e.RowIndex)
        Catch ex As Exception
            'eat this exception
        End Try
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Comparison binds tighter than And, so this means Ctrl held and the key is Enter, on
            ' key release, with a current row.
            If (e.Control And e.KeyCode = Keys.Enter) AndAlso (Me.grdSearchResults.GetCurrentRow >= 0) Then
                e.Handled = True : ShowSelectedRecord(ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.displayState)
            End If
        Catch ex As Exception
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    Private Sub grdSearchResults_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellClick
    End Sub

    ''' <summary>
    ''' Pairs with MouseDown: the right-button press has already moved the current row, so the menu
    ''' shown on release acts on the clicked row. Clicks outside data cells show no menu.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = Me.grdSearchResults.HitTest(e.X, e.Y)
            If (ht.Type = DataGridViewHitTestType.Cell) AndAlso (ht.RowIndex >= 0) Then cmsContext1.Show(Me.grdSearchResults, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = Me.grdSearchResults.HitTest(e.X, e.Y)
            If (ht.Type = DataGridViewHitTestType.Cell) AndAlso (ht.RowIndex >= 0) Then
                Try
                    Me.grdSearchResults.GoToRow(ht.RowIndex)
                Catch ex As Exception
                    'do nothing
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 1 holds the source; "TF*" gets an explanatory status message, which CellMouseLeave
    ''' clears.
    ''' </summary>
    Private Sub grdSearchResults_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseEnter
        If (Me.grdSearchResults.RowCount > 0) AndAlso (e.ColumnIndex = 1) AndAlso (CStr(Me.grdSearchResults.GetCellValue(e.ColumnIndex, e.RowIndex)) = "TF*") Then
            DisplayStatusInMainForm("Transferred as new stock item. No adjustment posted to 'to' WH.")
        End If
    End Sub

    Private Sub grdSearchResults_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles grdSearchResults.CellToolTipTextNeeded
        Try
            If e.ColumnIndex <> 9 Then e.ToolTipText = Nothing
            Dim v As String = CStr(Me.grdSearchResults.GetCellValue(e.ColumnIndex, e.RowIndex))

            ' The tooltip is decided by the cell text alone: a cell reading exactly "TF*" gets the
            ' note and any other cell gets none.
            e.ToolTipText = IIf(v = "TF*", "Transferred as new stock item. NO adjustment posted to 'to' WH", Nothing)
        Catch ex As Exception
            'eat this exception
        End Try
    End Sub

    Private Sub grdSearchResults_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseLeave
        Try
            DisplayStatusInMainForm(Nothing)
        Catch ex As Exception
            'eat this exception
        End Try
    End Sub

    ''' <summary>
    ''' A blank box is cleared. Any other value is reformatted to the box's MaxLength, with 4
    ''' instead of 0 as the second argument for names containing AUP or CUP. sender must be a
    ''' TELTANORTextBox; FormatNumericFields also calls this directly.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFY.Validating, txtStockNo_1.Validating, txtStockNo_10.Validating, txtStockNo_2.Validating, txtStockNo_3.Validating, txtStockNo_4.Validating, txtStockNo_5.Validating, txtStockNo_6.Validating, txtStockNo_7.Validating, txtStockNo_8.Validating, txtStockNo_9.Validating, txtWarehouse.Validating
        If (sender IsNot Nothing) Then
            Dim temp As TELTANORTextBox = CType(sender, TELTANORTextBox)
            If (String.IsNullOrEmpty(Trim$(temp.Text))) Then
                temp.Clear()
            Else
                If (temp.Name.Contains("AUP")) OrElse (temp.Name.Contains("CUP")) Then
                    temp.Text = GetFormattedNumericValue(temp.Text, 4, temp.MaxLength, False)
                Else
                    temp.Text = GetFormattedNumericValue(temp.Text, 0, temp.MaxLength, False)
                End If
            End If
        End If
    End Sub

    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (sender IsNot Nothing) Then
            Dim tag As String = CType(sender, TELTANORComboBox).Name

            If tag.Contains("FY") Then

            End If
        End If
    End Sub

    ''' <summary>
    ''' Index mapping: 0 (all) enables both sections, 1 (AD) disables the transfer fields and
    ''' enables the description, and 2 (TF) enables the transfer fields and disables the
    ''' description.
    ''' </summary>
    Private Sub cmbAdjustmentType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAdjustmentType.SelectedIndexChanged
        With cmbAdjustmentType
            EnableDisableTransferWarehousesSection(.SelectedIndex <> 1)
            EnableDisableAdjustmentDescSection(.SelectedIndex <> 2)
        End With
    End Sub

    Private Sub chkNoDesc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoDesc.CheckedChanged
        ' Ignored for type index 2, where the whole description section is already disabled.
        If Me.cmbAdjustmentType.SelectedIndex <> 2 Then
            With chkNoDesc
                EnableDisableAdjDescription(Not .Checked)
            End With
        End If
    End Sub

    Private Sub txtWarehouse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.TextChanged
        Try
            ' The transfer-direction group caption is its Tag text followed by the warehouse fixed
            ' to two characters with '_' filling; CStr turns a Nothing Tag into an empty prefix.
            Dim XFerFrom As String = GetFixedLengthString(Me.txtWarehouse.Text, 2, "_"c, False)
            Me.grpXferDirection.Text = CStr(Me.grpXferDirection.Tag) & XFerFrom
        Catch ex As Exception
            'eat this exception
        End Try
    End Sub
#End Region

#Region "Context menu events"

    Public Property LastExpandCollapseImage() As Bitmap
        Get
            Return _lastExpandCollapseImage
        End Get
        Set(ByVal value As Bitmap)
            _lastExpandCollapseImage = value
        End Set
    End Property

    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInspect.Click
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = Me.grdSearchResults.CurrentRow
        Catch ex As Exception
            'eat this exception
        End Try

        If (currRow IsNot Nothing) Then
            Dim _curr As MasterfileBroker.ADJUSTMENTRecord = Nothing
            Try
                ' A row tag that is not an ADJUSTMENTRecord makes CType throw; the error is
                ' swallowed and _curr stays Nothing, so nothing happens.
                _curr = CType(currRow.Tag, MasterfileBroker.ADJUSTMENTRecord)
            Catch ex As Exception
                'eat this exception
            End Try

            ' The stock item is fetched again from the server for each click, using the global
            ' district and the adjustment's warehouse, year and stock number. An open maintenance
            ' form is reused in lookup-only mode; otherwise a new frmStockItemInfo is opened for
            ' display.
            If (_curr IsNot Nothing) Then
                'get the stock item for this adjustment
                _curr.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New STOCKGetParms(__GlobalDistrict.DistNo, _curr.WhNo, _curr.YrNo, _curr.SkNo))
                Dim _stock As MasterfileBroker.STOCKRecord = _curr.TheStockRecord
                If (_stock IsNot Nothing) Then
                    Dim msf As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(_stock, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.displayState)
                    If (msf IsNot Nothing) Then
                        If msf.WindowState = FormWindowState.Minimized Then msf.WindowState = FormWindowState.Normal
                        msf.LookUpOnly = True
                        msf.CurrMasterfileRecord = _stock
                        msf.DisplayData()
                        msf.Focus()
                    Else
                        Dim ndf As New frmStockItemInfo(Me.FindForm, _stock, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.displayState, True)
                        ndf.ShowForm(Me.FindForm)
                    End If
                Else
                    'we should not get here
                    MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
                End If
            End If
        End If
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTrack.Click
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = Me.grdSearchResults.CurrentRow
        Catch ex As Exception
            'eat this exception
        End Try

        If (currRow IsNot Nothing) Then
            Dim _curr As MasterfileBroker.ADJUSTMENTRecord = Nothing
            Try
                _curr = CType(currRow.Tag, MasterfileBroker.ADJUSTMENTRecord)
            Catch ex As Exception
                'eat this exception
            End Try

            If (_curr IsNot Nothing) Then
                ' As in the Inspect handler, the stock record is fetched afresh from the server
                ' and stored on the adjustment before being passed to stock tracking.
                _curr.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New STOCKGetParms(__GlobalDistrict.DistNo, _curr.WhNo, _curr.YrNo, _curr.SkNo))
                GlobalServerCalls.LaunchStockTracking(_curr.TheStockRecord)

            End If
        End If
    End Sub
#End Region

#Region "Private methods"
    ''' <summary>
    ''' Converts a rectangle from the control's client coordinates to screen coordinates, keeping
    ''' its size. If the control's client origin is at screen point (100,200), a rectangle at (10,5)
    ''' becomes (110,205).
    ''' </summary>
    Private Function GetRectangleOnScreen(ByVal Control As Control, ByVal rect As Rectangle) As Rectangle
        Dim p As Point = Control.PointToScreen(rect.Location)
        Return New Rectangle(p, rect.Size)
    End Function

#End Region
End Class
