' A dialog that shows one stores order item in a single-row grid and asks how much of it to
' cancel. The caller passes the item to DisplayOrderItem, which keeps it as CurrOrderItem. On OK,
' ValidateData checks the typed quantity against the item's balance on order. If the check passes,
' it sets CancelledQty and AdjustBackOrders, and the form closes with DialogResult.OK. The
' constructor sets the entry box's length and format from __IsQDBI, and that MaxLength is reused
' as the width when the entry is reformatted.
Imports TELTANORSystem.ConstantsAndStructures

Public Class Dialog2

    'Uses DataGridView
    Public Sub DisplayOrderItem(ByVal item As MasterfileBroker.STORES_ORDR_ITEMRecord)
        Try

            ' The item is stored before the grid is filled, so CancelLimit and ValidateData still
            ' see it if filling the grid throws.
            CurrOrderItem = item
            Me.txtQtyCancelled.Clear()
            With Me.grdSearchResults
                ' Clearing the grid and adding one row means row 0 always holds the current item,
                ' with columns 0 to 12 in the order set below.
                .ClearGrid()
                .AddRow()
                .SetCellValue(0, 0, item.TheOrderRecord.OrderNo)
                .SetCellValue(1, 0, item.LineNo)
                .SetCellValue(2, 0, item.SkNo)
                .SetCellValue(3, 0, item.StockShortDescription)
                .SetCellValue(4, 0, FormatNumericString(item.UnitPrice, "#0.0000"))
                ' Quantities use __DecPrec with width 9. The unit price is shown to four decimals
                ' and the cost to two decimals with thousands separators.
                .SetCellValue(5, 0, GetFormattedNumericValue(item.TotalOrdered2, __DecPrec, 9, True))
                .SetCellValue(6, 0, FormatNumericString(item.OrderItemCost, "#,##0.00"))
                .SetCellValue(7, 0, GetFormattedNumericValue(item.TotalCancelled, __DecPrec, 9, True))
                .SetCellValue(8, 0, GetFormattedNumericValue(item.QtyReceived, __DecPrec, 9, True))
                .SetCellValue(9, 0, GetFormattedNumericValue(item.BalanceOnOrder, __DecPrec, 9, True))
                .SetCellValue(10, 0, GetFormattedNumericValue(item.QtyBackOrdered, __DecPrec, 9, True))
                .SetCellValue(11, 0, GetFormattedNumericValue(item.BackOrderedReceived, __DecPrec, 9, True))
                .SetCellValue(12, 0, GetFormattedNumericValue(item.TotalBackOrdered, __DecPrec, 9, True))
            End With


            Me.txtQtyCancelled.Focus()

        Catch ex As Exception
        End Try

    End Sub


    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' On a failed check the dialog stays open with no DialogResult set, and the cursor returns
        ' to the quantity box.
        If ValidateData() = False Then
            Try
                Me.txtQtyCancelled.Focus()
                Exit Sub
            Catch ex As Exception
            End Try

        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    ''' <summary>
    ''' Cancelling leaves CancelledQty and AdjustBackOrders as they were, so the caller must check
    ''' DialogResult before reading them.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Defaults to False and is set to True only by a successful ValidateData.
    ''' </summary>
    Private _adjustBackOrders As Boolean
    Public Property AdjustBackOrders() As Boolean
        Get
            Return _adjustBackOrders
        End Get
        Set(ByVal value As Boolean)
            _adjustBackOrders = value
        End Set
    End Property

    Private _cancelledQty As Double = 0
    Public Property CancelledQty() As Double
        Get
            Return _cancelledQty
        End Get
        Set(ByVal value As Double)
            _cancelledQty = value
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

  
    ''' <summary>
    ''' A blank entry is left blank so ValidateData can report it as missing. Text that
    ''' Double.TryParse rejects becomes 0, so "abc" is rewritten as a formatted zero.
    ''' </summary>
    Private Sub txtQtyCancelled_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQtyCancelled.Validating
        Try
            Dim cancelled As String = Me.txtQtyCancelled.Text
            If String.IsNullOrEmpty(Trim(cancelled)) Then Return

            Dim cancelledQty As Double = 0
            Double.TryParse(cancelled, cancelledQty)
            cancelled = GetFormattedNumericValue(cancelledQty, __DecPrec, Me.txtQtyCancelled.MaxLength, True)
            Me.txtQtyCancelled.Text = cancelled
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: an item is selected, the box is not blank, the quantity is not
    ''' negative, and it does not exceed CancelLimit. Only when all pass are CancelledQty and
    ''' AdjustBackOrders written.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Try
            If Me.CurrOrderItem Is Nothing Then
                MsgBox("Order item not selected", MsgBoxStyle.Critical, "No order item")
                Return False
            End If

            If String.IsNullOrEmpty(Trim(Me.txtQtyCancelled.Text)) Then
                MsgBox("Please enter a cancel quantity", MsgBoxStyle.Critical, "Invalid input")
                Return False

            End If
            Dim cancelledQty As Double = 0
            ' Unparsable text yields 0, which passes every later check, so a zero cancel is
            ' accepted.
            Double.TryParse(Me.txtQtyCancelled.Text, cancelledQty)
            If cancelledQty < 0 Then
                MsgBox("Please enter a positive cancel quantity", MsgBoxStyle.Critical, "Invalid input")
                Return False

            End If

            ' A quantity equal to the balance is allowed. With a balance of 10 and an entry of
            ' 12.5, amtGreater is 2.5, and the message reports the limit 10 and the excess 2.5,
            ' both formatted.
            If cancelledQty > CancelLimit Then
                Dim amtGreater As Double = cancelledQty - CancelLimit
                Dim limit As String = GetFormattedNumericValue(CancelLimit, __DecPrec, Me.txtQtyCancelled.MaxLength, True)
                Dim amount As String = GetFormattedNumericValue(amtGreater, __DecPrec, Me.txtQtyCancelled.MaxLength, True)
                MsgBox("Cancel amount exceeds balance on order (" & limit & ") by " & amount, MsgBoxStyle.Critical, "Invalid input")
                Return False

            End If
            Me.CancelledQty = cancelledQty
            Me.AdjustBackOrders = True
            Return True

        Catch ex As Exception
        End Try
        ' Reached only after a caught exception, which is treated as a failed check.
        Return False
    End Function
    ''' <summary>
    ''' Returns 0 when no item is set, but ValidateData rejects a missing item before it compares
    ''' against this limit.
    ''' </summary>
    Private ReadOnly Property CancelLimit() As Double
        Get
            If Me.CurrOrderItem Is Nothing Then
                Return 0
            Else
                Return Me.CurrOrderItem.BalanceOnOrder
            End If
        End Get
    End Property

    ''' <summary>
    ''' Focus is put back on the quantity box every time the form is activated.
    ''' </summary>
    Private Sub Dialog2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Me.txtQtyCancelled.Focus()

        Catch ex As Exception
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Try
            ' Add any initialization after the InitializeComponent() call.
            If __IsQDBI Then
                With Me.txtQtyCancelled
                    .MaxLength = 12
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

            Else
                With Me.txtQtyCancelled
                    .MaxLength = 9
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

   
End Class
