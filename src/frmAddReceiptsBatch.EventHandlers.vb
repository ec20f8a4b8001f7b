' Handles user actions on the receipts batch order-items grid. These include bulk-setting column
' 13, skip and affect-GL values on rows, hiding rows, formatting numeric columns, setting up cell
' editors, and opening stock inspect or tracking for a row. Bulk actions write cell values and
' record each row in CurrChangeCounters as either a change or a reset against a default. They then
' commit the edit, refresh the counter display and repaint the rows. Stock lookups fetch a row's
' stock record once through the socket proxy and cache it on the order item kept in the row's Tag.
' A right-click MouseDown moves the current row before MouseUp shows the context menu, so menu
' actions work on the clicked row.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports TELTANORSystem.TELTANORSystemTypes
Imports TELTANORSystem.XMLUtils
Imports System.Xml

Imports TELTANOR.SystemGeneralLibraries.Stores.BaseStoresObjectBroker
Imports TELTANOR.SystemCommonObjects
Imports TELTANOR.NETStoresFunctionalities.StoresFunctionalities
Imports MasterfileBroker

Imports TELTANORSystem.TELTANORSystemTypeConversionRoutines
Imports VB = Microsoft.VisualBasic
Imports TELTANOR.SystemSecurityObjects.SystemSecurityObjectBroker

Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

    Private Sub btnApplyCUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyCUP.Click
        Try
            ' Does nothing while the CUP combo is not editable.
            If Not cmbCalcCUP.Editable Then Exit Sub
            Dim selIdx As Integer = cmbCalcCUP.SelectedIndex
            Dim itmCnt As Integer = cmbCalcCUP.ListCount
            Dim currCupVal As String = String.Empty
            Dim defaultCupVal As String = IIf(itmCnt > 1, "A", "B")
            If selIdx > 0 Then
                currCupVal = "A"
            Else
                currCupVal = "B"
            End If

            ' Column 13 holds the value, and CurrChangeCounters tracks it under the UseCUP counter
            ' index.
            Dim useCupColIdx As Integer = 13
            With grdOrderItems
                If .RowCount <= 0 Then Exit Sub
                For Each aRow As DataGridViewRow In .Rows
                    ' When index 1 of cmbApplyCUPTo is chosen, rows whose UseCUP value was already
                    ' changed keep it; otherwise every row is overwritten.
                    If cmbApplyCUPTo.SelectedIndex = 1 Then
                        If CurrChangeCounters.HasChanged(aRow.Index, ChangeCounters.ChangeCounterIndex.UseCUP) Then
                            Continue For
                        End If
                    End If
                    aRow.Cells(useCupColIdx).Value = currCupVal
                    ' A value that differs from the default counts as a change, and one matching
                    ' it clears any earlier change for the row. For example, with 3 list items the
                    ' default is "A", so choosing index 2 writes "A" and registers a reset.
                    If currCupVal <> defaultCupVal Then
                        CurrChangeCounters.RegisterChange(aRow.Index, ChangeCounters.ChangeCounterIndex.UseCUP, False)
                    Else
                        CurrChangeCounters.RegisterResetChange(aRow.Index, ChangeCounters.ChangeCounterIndex.UseCUP, False)
                    End If
                Next
            End With
            ' Commits the grid's pending edit before the counters are redisplayed and the rows
            ' repainted.
            grdOrderItems.EndEdit()
            UpdateCountersDisplay()
            CurrChangeCounters.RepaintGridRows(sender)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmInspectStock.Click
        Try
            ' The lookup returns Nothing when no row is current or the row's Tag holds no order
            ' item, and that value is passed on unchanged.
            GlobalServerCalls.LaunchStockInspect(Me, InitStockItemInCurrentGridRow())
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmTrackStock.Click
        Try
            GlobalServerCalls.LaunchStockTracking(InitStockItemInCurrentGridRow)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stock record for the current grid row. On first use it fetches the record with
    ''' the district number and the item's WhNo, YrNo and SkNo, then caches it on the row's order
    ''' item so later calls reuse it. Returns Nothing when there is no current row or the Tag is not
    ''' an STORES_ORDR_ITEMRecord.
    ''' </summary>
    Private Function InitStockItemInCurrentGridRow() As STOCKRecord
        Dim currRow As DataGridViewRow = Nothing
        Dim StockInfo As STOCKRecord = Nothing
        Try
            currRow = grdOrderItems.CurrentRow
        Catch ex As Exception
        End Try
        If currRow IsNot Nothing Then
            Dim currOrdItem As STORES_ORDR_ITEMRecord = Nothing
            Try
                currOrdItem = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception
            End Try
            If currOrdItem IsNot Nothing Then
                If currOrdItem.TheStockRecord Is Nothing Then
                    currOrdItem.TheStockRecord = _
                        GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, currOrdItem.WhNo, currOrdItem.YrNo, currOrdItem.SkNo))
                End If
                StockInfo = currOrdItem.TheStockRecord
            End If
        End If
        Return StockInfo
    End Function

    ''' <summary>
    ''' Does the same lookup and caching as InitStockItemInCurrentGridRow, but for the row at
    ''' rowIdx. An index outside the grid's rows is caught and gives Nothing.
    ''' </summary>
    Private Function InitStockItemInGridRow(ByVal rowIdx As Integer) As STOCKRecord
        Dim currRow As DataGridViewRow = Nothing
        Dim StockInfo As STOCKRecord = Nothing
        Try
            currRow = grdOrderItems.Rows(rowIdx)
        Catch ex As Exception
        End Try
        If currRow IsNot Nothing Then
            Dim currOrdItem As STORES_ORDR_ITEMRecord = Nothing
            Try
                currOrdItem = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception
            End Try
            If currOrdItem IsNot Nothing Then
                If currOrdItem.TheStockRecord Is Nothing Then
                    currOrdItem.TheStockRecord = _
                        GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, currOrdItem.WhNo, currOrdItem.YrNo, currOrdItem.SkNo))
                End If
                StockInfo = currOrdItem.TheStockRecord
            End If
        End If
        Return StockInfo
    End Function

    Private Sub HandleGridMouseUpMouseUp(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOrderItems.MouseUp
        Dim theGrid As TELTANORSystem.GUI.Controls.TELTANORGridNET = _
            CType(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET)
        'Show CMS only when mouse right click
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim hitInfo As DataGridView.HitTestInfo
            hitInfo = theGrid.HitTest(e.X, e.Y)
            If hitInfo.Type = DataGridViewHitTestType.Cell Then
                'Bypass to avoid continuous searching
                If hitInfo.RowIndex < 0 Then Exit Sub
                ' The menu opens at the cursor; MouseDown has already made this row current, so
                ' menu actions read it.
                cmsContext1.Show(theGrid, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before MouseUp and makes the right-clicked cell's row current, so the context menu's
    ''' stock actions use that row. Hits with a row index below zero are ignored.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOrderItems.MouseDown
        Dim theGrid As TELTANORSystem.GUI.Controls.TELTANORGridNET = _
               CType(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET)
        'Seek to the clicked row only when mouse right click
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim hitInfo As DataGridView.HitTestInfo
            hitInfo = theGrid.HitTest(e.X, e.Y)
            If hitInfo.Type = DataGridViewHitTestType.Cell AndAlso hitInfo.RowIndex >= 0 Then
                Try
                    theGrid.GoToRow(hitInfo.RowIndex)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the grid shows an editor and branches on the current column. Columns 13, 17
    ''' and 25 register their editor in CurrChangeCounters.SpecialControlsInfo under row and column.
    ''' Column 14 gets the plus-key shortcut, and column 23 is limited to 30 characters. A cast that
    ''' does not match the shown editor throws, and the Catch swallows it.
    ''' </summary>
    Private Sub grdOrderItems_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdOrderItems.EditingControlShowing
        Try
            Dim currGridCell As DataGridViewCell = grdOrderItems.CurrentCell
            If currGridCell.ColumnIndex = 13 Then
                'SPETook
                'Capture the selected index for change later
                Dim cboEditCtrl As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                CurrChangeCounters.SpecialControlsInfo.Add(currGridCell.RowIndex, currGridCell.ColumnIndex, cboEditCtrl)
            ElseIf currGridCell.ColumnIndex = 14 Then
                'Qty Rcvd
                Dim txtEditCtrl As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                ' DataGridView reuses its editing control across cells, so removing each handler
                ' before adding it keeps only one copy attached.
                RemoveHandler txtEditCtrl.KeyPress, AddressOf QtyRcvdKeyPress
                AddHandler txtEditCtrl.KeyPress, AddressOf QtyRcvdKeyPress
                RemoveHandler txtEditCtrl.KeyDown, AddressOf QtyRcvdKeyDown
                AddHandler txtEditCtrl.KeyDown, AddressOf QtyRcvdKeyDown
            ElseIf currGridCell.ColumnIndex = 17 Then
                'AQD
                Dim dtEditCtrl As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2EditingControl = CType(e.Control, TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2EditingControl)
                ' The editor's Name is set to the row index, so the row can be read back from the
                ' control itself.
                dtEditCtrl.Name = currGridCell.RowIndex.ToString
                CurrChangeCounters.SpecialControlsInfo.Add(currGridCell.RowIndex, currGridCell.ColumnIndex, dtEditCtrl)
            ElseIf currGridCell.ColumnIndex = 23 Then
                'INVNO
                Dim txtEditCtrl As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                If txtEditCtrl Is Nothing Then Exit Sub
                txtEditCtrl.MaxLength = 30
            ElseIf currGridCell.ColumnIndex = 25 Then
                'Remarks
                Dim txtEditCtrl As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
                txtEditCtrl.Name = currGridCell.RowIndex.ToString
                CurrChangeCounters.SpecialControlsInfo.Add(currGridCell.RowIndex, currGridCell.ColumnIndex, txtEditCtrl)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pressing numeric-pad plus or the plus/equals key replaces the cell text with the row's
    ''' balance on order and moves to the next column.
    ''' </summary>
    Private Sub QtyRcvdKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Add OrElse e.KeyCode = Keys.Oemplus Then
                'MRPQty = PORDR_ITEMX_RCVD (for selected row)
                'UtilityBalanceOrderQty
                CType(sender, DataGridViewTextBoxEditingControl).Text = _
                 (getBalanceOnOrderForRow(grdOrderItems.CurrentRow.Index)).ToString()
                grdOrderItems.CurrentCell = grdOrderItems(grdOrderItems.CurrentCell.ColumnIndex + 1, grdOrderItems.CurrentCell.RowIndex)
                ' SuppressKeyPress stops the same key from also reaching QtyRcvdKeyPress or being
                ' typed into the cell.
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles a typed plus character that KeyDown did not already suppress, with the same
    ''' fill-and-advance effect. Setting Handled keeps the character out of the text.
    ''' </summary>
    Private Sub QtyRcvdKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If e.KeyChar.ToString() = "+" Then
                'MRPQty = PORDR_ITEMX_RCVD (for selected row)
                'UtilityBalanceOrderQty
                CType(sender, DataGridViewTextBoxEditingControl).Text = _
                 (getBalanceOnOrderForRow(grdOrderItems.CurrentRow.Index)).ToString()
                grdOrderItems.CurrentCell = grdOrderItems(grdOrderItems.CurrentCell.ColumnIndex + 1, grdOrderItems.CurrentCell.RowIndex)
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Serves both check boxes: chkSkipAll drives column 11 and chkAffectGL drives column 12. The
    ''' column number is also cast to the ChangeCounterIndex used for that row's counter.
    ''' </summary>
    Private Sub chkSkipAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAffectGL.CheckedChanged, chkSkipAll.CheckedChanged
        Try
            Dim chkAllCtrl As TELTANORSystem.GUI.Controls.TELTANORCheckBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORCheckBox)
            Dim chkAllVal As Boolean = chkAllCtrl.Checked
            Dim colIdx As Integer = 11
            If sender Is chkAffectGL Then colIdx = 12
            With grdOrderItems
                If .RowCount <= 0 Then Exit Sub
                For Each aRow As DataGridViewRow In .Rows
                    aRow.Cells(colIdx).Value = chkAllVal
                    If colIdx = 11 Then
                        ' Checking skip first restores the row's default values and then locks its
                        ' entry. Unchecking clears the recorded change and unlocks the row.
                        If chkAllVal Then
                            RestoreDefaultValuesForRow(aRow.Index)
                            LockEntryForRow(aRow.Index)
                            CurrChangeCounters.RegisterChange(aRow.Index, CType(colIdx, ChangeCounters.ChangeCounterIndex), False)
                        Else
                            CurrChangeCounters.RegisterResetChange(aRow.Index, CType(colIdx, ChangeCounters.ChangeCounterIndex), False)
                            UnlockEntryForRow(aRow.Index)
                        End If
                    Else
                        'AffectGL
                        Dim theDft As Boolean = (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y" OrElse UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C")
                        If chkAllVal <> theDft Then
                            CurrChangeCounters.RegisterChange(aRow.Index, CType(colIdx, ChangeCounters.ChangeCounterIndex), False)
                        Else
                            CurrChangeCounters.RegisterResetChange(aRow.Index, CType(colIdx, ChangeCounters.ChangeCounterIndex), False)
                        End If
                    End If
                Next
            End With
            grdOrderItems.EndEdit()
            UpdateCountersDisplay()
            CurrChangeCounters.RepaintGridRows(sender)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both check boxes rerun the same filter over every row, so their effects combine. A row is
    ''' hidden when either active condition matches it and shown otherwise.
    ''' </summary>
    Private Sub chkHideReceived_CheckedChanged(sender As Object, e As EventArgs) Handles chkHideReceived.CheckedChanged, chkHideSkipped.CheckedChanged
        Try
            'SkipRcvd
            'Qty Rcvd
            Dim hideReceived As Boolean = chkHideReceived.Checked
            Dim hideSkipped As Boolean = chkHideSkipped.Checked
            Dim skipCol As Integer = 11
            Dim qtyRcvdCol As Integer = 14
            With grdOrderItems
                If .RowCount <= 0 Then Exit Sub
                For Each aRow As DataGridViewRow In .Rows
                    Dim hideRow As Boolean = False
                    Dim isSkippedRow As Boolean = False
                    Dim isReceivedRow As Boolean = False
                    ' CBool of an empty cell value gives False.
                    isSkippedRow = CBool(aRow.Cells(skipCol).Value)
                    ' A non-string cell value or unparsable text leaves qtyRcvd at 0; text "12"
                    ' gives 12.
                    Dim qtyRcvdString As String = TryCast(aRow.Cells(qtyRcvdCol).Value, String)
                    Dim qtyRcvd As Integer = 0
                    Integer.TryParse(qtyRcvdString, qtyRcvd)
                    isReceivedRow = (qtyRcvd <= 0)
                    hideRow = ((hideSkipped AndAlso isSkippedRow) OrElse (hideReceived AndAlso isReceivedRow))

                    aRow.Visible = Not hideRow
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the display text of the numeric columns. In GetFormattedNumericValue's second
    ''' argument, column 15 passes 4, columns 18 and 19 pass 2, and columns 14, 21 and 22 pass
    ''' __DecPrec. Empty or non-string values are left as they are, and text that does not parse is
    ''' shown as a formatted 0.
    ''' </summary>
    Private Sub grdOrderItems_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdOrderItems.CellFormatting
        Try
            ' Negative row indexes (header cells) are left unformatted.
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex = 15 Then
                Dim theVal As String = TryCast(e.Value, String)
                If String.IsNullOrEmpty(theVal) Then Exit Sub
                Dim bval As Double = 0
                Double.TryParse(theVal, bval)
                theVal = GetFormattedNumericValue(bval, 4, 9, True)
                e.Value = theVal
            ElseIf e.ColumnIndex = 18 OrElse e.ColumnIndex = 19 Then
                Dim theVal As String = TryCast(e.Value, String)
                If String.IsNullOrEmpty(theVal) Then Exit Sub
                Dim bval As Double = 0
                Double.TryParse(theVal, bval)
                theVal = GetFormattedNumericValue(bval, 2, 9, True)
                e.Value = theVal
            ElseIf e.ColumnIndex = 14 OrElse e.ColumnIndex = 21 OrElse e.ColumnIndex = 22 Then
                'Apply formatting for QtyRcvd
                Dim theVal As String = TryCast(e.Value, String)
                If String.IsNullOrEmpty(theVal) Then Exit Sub
                Dim bval As Double = 0
                Double.TryParse(theVal, bval)
                theVal = GetFormattedNumericValue(bval, __DecPrec, 9, True)
                e.Value = theVal
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the totals raised by CurrChangeCounters to the counter display.
    ''' </summary>
    Private Sub CurrChangeCounters_UpdateCountersNeeded(sender As Object, e As EventArgs, ByVal changeInfo As ChangeCountersInfo.TotalCounts) Handles CurrChangeCounters.NotifyUpdateCountersNeeded
        UpdateCountersDisplay(changeInfo)
    End Sub
End Class
