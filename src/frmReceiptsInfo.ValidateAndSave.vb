' Handles the receipt-entry side of this form: setting up which fields can be edited, checking an
' entered receipt, building the server request from the screen, saving it, and stepping between
' order lines. SaveData calls ValidateData, then GetData, which fills CurrAddReceiptParms and, in
' InstaOrder mode, CurrOrderItemRecord. It then adds the order item (InstaOrder only) and the
' receipt, can post the receipt to purchasing, reloads the order, and refreshes the related search
' and summary views. The shared state includes CurrOrderRecord, CurrStockItem, CurrMFRecord,
' CurrAddReceiptParms, CurrCumulativeOrderTotal and CurrLastLineNo.
Imports QSSSystem.Databases
Imports QSSSystem.QSSNetBase
Imports QSSSystem.GUI
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports System.ComponentModel
Imports TalveVo.MasterfileBroker
Imports TalveVo.MasterfileBroker.WorkOrderProcessingHelpers

Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' Runs the base mode setup first, then overrides the status panel so it reads an add-mode
    ''' label whatever theMode is. Field editability follows the user's SR security flags only
    ''' outside InstaOrder mode. Errors in the field setup are swallowed, so the attachment setup
    ''' below still runs.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)

        Try
            If InstaOrderMode Then
                SSManager.DataAccessModePanel.Text = "AddMode (InstaOrder)"
            Else
                SSManager.DataAccessModePanel.Text = "AddMode"
            End If

            tsbAdd.Enabled = False
            tsbChange.Enabled = False

            ' TabStop is tied to Editable here and in the blocks below, so tabbing skips any field
            ' the user may not change.
            With txtLineNo
                .Editable = Not InstaOrderMode
                .TabStop = .Editable
            End With

            If Not InstaOrderMode Then
                With txtUnitPrice
                    .Editable = USERSEC_SRUPDT.AllowChangeToUnitPrices
                    .TabStop = .Editable
                End With

                With txtQtyDmgd
                    .Editable = USERSEC_SRUPDT.AllowChangeToDamagedQty
                    .TabStop = .Editable
                End With

                With txtQtyBOrdered
                    .Editable = USERSEC_SRUPDT.AllowChangeToBackOrderQty
                    .TabStop = .Editable
                End With

                ' The back-order reason copies the back-order quantity's editability, so it must
                ' be set after that field's block.
                With txtBOrdReason
                    .Editable = txtQtyBOrdered.Editable
                    .TabStop = .Editable
                End With

                With txtHandlingCharge
                    .Editable = USERSEC_SRUPDT.AllowChangeToHandlingCharges
                    .TabStop = .Editable
                End With

                With txtTax
                    .Editable = USERSEC_SRUPDT.AllowChangeToSalesTax
                    .TabStop = .Editable
                End With

                ' The order ratio and issue ratio fields are locked or unlocked together by the
                ' single UOO/UOI permission.
                txtRatioUOO.Editable = USERSEC_SRUPDT.AllowChangeToUOOUOI
                txtToUOI.Editable = USERSEC_SRUPDT.AllowChangeToUOOUOI

                If USERSEC_SRUPDT.AllowChangeToUOOUOI Then
                    txtRatioUOO.Editable = True
                    txtToUOI.Editable = True
                Else
                    txtRatioUOO.Editable = False
                    txtToUOI.Editable = False
                End If
            End If
        Catch ex As Exception

        End Try

        'Attachments access is based on RECEIPTS in SR.
        _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("SR")

        tsbAttachments.Visible = True
        tsmAttachments.Visible = True
        ' The attachment buttons are always visible, but they are enabled only with SR module
        ' access and never in delete mode.
        tsbAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> DATA_FORM_MODE.eDeleteMode
        tsmAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> DATA_FORM_MODE.eDeleteMode

    End Sub


    ''' <summary>
    ''' Left empty, so this form places no focus through this mode hook.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, which shows a status message,
    ''' usually focuses the field at fault, and returns False. The handling-charge checks only warn,
    ''' and the CUP check can stop the save through a confirmation prompt.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Runs the line-number validating handler on the current text before any check reads
        ' CurrOrderRecord or CurrStockItem. Its Cancel result is not read.
        txtLineNo_Validating(txtStockNo, New System.ComponentModel.CancelEventArgs)

        If CurrOrderRecord Is Nothing Then
            DisplayStatus("No Order header record for this receipt")
            Return False
        End If

        If CurrStockItem Is Nothing Then
            If InstaOrderMode Then
                DisplayStatus("Stock item not specified")
                txtStockNo.Focus()
                Return False
            Else
                DisplayStatus("Please select a valid Order item")
                txtStockNo.Focus()
                Return False
            End If
        End If

        If CurrStockItem.Deactivated Then
            DisplayStatus("This stock item is deactivated. No receipts can be posted")
            txtStockNo.Focus()
            Return False
        End If

        ' In InstaOrder mode the line field is not editable (see SetFormMode), so focus goes to
        ' the stock number instead.
        If String.IsNullOrEmpty(Trim(txtLineNo.Text)) Then
            If InstaOrderMode Then
                DisplayStatus("Invalid stock number")
                txtStockNo.Focus()
            Else
                DisplayStatus("Invalid line number")
                txtLineNo.Focus()
            End If
            Return False
        End If

        If String.IsNullOrEmpty(Trim(txtStockNo.Text)) Then
            DisplayStatus("Stock item not specified")
            txtStockNo.Focus()
            Return False
        End If


        If String.IsNullOrEmpty(Trim(txtRatioUOO.Text)) Then
            DisplayStatus("Please enter the unit of order")
            txtRatioUOO.Focus()
            Return False
        End If

        ' TryParse leaves 0 when the text will not parse, so text such as "x" fails this check
        ' just like 0 or a negative number.
        Dim dblRatioUOO As Double = 0
        Double.TryParse(txtRatioUOO.Text, dblRatioUOO)
        If dblRatioUOO <= 0 Then
            txtRatioUOO.Focus()
            DisplayStatus("'Ratio Ord' should be a number greater than 0")
            Return False
        End If

        ' A blank issue ratio takes the order ratio, so Ratio Ord "12" with a blank Issue becomes
        ' Issue "12".
        If String.IsNullOrEmpty(Trim(txtToUOI.Text)) Then
            txtToUOI.Text = Trim(txtRatioUOO.Text)
        Else
            Dim dblToUOI As Double = 0
            Double.TryParse(txtToUOI.Text, dblToUOI)
            If dblToUOI <= 0 Then
                txtToUOI.Focus()
                DisplayStatus("'Issue' should be a number greater than 0")
                Return False
            End If
        End If

        ' One variable is reused across three fields: the check passes if received, damaged or
        ' back-ordered quantity is non-zero. For example, 0 received, 0 damaged and 5 back-ordered
        ' passes, and negative values also count.
        Dim dblQtyReceived As Double = 0
        Double.TryParse(txtQtyRcvd.Text, dblQtyReceived)
        If dblQtyReceived = 0 Then
            Double.TryParse(txtQtyDmgd.Text, dblQtyReceived)
            If dblQtyReceived = 0 Then
                Double.TryParse(txtQtyBOrdered.Text, dblQtyReceived)
                If dblQtyReceived = 0 Then
                    DisplayStatus("Qty received not specified")
                    txtQtyRcvd.Focus()
                    Return False
                End If
            End If
        End If

        If String.IsNullOrEmpty(Trim(txtUnitPrice.Text)) Then
            DisplayStatus("Unit price not specified")
            txtUnitPrice.Focus()
            Return False
        End If

        ' These checks only show warnings, and validation continues. For example, with an order
        ' handling charge of 10.00, a line charge of 12.00 warns that it exceeds the order charge,
        ' while 4.00 gives no message.
        If Not InstaOrderMode Then
            'check handling charge. issue warning if set to 0, or if set to a value greater than the order record's total handling charge.
            Dim dblLineHandlingCharge As Double
            Double.TryParse(txtHandlingCharge.Text, dblLineHandlingCharge)
            Dim dblOrderHandlingCharge As Double = CurrOrderRecord.HandlingCharge
            If dblOrderHandlingCharge = 0 Then
                If dblLineHandlingCharge > 0 Then
                    DisplayStatus("Warning: this order has no overall handling charge, but you have entered a handling charge for this line.")
                End If
            ElseIf dblLineHandlingCharge > dblOrderHandlingCharge Then
                DisplayStatus("Warning: this line's handling charge exceeds the order handling charge.")
            ElseIf dblLineHandlingCharge = 0 Then
                DisplayStatus("Warning: you have changed the pro-rated handling charge automatically calculated for this receipt to be 0.00.")
            End If
        End If

        Dim dateTest As Date = qdtRctDate.DateOnScreen
        If isZeroDate(dateTest) Then
            DisplayStatus("Please specify the Receipt date")
            Return False
        End If

        ' The receipt date must fall in the order record's fiscal year, not the current calendar
        ' year.
        If Not IsDateInFiscalYear(CurrOrderRecord.YrNo, dateTest) Then
            DisplayStatus("Receipt date must be within the current FY.")
            qdtRctDate.MaskedTB.Focus()
            Return False
        End If

        ' The fiscal year for the order's warehouse and year must be open. Unless the user has
        ' OverrideFY, the FY control record for the order's district, warehouse and year must also
        ' exist and allow the transaction.
        Dim theFYObject As FiscalYear = New FiscalYear(CurrOrderRecord.WhNo, CurrOrderRecord.YrNo)
        If theFYObject Is Nothing Then
            DisplayStatus("The FY control record could not be obtained. Can't allow adding of Receipts")
            Return False
        Else
            If Not theFYObject.Open Then
                DisplayStatus("FY is not open")
                Return False
            Else
                If Not USERSEC_SRUPDT.OverrideFY Then
                    Dim FYControlParms As New MasterfileGetParms.FY_CONTROLGetParms(CurrOrderRecord.DiNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo)
                    Dim theFYControlRecord As FY_CONTROLRecord = GetMasterfileRecord(_MySocketProxy, FYControlParms)
                    If theFYControlRecord Is Nothing Then
                        DisplayStatus("The FY control record for this FY was not found. Can't validate FY Control constraints.")
                        Return False
                    End If
                    ' Today's date, not the receipt date, is checked against the SR receipt date
                    ' range in the FY control record.
                    If Not theFYControlRecord.ValidateDateForTransaction(Date.Today, FYCONTROL_RecordType_Confirm.eSRRcpt) Then
                        Dim constraintDescription As String = theFYControlRecord.GetDateRangeStringForTransaction(FYCONTROL_RecordType_Confirm.eSRRcpt)
                        DisplayStatus("Receipts can't be posted beyond the transaction date range defined in the FY control record. (" & constraintDescription & ")")
                        Return False
                    End If
                End If

            End If
        End If


        ' Applies only when CUP is entered by hand. A zero, negative or unparseable CUP prompts
        ' only if the stock average unit price label parses above 0. Answering anything but Yes
        ' clears the status and stops the save. Any exception here is ignored.
        Try
            If txtAfterCUP.Editable Then
                Dim dblAfterCUP As Double = 0
                Double.TryParse(txtAfterCUP.Text, dblAfterCUP)
                If dblAfterCUP <= 0 Then
                    Dim dblSkAUP As Double = 0
                    Double.TryParse(lblSkAUP.Text, dblSkAUP)
                    If dblSkAUP > 0 Then
                        If MsgBox("WARNING! CUP calculation rule is set for manual entry of CUP and CUP is $0.00. Do you really intend to use a CUP equal to $0.00?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirm 0 CUP") <> MsgBoxResult.Yes Then
                            DisplayStatus(String.Empty)
                            ValidateData = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        ' Checks only negative back-order entries against the item's original total. With 3
        ' originally back-ordered, entering -5 gives -2 and shows the message; entering -2 leaves
        ' 1 and shows nothing.
        Try
            If CurrMFRecord.TheOrderItemRecord IsNot Nothing Then
                Dim theItemRecord As STORES_ORDR_ITEMRecord = CurrMFRecord.TheOrderItemRecord
                Dim originalBackOrder As Double = theItemRecord.TotalBackOrdered


                Dim dblBackOrdered As Double = 0
                Double.TryParse(txtQtyBOrdered.Text, dblBackOrdered)
                If dblBackOrdered < 0 AndAlso (originalBackOrder + dblBackOrdered < 0) Then
                    MsgBox("The value entered for back order quantity will cause remaining back order quantity to be negative. Please correct the back order quantity.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "BO Qty Check")
                    txtQtyBOrdered.Focus()
                    txtQtyBOrdered.SelectAll()
                End If
            End If

        Catch ex As Exception

        End Try

        Return True
    End Function


    ''' <summary>
    ''' A static flag makes any call that starts while another is still running return False at
    ''' once. Each normal exit below resets the flag.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        Static Reentrant As Boolean = False
        If Reentrant Then Return False
        Reentrant = True
        ' Moving focus away from these two fields first makes their focus-change handlers run on
        ' the typed values before validation reads them.
        If txtQtyRcvd.Focused OrElse txtUnitPrice.Focused Then
            txtLineNo.Focus()
        End If
        If Not ValidateData() Then
            Reentrant = False
            Return False
        Else
            ' Must run before the next lines, which read CurrOrderItemRecord and later
            ' CurrAddReceiptParms.
            GetData()
            Dim masterfileOperation As MasterfileCommitOperation = MasterfileCommitOperation.Add
            Dim queryResult As MasterfileAddChangeDeleteResult = Nothing
            Dim bSaveSucceeded As Boolean = False
            ' Remembered so the InstaOrder branch below can offer the next line number.
            CurrLastLineNo = CurrOrderItemRecord.LineNo
            ' Only InstaOrder mode adds the order item on the server. Otherwise a successful
            ' result is made here so both modes go on to the receipt add.
            If InstaOrderMode Then
                queryResult = AddChangeOrderItemRecord(_MySocketProxy, CurrOrderItemRecord, masterfileOperation)
            Else
                queryResult = New MasterfileAddChangeDeleteResult(True)
            End If

            ' Captured here and written back after the post-save steps when not in InstaOrder
            ' mode.
            Dim oneStockLine As String = txtStockNo.Text
            If queryResult.IsSuccessful Then
                ' queryResult is replaced by the receipt's save result, so success from here on
                ' means the receipt itself was saved.
                Dim receiptAddResult As AddReceiptResult = AddReceiptRecord(_MySocketProxy, CurrAddReceiptParms, New STORES_RECEIPTRecord)
                queryResult = receiptAddResult.SaveResult
                ' Posting to purchasing runs only after a saved receipt and only when the user's
                ' flag allows it. Its result is not checked, and any exception is ignored.
                If queryResult IsNot Nothing AndAlso queryResult.IsSuccessful Then
                    'add posting to purchasing here:
                    Try
                        CurrCumulativeOrderTotal = receiptAddResult.UpdatedCumulativeOrderTotal
                        If USERSEC_SRUPDT.PostReceiptsToPurchasing Then
                            Dim postingParms As New AddReceiptToPurchasingParms With {.DiNo = CurrAddReceiptParms.Dist,
                                                                             .FY = CurrAddReceiptParms.FY,
                                                                             .NoOfReceipts = 1}
                            postingParms.PONo = CType(CurrOrderRecord.Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).PoNo
                            Dim postingRecord As New ReceiptRecordForPurchasing With {
                                .DatePosted = CurrAddReceiptParms.ReceiptDate,
                                .ItemNo = CurrAddReceiptParms.LineNo,
                                .QtyReceived = txtQtyRcvd.Text
                            }
                            Dim balOnOrder As Double
                            Double.TryParse(lblBalOnOrder.Text, balOnOrder)
                            ' The receipt is marked partial when the balance on order exceeds the
                            ' quantity received. A balance of 10 with 4 received is partial; 10
                            ' received is not.
                            postingRecord.IsPartial = balOnOrder > CurrAddReceiptParms.QtyReceived
                            postingRecord.UOI = lblUOI.Text
                            postingParms.ReceiptsRecords.Add(postingRecord)
                            Dim postingResult As Boolean = AddReceiptRecordForPurchasing(postingParms).Succeeded
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' Reloads the order header (the first record returned) and its items from the
                ' server, so the refreshed views show the quantities after this receipt.
                Dim newReceiptRecord As New STORES_RECEIPTRecord
                Dim parms As New MasterfileGetParms.OrderHeaderAndDetailGetParms(CurrOrderRecord.DiNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, CurrOrderRecord.OrderNo)
                Dim orderHeader As STORES_ORDERRecord = GetOrderHeaderRecords(_MySocketProxy, parms)(0)
                orderHeader.ItemRecords = GetOrderItemRecords(_MySocketProxy, parms)
                Dim orderItemRecord As STORES_ORDR_ITEMRecord = Nothing
                If orderHeader IsNot Nothing Then
                    ' A new item record for the same line (in InstaOrder mode, for the next
                    ' line), wrapped in an empty receipt record, becomes the result passed to the
                    ' post-save action.
                    orderItemRecord = GenerateNewOrderItem(orderHeader, Nothing, InstaOrderMode)
                    ' Outside InstaOrder mode, the new item keeps the current line number, so the
                    ' form stays on the same line after saving.
                    If Not InstaOrderMode Then orderItemRecord.LineNo = CurrOrderItemRecord.LineNo
                    newReceiptRecord.TheOrderItemRecord = orderItemRecord
                End If
                queryResult.UpdatedOrAddedOrDeletedRecord = newReceiptRecord
                ' The search control is refreshed only when it shows this same order. The summary
                ' form is updated only if it is open.
                If Not InstaOrderMode Then
                    With _mainForm
                        'update search control and detail form
                        If .CtrlReceiptsSearch IsNot Nothing Then
                            With .CtrlReceiptsSearch
                                If .CurrOrderRecord IsNot Nothing AndAlso .CurrOrderRecord.OrderNo = CurrOrderItemRecord.OrderNo Then
                                    .CurrOrderRecord = orderHeader
                                    .RefreshDisplay(Me, EventArgs.Empty)
                                End If
                            End With
                        End If

                        Dim menuForm As frmReceiptsSummary = GetReceiptsSummaryFormIfOpen()
                        If menuForm IsNot Nothing Then
                            menuForm.CurrMasterfileRecord = orderItemRecord
                            menuForm.DisplayData()
                        End If
                    End With
                End If

                ' For example, 2 resolved out of 5 pending gives "2 of 5 pending backissues were
                ' resolved.", which is passed to the post-save action.
                Dim notifyString As String = String.Empty
                With receiptAddResult
                    If .BackIssuesResolved > 0 Then
                        notifyString = Format(.BackIssuesResolved, "#0") & " of " & Format(.BackIssuesPending, "#0") & " pending backissues were resolved."
                    End If
                End With
                If String.IsNullOrEmpty(notifyString) Then
                    bSaveSucceeded = TakePostAddChangeDeleteAction(Me, masterfileOperation, queryResult)
                Else
                    bSaveSucceeded = TakePostAddChangeDeleteAction(Me, masterfileOperation, queryResult, notifyString)
                End If
                ' The status text is captured before the focus changes below and shown again at
                ' the end.
                Dim aString As String = SSManager.getStatusMessage
                If InstaOrderMode Then
                    Try
                        Dim iCurrLine As Integer = 0
                        Integer.TryParse(CurrLastLineNo, iCurrLine)
                        iCurrLine += 1
                        txtLineNo.Text = GetFormattedNumericValue(iCurrLine, 0, txtLineNo.MaxLength, False)
                    Catch ex As Exception
                    End Try
                    txtStockNo.Focus()
                Else
                    ' Sets firstTime, restores the saved stock number, then moves focus from the
                    ' stock number to the quantity received.
                    firstTime = True
                    txtStockNo.Focus()
                    txtStockNo.Text = oneStockLine
                    txtQtyRcvd.Focus()
                End If
                ClearDirtyFlag()
                DisplayStatus(aString)
            Else
                ' On failure the server's message is shown and bSaveSucceeded stays False. The
                ' guard flag is still reset below.
                DisplayStatus("The Receipt record could not be saved. Msg from server: " & Trim(queryResult.ServerMessage))
            End If

            Reentrant = False
            Return bSaveSucceeded
        End If
    End Function

    ''' <summary>
    ''' Looks for a loaded order-item maintenance screen in change mode and returns it only if it is
    ''' a receipts summary form. Any exception or other form type gives Nothing.
    ''' </summary>
    Private Function GetReceiptsSummaryFormIfOpen() As frmReceiptsSummary
        GetReceiptsSummaryFormIfOpen = Nothing
        Try
            Dim menuForm = GetMaintenanceScreenLoadedForMasterfile(New STORES_ORDR_ITEMRecord, DATA_FORM_MODE.eChangeMode)
            If menuForm IsNot Nothing Then
                Return TryCast(menuForm, frmReceiptsSummary)
            End If
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Receipts cannot be deleted from this form, so this always returns False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Does nothing without an order and a stock item, which leaves CurrAddReceiptParms unchanged.
    ''' Numbers that will not parse are sent as 0.
    ''' </summary>
    Public Overrides Sub GetData()
        If CurrOrderRecord Is Nothing OrElse CurrStockItem Is Nothing Then
            Exit Sub
        End If

        Dim LineNo As String = txtLineNo.Text
        Dim SkNo As String = CurrStockItem.SkNo
        Dim QRcvd As Double = 0
        Dim DmgQty As Double = 0
        Dim BOrdQty As Double = 0
        Dim UnitPrice As Double = 0
        Dim HandlingCharge As Double = 0
        Dim ReceiptTax As Double = 0
        Dim RatioUOO As Double = 0
        Dim ToUOI As Double = 0
        Dim ReceiptDate As Date = qdtRctDate.DateOnScreen()
        Dim lastAfterUnitPrice As Double = 0
        Dim finalCUP As Double = 0
        Dim boReason As String = Trim(txtBOrdReason.Text)
        Dim sAffectGL As String = String.Empty

        Dim bChkAffectGL As Boolean = chkAffectGL.Checked

        ' Sends "C" only when the box is checked and the user's AffectGL setting is "C". Otherwise
        ' the checkbox becomes a yes/no flag.
        If bChkAffectGL AndAlso USERSEC_SRUPDT.AffectGL = "C" Then
            sAffectGL = "C"
        Else
            sAffectGL = BooleanToHPYesNo(bChkAffectGL, False)
        End If

        Double.TryParse(txtQtyRcvd.Text, QRcvd)
        Double.TryParse(txtQtyDmgd.Text, DmgQty)
        Double.TryParse(txtQtyBOrdered.Text, BOrdQty)
        Double.TryParse(txtUnitPrice.Text, UnitPrice)
        Double.TryParse(txtHandlingCharge.Text, HandlingCharge)
        Double.TryParse(txtTax.Text, ReceiptTax)
        Double.TryParse(txtRatioUOO.Text, RatioUOO)
        Double.TryParse(txtToUOI.Text, ToUOI)
        Double.TryParse(lblAfterAUP.Text, lastAfterUnitPrice)
        Double.TryParse(txtAfterCUP.Text, finalCUP)

        ' A negative running total is sent as 0, so -15.50 becomes 0.
        CurrCumulativeOrderTotal = CDbl(IIf(CurrCumulativeOrderTotal < 0.0, 0, CurrCumulativeOrderTotal))
        ' The district comes from the global district, while the warehouse, year and order number
        ' come from the order record.
        CurrAddReceiptParms = New AddReceiptParms(__GlobalDistrict.DistNo, _
        CurrOrderRecord.WhNo, _
        CurrOrderRecord.YrNo, _
        CurrOrderRecord.OrderNo, _
        LineNo, _
        SkNo, _
        QRcvd, _
        DmgQty, _
        BOrdQty, _
        UnitPrice, _
        HandlingCharge, _
        ReceiptTax, _
        RatioUOO, _
        ToUOI, _
        ReceiptDate, _
        lastAfterUnitPrice, _
        finalCUP, _
        Trim(txtBOrdReason.Text), _
        sAffectGL, _
        InstaOrderMode, _
        CurrCumulativeOrderTotal)

        ' Only InstaOrder mode copies the entered values onto the order item that SaveData adds
        ' before the receipt. OrderAmount is set to 0.
        If InstaOrderMode Then
            With CurrOrderItemRecord
                .SkNo = CurrStockItem.SkNo
                .OrderAmount = 0
                .UnitPrice = UnitPrice
                .QtyReceived = QRcvd
                .QtyDamaged = DmgQty
                .QtyBackOrdered = BOrdQty
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens stock inspection for the item currently shown, using the main form.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(sender As Object, e As EventArgs)
        GlobalServerCalls.LaunchStockInspect(_mainForm, CurrStockItem)
    End Sub
    Protected Overrides Sub TrackStockItem(sender As Object, e As EventArgs)
        GlobalServerCalls.LaunchStockTracking(_mainForm, CurrStockItem)
    End Sub

    Protected Overrides Sub DoNavigation(ctrlName As String)
        If InstaOrderMode Then Return
        If String.IsNullOrEmpty(Trim(txtLineNo.Text)) Then Return
        If CurrOrderRecord Is Nothing Then Return
        If CurrOrderRecord.ItemRecords Is Nothing Then Return

        Dim sLineNo As String = Trim(txtLineNo.Text)
        Dim LineNumber As Integer = 0
        Integer.TryParse(sLineNo, LineNumber)
        If LineNumber <= 0 Then Return

        Dim GoToLine As Integer = 0
        If ctrlName.Contains("First") Then
            GoToLine = 1
        ElseIf ctrlName.Contains("Previous") Then
            If LineNumber > 1 Then GoToLine = LineNumber - 1
        ElseIf ctrlName.Contains("Next") Then
            If LineNumber < CurrOrderRecord.ItemRecords.Length Then GoToLine = LineNumber + 1
        Else
            GoToLine = CurrOrderRecord.ItemRecords.Length
        End If
        If LineNumber = GoToLine Then Exit Sub

        ' Unsaved edits are dropped only if the user confirms.
        If IsDirty Then
            If MsgBox("You have unsaved changes. Are you sure you want to navigate away from this order item?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Abandon changes?") = MsgBoxResult.No Then
                Return
            End If
        End If

        Dim theOrderItemRecord As STORES_ORDR_ITEMRecord = Nothing
        ' The target number is padded to the line field's MaxLength before the item lookup by line
        ' number.
        sLineNo = GetFixedLengthString(GoToLine, txtLineNo.MaxLength)
        theOrderItemRecord = CurrOrderRecord.GetOrderItemRecordByLineNo(sLineNo)

        If theOrderItemRecord Is Nothing Then
            Exit Sub
        End If

        ' A new empty receipt record is set first, then the chosen order item is attached to it
        ' through CurrMFRecord, before the display is refreshed.
        CurrMasterfileRecord = New STORES_RECEIPTRecord
        CurrMFRecord.TheOrderItemRecord = theOrderItemRecord
        DisplayData()
        Try
            txtQtyRcvd.Focus()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Passes the form's socket proxy to AddGLReceiptRecord and returns its result.
    ''' </summary>
    Private Function SaveGLReceiptRecord(parms As AddGLReceiptParms) As Boolean
        Return AddGLReceiptRecord(_MySocketProxy, parms)
    End Function

End Class


'end of namespace
