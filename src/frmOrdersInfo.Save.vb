' Saves, deletes and edits an order header and its line items through MasterfileBroker, using the
' shared socket proxy in EntryPoint. SaveData validates, copies tax and handling charge into
' CurrOrderRecord through GetData, and saves the header. It then sends each line from
' GetUnsavedOrderItemsFromGrid as a separate item call and collects a message for every line the
' server rejects. Each grid row carries its STORES_ORDR_ITEMRecord in the row Tag, and the add,
' remove, clear, renumber, inspect and track handlers all read or write that Tag. ItemOnFile
' separates stored lines from pending ones, and a successful save or delete re-runs the orders
' search panel when it shows the same order number.
Partial Public Class frmOrdersInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Constants"

#End Region

#Region "Controls"

#End Region

#Region "Methods"

#Region "Public Methods"

#Region "Other Public Methods"

    ''' <summary>
    ''' Returns True only when the header and every item line sent were accepted. In add mode a full
    ''' success closes the form, while partial item failures leave it open in edit mode on the new
    ''' order. In edit mode the form always stays open.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        ' When validation fails, GetData is not reached, so CurrOrderRecord keeps its earlier tax
        ' and handling values.
        If ValidateData() = False Then Return False

        ' GetData must run before the header parms are built, because it writes the tax percent
        ' and handling charge into CurrOrderRecord, which those parms wrap.
        GetData()

        'Ascertain the commit operation
        Dim theCommitOperation As MasterfileBroker.MasterfileCommitOperation = IIf(Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ADD_MODE, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim success As Boolean = False

        ' Modes other than add and edit match neither branch, so the function reaches End Function
        ' without a Return and yields the Boolean default False.
        If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ADD_MODE Then
            Dim updatedOrAddedOrderHdrRec As MasterfileBroker.STORES_ORDERRecord = Nothing

            ' The header is sent with an empty STORES_ORDERRecord, and the record in the result's
            ' UpdatedOrAddedOrDeletedRecord is then read for the order number.
            Dim addOrderHdrParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrOrderRecord)
            Dim ADC_RESULT As MasterfileBroker.MasterfileAddChangeDeleteResult
            ADC_RESULT = MasterfileBroker.AddChangeOrderHeaderRecord(EntryPoint._MySocketProxy, addOrderHdrParms, New MasterfileBroker.STORES_ORDERRecord, theCommitOperation)
            success = ADC_RESULT.IsSuccessful

            If success = True Then
                Dim successMessage As String = ""
                Try
                    updatedOrAddedOrderHdrRec = ADC_RESULT.UpdatedOrAddedOrDeletedRecord
                    successMessage = updatedOrAddedOrderHdrRec.OrderNo

                    ' The progress status is shown only when the returned order number is not
                    ' blank after trimming.
                    If String.IsNullOrEmpty(Trim(successMessage)) = False Then
                        successMessage = "Order No " & successMessage & " has been added succesfully. Proceeding to add order items..."
                        DisplayStatus(successMessage)
                    End If

                    'now save each of the line items
                    Dim itemRecs() As MasterfileBroker.STORES_ORDR_ITEMRecord = GetUnsavedOrderItemsFromGrid()
                    ' itemsCount is the one-based position shown in the progress text, e.g.
                    ' "Saving 2 of 5 items".
                    Dim itemsCount As Integer = 0
                    Dim failedItemsCount As Integer = 0
                    Dim unsavedItemsMessage() As String = Nothing
                    If itemRecs IsNot Nothing Then
                        For Each rec As MasterfileBroker.STORES_ORDR_ITEMRecord In itemRecs
                            itemsCount += 1
                            DisplayStatus("Saving " & itemsCount.ToString & " of " & itemRecs.Length & " items")

                            ' Each line is stamped with the order number from the header result
                            ' before it is sent, so every item lands on the order just created.
                            rec.OrderNo = updatedOrAddedOrderHdrRec.OrderNo

                            ' Items use the same commit operation as the header, which is always
                            ' Add in this branch.
                            ADC_RESULT = MasterfileBroker.AddChangeOrderItemRecord(EntryPoint._MySocketProxy, rec, theCommitOperation)
                            If ADC_RESULT.IsSuccessful = False Then
                                ' failedItemsCount grows only when a line fails, so it doubles as
                                ' the next free index in the message array. A value of zero after
                                ' the loop means every line was accepted.
                                ReDim Preserve unsavedItemsMessage(failedItemsCount)
                                unsavedItemsMessage(failedItemsCount) = rec.LineNo & " - " & Trim(ADC_RESULT.ServerMessage)
                                failedItemsCount += 1
                                DisplayStatus("Failed to save Line #: " & rec.LineNo)
                            Else
                                ' A line on file is not added again by a save in edit mode.
                                rec.ItemOnFile = True
                            End If
                        Next

                        ' With no failures the message counts all itemRecs, and success stays True
                        ' so the form closes below.
                        If failedItemsCount = 0 Then
                            successMessage = "Order No " & updatedOrAddedOrderHdrRec.OrderNo & " and " & itemRecs.Length.ToString & " items(s) have been added successfully"
                            DisplayStatus(successMessage)
                            MsgBox(successMessage, MsgBoxStyle.Information, "Order saved")
                        Else
                            successMessage = "The following lines could not be saved:" & vbCrLf
                            ' unsavedItemsMessage holds at least one entry here, because
                            ' failedItemsCount is above zero.
                            For Each msg As String In unsavedItemsMessage
                                successMessage = successMessage & msg & vbCrLf
                            Next
                            DisplayStatus("Failed to save " & failedItemsCount.ToString & " lines")
                            MsgBox(successMessage, MsgBoxStyle.Exclamation, "Problems occurred")

                            'Keep the form open in edit mode on the order just added, so that the failed lines can be corrected
                            CurrOrderRecord.OrderNo = updatedOrAddedOrderHdrRec.OrderNo
                            ' Setting OrderNo and switching to edit mode means the next SaveData
                            ' takes the edit branch, which changes this header instead of adding a
                            ' second order.
                            ChangeFormModeOrMerge(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_EDIT_MODE)
                            ' success is forced False even though the header was added, so the
                            ' caller learns that the order is incomplete.
                            success = False
                        End If

                        'Reset the dirty flag
                        Me.IsDirty = False
                        ' Only a full success closes the form. On a partial failure it stays open
                        ' so the lines can be corrected.
                        If success = True Then Me.Close()

                    Else
                        ' When GetUnsavedOrderItemsFromGrid returns Nothing, the header alone
                        ' counts as the saved order and the form closes.
                        DisplayStatus("Order No " & updatedOrAddedOrderHdrRec.OrderNo & " has been added successfully")

                        'Reset the dirty flag
                        Me.IsDirty = False
                        Me.Close()
                    End If

                Catch ex As Exception
                    ' By this point the header call has already completed. The exception is
                    ' reported only in the status line, and the function returns False.
                    success = False
                    DisplayStatus("Failed to save order items: " & ex.Message)
                End Try


            Else
                DisplayStatus("Failed to save order header record")
            End If

            Return success
        ElseIf Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_EDIT_MODE Then
            'Save the order header data
            Try
                ' The header is sent with theCommitOperation, which is Change in this branch,
                ' while every item below is sent with Add.
                Dim parms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrOrderRecord)

                Dim ADC_RESULT As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeOrderHeaderRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.STORES_ORDERRecord, theCommitOperation)
                ' If the header change fails, the Else branch returns False at once, without
                ' sending items or refreshing the search panel.
                If ADC_RESULT.IsSuccessful = True Then
                    Dim successMessage As String = Nothing

                    'now save each of the line items
                    Dim itemRecs() As MasterfileBroker.STORES_ORDR_ITEMRecord = GetUnsavedOrderItemsFromGrid()
                    Dim itemsCount As Integer = 0
                    Dim failedItemsCount As Integer = 0
                    Dim unsavedItemsMessage() As String = Nothing
                    If itemRecs IsNot Nothing Then
                        For Each rec As MasterfileBroker.STORES_ORDR_ITEMRecord In itemRecs
                            itemsCount += 1
                            DisplayStatus("Saving " & itemsCount.ToString & " of " & itemRecs.Length & " items")

                            ' Lines take the order number already held in CurrOrderRecord.
                            rec.OrderNo = CurrOrderRecord.OrderNo

                            ' theRecord refers to the same object as rec. It is read after the
                            ' call to copy the entered values onto the record returned by the
                            ' server.
                            Dim theRecord As MasterfileBroker.STORES_ORDR_ITEMRecord = rec
                            ADC_RESULT = MasterfileBroker.AddChangeOrderItemRecord(EntryPoint._MySocketProxy, rec, MasterfileBroker.MasterfileCommitOperation.Add)
                            If ADC_RESULT.IsSuccessful = True Then
                                ' ReDim Preserve allocates a new array, so the grown copy has to
                                ' be assigned back to CurrOrderRecord.ItemRecords further down.
                                Dim currItemRecords() As MasterfileBroker.STORES_ORDR_ITEMRecord = CurrOrderRecord.ItemRecords

                                If currItemRecords Is Nothing Then
                                    ReDim currItemRecords(0)
                                Else
                                    ' Grows the array by one slot. With 3 records the upper bound
                                    ' becomes 3, giving length 4, and the new record goes into
                                    ' index Length - 1 = 3.
                                    ReDim Preserve currItemRecords(currItemRecords.Length)
                                End If

                                Dim updatedRec As MasterfileBroker.STORES_ORDR_ITEMRecord = ADC_RESULT.UpdatedOrAddedOrDeletedRecord
                                ' The returned record takes the quantity (stored as
                                ' TotalOrdered2), price, cost and stock record that were sent. It
                                ' is marked ItemOnFile, so the remove and clear handlers treat it
                                ' as stored.
                                updatedRec.TotalOrdered2 = theRecord.OrderAmount
                                updatedRec.UnitPrice = theRecord.UnitPrice
                                updatedRec.OrderItemCost = theRecord.OrderItemCost
                                updatedRec.TheStockRecord = theRecord.TheStockRecord
                                updatedRec.ItemOnFile = True

                                currItemRecords(currItemRecords.Length - 1) = updatedRec
                                CurrOrderRecord.ItemRecords = currItemRecords
                            Else
                                ' This accumulates messages as in add mode: failedItemsCount is
                                ' both the failure count and the next free index.
                                ReDim Preserve unsavedItemsMessage(failedItemsCount)
                                unsavedItemsMessage(failedItemsCount) = rec.LineNo & " - " & Trim(ADC_RESULT.ServerMessage)
                                failedItemsCount += 1
                                DisplayStatus("Failed to save Line #: " & rec.LineNo)

                                'Add the faulty line to the record so it can be corrected.
                                'NOTE: The purpose of doing this is basically to hide the fact that the transaction failed
                                'and only show that a few lines may have failed to add.
                                If CurrOrderRecord.ItemRecords Is Nothing Then
                                    ' A rejected line is appended with the same grow-by-one
                                    ' pattern, using the record as entered rather than a server
                                    ' copy, so it stays listed after the grid is rebuilt.
                                    ReDim CurrOrderRecord.ItemRecords(0)
                                Else
                                    ReDim Preserve CurrOrderRecord.ItemRecords(CurrOrderRecord.ItemRecords.Length)
                                End If
                                CurrOrderRecord.ItemRecords(CurrOrderRecord.ItemRecords.Length - 1) = rec

                            End If
                        Next

                        ' With no failures, success becomes True and the message counts every line
                        ' that was sent.
                        If failedItemsCount = 0 Then
                            successMessage = itemRecs.Length.ToString & " items(s) have been added successfully"
                            DisplayStatus(successMessage)
                            MsgBox(successMessage, MsgBoxStyle.Information, "Order extended")

                            'The items were added successfully
                            success = True
                        Else
                            successMessage = "The following lines could not be saved:" & vbCrLf
                            For Each msg As String In unsavedItemsMessage
                                successMessage = successMessage & msg & vbCrLf
                            Next
                            DisplayStatus("Failed to save " & failedItemsCount.ToString & " lines")
                            MsgBox(successMessage, MsgBoxStyle.Exclamation, "Problems occurred")

                            'Product the form in edit mode so that it can be corrected
                            success = False
                        End If

                        'Reset the user interface
                        Me.PopulateOrderItemsForOrderRecord(CurrOrderRecord)
                    Else
                        ' With no item lines to send, a successful header change alone counts as
                        ' success.
                        DisplayStatus("Update successful")
                        success = True
                    End If

                    'Attempt to update the REQUESTER search form
                    Try
                        With EntryPoint._mainForm
                            ' The search panel is re-run only when it exists and its order number
                            ' box matches this order. Any exception from the refresh is swallowed,
                            ' so it cannot change the save result.
                            If .CtrlOrdersSearch Is Nothing = False AndAlso .CtrlOrdersSearch.txtOrderNo.Text = CurrOrderRecord.OrderNo Then
                                .CtrlOrdersSearch.PerformSearch()
                            End If
                        End With
                    Catch ex As Exception
                    End Try

                    'Reset the dirty flag
                    Me.IsDirty = False

                    'Turn the parent form's form-tracking flag so that an update event is fired
                    TrackDataChange = True
                Else
                    DisplayStatus("Failed to update order header record")
                    Return False
                End If

            Catch ex As Exception
                success = False
                DisplayStatus("Failed to update order: " & ex.Message)
            End Try

            ' success is True here only when the header change and every item line sent were
            ' accepted.
            Return success
        End If
    End Function

    ''' <summary>
    ''' Only checks that an order header is loaded, because DeleteData reads its warehouse, year and
    ''' order number as keys.
    ''' </summary>
    Private Function ValidateDelete() As Boolean

        If CurrOrderRecord Is Nothing Then
            DisplayStatus("Order header is not defined")
            Return False
        End If

        Return True

    End Function

    Public Overrides Function DeleteData() As Boolean

        'Validate 
        If ValidateDelete() = False Then Return False

        ' The base class DeleteData runs after the local check and can stop the delete by
        ' returning False.
        If MyBase.DeleteData() = False Then Return False

        ' The delete is keyed by the global district number plus the order's warehouse, year and
        ' order number.
        Dim parms As New MasterfileBroker.DeleteOrderRequestParms(__GlobalDistrict.DistNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, CurrOrderRecord.OrderNo)
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.DeleteOrderRecord(EntryPoint._MySocketProxy, parms)

        If result.IsSuccessful = True Then
            MsgBox("Order No: " & CurrOrderRecord.OrderNo & " has been deleted successfully", MsgBoxStyle.Information, "Record deleted")

            'Reset the dirty flag
            Me.IsDirty = False

            ' Close runs before the search refresh, and CurrOrderRecord is still read after it for
            ' the order number match.
            Me.Close()

            'Attempt to update the REQUESTER search form
            Try
                With EntryPoint._mainForm
                    If .CtrlOrdersSearch Is Nothing = False AndAlso .CtrlOrdersSearch.txtOrderNo.Text = CurrOrderRecord.OrderNo Then
                        .CtrlOrdersSearch.PerformSearch()
                    End If
                End With
            Catch ex As Exception
            End Try

            Return True
        Else
            ' The trimmed server reason is appended. The form stays open and the dirty flag is
            ' left as it was.
            Dim statusMessage As String = "Order could not be deleted. Cause: " & Trim(result.ServerMessage)
            DisplayStatus(statusMessage)

            Return False
        End If

    End Function

    ''' <summary>
    ''' Both modes copy the same two fields, and nothing happens when CurrOrderRecord is Nothing.
    ''' The tax box is first run through HandleTaxValidated, as if it had just been validated, and
    ''' then parsed. Double.TryParse sets its output to 0 when the text does not parse, so "12.5"
    ''' stores 12.5 and blank or invalid text stores 0.
    ''' </summary>
    Public Overrides Sub GetData()
        'In ADD mode = order header is available for updating immedaitely
        If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ADD_MODE Then
            If CurrOrderRecord Is Nothing = False Then
                HandleTaxValidated(txtTax, EventArgs.Empty)
                Dim tax As Double = 0
                Double.TryParse(txtTax.Text, tax)
                CurrOrderRecord.TaxPct = tax

                tax = 0
                ' The tax variable is reused for the handling charge. The reset above has no
                ' effect on the result, since TryParse overwrites the variable either way.
                Double.TryParse(txtHandlingCharge.Text, tax)
                CurrOrderRecord.HandlingCharge = tax
            End If
        ElseIf Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_EDIT_MODE Then
            'Update the information i.e allow changes made to the header information
            If CurrOrderRecord Is Nothing = False Then
                HandleTaxValidated(txtTax, EventArgs.Empty)
                Dim tax As Double = 0
                Double.TryParse(txtTax.Text, tax)
                CurrOrderRecord.TaxPct = tax

                tax = 0
                Double.TryParse(txtHandlingCharge.Text, tax)
                CurrOrderRecord.HandlingCharge = tax
            End If
        End If

    End Sub

    ''' <summary>
    ''' Inspects the selected stock item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)

        ' When the grid has focus, the stock record comes from the current row's Tag; otherwise
        ' CurrStockItem is used.
        Dim inspectRecord As MasterfileBroker.STOCKRecord = Nothing

        If Me.ActiveControl Is grdSearchResults Then
            If grdSearchResults.CurrentRow IsNot Nothing Then
                Dim ItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)

                If ItemRecord Is Nothing = False Then
                    inspectRecord = ItemRecord.TheStockRecord
                End If

                ' When the row's order item carries no stock record, it is fetched from the server
                ' by district, warehouse, year and stock number.
                If inspectRecord Is Nothing Then
                    inspectRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, ItemRecord.WhNo, ItemRecord.YrNo, ItemRecord.SkNo))
                End If
            End If
        Else
            inspectRecord = CurrStockItem
        End If

        ' inspectRecord can still be Nothing here, e.g. when the grid has focus but has no current
        ' row. It is passed on unchanged.
        GlobalServerCalls.LaunchStockInspect(EntryPoint._mainForm, inspectRecord)

    End Sub

    ''' <summary>
    ''' Launches a stock item tracking history curve
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Picks the record the same way InspectStockItem does: the row Tag's stock record, then a
        ' server fetch, or CurrStockItem when the grid lacks focus.
        Dim trackRecord As MasterfileBroker.STOCKRecord = Nothing

        If Me.ActiveControl Is grdSearchResults Then
            If grdSearchResults.CurrentRow IsNot Nothing Then
                Dim ItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(grdSearchResults.CurrentRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)

                If ItemRecord Is Nothing = False Then
                    trackRecord = ItemRecord.TheStockRecord
                End If

                If trackRecord Is Nothing Then
                    trackRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, ItemRecord.WhNo, ItemRecord.YrNo, ItemRecord.SkNo))
                End If
            End If
        Else
            trackRecord = CurrStockItem
        End If

        ' trackRecord is passed on even when no record was found.
        GlobalServerCalls.LaunchStockTracking(EntryPoint._mainForm, trackRecord)

    End Sub

    ''' <summary>
    ''' Overrides the base class to add functionality specific to this form.
    ''' New implementation simply adds an order item to the order
    ''' </summary>
    ''' <param name="sender">Sender that raised the call to add an order item</param>
    ''' <param name="e">The event arguments</param>
    ''' <remarks></remarks>
    Protected Overrides Sub AddIssueOrOrderItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Static keeps alreadyAdding between calls, so a re-entrant call made while an add is
        ' still running returns at once. Finally clears the flag on every exit path.
        Static alreadyAdding As Boolean = False

        Try
            If alreadyAdding = True Then Exit Sub
            alreadyAdding = True
            ' MAX_ITEMS limits all grid rows, including lines already on file.
            If grdSearchResults.RowCount >= MAX_ITEMS Then
                MsgBox("A maximum of " & MAX_ITEMS.ToString & " order item lines can be added", MsgBoxStyle.Exclamation, "Issue item limit reached")
                alreadyAdding = False
                Exit Sub
            End If

            'Validate the information
            If ValidateOrderItemInfo(sender, e) = False Then
                alreadyAdding = False
                Exit Sub
            End If

            Dim currItemQty As Double = 0
            Dim currUnitPrice As Double = 0
            ' Quantities are shown with 2 decimals when __IsQDBI is True, otherwise with 0.
            Dim currDecPts As Integer = IIf(__IsQDBI = True, 2, 0)
            Dim currItemCost As Double = 0

            Double.TryParse(txtQtyOrdered.Text, currItemQty)
            Double.TryParse(txtUnitPrice.Text, currUnitPrice)
            ' lblOrderItemCost was just recomputed by UpdateOrderItemCost inside
            ' ValidateOrderItemInfo, so the cost read here matches the entered quantity.
            Double.TryParse(lblOrderItemCost.Text, currItemCost)

            With grdSearchResults
                .AddRow()
                Dim lastRowIndex As Integer = .RowCount - 1
                Dim lastLineNo As String = GetFormattedNumericValue(.RowCount, 0, 4)

                'Add the actual order item to the collection
                Dim currOrderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = frmReceiptsInfo.GenerateNewOrderItem(CurrOrderRecord, CurrStockItem.SkNo)
                currOrderItem.LineNo = lastLineNo
                currOrderItem.OrderAmount = currItemQty
                currOrderItem.UnitPrice = currUnitPrice
                currOrderItem.OrderItemCost = currItemCost
                currOrderItem.TheStockRecord = CurrStockItem
                currOrderItem.TheVendorRecord = currOrderItem.TheOrderRecord.TheVendorRecord

                ' Columns 0 to 6 hold order-level values: warehouse, year, order number, date,
                ' description, vendor number and vendor name. IssueOrOrderItemGridOutput shows
                ' these columns only while the grid is output.
                .SetCellValue(0, lastRowIndex, currOrderItem.WhNo)
                .SetCellValue(1, lastRowIndex, currOrderItem.YrNo)

                .SetCellValue(2, lastRowIndex, currOrderItem.TheOrderRecord.OrderNo)

                Dim orderDate As Date = currOrderItem.TheOrderRecord.OrderDate
                ' The date cell is left empty when the order date is the zero date.
                If isZeroDate(orderDate) = False Then
                    .SetCellValue(3, lastRowIndex, GetDateInStandardTELTANORFomat(orderDate))
                End If

                .SetCellValue(4, lastRowIndex, Trim(currOrderItem.TheOrderRecord.Desc))

                If currOrderItem.TheVendorRecord Is Nothing = False Then
                    .SetCellValue(5, lastRowIndex, currOrderItem.TheVendorRecord.No)
                    .SetCellValue(6, lastRowIndex, Trim(currOrderItem.TheVendorRecord.Name))
                End If

                .SetCellValue(7, lastRowIndex, lastLineNo)
                ' Column 8 shows the storage state, derived from ItemOnFile.
                .SetCellValue(8, lastRowIndex, IIf(currOrderItem.ItemOnFile = True, "On file", "Unsaved"))
                .SetCellValue(9, lastRowIndex, currOrderItem.TheStockRecord.SkNo)
                .SetCellValue(10, lastRowIndex, currOrderItem.TheStockRecord.Description)
                .SetCellValue(11, lastRowIndex, currOrderItem.TheStockRecord.UnitOfOrder)
                ' The quantity uses currDecPts decimals, the unit price 4 and the line cost 2.
                .SetCellValue(12, lastRowIndex, GetFormattedNumericValue(currOrderItem.OrderAmount, currDecPts, 9, True))
                .SetCellValue(13, lastRowIndex, GetFormattedNumericValue(currOrderItem.UnitPrice, 4, 9, True))
                .SetCellValue(14, lastRowIndex, GetFormattedNumericValue(currOrderItem.OrderItemCost, 2, 9, True))

                'The Tag property in the row is used to hold the order item object
                .Rows(lastRowIndex).Tag = currOrderItem

                Try
                    ' An exception while scrolling to the new row is ignored, so the add still
                    ' completes.
                    .FirstDisplayedScrollingRowIndex = lastRowIndex
                Catch ex As Exception
                End Try

                'Update the value shown for the order items
                UpdateOrderCost(sender, e)

                'Clear the rest of the information
                ClearIssueOrOrderItemInfo(sender, e)
                ' Focus returns to the stock number box, ready for the next line.
                txtStockNo.Focus()
                alreadyAdding = False
            End With
        Catch ex As Exception
        Finally
            ' Finally also runs after the empty Catch swallows an exception, so the guard never
            ' stays set.
            alreadyAdding = False
        End Try
    End Sub

    ''' <summary>
    ''' Clears the information relevant to adding order items
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ClearIssueOrOrderItemInfo(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' CurrStockItem is cleared first, so the stock validation handler then runs against
            ' the emptied box.
            txtStockNo.Clear()
            CurrStockItem = Nothing
            Me.HandleStockValidation(Me, EventArgs.Empty)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes an item line from the order items.
    ''' NOTE: Line cannot be removed if the associated order line is already 
    ''' on file
    ''' </summary>
    ''' <param name="sender">Sender raising the call to remove an item line</param>
    ''' <param name="e">The event arguments</param>
    ''' <remarks></remarks>
    Protected Overrides Sub RemoveIssueOrOrderItemLine(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With grdSearchResults
                ' An empty grid, no current row, or a row without an order item in its Tag all end
                ' silently.
                If .RowCount < 1 Then Exit Sub

                Dim currRow As DataGridViewRow = .CurrentRow
                If currRow Is Nothing Then Exit Sub

                Dim currItem As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(currRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                If currItem Is Nothing Then Exit Sub

                ' Lines already stored cannot be removed here. Only unsaved lines leave the grid.
                If currItem.ItemOnFile = True Then
                    MsgBox("Can't delete an item on file", MsgBoxStyle.Critical, "Can't delete")
                    Exit Sub
                End If

                .RemoveRow(currRow)
            End With

            ' Renumbering and the cost total run only after a row was actually removed, because
            ' each early Exit Sub skips them.
            ReassignLineNumbers(sender, e)

            'Update the value shown for the order items
            UpdateOrderCost(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clear the order items that have not been added to the order
    ''' </summary>
    ''' <param name="sender">Sender raising the call to clear the added items</param>
    ''' <param name="e">The event arguments</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ClearUnsavedIssueOrOrderItems(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With grdSearchResults
                If .RowCount < 1 Then Exit Sub

                Dim currOrderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
                Dim rowsToDelete() As DataGridViewRow = Nothing
                Dim rowsToDeleteCount As Integer = 0

                ' Rows are gathered first and removed in a second loop, because removing them
                ' inside the For Each over .Rows would change the collection being enumerated.
                For Each currRow As DataGridViewRow In .Rows
                    currOrderItem = TryCast(currRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If currOrderItem Is Nothing = False AndAlso currOrderItem.ItemOnFile = False Then
                        ' rowsToDelete grows by one slot per match, with rowsToDeleteCount as the
                        ' next index.
                        ReDim Preserve rowsToDelete(rowsToDeleteCount)
                        rowsToDelete(rowsToDeleteCount) = currRow
                        rowsToDeleteCount += 1
                    End If
                Next

                ' rowsToDelete stays Nothing when no row is both tagged and unsaved.
                If rowsToDelete Is Nothing Then Exit Sub
                If rowsToDelete.Length < 1 Then Exit Sub

                For Each currRow As DataGridViewRow In rowsToDelete
                    .RemoveRow(currRow)
                Next
            End With

            ReassignLineNumbers(sender, e)

            'Update the value shown for the order items
            UpdateOrderCost(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Columns 0 to 6 are hidden in the on-screen grid. They are shown only around the OutputGrid
    ''' call, so its output includes the order-level values, and are then hidden again.
    ''' </summary>
    Protected Overrides Sub IssueOrOrderItemGridOutput(ByVal sender As Object, ByVal e As System.EventArgs)
        'The columns 0-6 should be visible for output
        grdSearchResults.Columns(0).Visible = True
        grdSearchResults.Columns(1).Visible = True
        grdSearchResults.Columns(2).Visible = True
        grdSearchResults.Columns(3).Visible = True
        grdSearchResults.Columns(4).Visible = True
        grdSearchResults.Columns(5).Visible = True
        grdSearchResults.Columns(6).Visible = True

        grdSearchResults.OutputGrid()

        'Columns return as invisible after output
        grdSearchResults.Columns(0).Visible = False
        grdSearchResults.Columns(1).Visible = False
        grdSearchResults.Columns(2).Visible = False
        grdSearchResults.Columns(3).Visible = False
        grdSearchResults.Columns(4).Visible = False
        grdSearchResults.Columns(5).Visible = False
        grdSearchResults.Columns(6).Visible = False

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Only unsaved rows get new numbers, each equal to its one-based row position, and on-file
    ''' rows keep theirs. For example, with an on-file line in row 1 and unsaved lines in rows 2 and
    ''' 3, the unsaved lines become 2 and 3. The number is written to both the record and column 7.
    ''' </summary>
    Private Sub ReassignLineNumbers(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With grdSearchResults
                If .RowCount < 1 Then Exit Sub

                'Line numbering should skip over already added items
                Dim currOrderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing

                For currRowIndex As Integer = 0 To (.RowCount - 1)
                    currOrderItem = TryCast(.Rows(currRowIndex).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                    If currOrderItem Is Nothing = False AndAlso currOrderItem.ItemOnFile = False Then
                        Dim newLineNo As String = GetFormattedNumericValue(currRowIndex + 1, 0, 4)
                        currOrderItem.LineNo = newLineNo
                        .SetCellValue(7, currRowIndex, newLineNo)
                        .Rows(currRowIndex).Tag = currOrderItem
                    End If
                Next
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, moving focus to the box at fault: a
    ''' stock item is present, not already added, and not deactivated, then a quantity and a unit
    ''' price are given. If an exception is swallowed, the function reaches End Function and returns
    ''' the Boolean default False.
    ''' </summary>
    Private Function ValidateOrderItemInfo(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
        Try
            ' Stock validation runs before CurrStockItem is read, so the checks below see the
            ' result for the current stock number text.
            HandleStockValidation(Me, e)

            If CurrStockItem Is Nothing Then
                DisplayStatus("Please specify the stock item")
                txtStockNo.Focus()
                Return False
            ElseIf CheckDuplicateStockNumber(CurrStockItem.SkNo) = True Then
                DisplayStatus("An order item with this stock number has already been added.")
                txtStockNo.Focus()
                Return False
            ElseIf CurrStockItem.Deactivated = True Then
                DisplayStatus("This stock item is deactivated and can't be selected")
                txtStockNo.Focus()
                Return False
            End If

            'Validate the rest of the information
            HandleQtyOrderedValidated(txtQtyOrdered, e)
            ' UpdateOrderItemCost recomputes lblOrderItemCost, which AddIssueOrOrderItem parses
            ' right after this function returns True.
            UpdateOrderItemCost(txtQtyOrdered, e)

            Dim currOrderQty As Double = 0
            Double.TryParse(txtQtyOrdered.Text, currOrderQty)
            ' Nothing for a Double is 0, so this rejects a zero quantity and any text TryParse
            ' cannot read, e.g. "abc" parses to 0 and fails.
            If currOrderQty = Nothing Then
                DisplayStatus("Please specify the quantity of items to be ordered")
                txtQtyOrdered.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(txtUnitPrice.Text) Then
                DisplayStatus("Please specify the unit price")
                txtUnitPrice.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Adds a GL receipt record to the database
    ''' </summary>
    ''' <param name="parms">The parms used to add the GL receipt information</param>
    ''' <returns>True if saved successfully, False otherwise</returns>
    ''' <remarks></remarks>
    Private Function SaveGLReceiptRecord(ByVal parms As MasterfileBroker.AddGLReceiptParms) As Boolean
        'Add the GL record
        Return MasterfileBroker.AddGLReceiptRecord(EntryPoint._MySocketProxy, parms)
    End Function

#End Region

#End Region

#End Region

End Class
