' Controls how the receipts form closes, prepares its input fields before display and offers a
' quick-fill key for the received quantity. When the form closes in insta-order mode and the
' loaded order has no item records, the user must confirm quitting. Otherwise a ledger receipt may
' be posted from the current order, last line number and cumulative total.
Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Event Handlers"

    Private Sub frmReceiptsInfo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.InstaOrderMode Then

            Dim noReceiptsEntered As Boolean = False
            ' With no order record loaded, the flag stays False, so there is no prompt and closing
            ' goes straight on to the ledger check.
            If Me.CurrOrderRecord IsNot Nothing Then
                If Me.CurrOrderRecord.ItemRecords Is Nothing Then
                    noReceiptsEntered = True
                ElseIf Me.CurrOrderRecord.ItemRecords.Length = 0 Then
                    noReceiptsEntered = True
                End If
            End If

            If noReceiptsEntered Then
                ' The close is cancelled unless the user answers Yes, and the Return means even a
                ' confirmed quit never posts a ledger receipt.
                e.Cancel = Not (MsgBox("You have not entered any receipts for this insta-order. Are you sure you want to quit?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Abort Insta-order?") = MsgBoxResult.Yes)
                Return
            End If
        End If

        ' A ledger receipt is posted only when the box is checked, the user's AffectGL setting is
        ' "C", an order record is loaded and the cumulative total is not negative. A zero total
        ' still posts.
        If chkAffectGL.Checked Then
            If UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C" Then
                If Me.CurrCumulativeOrderTotal >= 0.0R AndAlso Me.CurrOrderRecord IsNot Nothing Then
                    Dim GLReceiptStuff As New MasterfileBroker.AddGLReceiptParms(Me.CurrOrderRecord.DiNo, Me.CurrOrderRecord.WhNo, Me.CurrOrderRecord.YrNo, Me.CurrOrderRecord.OrderNo, Me.CurrLastLineNo, Me.CurrCumulativeOrderTotal)
                    SaveGLReceiptRecord(GLReceiptStuff)
                End If
            End If
        End If

    End Sub

    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying()

        Try

            ' Removing a handler that is not attached does nothing, and any exception here is
            ' discarded so the form still displays.
            RemoveHandler txtQtyRcvd.Validating, AddressOf HandleNumericFieldsValidating
            RemoveHandler txtUnitPrice.Validating, AddressOf HandleNumericFieldsValidating
            RemoveHandler txtRatioUOO.Validating, AddressOf HandleNumericFieldsValidating
            RemoveHandler txtToUOI.Validating, AddressOf HandleNumericFieldsValidating

        Catch ex As Exception

        End Try

    End Sub

    Private Sub qdtRctDate_Validated(sender As Object, e As System.EventArgs) Handles qdtRctDate.Validated
    End Sub

    Private Sub txtQtyRcvd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtQtyRcvd.KeyDown
        Try
            If Me.txtQtyRcvd.Editable Then
                ' Keys.Add is the keypad plus and Oemplus the main-keyboard plus key; the label
                ' text is copied as is, with no numeric check at this point.
                If e.KeyCode = Keys.Add OrElse e.KeyCode = Keys.Oemplus Then
                    Me.txtQtyRcvd.Text = Me.lblBalOnOrder.Text
                    Me.txtUnitPrice.Focus()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
