Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases

Partial Public Class dlgStockLookup
  Inherits System.Windows.Forms.Form

  Public Property LastExpandCollapseImage As Bitmap
    Get
      Return _lastExpandCollapseImage
    End Get
    Set(ByVal value As Bitmap)
      _lastExpandCollapseImage = value
    End Set
  End Property

  Public Property SSManager As TELTANORStatusStripManager
    Get
      Return _SSManager
    End Get
    Set(ByVal value As TELTANORStatusStripManager)
      _SSManager = value
    End Set
  End Property

  Private Sub SetUpMenuIcons()
    Try
      tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
      tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
      tsbSearch.ToolTipText = "Search [F3]"
      tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
      tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
      tsbClose.ToolTipText = "Close [F12]"
      tsmClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
      tsbClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
      tsbClearScreen.ToolTipText = "Clear search results - [Ctrl+F1]"
      tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
      tsbSaveReportPreset.ToolTipText = "Save search parms preset [Ctrl+A]"
      tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
      tsbRetrieveReportPreset.ToolTipText = "Retrieve search parms preset [Ctrl+P]"
      tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
      tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
      tsbGridOutput.ToolTipText = "Grid Output - [Shift+F11]"
      tsmReturnSelected.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN24").ToBitmap
      tsbReturnSelected.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN24").ToBitmap
      tsbReturnSelected.ToolTipText = "Return Selected Stock Item - [Ctrl+R]"
      csmReturnSelected.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN24").ToBitmap
      tsbInspectStock.ToolTipText = "Inspect stock [Ctrl + K]"
      tsbInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
      tsbTrackStock.ToolTipText = "Track stock [Ctrl + T]"
      tsbTrackStock.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
      tsmInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
      tsmTrackStock.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
    Catch ex As Exception
      'don't want problems with the icons to interfere with the load of the form - just pass on icon assignment problems...      
    End Try
  End Sub

  Private Function getOpenFY(ByVal whNo As String, ByVal fy As String) As String()
    ' fyOpen(1) never holds the User FY itself. It holds the year before or after it as two
    ' digits, or "0000" when neither applies, so callers must compare against "0000" rather than
    ' test for empty.
    Dim fyOpen(1) As String 'fyOpen(0) returns the FY entered as User FY and fyOpen(1) returns the first FY open starting at the user FY and then poissibly moving to the FY before it or the FY after it.
    Dim fyToOpen As String
    Dim fyOC As FY_CONTROLRecord

    fyOpen(0) = fy

    fyOC = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(fy)))
    ' The neighbouring years are only checked when the User FY itself is open. A closed User FY
    ' goes straight to "0000".
    If Not fyOC Is Nothing AndAlso fyOC.IsOpen Then
      'The FY entered as User FY is open...
      fyToOpen = (CInt(getFullYear(fy)) - 1).ToString 'we want to do a break even when we check the open FY for the user to select - first try FY before the FY passed to this function - we pass the user FY through FY Control to open the correct FY for display or to set it for transactions if the user uses this FY...they can override the FY in effect
      fyOC = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(fyToOpen)))
      If Not fyOC Is Nothing AndAlso fyOC.IsOpen Then
        'The FY before FY entered as User FY is open...
        fyOpen(1) = fyToOpen.Substring(2, 2)
      Else
        'The FY before FY entered as User FY is not open...
        fyToOpen = (CInt(getFullYear(fy)) + 1).ToString 'now try the FY after the User FY
        fyOC = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(fyToOpen)))
        If Not fyOC Is Nothing AndAlso fyOC.IsOpen Then
          'The FY after FY entered as User FY is open...
          fyOpen(1) = fyToOpen.Substring(2, 2)
        Else 'No FY open ...
          fyOpen(1) = "0000"
        End If
      End If
    Else
      'The FY entered as User FY is not open...
      fyOpen(1) = "0000"
    End If
    Return fyOpen
  End Function

  ''' <summary>
  ''' Validate the search parms and initialize parms as needed
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function ValidateSearchParms() As Boolean
    ' Numeric boxes are normalized first so PerformSearch reads cleaned values from the price
    ' fields.
    FormatNumericFields()
    ' Blank warehouse and FY fall back to the global warehouse and user year, so the search always
    ' runs with both set.
    If String.IsNullOrEmpty(Trim(txtWarehouse.Text)) Then txtWarehouse.Text = CType(__GlobalWarehouse.Value, STRSYS.WAREHOUSE).No
    If String.IsNullOrEmpty(Trim(txtFY.Text)) Then txtFY.Text = TELTANORClass.UserYear

    ' Always True; nothing here blocks a search.
    Return True
  End Function

  Private Sub DisplayStatusInMainForm(ByVal msg As String)
    EntryPoint._mainForm.DisplayStatus(msg)
  End Sub

  Private Sub FormatNumericFields()
    Dim frm As Form = FindForm()

    If frm IsNot Nothing Then
      Dim allControlsOnForm As ArrayList = getAllControlsOnForm(frm)
      If allControlsOnForm IsNot Nothing Then
        For Each ctrl As Object In allControlsOnForm
          ' Exact type match, so controls derived from TELTANORTextBox are skipped.
          If ctrl.GetType Is GetType(TELTANORTextBox) Then
            With DirectCast(ctrl, TELTANORTextBox)
              'call the validate on the textbox - it will automatically check if the value is a valid number...            
              If .Editable Then
                ' A fresh CancelEventArgs is passed and never read back, so a failed numeric check
                ' does not stop the search.
                If .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Integer OrElse .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.DecimalNumber Then HandleNumericFieldsValidating(DirectCast(ctrl, TELTANORTextBox), New System.ComponentModel.CancelEventArgs)
              End If
            End With
          End If
        Next
      End If
    End If

  End Sub

  ''' <summary>
  ''' Populate the Status combo
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub PopulateStatus()
    With cmbStatus
      .Clear()
      ' The tags "01", "02" and "03" go to StockSearchParms.Status through GetSelectedListItemTag.
      .AddItem("01 - Active", "01")
      .AddItem("02 - Deactivated", "02")
      .AddItem("03 - Both", "03")
      ' Defaults to Active items.
      .SelectedIndex = 0
    End With
  End Sub

  Private Sub PopulateCatFlags()
    Dim enforceCatFlag As Boolean = False
    With Me.cmbCatFlag
      .Clear()
      ' Only the "IS" and "SO" contexts can enforce the flag; any other context always gets all
      ' three choices.
      If _currCallingContext = "IS" Then
        enforceCatFlag = UserSecurityManager.USERSEC_SKUPDT.EnforceCatFlagForIssues
      ElseIf _currCallingContext = "SO" Then
        enforceCatFlag = UserSecurityManager.USERSEC_SKUPDT.EnforceCatFlagForOrders
      End If
      If enforceCatFlag = False Then
        .AddItem("Include All items", "A")
        .AddItem("Include when 'Cat Flag' = Y", "Y")
        .AddItem("Include when 'Cat Flag' = N", "N")
      Else
        ' When enforced, "Y" is the only choice, so the user cannot widen the search to all items.
        .AddItem("Include when 'Cat Flag' = Y", "Y")
      End If
      ' Index 0 is "A" when unenforced and "Y" when enforced.
      .SelectedIndex = 0
    End With
  End Sub

  Private Sub ResetDates()
    Dim frm As Form = FindForm()

    If frm IsNot Nothing Then ClearDatesOnForm(frm)
  End Sub

  Private Sub EnableDisableDistFYChange()
  End Sub

  Private Function ShouldLaunchStockMaintenanceOnDoubleClick() As Boolean
    Return True
  End Function

  ' Handle of the cursor ChangeCursor last created, destroyed when the next one replaces it.
  Private _dragCursorHandle As IntPtr = IntPtr.Zero

  Private Sub ChangeCursor()
    Dim cursorText As String = "Stock item"
    ' The short description is used only when CurrRecord was Nothing and the current row's Tag is
    ' a STOCKRecord. Otherwise the text stays "Stock item".
    If CurrRecord Is Nothing Then
      Dim sr As DataGridViewRow = grdSearchResults.CurrentRow
      If sr IsNot Nothing Then
        CurrRecord = TryCast(sr.Tag, STOCKRecord)
        If CurrRecord IsNot Nothing Then cursorText = Trim(CurrRecord.ShortDesc)
      End If
    End If

    Dim f As Font = New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
    ' The 1x1 bitmap exists only to get a Graphics object for measuring the text.
    Dim size As SizeF
    Using measureBmp As New Bitmap(1, 1), measureG As Graphics = Graphics.FromImage(measureBmp)
      size = measureG.MeasureString(cursorText, f)
    End Using

    ' Ceiling keeps the text from being clipped; a 87.3 x 15.6 measurement gives an 88 x 16
    ' bitmap.
    Dim bmp As Bitmap = New Bitmap(CInt(Math.Ceiling(size.Width)), CInt(Math.Ceiling(size.Height)))

    Using drawG As Graphics = Graphics.FromImage(bmp)
      drawG.DrawString(cursorText, f, Brushes.Black, 0, 0)
    End Using
    Dim newCursor As Cursor = CreateCursor(bmp, 0, 0)
    Windows.Forms.Cursor.Current = newCursor
    ' The cursor made on the previous call is no longer current, so its handle is destroyed.
    If _dragCursorHandle <> IntPtr.Zero Then DestroyIconHandle(_dragCursorHandle)
    _dragCursorHandle = newCursor.Handle
    bmp.Dispose()
    f.Dispose()
  End Sub

  Private Sub setUpStatusStrips()
    SSManager = New TELTANORStatusStripManager(Me)
    SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.AddOnly, TELTANOREnumerations.DATA_FORM_MODE.VIEW_RECORD)
    SSManager.DataAccessModePanel.Visible = False

  End Sub

  Sub OutputGrid()
    grdSearchResults.OutputGrid()

  End Sub

  Sub LaunchAddScreen()
    Dim existingForm As frmMasterfileMaintenanceFormBase

    ' CurrRecord is set before the lookup so an open maintenance form receives the new empty
    ' record.
    CurrRecord = New STOCKRecord

    existingForm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
    ' An already open maintenance form is reused and restored from minimized, rather than a second
    ' one being opened.
    If existingForm IsNot Nothing Then
      If existingForm.WindowState = FormWindowState.Minimized Then existingForm.WindowState = Windows.Forms.FormWindowState.Normal
      existingForm.CurrMasterfileRecord = CurrRecord
      existingForm.DisplayData()
      existingForm.Focus()
    Else
      Dim stockItemForm As New frmStockItemInfo(FindForm(), CurrRecord)
      stockItemForm.ShowForm(FindForm, TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
    End If
  End Sub

  Sub ShowSelectedRecord(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    Dim sRec As STOCKRecord
    Dim existingForm As frmMasterfileMaintenanceFormBase

    ' In ADD_RECORD mode the current CurrRecord is kept and the grid is not read.
    If mode <> TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD Then
      Try
        ' With no current row, or a Tag that is not a STOCKRecord, the cast throws and the method
        ' exits without showing anything.
        CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, STOCKRecord)
      Catch ex As Exception
        Exit Sub
      End Try
    End If

    sRec = CurrRecord

    ' A row whose Tag is Nothing leaves sRec Nothing, so nothing opens.
    If sRec IsNot Nothing Then
      existingForm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, mode)
      If existingForm IsNot Nothing Then
        If existingForm.WindowState = FormWindowState.Minimized Then existingForm.WindowState = Windows.Forms.FormWindowState.Normal
        existingForm.CurrMasterfileRecord = CurrRecord
        existingForm.DisplayData()
        existingForm.CurrCallingNode = CallingNode
        existingForm.Focus()
      Else
        Dim stockItemForm As New frmStockItemInfo(FindForm(), CurrRecord, mode)
        stockItemForm.CurrCallingNode = CallingNode
        stockItemForm.ShowForm(FindForm)
      End If
    End If
  End Sub

  Private Property Searching As Boolean
    Get
      Return _Searching
    End Get
    Set(ByVal value As Boolean)
      _Searching = value
    End Set
  End Property

  Private Sub EnterSearchMode()
    Try
      Searching = True
      DisplayStatus("Searching...")
      ' DoEvents lets the "Searching..." status paint before the search call blocks the UI thread.
      System.Windows.Forms.Application.DoEvents()
      ' Disabling both search entries keeps a second search from starting while one is running.
      tsmSearch.Enabled = False
      tsbSearch.Enabled = False
    Catch ex As Exception
      'we may be closing down        
    End Try
  End Sub

  Private Sub ExitSearchMode()
    Try
      tsmSearch.Enabled = True
      tsbSearch.Enabled = True
      Searching = False
    Catch ex As Exception
      'we may be closing down
    End Try
  End Sub

  Sub PerformSearch()
    Dim searchParms As StockSearchParms
    Dim currRecs() As MasterfileRecordBase

    ' Clears the previous status text before a new search.
    DisplayStatus(Nothing)

    If ValidateSearchParms() Then
      searchParms = New StockSearchParms

      With searchParms
        .FY = getFullYear(txtFY.Text)
        .WarehouseNo = txtWarehouse.Text

        .Status = CStr(GetSelectedListItemTag(cmbStatus))
        Dim fromBoxName As String = Nothing, txtFrom As TELTANORTextBox = Nothing, toBoxName As String = Nothing, txtTo As TELTANORTextBox = Nothing
        For index As Integer = 0 To 4
          ' Control names are built from the index: txtStockNoFrom_1 to _5 and txtStockClassFrom_1
          ' to _5. A renamed or missing box leaves txtFrom Nothing, and reading .Text then throws.
          fromBoxName = "txtStockNoFrom_" & (index + 1).ToString : txtFrom = CType(grpStockNoRange.Controls.Item(fromBoxName), TELTANORTextBox)
          toBoxName = "txtStockNoTo_" & (index + 1).ToString : txtTo = CType(grpStockNoRange.Controls.Item(toBoxName), TELTANORTextBox)
          ' Row 0 of each range array holds the "from" values and row 1 the "to" values. Slots run
          ' 0 to 4 here and 0 to 9 for locators.
          .StockNoRange(0, index) = txtFrom.Text : .StockNoRange(1, index) = txtTo.Text
          fromBoxName = "txtStockClassFrom_" & (index + 1).ToString : txtFrom = CType(grpStockClassRange.Controls.Item(fromBoxName), TELTANORTextBox)
          toBoxName = "txtStockClassTo_" & (index + 1).ToString : txtTo = CType(grpStockClassRange.Controls.Item(toBoxName), TELTANORTextBox)
          .StockClassRange(0, index) = txtFrom.Text : .StockClassRange(1, index) = txtTo.Text
        Next

        For index As Integer = 0 To 9
          ' Ten locator ranges, txtWHLocatorFrom_1 to _10 inside grpWHLocatorRange.
          fromBoxName = "txtWHLocatorFrom_" & (index + 1).ToString : txtFrom = CType(grpWHLocatorRange.Controls.Item(fromBoxName), TELTANORTextBox)
          toBoxName = "txtWHLocatorTo_" & (index + 1).ToString : txtTo = CType(grpWHLocatorRange.Controls.Item(toBoxName), TELTANORTextBox)
          .WarehouseLocatorRange(0, index) = txtFrom.Text : .WarehouseLocatorRange(1, index) = txtTo.Text
        Next
        .AddedBy = txtAddedBy.Text
        .LastChangedBy = txtLastChangedBy.Text
        .LastUsedBy = txtLastUsedBy.Text
        .LastPONumberUsed = txtLastPONo.Text
        .LastVendorUsed = txtLastVendorNo.Text
        .DescSearchFlag = chkLongDesc.Checked
        .ShortDescSearchFlag = chkShortDesc.Checked
        .ExtDescSearchFlag = chkExtDesc.Checked
        .Description = txtDescription.Text
        .UnitOfIssue = txtUOI.Text
        .UnitOfOrder = txtUOO.Text

        ' Double.MinValue marks a price bound as unused. A blank or non-numeric box leaves the
        ' sentinel in place.
        .AUPStart = Double.MinValue
        .AUPEnd = Double.MinValue
        .CUPStart = Double.MinValue
        .CUPEnd = Double.MinValue

        Try
          If IsNumeric(txtAUPFrom.Text) Then .AUPStart = CDbl(txtAUPFrom.Text)
        Catch ex As Exception
          'ok we won't use Avg User Price then...
        End Try

        Try
          If IsNumeric(txtAUPTo.Text) Then .AUPEnd = CDbl(txtAUPTo.Text)
        Catch ex As Exception
          'ok we won't use Avg User Price then...
        End Try

        Try
          If IsNumeric(txtCUPFrom.Text) Then .CUPStart = CDbl(txtCUPFrom.Text)
        Catch ex As Exception
          'ok we won't use Current Unit Price then...
        End Try

        Try
          If IsNumeric(txtCUPTo.Text) Then .CUPEnd = CDbl(txtCUPTo.Text)
        Catch ex As Exception
          'ok we won't use Current Unit Price then...
        End Try

        .LastOrderDateStart = dtpLastOrderDateFrom.DateOnScreen
        .LastOrderDateEnd = dtpLastOrderDateTo.DateOnScreen

        .LastReceiptDateStart = dtpLastReceiptDateFrom.DateOnScreen
        .LastReceiptDateEnd = dtpLastReceiptDateTo.DateOnScreen

        .SearchAddtlWHLocators = chkSearchAddlWHLocators.Checked
        ' The site number is zero-padded to four characters; "12" becomes "0012". A Nothing
        ' _currSiteNo throws here.
        .DefaultSite = _currSiteNo.PadLeft(4, "0"c)
        .callingContext = _currCallingContext
        ' TryCast yields Nothing when the selected tag is not a String.
        .IncludeFlag = TryCast(GetSelectedListItemTag(cmbCatFlag), String)
      End With

      EnterSearchMode()

      currRecs = GetStockItems(searchParms)

      ' The grid is cleared before the result is checked, so old rows vanish even when nothing is
      ' found.
      grdSearchResults.ClearGrid()

      ' A Nothing result is reported the same way as an empty one.
      If currRecs IsNot Nothing Then  'look for error
        If currRecs.Length > 0 Then
          ' The first record is passed as the IComparer, so the sort order comes from the record
          ' type's own comparison.
          Array.Sort(currRecs, currRecs(0))
          DisplayStatus("Displaying search results...")
          DisplaySearchResults(currRecs)
          ' A failure to move to or focus the first row is ignored; the count is still shown.
          Try
            If grdSearchResults.RowCount > 0 Then
              grdSearchResults.GoToRow(0)
              grdSearchResults.Focus()
            End If
          Catch ex As Exception
            'do nothing
          End Try
          DisplayStatus(currRecs.Length.ToString & " record(s) found")
        Else
          DisplayStatus("No records found")
        End If
      Else
        DisplayStatus("No records found")
      End If
      ExitSearchMode()
    End If
  End Sub

End Class
