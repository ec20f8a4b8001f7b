#Region "Imports Statements"

Imports QSSSystem.QSSNetBase
Imports QSSSystem.SystemServerProxies.QSSWCFServiceSoapClientWrapper

Imports QSSSystem.GUI
Imports QSSSystem.GUI.Controls

Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.GLDSYS
Imports QSSSystem.Databases.SHRSYS

#End Region

Partial Public Class frmOrdersInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "General Class Methods"

#Region "Display Methods"

    ''' <summary>
    ''' Displays the passed order header record
    ''' </summary>
    ''' <param name="orderHeader"></param>
    ''' <remarks></remarks>
    Private Sub DisplayCurrOrderHeaderRecord(ByVal orderHeader As MasterfileBroker.STORES_ORDERRecord)
        ' 
        ' Variables
        Dim currStrsOrderRec As STORES_ORDER
        Dim currVendorRec As VENDOR
        Dim currValueString As String
        Dim currWHAbbrName As String
        Dim currIntValue As Int32
        Dim currDoubleValue As Double
        ' 
        currStrsOrderRec = CType(orderHeader.Value, STORES_ORDER)
        currVendorRec = New VENDOR
        currValueString = Nothing
        Dim decimalPlaces As Integer
        decimalPlaces = CInt(IIf(__IsQDBI, 2, 0))

        If Not orderHeader.TheVendorRecord Is Nothing Then
            currVendorRec = CType(orderHeader.TheVendorRecord.Value, VENDOR)
        End If
        currWHAbbrName = Nothing
        ' Any exception, such as a missing warehouse record, leaves the abbreviation Nothing, so
        ' the label ends in "-".
        Try
            currWHAbbrName = orderHeader.TheWHRecord.WHAbbrName
        Catch ex As Exception
        End Try
        ' Each label's Tag holds its caption, and the text is rebuilt as caption plus value.
        lblFY.Text = lblFY.Tag & orderHeader.YrNo
        lblWH.Text = lblWH.Tag & orderHeader.WhNo & "-" & currWHAbbrName
        ' A blank order number shows *AUTO* in place of a number.
        If String.IsNullOrEmpty(Trim(orderHeader.OrderNo)) Then
            lblOrderNo.Text = lblOrderNo.Tag & "*AUTO*"
        Else
            lblOrderNo.Text = lblOrderNo.Tag & orderHeader.OrderNo
        End If
        lblOrderDescription.Text = lblOrderDescription.Tag & Trim(currStrsOrderRec.Desc)
        lblOrderDate.Text = lblOrderDate.Tag & GetDateInStandardQSSFomat(currStrsOrderRec.DateStamp)
        currIntValue = 0
        ' TryParse leaves 0 on failure, so a blank, zero or non-numeric PO number shows only the
        ' caption.
        Int32.TryParse(currStrsOrderRec.PoNo, currIntValue)
        If currIntValue > 0 Then
            lblPONo.Text = lblPONo.Tag & currStrsOrderRec.PoNo
        Else
            lblPONo.Text = lblPONo.Tag
        End If
        currDoubleValue = 0
        ' A vendor number that is zero or doesn't parse shows captions only, for both number and
        ' name.
        System.Double.TryParse(currVendorRec.No, currDoubleValue)
        If currDoubleValue = 0 Then
            lblVendorNo.Text = lblVendorNo.Tag
            lblVendorName.Text = lblVendorName.Tag
        Else
            lblVendorNo.Text = lblVendorNo.Tag & currVendorRec.No
            lblVendorName.Text = lblVendorName.Tag & Trim(currVendorRec.Name)
        End If
        currValueString = FormatNumericString(currStrsOrderRec.HndCharge, "#,##0.00")
        txtHandlingCharge.Text = currValueString
        currValueString = FormatNumericString(currStrsOrderRec.Cost, "#,##0.00")
        lblOrderCost.Text = currValueString
        ' The editable tax box shows Taxp with four decimals, for example 0.0825.
        currValueString = FormatNumericString(currStrsOrderRec.Taxp, "#0.0000")
        txtTax.Text = currValueString
        currValueString = FormatNumericString(currStrsOrderRec.Taxp, "#,##0.00")
        ' The tax label shows the header's TotalTax, not the Taxp rate above.
        lblOrderTax.Text = FormatNumericString((orderHeader.TotalTax), "#,##0.00")
        ' 
    End Sub

    ''' <summary>
    ''' Populates Stores Order Items Grid for the passed order header record
    ''' </summary>
    ''' <param name="orderHeader"></param>
    ''' <remarks></remarks>
    Private Sub PopulateOrderItemsForOrderRecord(ByVal orderHeader As MasterfileBroker.STORES_ORDERRecord)
        ' 
        Try
            ' Variables
            Dim decimalPlaces As Integer
            ' 
            ' Clear the search result grid
            grdSearchResults.ClearGrid()
            ' With no item records the grid stays cleared and UpdateOrderCost is not called.
            If orderHeader.ItemRecords Is Nothing Then Exit Sub
            ' Sets the decimal places passed for the ordered-quantity column: 2 when __IsQDBI is
            ' set, otherwise 0.
            decimalPlaces = CInt(IIf(__IsQDBI, 2, 0))
            ' 
            Dim gridRowIndex As Int32 = 0
            ' gridRowIndex always points at the row just added, since ClearGrid empties the grid
            ' and AddRow appends.
            For Each currItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord In orderHeader.ItemRecords
                With Me.grdSearchResults
                    ' Insert the data into the grid
                    .AddRow()
                    .SetCellValue(0, gridRowIndex, currItemRecord.WhNo)
                    .SetCellValue(1, gridRowIndex, currItemRecord.YrNo)
                    .SetCellValue(2, gridRowIndex, orderHeader.OrderNo)
                    Dim columnData As Date = orderHeader.OrderDate
                    If Not isZeroDate(columnData) Then .SetCellValue(3, gridRowIndex, GetDateInStandardQSSFomat(columnData))
                    .SetCellValue(4, gridRowIndex, Trim(orderHeader.Desc))
                    ' Vendor record if there is one.
                    If Not orderHeader.TheVendorRecord Is Nothing Then
                        .SetCellValue(5, gridRowIndex, orderHeader.TheVendorRecord.No)
                        .SetCellValue(6, gridRowIndex, Trim(orderHeader.TheVendorRecord.Name))
                    End If
                    .SetCellValue(7, gridRowIndex, currItemRecord.LineNo)
                    ' The same ItemOnFile flag decides which rows GetUnsavedOrderItemsFromGrid
                    ' returns.
                    .SetCellValue(8, gridRowIndex, IIf(currItemRecord.ItemOnFile = True, "On file", "Unsaved"))
                    .SetCellValue(9, gridRowIndex, currItemRecord.SkNo)
                    ' Without a stock record, the description and unit of order stored on the item
                    ' line are shown instead.
                    If currItemRecord.TheStockRecord Is Nothing Then
                        .SetCellValue(10, gridRowIndex, currItemRecord.StockLongDescription)
                        .SetCellValue(11, gridRowIndex, currItemRecord.UnitOfOrder)
                    Else
                        .SetCellValue(10, gridRowIndex, currItemRecord.TheStockRecord.Description)
                        .SetCellValue(11, gridRowIndex, currItemRecord.TheStockRecord.UnitOfOrder)
                    End If
                    .SetCellValue(12, gridRowIndex, GetFormattedNumericValue(currItemRecord.TotalOrdered2, decimalPlaces, 9, True))
                    .SetCellValue(13, gridRowIndex, GetFormattedNumericValue(currItemRecord.UnitPrice, 4, 9, True))
                    .SetCellValue(14, gridRowIndex, GetFormattedNumericValue(currItemRecord.OrderItemCost, 2, 9, True))
                    .SetCellValue(15, gridRowIndex, Trim(currItemRecord.AddedBy))
                    columnData = currItemRecord.DateAdded
                    If Not isZeroDate(columnData) Then .SetCellValue(16, gridRowIndex, GetDateInStandardQSSFomat(columnData))
                    .SetCellValue(17, gridRowIndex, Trim(currItemRecord.ChangedBy))
                    columnData = currItemRecord.DateChanged
                    If Not isZeroDate(columnData) Then .SetCellValue(18, gridRowIndex, GetDateInStandardQSSFomat(columnData))
                    .SetCellValue(19, gridRowIndex, MakeTime(currItemRecord.TimeStamp))
                    ' The row Tag holds the item record. GetEncumberedOrderCost,
                    ' GetUnsavedOrderItemsFromGrid and CheckDuplicateStockNumber read only the
                    ' Tag, so a row without one is skipped by all three.
                    .Rows(gridRowIndex).Tag = currItemRecord
                End With
                gridRowIndex += 1
            Next
            'Update Order Cost
            UpdateOrderCost(Me, EventArgs.Empty)
        Catch ex As Exception
        Finally
        End Try
    End Sub
#End Region '"Display Methods"

    ''' <summary>
    ''' This method will gather the encumbered order cost before passing the data forward
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetEncumberedOrderCost() As Double
        ' 
        ' Variables
        Dim encumberedCost As Double = 0
        ' 
        Try
            With grdSearchResults
                If .RowCount >= 1 Then
                    For Each gridRow As DataGridViewRow In .Rows
                        Dim orderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(gridRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                        If Not orderItem Is Nothing Then
                            ' Every tagged row counts, saved or unsaved. For example, lines
                            ' costing 10.00 and 5.25 give 15.25.
                            encumberedCost += orderItem.OrderItemCost
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
        Finally
        End Try
        ' An exception part way through the loop returns the sum of the rows read so far.
        Return encumberedCost
    End Function

    ''' <summary>
    ''' This method will gather the unsaved order items from the grid
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetUnsavedOrderItemsFromGrid() As MasterfileBroker.STORES_ORDR_ITEMRecord()
        ' 
        ' Variables
        Dim returnArray() As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
        Dim counter As Int32 = 0
        ' 
        Try
            With grdSearchResults
                If .RowCount >= 1 Then
                    For Each gridRow As DataGridViewRow In .Rows
                        Dim orderItem As MasterfileBroker.STORES_ORDR_ITEMRecord = TryCast(gridRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
                        If Not orderItem Is Nothing Then
                            If Not orderItem.ItemOnFile Then
                                ' The array grows by one slot per unsaved item, keeping earlier
                                ' entries. For example, two unsaved rows give indexes 0 and 1.
                                ReDim Preserve returnArray(counter)
                                returnArray(counter) = orderItem
                                counter = counter + 1
                            End If
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
        Finally
        End Try
        ' Returns Nothing, not an empty array, when no unsaved rows exist or the grid is empty, so
        ' callers must test for Nothing.
        Return returnArray
    End Function

    ''' <summary>
    ''' Removes the label boarders so that no error occurs when doing a form print image
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveLabelBorders()
        ' 
        Try
            ' Remove all label borders from the first panel on the form
            For Each currControl As Control In QssPanel1.Controls
                ' This is an exact type match, so controls derived from Label are not changed.
                ' Only direct children of the panel are visited.
                If currControl.GetType Is GetType(Label) Then
                    Dim lblCurrLabel As Label = CType(currControl, Label)
                    If lblCurrLabel.BorderStyle = BorderStyle.FixedSingle Then
                        lblCurrLabel.BorderStyle = BorderStyle.None
                    End If
                End If
            Next
            ' Remove all label borders from the second group box on the order items tab
            For Each currControl As Control In GroupBox2.Controls
                ' Labels nested inside other containers within GroupBox2 are not reached.
                If currControl.GetType Is GetType(Label) Then
                    Dim lblCurrLabel As Label = CType(currControl, Label)
                    If lblCurrLabel.BorderStyle = BorderStyle.FixedSingle Then
                        lblCurrLabel.BorderStyle = BorderStyle.None
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        ' 
    End Sub

#Region "Display Update Methods"

    ''' <summary>
    ''' Update the currently displayed stock record
    ''' </summary>
    ''' <param name="stockRec">The stock record to be displayed</param>
    ''' <remarks></remarks>
    Private Sub DisplayCurrStockRecord(ByVal stockRec As MasterfileBroker.STOCKRecord)
        ' 
        ' Variables
        Dim decimalPlaces As Integer = 2000
        ' 
        lblUOO.Text = Nothing
        ' The placeholder text and blank unit of order stay shown if the record is Nothing or its
        ' Value is not a STOCK.
        lblStockDesc.Text = "<STOCK ITEM NOT DEFINED>"
        ' 
        If stockRec Is Nothing Then
            With txtQtyOrdered
                .Clear()
                ' With no stock record, quantity and price are cleared and locked so nothing can
                ' be entered against it.
                .Editable = False
            End With
            With txtUnitPrice
                .Clear()
                .Editable = False
            End With
            ClearComputedValues()
            DisplayStatus("Invalid stock number")
            Exit Sub
        End If      ' stockRec Is Nothing
        ' 
        If stockRec.Deactivated Then
            ' Deactivation only sets the status text here. The fields below are still enabled.
            DisplayStatus("***THIS STOCK ITEM IS DEACTIVATED. CAN'T POST ORDER ITEMS.***")
        End If
        ' 
        'Enable the TextBoxes
        txtQtyOrdered.Editable = True
        With txtUnitPrice
            ' Unit price is read-only in inquire mode, and TabStop follows so tabbing skips it.
            .Editable = IIf(Mode = QSSSystem.QSSNetBase.modGlobal.DataModificationModes.mdmInquire, False, True)
            .TabStop = .Editable
        End With
        '
        Dim getParms As New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, stockRec.WhNo, stockRec.SkNo, getFullYear(stockRec.YrNo), "0000", True)
        ' Quantity info is attached to stockRec before the cast below, so it stays set even if
        ' that cast fails.
        Dim returnQuantityInfo As MasterfileBroker.StockQuantityGetReply = MasterfileBroker.GetStockQuantityInfo(_MySocketProxy, getParms)
        stockRec.StockQuantityInfo = returnQuantityInfo
        ' 
        Dim stockData As New STOCK
        ' 
        Try
            stockData = CType(stockRec.Value, STOCK)
        Catch ex As Exception
            ' On a failed cast the unit of order stays blank and the description keeps the
            ' placeholder.
            Exit Sub
        End Try
        ' 
        lblUOO.Text = stockData.UnitOrder
        decimalPlaces = CInt(IIf(__IsQDBI, 2, 0))
        lblStockDesc.Text = Trim(stockData.Desc)
    End Sub     ' DisplayCurrStockRecord(...)

    ''' <summary>
    ''' Displays the currently selected order record
    ''' in order items grid
    ''' </summary>
    ''' <param name="orderItemRec">The order item record to be displayed</param>
    ''' <remarks></remarks>
    Private Sub DisplayCurrOrderItemRecord(ByVal orderItemRec As MasterfileBroker.STORES_ORDR_ITEMRecord)
        ' 
        ' Clear all order item related textboxes
        txtQtyOrdered.Clear()
        ' Both fields are cleared even when orderItemRec is Nothing.
        txtUnitPrice.Clear()
        ' 
        If Not orderItemRec Is Nothing Then
            Dim currOrdItemRec As STORES_ORDR_ITEM = CType(orderItemRec.Value, STORES_ORDR_ITEM)
            ' 
            Dim decimalPlaces As Integer
            decimalPlaces = CInt(IIf(__IsQDBI, 2, 0))
            ' 
            ' Update the textbox fields
            If txtStockNo.Text <> orderItemRec.SkNo Then txtStockNo.Text = orderItemRec.SkNo
        End If
    End Sub

    ''' <summary>
    '''     Clears the various computed values.
    ''' </summary>
    ''' <remarks>
    '''     09.16.2009 If once the validation is done, and not enough was on hand, then the user
    '''     changes the Qty Ordered such that now he could issue that much then the several
    '''     fields that get populated, need to get cleared as what the user entered (QtyOrdered)
    '''     is now valid.
    '''     This sub will also not be called in by the enforce delete mode since no fields are being
    '''     enabled or populated (entered) in delete mode anyway. *Except* the Qty AVail will be filled.
    ''' </remarks>
    Private Sub ClearComputedValues()
        ' 
    End Sub     ' ClearComputedValues()

    ''' <summary>
    '''     Checks for duplicate stock numbers
    ''' </summary>
    ''' <param name="skNo"></param>
    ''' <returns>True if a match is found, False if not</returns>
    Private Function CheckDuplicateStockNumber(ByVal skNo As String) As Boolean
        ' 
        ' Check for empty or bad stock numbers
        If String.IsNullOrEmpty(skNo) Then Return False
        ' Check for empty grid
        If grdSearchResults.RowCount < 1 Then Return False
        ' 
        Dim currOrderItemRecord As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
        ' 
        For Each testRow As DataGridViewRow In grdSearchResults.Rows
            currOrderItemRecord = TryCast(testRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)
            If Not currOrderItemRecord Is Nothing Then
                ' This is an exact string match, so the number must already be in the grid's SkNo
                ' form. txtStockNo_Validating formats it with GetFormattedNumericValue first.
                ' Saved and unsaved lines both count as duplicates.
                If currOrderItemRecord.SkNo = skNo Then
                    Return True
                End If
            End If
        Next
        Return False
        ' 
    End Function
#End Region     ' "Display Update Methods"

    ''' <summary> 
    '''  This method will handle the state of all standard form buttons when in the
    '''   delete mode 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EnforceDeleteMode(ByVal sender As Object, ByVal e As EventArgs)
        ' In delete mode only tsbDelete stays enabled. The item group box and save buttons are
        ' locked.
        EnableDisableNavigationButtons(False)
        GroupBox2.Enabled = False
        tsbRemoveIssueOrOrderItemLine.Enabled = False
        tsbClearUnsavedIssueOrOrderItems.Enabled = False
        tsbSaveAndReturn.Enabled = False
        tsbSaveAndStay.Enabled = False
        tsbDelete.Enabled = True
        tsmIssueItems.Enabled = False
        ' 
        ' turn on the delete mode
        IsDeleteMode = True
    End Sub     ' EnforceDeleteMode(...)

#End Region     ' "General Class Methods"

#Region "General Form Properties"

    Public Property CurrCumulativeOrderTotal() As Double       ' Encumbered order plus unsaved items.
        Get
            Return _currCumulativeOrderTotal
        End Get
        Set(ByVal Value As Double)
            _currCumulativeOrderTotal = Value
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal Value As String)
            _currDist = Value
        End Set
    End Property

    ''' <summary>
    ''' 07.27.2007 as FY is integer now, not a string. (8 vs 8.00)
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property CurrFY() As String
        Get
            ' Returns Nothing when there is no current order record.
            Return If(CurrOrderRecord IsNot Nothing, CurrOrderRecord.YrNo, Nothing)
        End Get
    End Property
    Public ReadOnly Property CurrWH() As String
        Get
            Return If(CurrOrderRecord IsNot Nothing, CurrOrderRecord.WhNo, Nothing)
        End Get
    End Property

    Public Property CurrLastLineNo() As String
        Get
            Return _currLastLineNo
        End Get
        Set(ByVal Value As String)
            _currLastLineNo = Value
        End Set
    End Property

    Public ReadOnly Property CurrOrderRecord() As MasterfileBroker.STORES_ORDERRecord
        Get
            ' Nothing when the current masterfile record is not an order item record.
            Return If(CurrMFRecord IsNot Nothing, CurrMFRecord.TheOrderRecord, Nothing)
        End Get
    End Property

    Public ReadOnly Property CurrVendorRecord() As MasterfileBroker.VENDORRecord
        Get
            Return If(CurrMFRecord IsNot Nothing, CurrMFRecord.TheOrderRecord.TheVendorRecord, Nothing)
        End Get
    End Property

    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Set(ByVal Value As MasterfileBroker.STORES_SYSTEMRecord)
            _currWHParmRecord = Value
        End Set
    End Property

    ''' <summary>
    ''' Used to enforce the delete mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property IsDeleteMode() As Boolean
        Get
            Return _isDeleteMode
        End Get
        Set(ByVal Value As Boolean)
            _isDeleteMode = Value
        End Set
    End Property
    ''' <summary>
    ''' 07.26.2007 New implementation. Let it be null and declare each object as you need it
    '''     rather than trying to blindly "new" them all here.
    ''' </summary>
    ''' <value>A STOCK object with its value provided as a ByRef param</value>
    ''' <returns>A valid STOCK object</returns>
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal Value As MasterfileBroker.STOCKRecord)
            _currStockItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Used to store the current record of the order item table in the class object
    ''' </summary>
    ''' <returns> STORES_ORDR_ITEM Record</returns>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            ' TryCast yields Nothing instead of throwing when the base record is of another type.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STORES_ORDR_ITEMRecord)
        End Get
    End Property
#End Region ' " General Form Properties"

    ''' <summary>
    '''     Calls handler methods for the different events raised by child buttons
    ''' </summary>
    ''' <param name="sender">Control that originated the call</param>
    ''' <param name="e">Arguments for the specific event</param>
    ''' <remarks></remarks>
    Private Sub tsbAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                 Handles tsbClearUnsavedIssueOrOrderItems.Click, _
                                         tsbRemoveIssueOrOrderItemLine.Click, tsbIssueOrOrderItemGridOutput.Click, _
                                         tsbClearItem.Click, tsbAddItem.Click

        ' 
        Try
            ' 
            If sender Is tsbAddItem Then
                ' One handler serves five buttons, dispatching on sender. Exceptions from any of
                ' them are swallowed.
                AddIssueOrOrderItem(sender, e)
            ElseIf sender Is tsbClearItem Then
                ClearIssueOrOrderItemInfo(sender, e)
            ElseIf sender Is tsbRemoveIssueOrOrderItemLine Then
                RemoveIssueOrOrderItemLine(sender, e)
            ElseIf sender Is tsbClearUnsavedIssueOrOrderItems Then
                ClearUnsavedIssueOrOrderItems(sender, e)
            ElseIf sender Is tsbIssueOrOrderItemGridOutput Then
                IssueOrOrderItemGridOutput(sender, e)
            End If
            ' 
        Catch ex As Exception
        Finally
        End Try
        ' 
    End Sub

#Region "Stock Item Code from frmIssuesOrders"

#Region " Stock Events "

    ''' <summary>
    '''     Warns when the entered stock number has already been added as an order item.
    ''' </summary>
    ''' <param name="sender">Stock number textbox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtStockNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                Handles txtStockNo.Validating
        ' 
        Try
            ' 
            If IsDeleteMode Then Exit Sub
            ' 
            'First get the formatted value of the number.
            Dim stockNumber As String = Nothing
            ' 
            With txtStockNo ' 3.31.2006 skip if the text box is not editable.
                '       'also for: "ctrl-space is 
                '       'coded as a short-cut key to pick up the item from the stock lookup."
                If Not .Editable Then Exit Sub
                ' This handler never sets e.Cancel, so a duplicate is only a warning and focus
                ' still leaves the textbox.
                stockNumber = Trim(.Text)
                ' A blank number is left to HandleStockValidation, which reports it.
                If String.IsNullOrEmpty(stockNumber) Then Exit Sub
            End With
            ' 
            '... 05.24.2009 For 0s pads not removed.
            stockNumber = GetFormattedNumericValue(stockNumber, 0, 6, False)
            ' 
            If CheckDuplicateStockNumber(stockNumber) Then DisplayStatus("An order item with this stock number has already been added.")
            ' 
        Catch ex As Exception
        Finally
        End Try
        ' 
    End Sub     ' txtStockNo_Validating(...)

#End Region

#Region "Stock Item Methods"

    Private Sub HandleStockValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtStockNo.Validated
        ' 
        Dim stockDescriptionColor As Color = Color.Blue
        ' Maroon marks deactivated, denied or undefined stock, and blue marks a usable item.
        Dim errorMessageColor As Color = Color.Maroon
        ' 
        If IsDeleteMode Then Exit Sub
        ' 
        DisplayStatus(Nothing)
        Dim stockNumber As String = txtStockNo.Text
        ' 
        If sender Is txtStockNo Then
            ' If the same stock number is already loaded, the current fields stay as they are and
            ' no second server lookup is made.
            If CurrStockItem IsNot Nothing AndAlso CurrStockItem.SkNo = stockNumber Then Exit Sub
            CurrStockItem = Nothing
            tsbInspectStock.Enabled = False
            tsbTrackStock.Enabled = False
            txtQtyOrdered.Clear()
            txtUnitPrice.Clear()
            lblUOO.Text = Nothing
            lblOrderItemCost.Text = Nothing
        ElseIf CurrStockItem IsNot Nothing Then
            If txtStockNo.Text = CurrStockItem.SkNo Then Exit Sub
            CurrStockItem = Nothing
            tsbInspectStock.Enabled = False
            tsbTrackStock.Enabled = False
            txtQtyOrdered.Clear()
            txtUnitPrice.Clear()
            lblUOO.Text = Nothing
            lblOrderItemCost.Text = Nothing
        End If
        ' 
        If Not String.IsNullOrEmpty(stockNumber) Then
            ' The lookup uses the warehouse and year of the current order record, not those typed
            ' elsewhere.
            Dim stockRecord As MasterfileBroker.STOCKRecord = MasterfileBroker.GetStockRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, stockNumber))
            If stockRecord IsNot Nothing Then
                If stockRecord.Deactivated Then
                    With lblStockDesc
                        .ForeColor = errorMessageColor
                        .Text = Trim(stockRecord.Description)
                        .Tag = Nothing
                    End With
                    DisplayStatus("Stock item deactivated")
                    ' The deactivated record is still kept as CurrStockItem, so re-validating the
                    ' same number exits early at the check above and keeps this state.
                    CurrStockItem = stockRecord
                    tsbInspectStock.Enabled = False
                    tsbTrackStock.Enabled = False
                    txtStockNo.Focus()
                    txtQtyOrdered.Clear()
                    txtUnitPrice.Clear()
                    lblUOO.Text = Nothing
                    lblOrderItemCost.Text = Nothing
                    Exit Sub
                End If
                ' 
                Dim quantityParms As MasterfileBroker.StockQuantityGetParms
                Dim qtyOrdered As Double
                Dim stockAccessAllowed As Boolean = True
                Try
                    ' The stock security check runs only when ControlledEntryInSOUPDT is set. Any
                    ' failure of the call denies access.
                    If UserSecurityManager.USERSEC_STRSLCTL.ControlledEntryInSOUPDT Then
                        Dim securityRequest As New GlobalServerCalls.ValidateStockSecurityRequestBuffer(__GlobalDistrict.DistNo, stockRecord.WhNo, getFullYear(stockRecord.YrNo), stockRecord.SkNo, __GlobalSite.No, CallingContext)
                        stockAccessAllowed = GlobalServerCalls.ValidateStockSecurity(_MySocketProxy, securityRequest).IsValid
                    End If
                Catch ex As Exception
                    stockAccessAllowed = False
                End Try
                If Not stockAccessAllowed Then
                    With lblStockDesc
                        .ForeColor = errorMessageColor
                        .Text = Trim(stockRecord.Description)
                        .Tag = Nothing
                    End With
                    DisplayStatus("Stock lookup rules in effect for this stock item are restricting you from ordering it.")
                    CurrStockItem = stockRecord
                    tsbInspectStock.Enabled = False
                    tsbTrackStock.Enabled = False
                    txtStockNo.Focus()
                    txtQtyOrdered.Clear()
                    txtUnitPrice.Clear()
                    lblUOO.Text = Nothing
                    lblOrderItemCost.Text = Nothing
                    Exit Sub
                End If
                ' 
                DisplayStatus(Nothing)
                ' Quantity info is fetched only after the deactivation and security checks pass.
                quantityParms = New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, stockRecord.WhNo, stockRecord.SkNo, getFullYear(stockRecord.YrNo), "0000", True)
                stockRecord.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(_MySocketProxy, quantityParms)
                CurrStockItem = stockRecord
                Dim stockData As STOCK = CType(stockRecord.Value, STOCK)
                With lblStockDesc
                    .ForeColor = stockDescriptionColor
                    .Text = CurrStockItem.Description
                    ' The Tag holds the record only for usable stock. The deactivated, denied and
                    ' undefined paths all set it to Nothing.
                    .Tag = stockRecord
                End With
                tsbInspectStock.Enabled = True
                tsbTrackStock.Enabled = True
                lblUOO.Text = CurrStockItem.UnitOfOrder
                Dim decimalPlaces As Integer
                decimalPlaces = CInt(IIf(__IsQDBI, 2, 0))
                qtyOrdered = 0
                Double.TryParse(txtQtyOrdered.Text, qtyOrdered)
                ' A zero or unparseable quantity shows a zero cost with two decimals and stops
                ' here.
                If qtyOrdered = 0 Then
                    lblOrderItemCost.Text = GetFormattedNumericValue(0, 2, 16, True)
                    Exit Sub
                End If
            Else
                With lblStockDesc
                    .ForeColor = errorMessageColor
                    .Text = "<STOCK ITEM NOT DEFINED>"
                    .Tag = Nothing
                End With
                DisplayStatus("Invalid stock item")
                CurrStockItem = Nothing
                tsbInspectStock.Enabled = False
                tsbTrackStock.Enabled = False
                txtQtyOrdered.Clear()
                txtUnitPrice.Clear()
                lblUOO.Text = Nothing
                lblOrderItemCost.Text = Nothing
                Exit Sub
            End If
        Else
            With lblStockDesc
                .ForeColor = errorMessageColor
                .Text = "<STOCK ITEM NOT SUPPLIED>"
                .Tag = Nothing
            End With
            DisplayStatus("Please enter stock number")
            CurrStockItem = Nothing
            tsbInspectStock.Enabled = False
            tsbTrackStock.Enabled = False
            txtQtyOrdered.Clear()
            txtUnitPrice.Clear()
            lblUOO.Text = Nothing
            lblOrderItemCost.Text = Nothing
        End If
    End Sub

    ' End Stock Item Methods

#End Region     '   Stock Functions"

#End Region     '   Stock Item code from frmIssuesOrders()

End Class       ' frmOrdersInfo
