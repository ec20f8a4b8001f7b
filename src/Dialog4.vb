' Shows one order item in a single-row grid and collects a back-order adjustment for it: a
' quantity, a reason, and whether the quantity is placed on back order or removed from it.
' DisplayOrderItem stores the item in CurrOrderItem. When OK is pressed, ValidateData checks the
' quantity against limits taken from that item and sets AdjustmentFlag and AdjustmentQty. The OK
' handler then builds CurrBackOrderAdjParms from the item, the global district, the server
' software date and the flag, and closes with DialogResult.OK. Cancel closes without touching
' CurrBackOrderAdjParms.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures

Public Class Dialog4

    ''' <summary>
    ''' Must run before OK can succeed, because ValidateData rejects a missing CurrOrderItem; the
    ''' grid is cleared first so it always holds just row 0.
    ''' </summary>
    Public Sub DisplayOrderItem(ByVal item As MasterfileBroker.STORES_ORDR_ITEMRecord)

        Try

            CurrOrderItem = item

            txtQtyAdjusted.Clear()           '  reset the adjusted quantity
            ' Formatted once here so the same text can be reused for the label after the grid is
            ' filled.
            Dim onBackOrderText As String = GetFormattedNumericValue(item.TotalBackOrdered, __DecPrec, 9, True)

            With grdSearchResults
                .ClearGrid()
                .AddRow()
                .SetCellValue(colOrderNo.Index, 0, item.TheOrderRecord.OrderNo)
                .SetCellValue(colLine.Index, 0, item.LineNo)
                .SetCellValue(colSkNo.Index, 0, item.SkNo)
                .SetCellValue(colSkDescription.Index, 0, item.StockShortDescription)
                .SetCellValue(colItemCost.Index, 0, FormatNumericString(item.UnitPrice, "#0.0000"))
                .SetCellValue(colQtyOrd.Index, 0, GetFormattedNumericValue(item.TotalOrdered2, __DecPrec, 9, True))
                .SetCellValue(colOrderCost.Index, 0, FormatNumericString(item.OrderItemCost, "#,##0.00"))
                .SetCellValue(colCancelled.Index, 0, GetFormattedNumericValue(item.TotalCancelled, __DecPrec, 9, True))
                .SetCellValue(colQtyRcvd.Index, 0, GetFormattedNumericValue(item.QtyReceived, __DecPrec, 9, True))
                .SetCellValue(colBalOnOrder.Index, 0, GetFormattedNumericValue(item.BalanceOnOrder, __DecPrec, 9, True))
                .SetCellValue(colOnBackOrder.Index, 0, GetFormattedNumericValue(item.QtyBackOrdered, __DecPrec, 9, True))
                .SetCellValue(colBackOrdersRcvd.Index, 0, GetFormattedNumericValue(item.BackOrderedReceived, __DecPrec, 9, True))
                ' This column shows TotalBackOrdered, while colOnBackOrder above shows the
                ' separate QtyBackOrdered field.
                .SetCellValue(Column1.Index, 0, GetFormattedNumericValue(item.TotalBackOrdered, __DecPrec, 9, True))
            End With

            ' The label's Tag holds the fixed caption, so repeated calls rebuild the text instead
            ' of appending to it.
            lblOnBackOrder.Text = CStr(lblOnBackOrder.Tag) & onBackOrderText


            ' Removal is only possible when something is back-ordered; with none, the place option
            ' is forced so a disabled button cannot stay checked.
            rbRemoveFromBO.Enabled = item.TotalBackOrdered > 0
            If Not rbRemoveFromBO.Enabled Then
                rbPlaceOnBO.Checked = True
            End If


            txtQtyAdjusted.Focus()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' On failed validation the dialog stays open with focus on the quantity box; otherwise the
    ''' request is built and the dialog closes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ''  validate all the data
        If Not Me.ValidateData() Then
            Try
                txtQtyAdjusted.Focus()
                Exit Sub
            Catch ex As Exception

            End Try
        End If


        ''  we are now ready to prepare the request parameters
        Dim qtyToAdjust As Double = 0
        Dim remarks As String = txtReason.Text
        ' ValidateData has already rejected zero or unparsable text, so this parse yields the same
        ' positive quantity it checked.
        Double.TryParse(txtQtyAdjusted.Text, qtyToAdjust)
        ' The effective date comes from the server's software date for the user's year, not from
        ' the local clock.
        Dim chgEffDate As Date = GlobalServerCalls.GetSoftwareDate(TELTANORNetBase.TELTANORClass.UserYear).SoftwareDate

        CurrBackOrderAdjParms = New MasterfileBroker.AdjustOrderItemBackOrderRequestParms( _
            __GlobalDistrict.DistNo, CurrOrderItem.WhNo, CurrOrderItem.YrNo, CurrOrderItem.OrderNo, _
            CurrOrderItem.LineNo, CurrOrderItem.SkNo, qtyToAdjust, remarks, chgEffDate, AdjustmentFlag)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without building a request, so CurrBackOrderAdjParms keeps whatever value it had.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Adjustment parameters"

    Private _adjustmentFlag As String = "D"
    Public Property AdjustmentFlag() As String
        Get
            Return _adjustmentFlag
        End Get
        Set(ByVal value As String)
            _adjustmentFlag = value
        End Set
    End Property

    Private _adjustmentQty As Double = 0
    Public Property AdjustmentQty() As Double
        Get
            Return _adjustmentQty
        End Get
        Set(ByVal value As Double)
            _adjustmentQty = value
        End Set
    End Property

    ''' <summary>
    ''' Filled only by the OK handler after validation passes.
    ''' </summary>
    Private _currBackOrderAdjParms As MasterfileBroker.AdjustOrderItemBackOrderRequestParms = Nothing
    Public Property CurrBackOrderAdjParms() As MasterfileBroker.AdjustOrderItemBackOrderRequestParms
        Get
            Return _currBackOrderAdjParms
        End Get
        Set(ByVal value As MasterfileBroker.AdjustOrderItemBackOrderRequestParms)
            _currBackOrderAdjParms = value
        End Set
    End Property

    Private _currOrderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
    Public Property CurrOrderItem() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            Return _currOrderItem
        End Get
        Set(ByVal value As MasterfileBroker.STORES_ORDR_ITEMRecord)
            _currOrderItem = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' When focus leaves, the text is reformatted to __DecPrec within the box's MaxLength; blank
    ''' text is left as is, and text that fails to parse becomes a formatted zero.
    ''' </summary>
    Private Sub txtQtyAdjusted_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQtyAdjusted.Validating

        Try

            Dim strAdjustedQty As String = txtQtyAdjusted.Text
            If String.IsNullOrEmpty(Trim(strAdjustedQty)) Then
                Exit Sub
            End If

            Dim adjustedQty As Double = 0
            Double.TryParse(strAdjustedQty, adjustedQty)
            strAdjustedQty = GetFormattedNumericValue(adjustedQty, __DecPrec, txtQtyAdjusted.MaxLength, True)
            txtQtyAdjusted.Text = strAdjustedQty

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; an exception lands in the empty Catch and the
    ''' function returns the default False.
    ''' </summary>
    Private Function ValidateData() As Boolean

        Try

            If CurrOrderItem Is Nothing Then
                MsgBox("Order item not selected", MsgBoxStyle.Critical, "No order item")
                Return False
            End If

            Dim qtyToAdjust As Double = 0
            Double.TryParse(txtQtyAdjusted.Text, qtyToAdjust)
            ' Both empty and unparsable input give 0 here, so both are rejected with the same
            ' message.
            If qtyToAdjust <= 0 Then
                MsgBox("Please enter a positive adjustment quantity", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If

            ''  if this is to remove from backorders, validate against the total backorders made
            If rbRemoveFromBO.Checked Then
                ' For example, with 10 units back-ordered and 12 entered, the excess is 2 and the
                ' message reports the limit of 10.
                If qtyToAdjust > Me.AdjustmentLimit Then
                    Dim excessQty As Double = qtyToAdjust - Me.AdjustmentLimit
                    ' Two decimals when __IsQDBI and whole numbers otherwise, matching how the
                    ' constructor sets up the quantity box.
                    Dim decPrec As Integer = IIf(__IsQDBI, 2, 0)
                    Dim adjLimit As String = GetFormattedNumericValue(Me.AdjustmentLimit, decPrec, txtQtyAdjusted.MaxLength, True)
                    Dim excessAdjQty As String = GetFormattedNumericValue(excessQty, decPrec, txtQtyAdjusted.MaxLength, True)
                    MsgBox("Adjustment amount exceeds allowable quantity (" & adjLimit & ") by " & excessAdjQty, _
                           MsgBoxStyle.Critical, "Invalid input")
                    Return False
                End If
            Else
                ' Only the balance that is not already back-ordered can be placed on back order;
                ' for example, a balance of 50 with 20 back-ordered allows at most 30.
                Dim maxQtyToOrder As Double = CurrOrderItem.BalanceOnOrder - CurrOrderItem.TotalBackOrdered
                If qtyToAdjust > maxQtyToOrder Then
                    Dim excessQty As Double = qtyToAdjust - maxQtyToOrder
                    Dim decPrec As Integer = IIf(__IsQDBI, 2, 0)
                    Dim adjLimit As String = GetFormattedNumericValue(maxQtyToOrder, decPrec, txtQtyAdjusted.MaxLength, True)
                    Dim excessAdjQty As String = GetFormattedNumericValue(excessQty, decPrec, txtQtyAdjusted.MaxLength, True)
                    MsgBox("Adjustment amount exceeds allowable quantity (" & adjLimit & ") by " & excessAdjQty, _
                           MsgBoxStyle.Critical, "Invalid input")
                    Return False
                End If
            End If

            ''  set the adjustment parameters
            AdjustmentFlag = IIf(rbPlaceOnBO.Checked, "I", "D")
            ' The flag was set just above; it and this quantity are stored only after all limit
            ' checks have passed.
            AdjustmentQty = qtyToAdjust
            Return True

        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Returns 0 with no item, so any positive removal quantity fails the limit check.
    ''' </summary>
    Private ReadOnly Property AdjustmentLimit() As Double
        Get
            If CurrOrderItem Is Nothing Then
                Return 0
            End If
            Return CurrOrderItem.TotalBackOrdered
        End Get
    End Property

    ''' <summary>
    ''' Puts focus back on the quantity box each time the form becomes active, not only on first
    ''' show.
    ''' </summary>
    Private Sub Dialog4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            txtQtyAdjusted.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Picks the remove option whenever DisplayOrderItem left it enabled, and otherwise falls back
    ''' to placing on back order.
    ''' </summary>
    Private Sub Dialog4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            If rbRemoveFromBO.Enabled Then
                rbRemoveFromBO.Checked = True
            Else
                rbPlaceOnBO.Checked = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' With __IsQDBI the box takes up to 12 characters of decimals at 2 places; otherwise
            ' it takes up to 9 characters of positive whole numbers.
            If __IsQDBI Then
                With txtQtyAdjusted
                    .MaxLength = 12
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.DecimalsOnly
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With txtQtyAdjusted
                    .MaxLength = 9
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.PositiveIntegersOnly
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
