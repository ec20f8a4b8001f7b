' Shows one issue item in a single-row grid and asks for a quantity to cancel from it.
' DisplayIssueItem stores the item in CurrIssueItem and fills the grid. OK runs ValidateData,
' which checks the entry against CancelLimit (the item's QtyAvailableForCancel). Only after that
' check does it store CancelledQty and close with DialogResult OK. The __IsQDBI flag switches the
' entry between two-decimal and whole-number quantities.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports MasterfileBroker
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel
Imports TELTANORSystem.Databases


Public Class dlgCancelIssueItem

    Public Sub DisplayIssueItem(ByVal item As MasterfileBroker.ISSUE_ITEMRecord)
        ' With On Error Resume Next a failing step is skipped and the remaining cells are still
        ' filled.
        On Error Resume Next
        Me.CurrIssueItem = item
        Me.txtQtyCancelled.Clear()
        Dim avlQty As String = GetFormattedNumericValue(item.QtyAvailableForCancel, __DecPrec, 9, True)
        ' The label's Tag holds the caption prefix, and the text is rebuilt from it on every call,
        ' so repeated calls don't pile up quantities.
        Me.lblQtyAvailableToCancel.Text = Me.lblQtyAvailableToCancel.Tag & avlQty
        Dim row As Integer = 0
        With Me.grdSearchResults
            ' The grid is cleared before its one row is added, so row is always 0.
            .ClearGrid()
            .AddRow()
            .SetCellValue(0, row, CurrIssueItem.WhNo)
            .SetCellValue(1, row, CurrIssueItem.YrNo)
            .SetCellValue(2, row, CurrIssueItem.IssueNo)
            Dim dt As Date = CurrIssueItem.TheIssueRecord.DateStamp
            If Not isZeroDate(dt) Then
                .SetCellValue(3, row, GetDateInStandardTELTANORFomat(dt))
            End If
            .SetCellValue(4, row, Trim(CurrIssueItem.TheIssueRecord.Desc))
            ' A default SITE is kept when the issue has no site record, so columns 5 and 6 show
            ' its default values.
            Dim siteRec As New STRSYS.SITE
            If (CurrIssueItem.TheIssueRecord.TheSiteRecord IsNot Nothing) Then
                siteRec = CurrIssueItem.TheIssueRecord.TheSiteRecord.Value
            End If
            .SetCellValue(5, row, siteRec.No)
            .SetCellValue(6, row, Trim(siteRec.Name))
            .SetCellValue(7, row, CurrIssueItem.LineNo)
            .SetCellValue(8, row, CurrIssueItem.SkNo)
            .SetCellValue(9, row, CurrIssueItem.StockLongDescription)
            .SetCellValue(10, row, FormatNumericString(CurrIssueItem.UnitPrice, "#0.0000"))
            .SetCellValue(11, row, GetFormattedNumericValue(CurrIssueItem.OrderAmt, __DecPrec, 9, True))
            .SetCellValue(12, row, FormatNumericString(CurrIssueItem.TotalCost, "#,##0.00"))
            .SetCellValue(13, row, CurrIssueItem.UnitOfIssue)
            .SetCellValue(14, row, _mainForm.CtrlIssuesSearch.GetStatusDescription(Trim(CurrIssueItem.Status)))
            .SetCellValue(15, row, CurrIssueItem.PLNo)
            .SetCellValue(16, row, _mainForm.CtrlIssuesSearch.acctDummy.FormatAcct(CurrIssueItem.AcctClass))
            .SetCellValue(17, row, GetFormattedNumericValue(CurrIssueItem.QtyBackIssued, __DecPrec, 9, True))
            .SetCellValue(18, row, GetFormattedNumericValue(CurrIssueItem.QtyBIRecvd, __DecPrec, 9, True))
            .SetCellValue(19, row, GetFormattedNumericValue(CurrIssueItem.CancelAmt, __DecPrec, 9, True))
            .SetCellValue(20, row, GetFormattedNumericValue(CurrIssueItem.CreditAmt, __DecPrec, 9, True))
            .SetCellValue(21, row, GetFormattedNumericValue(CurrIssueItem.NetQtyIssued, __DecPrec, 9, True))
            .SetCellValue(22, row, Trim(CurrIssueItem.AddedBy))
            dt = CurrIssueItem.DateAdded
            If Not isZeroDate(dt) Then
                .SetCellValue(23, row, GetDateInStandardTELTANORFomat(dt))
            End If
            .SetCellValue(24, row, Trim(CurrIssueItem.ChangedBy))
            dt = CurrIssueItem.DateChanged
            If Not isZeroDate(dt) Then
                .SetCellValue(25, row, GetDateInStandardTELTANORFomat(dt))
            End If
            .SetCellValue(26, row, MakeTime(CurrIssueItem.TimeStamp))
            ' The row's Tag keeps the record itself, so code reading the grid can get the item
            ' back from the row.
            .Rows(row).Tag = CurrIssueItem
        End With
        Me.txtQtyCancelled.Focus()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A failed check leaves DialogResult unset and the dialog open, with focus back on the
        ' quantity box.
        If Not ValidateData() Then
            Try
                Me.txtQtyCancelled.Focus()
                Exit Sub
            Catch ex As Exception
            End Try
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Property CancelledQty As Double = 0.0

    Public Property CurrIssueItem As ISSUE_ITEMRecord = Nothing

    ''' <summary>
    ''' Non-empty text is rewritten in display format, and text that fails to parse becomes
    ''' formatted 0, which ValidateData then rejects as not positive. Empty text is left as is so
    ''' ValidateData can report it as missing.
    ''' </summary>
    Private Sub txtQtyCancelled_Validating(sender As Object, e As CancelEventArgs) Handles txtQtyCancelled.Validating
        Try
            Dim qty As String = Me.txtQtyCancelled.Text
            If String.IsNullOrEmpty(Trim(qty)) Then Exit Sub
            Dim dblVal As Double = 0.0
            Double.TryParse(qty, dblVal)
            qty = GetFormattedNumericValue(dblVal, __DecPrec, Me.txtQtyCancelled.MaxLength, True)
            Me.txtQtyCancelled.Text = qty
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after storing the quantity in CancelledQty. If an exception is caught, no
    ''' Return is reached and the function gives False.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Try
            If CurrIssueItem Is Nothing Then
                MsgBox("Issue item not selected", MsgBoxStyle.Critical, "No Issue item")
                Return False
            End If
            If String.IsNullOrEmpty(Trim(Me.txtQtyCancelled.Text)) Then
                MsgBox("Please enter a cancel quantity", MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If
            Dim dblVal As Double = 0.0
            ' Text that does not parse gives 0, which the first range check rejects.
            Double.TryParse(Me.txtQtyCancelled.Text, dblVal)
            If dblVal <= 0 Then
                MsgBox("Please enter a positive cancel quantity", MsgBoxStyle.Critical, "Invalid input")
                Return False
            ElseIf dblVal > Me.CancelLimit Then
                Dim excess As Double = dblVal - Me.CancelLimit
                Dim decimalPrecision As Integer = 0
                decimalPrecision = CInt(IIf(__IsQDBI, 2, 0))
                Dim maxCancel As String = GetFormattedNumericValue(Me.CancelLimit, decimalPrecision, Me.txtQtyCancelled.MaxLength, True)
                Dim excessStr As String = GetFormattedNumericValue(excess, decimalPrecision, Me.txtQtyCancelled.MaxLength, True)
                MsgBox("Cancel amount exceeds qy available to cancel (" & maxCancel & ") by " & excessStr,
                   MsgBoxStyle.Critical, "Invalid input")
                Return False
            End If
            Me.CancelledQty = dblVal
            Return True
        Catch ex As Exception
        End Try
    End Function

    Private ReadOnly Property CancelLimit As Double
        Get
            ' Gives 0 when no item is set, though ValidateData rejects a missing item before it
            ' uses this limit.
            Return If(Me.CurrIssueItem Is Nothing, 0.0, Me.CurrIssueItem.QtyAvailableForCancel)
        End Get
    End Property

    Private Sub dlgCancelIssueItem_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Focus is set on each activation, so the quantity can be typed as soon as the dialog
            ' shows.
            Me.txtQtyCancelled.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Under __IsQDBI the box takes up to 12 numeric characters with 2 decimals. Otherwise
            ' it takes up to 9 unsigned whole-number characters. This MaxLength also sets the
            ' formatting width used in the Validating handler and in ValidateData.
            If __IsQDBI Then
                Me.txtQtyCancelled.MaxLength = 12
                Me.txtQtyCancelled.ContentSpec = TELTANORTextSpec.Numeric_Only
                Me.txtQtyCancelled.MoneyPrecision = 2
                Me.txtQtyCancelled.TextAlign = HorizontalAlignment.Right
            Else
                Me.txtQtyCancelled.MaxLength = 9
                Me.txtQtyCancelled.ContentSpec = TELTANORTextSpec.IntegersWithNoSignOnly
                Me.txtQtyCancelled.MoneyPrecision = 0
                Me.txtQtyCancelled.TextAlign = HorizontalAlignment.Right
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
