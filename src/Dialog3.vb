Imports TELTANORSystem.ConstantsAndStructures

''' <summary>
''' Dialog that shows one unreceived order line and takes its new quantity ordered and unit price.
''' The caller reads CurrOrderItem after DialogResult.OK and sends it as a change; the item handed
''' to DisplayOrderItem is not touched, so Cancel leaves it as it was.
''' </summary>
Public Class Dialog3

    ''' <summary>
    ''' Remembers the item for ValidateData and clears the result left by any earlier showing, so
    ''' the caller never reads a stale CurrOrderItem. Any exception is swallowed, and the grid then
    ''' keeps whatever rows it had filled so far.
    ''' </summary>
    Public Sub DisplayOrderItem(ByVal item As MasterfileBroker.STORES_ORDR_ITEMRecord)
        Try

            _originalItem = item
            CurrOrderItem = Nothing
            Me.txtQtyOrdered.Clear()
            Me.txtUnitPrice.Clear()
            ' A null item leaves _originalItem Nothing and both boxes empty, so a later OK stops
            ' at the "Order item not selected" message.
            If item Is Nothing Then Return
            With Me.grdSearchResults
                ' The grid holds a single row. Column indexes 0 to 12 follow the designer's column
                ' order, the same as Dialog2.
                .ClearGrid()
                .AddRow()
                .SetCellValue(0, 0, item.TheOrderRecord.OrderNo)
                .SetCellValue(1, 0, item.LineNo)
                .SetCellValue(2, 0, item.SkNo)
                .SetCellValue(3, 0, item.StockShortDescription)
                .SetCellValue(4, 0, FormatNumericString(item.UnitPrice, "#0.0000"))
                .SetCellValue(5, 0, GetFormattedNumericValue(item.TotalOrdered2, __DecPrec, 9, True))
                .SetCellValue(6, 0, FormatNumericString(item.OrderItemCost, "#,##0.00"))
                .SetCellValue(7, 0, GetFormattedNumericValue(item.TotalCancelled, __DecPrec, 9, True))
                .SetCellValue(8, 0, GetFormattedNumericValue(item.QtyReceived, __DecPrec, 9, True))
                .SetCellValue(9, 0, GetFormattedNumericValue(item.BalanceOnOrder, __DecPrec, 9, True))
                .SetCellValue(10, 0, GetFormattedNumericValue(item.QtyBackOrdered, __DecPrec, 9, True))
                .SetCellValue(11, 0, GetFormattedNumericValue(item.BackOrderedReceived, __DecPrec, 9, True))
                .SetCellValue(12, 0, GetFormattedNumericValue(item.TotalBackOrdered, __DecPrec, 9, True))
            End With

            ' The boxes start with the line's present values.
            Me.txtQtyOrdered.Text = GetFormattedNumericValue(item.OrderAmount, __DecPrec, Me.txtQtyOrdered.MaxLength, True)
            ' The price uses the same four-decimal pattern as grid column 4 and the price
            ' Validating handler, so the box text does not change when focus leaves it.
            Me.txtUnitPrice.Text = FormatNumericString(item.UnitPrice, "#0.0000")

            ' Puts the cursor in the quantity box, which is the first field the user edits.
            Me.txtQtyOrdered.Focus()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' ValidateData also fills CurrOrderItem on success, so CurrOrderItem is set by the time
    ''' DialogResult becomes OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' On failure the dialog stays open with DialogResult unset.
        If ValidateData() = False Then
            ' Focus can throw while the form is closing or hidden, so the exception is caught and
            ' the early exit still runs.
            Try
                Me.txtQtyOrdered.Focus()
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' CurrOrderItem is not touched here; after DisplayOrderItem it stays Nothing unless an earlier
    ''' OK had passed ValidateData.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The line as displayed. ValidateData compares the entered values against it and clones it,
    ''' and it is never modified itself.
    ''' </summary>
    Private _originalItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing

    Private _currOrderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
    ''' <summary>
    ''' After OK: a copy of the displayed line carrying the new quantity ordered and unit price.
    ''' </summary>
    Public Property CurrOrderItem() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            Return _currOrderItem
        End Get
        Set(ByVal value As MasterfileBroker.STORES_ORDR_ITEMRecord)
            _currOrderItem = value
        End Set
    End Property

    ''' <summary>
    ''' Reformats the typed quantity with the width set in the constructor. Text that does not parse
    ''' becomes a formatted zero, which ValidateData then rejects. e.Cancel is never set, so focus
    ''' can always leave the box.
    ''' </summary>
    Private Sub txtQtyOrdered_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQtyOrdered.Validating
        Try
            Dim qty As String = Me.txtQtyOrdered.Text
            ' Blank text is left blank, so OK reports a missing quantity rather than a zero one.
            If String.IsNullOrEmpty(Trim(qty)) Then Return
            Dim qtyOrdered As Double = 0
            Double.TryParse(qty, qtyOrdered)
            Me.txtQtyOrdered.Text = GetFormattedNumericValue(qtyOrdered, __DecPrec, Me.txtQtyOrdered.MaxLength, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same reformatting for the price. For example, "3.5" is rewritten with the #0.0000 pattern,
    ''' and unreadable text becomes zero, which ValidateData accepts as a price.
    ''' </summary>
    Private Sub txtUnitPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUnitPrice.Validating
        Try
            Dim price As String = Me.txtUnitPrice.Text
            If String.IsNullOrEmpty(Trim(price)) Then Return
            Dim unitPrice As Double = 0
            Double.TryParse(price, unitPrice)
            Me.txtUnitPrice.Text = FormatNumericString(unitPrice, "#0.0000")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: item present, quantity parses, quantity above zero, price
    ''' parses, price not negative, something changed. The first failure shows its message and
    ''' returns False. CurrOrderItem is set only when every check passes.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Try
            If _originalItem Is Nothing Then
                MsgBox("Order item not selected", MsgBoxStyle.Critical, "No order item")
                Return False
            End If

            Dim qtyOrdered As Double = 0
            If String.IsNullOrEmpty(Trim(Me.txtQtyOrdered.Text)) OrElse Not Double.TryParse(Me.txtQtyOrdered.Text, qtyOrdered) Then
                MsgBox("Please enter the quantity ordered", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If
            ' A quantity of 0 or -1 is rejected, while 0.01 passes.
            If qtyOrdered <= 0 Then
                MsgBox("Please enter a quantity ordered greater than zero", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If

            Dim unitPrice As Double = 0
            If String.IsNullOrEmpty(Trim(Me.txtUnitPrice.Text)) OrElse Not Double.TryParse(Me.txtUnitPrice.Text, unitPrice) Then
                MsgBox("Please enter the unit price", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If
            ' Zero passes, so a line may be set to a price of 0.
            If unitPrice < 0 Then
                MsgBox("Please enter a positive unit price", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If

            ' The parsed values are compared exactly with the stored ones. For example, a stored
            ' OrderAmount of 10 and UnitPrice of 2.5 fill the boxes with values that parse back to
            ' 10 and 2.5, so pressing OK without editing gives "No change".
            If qtyOrdered = _originalItem.OrderAmount AndAlso unitPrice = _originalItem.UnitPrice Then
                MsgBox("Nothing was changed on this order line", MsgBoxStyle.Exclamation, "No change")
                Return False
            End If

            ' The change goes on a copy; the caller sends the copy to the server.
            Dim changed As MasterfileBroker.STORES_ORDR_ITEMRecord = CType(_originalItem.Clone, MasterfileBroker.STORES_ORDR_ITEMRecord)
            changed.OrderAmount = qtyOrdered
            changed.UnitPrice = unitPrice
            CurrOrderItem = changed
            Return True

        Catch ex As Exception
        End Try
        ' Reached only when an exception was caught above. The dialog stays open with no message
        ' and CurrOrderItem unchanged.
        Return False
    End Function

    ''' <summary>
    ''' Returns the cursor to the quantity box each time the form is activated, including when a
    ''' message box closes.
    ''' </summary>
    Private Sub Dialog3_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Me.txtQtyOrdered.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The quantity MaxLength set here is also used by DisplayOrderItem and the Validating handler
    ''' when they format the quantity, so the setup must run before either of them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Try
            ' Quantities take two decimals where the district keeps them (QDBI), whole numbers
            ' otherwise, the same as Dialog2.
            If __IsQDBI Then
                With Me.txtQtyOrdered
                    .MaxLength = 12
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With Me.txtQtyOrdered
                    .MaxLength = 9
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If
            ' The price box always allows 12 characters, whatever the quantity mode.
            With Me.txtUnitPrice
                .MaxLength = 12
                .TextAlign = HorizontalAlignment.Right
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class
