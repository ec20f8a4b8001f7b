' Saves, reloads and snapshots the stock lookup dialog's search criteria. SavePresets writes each
' screen field to __globalPreset as a named tag and stores the set under the key SKLU, current
' user, 0001. LoadPresets reads that same key back into the screen, so tag names and key parts
' must match between the two. GetCurrStockLookupParms copies the screen into a StockLookupParms
' object, and RestoreStockLookupParms writes such an object back. The numbered range boxes are
' found by building names such as txtStockNoFrom_1 and looking them up in their group box, so a
' renamed control drops out of every path without an error.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.DataControls
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.VBUtil

Partial Public Class dlgStockLookup
    Inherits System.Windows.Forms.Form

#Region "Public Classes"
    '================================================
    'Class:    StockLookupParms
    'Table: None
    'Purpose:  Maintains stock lookup parameters entered from the screen
    '================================================

    Partial Public Class StockLookupParms
        Implements System.ICloneable

        ''' <summary>
        ''' Screen values are kept as entered text, except the four Search flags (Booleans) and the
        ''' four date bounds (Dates), so a restore needs no parsing beyond the two combo indexes.
        ''' </summary>
        Private _WH As String
        Private _FY As String
        Private _Status As String
        Private _Catflag As String
        Private _AddedBy As String
        Private _LastChangedBy As String
        Private _LastUsedBy As String
        Private _lastPO As String
        Private _LastVendor As String
        Private _UOO As String
        Private _UOI As String
        Private _Desc As String
        Private _AUPFrom As String
        Private _AUPTo As String
        Private _CUPFrom As String
        Private _CUPTo As String
        Private _SearchShortDesc As Boolean
        Private _SearchLongDesc As Boolean
        Private _SearchExtDesc As Boolean
        Private _SearchAddtlWH As Boolean
        Private _LastOrderDateFrom As Date
        Private _LastOrderDateTo As Date
        Private _LastReceiptDateFrom As Date
        Private _LastReceiptDateTo As Date
        ''' <summary>
        ''' Bounds (4, 1) give 5 rows by 2 columns: column 0 holds the From text and column 1 the To
        ''' text, and row n-1 matches the boxes suffixed _n.
        ''' </summary>
        Private _stockNoRange(4, 1) As String
        Private _stockClassRange(4, 1) As String
        ''' <summary>
        ''' Ten rows, matching the ten locator box pairs txtWHLocatorFrom_1 to _10.
        ''' </summary>
        Private _whLocatorRange(9, 1) As String

#Region "Public Parms"
        Public Property WH() As String
            Get
                Return _WH
            End Get
            Set(ByVal value As String)
                _WH = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        ''' <summary>
        ''' Holds cmbStatus.SelectedIndex as text, such as "2", which RestoreStockLookupParms turns
        ''' back into an index with CInt.
        ''' </summary>
        Public Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property

        Public Property Catflag() As String
            Get
                Return _Catflag
            End Get
            Set(ByVal value As String)
                _Catflag = value
            End Set
        End Property
#End Region
    End Class
#End Region

    ''' <summary>
    ''' Fills the screen from the stored preset, if one exists. Each field is read by the same tag
    ''' name SavePresets writes, with the second argument of BulkTagsValue passed as the default for
    ''' a missing tag.
    ''' </summary>
    Private Sub LoadPresets()
        ' Under On Error Resume Next a failing statement is skipped and the next one runs, so one
        ' bad tag or control does not stop the remaining fields from loading.
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SKLU", TELTANORClass.UserDiNo, "0001")
        ' Err is checked right after GetBulkTags, so only a failure of the fetch itself shows the
        ' message and abandons the load.
        If Err.Number <> 0 Then
            System.Windows.Forms.MessageBox.Show("Unable to load report presets", Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        ' When no preset exists for this user and key, the screen is left exactly as it was.
        If found Then
            ' A missing warehouse or year falls back to the current global warehouse number and
            ' the user's year rather than to blank.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)

            ' The stored text is the index saved by SavePresets: "3" selects the fourth item, and
            ' a missing tag gives "0", the first item. If CInt or the index assignment fails, the
            ' line is skipped and the combo keeps its selection.
            cmbStatus.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsta", "0"))
            cmbCatFlag.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbcat", "0"))

            ' These text fields default to Nothing, so a preset without the tag leaves the box
            ' empty.
            txtAddedBy.Text = __globalPreset.BulkTagsValue("addby", Nothing)
            txtLastChangedBy.Text = __globalPreset.BulkTagsValue("chgby", Nothing)
            txtLastUsedBy.Text = __globalPreset.BulkTagsValue("usedby", Nothing)

            txtLastPONo.Text = __globalPreset.BulkTagsValue("lastpo", Nothing)
            txtLastVendorNo.Text = __globalPreset.BulkTagsValue("lastvn", Nothing)

            txtUOI.Text = __globalPreset.BulkTagsValue("txtuoi", Nothing)
            txtUOO.Text = __globalPreset.BulkTagsValue("txtuoo", Nothing)
            txtDescription.Text = __globalPreset.BulkTagsValue("desc", Nothing)
            txtAUPFrom.Text = __globalPreset.BulkTagsValue("aupfr", Nothing)
            txtAUPTo.Text = __globalPreset.BulkTagsValue("aupto", Nothing)
            txtCUPFrom.Text = __globalPreset.BulkTagsValue("cupfr", Nothing)
            txtCUPTo.Text = __globalPreset.BulkTagsValue("cupto", Nothing)

            ' Flags are stored as yes/no text; a missing tag defaults to "N", leaving the box
            ' unchecked.
            chkShortDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("shdesc", "N"))
            chkLongDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("lndesc", "N"))
            chkExtDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("exdesc", "N"))
            chkSearchAddlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("addlwh", "N"))

            Dim dtex As Date

            ' The date is stored as CCYYMMDD text and parsed back. The picker is always cleared
            ' first, so a date that isZeroDate rejects leaves it empty rather than holding an
            ' earlier value.
            dtex = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lodatefr", ""))
            dtpLastOrderDateFrom.ClearDate()
            If (Not isZeroDate(dtex)) Then
                ' When the stored date is today, the picker is first set to tomorrow and then to
                ' today, so the final assignment always moves it from a different value.
                If (dtex = Today) Then
                    dtpLastOrderDateFrom.Value = GetTomorrow()
                End If
                dtpLastOrderDateFrom.Value = dtex
            End If

            dtex = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lodateto", ""))
            dtpLastOrderDateTo.ClearDate()
            If (Not isZeroDate(dtex)) Then
                If (dtex = Today) Then
                    dtpLastOrderDateTo.Value = GetTomorrow()
                End If
                dtpLastOrderDateTo.Value = dtex
            End If

            dtex = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lrdatefr", ""))
            dtpLastReceiptDateFrom.ClearDate()
            If (Not isZeroDate(dtex)) Then
                If (dtex = Today) Then
                    dtpLastReceiptDateFrom.Value = GetTomorrow()
                End If
                dtpLastReceiptDateFrom.Value = dtex
            End If

            dtex = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("lrdateto", ""))
            dtpLastReceiptDateTo.ClearDate()
            If (Not isZeroDate(dtex)) Then
                If (dtex = Today) Then
                    dtpLastReceiptDateTo.Value = GetTomorrow()
                End If
                dtpLastReceiptDateTo.Value = dtex
            End If

            Dim txtFromName As String = "txtStockNoFrom_"
            Dim txtToName As String = "txtStockNoTo_"

            Dim currtxtStockNoFrom As TELTANORTextBox
            Dim currtxtStockNoTo As TELTANORTextBox

            ' idx runs 1 to 5 and pairs box txtStockNoFrom_idx with tag snfr_idx, and likewise To
            ' with snto_idx. Controls(name) searches only the group's direct children and gives
            ' Nothing when no such child exists, which the checks below skip.
            For Each idx As Integer In Enumerable.Range(1, 5)
                currtxtStockNoFrom = grpStockNoRange.Controls(txtFromName & idx.ToString)
                currtxtStockNoTo = grpStockNoRange.Controls(txtToName & idx.ToString)
                If (currtxtStockNoFrom IsNot Nothing) Then
                    currtxtStockNoFrom.Text = __globalPreset.BulkTagsValue("snfr_" & idx.ToString, "")
                End If
                If (currtxtStockNoTo IsNot Nothing) Then
                    currtxtStockNoTo.Text = __globalPreset.BulkTagsValue("snto_" & idx.ToString, "")
                End If
            Next idx

            txtFromName = "txtStockClassFrom_"
            txtToName = "txtStockClassTo_"
            Dim currtxtstockClassFrom As TELTANORTextBox
            Dim currtxtstockClassTo As TELTANORTextBox
            ' The same pattern for the five stock class pairs, with tags scfr_n and scto_n in
            ' grpStockClassRange.
            For Each idx As Integer In Enumerable.Range(1, 5)
                currtxtstockClassFrom = grpStockClassRange.Controls(txtFromName & idx.ToString)
                currtxtstockClassTo = grpStockClassRange.Controls(txtToName & idx.ToString)
                If (currtxtstockClassFrom IsNot Nothing) Then
                    currtxtstockClassFrom.Text = __globalPreset.BulkTagsValue("scfr_" & idx.ToString, "")
                End If
                If (currtxtstockClassTo IsNot Nothing) Then
                    currtxtstockClassTo.Text = __globalPreset.BulkTagsValue("scto_" & idx.ToString, "")
                End If
            Next idx

            txtFromName = "txtWHLocatorFrom_"
            txtToName = "txtWHLocatorTo_"
            Dim currtxtwhLocatorFrom As TELTANORTextBox
            Dim currtxtwhLocatorTo As TELTANORTextBox
            ' Ten warehouse locator pairs here, against five for the other two ranges, with tags
            ' whlfr_n and whlto_n.
            For Each idx As Integer In Enumerable.Range(1, 10)
                currtxtwhLocatorFrom = grpWHLocatorRange.Controls(txtFromName & idx.ToString)
                currtxtwhLocatorTo = grpWHLocatorRange.Controls(txtToName & idx.ToString)
                If (currtxtwhLocatorFrom IsNot Nothing) Then
                    currtxtwhLocatorFrom.Text = __globalPreset.BulkTagsValue("whlfr_" & idx.ToString, "")
                End If
                If (currtxtwhLocatorTo IsNot Nothing) Then
                    currtxtwhLocatorTo.Text = __globalPreset.BulkTagsValue("whlto_" & idx.ToString, "")
                End If
            Next idx
            ' After a successful load the cursor is placed in the first stock number box.
            txtStockNoFrom_1.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds a StockLookupParms from the current screen. Combos are stored as index text, dates as
    ''' each picker's DateOnScreen, and the range boxes row by row into the 2-column arrays.
    ''' </summary>
    Private Function GetCurrStockLookupParms() As StockLookupParms
        ' Any statement that raises an error is skipped, so the object is still returned with
        ' whatever fields were copied.
        On Error Resume Next
        Dim currParms As New StockLookupParms
        With currParms
            .WH = txtWarehouse.Text
            .FY = txtFY.Text
            ' SelectedIndex becomes text: no selection gives "-1", which RestoreStockLookupParms
            ' turns back into -1.
            .Status = cmbStatus.SelectedIndex.ToString
            .Catflag = cmbCatFlag.SelectedIndex.ToString
            .AddedBy = txtAddedBy.Text
            .LastChangedBy = txtLastChangedBy.Text
            .LastUsedBy = txtLastUsedBy.Text
            .lastPO = txtLastPONo.Text
            .LastVendor = txtLastVendorNo.Text
            .UOO = txtUOO.Text
            .UOI = txtUOI.Text
            .Desc = txtDescription.Text
            .AUPFrom = txtAUPFrom.Text
            .AUPTo = txtAUPTo.Text
            .CUPFrom = txtCUPFrom.Text
            .CUPTo = txtCUPTo.Text
            .SearchShortDesc = chkShortDesc.Checked
            .SearchLongDesc = chkLongDesc.Checked
            .SearchExtDesc = chkExtDesc.Checked
            .SearchAddtlWH = chkSearchAddlWHLocators.Checked
            .LastOrderDateFrom = dtpLastOrderDateFrom.DateOnScreen
            .LastOrderDateTo = dtpLastOrderDateTo.DateOnScreen
            .LastReceiptDateFrom = dtpLastReceiptDateFrom.DateOnScreen
            .LastReceiptDateTo = dtpLastReceiptDateTo.DateOnScreen

            Dim txtFromName As String = "txtStockNoFrom_"
            Dim txtToName As String = "txtStockNoTo_"
            Dim currtxtStockNoFrom As TELTANORTextBox
            Dim currtxtStockNoTo As TELTANORTextBox

            ' Box suffix idx maps to row idx - 1: txtStockNoFrom_3 goes to stockNoRange(2, 0) and
            ' txtStockNoTo_3 to stockNoRange(2, 1).
            For Each idx As Integer In Enumerable.Range(1, 5)
                currtxtStockNoFrom = grpStockNoRange.Controls(txtFromName & idx.ToString)
                currtxtStockNoTo = grpStockNoRange.Controls(txtToName & idx.ToString)
                ' There is no Nothing check here, so if a box is not found, reading .Text raises
                ' an error. That line is skipped and the slot keeps its earlier content.
                .stockNoRange(idx - 1, 0) = currtxtStockNoFrom.Text
                .stockNoRange(idx - 1, 1) = currtxtStockNoTo.Text
            Next idx

            txtFromName = "txtStockClassFrom_"
            txtToName = "txtStockClassTo_"

            Dim currtxtStockCLassFrom As TELTANORTextBox
            Dim currtxtStockClassTo As TELTANORTextBox

            For Each idx As Integer In Enumerable.Range(1, 5)
                currtxtStockCLassFrom = grpStockClassRange.Controls(txtFromName & idx.ToString)
                currtxtStockClassTo = grpStockClassRange.Controls(txtToName & idx.ToString)
                .stockClassRange(idx - 1, 0) = currtxtStockCLassFrom.Text
                .stockClassRange(idx - 1, 1) = currtxtStockClassTo.Text
            Next idx

            txtFromName = "txtWHLocatorFrom_"
            txtToName = "txtWHLocatorTo_"
            Dim currtxtwhLocatorFrom As TELTANORTextBox
            Dim currtxtwhLocatorTo As TELTANORTextBox

            ' Ten rows, filling whLocatorRange(0..9, 0..1).
            For Each idx As Integer In Enumerable.Range(1, 10)
                currtxtwhLocatorFrom = grpWHLocatorRange.Controls(txtFromName & idx.ToString)
                currtxtwhLocatorTo = grpWHLocatorRange.Controls(txtToName & idx.ToString)
                .whLocatorRange(idx - 1, 0) = currtxtwhLocatorFrom.Text
                .whLocatorRange(idx - 1, 1) = currtxtwhLocatorTo.Text
            Next idx

            ' Returning from inside the With block is allowed; the object is complete at this
            ' point.
            Return currParms

        End With
    End Function

    ''' <summary>
    ''' Writes a StockLookupParms back to the screen, mirroring GetCurrStockLookupParms field for
    ''' field. On Error Resume Next lets any single failing assignment be skipped without stopping
    ''' the rest.
    ''' </summary>
    Private Sub RestoreStockLookupParms(ByVal parms As StockLookupParms)
        On Error Resume Next
        txtWarehouse.Text = parms.WH
        txtFY.Text = parms.FY
        ' Status is index text from GetCurrStockLookupParms: "2" selects the third item. "-1"
        ' clears the selection, and text CInt cannot convert is skipped.
        cmbStatus.SelectedIndex = CInt(parms.Status)
        cmbCatFlag.SelectedIndex = CInt(parms.Catflag)
        txtAddedBy.Text = parms.AddedBy
        txtLastChangedBy.Text = parms.LastChangedBy
        txtLastUsedBy.Text = parms.LastUsedBy
        txtLastPONo.Text = parms.lastPO
        txtLastVendorNo.Text = parms.LastVendor
        txtUOI.Text = parms.UOI
        txtUOO.Text = parms.UOO
        txtDescription.Text = parms.Desc
        txtAUPFrom.Text = parms.AUPFrom
        txtAUPTo.Text = parms.AUPTo
        txtCUPFrom.Text = parms.CUPFrom
        txtCUPTo.Text = parms.CUPTo
        chkShortDesc.Checked = parms.SearchShortDesc
        chkLongDesc.Checked = parms.SearchLongDesc
        chkExtDesc.Checked = parms.SearchExtDesc
        chkSearchAddlWHLocators.Checked = parms.SearchAddtlWH
        Dim dtex As Date

        ' The dates go through the same steps as in LoadPresets: clear the picker, leave it
        ' cleared for a zero date, and step through tomorrow when the date is today.
        dtex = parms.LastOrderDateFrom
        dtpLastOrderDateFrom.ClearDate()
        If (Not isZeroDate(dtex)) Then
            If (dtex = Today) Then
                dtpLastOrderDateFrom.Value = GetTomorrow()
            End If
            dtpLastOrderDateFrom.Value = dtex
        End If

        dtex = parms.LastOrderDateTo
        dtpLastOrderDateTo.ClearDate()
        If (Not isZeroDate(dtex)) Then
            If (dtex = Today) Then
                dtpLastOrderDateTo.Value = GetTomorrow()
            End If
            dtpLastOrderDateTo.Value = dtex
        End If

        dtex = parms.LastReceiptDateFrom
        dtpLastReceiptDateFrom.ClearDate()
        If (Not isZeroDate(dtex)) Then
            If (dtex = Today) Then
                dtpLastReceiptDateFrom.Value = GetTomorrow()
            End If
            dtpLastReceiptDateFrom.Value = dtex
        End If

        dtex = parms.LastReceiptDateTo
        dtpLastReceiptDateTo.ClearDate()
        If (Not isZeroDate(dtex)) Then
            If (dtex = Today) Then
                dtpLastReceiptDateTo.Value = GetTomorrow()
            End If
            dtpLastReceiptDateTo.Value = dtex
        End If

        Dim txtFromName As String = "txtStockNoFrom_"
        Dim txtToName As String = "txtStockNoTo_"
        Dim currtxtStockNoFrom As TELTANORTextBox
        Dim currtxtStockNoTo As TELTANORTextBox

        ' Row idx - 1 of each array goes back to the box pair suffixed idx; a box not found in the
        ' group is skipped.
        For Each idx As Integer In Enumerable.Range(1, 5)
            currtxtStockNoFrom = grpStockNoRange.Controls(txtFromName & idx.ToString)
            currtxtStockNoTo = grpStockNoRange.Controls(txtToName & idx.ToString)
            If (currtxtStockNoFrom IsNot Nothing) Then
                currtxtStockNoFrom.Text = parms.stockNoRange(idx - 1, 0)
            End If
            If (currtxtStockNoTo IsNot Nothing) Then
                currtxtStockNoTo.Text = parms.stockNoRange(idx - 1, 1)
            End If
        Next idx

        txtFromName = "txtStockClassFrom_"
        txtToName = "txtStockClassTo_"

        Dim currtxtStockCLassFrom As TELTANORTextBox
        Dim currtxtStockClassTo As TELTANORTextBox

        For Each idx As Integer In Enumerable.Range(1, 5)
            currtxtStockCLassFrom = grpStockClassRange.Controls(txtFromName & idx.ToString)
            currtxtStockClassTo = grpStockClassRange.Controls(txtToName & idx.ToString)
            If (currtxtStockCLassFrom IsNot Nothing) Then
                currtxtStockCLassFrom.Text = parms.stockClassRange(idx - 1, 0)
            End If
            If (currtxtStockClassTo IsNot Nothing) Then
                currtxtStockClassTo.Text = parms.stockClassRange(idx - 1, 1)
            End If
        Next idx

        txtFromName = "txtWHLocatorFrom_"
        txtToName = "txtWHLocatorTo_"
        Dim currtxtwhLocatorFrom As TELTANORTextBox
        Dim currtxtwhLocatorTo As TELTANORTextBox

        For Each idx As Integer In Enumerable.Range(1, 10)
            currtxtwhLocatorFrom = grpWHLocatorRange.Controls(txtFromName & idx.ToString)
            currtxtwhLocatorTo = grpWHLocatorRange.Controls(txtToName & idx.ToString)
            If (currtxtwhLocatorFrom IsNot Nothing) Then
                currtxtwhLocatorFrom.Text = parms.whLocatorRange(idx - 1, 0)
            End If
            If (currtxtwhLocatorTo IsNot Nothing) Then
                currtxtwhLocatorTo.Text = parms.whLocatorRange(idx - 1, 1)
            End If
        Next idx

    End Sub

    ''' <summary>
    ''' Copies every screen field into __globalPreset under the tag names LoadPresets reads, then
    ''' stores them under the key SKLU, current user, 0001. No error handling is done here, so any
    ''' exception goes to the caller.
    ''' </summary>
    Private Sub SavePresets()
        ' Only this first tag is added with True as the third argument; every later tag passes
        ' False.
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)

        ' Combos are saved as their SelectedIndex text, so a reload depends on the item order
        ' staying the same.
        __globalPreset.AddBulkTagValue("cmbsta", cmbStatus.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbcat", cmbCatFlag.SelectedIndex.ToString, False)

        __globalPreset.AddBulkTagValue("addby", txtAddedBy.Text, False)
        __globalPreset.AddBulkTagValue("chgby", txtLastChangedBy.Text, False)
        __globalPreset.AddBulkTagValue("usedby", txtLastUsedBy.Text, False)

        __globalPreset.AddBulkTagValue("lastpo", txtLastPONo.Text, False)
        __globalPreset.AddBulkTagValue("lastvn", txtLastVendorNo.Text, False)
        __globalPreset.AddBulkTagValue("txtuoo", txtUOO.Text, False)
        __globalPreset.AddBulkTagValue("txtuoi", txtUOI.Text, False)
        __globalPreset.AddBulkTagValue("desc", txtDescription.Text, False)
        __globalPreset.AddBulkTagValue("aupfr", txtAUPFrom.Text, False)
        __globalPreset.AddBulkTagValue("aupto", txtAUPTo.Text, False)
        __globalPreset.AddBulkTagValue("cupfr", txtCUPFrom.Text, False)
        __globalPreset.AddBulkTagValue("cupto", txtCUPTo.Text, False)

        ' Checkboxes are saved as yes/no text, which HPYesNoToBoolean converts back on load.
        __globalPreset.AddBulkTagValue("shdesc", BooleanToHPYesNo(chkShortDesc.Checked, False), False)
        __globalPreset.AddBulkTagValue("lndesc", BooleanToHPYesNo(chkLongDesc.Checked, False), False)
        __globalPreset.AddBulkTagValue("exdesc", BooleanToHPYesNo(chkExtDesc.Checked, False), False)
        __globalPreset.AddBulkTagValue("addlwh", BooleanToHPYesNo(chkSearchAddlWHLocators.Checked, False), False)

        ' Dates are saved as CCYYMMDD text of what each picker shows, to be parsed by
        ' getDateFromCCYYMMDDString on load.
        __globalPreset.AddBulkTagValue("lodatefr", getCCYYMMDDStringFromDate(dtpLastOrderDateFrom.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("lodateto", getCCYYMMDDStringFromDate(dtpLastOrderDateTo.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("lrdatefr", getCCYYMMDDStringFromDate(dtpLastReceiptDateFrom.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("lrdateto", getCCYYMMDDStringFromDate(dtpLastReceiptDateTo.DateOnScreen), False)
        Dim txtFromName As String = "txtStockNoFrom_"
        Dim txtToName As String = "txtStockNoTo_"
        Dim currtxtStockNoFrom As TELTANORTextBox
        Dim currtxtStockNoTo As TELTANORTextBox

        ' Tags snfr_n and snto_n are written only for boxes found in the group, so a missing box
        ' leaves its tag out of the preset rather than blank.
        For Each idx As Integer In Enumerable.Range(1, 5)
            currtxtStockNoFrom = grpStockNoRange.Controls(txtFromName & idx.ToString)
            currtxtStockNoTo = grpStockNoRange.Controls(txtToName & idx.ToString)
            If (currtxtStockNoFrom IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("snfr_" & idx.ToString, currtxtStockNoFrom.Text, False)
            End If
            If (currtxtStockNoTo IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("snto_" & idx.ToString, currtxtStockNoTo.Text, False)
            End If
        Next idx
        txtFromName = "txtStockClassFrom_"
        txtToName = "txtStockClassTo_"
        Dim currtxtStockCLassFrom As TELTANORTextBox
        Dim currtxtStockClassTo As TELTANORTextBox
        For Each idx As Integer In Enumerable.Range(1, 5)
            currtxtStockCLassFrom = grpStockClassRange.Controls(txtFromName & idx.ToString)
            currtxtStockClassTo = grpStockClassRange.Controls(txtToName & idx.ToString)
            If (currtxtStockCLassFrom IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("scfr_" & idx.ToString, currtxtStockCLassFrom.Text, False)
            End If
            If (currtxtStockClassTo IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("scto_" & idx.ToString, currtxtStockClassTo.Text, False)
            End If
        Next idx
        txtFromName = "txtWHLocatorFrom_"
        txtToName = "txtWHLocatorTo_"
        Dim currtxtwhLocatorFrom As TELTANORTextBox
        Dim currtxtwhLocatorTo As TELTANORTextBox
        ' Ten locator pairs, the same count LoadPresets reads back.
        For Each idx As Integer In Enumerable.Range(1, 10)
            currtxtwhLocatorFrom = grpWHLocatorRange.Controls(txtFromName & idx.ToString)
            currtxtwhLocatorTo = grpWHLocatorRange.Controls(txtToName & idx.ToString)
            If (currtxtwhLocatorFrom IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("whlfr_" & idx.ToString, currtxtwhLocatorFrom.Text, False)
            End If
            If (currtxtwhLocatorTo IsNot Nothing) Then
                __globalPreset.AddBulkTagValue("whlto_" & idx.ToString, currtxtwhLocatorTo.Text, False)
            End If
        Next idx
        ' The tags added above are stored in one call, with the same key LoadPresets passes to
        ' GetBulkTags.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SKLU", TELTANORClass.UserDiNo, "0001")
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. Any error from SavePresets is caught and
    ''' shown in a message box, so a failed save is reported to the user.
    ''' </summary>
    Private Sub tsmSaveReportPreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSaveReportPreset.Click, tsbSaveReportPreset.Click
        Try
            SavePresets()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. It loads the stored preset and then runs
    ''' the search with the loaded criteria.
    ''' </summary>
    Private Sub tsmRetrieveReportPreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRetrieveReportPreset.Click, tsbRetrieveReportPreset.Click
        Try
            LoadPresets()
            ' The search runs even when LoadPresets found no preset or showed its load error, in
            ' which case it uses whatever criteria are on screen. Any exception from either call
            ' is caught here and not shown.
            tsbSearch_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps IsVisible in step with the form's Visible state each time it changes.
    ''' </summary>
    Private Sub dlgStockLookup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        IsVisible = Me.Visible
    End Sub

End Class
