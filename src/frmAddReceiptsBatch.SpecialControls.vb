' Tracks the editing controls that the order-items grid hands out for each row, and turns cell
' edits into per-row change registrations on a change-counter object. SpecialControlsInfo keeps an
' array of SpecialControls indexed by grid row, recolours those controls, and validates the date
' picker and the order-to-issue ratio text box through Validated handlers that it attaches itself.
' grdOrderItems_CellValidated does the same per-column bookkeeping for ordinary cells and, for
' quantity, price, handling, tax and ratio columns, reruns the amount calculation and stores the
' results back on the row's Tag record. Both paths rely on each grid row's Tag holding a
' STORES_ORDR_ITEMRecord whose original values serve as the baseline for "changed".
Imports System.Drawing
Imports TELTANORSystem.GUI.Controls
Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

#Region "Special Controls and Counters Info"

    ''' <summary>
    ''' Row-indexed registry of editing controls, bound to one grid and one ChangeCountersInfo; the
    ''' validation handlers report into that ChangeCountersInfo and read row records from that grid.
    ''' </summary>
    Public Class SpecialControlsInfo
        Implements ICloneable
        ''' <summary>
        ''' Indexed by grid row; Nothing until the first Add, and slots for rows never added stay
        ''' Nothing after the array grows.
        ''' </summary>
        Private _items() As SpecialControls
        Public Property TheGrid As TELTANORGridNET
        Public Property CurrChangeCountersInfo As ChangeCountersInfo
        Public Sub New(thegrid As TELTANORGridNET, CCInfo As ChangeCountersInfo)
            Me.TheGrid = thegrid
            CurrChangeCountersInfo = CCInfo
        End Sub
        ''' <summary>
        ''' Each single-control overload passes Nothing for the other two control kinds, so the
        ''' five-argument Add updates only the slot field that was given.
        ''' </summary>
        Public Sub Add(ByVal rowIdx As Integer, colIDx As Integer, combo As DataGridViewComboBoxEditingControl)
            Add(rowIdx, colIDx, combo, Nothing, Nothing)
        End Sub
        Public Sub Add(ByVal rowIdx As Integer, colIDx As Integer, dtp As TELTANORDateTimePicker2EditingControl)
            Add(rowIdx, colIDx, Nothing, dtp, Nothing)
        End Sub
        Public Sub Add(ByVal rowIdx As Integer, colIDx As Integer, ratioUoo2UOItxt As DataGridViewTextBoxEditingControl)
            Add(rowIdx, colIDx, Nothing, Nothing, ratioUoo2UOItxt)
        End Sub
        ''' <summary>
        ''' Stores or merges the given controls into the slot for rowIdx, growing the array as
        ''' needed, then re-wires the Validated handlers of whatever date picker and ratio text box
        ''' that slot now holds. For example, with slots 0..2 filled, adding row 5 grows the array
        ''' to 0..5, leaves slots 3 and 4 as Nothing and fills slot 5.
        ''' </summary>
        Public Sub Add(ByVal rowIdx As Integer, colIDx As Integer, combo As DataGridViewComboBoxEditingControl, dtp As TELTANORDateTimePicker2EditingControl, ratioUOO2UOItxt As DataGridViewTextBoxEditingControl)
            Dim boundaryIdx As Integer
            ' A call with no control at all is ignored and does not create a slot.
            If combo Is Nothing AndAlso dtp Is Nothing AndAlso ratioUOO2UOItxt Is Nothing Then Exit Sub
            If _items Is Nothing Then
                ' The first allocation is sized to rowIdx, so lower rows exist as empty slots.
                ReDim _items(rowIdx)
                Dim item As SpecialControls = Nothing
                item = New SpecialControls(combo, dtp, ratioUOO2UOItxt)
                _items(rowIdx) = item
            Else
                boundaryIdx = _items.GetUpperBound(0)
                If rowIdx > boundaryIdx Then
                    ReDim Preserve _items(rowIdx)
                    Dim item As SpecialControls = Nothing
                    item = New SpecialControls(combo, dtp, ratioUOO2UOItxt)
                    _items(rowIdx) = item
                Else
                    ' An existing slot keeps its other controls: only non-Nothing arguments
                    ' overwrite, so a combo and a date picker added in separate calls end up in
                    ' the same entry.
                    Dim item As SpecialControls = _items(rowIdx)
                    If item Is Nothing Then
                        item = New SpecialControls(combo, dtp, ratioUOO2UOItxt)
                        _items(rowIdx) = item
                    End If
                    With item
                        If combo IsNot Nothing Then .TheCombo = combo
                        If dtp IsNot Nothing Then .TheDatePicker = dtp
                        If ratioUOO2UOItxt IsNot Nothing Then .TheRatioUOO2UOITextBox = ratioUOO2UOItxt
                    End With
                End If
            End If
            ' The handler is removed before it is added so that repeated Add calls for the same
            ' control never stack subscriptions, and it stays detached when the column is
            ' read-only. Removing a handler that was never attached is a no-op in VB.
            If _items(rowIdx).TheDatePicker IsNot Nothing Then
                RemoveHandler _items(rowIdx).TheDatePicker.Validated, AddressOf HandleDatePickerValidation
                ' colIDx is used only for this read-only test; the slot itself is keyed by row
                ' alone.
                If Not TheGrid.Columns(colIDx).ReadOnly Then
                    AddHandler _items(rowIdx).TheDatePicker.Validated, AddressOf HandleDatePickerValidation
                End If
            End If
            If _items(rowIdx).TheRatioUOO2UOITextBox IsNot Nothing Then
                RemoveHandler _items(rowIdx).TheRatioUOO2UOITextBox.Validated, AddressOf HandleRatioUOOUOIValidation
                If Not TheGrid.Columns(colIDx).ReadOnly Then
                    AddHandler _items(rowIdx).TheRatioUOO2UOITextBox.Validated, AddressOf HandleRatioUOOUOIValidation
                End If
            End If
        End Sub
        ''' <summary>
        ''' Drops every tracked control; the next Add starts a fresh array.
        ''' </summary>
        Public Sub Reset()
            _items = Nothing
        End Sub
        ''' <summary>
        ''' Quietly does nothing for rows past the array, rows with no slot, or slots without a
        ''' combo; a negative rowIdx throws and the empty Catch absorbs it.
        ''' </summary>
        Public Sub SetComboBackColor(rowIdx As Integer, c As Color)
            Try
                If _items Is Nothing Then Exit Sub
                If rowIdx >= _items.Length Then Exit Sub
                Dim item As SpecialControls
                item = _items(rowIdx)
                If item IsNot Nothing Then
                    If item.TheCombo IsNot Nothing Then item.TheCombo.BackColor = c
                End If
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Colours the picker's DateTextBox rather than the picker itself, with the same silent
        ''' guards as SetComboBackColor.
        ''' </summary>
        Public Sub SetDatePickerBackColor(rowIdx As Integer, c As Color)
            Try
                If _items Is Nothing Then Exit Sub
                If rowIdx >= _items.Length Then Exit Sub
                Dim item As SpecialControls
                item = _items(rowIdx)
                If item IsNot Nothing Then
                    If item.TheDatePicker IsNot Nothing Then item.TheDatePicker.DateTextBox.BackColor = c
                End If
            Catch ex As Exception

            End Try
        End Sub
#Region "Validations"
        ''' <summary>
        ''' Runs after an editable date picker loses focus. A date that isZeroDate accepts is
        ''' replaced on screen by __GlobalSoftwareDate. The RcvDate counter is then registered as
        ''' changed only when the date differs from __GlobalSoftwareDate, and is reset otherwise.
        ''' </summary>
        Private Sub HandleDatePickerValidation(sender As Object, e As EventArgs)
            Try
                Dim dtp = CType(sender, TELTANORDateTimePicker2EditingControl)
                Dim d = dtp.DateOnScreen
                If isZeroDate(d) Then
                    dtp.Value = __GlobalSoftwareDate
                    d = __GlobalSoftwareDate
                End If
                ' The row index comes from the control's Name, so Name must hold the row number as
                ' digits; otherwise the conversion throws and no change is registered.
                Dim rowIdx = Convert.ToInt32(dtp.Name)
                If d <> __GlobalSoftwareDate Then
                    CurrChangeCountersInfo.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.RcvDate, True)
                Else
                    CurrChangeCountersInfo.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.RcvDate, True)
                End If
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Validates and normalises the ratio text typed as "UOO:UOI". The text is compared with
        ''' the row record's own RatioUOO:RatioUOI, and both the text box and grid column 25 receive
        ''' either the normalised ratio or the original one. The Finally block registers RatioOrdIss
        ''' as changed only when a new ratio was written; every early exit, including an unchanged
        ''' value or a missing record, resets it.
        ''' </summary>
        Private Sub HandleRatioUOOUOIValidation(sender As Object, e As EventArgs)
            Dim result = False
            Dim rowIdx As Integer
            Try
                ' Ends and commits the grid edit before the text box and column 25 are rewritten
                ' below.
                TheGrid.EndEdit()
                TheGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Dim txt = TryCast(sender, DataGridViewTextBoxEditingControl)
                Dim ostr As String
                rowIdx = Convert.ToInt32(txt.Name)
                ' A row whose Tag is not a record exits here, and the Finally block still resets
                ' the counter for that row.
                Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = CType(TheGrid.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                If ri Is Nothing Then Exit Sub
                ' Baseline text, e.g. "2:1" for RatioUOO 2 and RatioUOI 1; an entry equal to it
                ' after trimming counts as no change.
                ostr = Trim(ri.RatioUOO.ToString) & ":" & Trim(ri.RatioUOI.ToString)
                Dim curtxt = Trim(txt.Text)
                If curtxt = ostr Then Exit Sub
                ' Blank input restores the baseline instead of being treated as an error.
                If String.IsNullOrEmpty(curtxt) Then
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    result = False
                    Exit Sub
                End If
                'Do the validation here 
                Dim iidx As Integer = curtxt.IndexOf(":")
                If iidx < 0 Then
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    result = False
                    Exit Sub
                End If
                Dim liidx As Integer = curtxt.LastIndexOf(":")
                ' More than one colon (for instance "2:1:3") restores the baseline; after this
                ' check Split yields exactly two parts.
                If iidx <> liidx Then
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    Exit Sub
                End If
                Dim sp = Split(curtxt, ":")
                Dim vUOO As Double = 0
                Dim vUOI As Double = 0
                ' Each side must parse as a Double; "a:2" or "2:" restores the baseline.
                If Not Double.TryParse(sp(0), vUOO) Then
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    result = False
                    Exit Sub
                End If
                If Not Double.TryParse(sp(1), vUOI) Then
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    result = False
                    Exit Sub
                End If
                'UOO RatioUOO 
                'UOI RatioUOI
                Dim vUOO_out As Double = ri.RatioUOO
                Dim vUOI_out As Double = ri.RatioUOI
                Dim sUOO As String = String.Empty
                Dim sUOI As String = String.Empty
                Const DefaultOutputFieldWidth = 10
                ' Rules: both sides <= 0 keeps the stored ratio; UOO <= 0 with UOI > 1 becomes
                ' 1:UOI ("0:4" gives 1:4); UOO <= 0 with 0 < UOI <= 1 keeps the stored UOO with
                ' the typed UOI; UOO > 1 forces UOI to 1 ("3:5" gives 3:1); UOO = 1 keeps a
                ' positive UOI or falls back to the stored one.
                If vUOO <= 0 Then '' <=0
                    If vUOI <= 0 Then '' <=0 <=0
                        sUOO = GetFormattedNumericValue(vUOO_out, __DecPrec, DefaultOutputFieldWidth, True)
                        sUOI = GetFormattedNumericValue(vUOI_out, __DecPrec, DefaultOutputFieldWidth, True)
                    ElseIf vUOI > 1 Then '' <=0 >1
                        sUOO = GetFormattedNumericValue(1, __DecPrec, DefaultOutputFieldWidth, True)
                        sUOI = GetFormattedNumericValue(vUOI, __DecPrec, DefaultOutputFieldWidth, True)
                    Else
                        sUOO = GetFormattedNumericValue(vUOO_out, __DecPrec, DefaultOutputFieldWidth, True)
                        sUOI = GetFormattedNumericValue(vUOI, __DecPrec, DefaultOutputFieldWidth, True)
                    End If
                ElseIf vUOO > 1 Then
                    sUOO = GetFormattedNumericValue(vUOO, __DecPrec, DefaultOutputFieldWidth, True)
                    sUOI = GetFormattedNumericValue(1, __DecPrec, DefaultOutputFieldWidth, True)
                ElseIf vUOO = 1 Then
                    sUOO = GetFormattedNumericValue(vUOO, __DecPrec, DefaultOutputFieldWidth, True)
                    If vUOI <= 0 Then
                        sUOI = GetFormattedNumericValue(vUOI_out, __DecPrec, txt.MaxLength, True)
                    Else
                        sUOI = GetFormattedNumericValue(vUOI, __DecPrec, txt.MaxLength, True)
                    End If
                Else
                    txt.Text = ostr
                    TheGrid.Item(25, rowIdx).Value = ostr
                    result = False
                    Exit Sub
                End If
                ' Both parts pass through GetFormattedNumericValue with __DecPrec, so the stored
                ' text is the formatted form, not the raw entry.
                Dim ns = sUOO & ":" & sUOI
                txt.Text = ns
                TheGrid.Item(25, rowIdx).Value = ns
                result = True
            Catch ex As Exception

            Finally
                If result Then
                    CurrChangeCountersInfo.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.RatioOrdIss, True)
                Else
                    CurrChangeCountersInfo.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.RatioOrdIss, True)
                End If
            End Try
        End Sub
#End Region
        ''' <summary>
        ''' The copy gets its own clone of the change counters but is assigned the same _items
        ''' array, so slot updates made in place by Add are seen by both. A later ReDim Preserve or
        ''' Reset on one of them gives that one its own reference.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim info As New SpecialControlsInfo(TheGrid, CType(CurrChangeCountersInfo.Clone(), ChangeCountersInfo))
            info._items = Me._items
            Return info
        End Function
    End Class

    ''' <summary>
    ''' Per-row holder for up to three grid editing controls; any of them may be Nothing.
    ''' </summary>
    Public Class SpecialControls
        Public Property TheCombo As DataGridViewComboBoxEditingControl
        Public Property TheDatePicker As TELTANORDateTimePicker2EditingControl
        Public Property TheRatioUOO2UOITextBox As DataGridViewTextBoxEditingControl
        Public Sub New(combo As DataGridViewComboBoxEditingControl,
                       dtp As TELTANORDateTimePicker2EditingControl,
                       ratioUOO2UOItxt As DataGridViewTextBoxEditingControl)
            TheCombo = combo
            TheDatePicker = dtp
            TheRatioUOO2UOITextBox = ratioUOO2UOItxt
        End Sub
        Public Sub New(combo As DataGridViewComboBoxEditingControl)
            Me.New(combo, Nothing, Nothing)
        End Sub
        Public Sub New(dtp As TELTANORDateTimePicker2EditingControl)
            Me.New(Nothing, dtp, Nothing)
        End Sub
        Public Sub New(ratioUOO2UOItxt As DataGridViewTextBoxEditingControl)
            Me.New(Nothing, Nothing, ratioUOO2UOItxt)
        End Sub
    End Class

#End Region

#Region "Grid"

    ''' <summary>
    ''' Per-column change tracking for grdOrderItems. Each case compares the validated cell value
    ''' with a baseline from the row's record, user security settings or a combo box, then registers
    ''' or resets the matching change counter. Skip-line toggles also reset the row's values and
    ''' lock or unlock it. Failures in any case are swallowed by the empty Catch.
    ''' </summary>
    Private Sub grdOrderItems_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles grdOrderItems.CellValidated
        Try
            Dim rowIdx = e.RowIndex
            Dim colIdx = e.ColumnIndex
            ' Header and row-header events carry negative indices and are ignored.
            If rowIdx < 0 OrElse colIdx < 0 Then Exit Sub
            grdOrderItems.EndEdit() 'This line is added to restore the style to the right value
            Dim strvalue As String = String.Empty
            Select Case colIdx
                ' Column 11 is the skip-line flag: a set flag restores row defaults and locks the
                ' row before registering the change, and a cleared flag resets the counter and
                ' unlocks the row.
                Case 11
                    'CHANGE DEFAULTS
                    'REGISTER CHANGE
                    Dim skipline = CBool(grdOrderItems(colIdx, rowIdx).Value)
                    If skipline Then
                        RestoreDefaultValuesForRow(rowIdx)
                        LockEntryForRow(rowIdx)
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.SkipLine, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.SkipLine, True)
                        UnlockEntryForRow(rowIdx)
                    End If
                Case 12
                    'Affect GL 
                    'Register change here 
                    Dim vAffect = CBool(grdOrderItems(colIdx, rowIdx).Value)
                    ' The baseline is true when the security setting AffectGL is "Y" or "C"; any
                    ' other value makes false the default.
                    Dim defaultAffectGL = UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y" OrElse UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C"
                    If vAffect <> defaultAffectGL Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.AffectGL, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.AffectGL, True)
                    End If
                Case 13
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    ' The default comes from the tag of the second item in cmbCalcCUP, so with one
                    ' item or none nothing is registered. A tag of "1" maps to "B" and any other
                    ' tag to "A"; for example, tag "1" and a cell value of "A" registers a change.
                    If cmbCalcCUP.ListCount <= 1 Then Exit Sub
                    Dim defaultCUP As String = CStr(cmbCalcCUP.ListItemTag(1))
                    defaultCUP = CStr(IIf(defaultCUP = "1", "B", "A"))
                    If strvalue <> defaultCUP Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.UseCUP, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.UseCUP, True)
                    End If
                Case 14
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vQtyToRcv As Double = 0
                    ' A failed parse leaves vQtyToRcv at 0, so non-numeric text is compared as
                    ' zero against BalanceOnOrder.
                    Double.TryParse(strvalue, vQtyToRcv)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    Dim vOriginalData = ri.BalanceOnOrder
                    Dim autocal = UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch
                    If vQtyToRcv <> vOriginalData Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyToRcv, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyToRcv, True)
                    End If
                    ' After registering, the amounts are recalculated and the returned extended
                    ' price, quantity to issue and net value are kept on the record as its Default
                    ' values.
                    Dim rcvAmts = UpdateExtPriceNetValueAndQtyRcvdToIssue(rowIdx, True,
                                                                          autocal, True, True,
                                                                          True, True, False)
                    If rcvAmts IsNot Nothing Then
                        ri.DefaultExtPrice = rcvAmts.ExtendedPrice
                        ri.DefaultQtyToIssue = rcvAmts.QtyToIssue
                        ri.DefaultNetValue = rcvAmts.NetValue
                    End If
                Case 15
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vUnitPrice As Double = 0
                    Double.TryParse(strvalue, vUnitPrice)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    ' The unit price baseline is the record's UnitPrice; the recalculation is
                    ' called with the same flags as for quantity to receive.
                    Dim vOriginalData = ri.UnitPrice
                    Dim autocal = UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch
                    If vUnitPrice <> vOriginalData Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.UnitPrice, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.UnitPrice, True)
                    End If
                    Dim rcvAmts = UpdateExtPriceNetValueAndQtyRcvdToIssue(rowIdx, True,
                                                                          autocal, True, True,
                                                                          True, True, False)
                    If rcvAmts IsNot Nothing Then
                        ri.DefaultExtPrice = rcvAmts.ExtendedPrice
                        ri.DefaultQtyToIssue = rcvAmts.QtyToIssue
                        ri.DefaultNetValue = rcvAmts.NetValue
                    End If
                Case 18
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vHandling As Double = 0
                    Double.TryParse(strvalue, vHandling)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    ' Handling is compared with DefaultHandling on the record, and the
                    ' recalculation is called with a different flag set from the quantity and
                    ' price columns.
                    Dim vOriginalData = ri.DefaultHandling
                    Dim autocal = UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch
                    If vHandling <> vOriginalData Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.Handling, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.Handling, True)
                    End If
                    Dim rcvAmts = UpdateExtPriceNetValueAndQtyRcvdToIssue(rowIdx, False,
                                                                          autocal, True, False,
                                                                          True, False, False)
                    If rcvAmts IsNot Nothing Then
                        ri.DefaultExtPrice = rcvAmts.ExtendedPrice
                        ri.DefaultQtyToIssue = rcvAmts.QtyToIssue
                        ri.DefaultNetValue = rcvAmts.NetValue
                    End If
                Case 19
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vTax As Double = 0
                    Double.TryParse(strvalue, vTax)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    ' Tax is compared with DefaultTax; its recalculation flags differ from
                    ' handling only in the fifth and sixth arguments.
                    Dim vOriginalData = ri.DefaultTax
                    Dim autocal = UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch
                    If vTax <> vOriginalData Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.Tax, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.Tax, True)
                    End If
                    Dim rcvAmts = UpdateExtPriceNetValueAndQtyRcvdToIssue(rowIdx, False,
                                                                          autocal, True, False,
                                                                          False, True, False)
                    If rcvAmts IsNot Nothing Then
                        ri.DefaultExtPrice = rcvAmts.ExtendedPrice
                        ri.DefaultQtyToIssue = rcvAmts.QtyToIssue
                        ri.DefaultNetValue = rcvAmts.NetValue
                    End If
                Case 21
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vQtyDmg As Double = 0
                    Double.TryParse(strvalue, vQtyDmg)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    ' Damaged quantity only registers or resets its counter; no amounts are
                    ' recalculated for it.
                    Dim vOriginalData = ri.QtyDamaged
                    If vQtyDmg <> vOriginalData Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyDmg, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyDmg, True)
                    End If
                Case 22
                    strvalue = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If String.IsNullOrEmpty(strvalue) Then Exit Sub
                    Dim vQtyBOrd As Double = 0
                    Double.TryParse(strvalue, vQtyBOrd)
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    ' TotalBackOrdered is the pending back-order total checked against negative
                    ' entries; QtyBackOrdered is the baseline for the change comparison.
                    Dim TotalBOrderdQty = ri.TotalBackOrdered
                    Dim BOrderdQty = ri.QtyBackOrdered
                    Dim isbordcolreadonly = grdOrderItems.Columns(22).ReadOnly
                    ' Example: TotalBackOrdered 5 with an entry of -7 gives 5 + -7 = -2, so the
                    ' user is warned and the cell is put back to QtyBackOrdered. An entry of -3
                    ' gives 2 and is accepted. A read-only column skips the check.
                    If Not isbordcolreadonly AndAlso vQtyBOrd < 0 AndAlso TotalBOrderdQty + vQtyBOrd < 0 Then
                        '' it is editable AndAlso vqtybored<0 AndAlso totalbordered+vqtybord<0
                        ''              when user set vqtybord<0 and already pending backorder qty is not enough to be received
                        Dim errMsg = "The value entered for back order quantity will cause remaining back order quantity to be negative." &
                                     " Please correct the back order quantity."
                        MsgBox(errMsg, MsgBoxStyle.Critical, "BO Qty Check")
                        'Since current value is invalid, , reset it to original value 
                        grdOrderItems.SetCellValue(colIdx, rowIdx, GetFormattedNumericValue(ri.QtyBackOrdered, __DecPrec, 9, True))
                        grdOrderItems.EndEdit()
                        ' Resetting vQtyBOrd to the baseline makes the comparison below reset the
                        ' counter for a rejected entry.
                        vQtyBOrd = ri.QtyBackOrdered
                    End If
                    If vQtyBOrd <> BOrderdQty Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyBOrd, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.QtyBOrd, True)
                    End If
                Case 23
                    ' Back-order reasons are tracked only while that column is editable; any
                    ' non-empty text counts as a change and empty text resets it.
                    If grdOrderItems.Columns(colIdx).ReadOnly Then Exit Sub
                    Dim str = TryCast(grdOrderItems(colIdx, rowIdx).Value, String)
                    If Not String.IsNullOrEmpty(str) Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.BOReason, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.BOReason, True)
                    End If
                ' Column 25 is the ratio cell that HandleRatioUOOUOIValidation rewrites. This case
                ' registers nothing itself and only reruns the amount calculation, with the
                ' auto-calculate flag always False here.
                Case 25
                    'Handle ratio UOO UOI
                    Dim ri As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If ri Is Nothing Then Exit Sub
                    CurrChangeCounters.HasChanged(rowIdx, ChangeCounters.ChangeCounterIndex.RatioOrdIss)
                    Dim rcvAmts = UpdateExtPriceNetValueAndQtyRcvdToIssue(rowIdx, True,
                                                                          False, True,
                                                                          True, True,
                                                                          True, False)
                    If rcvAmts IsNot Nothing Then
                        ri.DefaultExtPrice = rcvAmts.ExtendedPrice
                        ri.DefaultQtyToIssue = rcvAmts.QtyToIssue
                        ri.DefaultNetValue = rcvAmts.NetValue
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears lastKey when the form closes, so no key survives into a later opening of the form.
    ''' </summary>
    Private Sub frmAddReceiptsBatch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        lastKey = String.Empty
    End Sub

    ''' <summary>
    ''' Marks selected rows by painting cells 9 and 10 light green and returns other rows to the
    ''' normal or alternating row colour, chosen by row-index parity. It then clears the selection
    ''' so only that colouring remains visible.
    ''' </summary>
    Private Sub grdOrderItems_SelectionChanged(sender As Object, e As EventArgs) Handles grdOrderItems.SelectionChanged
        Try
            ' The handler detaches itself because ClearSelection below raises SelectionChanged
            ' again; it is reattached once the repaint is done.
            RemoveHandler grdOrderItems.SelectionChanged, AddressOf grdOrderItems_SelectionChanged
            For Each r As DataGridViewRow In grdOrderItems.Rows
                If r.Selected Then
                    r.Cells(9).Style.BackColor = Color.LightGreen
                    r.Cells(10).Style.BackColor = Color.LightGreen
                Else
                    If r.Index Mod 2 = 0 Then
                        r.Cells(9).Style.BackColor = grdOrderItems.DefaultCellStyle.BackColor
                        r.Cells(10).Style.BackColor = grdOrderItems.DefaultCellStyle.BackColor
                    Else
                        r.Cells(9).Style.BackColor = grdOrderItems.AlternatingRowsDefaultCellStyle.BackColor
                        r.Cells(10).Style.BackColor = grdOrderItems.AlternatingRowsDefaultCellStyle.BackColor
                    End If
                End If
            Next
            grdOrderItems.ClearSelection()
            AddHandler grdOrderItems.SelectionChanged, AddressOf grdOrderItems_SelectionChanged
        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
