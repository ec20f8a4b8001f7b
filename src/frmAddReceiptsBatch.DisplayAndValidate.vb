#Region "Option Statements"

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region "Imports Statements"

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases

#End Region

Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

#Region "Form Controls"

#End Region

#Region "Private Non-Public Instance Variables"

#End Region

#Region "Public Overridable Methods"

    ''' <summary>
    ''' Responsible for displaying the current record information. The
    ''' function is overridden since we have a fixed set of record. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub DisplayData()

        If CurrMasterfileRecord Is Nothing Then
            MyBase.DisplayData()
            Return
        End If

        Dim RecordKey As String
        ' A failure while building the key is ignored, and the display goes ahead without the
        ' repeat check.
        Try
            RecordKey = CurrOrderRecord.DiNo & CurrOrderRecord.YrNo & CurrOrderRecord.OrderNo

            ' Same order as last shown: return before the grid is filled and the defaults
            ' recalculated a second time.
            If RecordKey = lastKey Then
                Exit Sub
            Else
                lastKey = RecordKey
            End If
        Catch ex As Exception

        End Try

        Try
            MyBase.DisplayData()
        Catch ex As Exception

        End Try

        Dim CurrOrder As STRSYS.STORES_ORDER = CType(CurrMFRecord.TheOrderRecord.Value, STRSYS.STORES_ORDER)

        ' Starts as an empty vendor so the reads of No and Name below work when the order has no
        ' vendor record. Its number then parses to 0 and the vendor fields stay blank.
        Dim CurrVendor As New GLDSYS.VENDOR

        If Not CurrMFRecord.TheOrderRecord.TheVendorRecord Is Nothing Then
            CurrVendor = CType(CurrMFRecord.TheOrderRecord.TheVendorRecord.Value, GLDSYS.VENDOR)
        End If

        Dim sWH As String = Nothing

        ' A missing warehouse record leaves sWH Nothing, so the label ends with the dash.
        Try
            sWH = CurrMFRecord.TheOrderRecord.TheWHRecord.WHAbbrName
        Catch ex As Exception

        End Try

        lblFY.Text = CStr(lblFY.Tag) & CurrMFRecord.YrNo

        lblWH.Text = CStr(lblWH.Tag) & CurrMFRecord.WhNo & "-" & sWH
        lblOrderNo.Text = CStr(lblOrderNo.Tag) & CurrMFRecord.OrderNo
        lblOrderDescription.Text = CStr(lblOrderDescription.Tag) & Trim(CurrOrder.Desc)
        lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(CurrOrder.DateStamp)

        Dim IntPoNo As Integer = 0
        ' The PO number is shown only when it parses as a positive integer; blank, zero or
        ' non-numeric values show just the caption. Grid column 4 applies the same rule.
        Integer.TryParse(CurrOrder.PoNo, IntPoNo)

        If IntPoNo > 0 Then
            lblPONo.Text = CStr(lblPONo.Tag) & CurrOrder.PoNo
        Else
            lblPONo.Text = CStr(lblPONo.Tag)
        End If

        Dim VendorNo As Double = 0
        ' A vendor number of 0, or one that does not parse, counts as no vendor here and for grid
        ' columns 5 and 6.
        Double.TryParse(CurrVendor.No, VendorNo)

        If VendorNo = 0 Then
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)
        Else
            lblVendorNo.Text = CStr(lblVendorNo.Tag) & CurrVendor.No
            lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(CurrVendor.Name)
        End If

        Dim StringNo As String = Nothing
        Dim StringNo2 As String = Nothing
        ' QDBI shows quantities with two decimals and others as whole numbers. For example, an
        ' order amount of 1234.5 shows as 1,234.50 under QDBI.
        Dim ReceiptFmt As Integer = CInt(IIf(__IsQDBI, 2, 0))

        StringNo2 = GetFormattedNumericValue(CurrOrder.OrderAmt, ReceiptFmt, 9, True)

        If __IsQDBI Then
            StringNo2 = FormatNumericString(StringNo2, "#,##0.00")
        Else
            StringNo2 = FormatNumericString(StringNo2, "#,##0")
        End If

        lblTotalOrdered.Text = StringNo2

        StringNo2 = GetFormattedNumericValue(CurrOrder.OrderRcv, ReceiptFmt, 9, True)

        If __IsQDBI Then
            StringNo2 = FormatNumericString(StringNo2, "#,##0.00")
        Else
            StringNo2 = FormatNumericString(StringNo2, "#,##0")
        End If

        lblTotalReceived.Text = StringNo2
        ' Money amounts always use two decimals, whatever the server type.
        StringNo = FormatNumericString(CurrOrder.HndCharge, "#,##0.00")
        lblHandlingCharges.Text = StringNo

        StringNo = FormatNumericString(CurrOrder.Cost, "#,##0.00")
        lblOrderCost.Text = StringNo

        StringNo = FormatNumericString(CurrOrder.Taxp, "#,##0.00")
        ' Shows the tax amount followed by the rate, as 12.50 (5.00%).
        lblOrderTax.Text = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalTax, "#,##0.00") & " (" & StringNo & "%" & ")"

        StringNo = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalAddtlCost, "#,##0.00")
        lblTotalAddtlCost.Text = StringNo

        StringNo = FormatNumericString(CurrMFRecord.TheOrderRecord.TotalOrderCost, "#,##0.00")
        lblOrderTotal.Text = StringNo

        ' Get the stores system parameters record for the current WH
        If Not CurrWHParmRecord Is Nothing Then

            ' The parameter record is fetched again only when the cached one is for another
            ' warehouse.
            If Not CurrWHParmRecord.WhNo = CurrOrderRecord.WhNo Then
                CurrWHParmRecord = GetWHParmRecordForWH(CurrOrderRecord.WhNo)
            End If

        Else

            CurrWHParmRecord = GetWHParmRecordForWH(CurrOrderRecord.WhNo)

        End If

        CurrChangeCounters = New ChangeCountersInfo

        If Not CurrMFRecord.TheOrderRecord.ItemRecords Is Nothing Then

            ' i is the grid row index and must track AddRow, so that each SetCellValue and Rows(i)
            ' lands on the row just added.
            Dim i As Integer = 0
            Dim MaxRecords As Integer = CurrMFRecord.TheOrderRecord.ItemRecords.Length

            ' Counters are sized to the item count; with no items, the empty instance above stays.
            CurrChangeCounters = New ChangeCountersInfo(grdOrderItems, MaxRecords)

            With grdOrderItems

                For Each CurrItem As STORES_ORDR_ITEMRecord In CurrMFRecord.TheOrderRecord.ItemRecords

                    .AddRow()

                    .SetCellValue(0, i, CurrOrder.WhNo)

                    .SetCellValue(1, i, CurrOrder.YrNo)

                    .SetCellValue(2, i, CurrOrder.No)

                    Dim RcvDate As Date = CurrOrder.DateStamp 'Carried on the order and not per line item
                    ' Every row gets the order's date stamp; a zero date leaves the cell empty.
                    If Not isZeroDate(RcvDate) Then .SetCellValue(3, i, GetDateInStandardTELTANORFomat(RcvDate))

                    Dim MyIntPoNo As Integer = 0
                    Integer.TryParse(CurrOrder.PoNo, MyIntPoNo)
                    If MyIntPoNo > 0 Then .SetCellValue(4, i, CurrOrder.PoNo)

                    If VendorNo > 0 Then

                        .SetCellValue(5, i, CurrVendor.No)
                        .SetCellValue(6, i, Trim(CurrVendor.Name))

                    End If

                    .SetCellValue(7, i, Trim(CurrOrder.Desc))

                    If CurrItem.LineNo <> CurrMFRecord.LineNo Then
                    End If

                    .SetCellValue(8, i, CurrItem.LineNo)
                    .SetCellValue(9, i, CurrItem.SkNo)
                    .SetCellValue(10, i, CurrItem.StockShortDescription)

                    ' SKIP Column Flag
                    Dim Flag As Boolean = False
                    .SetCellValue(11, i, Flag)

                    ' Affect GL
                    Flag = chkAffectGL.Checked
                    .SetCellValue(12, i, Flag)

                    ' Calc CUP flag (With Trf)
                    Dim tempValue As Object = GetSelectedListItemTag(cmbCalcCUP)
                    ' Tag 1 maps to B; any other tag, or no selection, maps to A.
                    If TryCast(tempValue, String) = "1" Then
                        .SetCellValue(13, i, "B")
                    Else
                        .SetCellValue(13, i, "A")
                    End If

                    ' The quantity received starts as the full balance on order.
                    .SetCellValue(14, i, GetFormattedNumericValue(CurrItem.BalanceOnOrder, ReceiptFmt, 9, True))
                    .SetCellValue(15, i, FormatNumericString(CurrItem.UnitPrice, "#,##0.0000"))
                    Dim tempDate As Date = Me.dtpGlobalDate.DateOnScreen
                    ' A blank date picker falls back to the global software date.
                    If isZeroDate(tempDate) Then
                        tempDate = __GlobalSoftwareDate
                    End If

                    .SetCellValue(17, i, tempDate)        'Had to be set as a Date value, so doing the conversion at flushview
                    .SetCellValue(21, i, GetFormattedNumericValue(CurrItem.QtyDamaged, ReceiptFmt, 9, True))
                    .SetCellValue(22, i, GetFormattedNumericValue(0, ReceiptFmt, 9, True))

                    Dim tempString As String = Trim(CurrItem.UnitOfOrder) & "/" & Trim(CurrItem.UnitOfIssue)
                    .SetCellValue(24, i, tempString)
                    ' Written as UOO:UOI because validation splits this cell on the colon to
                    ' recover both ratios. Keep the two formats in step.
                    tempString = Trim(CurrItem.RatioUOO.ToString) & ":" & Trim(CurrItem.RatioUOI.ToString)
                    .SetCellValue(25, i, tempString)

                    'Add the actual item record that is now bound to the grid row
                    .Rows(i).Tag = CurrItem

                    'We also initialize the default extended price, qty to issue and net values for each
                    'item record
                    Dim AutoCalculateBackOrderAmounts As Boolean = USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch
                    ' Runs after the row's cells are filled, since it works from the row index i.
                    ' The results become the item's defaults, which ValidateData later passes to
                    ' the calculations.
                    Dim CurrUpdateInfo As ReceiptAmountsInfo =
                        UpdateExtPriceNetValueAndQtyRcvdToIssue(i, True, AutoCalculateBackOrderAmounts, True, True, True, True, True)

                    ' If nothing is returned, the item keeps its previous defaults.
                    If Not CurrUpdateInfo Is Nothing Then
                        CurrItem.DefaultExtPrice = CurrUpdateInfo.ExtendedPrice
                        CurrItem.DefaultQtyToIssue = CurrUpdateInfo.QtyToIssue
                        CurrItem.DefaultNetValue = CurrUpdateInfo.NetValue
                        CurrItem.DefaultHandling = CurrUpdateInfo.Handling 'Use default Handling charge calculation if no manual entry is made by the user
                        CurrItem.DefaultTax = CurrUpdateInfo.TaxAmount
                    End If

                    i += 1

                Next

            End With

        End If

        UpdateCountersDisplay()

        ' Turned on only after all rows are filled.
        Me.TrackDataChange = True

    End Sub

    ''' <summary>
    ''' Override the default function to indicate explicitly the disabled nature
    ''' of all the UI elements until the record has been retrieved from the database.
    ''' Disables the Add button in toolstrip - This is essentially a read-only Dialog.
    ''' </summary>
    ''' <param name="theMode"></param>
    ''' <remarks></remarks>
    Public Overrides Sub SetFormMode(theMode As DATA_FORM_MODE)

        MyBase.SetFormMode(theMode)

        Try
            ' Disabled after the base call so the base mode handling cannot turn them back on,
            ' whatever the mode.
            tsbAdd.Enabled = False

            tsbChange.Enabled = False

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Left empty so a failed validation keeps the cursor on the cell chosen by GotoCell.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

        'We don't want focus change per data validation
    End Sub

    Public Overrides Function ValidateData() As Boolean

        ' Moving focus off the grid and ending the edit commits any cell still being typed, so the
        ' reads below see it.
        dtpGlobalDate.Focus()
        grdOrderItems.EndEdit()

        Dim CurrLineItemRecord As STORES_ORDR_ITEMRecord = Nothing
        Dim TheLineNo As String = String.Empty
        Dim CurrFY As FiscalYear = Nothing

        ' An empty grid fails before the arrays are sized, so they always have at least one slot.
        If grdOrderItems.Rows Is Nothing OrElse grdOrderItems.Rows.Count <= 0 Then
            'No rows to validate.13 Apr 2017
            DisplayStatus("Nothing to Save")
            Return False
        End If

        If CurrOrderRecord Is Nothing Then
            DisplayStatus("No Order header record for this receipt")
            Return False
        End If

        ' Every array below is sized to the row count. Calculation and preview entries are filled
        ' for each row, but saver entries only for rows not skipped, so the saver array can end in
        ' unfilled slots.
        Dim MyReceiptsCount As Integer = grdOrderItems.Rows.Count

        Dim ReceiptCalcParms As New ReceiptBatchCalculationsParms(CurrOrderRecord.DiNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, MyReceiptsCount)
        'Second, set up the receipt amounts saver set of arguments
        Dim ReceiptSaverParms As New ReceiptBatchAddParmsInfo(MyReceiptsCount)

        'Third, set up the previews values struct object array
        Dim ReceiptPreviewsInfo As New BatchReceiptsEntryValuesInfo(MyReceiptsCount)

        'Fourth, check if Bo lines proceed or not. 14 Jul 2016
        Dim AutoCalculateBackOrderAmounts As Boolean = USERSEC_SRUPDT.AutoCalculateBackOrderAmountsBatch

        '************************ SUMMARY OF VALIDATION CONTENT ***********************
        'Used to populate the receipt calculation parameters for each grid line
        Dim CalcsIndex As Integer = 0

        'Used to populate the receipt to saver parameters for each line that is not skipped
        Dim SaverIndex As Integer = 0 'SaverIndex will act as the total receipts value count here

        'Used to populate the receipts preview set of values even if the user
        'decides to skip a line at the end
        '****************************************************************************

        For i As Integer = 0 To MyReceiptsCount - 1

            ' An exception anywhere in a row ends validation with False, in the same way as a
            ' Return False inside the block.
            Try
                'Get the row to validate

                '*********************************************
                'Is the skip value changed for the first time*
                '*********************************************
                Dim IsSkippedFlagChanged As Boolean = CBool(grdOrderItems.Item(11, i).Value())

                'Initialize line number
                Dim LineNoString As String = String.Empty
                ' The Skip value read above from cell 11 exempts a line from the deactivated,
                ' quantity, price, handling, receipt date and FY checks. It does not exempt it
                ' from the Max SOH check or the negative back order check.
                Dim RawText As String = String.Empty
                Dim TempDate As Date = Nothing

                ' Each row's Tag holds the item record bound to it in DisplayData.
                CurrLineItemRecord = TryCast(grdOrderItems.Rows(i).Tag, STORES_ORDR_ITEMRecord)
                LineNoString = CurrLineItemRecord.LineNo

                '*********************************
                'Check if the stock code is 
                'deactivated or reactivated.
                '*********************************
                '
                'First, check if the Stock code was deactivated.
                'If SkipFlag has been set off again

                If CurrLineItemRecord.IsStockDeactivated AndAlso Not IsSkippedFlagChanged Then
                    ' A deactivated stock line can pass only when it is marked Skip.
                    DisplayStatus("This stock item is deactivated. No receipts can be posted for Line No: " & LineNoString)
                    grdOrderItems.GotoCell(i, 8, True)
                    Return False
                End If

                '1. Check total qty received (cell 14)
                Dim dQty As Double = 0
                RawText = TryCast(grdOrderItems.Item(14, i).Value, String)
                ' Kept as typed so the Max SOH messages quote the received entry even when dQty is
                ' later taken from cell 21.
                Dim RawTextPass1 As String = RawText
                Double.TryParse(RawText, dQty)

                ' When nothing is received, the damaged quantity in cell 21 is used instead. A
                ' line with only damaged goods therefore passes, and that damaged figure is what
                ' the Max SOH check below tests.
                If dQty = 0 Then
                    RawText = TryCast(grdOrderItems.Item(21, i).Value, String)
                    Double.TryParse(RawText, dQty)

                    If dQty = 0 Then
                        RawText = TryCast(grdOrderItems.Item(21, i).Value, String)
                        Double.TryParse(RawText, dQty)

                        If dQty = 0 AndAlso Not PreviewMode AndAlso Not IsSkippedFlagChanged Then
                            DisplayStatus("Qty received not specified for Line No: " & LineNoString)
                            grdOrderItems.GotoCell(i, 14, True)
                            Return False
                        End If
                    End If
                End If

                '***********************************
                'Max SOH check only applies if 
                '1. The stock has been skipped or
                '2. Some quantity has been received
                '***********************************
                Dim LogLine As String = String.Empty
                Dim LogLine2 As String = String.Empty
                If dQty > 0 Then

                    DisplayStatus("Validating Max SOH constraints...")
                    ' Lets the status text paint before the server calls for this line.
                    Application.DoEvents()

                    Dim CurrStock As STOCKRecord = InitStockItemInGridRow(i)

                    If Not CurrStock Is Nothing Then

                        ' Stock on hand is fetched from the server for each line instead of being
                        ' taken from the loaded item record.
                        Dim QtyGetParams As New StockQuantityGetParms(__GlobalDistrict.DistNo, CurrStock.WhNo, CurrStock.SkNo, getFullYear(CurrStock.YrNo), "0000", True)
                        CurrStock.StockQuantityInfo = GetStockQuantityInfo(_MySocketProxy, QtyGetParams)

                        If Not CurrStock.StockQuantityInfo Is Nothing Then

                            'Call the Adjusted Quantity Retrieval call to get the new Ending Quantity value
                            'that will hold for the higher-level ops.
                            Dim AdjustedQtyParams As New AdjustedQuantityGetParms(CurrStock.StockQuantityInfo.StockOnHand, dQty, "A")
                            ' For example, 80 on hand, 30 received and a maximum of 100 gives an
                            ' ending quantity of 110, which exceeds the limit.
                            Dim AdjustedInfoObj As AdjustedQuantityInfo = GetAdjustedQuantityInfo(_MySocketProxy, AdjustedQtyParams)

                            If Not AdjustedInfoObj Is Nothing Then

                                Dim ExistingSOH As Double = CurrStock.StockQuantityInfo.StockOnHand
                                Dim MaxOnHand As Double = CurrStock.MaxOnHand 'Fetched from buffer

                                If AdjustedInfoObj.EndingQty > MaxOnHand Then

                                    Dim MaxOnHandString As String = Nothing
                                    Dim ExistingSOHString As String = String.Empty
                                    ' QDBI servers show two decimals in a 16-wide format; others
                                    ' show the plain Double text.
                                    If _MySocketProxy.ServerDataType = "QDBI" Then
                                        MaxOnHandString = GetFormattedNumericValue(MaxOnHand, 2, 16, True)
                                        ExistingSOHString = GetFormattedNumericValue(ExistingSOH, 2, 16, True)
                                    Else
                                        MaxOnHandString = MaxOnHand.ToString
                                        ExistingSOHString = ExistingSOH.ToString
                                    End If

                                    'Case 1: Max SOH is exceeded without Real update override
                                    If USERSEC_SRUPDT.HardErrorOnMaxOHErrors Then
                                        ' With the hard error setting, this stops validation even
                                        ' for a line marked Skip, because this check does not look
                                        ' at the Skip value.
                                        LogLine = "Stores receipt cant' be added.  Receipt + SOH exceeds Max On Hand limit for Line No: " & LineNoString & ". (" &
                                    RawTextPass1 & " Received + " & ExistingSOHString & " SOH >" & MaxOnHandString & " MOH)"
                                        DisplayStatus(LogLine)
                                        grdOrderItems.GotoCell(i, 14, True)
                                        Return False
                                    Else 'Case 2 : Max on Hand limit with no hard error constraint and Warning message instead
                                        ' LogLine is the short text for the preview comments
                                        ' column and LogLine2 holds the full figures for its
                                        ' tooltip.
                                        LogLine = "Warning: Receipt + SOH exceeds Max On Hand limit."
                                        LogLine2 = "Warning: Receipt + SOH exceeds Max On Hand limit. (" & RawTextPass1 & " Received + " & ExistingSOHString & " SOH >" & MaxOnHandString &
                                    " MOH)"
                                        DisplayStatus(LogLine)
                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

                ' This clears whatever the Max SOH step displayed, including the warning, so that
                ' warning survives only in the preview comments.
                DisplayStatus(String.Empty)
                Application.DoEvents()

                '2. Check Unit Price
                RawText = TryCast(grdOrderItems.Item(15, i).Value, String)
                ' Whitespace-only text counts as missing. Text that is present but not numeric is
                ' not caught here and becomes 0 when parsed below.
                If String.IsNullOrEmpty(Trim(RawText)) AndAlso Not PreviewMode AndAlso Not IsSkippedFlagChanged Then
                    DisplayStatus("Unit price not specified for Line No: " & LineNoString)
                    grdOrderItems.GotoCell(i, 15, True)
                    Return False
                End If

                '3. Check Handling (No Checking)
                '
                'Check if the overall handling charges have been applied.
                'If yes, then prevent posting of the individual handling charge value.
                Dim StockCoHandlingValue As Double = 0,
                    lineHandlingValue As Double = 0

                RawText = TryCast(grdOrderItems.Item(18, i).Value, String)
                Double.TryParse(RawText, lineHandlingValue)

                'Check if the overall handling charges have been applied to this order
                StockCoHandlingValue = CurrOrderRecord.HandlingCharge
                Dim msg As String = String.Empty

                'Don't bother checking if the line itemhas been skipped
                If Not IsSkippedFlagChanged Then
                    ' The handling checks only warn and never block saving; the note in msg is
                    ' carried to the preview comments. For example, an order handling charge of 50
                    ' with 60 on the line warns that the line exceeds it.
                    If StockCoHandlingValue = 0 Then

                        If lineHandlingValue > 0 Then
                            msg = "*Handling charge specified for item with no overall handling charges*"
                            DisplayStatus("Warning: this order has no overall handling charge, but you have entered a handling charge for this line.")
                        End If

                    Else

                        If lineHandlingValue > StockCoHandlingValue Then
                            msg = "*Handling charge specified exceeds the order handling charge*"
                            DisplayStatus("Warning: this line's handling charge exceeds the order handling charge.")
                        Else
                            ' Reached only when the order has a handling charge, so a zero here
                            ' means the line's pro-rated share was cleared.
                            If lineHandlingValue = 0 Then
                                msg = "*Pro-rated handling charge automatically calculated for this receipt changed to 0.00*"
                                DisplayStatus("Warning: you have changed the pro-rated handling charge automatically calculated for this receipt to be 0.00.")
                            End If
                        End If

                    End If

                End If

                'Logic for the user specifying either a 0 or null value for the QtyReceived field
                'Node that the user ONLY specifies the quantity received value on the ISSUINGUNITS column.
                'However the value is converted from the issuing units to orderring units 
                'Using the appropriate ratio UOO:UOI conversion

                '4. Check receipt date (not carried at the STCSUPPLY file) 03/19/2011
                '* This value is carried instead at the header level only *
                '5. Adding Check to see if the Date of Receipt is blank 12/13/2012
                'Check if Actual Receipt Date is Zero. 05/10/2013
                Dim ActualDateString As String = grdOrderItems.Item(17, i).Value.ToString
                Dim ReceiptDate As Date = Nothing

                ' An empty or unparsable cell leaves ReceiptDate at the zero date. That fails the
                ' check below unless the form is in preview or the line is skipped. Unlike the
                ' other checks, this one does not move the cursor to the cell.
                Date.TryParse(ActualDateString, ReceiptDate)

                If isZeroDate(ReceiptDate) AndAlso Not PreviewMode AndAlso Not IsSkippedFlagChanged Then
                    DisplayStatus("Please specify the Receipt date for Line No: " & LineNoString)
                    Return False
                End If

                'Check if a FY object has already been assigned to the stock code. Note that all
                'stock records from a similar WH / FY combination have the same FY object
                If CurrLineItemRecord.TheFiscalYear Is Nothing Then
                    ' All rows belong to one order, so once the first row builds a FiscalYear the
                    ' rest reuse it. Records that already carry one keep it.
                    If Not CurrFY Is Nothing AndAlso CurrFY.CurrWH = CurrOrderRecord.WhNo AndAlso CurrFY.FY = CurrOrderRecord.YrNo Then
                        CurrLineItemRecord.TheFiscalYear = CurrFY
                    Else
                        CurrLineItemRecord.TheFiscalYear = New FiscalYear(CurrOrderRecord.WhNo, CurrOrderRecord.YrNo)
                        CurrFY = CurrLineItemRecord.TheFiscalYear
                    End If
                End If

                '6.Check FY control
                Dim CurrFYRecord As FiscalYear = CurrLineItemRecord.TheFiscalYear
                If Not IsSkippedFlagChanged Then
                    If Not CurrFYRecord Is Nothing Then
                        If CurrFYRecord.Open = False Then
                            DisplayStatus("FY is not open for Line No: " & LineNoString)
                            Return False
                        Else
                            ' The range is tested against the receipt date in cell 17, or today's
                            ' date when that is blank. OverrideFY lifts only this range test; a
                            ' closed FY still blocks the line.
                            If Not (USERSEC_SRUPDT.OverrideFY = True OrElse CurrFYRecord.ValidateNewItemDateRange(If(isZeroDate(ReceiptDate), Date.Today, ReceiptDate), FYValidityChecks.STORES_RECEIPT_ADD)) Then
                                DisplayStatus("Your FY Control settings do not allow Receipts on this date for Line No: " & LineNoString)
                                grdOrderItems.GotoCell(i, 17, True)
                                Return False
                            End If
                        End If
                    Else
                        DisplayStatus("The FY control record could not be obtained. Can't allow adding of Receipts for Line No: " & LineNoString)
                        Return False
                    End If
                End If '7/26/2011 added control for skipped lines

                'Now register the data ready for saving.

                'Next get all the values you will use repeatedly and cache them in local variables
                Dim ReceiptQty As Double = 0,
                    UnitPricePerOrderringUnits As Double = 0,
                    ReceiptHandlingValue As Double = 0,
                    ReceiptTaxAmount As Double = 0,
                    ReceiptQtyDamagedValue As Double = 0,
                    ReceiptQtyBOrdered As Double = 0,
                    ReceiptUOO As Double = 0, ReceiptUOI As Double = 0

                Dim BackOrderReasonValue As String = String.Empty,
                    AffectGLValue As Boolean

                'Add the following lines of code to convert the value at the current line number to 
                'a Double (Received Qty).
                ReceiptQty = 0
                ' As with the cells below, unparsable text becomes 0 instead of failing.
                RawText = TryCast(grdOrderItems.Item(14, i).Value, String)
                Double.TryParse(RawText, ReceiptQty)

                'Add the following values to the code that holds the Unit Price per orderring units
                'value from cell 15
                'NOTE: Unit Price should always be per Ordering Units
                UnitPricePerOrderringUnits = 0
                RawText = TryCast(grdOrderItems.Item(15, i).Value, String)
                Double.TryParse(RawText, UnitPricePerOrderringUnits)

                'Add the following values to the code that holds the detailed Handling charge 
                'calculation value from cell 18 - Handling Value
                'Note that the handling charge is always based on a per Units of Issuing
                'this is the same basis on which backorder values are calculated from the user HP1 OnHand screens
                ReceiptHandlingValue = 0
                RawText = TryCast(grdOrderItems.Item(18, i).Value, String)
                Double.TryParse(RawText, ReceiptHandlingValue)

                'Set Tax value from Grid Cell (19)
                ReceiptTaxAmount = 0
                RawText = TryCast(grdOrderItems.Item(19, i).Value, String)
                Double.TryParse(RawText, ReceiptTaxAmount)

                'Now handle the special-case values - 04/15/2011 - 8:30 AM
                '1. Quantity Damaged arrives in issuing units and must be converted to an orderring unit ratio value - NO CHANGE
                'Initialize QtyToDamage value at Grid Cell (21)
                ReceiptQtyDamagedValue = 0
                RawText = TryCast(grdOrderItems.Item(21, i).Value, String)
                Double.TryParse(RawText, ReceiptQtyDamagedValue)

                '2. Quantity BackOrdered also arrives in issuing units and must be converted to an orderring unit ratio value
                'Get grid Cell value below:
                'Initialize BackOrdered value at Grid Cell (22)
                ReceiptQtyBOrdered = 0
                RawText = TryCast(grdOrderItems.Item(22, i).Value, String)
                Double.TryParse(RawText, ReceiptQtyBOrdered)

                'MOD 04/19/2011 - Add the Backorder constraint check here
                'MODIFICATION CODE - Copy from: MOD 09/09/2009 (Detailed Receipts)
                'Make sure the user has rights to "Add" the Backorders
                'Ensure that CURRBO + BOQty is NOT < 0

                If Not grdOrderItems.Columns(22).ReadOnly Then 'Don't bother UNLESS 0 enabled

                    ' Runs only while column 22 is editable, and only for negative entries, which
                    ' reduce the back order. For example, 5 back ordered with -7 entered would
                    ' leave -2 and is refused, while -5 is allowed. Skipped lines are checked too.
                    If ReceiptQtyBOrdered < 0 Then

                        'Check if it is always < 0
                        Dim CurrItem As STORES_ORDR_ITEMRecord = TryCast(grdOrderItems.Rows(i).Tag, STORES_ORDR_ITEMRecord)

                        If Not CurrItem Is Nothing Then
                            If CurrItem.TotalBackOrdered + ReceiptQtyBOrdered < 0 Then
                                MsgBox("The value entered for back order quantity will cause remaining back order quantity to be negative. Please correct the back order quantity.", MsgBoxStyle.Critical, "BO Qty Check")
                                grdOrderItems.GotoCell(i, 22, True)
                                Return False
                            End If
                        End If

                    End If

                End If

                'Set BackOrdered Reason value from Grid Cell (23)
                BackOrderReasonValue = TryCast(grdOrderItems.Item(23, i).Value, String)

                AffectGLValue = CBool(grdOrderItems.Item(12, i).Value())

                'Item UOO and UOI Ratios
                'Parse out the Ratios to be passed into the function from the cell value. Must specify Points 
                'finally into the calculations object instance

                'Doing some manipulation on the string passed in to the calculations engine on the ratioUOO, RatioUOI fields
                'Specify the RatioUOO, RatioUOI value from Grid Cell (25)
                'NOTE: The Cell Value is formatted as 99:99
                ReceiptUOO = 0
                ReceiptUOI = 0
                RawText = TryCast(grdOrderItems.Item(25, i).Value, String)

                Try

                    ' Expects the UOO:UOI text written at load time, such as 12:1 giving 12 and 1.
                    ' Without a colon the second index throws, the exception is swallowed, and
                    ' ReceiptUOI stays 0.
                    Dim ParseOut() As String = Split(RawText, ":")
                    Double.TryParse(Trim(ParseOut(0)), ReceiptUOO)
                    Double.TryParse(Trim(ParseOut(1)), ReceiptUOI)

                Catch ex As Exception

                End Try

                'OK. Proceed with formatting the data for Previews arrangement now. 21 Feb 2017
                ReceiptPreviewsInfo.Items(CalcsIndex) = New BatchReceiptsEntryValues

                'First initialize the receipt Previews values with their corresponding row values
                With ReceiptPreviewsInfo.Items(CalcsIndex)

                    ' Preview entries are filled for every row, skipped ones included, using the
                    ' same index as the calculation parameters.
                    .LineNo = CurrLineItemRecord.LineNo
                    .SkDesc = CurrLineItemRecord.StockShortDescription
                    .Skipped = IsSkippedFlagChanged
                    .AffectGL = AffectGLValue
                    .CalcCUP = TryCast(grdOrderItems.Item(13, i).Value, String)
                    .QtyToRcv = ReceiptQty
                    .UnitPrice = UnitPricePerOrderringUnits
                    .RcvDate = ReceiptDate
                    .QtyDmg = ReceiptQtyDamagedValue
                    .QtyBOed = ReceiptQtyBOrdered
                    .BOReason = Trim(TryCast(grdOrderItems.Item(23, i).Value, String))
                    .UOO = CurrLineItemRecord.UnitOfOrder
                    .UOI = CurrLineItemRecord.UnitOfIssue
                    .RatioUOO = ReceiptUOO
                    .RatioUOI = ReceiptUOI
                    .BeforeSOS = CurrLineItemRecord.StockOnShelf
                    .BeforeValue = CurrLineItemRecord.CurrValue
                    .BeforeAUP = CurrLineItemRecord.AUP
                    .BeforeCUP = CurrLineItemRecord.CUP

                    'Now we can set CommentsAndWarnings column
                    If .QtyToRcv <= 0 Then
                        ' Later assignments replace earlier ones: a skip mark replaces the zero
                        ' quantity note, and a Max SOH warning replaces both. Only the handling
                        ' note is appended, joined by a comma.
                        .CommentsAndWarnings = "*ZERO QUANTITY RECEIVED"
                    End If

                    If .Skipped Then
                        .CommentsAndWarnings = "*SKIP*"
                    End If

                    'Add any warning regarding MAX SOH, etc first.
                    If Not String.IsNullOrEmpty(LogLine) Then
                        .CommentsAndWarnings = LogLine
                        .CommentsAndWarningsTooltip = LogLine2
                    End If

                    'Then add handling comments last
                    If Not String.IsNullOrEmpty(msg) Then
                        If String.IsNullOrEmpty(.CommentsAndWarnings) Then
                            .CommentsAndWarnings = msg
                        Else
                            .CommentsAndWarnings &= ", " & msg
                        End If

                    End If

                End With 'End Of Populating the Receipt Previews Values for this current line

                'Now the receipt calculations params arguments - for all lines regardless of 
                'Skip flag status
                With CurrOrderRecord
                    ' Built for every row, skipped or not, so the calculations cover the whole
                    ' order.
                    ReceiptCalcParms.Items(CalcsIndex) = New ReceiptCalculationsParms(.DiNo, .WhNo, .YrNo, .OrderNo, _
                                                                                      LineNoString, CurrLineItemRecord.SkNo, _
                                                                                      CurrLineItemRecord.BalanceOnOrder, _
                                                                                      ReceiptQty, UnitPricePerOrderringUnits, _
                                                                                      ReceiptHandlingValue, ReceiptTaxAmount, _
                                                                                      ReceiptUOO, ReceiptUOI)
                End With

                'Then finally initialize the specific set of calculations to be performed
                'here
                With ReceiptCalcParms.Items(CalcsIndex)
                    ' Tax, back order and handling are not recalculated here; the handling and tax
                    ' read from cells 18 and 19 are passed in as entered.
                    .CalculateTax = False
                    .CalculateBO = False
                    .CalculateSummary = True
                    .CalculateHandling = False
                    .UseComputedTax = False
                    .UseComputedHandling = False
                    .CalculateReceiptAmounts = True
                    .CalculateOrderReceiptQuantities = True 'Added Dec. 17, 2014 since you need it when performing real update
                    .CalculateNewValueAUPCUP = True

                    'Also set the CurrQtyOnShelf field AND CurrValueFields
                    .CurrQtyOnShelf = CurrLineItemRecord.StockOnShelf 'Must 5 Aug 2016
                    .CurrValue = CurrLineItemRecord.CurrValue

                    'See if you can get the value from the update DTO
                    'Make sure that you arrive at an explicit cast value here
                    'for purposes of passing on to the calculations engine
                    .QtyReceivedToIssue = CurrLineItemRecord.DefaultQtyToIssue
                    ' These defaults come from the load-time calculation in DisplayData, not from
                    ' the current grid values.
                    .NetValue = CurrLineItemRecord.DefaultNetValue

                End With

                'Increment the index used to populate the calculation params
                CalcsIndex = CalcsIndex + 1

                'Finally, Format the parameters for saving receipt
                'Note that if the Stock has been skipped, we don't bother saving these DTO
                'Values.
                If Not IsSkippedFlagChanged Then

                    'Register all the values, and local variables in one large aggregate DTO. Then check whether to continue, etc

                    ReceiptSaverParms.Items(SaverIndex) = New ReceiptBatchAddParms(CurrOrderRecord.DiNo, CurrOrderRecord.WhNo,
                                                                                  CurrOrderRecord.YrNo, CurrOrderRecord.OrderNo, LineNoString,
                                                                                  CurrLineItemRecord.SkNo)

                    ' SaverIndex advances only after this block, keeping saver entries contiguous
                    ' from index 0.
                    With ReceiptSaverParms.Items(SaverIndex)
                        .QtyReceived = ReceiptQty
                        .QtyDamaged = ReceiptQtyDamagedValue
                        .QtyBOrdered = ReceiptQtyBOrdered
                        .UnitPrice = UnitPricePerOrderringUnits
                        .Handling = ReceiptHandlingValue
                        .Tax = ReceiptTaxAmount
                        .UnitOfOrder = ReceiptUOO
                        .UnitOfIssue = ReceiptUOI
                        .ReceiptDate = ReceiptDate
                        .BOReason = BackOrderReasonValue
                        Dim MyAffectGL As String = String.Empty

                        ' A checked box gives C only when the user's AffectGL security setting is
                        ' C; otherwise the box maps to a yes/no value.
                        If AffectGLValue AndAlso USERSEC_SRUPDT.AffectGL = "C" Then
                            MyAffectGL = "C"
                        Else
                            MyAffectGL = BooleanToHPYesNo(AffectGLValue, False)
                        End If

                        .UpdateGL = MyAffectGL
                        .InstaOrderFlag = False
                        .CumulativeOrderTotal = 0
                        ' Back order posting follows the same user setting that DisplayData used
                        ' for the default amounts.
                        .BOPostingFlag = AutoCalculateBackOrderAmounts

                    End With

                    'Increment the Save Index value since you added a value at the receipt calc struct
                    SaverIndex = SaverIndex + 1

                End If 'End if case for register values

            Catch ex As Exception
                DisplayStatus("Could not validate row " & (i + 1).ToString & ": " & ex.Message)
                grdOrderItems.GotoCell(i, 8, True)
                Return False
            End Try


        Next 'End of Main Iteration loop of all lines

        'Process the structures dimensioned earlier. These objects will be used to keep track
        'of all values that are to pass through to the network process as signature dispatchers.
        'Performs errors and Preview flag checks.
        'Note that this call requires a DB transaction to be opened ON the same socket connection
        'as the data aggregator call.
        'CALC PORTION
        Dim AggrCalc As ReceiptsBatchCalculationsInfo = MasterfileBroker.GetReceiptsBatchCalculationInfo(_MySocketProxy, ReceiptCalcParms)

        'Second validation check
        If AggrCalc Is Nothing Then
            ' Returns before anything is stored in the grid Tag, so a failed calculation leaves no
            ' new composite for the save step.
            DisplayStatus("Could not perform calculations on Receipts amounts.") 'Ditch the processing
            Return False
        ElseIf Not String.IsNullOrEmpty(AggrCalc.ErrDesc) Then
            DisplayStatus(Trim(AggrCalc.ErrDesc))
            Return False
        End If

        'Third validation check - Ensure that there is at least one line entry in the ReceiptSaverParms if 
        'NOT in preview mode. 21 Feb 2017
        If ReceiptSaverParms.Items(0) Is Nothing AndAlso Not PreviewMode Then
            ' Saver entries are filled from index 0 and only for lines not skipped, so an empty
            ' first slot means no line reached the saver. In preview mode this is allowed, so
            ' skipped lines can still be shown.
            DisplayStatus("All lines have been skipped or left unchanged. There is nothing to save.")
            Return False
        End If

        'Process the structures dimensioned earlier. These objects will be used to keep track
        'of all values that are to pass through to the network process as signature dispatchers.
        'SAVER portion
        'Now set the unit price for the corresponding saver params list

        For i As Integer = 0 To AggrCalc.Items.Length - 1

            Dim LineNo As String = AggrCalc.Items(i).LineNo

            For J As Integer = 0 To ReceiptSaverParms.Items.Length - 1

                ' Saver entries are contiguous, so the first Nothing marks the end of the filled
                ' entries.
                If ReceiptSaverParms.Items(J) Is Nothing Then
                    Exit For
                End If

                With ReceiptSaverParms.Items(J)

                    ' Results are matched to saver entries by line number. Skipped lines are
                    ' calculated but find no saver entry, so their AUP and CUP go nowhere. Saver
                    ' entries sharing a line number would all receive the same values.
                    If .LineNo = LineNo Then
                        .AUP = AggrCalc.Items(i).NewAUP
                        ' A line on the "before" CUP (B) sends none, so the CUP stays.
                        .CUP = If(ReceiptPreviewsInfo.Items(i).CalcCUP = "B", 0, AggrCalc.Items(i).NewCUP)

                    End If

                End With

            Next

        Next

        'OK. Now we can return all the values contained in these 3 arguments to the NetPar for the available
        'methods to pick and choose which parameters to grab.

        'Make sure that the InfoStructure is returned as is
        Dim CalculationsResult As New ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite(AggrCalc, ReceiptSaverParms, ReceiptPreviewsInfo, CurrChangeCounters)

        'Store this composite object ref in the Tag property of the grid
        grdOrderItems.Tag = CalculationsResult

        'Data validation succeeded
        Return True

    End Function

#End Region

#Region "Private Non-Public Instance Variables"

#End Region

#Region "Private NonPublic Properties"

    Private Property SupressDirtyFlag() As Boolean
        Get
            Return _SupressDirtyFlag

        End Get
        Set(Value As Boolean)
            _SupressDirtyFlag = Value
        End Set
    End Property

#End Region

End Class
