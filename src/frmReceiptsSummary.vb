''' <summary>
''' This is a read-only summary of one order item's order, with the current record always a
''' STORES_ORDR_ITEMRecord. The save, validate and delete overrides are empty.
''' </summary>
Public Class frmReceiptsSummary
    Inherits frmMasterfileMaintenanceFormBase

#Region "Constructors"

    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, _
       ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        ' The base constructor runs before InitializeComponent, and startup chores run after it
        ' because they use the designer-created menu items.
        MyBase.New(callingForm, mfr, mode)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()

    End Sub

    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase)

        ' Without a mode, the form opens in inspect mode.
        Me.New(callingForm, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECTMode)

    End Sub

    Public Sub New(ByVal mfr As MasterfileRecordBase)

        ' With no calling form, the form is opened on its own in inspect mode.
        Me.New(Nothing, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECTMode)

    End Sub


#End Region

    ''' <summary>
    ''' Launches the batch add screen of the receipts search, if that search is visible.
    ''' </summary>
    ''' <param name="sender">sender or caller - usually the button or menu item</param>
    ''' <param name="e">event argument - usually event arguments</param>
    ''' <remarks></remarks>
    Protected Overrides Sub AddBatch(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' Batch add is delegated to the receipts search on the main form, and nothing happens
            ' when that search is not visible.
            If EntryPoint._mainForm.CtrlReceiptsSearch.Visible Then
                EntryPoint._mainForm.CtrlReceiptsSearch.LaunchBatchAddScreen()
            End If


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Carries out form specific startup chores
    ''' </summary>
    ''' <remarks>Based on the ClassName.SuperClassName pattern</remarks>
    ''' <remarks></remarks>
    Protected Overrides Sub PeformStartupChores()

        MyBase.PeformStartupChores()

        Try
            ' This shows the base toolbar's stock inspect, track and grid output items, which this
            ' screen uses.
            Me.tss1.Visible = True
            Me.tsmInspectStock.Visible = True
            Me.tsmTrackStock.Visible = True

            Me.tss2.Visible = True
            Me.tsbInspectStock.Visible = True
            Me.tsbTrackStock.Visible = True
            Me.tsbOutputGridSplitter.Visible = True

            csmInspectStock.Image = frmMasterfileMaintenanceFormBase._imageInspectStock
            csmTrackStock.Image = frmMasterfileMaintenanceFormBase._imageTrackStock

            ' Batch add is enabled regardless of mode, and AddBatch decides whether anything
            ' opens.
            tsbAddBatch.Enabled = True
            tsmAddBatch.Enabled = True

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' <para>Clears the data from the form and also resets labels to the default text</para>
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub ClearForm()

        MyBase.ClearForm()

        Try
            ' Each Tag holds only the caption, e.g. "FY : ". DisplayData appends values to the
            ' Tag, so putting anything else in Tag changes every label.
            Me.lblFY.Text = lblFY.Tag
            Me.lblWH.Text = lblWH.Tag
            Me.lblOrderNo.Text = lblOrderNo.Tag
            Me.lblOrderDescription.Text = lblOrderDescription.Tag
            Me.lblOrderDate.Text = lblOrderDate.Tag
            Me.lblPONo.Text = lblPONo.Tag
            Me.lblVendorNo.Text = lblVendorNo.Tag
            Me.lblVendorName.Text = lblVendorName.Tag

            ' Amount labels have no caption and are simply blanked.
            lblTotalOrdered.Text = Nothing
            lblTotalReceived.Text = Nothing
            lblHandlingCharges.Text = Nothing
            lblOrderCost.Text = Nothing
            lblOrderTax.Text = Nothing
            lblTotalAddtlCost.Text = Nothing
            lblOrderTotal.Text = Nothing

            grdOrderItems.ClearGrid()
            grdReceipts.ClearGrid()


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' <para>Displays data on the current form. Note that subsequently the sub class must also write code for handling display of this
    ''' data or declare the form or control as primarily dataless.This sub typically involves displaying data on the form</para>
    ''' <para>The current assumption is that a currently valid current masterfile record exists or was set up by and before this step</para>
    ''' </summary>
    ''' <remarks>Based on the ClassName.SuperClassName pattern</remarks>
    ''' <remarks></remarks>
    Public Overrides Sub DisplayData()

        MyBase.DisplayData()

        ' Beyond this point the current record must be an order item with TheOrderRecord set.
        If Not CurrMasterfileRecord Is Nothing Then

            Dim theOrder As TELTANORSystem.Databases.STRSYS.STORES_ORDER
            Dim theVendor As TELTANORSystem.Databases.GLDSYS.VENDOR
            theOrder = CType(CurrMFRecord.TheOrderRecord.Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)
            theVendor = New TELTANORSystem.Databases.GLDSYS.VENDOR

            If Not CurrMFRecord.TheOrderRecord.TheVendorRecord Is Nothing Then
                theVendor = CType(CurrMFRecord.TheOrderRecord.TheVendorRecord.Value, TELTANORSystem.Databases.GLDSYS.VENDOR)
            End If

            'Display order details
            Dim whAbbrv As String = Nothing

            Try
                ' A missing warehouse record leaves whAbbrv as Nothing, so the label reads e.g.
                ' "WH : 3-".
                whAbbrv = CurrMFRecord.TheOrderRecord.TheWHRecord.WHAbbrName
            Catch ex As Exception
            End Try


            lblFY.Text = CStr(lblFY.Tag) & CurrMFRecord.YrNo
            lblWH.Text = CStr(lblWH.Tag) & CurrMFRecord.WhNo & "-" & whAbbrv
            lblOrderNo.Text = CStr(lblOrderNo.Tag) & CurrMFRecord.OrderNo
            lblOrderDescription.Text = CStr(lblOrderDescription.Tag) & Trim(theOrder.Desc)
            lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(theOrder.DateStamp)
            Dim theInt As Integer = 0
            ' The PO number is shown only when it parses as a positive integer. Blank, zero or
            ' non-numeric values leave just the caption.
            Integer.TryParse(theOrder.PoNo, theInt)
            If theInt > 0 Then
                Me.lblPONo.Text = CStr(lblPONo.Tag) & theOrder.PoNo
            Else
                Me.lblPONo.Text = lblPONo.Tag
            End If

            Dim theNumber As Double = 0
            ' A vendor number of zero, non-numeric, or from the empty VENDOR created above resets
            ' both vendor labels. theNumber is reused by the grid loop below.
            Double.TryParse(theVendor.No, theNumber)
            If theNumber = 0 Then
                Me.lblVendorNo.Text = lblVendorNo.Tag
                Me.lblVendorName.Text = lblVendorName.Tag
            Else
                Me.lblVendorNo.Text = CStr(lblVendorNo.Tag) & theVendor.No
                lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(theVendor.Name)
            End If


            'Show the price breakdown
            Dim bufferString As String = Nothing
            Dim numberString As String = Nothing

            numberString = GetFormattedNumericValue(theOrder.OrderAmt, __DecPrec, 9, True)
            lblTotalOrdered.Text = numberString

            numberString = GetFormattedNumericValue(theOrder.OrderRcv, __DecPrec, 9, True)
            lblTotalReceived.Text = numberString

            bufferString = FormatNumericString(theOrder.HndCharge, "#,##0.00")
            lblHandlingCharges.Text = (bufferString)

            bufferString = FormatNumericString(theOrder.Cost, "#,##0.00")
            lblOrderCost.Text = (bufferString)

            bufferString = FormatNumericString(theOrder.Taxp, "#,##0.00")
            ' The label reads total tax followed by the rate in brackets, e.g. "12.50 (8.00%)".
            lblOrderTax.Text = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalTax, "#,##0.00") & " (" & bufferString & "%" & ")"

            bufferString = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalAddtlCost, "#,##0.00")
            lblTotalAddtlCost.Text = (bufferString)

            bufferString = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalOrderCost, "#,##0.00")
            lblOrderTotal.Text = (bufferString)

            'Load items in item grid
            If Not (CurrMFRecord.TheOrderRecord.ItemRecords Is Nothing) Then

                Dim nextrow As Integer = 0
                Dim selectedrow As Integer = 0

                With grdOrderItems

                    For Each rec As MasterfileBroker.STORES_ORDR_ITEMRecord In CurrMFRecord.TheOrderRecord.ItemRecords

                        ' Rows are addressed by nextrow from 0, so the grid must be empty when the
                        ' loop starts.
                        .AddRow()
                        ' Column indexes follow the designer's column order for grdOrderItems (0
                        ' WH through 26 Time). Reordering the designer columns shifts every index
                        ' used here, while user column dragging changes only display order.
                        .SetCellValue(0, nextrow, theOrder.WhNo)

                        .SetCellValue(1, nextrow, theOrder.YrNo)

                        .SetCellValue(2, nextrow, theOrder.No)

                        Dim theDate As DateTime = theOrder.DateStamp
                        ' Zero dates leave the cell empty rather than showing a placeholder date.
                        If Not isZeroDate(theDate) Then
                            .SetCellValue(3, nextrow, GetDateInStandardTELTANORFomat(theDate))
                        End If

                        theInt = 0
                        Integer.TryParse(theOrder.PoNo, theInt)
                        If theInt > 0 Then
                            .SetCellValue(4, nextrow, theOrder.PoNo)
                        End If

                        If theNumber > 0 Then
                            .SetCellValue(5, nextrow, theVendor.No)
                            .SetCellValue(6, nextrow, Trim(theVendor.Name))
                        End If

                        .SetCellValue(7, nextrow, Trim(theOrder.Desc))

                        ' selectedrow starts at 0, so when no item matches the current record's
                        ' LineNo the first row is selected and loaded.
                        If rec.LineNo = CurrMFRecord.LineNo Then
                            selectedrow = nextrow
                        End If

                        .SetCellValue(8, nextrow, rec.LineNo)

                        .SetCellValue(9, nextrow, rec.SkNo)

                        .SetCellValue(10, nextrow, rec.StockShortDescription)

                        .SetCellValue(11, nextrow, FormatNumericString(rec.UnitPrice, "#,##0.00"))

                        .SetCellValue(12, nextrow, GetFormattedNumericValue(rec.TotalOrdered2, __DecPrec, 9, True))


                        .SetCellValue(13, nextrow, FormatNumericString(rec.OrderItemCost, "#,##0.00"))

                        .SetCellValue(14, nextrow, GetFormattedNumericValue(rec.TotalCancelled, __DecPrec, 9, True))

                        .SetCellValue(15, nextrow, GetFormattedNumericValue(rec.QtyReceived, __DecPrec, 9, True))

                        .SetCellValue(16, nextrow, FormatNumericString(rec.NetValueReceived, "#,##0.00"))

                        .SetCellValue(17, nextrow, GetFormattedNumericValue(rec.QtyDamaged, __DecPrec, 9, True))

                        .SetCellValue(18, nextrow, GetFormattedNumericValue(rec.BalanceOnOrder, __DecPrec, 9, True))

                        .SetCellValue(19, nextrow, GetFormattedNumericValue(rec.QtyBackOrdered, __DecPrec, 9, True))

                        .SetCellValue(20, nextrow, GetFormattedNumericValue(rec.BackOrderedReceived, __DecPrec, 9, True))

                        .SetCellValue(21, nextrow, GetFormattedNumericValue(rec.TotalBackOrdered, __DecPrec, 9, True))


                        .SetCellValue(22, nextrow, Trim(rec.AddedBy))

                        theDate = rec.DateAdded
                        If Not isZeroDate(theDate) Then
                            .SetCellValue(23, nextrow, GetDateInStandardTELTANORFomat(theDate))
                        End If

                        .SetCellValue(24, nextrow, Trim(rec.ChangedBy))

                        theDate = rec.DateChanged
                        If Not isZeroDate(theDate) Then
                            .SetCellValue(25, nextrow, GetDateInStandardTELTANORFomat(theDate))
                        End If

                        .SetCellValue(26, nextrow, MakeTime(rec.TimeStamp))

                        'Set the masterfile object as the grid row tag
                        .Rows(nextrow).Tag = rec

                        nextrow += 1

                    Next

                    'Select the current row.Scroll to it and carry out a double click on it to load the receipts
                    If .RowCount > 0 Then
                        Try
                            .GoToRow(selectedrow)
                            ' This replaces CurrMasterfileRecord with the matched row's Tag record
                            ' and loads its receipts, so after DisplayData the current record is
                            ' the grid's object rather than the one passed in.
                            HandleGridCellDoubleClick(grdOrderItems, New DataGridViewCellEventArgs(0, selectedrow))
                        Catch ex As Exception
                        End Try

                    End If

                End With

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the form mode - see the DATA_FORM_MODE enumerations
    ''' </summary>
    ''' <param name="theMode">New mode of the form - enumerated as DATA_FORM_MODE</param>
    ''' <remarks>Based on the ClassName.SuperClassName pattern</remarks>
    ''' <remarks></remarks>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        MyBase.SetFormMode(theMode)

        Try
            If Not CurrCallingNode Is Nothing Then
                ' Add is enabled only when the user may add and the calling node is writable.
                ' Without a calling node, the base setting is kept.
                Me.tsbAdd.Enabled = _
                        UserSecurityManager.USERSEC_SRUPDT.AllowAdd AndAlso _
                        CurrCallingNode.Writable
            End If
            ' Change is always disabled because this screen never edits records.
            Me.tsbChange.Enabled = False

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Sets focus to controls by priority according to the different modes of the screen - find mode, change mode etc
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
    End Sub

#Region "Data Modification"

    ''' <summary>
    ''' ValidateData a button is clicked in the update toolbar. Control fields on the form then have to be parsed and the properties of
    ''' a record object are then filled out in this step
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateData() As Boolean

    End Function


    ''' <summary>
    ''' Saves data to the db
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Overrides Function SaveData() As Boolean

    End Function


    ''' <summary>
    ''' <para>Deletes a record from the database after asking the user for confirmation</para>
    ''' <para>Based on the ClassName.SuperClassName pattern</para>
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Overrides Function DeleteData() As Boolean

    End Function


    ''' <summary>
    ''' Retrieves data from the database. It could either be for a find, in which case the Masterfile record object was filled out in a previous step
    ''' or directly to display in the controls on the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub GetData()

    End Sub

#End Region


    ''' <summary>
    ''' Handles navigation if the next/previous/first/last record menu or toolbar button is clicked
    ''' </summary>
    ''' <param name="ctrlName">Name of clicked menu item</param>
    ''' <remarks></remarks>
    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)

        'We should always have a current COA -the grid shows the items
        Dim theCOARcdCount As Integer = grdOrderItems.RowCount()
        If theCOARcdCount > 0 Then
            'most lkely we should always have more than 1 COA record. Lets get the current record number
            Dim theCOARcdNo As Integer = grdOrderItems.GetCurrentRow
            'get the spot to which where we should move to
            Dim theTargetNo As Integer = 0

            ' Matching is by substring of the control name, and any name without First, Previous
            ' or Next is treated as Last.
            If ctrlName.Contains("First") Then

                theTargetNo = 0

            ElseIf ctrlName.Contains("Previous") Then

                If theCOARcdNo > 0 Then
                    theTargetNo = theCOARcdNo - 1
                End If

            ElseIf ctrlName.Contains("Next") Then

                ' Next on the last row leaves the target at 0, so it moves to the first row. With
                ' 5 rows, Next on row 4 goes to row 0, while Previous on row 0 stays on row 0.
                If theCOARcdNo < theCOARcdCount - 1 Then
                    theTargetNo = theCOARcdNo + 1
                End If

            Else 'assume last

                'we choose to load the last one
                theTargetNo = theCOARcdCount - 1

            End If

            Try
                ' GoToRow must come first because HandleGridCellDoubleClick reads the current row,
                ' not the row in the event arguments.
                grdOrderItems.GoToRow(theTargetNo)
                Me.HandleGridCellDoubleClick(grdOrderItems, New DataGridViewCellEventArgs(0, theTargetNo))
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Custom code to handle inspection of the stock item of this item
    ''' </summary>
    ''' <param name="sender">sender or calling object</param>
    ''' <param name="e">Event arguments associated with the event</param>
    ''' <remarks></remarks>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Me.tsmViewStock_Click(sender, e)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Custom code to handle tracking of the stock item 
    ''' </summary>
    ''' <param name="sender">sender or calling object</param>
    ''' <param name="e">Event arguments associated with the event</param>
    ''' <remarks></remarks>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            Me.tsmTrack_Click(sender, e)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Custom code to handle output of the data to output file as well as printing.By default we would always want to print a data grid
    ''' </summary>
    ''' <param name="e">Event arguments associated with the event</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OutputOrderItemsGrid(ByVal sender As Object, ByVal e As EventArgs)

        With grdOrderItems

            Try
                ' Columns 0 to 7 (WH through order description) are hidden on screen because the
                ' header shows them. They are shown only while exporting so each output row
                ' carries the order's identity, then hidden again.
                .Columns(0).Visible = True
                .Columns(1).Visible = True
                .Columns(2).Visible = True
                .Columns(3).Visible = True
                .Columns(4).Visible = True
                .Columns(5).Visible = True
                .Columns(6).Visible = True
                .Columns(7).Visible = True

                .OutputGrid()

                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False

            Catch ex As Exception

            End Try

        End With

    End Sub

    ''' <summary>
    ''' Custom code to handle output of the data to output file as well as printing.By default we would always want to print a data grid
    ''' </summary>
    ''' <param name="e">Event arguments associated with the event</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OutputReceiptDetailsGrid(ByVal sender As Object, ByVal e As EventArgs)

        With grdReceipts

            Try
                ' Columns 0 to 10 (WH through Backorder Qty) are hidden on screen and shown only
                ' for the export.
                .Columns(0).Visible = True
                .Columns(1).Visible = True
                .Columns(2).Visible = True
                .Columns(3).Visible = True
                .Columns(4).Visible = True
                .Columns(5).Visible = True
                .Columns(6).Visible = True
                .Columns(7).Visible = True
                .Columns(8).Visible = True
                .Columns(9).Visible = True
                .Columns(10).Visible = True

                .OutputGrid()

                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).Visible = False
                .Columns(10).Visible = False

            Catch ex As Exception

            End Try

        End With

    End Sub


    ''' <summary>
    ''' <para>Changes the form into add or find mode depending on the mode requested</para>
    ''' </summary>
    ''' <param name="requestedMode">Requested mode - add or find mode</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ChangeFormModeOrMerge(ByVal requestedMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        Try
            If requestedMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMode Then
                LaunchAddScreen()
            End If

        Catch ex As Exception

        End Try

    End Sub

        Private Sub LaunchAddScreen()

            'Check if receipts can be added in a forecast Fiscal year.
            If CanReceiptsBePostedForOrderItem(CurrMFRecord) Then

                Dim tmpReceipt As New MasterfileBroker.STORES_RECEIPTRecord
                ' The new receipt is tied to the current order item so the receipt screen opens
                ' against this line.
                tmpReceipt.TheOrderItemRecord = CurrMFRecord

                Dim theForm As frmMasterfileMaintenanceFormBase = _
                        GetMaintenanceScreenLoadedForMasterfile(tmpReceipt, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMode)

                ' An already open receipt screen for this record is reused, restored if minimised,
                ' and reloaded with the fresh receipt.
                If Not theForm Is Nothing Then
                    If theForm.WindowState = FormWindowState.Minimized Then theForm.WindowState = FormWindowState.Normal
                    theForm.CurrMasterfileRecord = tmpReceipt
                    theForm.DisplayData()
                    theForm.Focus()
                Else
                    'Form was not launched yet. Launch it....
                    Dim tmpForm As New frmReceiptsInfo(Me, tmpReceipt)
                    tmpForm.ShowForm(Me.FindForm, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMode)
                End If

            End If

        End Sub


        ''' <summary>
        ''' Determine if the order can have a receipt added to it
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>Possible future enhancements to include checking for BAC Adjustments being blocked etc</remarks>
        Private Function CanReceiptsBePostedForOrderItem(ByVal item As MasterfileBroker.STORES_ORDR_ITEMRecord) As Boolean

            Try
                'get the fy control record
                Dim theFYRec As MasterfileBroker.FiscalYear

                ' The fiscal year checked is the user's current year for the item's warehouse, not
                ' the order item's YrNo.
                theFYRec = New MasterfileBroker.FiscalYear(item.WhNo, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)

                If Not theFYRec Is Nothing Then
                    If Not theFYRec.Open Then
                        Me.DisplayStatus("FY: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.ToString & " is not open. Receipts can't be posted.")
                        Return False
                    ElseIf UserSecurityManager.USERSEC_SRUPDT.OverrideFY OrElse theFYRec.ValidateNewItemDateRange(Date.Today, 7) Then
                        'Go ahead
                    Else
                        DisplayStatus("Your FY Control settings do not allow adding Receipts for this Order on this date")
                        Return False
                    End If
                Else
                    Me.DisplayStatus("The FY control record could not be obtained. Can't allow adding of Receipts")
                    Return False
                End If

            Catch ex As Exception
                'Most likely no or bad fy control record
                Me.DisplayStatus("The FY control record could not be obtained. Can't allow adding of Receipts")
                Return False
            End Try

            ' Reaching here means the FY record was read and its settings allow the add.
            Return True

        End Function


    ''' <summary>
    ''' Updates the receipt records into the grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowReceiptRecords(ByVal orderItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord)

        Dim intCount As Integer = 0

        With grdReceipts

            ' Clearing first keeps intCount aligned with the row indexes. A missing item or
            ' missing receipt list leaves the grid empty.
            .ClearGrid()

            If Not orderItemRecord Is Nothing AndAlso Not orderItemRecord.Receipts Is Nothing Then

                ' The order header is read once per call, and every receipt row repeats its WH,
                ' FY, order number and date.
                Dim theOrder As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(CurrMFRecord.TheOrderRecord.Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                For Each rec As MasterfileBroker.STORES_RECEIPTRecord In orderItemRecord.Receipts

                    Dim detailRec As TELTANORSystem.Databases.STRSYS.STORES_RECEIPT = CType(rec.Value, TELTANORSystem.Databases.STRSYS.STORES_RECEIPT)

                    .AddRow()

                    ' Indexes follow the designer's column order for grdReceipts (0 WH through 19
                    ' Time).
                    .SetCellValue(0, intCount, theOrder.WhNo)
                    .SetCellValue(1, intCount, theOrder.YrNo)
                    .SetCellValue(2, intCount, theOrder.No)

                    Dim datAdded As Date = theOrder.DateStamp
                    If Not isZeroDate(datAdded) Then
                        .SetCellValue(3, intCount, GetDateInStandardTELTANORFomat(datAdded))
                    End If

                    Dim theInt As Integer = 0
                    Integer.TryParse(theOrder.PoNo, theInt)
                    If theInt > 0 Then
                        .SetCellValue(4, intCount, theOrder.PoNo)
                    End If

                    'Get the vendor
                    Dim theVendor As New TELTANORSystem.Databases.GLDSYS.VENDOR

                    If Not CurrMFRecord.TheOrderRecord.TheVendorRecord Is Nothing Then
                        theVendor = CType(CurrMFRecord.TheOrderRecord.TheVendorRecord.Value, TELTANORSystem.Databases.GLDSYS.VENDOR)
                    End If

                    Dim theNumber As Double = 0

                    Double.TryParse(theVendor.No, theNumber)
                    If theNumber > 0 Then
                        .SetCellValue(5, intCount, theVendor.No)
                    End If

                    ' This is the receipt's own line number, not the order item's.
                    .SetCellValue(6, intCount, rec.LineNo)
                    .SetCellValue(7, intCount, orderItemRecord.SkNo)
                    .SetCellValue(8, intCount, orderItemRecord.StockShortDescription)
                    .SetCellValue(9, intCount, GetFormattedNumericValue(orderItemRecord.TotalOrdered2, __DecPrec, 9, True))
                    .SetCellValue(10, intCount, GetFormattedNumericValue(orderItemRecord.QtyBackOrdered, __DecPrec, 9, True))

                    ' Each receipt's amount appears in exactly one of the two quantity columns:
                    ' Damaged Qty when damaged, Receipt Qty otherwise, with a plain 0 in the
                    ' other.
                    If rec.IsDamaged Then
                        .SetCellValue(11, intCount, 0)
                        .SetCellValue(12, intCount, GetFormattedNumericValue(detailRec.ReceiptAmt, __DecPrec, 9, True))
                    Else
                        .SetCellValue(11, intCount, GetFormattedNumericValue(detailRec.ReceiptAmt, __DecPrec, 9, True))
                        .SetCellValue(12, intCount, 0)
                    End If

                    .SetCellValue(13, intCount, FormatNumericString(detailRec.Value, "#,##0.00"))

                    datAdded = detailRec.DateStamp
                    If Not isZeroDate(datAdded) Then
                        .SetCellValue(14, intCount, GetDateInStandardTELTANORFomat(datAdded))
                    End If

                    .SetCellValue(15, intCount, detailRec.OprIdAdd)

                    datAdded = detailRec.DateAdded
                    If Not isZeroDate(datAdded) Then
                        .SetCellValue(16, intCount, GetDateInStandardTELTANORFomat(datAdded))
                    End If

                    .SetCellValue(17, intCount, detailRec.OprIdChg)

                    datAdded = detailRec.DateChged
                    If Not isZeroDate(datAdded) Then
                        .SetCellValue(18, intCount, GetDateInStandardTELTANORFomat(datAdded))
                    End If

                    .SetCellValue(19, intCount, MakeTime(detailRec.TimeStamp))

                    ' Each row keeps its receipt record in Tag for later lookups.
                    .Rows(intCount).Tag = rec

                    intCount += 1

                Next

            End If

        End With

    End Sub

#Region "Properties"

    ''' <summary>
    ''' returns the current masterfile record as the appropriate masterfile record type
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            ' This is Nothing when the current record is of any other type.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STORES_ORDR_ITEMRecord)
        End Get

    End Property

    ''' <summary>
    ''' Handles the viewing of the selected stock item
    ''' </summary>
    ''' <param name="sender">The ToolStripMenuItem</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles csmInspectStock.Click
        'View selected stock, if one is selected
        'Else show message


        Dim item As MasterfileBroker.STORES_ORDR_ITEMRecord = Me.CurrMFRecord

        If Not item Is Nothing Then

            'Does the stock record exist
            If item.TheStockRecord Is Nothing Then
                ' The stock record is fetched only on first use and kept on the item record. A
                ' Nothing result leads to the not-on-file message.
                item.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, _
                            New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, _
                            item.WhNo, item.YrNo, item.SkNo))
            End If

            Dim stock As MasterfileBroker.STOCKRecord = item.TheStockRecord

            'Does the stock record exist?
            If Not stock Is Nothing Then
                'Load the stock information screen.
                Dim insform As frmMasterfileMaintenanceFormBase = _
                    GetMaintenanceScreenLoadedForMasterfile(stock, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECTMode)

                If Not insform Is Nothing Then

                    If insform.WindowState = FormWindowState.Minimized Then insform.WindowState = FormWindowState.Normal
                    ' The reused stock screen is set to look-up only before it is reloaded.
                    insform.LookUpOnly = True
                    insform.CurrMasterfileRecord = stock
                    insform.DisplayData()
                    insform.Focus()
                Else
                    'Form was not launched yet.
                    Dim tmpForm As New frmStockItemInfo(Me, stock, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECTMode, True)
                    tmpForm.ShowForm(Me)
                End If


            Else 'stock record does not exist
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Handles the tracking of the selected stock item
    ''' </summary>
    ''' <param name="sender">The ToolStripMenuItem</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles csmTrackStock.Click
        'Track selected stock, if one is selected
        'Else show message


        Dim item As MasterfileBroker.STORES_ORDR_ITEMRecord = Me.CurrMFRecord

        If Not item Is Nothing Then

            'Does the stock record exist
            If item.TheStockRecord Is Nothing Then
                item.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, _
                            New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, _
                            item.WhNo, item.YrNo, item.SkNo))
            End If

            GlobalServerCalls.LaunchStockTracking(item.TheStockRecord)

        Else
            ' This message appears when the form has no current order item.
            MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
        End If

    End Sub


    ''' <summary>
    ''' Handles mouseup (right click) events on grids
    ''' </summary>
    ''' <param name="sender">grid sender object</param>
    ''' <param name="e">MouseEventArgs</param>
    ''' <remarks></remarks>
    Private Sub HandleGridMouseUpMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdReceipts.MouseUp, grdOrderItems.MouseUp

        ' The cast assumes only the two grids are wired to this handler.
        Dim theGrid As TELTANORSystem.GUI.Controls.TELTANORGridNET = CType(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim info As DataGridView.HitTestInfo
            info = theGrid.HitTest(e.X, e.Y)

            If info.Type = DataGridViewHitTestType.Cell Then

                If info.RowIndex >= 0 Then

                    ' The menu appears only for right-clicks on data cells, since a row index of
                    ' -1 means a header.
                    cmsContext1.Show(CType(theGrid, Control), New Point(e.X, e.Y))

                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' Handles mouse down (right click) events on grids displaying the receipt orders
    ''' </summary>
    ''' <param name="sender">grid or control sending the call</param>
    ''' <param name="e">Mouse event arguments</param>
    ''' <remarks></remarks>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdReceipts.MouseDown, grdOrderItems.MouseDown

        Dim theGrid As TELTANORSystem.GUI.Controls.TELTANORGridNET = CType(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim info As DataGridView.HitTestInfo
            info = theGrid.HitTest(e.X, e.Y)

            If info.Type = DataGridViewHitTestType.Cell Then

                If info.RowIndex >= 0 Then
                    'Goto the row
                    Try
                        ' On the order items grid the clicked line is also loaded through
                        ' HandleGridCellDoubleClick, so the context menu acts on that line.
                        theGrid.GoToRow(info.RowIndex)
                        If theGrid Is grdOrderItems Then HandleGridCellDoubleClick(grdOrderItems, New DataGridViewCellEventArgs(0, info.RowIndex))

                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Handles key down events on the grid
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">key event</param>
    ''' <remarks></remarks>
    Private Sub grdOrderItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdOrderItems.KeyDown, grdReceipts.KeyDown

        If e.KeyCode = Keys.Enter Then
            Try

                If sender Is grdOrderItems Then

                    If grdOrderItems.RowCount <= 0 Then Exit Sub

                    If grdOrderItems.GetCurrentRow < 0 Then Exit Sub

                    ' Enter on the order items grid goes through the same path as a double-click,
                    ' loading receipts for the current line.
                    Me.grdOrderItems_CellDoubleClick(sender, New DataGridViewCellEventArgs(grdOrderItems.GetCurrentColumn, grdOrderItems.GetCurrentRow))

                Else


                    ' Enter on the receipts grid opens the context menu by faking a right-button
                    ' mouse-up at the current row's cell. With no current row, Item throws and the
                    ' Catch leaves Enter unhandled.
                    Dim detailCell As DataGridViewCell = grdReceipts.Item(1, grdReceipts.GetCurrentRow)
                    If detailCell Is Nothing Then Exit Sub
                    Dim intX As Integer = grdReceipts.GetCellDisplayRectangle(detailCell.ColumnIndex, detailCell.RowIndex, False).X
                    Dim intY As Integer = grdReceipts.GetCellDisplayRectangle(detailCell.ColumnIndex, detailCell.RowIndex, False).Y

                    Dim ms As New MouseEventArgs(MouseButtons.Right, 1, intX, intY, 0)
                    HandleGridMouseUpMouseUp(grdReceipts, ms)

                End If

                ' Marking Enter as handled stops the grid's own Enter behaviour of moving down a
                ' row.
                e.Handled = True
            Catch ex As Exception

            End Try
        End If

    End Sub


    ''' <summary>
    ''' Handles cell double click events on the Order grid -> Zooms into the selected Order and displays the receipts related
    ''' </summary>
    ''' <param name="sender">grid sending the call</param>
    ''' <param name="e">cell event arguments</param>
    ''' <remarks></remarks>
    Private Sub grdOrderItems_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrderItems.CellDoubleClick

        HandleGridCellDoubleClick(sender, e)

    End Sub


    ''' <summary>
    ''' Handles grid double cell events
    ''' </summary>
    ''' <param name="sender">grid object</param>
    ''' <param name="e">cell event arguments</param>
    ''' <remarks></remarks>
    Private Sub HandleGridCellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Double-clicks on the column header (row -1) are ignored.
        If e.RowIndex <> -1 Then

            Try
                ' The row is read from GetCurrentRow, not from e.RowIndex, so every caller must
                ' move the current row first (as GoToRow does before each call). Replacing
                ' CurrMasterfileRecord here is the only place the form's current order item
                ' changes; stock inspect, track and add receipt all act on it.
                Me.CurrMasterfileRecord = CType(grdOrderItems.Rows(grdOrderItems.GetCurrentRow).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
            Catch ex As Exception
                Exit Sub
            End Try

            With Me.CurrMFRecord

                ' Receipts are fetched once per item record and kept on it, so selecting the same
                ' line again reuses the stored list without another server call.
                If .Receipts Is Nothing Then

                    Dim getm As New MasterfileBroker.MasterfileGetParms.ReceiptDetailsGetParms( _
                             TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, _
                             .WhNo, _
                             .YrNo, _
                             .OrderNo, _
                             .LineNo)

                    .Receipts = MasterfileBroker.GetReceiptRecords(EntryPoint._MySocketProxy, getm)
                End If


            End With


            Me.ShowReceiptRecords(CurrMFRecord)

        End If

    End Sub

#End Region

End Class
