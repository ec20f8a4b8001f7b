' Holds the setup and helper code for a stock item search control: layout sizes, shared toolbar
' images, public state properties, and routines that fill combos, apply default search values and
' reload saved presets into the search fields. LoadPresets reads one bulk preset record and copies
' its tags into warehouse, year, combo, text, checkbox, date and range-box fields. ChangeCursor
' and CreateCursor turn the selected record's short description into a drag cursor, and the handle
' from each call is released on the next call. ValidateSearchParms formats numeric fields across
' the host form and then fills a blank warehouse or year from the global defaults.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

Partial Public Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Both default to the signed-in user's values when the control is constructed; the CurrDist
    ''' and CurrFY properties may replace them later.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' The two upper sizes share the width 760 and differ only in height (466 or 0), and the two
    ''' lower locations share x 14 and differ only in y (490 or 18).
    ''' </summary>
    Private _upperPanelNormalSize As New Size(760, 466)
    Private _upperPanelCollapsedSize As New Size(760, 0)
    Private _lowerPanelRegularLocation As New Drawing.Point(14, 490)
    Private _lowerPanelExpandedLocation As New Drawing.Point(14, 18)

    ''' <summary>
    ''' Shared, so each icon is converted to a bitmap once for the type rather than once per control
    ''' instance.
    ''' </summary>
    Private Shared _imageInspectStock As Image = GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap


    ''' <summary>
    ''' Builds a cursor from a bitmap with the given hotspot. GetHicon makes a temporary icon,
    ''' GetIconInfo reads its mask and color bitmaps into the structure, fIcon False marks the
    ''' result as a cursor, and CreateIconIndirect makes a new handle. The temporary icon and both
    ''' bitmaps are then released. The returned Cursor wraps the new handle, which ChangeCursor
    ''' destroys on its next call.
    ''' </summary>
    Public Shared Function CreateCursor(ByVal bmp As Bitmap, ByVal xHotSpot As Integer, ByVal yHotSpot As Integer) As Cursor
        Dim tmp = New IconInfo
        Dim hIcon As IntPtr = bmp.GetHicon()
        GetIconInfo(hIcon, tmp)
        tmp.xHotspot = xHotSpot
        tmp.yHotspot = yHotSpot
        tmp.fIcon = False
        Dim hCursor As IntPtr = CreateIconIndirect(tmp)
        DestroyIconHandle(hIcon)
        DeleteGdiObject(tmp.hbmMask)
        DeleteGdiObject(tmp.hbmColor)
        Return New Cursor(hCursor)
    End Function
    ''' <summary>
    ''' Win32 DestroyIcon and DeleteObject, given aliases so they do not clash with other names in
    ''' the class.
    ''' </summary>
    Private Declare Function DestroyIconHandle Lib "user32.dll" Alias "DestroyIcon" (ByVal hIcon As IntPtr) As Boolean
    Private Declare Function DeleteGdiObject Lib "gdi32.dll" Alias "DeleteObject" (ByVal hObject As IntPtr) As Boolean

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.Dock = DockStyle.Fill
        ' Runs after InitializeComponent because the startup work needs the designer-created
        ' controls to exist.
        PerformStartupChores()
    End Sub
    ''' <summary>
    ''' Returns the first editable field in the order warehouse, fiscal year, then the status combo,
    ''' which is used whenever neither text box can be edited.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            If Me.txtWarehouse.Editable Then
                Return Me.txtWarehouse
            Else
                If Me.txtFY.Editable Then
                    Return Me.txtFY
                Else
                    Return Me.cmbStatus
                End If
            End If
        End Get
    End Property
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(value As LinkNode)
            _callingNode = value
            ' The field is assigned before this block, so a failure while copying the node text to
            ' the caption leaves the new node in place and is ignored.
            Try
                If Not value Is Nothing Then Me.lblCaption.Text = Trim$(value.Text)
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(value As String)
            _currDist = value
        End Set
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property
    ''' <summary>
    ''' ChangeCursor fills this from the grid's current row when it is Nothing.
    ''' </summary>
    Public Property CurrRecord() As MasterfileBroker.STOCKRecord
        Get
            Return _currRecord
        End Get
        Set(value As MasterfileBroker.STOCKRecord)
            _currRecord = value
        End Set
    End Property
    Public Property LastExpandCollapseImage() As Bitmap
        Get
            Return _lastExpandCollapseImage
        End Get
        Set(value As Bitmap)
            _lastExpandCollapseImage = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a two-element array: element 0 is the year passed in, and element 1 is a
    ''' neighbouring open year found by checking the previous year first and then the next one. For
    ''' example, if getFullYear gives "2024" and 2024 is open, a check of 2023 follows, and if that
    ''' is open then element 1 is "23". Element 1 is "0000" when the given year is not open or when
    ''' neither neighbour is open.
    ''' </summary>
    Private Function getOpenFY(ByVal whNo As String, ByVal fy As String) As String()
        Dim s() As String
        ReDim s(1)
        s(0) = fy
        Dim fyc As MasterfileBroker.FY_CONTROLRecord
        fyc = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(fy)))
        If Not fyc Is Nothing AndAlso fyc.IsOpen Then
            Dim yr As String = (CInt(getFullYear(fy)) - 1).ToString()
            fyc = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(yr)))
            If Not fyc Is Nothing AndAlso fyc.IsOpen Then
                ' Substring(2, 2) assumes yr has at least four digits and keeps its last two.
                s(1) = yr.Substring(2, 2)
            Else
                yr = (CInt(getFullYear(fy)) + 1).ToString()
                fyc = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, getFullYear(yr)))
                If Not fyc Is Nothing AndAlso fyc.IsOpen Then
                    s(1) = yr.Substring(2, 2)
                Else
                    s(1) = "0000"
                End If
            End If
        Else
            s(1) = "0000"
        End If
        Return s
    End Function
    ''' <summary>
    ''' Always returns True; its work is formatting numeric fields and filling a blank warehouse or
    ''' year from the global warehouse and the user's year.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        FormatNumericFields()
        If String.IsNullOrEmpty(Trim$(txtWarehouse.Text)) Then txtWarehouse.Text = CType(__GlobalWarehouse.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).No
        If String.IsNullOrEmpty(Trim$(txtFY.Text)) Then txtFY.Text = TELTANORClass.UserYear
        Return True
    End Function
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub
    ''' <summary>
    ''' Runs the numeric validating handler on every editable Integer or Numeric text box on the
    ''' whole host form, not only this control. A fresh CancelEventArgs is passed and its Cancel
    ''' result is not checked. Nothing happens when the control is not yet on a form.
    ''' </summary>
    Private Sub FormatNumericFields()
        Dim f As Form
        f = FindForm()
        If f Is Nothing Then Exit Sub
        Dim ctls As ArrayList
        Dim ctl As Object
        Dim txt As TELTANORTextBox
        ctls = getAllControlsOnForm(f)
        If ctls Is Nothing Then Exit Sub
        For Each ctl In ctls
            ' The exact type is compared, so controls derived from TELTANORTextBox are not
            ' visited.
            If ctl.GetType Is GetType(TELTANORTextBox) Then
                txt = CType(ctl, TELTANORTextBox)
                If txt.Editable Then
                    If txt.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Integer OrElse txt.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric Then
                        HandleNumericFieldsValidating(txt, New System.ComponentModel.CancelEventArgs)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Items carry codes 01 to 03; index 0 (Active) is the default, and LoadPresets may overwrite
    ''' it with a saved index.
    ''' </summary>
    Private Sub PopulateStatus()
        With Me.cmbStatus
            .Clear()
            .AddItem("01 - Active", "01")
            .AddItem("02 - Deactivated", "02")
            .AddItem("03 - Both", "03")
            .SelectedIndex = 0
        End With
    End Sub
    Private Sub PopulateCatFlags()
        With Me.cmbCatFlag
            .Clear()
            ' When the security setting enforces the cat flag, "Y" is the only choice, so index 0
            ' means Y; otherwise index 0 means "A" (all items).
            If Not UserSecurityManager.USERSEC_SKUPDT.EnforceCatFlagForSKUPDT Then
                .AddItem("Include All items", "A")
                .AddItem("Include when 'Cat Flag' = Y", "Y")
                .AddItem("Include when 'Cat Flag' = N", "N")
            Else
                .AddItem("Include when 'Cat Flag' = Y", "Y")
            End If
            .SelectedIndex = 0
        End With
    End Sub
    Private Sub ResetDates()
        Dim f As Form = Me.FindForm()
        If Not f Is Nothing Then ClearDatesOnForm(f)
    End Sub
    Private Sub EnableDisableDistFYChange()
    End Sub
    ''' <summary>
    ''' Returns False when any open form's name is in the exclusion list. If enumerating the open
    ''' forms throws, the exception is swallowed and the result keeps whatever value it had, which
    ''' is True unless a match was already found.
    ''' </summary>
    Private Function ShouldLaunchStockMaintenanceOnDoubleClick() As Boolean
        Dim b As Boolean = True
        Try
            Dim arrExcludeForms() As String = New String() {"frmPL0100", "frmOrdersInfo", "Dialog3", "frmIssuesInfo"}
            Dim fc As FormCollection = Application.OpenForms
            If Not fc Is Nothing AndAlso fc.Count > 0 Then
                For Each frm As Form In fc
                    If Array.IndexOf(arrExcludeForms, frm.Name) >= 0 Then
                        b = False
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        Return b
    End Function
    ''' <summary>
    ''' Holds the handle of the most recent drag cursor so that the next ChangeCursor call can
    ''' destroy it.
    ''' </summary>
    Private _dragCursorHandle As IntPtr = IntPtr.Zero
    Private Sub ChangeCursor()
        ' The label stays "Stock item" unless the record is picked up from the grid's current row
        ' in this call; if CurrRecord was already set, the default text is used.
        Dim sz As SizeF, s As String = "Stock item", rowStock As DataGridViewRow, f As Font
        If CurrRecord Is Nothing Then
            rowStock = grdSearchResults.CurrentRow
            If Not rowStock Is Nothing Then
                CurrRecord = TryCast(rowStock.Tag, MasterfileBroker.STOCKRecord)
                If Not CurrRecord Is Nothing Then s = Trim$(CurrRecord.ShortDesc)
            End If
        End If
        f = New Font(FontFamily.GenericSansSerif, 10.0F, FontStyle.Bold)
        ' A 1x1 bitmap supplies a Graphics for measuring, and the target bitmap is then sized by
        ' rounding up, so a text width of 71.3 gives 72 pixels.
        sz = Drawing.Graphics.FromImage(New Bitmap(1, 1)).MeasureString(s, f)
        Dim a As New Bitmap(CInt(Math.Ceiling(sz.Width)), CInt(Math.Ceiling(sz.Height)))
        Drawing.Graphics.FromImage(a).DrawString(s, f, Drawing.Brushes.Black, 0, 0)
        ' Hotspot 0,0 puts the pointer at the top-left corner of the text image.
        Dim newCursor As Cursor = CreateCursor(a, 0, 0)
        Cursor.Current = newCursor
        ' The cursor made on the previous call is no longer current, so its handle is destroyed.
        If _dragCursorHandle <> IntPtr.Zero Then DestroyIconHandle(_dragCursorHandle)
        _dragCursorHandle = newCursor.Handle
        ' The bitmap and font can be disposed here because CreateCursor has already built its own
        ' handle from them.
        a.Dispose()
        f.Dispose()
    End Sub
    Public Sub LoadPresets()
        ' Any failing statement is skipped and the next one runs, so one bad preset value, such as
        ' a non-numeric combo index, does not stop the rest from loading.
        On Error Resume Next
        ' Reads the "SKLU" preset block for the user's district with key "0001"; nothing is
        ' changed unless that read returns True.
        If __globalPreset.GetBulkTags(__globalPresetSystem, "SKLU", TELTANORClass.UserDiNo, "0001") Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            Me.cmbStatus.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsta", "0"))
            Me.cmbCatFlag.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbcat", "0"))
            Me.txtAddedBy.Text = __globalPreset.BulkTagsValue("addby", Nothing)
            Me.txtLastChangedBy.Text = __globalPreset.BulkTagsValue("chgby", Nothing)
            Me.txtLastUsedBy.Text = __globalPreset.BulkTagsValue("usedby", Nothing)
            Me.txtLastPONo.Text = __globalPreset.BulkTagsValue("lastpo", Nothing)
            Me.txtLastVendorNo.Text = __globalPreset.BulkTagsValue("lastvn", Nothing)
            Me.txtUOI.Text = __globalPreset.BulkTagsValue("txtuoi", Nothing)
            Me.txtUOO.Text = __globalPreset.BulkTagsValue("txtuoo", Nothing)
            Me.txtDescription.Text = __globalPreset.BulkTagsValue("desc", Nothing)
            Me.txtAUPFrom.Text = __globalPreset.BulkTagsValue("aupfr", Nothing)
            Me.txtAUPTo.Text = __globalPreset.BulkTagsValue("aupto", Nothing)
            Me.txtCUPFrom.Text = __globalPreset.BulkTagsValue("cupfr", Nothing)
            Me.txtCUPTo.Text = __globalPreset.BulkTagsValue("cupto", Nothing)
            ' Stored Y/N tags are converted to checkbox states.
            Me.chkShortDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("shdesc", "N"))
            Me.chkLongDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("lndesc", "N"))
            Me.chkExtDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("exdesc", "N"))
            Me.chkSearchAddlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("addlwh", "N"))

            Dim dt As Date
            dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lodatefr", ""))
            ' Each date is cleared first, so a zero or missing preset date leaves the picker
            ' empty.
            Me.dtpLastOrderDateFrom.ClearDate()
            If Not isZeroDate(dt) Then
                ' Assigning tomorrow first means the following assignment of today is a change
                ' from the control's current value.
                If dt = Date.Today Then
                    Me.dtpLastOrderDateFrom.Value = GetTomorrow()
                End If
                Me.dtpLastOrderDateFrom.Value = dt
            End If

            dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lodateto", ""))
            Me.dtpLastOrderDateTo.ClearDate()
            If Not isZeroDate(dt) Then
                If dt = Date.Today Then
                    Me.dtpLastOrderDateTo.Value = GetTomorrow()
                End If
                Me.dtpLastOrderDateTo.Value = dt
            End If

            dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lrdatefr", ""))
            Me.dtpLastReceiptDateFrom.ClearDate()
            If Not isZeroDate(dt) Then
                If dt = Date.Today Then
                    Me.dtpLastReceiptDateFrom.Value = GetTomorrow()
                End If
                Me.dtpLastReceiptDateFrom.Value = dt
            End If

            dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lrdateto", ""))
            Me.dtpLastReceiptDateTo.ClearDate()
            If Not isZeroDate(dt) Then
                If dt = Date.Today Then
                    Me.dtpLastReceiptDateTo.Value = GetTomorrow()
                End If
                Me.dtpLastReceiptDateTo.Value = dt
            End If

            Dim i As Integer
            Dim fromName As String
            Dim txtFrom As TELTANORTextBox
            Dim toName As String
            Dim txtTo As TELTANORTextBox

            ' Range boxes are found by name with the index appended (txtStockNoFrom_1 to _5), and
            ' the preset keys follow the same index (snfr_1, snto_1 and so on). The string indexer
            ' of a ControlCollection returns Nothing for an unknown name, so missing boxes are
            ' skipped.
            For i = 1 To 5
                fromName = "txtStockNoFrom_"
                txtFrom = CType(Me.grpStockNoRange.Controls.Item(fromName & i.ToString), TELTANORTextBox)
                toName = "txtStockNoTo_"
                txtTo = CType(Me.grpStockNoRange.Controls.Item(toName & i.ToString), TELTANORTextBox)
                If Not txtFrom Is Nothing Then txtFrom.Text = __globalPreset.BulkTagsValue("snfr_" & i.ToString, "")
                If Not txtTo Is Nothing Then txtTo.Text = __globalPreset.BulkTagsValue("snto_" & i.ToString, "")
            Next

            For i = 1 To 5
                fromName = "txtStockClassFrom_"
                txtFrom = CType(Me.grpStockClassRange.Controls.Item(fromName & i.ToString), TELTANORTextBox)
                toName = "txtStockClassTo_"
                txtTo = CType(Me.grpStockClassRange.Controls.Item(toName & i.ToString), TELTANORTextBox)
                If Not txtFrom Is Nothing Then txtFrom.Text = __globalPreset.BulkTagsValue("scfr_" & i.ToString, "")
                If Not txtTo Is Nothing Then txtTo.Text = __globalPreset.BulkTagsValue("scto_" & i.ToString, "")
            Next

            ' There are ten locator ranges, compared with five stock number ranges and five stock
            ' class ranges.
            For i = 1 To 10
                fromName = "txtWHLocatorFrom_"
                txtFrom = CType(Me.grpWHLocatorRange.Controls.Item(fromName & i.ToString), TELTANORTextBox)
                toName = "txtWHLocatorTo_"
                txtTo = CType(Me.grpWHLocatorRange.Controls.Item(toName & i.ToString), TELTANORTextBox)
                If Not txtFrom Is Nothing Then txtFrom.Text = __globalPreset.BulkTagsValue("whlfr_" & i.ToString, "")
                If Not txtTo Is Nothing Then txtTo.Text = __globalPreset.BulkTagsValue("whlto_" & i.ToString, "")
            Next
            ' Focus ends on the first stock-number-from box after every field has been filled.
            Me.txtStockNoFrom_1.Focus()
        End If
    End Sub

End Class
