' Manages order-item entry on the orders form. It formats and checks the quantity, unit price, tax
' and handling fields, computes the item cost either locally or through server calls, and rolls
' the encumbered order cost, tax and handling into the order total. The quantity and price
' Validated events run stock checks before the local cost calculation, while the tax and handling
' events go straight to UpdateTaxAndOrderTotal. That method reads the order cost back from
' lblOrderCost, so UpdateOrderCost must fill that label first. Stock numbers arrive by typing,
' drag-drop or the lookup dialog callback, and the Enter key triggers the add-item action.
Imports System.Windows.Forms.ToolStripMenuItem
Imports VB = Microsoft.VisualBasic

Imports MasterfileBroker
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Dialogs
Imports TELTANORSystem.GUI.Forms

Partial Public Class frmOrdersInfo
    Inherits frmMasterfileMaintenanceFormBase


    ''' <summary>
    ''' Reformats non-blank quantity text using the text box's own MoneyPrecision and MaxLength, so
    ''' the value is normalised before the Validated handlers parse it; blank text is left alone.
    ''' </summary>
    Private Sub txtQtyOrdered_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtQtyOrdered.Validating
        Try
            Dim txtNumeric As TELTANORTextBox = TryCast(sender, TELTANORTextBox)


            If Not String.IsNullOrEmpty(Trim(txtNumeric.Text)) Then
                txtNumeric.Text = GetFormattedNumericValue(txtNumeric.Text, txtNumeric.MoneyPrecision, txtNumeric.MaxLength, True)
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shared by quantity and unit price: the cost is only recomputed once a stock item is chosen,
    ''' is not already on the order and is not deactivated; each failed check moves focus back to
    ''' the stock number instead.
    ''' </summary>
    Private Sub HandleQtyOrderedValidated(sender As Object, e As System.EventArgs) Handles txtQtyOrdered.Validated, txtUnitPrice.Validated

        Try
            If (IsDeleteMode = True) Then Exit Sub

            Dim txtNum As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If txtNum Is Nothing Then Exit Sub

            If (txtNum.Editable = False) Then Exit Sub

            ' Without a selected stock item, the stock buttons and every dependent field and label
            ' are reset so no quantity, price or cost is left over from an earlier item.
            If Me.CurrStockItem Is Nothing Then
                Me.DisplayStatus("Please specify the stock item")
                tsbInspectStock.Enabled = False
                tsbTrackStock.Enabled = False
                txtStockNo.Clear()
                txtQtyOrdered.Clear()
                txtUnitPrice.Clear()
                lblUOO.Text = Nothing
                lblOrderItemCost.Text = Nothing
                txtStockNo.Focus()
                Exit Sub
            End If

            If (CheckDuplicateStockNumber(Me.CurrStockItem.SkNo) = True) Then
                Me.DisplayStatus("An order item with this stock number has already been added.")
                txtStockNo.Focus()
                Exit Sub
            End If


            If (Me.CurrStockItem.Deactivated = True) Then
                DisplayStatus("This stock item is deactivated and can't be selected")
                txtStockNo.Focus()
                Exit Sub
            End If

            UpdateOrderItemCostNoServerCall(sender, e)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shared by tax and handling charge; only the tax box gets a range check, because its value is
    ''' a percentage between 0 and 100.
    ''' </summary>
    Private Sub HandleTaxValidated(sender As Object, e As System.EventArgs) Handles txtTax.Validated, txtHandlingCharge.Validated
        Try
            If (IsDeleteMode = True) Then Exit Sub

            Dim txtNum As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If txtNum Is Nothing Then Exit Sub

            If (txtNum.Editable = False) Then Exit Sub

            If (sender Is txtTax) Then

                Dim TaxAmt As Double = 0

                ' Text that does not parse leaves TaxAmt at 0, so it passes the range check and
                ' counts as no tax.
                Double.TryParse(txtTax.Text, TaxAmt)

                If (TaxAmt < 0 OrElse TaxAmt > 100) Then
                    Me.DisplayStatus("Invalid tax rate")
                    txtNum.Clear()
                    ' After Clear the text is empty and parses as 0, so this recursive call passes
                    ' the check and ends after one level, recomputing the totals with zero tax.
                    HandleTaxValidated(sender, e)
                    Exit Sub

                End If
            End If

            UpdateTaxAndOrderTotal(sender, e)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Computes the item cost on the client as quantity × price and shows it with 2 decimals; for
    ''' example quantity 3 and price 2.5 display as 7.50. Unparsable values count as 0, and a zero
    ''' price still yields a 0.00 cost.
    ''' </summary>
    Private Sub UpdateOrderItemCostNoServerCall(sender As Object, e As System.EventArgs)

        Try
            If (IsDeleteMode = True) Then Exit Sub

            Dim txtNum As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If txtNum Is Nothing Then Exit Sub

            If (txtNum.Editable = False) Then Exit Sub

            If Me.CurrStockItem Is Nothing Then Exit Sub

            Dim OrderQty As Double = 0

            Double.TryParse(txtQtyOrdered.Text, OrderQty)

            Dim OrderPrice As Double = 0

            Double.TryParse(txtUnitPrice.Text, OrderPrice)

            ' Zero quantity, including empty or unparsable text, shows 0.00 and prompts for a
            ' quantity instead of computing a cost.
            If (OrderQty = 0) Then
                lblOrderItemCost.Text = GetFormattedNumericValue(0, 2, 16, True)
                DisplayStatus("Please enter the order quantity")
                Exit Sub
            End If

            Dim itmCost As Decimal = ComputeOrderItemTotalCost(OrderQty, OrderPrice)
            lblOrderItemCost.Text = GetFormattedNumericValue(CDbl(itmCost), 2, 16, True)

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Each Double is converted to Decimal before multiplying, so the product uses decimal
    ''' arithmetic. The result starts at zero, so a value outside Decimal range, or an overflowing
    ''' product, throws inside the Try and the function returns 0.
    ''' </summary>
    Private Function ComputeOrderItemTotalCost(qty As Double, price As Double) As Decimal

        ComputeOrderItemTotalCost = New Decimal
        Try

            ComputeOrderItemTotalCost = New Decimal(qty) * New Decimal(price)

        Catch ex As Exception
        End Try


    End Function

    ''' <summary>
    ''' Server-backed variant of the item cost. When the quantity box is the sender and max-on-hand
    ''' checking is active, it first asks the server for the ending quantity from current on-hand
    ''' plus the order quantity. It then asks the server for the item value and shows NewCurrVal.
    ''' </summary>
    Private Sub UpdateOrderItemCost(sender As Object, e As System.EventArgs)


        Try
            If (IsDeleteMode = True) Then Exit Sub

            Dim txtNum As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If txtNum Is Nothing Then Exit Sub

            If (txtNum.Editable = False) Then Exit Sub

            If Me.CurrStockItem Is Nothing Then Exit Sub

            Dim OrderQty As Double = 0

            Double.TryParse(txtQtyOrdered.Text, OrderQty)

            Dim OrderPrice As Double = 0

            Double.TryParse(txtUnitPrice.Text, OrderPrice)

            If (OrderQty = 0) Then
                lblOrderItemCost.Text = GetFormattedNumericValue(0, 2, 16, True)
                DisplayStatus("Please enter the order quantity")
                Exit Sub
            End If

            Dim PreQtyParms As AdjustedQuantityGetParms
            Dim PreQtyInfo As AdjustedQuantityInfo

            If (sender Is txtQtyOrdered) Then
                ' With NoError processing the whole max-on-hand check is skipped and any quantity
                ' is accepted.
                If UserSecurityManager.USERSEC_SOUPDT.MaxOnHandErrorProcessing <> UserSecurityManager.ErrorProcessing.NoError Then
                    PreQtyParms = New AdjustedQuantityGetParms(Me.CurrStockItem.StockQuantityInfo.StockOnHand, OrderQty, "A")

                    PreQtyInfo = GetAdjustedQuantityInfo(TalveVo.EntryPoint._MySocketProxy, PreQtyParms)
                    If (Not PreQtyInfo Is Nothing) Then
                        Dim leftOverQty As Double = PreQtyInfo.EndingQty
                        Dim MaxOnHand As Double = Me.CurrStockItem.MaxOnHand
                        ' The check only fires when the server answers. For example, an ending
                        ' quantity of 55 against a MaxOnHand of 50 triggers it, while exactly 50
                        ' does not.
                        If (PreQtyInfo.EndingQty > MaxOnHand) Then


                            Dim smaxOnHandText As String = Nothing
                            ' Only the "QDBI" server type gets the 2-decimal formatted limit in
                            ' the message; other types show the raw Double text.
                            If TalveVo.EntryPoint._MySocketProxy.ServerDataType = "QDBI" Then
                                smaxOnHandText = GetFormattedNumericValue(MaxOnHand, 2, 16, True)
                            Else
                                smaxOnHandText = MaxOnHand.ToString

                            End If
                            ' A hard error always rejects the quantity. A soft error rejects it
                            ' unless the user answers Yes.
                            If UserSecurityManager.USERSEC_SOUPDT.MaxOnHandErrorProcessing = UserSecurityManager.ErrorProcessing.HardError Then
                                MsgBox("'After on-hand quantity' exceeds max-on-hand (" & smaxOnHandText & ") set for this stock item." & vbNewLine &
                                       "This item can't be added with the quantity entered.", MsgBoxStyle.Critical,
                                       "Max-On-Hand exceeded error")
                                txtQtyOrdered.Clear()
                                ' Re-runs the Validated path with txtUnitPrice as sender, so with
                                ' the quantity now empty the local calculation resets the cost
                                ' label to 0.00 and prompts for a quantity.
                                HandleQtyOrderedValidated(txtUnitPrice, e)
                                txtQtyOrdered.Focus()
                                Exit Sub
                            ElseIf UserSecurityManager.USERSEC_SOUPDT.MaxOnHandErrorProcessing = UserSecurityManager.ErrorProcessing.SoftError Then
                                If (MsgBox("'After on-hand quantity' exceeds max-on-hand (" & smaxOnHandText & ") set for this stock item." & vbNewLine &
                                       "Continue?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                                           "Max-On-Hand exceeded warning") <> MsgBoxResult.Yes) Then
                                    txtQtyOrdered.Clear()
                                    HandleQtyOrderedValidated(txtUnitPrice, e)
                                    txtQtyOrdered.Focus()
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                End If

            End If

            Dim aupGPs As New AdjustedAUPorValueGetParms(OrderQty, 0, OrderPrice, "V") '  Qty in this case is a regular value in quant. units

            ' If the server returns Nothing, the cost label keeps its previous text, unlike the
            ' zero-quantity path, which writes 0.00.
            Dim aupinfo As AdjustedAUPorValueInfo = GetAdjustedAUPorValueInfo(TalveVo.EntryPoint._MySocketProxy, aupGPs)
            If Not aupinfo Is Nothing Then
                lblOrderItemCost.Text = GetFormattedNumericValue(aupinfo.NewCurrVal, 2, 16, True)
            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Fetches the encumbered order cost and writes it to lblOrderCost before recomputing tax and
    ''' totals, because UpdateTaxAndOrderTotal reads the cost back from that label.
    ''' </summary>
    Private Sub UpdateOrderCost(sender As Object, e As System.EventArgs)

        Try
            Dim OrderCost As Double = GetEncumberedOrderCost()

            lblOrderCost.Text = GetFormattedNumericValue(OrderCost, 2, 16, True)

            UpdateTaxAndOrderTotal(sender, e)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Turns the tax percentage into a fraction, computes the tax amount, gets an additional cost
    ''' from the server using tax and handling, and then gets the order total from the server using
    ''' order cost and additional cost. Each label is written with 2 decimals.
    ''' </summary>
    Private Sub UpdateTaxAndOrderTotal(sender As Object, e As System.EventArgs)


        Try
            Dim TaxRate As Double = 0

            Double.TryParse(txtTax.Text, TaxRate)

            If (TaxRate > 0) Then TaxRate = TaxRate / 100

            Dim TaxAmt As Double = 0

            Dim orderCost As Double = 0

            ' The cost is parsed back from the formatted label text; if that text does not parse,
            ' the cost counts as 0 and no tax is computed.
            Double.TryParse(lblOrderCost.Text, orderCost)

            ' Math.Round here uses its default midpoint-to-even rule, so a product of exactly
            ' 0.125 becomes 0.12. For example, a cost of 200.00 at 8 percent gives a tax of 16.00.
            If (TaxRate > 0 AndAlso (orderCost > 0)) Then TaxAmt = Math.Round(orderCost * TaxRate, 2)

            lblOrderTax.Text = GetFormattedNumericValue(TaxAmt, 2, 16, True)

            Dim preAddtlCosts As Double = 0
            Double.TryParse(txtHandlingCharge.Text, preAddtlCosts)
            Dim addltCost As Double = 0

            ' The server call is skipped when neither tax nor handling is positive, leaving the
            ' additional cost at 0.
            If (TaxAmt > 0) OrElse (preAddtlCosts > 0) Then

                Dim addtlGetParms As New AdjustedQuantityGetParms(TaxAmt, preAddtlCosts, "A")
                Dim addltCostInfo As AdjustedQuantityInfo = GetAdjustedQuantityInfo(TalveVo.EntryPoint._MySocketProxy, addtlGetParms)

                If (Not addltCostInfo Is Nothing) Then
                    addltCost = addltCostInfo.EndingQty
                End If
            End If

            lblTotalAddtlCost.Text = GetFormattedNumericValue(addltCost, 2, 16, True)

            Dim orderTotal As Double = orderCost
            ' The total stays equal to the order cost unless both the cost and the additional cost
            ' are positive and the server returns a result.
            If (orderTotal > 0) AndAlso (addltCost > 0) Then

                Dim ototalGetParms As New AdjustedQuantityGetParms(orderTotal, addltCost, "A")
                Dim ototalInfo As AdjustedQuantityInfo = GetAdjustedQuantityInfo(
                                    TalveVo.EntryPoint._MySocketProxy, ototalGetParms)

                If (Not ototalInfo Is Nothing) Then
                    orderTotal = ototalInfo.EndingQty
                End If

            End If

            lblOrderTotal.Text = GetFormattedNumericValue(orderTotal, 2, 16, True)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' A right-click on a data cell shows cmsContext1 at the pointer; headers and empty grid areas
    ''' get no menu.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp


        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hit As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If (hit.Type = DataGridViewHitTestType.Cell AndAlso (hit.RowIndex >= 0)) Then
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If


    End Sub

    Private Sub grdSearchResults_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown


        ' Selecting the clicked row on MouseDown, before MouseUp shows the menu, makes the inspect
        ' and track actions apply to the row under the pointer.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hit As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If (hit.Type = DataGridViewHitTestType.Cell AndAlso (hit.RowIndex >= 0)) Then

                Try

                    grdSearchResults.GoToRow(hit.RowIndex)
                    Me.ActiveControl = grdSearchResults
                Catch ex As Exception
                End Try

            End If

        End If

    End Sub

    Private Sub csmInspectStock_Click(sender As Object, e As System.EventArgs) Handles csmInspectStock.Click

        InspectStockItem(sender, e)
    End Sub

    Private Sub csmTrackStock_Click(sender As Object, e As System.EventArgs) Handles csmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' The Copy effect is set before the payload is checked, so any drag over the box shows a copy
    ''' cursor; only a STOCKRecord payload is passed to ChangeCursor. In delete mode the effect is
    ''' left untouched.
    ''' </summary>
    Private Sub txtStockNo_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtStockNo.DragEnter

        Try
            If (IsDeleteMode = True) Then Exit Sub

            e.Effect = DragDropEffects.Copy

            Dim dob As IDataObject = e.Data

            If dob Is Nothing Then Exit Sub

            If (dob.GetDataPresent(GetType(STOCKRecord)) = False) Then Exit Sub

            Dim srec As STOCKRecord = e.Data.GetData(GetType(STOCKRecord))

            If (Not srec Is Nothing) Then ChangeCursor(srec)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub txtStockNo_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtStockNo.DragDrop

        Try
            If (IsDeleteMode = True) Then Exit Sub

            Dim dob As IDataObject = e.Data

            If dob Is Nothing Then Exit Sub

            If (dob.GetDataPresent(GetType(STOCKRecord)) = False) Then Exit Sub

            Dim srec As STOCKRecord = e.Data.GetData(GetType(STOCKRecord))

            If (Not srec Is Nothing) Then

                ' A drop needs an order header, because the stock item's warehouse must match the
                ' header's warehouse.
                If (Me.CurrOrderRecord Is Nothing) Then Exit Sub

                If (CurrOrderRecord.WhNo <> srec.WhNo) Then

                    MsgBox("This stock item belongs to a different warehouse", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Stock item - Order header WH mismatch")
                    Exit Sub

                End If

                ' Both branches fill and validate the stock number. A deactivated item sends focus
                ' back to the stock number, since the Validated handler will refuse it, while an
                ' active item moves on to the quantity.
                If (srec.Deactivated) Then

                    txtStockNo.Text = srec.SkNo
                    HandleStockValidation(sender, EventArgs.Empty)
                    txtStockNo.Focus()

                Else

                    txtStockNo.Text = srec.SkNo
                    HandleStockValidation(sender, EventArgs.Empty)
                    txtQtyOrdered.Focus()

                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub txtStockNo_TextChanged(sender As Object, e As System.EventArgs) Handles txtStockNo.TextChanged, txtUnitPrice.TextChanged, txtQtyOrdered.TextChanged, txtHandlingCharge.TextChanged, txtTax.TextChanged
        ' Edits mark the form dirty only outside delete mode; in NO_MODE the dirty flag is
        ' cleared, otherwise it follows TrackDataChange.
        If (IsDeleteMode = False) Then IsDirty = IIf(Me.Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NO_MODE, Me.TrackDataChange, False)
    End Sub

    ''' <summary>
    ''' Entering item fields takes tax and handling out of the tab order, so tabbing through item
    ''' entry skips the order-level charges; entering those charge fields puts them back.
    ''' </summary>
    Private Sub txtStockNo_Enter(sender As Object, e As System.EventArgs) Handles txtStockNo.Enter, txtUnitPrice.Enter
        Try
            If (IsDeleteMode = True) Then Exit Sub

            txtTax.TabStop = False
            txtHandlingCharge.TabStop = False


        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtTax_Enter(sender As Object, e As System.EventArgs) Handles txtTax.Enter, txtHandlingCharge.Enter
        Try
            If (IsDeleteMode = True) Then Exit Sub
            txtTax.TabStop = True
            txtHandlingCharge.TabStop = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it relaunches the lookup for this form and then disables itself. If the
    ''' launch throws, the disable line is skipped and the next tick retries.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        Try


            btnStockLookup_Click(sender, e)

            Timer1.Enabled = False

        Catch ex As Exception

        End Try

    End Sub


    Private Sub frmOrdersInfo_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        Try


            ' When this form is activated while the lookup dialog is open for another form, the
            ' relaunch is deferred to the timer instead of happening inside the Activated event.
            If (dlgStockLookup.LookupLaunched = True) AndAlso (My.Forms.dlgStockLookup.Visible = True) AndAlso
                dlgStockLookup.CallingForm IsNot Me Then

                Timer1.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Delegate Sub UpdateVendorTextDelegate(ByVal VendorNumber As String)

    Private Sub frmOrdersInfo_KeyDown(sender As System.Object,
    e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The static flag blocks re-entry while tsbAddItem_Click runs; the Finally block clears it
        ' on every exit path, including the early returns.
        Static ProcessingKeys As Boolean = False

        Try

            If ProcessingKeys Then

                Exit Sub

            End If

            ProcessingKeys = True
            If (e.KeyCode = Keys.Enter) OrElse (e.KeyCode = Keys.Return) Then


                ' Enter pressed in the tax or handling box must not add an item, so those controls
                ' are excluded.
                Dim nonActivateBtns() As Control = {txtTax, txtHandlingCharge}

                Dim aControl As Control = Me.ActiveControl

                If aControl Is Nothing Then
                    ProcessingKeys = False
                    Exit Sub
                End If

                If Array.IndexOf(nonActivateBtns, aControl) >= 0 Then
                    ProcessingKeys = False
                    Exit Sub

                End If


                ' Enter from any other active control adds the current item, as if tsbAddItem had
                ' been clicked.
                tsbAddItem_Click(tsbAddItem, EventArgs.Empty)


                Try
                    e.Handled = True
                Catch ex As Exception

                End Try
                Exit Sub

            End If

        Catch ex As Exception

        Finally
            ProcessingKeys = False
        End Try
    End Sub


    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying()

        '  Perform tasks as needed when control comes to the form
        Try

            ' Removes the generic numeric handler from the quantity box, leaving its formatting to
            ' txtQtyOrdered_Validating; removing a handler that is not attached does nothing.
            RemoveHandler txtQtyOrdered.Validating, AddressOf HandleNumericFieldsValidating

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnStockLookup_Click(sender As Object, e As System.EventArgs) Handles btnStockLookup.Click

        Try
            ' Opens the stock lookup dialog with this form as caller and an empty starting search
            ' text.
            My.Forms.dlgStockLookup.LaunchStockItemLookup(Me, cb, String.Empty, CallingContext)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected record is used, and only while the stock number box accepts input.
    ''' </summary>
    Private Sub StockItemLookupCallback(ByVal sender As Object, ByVal selectedStockNumbers() As STOCKRecord, ByVal dresult As DialogResult)
        Try
            If (txtStockNo.Editable = False) Then
                MsgBox("The stock number field is not ready to accept input. Please fill out required fields to enable entry of stock numbers", MsgBoxStyle.Critical, "Input locked")
                Exit Sub
            End If

            If Not selectedStockNumbers Is Nothing Then
                If Not selectedStockNumbers(0) Is Nothing Then
                    ' The stock number is written as a fixed-length string of 6 with '0' as the
                    ' fill character.
                    txtStockNo.Text = GetFixedLengthString(selectedStockNumbers(0).SkNo, 6, "0"c, False)

                    Me.BringToFront()

                    ' Focusing the stock number and then the quantity moves focus off the stock
                    ' box, so its leave and validation events run before quantity entry.
                    txtStockNo.Focus()
                    txtQtyOrdered.Focus()

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routes the base form's lookup request through the same dialog launch as the lookup button.
    ''' </summary>
    Protected Overrides Sub LookupStockItem(sender As Object, e As EventArgs)
        btnStockLookup_Click(sender, e)
    End Sub

    Private Sub frmOrdersInfo_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub
End Class
