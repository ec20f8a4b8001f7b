Imports QSSSystem.QSSNetBase
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.GLDSYS
Imports QSSSystem.Databases.PRJSYS
Imports QSSSystem.Databases.Models
Imports QSSSystem.ConstantsAndStructures
Imports MasterfileBroker

''' <summary>
''' Shows a modal review of a batch of receipts for one order and returns whether the user confirmed
''' it. LaunchVerification stores the order record and a composite of per-line entry values,
''' calculation results and change flags. It then fills the header and counter labels and shows the
''' form, and Load sorts the lines and builds the grid, so the fields must be set first. Each line
''' takes two grid rows under two heading rows, and CellPainting draws merged cells and change
''' highlights over them. EnforceSorting keeps the three per-line arrays in one shared order, and
''' grid building and painting rely on it.
''' </summary>
Public Class dlgBatchReceiptsVerification
    ''' <summary>
    ''' Owner window for ShowDialog. It stays Nothing when LaunchVerification's sender is not a
    ''' Form, and the dialog is then shown without an owner.
    ''' </summary>
    Private CurrCallerForm As Form
    ''' <summary>
    ''' Reference to the STORES_ORDER record of the current order
    ''' </summary>
    Private CurrOrderRecord As STORES_ORDERRecord
    ''' <summary>
    ''' Supplies CoreValues.Items, CalculationsInfo.Items and ChangeCounters.Items, where one index
    ''' must describe the same order line in all three arrays. It also supplies the totals shown in
    ''' the counter labels and the highlight colour used when painting changed fields.
    ''' </summary>
    Private CurrCompositeObject As ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite

    ''' <summary>
    ''' Rebuilds every grid row from CurrCompositeObject in the arrays' current order. It runs from
    ''' Load and again each time the sort option changes, so it clears the grid first and depends on
    ''' nothing left from an earlier build.
    ''' </summary>
    Private Sub InitializeGrid()
        With grdOrderItems
            Dim CurrentCell As DataGridViewCell
            Dim NewCellStyle As DataGridViewCellStyle
            Dim CurrentDetailsRowBackColor As Color
            Dim RowColors() As Color
            Dim RowColorIdx As Integer

            .ClearGrid()

            'Title Rows
            .Rows.Add("Line", "Stock No", "Stock Description", "Skip", "GL", "CUP", "QtyToRcv", "Unit Price", "Date", "Handling", "Tax", "QtyDmg", "QtyBOrd", "Back Order Reason", String.Empty, "Unit of Ord:Iss", "Ratio Ord:Iss")

            ' Columns 3 and 4 get fresh text box cells in the heading row so they can hold the
            ' titles as plain text, whatever cell type those columns use. The index CurrCol - 3
            ' maps column 3 to "Skip" and column 4 to "GL".
            For CurrCol As Integer = 3 To 4
                Dim newcell As DataGridViewCell
                newcell = New DataGridViewTextBoxCell
                .Item(CurrCol, 0) = newcell
                .Item(CurrCol, 0).Value = {"Skip", "GL"}(CurrCol - 3)
            Next
            ' Row 0 uses a bold, centred, SlateGray style. The painting handler takes the
            ' background of its merged heading cells from this style through e.CellStyle.
            NewCellStyle = New DataGridViewCellStyle
            NewCellStyle.Font = New Font(.Font, FontStyle.Bold)
            NewCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            NewCellStyle.BackColor = Color.SlateGray
            .Rows(0).DefaultCellStyle = NewCellStyle

            ' Row 1 titles the second row of each line pair. Columns 0 to 2, 3 to 5 and 15 to 16
            ' are drawn as merged blocks by the painting handler, which paints fixed captions over
            ' them rather than these cell values.
            .Rows.Add("Comments and Warnings", String.Empty, String.Empty, "Ext. Price", "Net Price", "Net Price", "Net Price", "Before SOS", "Before Value", "Before AUP", "Before CUP", "After SOS", "After Value", "After AUP", "After CUP")
            ' The replacement cells drop the values just added to columns 3 and 4 of row 1. The
            ' caption over columns 3 to 5 therefore comes only from the painting handler.
            For CurrCol As Integer = 3 To 4
                Dim newcell As DataGridViewCell
                newcell = New DataGridViewTextBoxCell
                .Item(CurrCol, 1) = newcell
            Next
            ' Freezing row 1 also freezes row 0 above it, so both heading rows stay in view while
            ' the detail rows scroll.
            .Rows(1).Frozen = True
            NewCellStyle = New DataGridViewCellStyle
            NewCellStyle.Font = New Font(.Font, FontStyle.Bold)
            NewCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Row 1's LightGray back colour likewise becomes the fill of the merged caption blocks
            ' drawn by the painting handler.
            NewCellStyle.BackColor = Color.LightGray
            .Rows(1).DefaultCellStyle = NewCellStyle

            'Details Rows
            Dim RowCounter As Integer = 0
            ' Adds two empty rows per line: even rows (2, 4, ...) carry the entry values, and odd
            ' rows (3, 5, ...) carry the comments and calculated results. With no items the count
            ' is zero, which Rows.Add rejects with an exception; the callers' empty Catch blocks
            ' then leave just the two heading rows.
            .Rows.Add(CurrCompositeObject.CalculationsInfo.Items.Length * 2)
            ' RowColorIdx starts at 1, so the first flip at row 2 picks White. Lines then
            ' alternate White and LightBlue, and both rows of a line share one colour.
            RowColorIdx = 1
            RowColors = New Color() {Color.White, Color.LightBlue}
            CurrentDetailsRowBackColor = RowColors(RowColorIdx)
            For RowCounter = 2 To .Rows.Count - 1
                ' These statics keep the line chosen on an even row for use on the following odd
                ' row. The loop starts on an even row, so they are always set before an odd row
                ' reads them. In an instance method each dialog instance has its own copies.
                Static theEntryValues As BatchReceiptsEntryValues = Nothing
                Static thecalculationsinfo As ReceiptsCalculationsInfo = Nothing

                ' On an even row the line index is RowCounter / 2 - 1. Row 2 maps to item 0, row 4
                ' to item 1, and so on.
                If RowCounter Mod 2 = 0 Then
                    If RowColorIdx = 1 Then
                        RowColorIdx = 0
                    Else
                        RowColorIdx = 1
                    End If
                    CurrentDetailsRowBackColor = RowColors(RowColorIdx)

                    ' Both arrays are read at the same index. This is correct only while
                    ' EnforceSorting has put them in the same order.
                    theEntryValues = CurrCompositeObject.CoreValues.Items((RowCounter / 2) - 1)
                    thecalculationsinfo = CurrCompositeObject.CalculationsInfo.Items((RowCounter / 2) - 1)

                    For Each currentcell In .Rows(RowCounter).Cells
                        ' Every cell, including cells later covered by merged painting, gets the
                        ' stripe colour. The painting handler picks that colour up again from
                        ' e.CellStyle.
                        currentcell.Style.BackColor = CurrentDetailsRowBackColor

                        ' Column 14 is not filled here, because the painting handler draws column
                        ' 13's back order reason across columns 13 and 14.
                        Select Case currentcell.ColumnIndex
                            Case 0
                                currentcell.Value = thecalculationsinfo.LineNo                  '"Line"
                            Case 1
                                currentcell.Value = thecalculationsinfo.SkNo
                            Case 2
                                currentcell.Value = theEntryValues.SkDesc
                            Case 3
                                currentcell.Value = theEntryValues.Skipped                      '"Skip"
                            Case 4
                                currentcell.Value = theEntryValues.AffectGL                     '"GL"
                            Case 5
                                currentcell.Value = theEntryValues.CalcCUP                    '"CUP"
                            Case 6
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.QtyToRcv, __DecPrec, 9, True)    '"QtyToRcv"
                            Case 7
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.UnitPrice, 4, 7, True)           '"Unit Price"
                            Case 8
                                ' The date cell gets its own regular, left-aligned style in place
                                ' of the row's default. The stripe colour is copied into that
                                ' style so the cell keeps the line's background.
                                NewCellStyle = New DataGridViewCellStyle
                                NewCellStyle.Font = New Font(.Font, FontStyle.Regular)
                                NewCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                NewCellStyle.BackColor = CurrentDetailsRowBackColor
                                currentcell.Style = NewCellStyle
                                currentcell.Value = GetDateInStandardQSSFomat(theEntryValues.RcvDate)
                            Case 9
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.Handling, 2, 9, True)           '"Handling"
                            Case 10
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.TaxAmount, 2, 9, True)         '"Tax"
                            Case 11
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.QtyDmg, __DecPrec, 9, True)         '"QtyDmg"
                            Case 12
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.QtyBOed, __DecPrec, 9, True)         '"QtyBOrd"
                            Case 13
                                currentcell.Value = theEntryValues.BOReason                                                      '"Back Order Reason"
                            Case 15
                                currentcell.Value = theEntryValues.UOO & "/" & theEntryValues.UOI                               '"Unit of Ord:Iss"
                            Case 16
                                currentcell.Value = theEntryValues.RatioUOO.ToString() & ":" & theEntryValues.RatioUOI.ToString()    '"Ratio Ord:Iss"
                        End Select

                    Next
                Else
                    ' On an odd row, theEntryValues and thecalculationsinfo still hold the line
                    ' set on the preceding even row, so both rows describe the same line.
                    For Each currentcell In .Rows(RowCounter).Cells
                        currentcell.Style.BackColor = CurrentDetailsRowBackColor

                        ' Columns 1 and 2 repeat column 0's tooltip because the painting handler
                        ' draws column 0's text across all three, so hovering anywhere over that
                        ' block shows it. Columns 4 and 5 stay empty because the extended price in
                        ' column 3 is drawn across columns 3 to 5.
                        Select Case currentcell.ColumnIndex
                            Case 0
                                currentcell.Style.ForeColor = Color.Red
                                currentcell.Value = theEntryValues.CommentsAndWarnings
                                currentcell.ToolTipText = theEntryValues.CommentsAndWarningsTooltip
                            Case 1
                                currentcell.ToolTipText = theEntryValues.CommentsAndWarningsTooltip
                            Case 2
                                currentcell.ToolTipText = theEntryValues.CommentsAndWarningsTooltip
                            Case 3
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.ExtendedPrice, 2, 9, True)      '"Ext. Price"
                            Case 6
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.NetValue, 2, 9, True)          '"Net Price"
                            Case 7
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.BeforeSOS, __DecPrec, 9, True)      '"Before SOS"
                            Case 8
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.BeforeValue, 2, 9, True)            '"Before Value"
                            Case 9
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.BeforeAUP, 4, 7, True)              '"Before AUP"
                            Case 10
                                currentcell.Value = GetFormattedNumericValue(theEntryValues.BeforeCUP, 4, 7, True)              '"Before CUP"
                            Case 11
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.NewQtyOnHand, __DecPrec, 9, True)   '"After SOS"
                            Case 12
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.NewTotalValue, 2, 9, True)      '"After Value"
                            Case 13
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.NewAUP, 4, 7, True)             '"After AUP"
                            Case 14
                                currentcell.Value = GetFormattedNumericValue(thecalculationsinfo.NewCUP, 4, 7, True)             '"After CUP"
                            Case 15
                                currentcell.Value = theEntryValues.Comments                                                      '"Comments"
                        End Select

                    Next

                End If
            Next
            .EndEdit()
        End With
    End Sub

    ''' <summary>
    ''' Fills the order header and total labels. Each label's Tag holds its caption, and the value
    ''' is appended to it. The whole body sits in one Try with an empty Catch, so a failure part way
    ''' leaves the remaining labels unchanged.
    ''' </summary>
    Private Sub DisplayData(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurrentOrderRecord As STORES_ORDER
        Dim CurrentVendorRecord As VENDOR
        Try
            ' Value supplies the STORES_ORDER fields used for most labels. The warehouse, vendor
            ' and the tax and cost totals are read from members of CurrOrderRecord itself.
            CurrentOrderRecord = CurrOrderRecord.Value
            ' An empty VENDOR is used when the order has no vendor record, so the vendor reads
            ' below always have an object to work on.
            CurrentVendorRecord = New VENDOR

            If CurrOrderRecord.TheVendorRecord IsNot Nothing Then CurrentVendorRecord = CurrOrderRecord.TheVendorRecord.Value

            'Order header
            Dim WhAbbr As String
            WhAbbr = Nothing
            ' A failure reading the warehouse abbreviation is ignored and leaves WhAbbr as
            ' Nothing. String concatenation treats Nothing as an empty string, so the label then
            ' ends with the warehouse number and a bare "-".
            Try
                WhAbbr = CurrOrderRecord.TheWHRecord.WHAbbrName
            Catch ex As Exception
            End Try
            lblFY.Text = CStr(lblFY.Tag) + CurrOrderRecord.YrNo
            lblWH.Text = CStr(lblWH.Tag) + CurrOrderRecord.WhNo + "-" + WhAbbr
            lblOrderNo.Text = CStr(lblOrderNo.Tag) + CurrOrderRecord.OrderNo
            lblOrderDescription.Text = CStr(lblOrderDescription.Tag) + Trim(CurrentOrderRecord.Desc)
            lblOrderDate.Text = CStr(lblOrderDate.Tag) + GetDateInStandardQSSFomat(CurrentOrderRecord.DateStamp)
            ' The PO number is shown only when it parses as a positive integer. "00123" parses to
            ' 123 and is shown as the original "00123", while text that does not parse leaves 0
            ' and only the caption shows.
            Dim PoNoValue As Integer = 0
            Integer.TryParse(CurrentOrderRecord.PoNo, PoNoValue)
            If PoNoValue > 0 Then
                lblPONo.Text = CStr(lblPONo.Tag) + CurrentOrderRecord.PoNo
            Else
                lblPONo.Text = lblPONo.Tag
            End If

            ' The vendor number is parsed as a Double. Zero, or a value that does not parse, shows
            ' only the captions on both vendor labels.
            Dim vendorNo As Double = 0
            Double.TryParse(CurrentVendorRecord.No, vendorNo)
            If vendorNo = 0 Then
                lblVendorNo.Text = lblVendorNo.Tag
                lblVendorName.Text = lblVendorName.Tag
            Else
                lblVendorNo.Text = CStr(lblVendorNo.Tag) + CurrentVendorRecord.No
                lblVendorName.Text = CStr(lblVendorName.Tag) + Trim(CurrentVendorRecord.Name)
            End If

            Dim theStr As String = Nothing
            Dim theValue As String = Nothing
            ' The __IsQDBI flag picks both the digit count passed to GetFormattedNumericValue and
            ' the display pattern. It uses 2 and "#,##0.00" when set, and 0 and "#,##0" otherwise,
            ' for the ordered and received amounts alike.
            Dim NoOfDigits As Integer = IIf(__IsQDBI, 2, 0)

            theValue = GetFormattedNumericValue(CurrentOrderRecord.OrderAmt, NoOfDigits, 9, True)
            If __IsQDBI Then
                theValue = FormatNumericString(theValue, "#,##0.00")
            Else
                theValue = FormatNumericString(theValue, "#,##0")
            End If
            lblTotalOrdered.Text = theValue

            theValue = GetFormattedNumericValue(CurrentOrderRecord.OrderRcv, NoOfDigits, 9, True)
            If __IsQDBI Then
                theValue = FormatNumericString(theValue, "#,##0.00")
            Else
                theValue = FormatNumericString(theValue, "#,##0")
            End If
            lblTotalReceived.Text = theValue

            theStr = FormatNumericString(CurrentOrderRecord.HndCharge, "#,##0.00")
            lblHandlingCharges.Text = theStr

            theStr = FormatNumericString(CurrentOrderRecord.Cost, "#,##0.00")
            lblOrderCost.Text = theStr

            theStr = FormatNumericString(CurrentOrderRecord.Taxp, "#,##0.00")
            ' The tax label shows the record's total tax followed by the order's tax percentage in
            ' brackets, in the form "total (rate%)".
            lblOrderTax.Text = FormatNumericString(CurrOrderRecord.TotalTax, "#,##0.00") + " (" + theStr + "%" + ")"

            theStr = FormatNumericString(CurrOrderRecord.TotalAddtlCost, "#,##0.00")
            lblTotalAddtlCost.Text = theStr

            theStr = FormatNumericString(CurrOrderRecord.TotalOrderCost, "#,##0.00")
            lblOrderTotal.Text = theStr

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows each change total padded to three digits with Format "000", so 7 becomes "007" while
    ''' 1234 stays "1234". A Nothing argument leaves every counter label as it was.
    ''' </summary>
    Private Sub UpdateCountersDisplay(ByVal changeInfo As frmAddReceiptsBatch.ChangeCountersInfo.TotalCounts)
        Try
            If changeInfo Is Nothing Then
                Return
            End If

            lblTotalLines.Text = Format(changeInfo.TotalLines, "000")
            lblModifiedLines.Text = Format(changeInfo.TotalModifiedLines, "000")
            lblUnmodifiedLines.Text = Format(changeInfo.TotalUnModifiedLines, "000")
            lblSkipLines.Text = Format(changeInfo.TotalSkippedChanged, "000")
            lblAffectGL.Text = Format(changeInfo.TotalAffectGLChanged, "000")
            lblUseCUP.Text = Format(changeInfo.TotalUseCUPChanged, "000")
            lblQtyToRcv.Text = Format(changeInfo.TotalQtyToRcvChanged, "000")
            lblUnitPrice.Text = Format(changeInfo.TotalUnitPriceChanged, "000")
            lblDate.Text = Format(changeInfo.TotalRcvDateChanged, "000")
            lblOtherChanges.Text = Format(changeInfo.TotalOtherChanged, "000")
            ' The sort selector is offered only when some line's skip setting changed. This
            ' matches EnforceSorting, which uses line order whenever that count is zero.
            cmbSorting.Visible = changeInfo.TotalSkippedChanged > 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the order and composite, fills the labels, shows the dialog modally and returns its
    ''' DialogResult. The fields must be set before ShowDialog because Load and painting read them.
    ''' With enableSave False the OK button is disabled. An exception is swallowed, and the current
    ''' DialogResult is still returned.
    ''' </summary>
    Public Function LaunchVerification(ByVal sender As Object, ByVal orderRec As STORES_ORDERRecord, ByVal compositeObject As ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite, ByVal enableSave As Boolean) As DialogResult
        Try
            CurrCallerForm = TryCast(sender, Form)
            CurrOrderRecord = orderRec
            CurrCompositeObject = compositeObject
            OK_Button.Enabled = enableSave
            ' DisplayData ignores both of its arguments and reads only the fields set above.
            DisplayData(sender, EventArgs.Empty)
            UpdateCountersDisplay(CurrCompositeObject.ChangeCounters.TotalCountsInfo)
            If CurrCallerForm IsNot Nothing Then
                ' ShowDialog blocks until the form closes; Load and Shown run inside this call.
                ShowDialog(CurrCallerForm)
            Else
                ShowDialog()
            End If
        Catch ex As Exception
        End Try
        Return DialogResult
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult on a modal form closes it, and LaunchVerification then returns this
        ' value to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Saves the sort choice in a global setting so the next dialog opens with it. An index of -1
    ''' (nothing selected) is stored as 0, so Load later assigns a valid index.
    ''' </summary>
    Private Sub dlgBatchReceiptsVerification_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            __SettingsBatchReceiptsSortingDropdownIdx = cmbSorting.SelectedIndex
            If __SettingsBatchReceiptsSortingDropdownIdx < 0 Then
                __SettingsBatchReceiptsSortingDropdownIdx = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' If the combo already shows the saved index, assigning it again raises no
    ''' SelectedIndexChanged, so sorting is called directly with reset True. Otherwise the
    ''' assignment runs the change handler, which sorts and builds the grid. The grid is then built
    ''' here in either case.
    ''' </summary>
    Private Sub dlgBatchReceiptsVerification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If cmbSorting.SelectedIndex = __SettingsBatchReceiptsSortingDropdownIdx Then
                EnforceSorting(True)
            Else
                cmbSorting.SelectedIndex = __SettingsBatchReceiptsSortingDropdownIdx
            End If

            InitializeGrid()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws merged blocks and change highlights. For a block, each cell fills its own background
    ''' and bottom border, and only the block's last cell adds a right border. Every cell draws the
    ''' block's text positioned from the first cell, so it lines up across the block. Setting
    ''' e.Handled stops the grid's default painting of that cell.
    ''' </summary>
    Private Sub grdOrderItems_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdOrderItems.CellPainting
        Try
            Dim row As Integer = e.RowIndex
            ' A negative row index is the column header row, which the grid paints itself.
            If row < 0 Then Return
            Dim col As Integer = e.ColumnIndex

            If row = 0 Then
                If col = 13 OrElse col = 14 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            ' Each cell of a block fills its own rectangle and draws its own
                            ' bottom border. No right border is drawn between cells inside the
                            ' block, so the cells read as one.
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 14 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(13, row)
                            cel2 = grdOrderItems(14, row)
                            cel3 = grdOrderItems(15, row)

                            Dim cellText As String = TryCast(cel.Value, String)
                            ' A bold font is created for each paint call and disposed once the
                            ' text is drawn.
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            ' The block's origin comes from column 13's display rectangle, so the
                            ' text lands in the same place whichever of the two cells is being
                            ' painted.
                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(13, row, False).X, grdOrderItems.GetCellDisplayRectangle(13, row, False).Y, combinedWidth, combinedHeight)
                            ' The text is centred across the block and moved 2 pixels left. With
                            ' cells 120 and 80 wide and text 60 wide, x = left + (200 - 60) / 2 -
                            ' 2 = left + 68.
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                End If
            ElseIf row = 1 Then
                If col = 0 OrElse col = 1 OrElse col = 2 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                     backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 2 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(0, row)
                            cel2 = grdOrderItems(1, row)
                            cel3 = grdOrderItems(2, row)

                            Dim cellText As String = "Comments and Warnings"
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                            ' The caption "Comments and Warnings" is fixed here rather than read
                            ' from the cell, and it is centred across columns 0 to 2.
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, e.CellStyle.Font).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width + cel3.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(0, row, False).X, grdOrderItems.GetCellDisplayRectangle(0, row, False).Y, combinedWidth, combinedHeight)
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                    Return
                End If

                If col = 3 OrElse col = 4 OrElse col = 5 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 5 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(3, row)
                            cel2 = grdOrderItems(4, row)
                            cel3 = grdOrderItems(5, row)

                            ' The caption "Ext. Price" is centred across columns 3 to 5, covering
                            ' the "Net Price" value added to column 5 in row 1.
                            Dim cellText As String = "Ext. Price"
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width + cel3.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(3, row, False).X, grdOrderItems.GetCellDisplayRectangle(3, row, False).Y, combinedWidth, combinedHeight)
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                    Return
                End If

                If col = 15 OrElse col = 16 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 16 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing
                            cel = grdOrderItems(15, row)
                            cel2 = grdOrderItems(16, row)

                            Dim cellText As String = "Comments"
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(15, row, False).X, grdOrderItems.GetCellDisplayRectangle(15, row, False).Y, combinedWidth, combinedHeight)
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                End If

            ElseIf row Mod 2 = 0 Then
                ' On an even detail row, CInt(row / 2) - 1 maps row 4 to index 1 of
                ' ChangeCounters.Items. That is the right line only while that array is sorted in
                ' step with the other two.
                Dim index As Integer = CInt(row / 2) - 1
                If col = 13 OrElse col = 14 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(IIf(CurrCompositeObject.ChangeCounters.Items(index).BOReason, Color.LightSalmon, e.CellStyle.BackColor))

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 14 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(13, row)
                            cel2 = grdOrderItems(14, row)
                            cel3 = grdOrderItems(15, row)

                            Dim cellText As String = TryCast(cel.Value, String)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, e.CellStyle.Font).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(13, row, False).X, grdOrderItems.GetCellDisplayRectangle(13, row, False).Y, combinedWidth, combinedHeight)
                            ' The back order reason is left aligned 2 pixels in and drawn in the
                            ' cell's own font, unlike the bold, centred captions.
                            Dim x As Single = newRect.X + 2
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, e.CellStyle.Font, Brushes.Black, x, y, StringFormat.GenericDefault)
                            e.Handled = True
                        End Using
                    End Using
                    Return
                End If

                ' For single cells the handler only swaps the back colour for HighlightColor when
                ' that field's change flag is set. It returns without setting Handled, so the grid
                ' still paints the cell normally using the altered style. Column 0 uses the
                ' line-wide Changed flag.
                If col = 0 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).Changed, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 3 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).SkipLine, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 4 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).AffectGL, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 5 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).UseCUP, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 6 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).QtyToRcv, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 7 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).UnitPrice, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 8 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).ReceiptDate, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 9 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).Handling, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 10 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).Tax, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 11 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).QtyDamaged, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 12 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).QtyBOrdered, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
                If col = 16 Then
                    e.CellStyle.BackColor = IIf(CurrCompositeObject.ChangeCounters.Items(index).RatioOrdIss, CurrCompositeObject.ChangeCounters.HighlightColor, e.CellStyle.BackColor)
                    Return
                End If
            Else
                ' On an odd detail row, the comments and warnings text from column 0 is drawn bold
                ' and centred across columns 0 to 2.
                If col = 0 OrElse col = 1 OrElse col = 2 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                     backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 2 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(0, row)
                            cel2 = grdOrderItems(1, row)
                            cel3 = grdOrderItems(2, row)

                            Dim cellText As String = TryCast(cel.Value, String)
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width + cel3.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(0, row, False).X, grdOrderItems.GetCellDisplayRectangle(0, row, False).Y, combinedWidth, combinedHeight)
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                    Return
                End If

                ' The extended price from column 3 is drawn across columns 3 to 5 in the regular
                ' font.
                If col = 3 OrElse col = 4 OrElse col = 5 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 5 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing, cel3 As DataGridViewCell = Nothing
                            cel = grdOrderItems(3, row)
                            cel2 = grdOrderItems(4, row)
                            cel3 = grdOrderItems(5, row)

                            Dim cellText As String = TryCast(cel.Value, String)
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Regular)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width + cel3.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(3, row, False).X, grdOrderItems.GetCellDisplayRectangle(3, row, False).Y, combinedWidth, combinedHeight)
                            ' The extended price is right aligned, 2 pixels in from the block's
                            ' right edge. With a 240 pixel block and 50 pixel text, x = left +
                            ' 188.
                            Dim x As Single = newRect.X + (combinedWidth - cellTextWidth - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                    Return
                End If

                ' The comment from column 15 is centred in regular weight across columns 15 and
                ' 16.
                If col = 15 OrElse col = 16 Then
                    Using borderPaint As Brush = New SolidBrush(grdOrderItems.GridColor),
                        backPaint As Brush = New SolidBrush(e.CellStyle.BackColor)

                        Using borderPen As New Pen(borderPaint)
                            e.Graphics.FillRectangle(backPaint, e.CellBounds)
                            e.Graphics.DrawLine(borderPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

                            If col = 16 Then
                                Using backColorPen As New Pen(backPaint)
                                    e.Graphics.DrawLine(borderPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                                End Using
                            End If

                            Dim cel As DataGridViewCell = Nothing, cel2 As DataGridViewCell = Nothing
                            cel = grdOrderItems(15, row)
                            cel2 = grdOrderItems(16, row)

                            Dim cellText As String = TryCast(cel.Value, String)
                            Dim fnt As Font = New Font(e.CellStyle.Font, FontStyle.Regular)
                            Dim cellTextWidth As Single = e.Graphics.MeasureString(cellText, fnt).Width
                            Dim combinedWidth As Integer = cel.Size.Width + cel2.Size.Width
                            Dim combinedHeight As Integer = cel.Size.Height

                            Dim newRect As Rectangle = New Rectangle(grdOrderItems.GetCellDisplayRectangle(15, row, False).X, grdOrderItems.GetCellDisplayRectangle(15, row, False).Y, combinedWidth, combinedHeight)
                            Dim x As Single = newRect.X + ((combinedWidth - cellTextWidth) / 2 - 2)
                            Dim y As Single = newRect.Y + 5
                            e.Graphics.DrawString(cellText, fnt, Brushes.Black, x, y, StringFormat.GenericDefault)
                            fnt.Dispose()
                            e.Handled = True
                        End Using
                    End Using
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ClearSelection itself raises SelectionChanged, so the handler detaches while clearing to
    ''' avoid calling itself again. The result is that no cell stays selected.
    ''' </summary>
    Private Sub grdOrderItems_SelectionChanged(sender As Object, e As EventArgs) Handles grdOrderItems.SelectionChanged
        Try
            RemoveHandler grdOrderItems.SelectionChanged, AddressOf grdOrderItems_SelectionChanged
            grdOrderItems.ClearSelection()
            AddHandler grdOrderItems.SelectionChanged, AddressOf grdOrderItems_SelectionChanged
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the form is first displayed, after Load has built the grid. It clears any
    ''' selection and then calls GotoCell with (2, 0, True).
    ''' </summary>
    Private Sub dlgBatchReceiptsVerification_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            grdOrderItems.ClearSelection()
            grdOrderItems.GotoCell(2, 0, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new sort option reorders the arrays and then rebuilds every row, since the cell values
    ''' were written in the old order.
    ''' </summary>
    Private Sub cmbSorting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSorting.SelectedIndexChanged
        Try
            EnforceSorting(False)
            InitializeGrid()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reorders the three per-line arrays together for the chosen option. Index 1 puts skipped
    ''' lines first, index 2 puts them last, and any other index, including -1, sorts by line
    ''' number. When no skip setting changed, line order is used whatever is selected.
    ''' </summary>
    Private Sub EnforceSorting(reset As Boolean)
        Try
            ' Keeps the last applied index for this dialog instance. It starts at -2, which no
            ' combo index equals, so the first call always sorts. A repeat of the same index is
            ' skipped unless reset is True.
            Static prev As Integer = -2
            Const NO_SKIPPED_CHANGES_SORTED_BY_LINE_NOS As Integer = -1
            Const SORT_BY_LINE_NO As Integer = 0
            Const SORT_BY_SKIPPED_LINES_FIRST As Integer = 1
            Const SORT_BY_SKIPPED_LINES_LAST As Integer = 2

            Dim currIdx As Integer = cmbSorting.SelectedIndex
            If currIdx = prev AndAlso Not reset Then Return
            prev = currIdx

            Dim coreValues = CurrCompositeObject.CoreValues.Items
            Dim calInfo = CurrCompositeObject.CalculationsInfo.Items()
            Dim changeCounters = CurrCompositeObject.ChangeCounters.Items
            ' The copies keep the pre-sort order. After coreValues or calInfo is sorted in place,
            ' sorting a copy with the same comparer and changeCounters as items moves
            ' changeCounters the same way. This holds only while no two lines compare equal,
            ' because Array.Sort does not keep the order of equal keys.
            Dim tmp1Values = New BatchReceiptsEntryValues(coreValues.Length - 1) {}
            Dim tmp2Calculations = New ReceiptsCalculationsInfo(calInfo.Length - 1) {}
            Array.Copy(coreValues, tmp1Values, coreValues.Length)
            Array.Copy(calInfo, tmp2Calculations, calInfo.Length)

            'Order is the same as the drop down list - if skipped lines were enabled
            If (CurrCompositeObject.ChangeCounters.TotalCountsInfo.TotalSkippedChanged = 0) Then
                currIdx = SORT_BY_LINE_NO
            End If

            ' Array.Sort(keys, items, comparer) moves each item wherever its key moves, so calInfo
            ' follows coreValues, and changeCounters follows the copy of coreValues.
            If currIdx = SORT_BY_SKIPPED_LINES_FIRST Then
                Array.Sort(coreValues, calInfo, New SkippedFirstComparer())
                Array.Sort(tmp1Values, changeCounters, New SkippedFirstComparer())
            ElseIf currIdx = SORT_BY_SKIPPED_LINES_LAST Then
                Array.Sort(coreValues, calInfo, New SkippedLastComparer())
                Array.Sort(tmp1Values, changeCounters, New SkippedLastComparer())
            Else
                ' For line order, calInfo is the key array and coreValues follows it. The
                ' calculations copy serves as the keys that carry changeCounters along.
                Array.Sort(calInfo, coreValues, New LineNoComparer())
                Array.Sort(tmp2Calculations, changeCounters, New LineNoComparer())
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Orders skipped lines before unskipped ones. Lines with the same skip state are ordered by
    ''' LineNo compared as strings, so "10" sorts before "9".
    ''' </summary>
    Private Class SkippedFirstComparer : Implements IComparer(Of BatchReceiptsEntryValues)
        Public Function Compare(x As BatchReceiptsEntryValues, y As BatchReceiptsEntryValues) As Integer Implements IComparer(Of BatchReceiptsEntryValues).Compare
            If x.Skipped AndAlso Not y.Skipped Then
                Return -1
            ElseIf y.Skipped AndAlso Not x.Skipped Then
                Return 1
            Else
                Return String.Compare(x.LineNo, y.LineNo)
            End If
        End Function
    End Class

    ''' <summary>
    ''' Reverse of SkippedFirstComparer for the skip state: unskipped lines come first. Ties are
    ''' still ordered by LineNo compared as strings.
    ''' </summary>
    Private Class SkippedLastComparer : Implements IComparer(Of BatchReceiptsEntryValues)
        Public Function Compare(x As BatchReceiptsEntryValues, y As BatchReceiptsEntryValues) As Integer Implements IComparer(Of BatchReceiptsEntryValues).Compare
            If x.Skipped AndAlso Not y.Skipped Then
                Return 1
            ElseIf y.Skipped AndAlso Not x.Skipped Then
                Return -1
            Else
                Return String.Compare(x.LineNo, y.LineNo)
            End If
        End Function
    End Class

    ''' <summary>
    ''' Orders by LineNo compared as strings, so unpadded numbers sort as text, putting "10" before
    ''' "2".
    ''' </summary>
    Private Class LineNoComparer : Implements IComparer(Of ReceiptsCalculationsInfo)
        Public Function Compare(x As ReceiptsCalculationsInfo, y As ReceiptsCalculationsInfo) As Integer Implements IComparer(Of ReceiptsCalculationsInfo).Compare
            Return String.Compare(x.LineNo, y.LineNo)
        End Function
    End Class
End Class
