' Lets a user pick receipt lines of one stores order item and delete them through a server call,
' optionally together with the item's back-order quantities. DisplayData fills the header labels
' from the current record, and ShowReceiptRecords loads one grid row per receipt, keeping each
' ReceiptDetailsInfo in the row's Tag. GetSelectedReceipts, GetTotalBOReceived and the back-order
' checkbox handler all read those Tags back. DeleteData collects the ticked rows, asks the server
' for the resulting AUP/CUP figures and shows them in a confirmation dialog; only then does it
' issue the delete. The select-all and back-order checkboxes keep the grid's column 6 tick boxes
' in step, and a right-click or Enter on the grid opens a context menu for stock inspection and
' tracking.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' ''This form provides a means for users to delete receipts. It will be opened up in "Order Item maintenance" as well as "View Order" screens.
''' </summary>
''' <remarks></remarks>
Public Class frmDeleteReceipts

    Inherits frmMasterfileMaintenanceFormBase
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The base constructor runs first with the calling form, record and mode. InitializeComponent
    ''' must come before PeformStartupChores, because that method works on the toolbar, context menu
    ''' and grid controls that InitializeComponent creates.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, _
                      ByVal mfr As MasterfileRecordBase, _
                      ByVal mode As DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PeformStartupChores()
    End Sub


    ''' <summary>
    ''' Passing Nothing for the DATA_FORM_MODE argument gives that enumeration's zero value, so
    ''' these shorter overloads always open the form in that mode.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, _
                     ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, Nothing)
    End Sub
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Shows the inspect, track and grid-output toolbar and menu entries, and gives the grid
    ''' context menu entries their inspect and track images. Any exception is caught and ignored, so
    ''' a failure here does not stop the form from opening.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        Try
            Me.tss1.Visible = True
            Me.tsmInspectStock.Visible = True
            Me.tsmTrackStock.Visible = True
            Me.tss2.Visible = True
            Me.tsbInspectStock.Visible = True
            Me.tsbTrackStock.Visible = True
            Me.tsbGridOutput.Visible = True
            Me.tsmGridOutput.Visible = True

            csmInspectStock.Image = _imageInspectStock
            csmTrackStock.Image = _imageTrackStock

            ' The path ends with a separator, so the grid is given a folder under the user data
            ' path rather than a file name.
            Me.grdReceipts.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the form for a new entry
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
        Try
            ' Each label's Tag holds its caption, and DisplayData appends values to it. Setting
            ' Text back to the Tag alone blanks the value but keeps the caption.
            lblFY.Text = CStr(lblFY.Tag)
            lblWH.Text = CStr(lblWH.Tag)
            lblOrderNo.Text = CStr(lblOrderNo.Tag)
            lblOrderDescription.Text = CStr(lblOrderDescription.Tag)
            lblOrderDate.Text = CStr(lblOrderDate.Tag)
            lblPONo.Text = CStr(lblPONo.Tag)
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)
            Me.grdReceipts.ClearGrid()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Displays the values of the current STRSYS.STORES_ORDR_ITEM.Record record in the appropriate controls
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        'show values
        If Me.CurrMasterfileRecord IsNot Nothing Then
            'get needed records
            Dim orderRecord As STRSYS.STORES_ORDER = CType(Me.CurrMFRecord.TheOrderRecord.Value, STRSYS.STORES_ORDER)
            ' vendorRecord is filled only when the order carries a vendor record.
            Dim vendorRecord As GLDSYS.VENDOR = Nothing
            If Me.CurrMFRecord.TheOrderRecord.TheVendorRecord IsNot Nothing Then
                vendorRecord = CType(Me.CurrMFRecord.TheOrderRecord.TheVendorRecord.Value, GLDSYS.VENDOR)
            End If

            ' The warehouse abbreviation is read in its own Try, so a missing warehouse record
            ' leaves whAbbrName as Nothing. The WH label then shows the number followed by a bare
            ' dash, for example "5-".
            Dim whAbbrName As String = Nothing
            Try
                whAbbrName = Me.CurrMFRecord.TheOrderRecord.TheWHRecord.WHAbbrName
            Catch ex As Exception

            End Try

            'Order No section
            Me.lblFY.Text = CStr(lblFY.Tag) & Me.CurrMFRecord.FY.Substring(2)
            Me.lblWH.Text = CStr(lblWH.Tag) & Me.CurrMFRecord.WhNo & "-" & whAbbrName
            Me.lblOrderNo.Text = CStr(lblOrderNo.Tag) & Me.CurrMFRecord.OrderNo
            Me.lblOrderDescription.Text = CStr(lblOrderDescription.Tag) & Trim(orderRecord.Desc)
            Me.lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(orderRecord.DateStamp)
            ' PoNo is text. TryParse leaves poNo at 0 for blank, zero or non-numeric values, so
            ' only a positive number is shown. The label shows the stored text rather than the
            ' parsed value, so "00123" parses to 123 but is displayed as "00123".
            Dim poNo As Integer = 0
            Integer.TryParse(orderRecord.PoNo, poNo)
            If poNo > 0 Then
                Me.lblPONo.Text = CStr(lblPONo.Tag) & orderRecord.PoNo
            Else
                Me.lblPONo.Text = CStr(lblPONo.Tag)
            End If

            ' The vendor follows the same rule. A number that parses to 0, or fails to parse,
            ' leaves both vendor labels showing only their captions.
            Dim vendorNo As Double = 0
            Double.TryParse(vendorRecord.No, vendorNo)
            If vendorNo = 0 Then
                Me.lblVendorNo.Text = CStr(lblVendorNo.Tag)
                Me.lblVendorName.Text = CStr(lblVendorName.Tag)
            Else
                Me.lblVendorNo.Text = CStr(lblVendorNo.Tag) & vendorRecord.No
                Me.lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(vendorRecord.Name)
            End If

            Me.lblSkNo.Text = CStr(lblSkNo.Tag) & Me.CurrMFRecord.StockNo
            ' The window title carries the stock number, so the form reads as a confirmation
            ' screen for this one item.
            Me.Text = "Confirm delete of selected receipt activity for stock no: " & CurrMFRecord.StockNo
            Me.lblSkDesc.Text = CStr(lblSkDesc.Tag) & Trim(Me.CurrMFRecord.SkDescription)

            ' The outstanding back-order total comes from the order item record, but the received
            ' back-order total is summed from the grid rows. ShowReceiptRecords must therefore
            ' fill the grid before GetTotalBOReceived runs, or the received total would be 0.
            Dim qtyOutstandingBO As Double = CurrMFRecord.TheOrderItemRecord.TotalBackOrdered
            ShowReceiptRecords(Me.CurrMFRecord.TheOrderItemRecord)
            Dim qtyBOReceived As Double = GetTotalBOReceived()
            'Set the back order qty label
            Dim boOutstandingAsString As String = GetFormattedNumericValue(qtyOutstandingBO, __DecPrec, 12, True)
            Dim boReceivedAsString As String = GetFormattedNumericValue(qtyBOReceived, __DecPrec, 12, True)
            ' The checkbox caption doubles as a summary, reading like "BO Qty to Delete: 3
            ' Received / 7 Outstanding" with both totals formatted the same way.
            Me.chkDeleteBO.Text = "BO Qty to Delete: " & boReceivedAsString & " Received / " & boOutstandingAsString & " Outstanding"
        End If
    End Sub

    ''' <summary>
    ''' Sets the form mode so that records can be viewed, deleted (no edits to records in this screen)
    ''' </summary>
    ''' <param name="theMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub SetFormMode(ByVal theMode As DATA_FORM_MODE)
        ' Whatever mode is passed, Delete is the only action left enabled. Add, change and record
        ' navigation are switched off, and both checkboxes are made editable so the user can still
        ' change the selection.
        MyBase.SetFormMode(theMode)
        Try
            Me.tsbAdd.Enabled = False
            Me.tsbChange.Enabled = False
            Me.tsbDelete.Enabled = True
            Me.EnableDisableNavigationButtons(False)

            chkSelectAll.Editable = True
            chkDeleteBO.Editable = True
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
    End Sub

    Public Overrides Function ValidateData() As Boolean

    End Function

    Public Overrides Function SaveData() As Boolean

    End Function

    ''' <summary>
    ''' Deletes a record (need to do this and other actions related to deleting the order level info)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DeleteData() As Boolean
        ' result stays Nothing unless the user confirms the dialog and the delete call runs. The
        ' end of this method uses that to tell a cancel apart from an attempted delete.
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = Nothing

        'stop editing and get possbily updated data
        grdReceipts.EndEdit()
        ' The EndEdit call above commits a tick that is still being edited in column 6, so the
        ' selection read here includes the user's last click.
        Dim selectedReceiptRecords As MasterfileBroker.ReceiptDetailsInfo() = GetSelectedReceipts()
        ' A delete needs at least one ticked receipt or the back-order checkbox. With only the
        ' checkbox set, selectedReceiptRecords is Nothing and the request asks for back-order
        ' deletion alone.
        If selectedReceiptRecords Is Nothing AndAlso chkDeleteBO.Checked = False Then
            DisplayStatus("Please select receipts to be deleted")
            Return False
        End If

        'Compute AUP/CUP on Server
        Dim receiptqtys As MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQtyInfo() = Nothing
        ' Builds one ReceiptQtyInfo per selected receipt, in grid row order. receiptqtys stays
        ' Nothing when only back orders are being deleted.
        If selectedReceiptRecords IsNot Nothing Then
            ReDim receiptqtys(selectedReceiptRecords.Length - 1)
            Dim index As Integer = 0
            For Each rcptRecord As MasterfileBroker.ReceiptDetailsInfo In selectedReceiptRecords
                Dim rcptType As MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQuantityType =
                    MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQuantityType.R
                ' Damaged is tested first, so a receipt flagged as both damaged and back-order is
                ' sent as D. A receipt with neither flag is sent as R.
                If rcptRecord.IsDamaged Then
                    rcptType = MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQuantityType.D
                ElseIf rcptRecord.IsBackOrderReceipt Then
                    rcptType = MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQuantityType.B
                End If
                receiptqtys(index) = New MasterfileBroker.DeleteReceiptsComputeAUPCUPParms.ReceiptQtyInfo(rcptRecord.QtyReceivedOrDamaged,
                                                                                rcptRecord.ReceiptsValue,
                                                                                rcptType)
                index += 1
            Next

        End If

        ' The server works out the AUP/CUP effect before anything is deleted, so the confirmation
        ' dialog can show the figures the user is agreeing to.
        Dim computeaupcupparms As New MasterfileBroker.DeleteReceiptsComputeAUPCUPParms(CurrOrderItemrecord.DiNo,
                                               CurrOrderItemrecord.WhNo,
                                               CurrOrderItemrecord.YrNo,
                                               CurrOrderItemrecord.OrderNo,
                                               CurrOrderItemrecord.LineNo,
                                               CurrOrderItemrecord.SkNo,
                                               receiptqtys)
        Dim deleteReceiptsAUPCUPInfo As MasterfileBroker.DeleteReceiptsComputeAUPCUPInfo = MasterfileBroker.GetDeleteReceiptsAUPCUPInfo(EntryPoint._MySocketProxy, computeaupcupparms)

        'Call service method to delete selected item
        Dim deleteDate As DateTime = GlobalServerCalls.GetSoftwareDate(TELTANORClass.UserYear).SoftwareDate
        ' The delete is stamped with the server's software date for the user's year, not the
        ' workstation clock. The back-order checkbox state travels in the same request as the
        ' selected receipts.
        Dim deleteRecreceiptParms As New MasterfileBroker.DeleteReceiptsRequestParms(CurrOrderItemrecord.DiNo,
                                                                                         CurrOrderItemrecord.WhNo,
                                                                                         CurrOrderItemrecord.YrNo,
                                                                                         CurrOrderItemrecord.OrderNo,
                                                                                         CurrOrderItemrecord.LineNo,
                                                                                         CurrOrderItemrecord.SkNo,
                                                                                         deleteDate,
                                                                                         0,
                                                                                         Nothing,
                                                                                         chkDeleteBO.Checked,
                                                                                         False,
                                                                                         selectedReceiptRecords)

        ' My.Forms gives the project's default instance of the confirmation form, so its
        ' properties are set again before ShowDialog on every call. The delete runs only when that
        ' dialog closes with OK.
        With My.Forms.frmDeleteReceiptsConfirmation
            .CurrOrderItemrecord = CurrOrderItemrecord
            .DeleteBackOrders = chkDeleteBO.Checked
            .CurrDeleteParms = deleteRecreceiptParms
            .DisplayAUPCUPInfo(deleteReceiptsAUPCUPInfo)
            .ShowDialog(Me.FindForm)
            If .DialogResult = DialogResult.OK Then
                result = MasterfileBroker.DeleteReceipts(EntryPoint._MySocketProxy, deleteRecreceiptParms)
                If result.IsSuccessful Then
                    MsgBox("Selected items deleted successfully", MsgBoxStyle.Information, "Receipts deleted")
                    ' After a successful delete, the main form's receipts search is rerun only
                    ' when it exists and is showing the same order number as the deleted receipts.
                    If EntryPoint._mainForm.CtrlReceiptsSearch IsNot Nothing AndAlso EntryPoint._mainForm.CtrlReceiptsSearch.txtOrderNo.Text = .CurrOrderItemrecord.OrderNo Then
                        EntryPoint._mainForm.CtrlReceiptsSearch.ForceNewSearch = True
                        EntryPoint._mainForm.CtrlReceiptsSearch.PerformSearch()
                    End If
                Else
                    Dim errMessage As String = "Failed to delete selected items"
                    ' With no ExtraData, the server message (if it is not blank) is appended to
                    ' the generic text. ExtraData of any type other than
                    ' DeleteReceiptsSOHErrorInfo leaves only the generic message.
                    If result.ExtraData Is Nothing Then
                        If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                            errMessage = errMessage & ControlChars.NewLine & "Error message: " & Trim(result.ServerMessage)
                        End If
                    Else
                        ' Each SOH line is left-padded with spaces up to 45 characters so the
                        ' three figures line up on the right. For example, a 30-character line
                        ' gets 15 leading spaces.
                        Dim strSOH As String = String.Empty
                        Dim len As Integer = 45

                        Dim sohErrorInfo As MasterfileBroker.DeleteReceiptsSOHErrorInfo =
                            TryCast(result.ExtraData, MasterfileBroker.DeleteReceiptsSOHErrorInfo)

                        If sohErrorInfo IsNot Nothing Then
                            ' An SOH error replaces the whole message. The new message lists the
                            ' current SOH, the total quantity selected and the SOH that would
                            ' result.
                            errMessage = "There is insufficient SOH to delete the selected receipts. Doing so would result in a negative SOH. Please review and select fewer receipts for deletion." & ControlChars.NewLine & ControlChars.NewLine

                            strSOH = "Current SOH:  " & GetFormattedNumericValue(sohErrorInfo.BeforeSOH, __DecPrec, 12, True)
                            errMessage = errMessage & Space(len - strSOH.Length) & strSOH & ControlChars.NewLine

                            strSOH = "Total Selected Receipts:  " & GetFormattedNumericValue(sohErrorInfo.QtyToBeDeleted, __DecPrec, 12, True)
                            errMessage = errMessage & Space(len - strSOH.Length) & strSOH & ControlChars.NewLine

                            strSOH = "Resulting SOH:  " & GetFormattedNumericValue(sohErrorInfo.AfterSOH, __DecPrec, 12, True)
                            errMessage = errMessage & Space(len - strSOH.Length) & strSOH
                        End If
                    End If

                    MsgBox(errMessage, MsgBoxStyle.Critical, "Delete failed")
                End If
            End If
        End With

        ' A cancelled dialog returns False and leaves this form open for another selection. Once a
        ' delete has been attempted, the form closes whether it succeeded or failed, and
        ' IsSuccessful is returned.
        If result Is Nothing Then
            Return False
        Else
            Me.Close()
            Return result.IsSuccessful
        End If
    End Function

    ''' <summary>
    ''' Returns array of selected receipts (cast to ReceiptDetailsInfo ) in the grid.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedReceipts() As MasterfileBroker.ReceiptDetailsInfo()
        ' Returns Nothing, not an empty array, both for an empty grid and when no row is ticked.
        ' DeleteData tests for Nothing.
        If grdReceipts.RowCount < 1 Then
            Return Nothing
        End If
        Dim selectedReceiptRecords As MasterfileBroker.ReceiptDetailsInfo() = Nothing
        Dim index As Integer = 0
        With grdReceipts
            For rowIndx As Integer = 0 To .RowCount - 1
                ' Column 6 holds the Select tick box, and each ticked row's Tag is the
                ' ReceiptDetailsInfo that ShowReceiptRecords stored. The array grows by one per
                ' ticked row, so ticking rows 2, 5 and 9 of ten gives a three-element array in
                ' that order.
                If CBool(.GetCellValue(6, rowIndx)) Then
                    ReDim Preserve selectedReceiptRecords(index)
                    selectedReceiptRecords(index) = CType(.Rows(rowIndx).Tag, MasterfileBroker.ReceiptDetailsInfo)
                    index += 1
                End If
            Next
        End With
        Return selectedReceiptRecords
    End Function

    Public Overrides Sub GetData()
    End Sub

    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)
    End Sub


    ''' <summary>
    ''' Uses a Stock Item Info form to show the stock item info for the currently selected Stock No
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes straight to the grid context-menu handler, so the toolbar, menu and context menu
        ' all take the same path. Any exception is caught and ignored.
        Try
            tsmViewStock_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses a Stock Item Info form to show the history of transfers, receipts, issues, and
    ''' adjustments for the currently selected stock no.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Uses the same path as the context-menu Track entry. Exceptions are ignored here as well.
        Try
            tsmTrack_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles the Grid Output functionality.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub GridOutput(ByVal sender As Object, ByVal e As EventArgs)
        Try
            With grdReceipts
                ' Column 6 is hidden only while OutputGrid runs, so the tick boxes are left out of
                ' the output. Setting DisplayIndex to 0 afterwards puts the column back in first
                ' position.
                .Columns(6).Visible = False 'Hide Checkbox Column
                .OutputGrid()
                .Columns(6).Visible = True
                .Columns(6).DisplayIndex = 0
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sums QtyReceivedOrDamaged over the rows whose Tag is a back-order receipt, and returns 0 for
    ''' an empty grid. For example, back-order receipts of 2 and 3.5 beside an ordinary receipt of
    ''' 10 give 5.5.
    ''' </summary>
    Private Function GetTotalBOReceived() As Double
        Dim totalReceived As Double = 0.0
        Try
            With grdReceipts
                If .Rows.Count > 0 Then
                    For Each row As DataGridViewRow In .Rows
                        Dim rcptRecord As MasterfileBroker.ReceiptDetailsInfo = CType(row.Tag, MasterfileBroker.ReceiptDetailsInfo)
                        If rcptRecord.IsBackOrderReceipt Then
                            totalReceived += rcptRecord.QtyReceivedOrDamaged
                        End If
                    Next
                End If
            End With
        Catch ex As Exception

        End Try
        Return totalReceived
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the order item's ReceiptDetails and skips entries flagged
    ''' IsBackOrderRecord, so grid rows and list entries do not match one to one. rowIndx counts
    ''' only the rows actually added. The order, date, PO and vendor columns repeat the same
    ''' order-level values on every row.
    ''' </summary>
    Private Sub ShowReceiptRecords(ByVal orderItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord)
        Dim rowIndx As Integer = 0
        With grdReceipts
            .ClearGrid()
            If orderItemRecord IsNot Nothing AndAlso orderItemRecord.ReceiptDetails IsNot Nothing Then
                Dim orderRecord As STRSYS.STORES_ORDER = CType(Me.CurrMFRecord.TheOrderRecord.Value, STRSYS.STORES_ORDER)

                For Each rcptRecord As MasterfileBroker.ReceiptDetailsInfo In orderItemRecord.ReceiptDetails
                    If Not rcptRecord.IsBackOrderRecord Then
                        .AddRow()
                        .SetCellValue(0, rowIndx, orderRecord.WhNo)
                        .SetCellValue(1, rowIndx, orderRecord.YrNo)
                        .SetCellValue(2, rowIndx, orderRecord.No)                                                                          'OrderNo
                        Dim dateData As DateTime = orderRecord.DateStamp
                        ' Zero dates leave the date cell blank instead of showing a formatted zero
                        ' date. The same check is used for the receipt, added and changed dates
                        ' below.
                        If Not isZeroDate(dateData) Then .SetCellValue(3, rowIndx, GetDateInStandardTELTANORFomat(dateData))                    'Order date

                        Dim poNo As Integer = 0
                        Integer.TryParse(orderRecord.PoNo, poNo)
                        ' The PO and vendor cells use the same parse-and-positive rule as the
                        ' header labels, so zero or non-numeric values leave the cell empty.
                        If poNo > 0 Then .SetCellValue(4, rowIndx, orderRecord.PoNo)

                        Dim vendorRecord As GLDSYS.VENDOR = Nothing
                        If Me.CurrMFRecord.TheOrderRecord.TheVendorRecord IsNot Nothing Then
                            vendorRecord = CType(Me.CurrMFRecord.TheOrderRecord.TheVendorRecord.Value, GLDSYS.VENDOR)
                        End If

                        Dim vendorNo As Double = 0
                        Double.TryParse(vendorRecord.No, vendorNo)
                        If vendorNo > 0 Then .SetCellValue(5, rowIndx, vendorRecord.No)

                        .SetCellValue(7, rowIndx, rcptRecord.LineNo)
                        .SetCellValue(8, rowIndx, orderItemRecord.SkNo)
                        .SetCellValue(9, rowIndx, orderItemRecord.StockShortDescription)
                        .SetCellValue(10, rowIndx, GetFormattedNumericValue(orderItemRecord.TotalOrdered2, __DecPrec, 9, True))

                        .SetCellValue(11, rowIndx, GetFormattedNumericValue(orderItemRecord.QtyBackOrdered, __DecPrec, 9, True))

                        Dim qtyRcvd As String = GetFormattedNumericValue(rcptRecord.QtyReceivedOrDamaged, __DecPrec, 9, True)
                        ' The quantity goes into exactly one of columns 12, 13 or 14 according to
                        ' the receipt kind, with 0 in the other two. Damaged takes precedence over
                        ' back-order, which matches the R/D/B mapping in DeleteData.
                        If rcptRecord.IsDamaged Then
                            .SetCellValue(12, rowIndx, 0)
                            .SetCellValue(13, rowIndx, qtyRcvd)
                            .SetCellValue(14, rowIndx, 0)
                        ElseIf rcptRecord.IsBackOrderReceipt Then
                            .SetCellValue(12, rowIndx, 0)
                            .SetCellValue(13, rowIndx, 0)
                            .SetCellValue(14, rowIndx, qtyRcvd)
                        Else
                            .SetCellValue(12, rowIndx, qtyRcvd)
                            .SetCellValue(13, rowIndx, 0)
                            .SetCellValue(14, rowIndx, 0)
                        End If

                        .SetCellValue(15, rowIndx, FormatNumericString(rcptRecord.ReceiptsValue, "#,##0.00"))                                      'Receipt value

                        dateData = rcptRecord.ReceiptDate
                        If Not isZeroDate(dateData) Then .SetCellValue(16, rowIndx, GetDateInStandardTELTANORFomat(dateData))                    'Receipt Date

                        .SetCellValue(17, rowIndx, rcptRecord.AddedBy)
                        dateData = rcptRecord.DateAdded
                        If Not isZeroDate(dateData) Then .SetCellValue(18, rowIndx, GetDateInStandardTELTANORFomat(dateData))                    'Date added
                        .SetCellValue(19, rowIndx, rcptRecord.ChangedBy)
                        dateData = rcptRecord.DateChanged
                        If Not isZeroDate(dateData) Then .SetCellValue(20, rowIndx, GetDateInStandardTELTANORFomat(dateData))                    'Date Changed
                        .SetCellValue(21, rowIndx, MakeTime(rcptRecord.AuditTime))                                                         'Time stamp
                        ' The Tag carries the full receipt record. GetSelectedReceipts,
                        ' GetTotalBOReceived and chkDeleteBO_CheckedChanged all read it back, so
                        ' every added row must get one.
                        .Rows(rowIndx).Tag = rcptRecord
                        rowIndx += 1
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns the current MasterfileRecordBase object cast to ReceiptDetailsInfo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.ReceiptDetailsInfo
        Get
            ' TryCast gives Nothing when the current record is of any other type, instead of
            ' throwing.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.ReceiptDetailsInfo)
        End Get
    End Property
    ''' <summary>
    ''' Returns the current STRSYS.STORES_ORDR_ITEM record
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrOrderItemrecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            ' Gives Nothing when there is no receipt record, so callers must check before reading
            ' order item fields.
            If CurrMFRecord IsNot Nothing Then
                Return CurrMFRecord.TheOrderItemRecord
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Every grid row shows the same order item's stock, so the clicked row does not change which
    ''' stock is inspected. The stock record is fetched from the server only once and then cached on
    ''' the order item for later clicks. An already open stock maintenance screen is reused in
    ''' lookup-only mode and restored if minimised; otherwise a new stock item info form is opened.
    ''' </summary>
    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmInspectStock.Click
        'called from context menu on the grid
        Dim orderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Me.CurrMFRecord.TheOrderItemRecord

        If orderItem IsNot Nothing Then
            If orderItem.TheStockRecord Is Nothing Then
                orderItem.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy,
                                                                                 New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo,
                                                                                                                                       orderItem.WhNo,
                                                                                                                                       orderItem.YrNo,
                                                                                                                                       orderItem.SkNo))
            End If
            If orderItem.TheStockRecord IsNot Nothing Then
                Dim stockMaintenanceScreen As frmMasterfileMaintenanceFormBase =
                    GetMaintenanceScreenLoadedForMasterfile(orderItem.TheStockRecord, Nothing)
                If stockMaintenanceScreen IsNot Nothing Then
                    If stockMaintenanceScreen.WindowState = FormWindowState.Minimized Then stockMaintenanceScreen.WindowState = FormWindowState.Normal
                    stockMaintenanceScreen.LookUpOnly = True
                    stockMaintenanceScreen.CurrMasterfileRecord = orderItem.TheStockRecord
                    stockMaintenanceScreen.DisplayData()
                    stockMaintenanceScreen.Focus()
                Else
                    Dim __infoForm As New frmStockItemInfo(Me, orderItem.TheStockRecord, Nothing, True)
                    __infoForm.ShowForm(Me)
                End If
            Else
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmTrackStock.Click
        'called from context menu on the grid
        Dim orderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = Me.CurrMFRecord.TheOrderItemRecord

        If orderItem IsNot Nothing Then
            ' Uses the same fetch-once caching as tsmViewStock_Click before handing the stock
            ' record to stock tracking.
            If orderItem.TheStockRecord Is Nothing Then
                orderItem.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy,
                                                                                 New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo,
                                                                                                                                       orderItem.WhNo,
                                                                                                                                       orderItem.YrNo,
                                                                                                                                       orderItem.SkNo))
            End If
            Call GlobalServerCalls.LaunchStockTracking(orderItem.TheStockRecord)
        Else
            MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shows the context menu on right-button release, but only over a data cell. A column header
    ''' or empty area gives another hit type or a row index below 0, so nothing happens.
    ''' </summary>
    Private Sub HandleGridMouseUpMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdReceipts.MouseUp
        Dim grd As TELTANORGridNET = DirectCast(sender, TELTANORGridNET)

        If e.Button = Windows.Forms.MouseButtons.Right Then   'If the right button has been clicked
            Dim ht As DataGridView.HitTestInfo = grd.HitTest(e.X, e.Y)

            'user clicked inside a grid cell
            If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0 Then
                cmsContext1.Show(grd, New Point(e.X, e.Y))
            End If
        End If
    End Sub
    ''' <summary>
    ''' On right-button press the clicked row is made current first. By the time the MouseUp handler
    ''' shows the menu, the row under the pointer is already selected.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdReceipts.MouseDown
        Dim grd As TELTANORGridNET = DirectCast(sender, TELTANORGridNET)

        If e.Button = Windows.Forms.MouseButtons.Right Then   'If the right button has been clicked
            Dim ht As DataGridView.HitTestInfo = grd.HitTest(e.X, e.Y)

            'user clicked inside a grid cell
            If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0 Then
                Try
                    grd.GoToRow(ht.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same context menu from the keyboard. A fake right-click is built at the content
    ''' origin of column 1 in the current row and passed to the MouseUp handler, which then runs its
    ''' usual cell hit test.
    ''' </summary>
    Private Sub grdOrderItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdReceipts.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                If sender Is grdReceipts Then
                    Dim cellTriggeringContextMenu As DataGridViewCell = Me.grdReceipts.Item(1, grdReceipts.GetCurrentRow)
                    If cellTriggeringContextMenu Is Nothing Then
                        Exit Sub
                    Else
                        Dim x As Integer = Me.grdReceipts.GetCellDisplayRectangle(cellTriggeringContextMenu.ColumnIndex, cellTriggeringContextMenu.RowIndex, False).X + cellTriggeringContextMenu.ContentBounds.X
                        Dim y As Integer = Me.grdReceipts.GetCellDisplayRectangle(cellTriggeringContextMenu.ColumnIndex, cellTriggeringContextMenu.RowIndex, False).Y + cellTriggeringContextMenu.ContentBounds.Y

                        Dim mevent As New MouseEventArgs(MouseButtons.Right, 1, x, y, 0)

                        'Call whatever event handler would have been called by the grid had the mouse button been pressed (as opposed
                        'to 'enter') at the location x,y that was calculated above.
                        HandleGridMouseUpMouseUp(grdReceipts, mevent)

                    End If
                End If
                e.Handled = True
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks column 6 on every row, then sets chkDeleteBO to match. When that changes
    ''' its value, chkDeleteBO_CheckedChanged runs and also locks or unlocks the back-order receipt
    ''' rows. EndEdit and RefreshEdit make the new values show even in a cell that was being edited.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            With grdReceipts
                If .RowCount < 1 Then Exit Sub
                Dim isChecked As Boolean = chkSelectAll.Checked
                ' Set all cell values in "Select" (column 6) to value of "Select all" checkbox
                For rowIndx As Integer = 0 To .RowCount - 1
                    .SetCellValue(6, rowIndx, isChecked)
                Next
                chkDeleteBO.Checked = isChecked   'Set the value of "Delete outstanding backorders" checkbox to value of "Select all" checkbox
                .EndEdit() 'Commit the change
                .RefreshEdit()
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Back-order receipt rows follow this checkbox. Checking it ticks and locks their column 6
    ''' cell so they cannot be deselected one by one; unchecking unticks and unlocks them. Other
    ''' rows keep their current tick.
    ''' </summary>
    Private Sub chkDeleteBO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDeleteBO.CheckedChanged
        Dim isChecked As Boolean = chkDeleteBO.Checked
        Try
            With grdReceipts
                If .Rows.Count > 0 Then
                    For Each row As DataGridViewRow In .Rows
                        Dim rcptRecord As MasterfileBroker.ReceiptDetailsInfo = CType(row.Tag, MasterfileBroker.ReceiptDetailsInfo)
                        If rcptRecord.IsBackOrderReceipt Then
                            With row.Cells(6)
                                .Value = isChecked
                                .ReadOnly = isChecked
                            End With
                        End If
                    Next
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
End Class
