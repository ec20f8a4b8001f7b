Imports System.ComponentModel
Imports TELTANORSystem.Databases.STRSYS
Imports TalveVo.MasterfileBroker
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Enumerations "
    ''' <summary>
    ''' FY control windows a receipt is checked against.
    ''' </summary>
    Public Enum FYCONTROL_RecordType_Confirm As Integer
        eSRRcpt = MasterfileBroker.TransactionTypes.RCT
    End Enum
#End Region

#Region " General Form Properties "

    ''' <summary>
    ''' True when the receipt is posted together with a new order item (the order header screen or
    ''' the issue screen launched it): the stock number is entered and the line is added first.
    ''' </summary>
    Public Property InstaOrderMode() As Boolean
        Get
            Return _instaOrderMode
        End Get
        Set(ByVal value As Boolean)
            _instaOrderMode = value
        End Set
    End Property

    ''' <summary>
    ''' The receipt record on the screen; Nothing for any other record type.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As STORES_RECEIPTRecord
        Get
            Return TryCast(CurrMasterfileRecord, STORES_RECEIPTRecord)
        End Get
    End Property

    ''' <summary>
    ''' The order item the receipt is posted against.
    ''' </summary>
    Public ReadOnly Property CurrOrderItemRecord() As STORES_ORDR_ITEMRecord
        Get
            Return If(CurrMFRecord Is Nothing, Nothing, CurrMFRecord.TheOrderItemRecord)
        End Get
    End Property

    ''' <summary>
    ''' The order the receipt's item belongs to.
    ''' </summary>
    Public ReadOnly Property CurrOrderRecord() As STORES_ORDERRecord
        Get
            If CurrOrderItemRecord Is Nothing Then Return Nothing
            Return CurrOrderItemRecord.TheOrderRecord
        End Get
    End Property

    Public Property CurrStockItem() As STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As STOCKRecord)
            _currStockItem = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the warehouse parameters rebuilds the CUP dropdown.
    ''' </summary>
    Public Property CurrWHParmRecord() As STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Set(ByVal value As STORES_SYSTEMRecord)
            _currWHParmRecord = value
            UpdateCUPDropdown(value)
        End Set
    End Property

    Public Property CurrAddReceiptParms() As AddReceiptParms
        Get
            Return _currAddReceiptParms
        End Get
        Set(ByVal value As AddReceiptParms)
            _currAddReceiptParms = value
        End Set
    End Property

    Public Property CurrCumulativeOrderTotal() As Double       ' Encumbered order plus receipts posted.
        Get
            Return _currCumulativeOrderTotal
        End Get
        Set(ByVal value As Double)
            _currCumulativeOrderTotal = value
        End Set
    End Property

    Public Property CurrLastLineNo() As String
        Get
            Return _currLastLineNo
        End Get
        Set(ByVal value As String)
            _currLastLineNo = value
        End Set
    End Property

    ''' <summary>
    ''' Unit of order of the current item (the order item's, else the stock item's).
    ''' </summary>
    Public ReadOnly Property CurrUOO() As String
        Get
            If CurrOrderItemRecord IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(CurrOrderItemRecord.UnitOfOrder)) Then Return Trim(CurrOrderItemRecord.UnitOfOrder)
            If CurrStockItem IsNot Nothing Then Return Trim(CurrStockItem.UnitOfOrder)
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Unit of issue of the current item (the order item's, else the stock item's).
    ''' </summary>
    Public ReadOnly Property CurrUOI() As String
        Get
            If CurrOrderItemRecord IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(CurrOrderItemRecord.UnitOfIssue)) Then Return Trim(CurrOrderItemRecord.UnitOfIssue)
            If CurrStockItem IsNot Nothing Then Return Trim(CurrStockItem.UnitOfIssue)
            Return String.Empty
        End Get
    End Property

#End Region

#Region " Class helper methods "

    ''' <summary>
    ''' A new, unsaved item of order theOrderHeader: the order's key, the stock number when given,
    ''' and, for an insta-order, the line after the order's last line.
    ''' </summary>
    Public Shared Function GenerateNewOrderItem(ByVal theOrderHeader As STORES_ORDERRecord, ByVal stockNo As String, Optional ByVal instaOrder As Boolean = False) As STORES_ORDR_ITEMRecord
        Dim item As New STORES_ORDR_ITEMRecord
        If theOrderHeader Is Nothing Then Return item
        With item
            .DiNo = theOrderHeader.DiNo
            .WhNo = theOrderHeader.WhNo
            .YrNo = theOrderHeader.YrNo
            .OrderNo = theOrderHeader.OrderNo
            .TheOrderRecord = theOrderHeader
            .ItemOnFile = False
            If Not String.IsNullOrEmpty(Trim(stockNo)) Then .SkNo = stockNo
            If instaOrder Then
                Dim lastLine As Integer = 0
                If theOrderHeader.ItemRecords IsNot Nothing Then
                    For Each existing As STORES_ORDR_ITEMRecord In theOrderHeader.ItemRecords
                        Dim n As Integer
                        If existing IsNot Nothing AndAlso Integer.TryParse(existing.LineNo, n) AndAlso n > lastLine Then lastLine = n
                    Next
                End If
                .LineNo = GetFormattedNumericValue(lastLine + 1, 0, 4, False)
            End If
        End With
        Return item
    End Function

    ''' <summary>
    ''' Shows the order item's line, stock number, unit price and what was ordered, received and
    ''' back-ordered on it, then its stock item (DisplayCurrStockRecord).
    ''' </summary>
    Private Sub DisplayCurrOrderItemRecord(ByVal orderItemRec As STORES_ORDR_ITEMRecord)
        If orderItemRec Is Nothing Then
            txtStockNo.Clear()
            Exit Sub
        End If
        If Not String.IsNullOrEmpty(Trim(orderItemRec.LineNo)) Then
            Dim lineNo As Integer
            If Integer.TryParse(orderItemRec.LineNo, lineNo) Then
                txtLineNo.Text = GetFormattedNumericValue(lineNo, 0, txtLineNo.MaxLength, False)
            End If
        End If
        If txtStockNo.Text <> orderItemRec.SkNo Then txtStockNo.Text = orderItemRec.SkNo
        txtUnitPrice.Text = FormatNumericString(orderItemRec.UnitPrice, "#0.0000")
        lblPrevOrdered.Text = GetFormattedNumericValue(orderItemRec.TotalOrdered2, __DecPrec, 9, True)
        lblPrevReceived.Text = GetFormattedNumericValue(orderItemRec.QtyReceived, __DecPrec, 9, True)
        lblOnBackOrder.Text = GetFormattedNumericValue(orderItemRec.TotalBackOrdered, __DecPrec, 9, True)
        lblBackOrdersReceived.Text = GetFormattedNumericValue(orderItemRec.BackOrderedReceived, __DecPrec, 9, True)
        lblBackOrdersRemaining.Text = GetFormattedNumericValue(orderItemRec.QtyBackOrdered, __DecPrec, 9, True)
        DisplayCurrStockRecord(orderItemRec.TheStockRecord)
    End Sub

    ''' <summary>
    ''' Clears the amounts computed from the quantity received, so they are computed again.
    ''' </summary>
    Private Sub ClearComputedValues()
        lblExtPrice.Text = String.Empty
        lblNetValue.Text = String.Empty
        lblQtyRcvToIss.Text = String.Empty
        lblAfterSoS.Text = String.Empty
        lblAfterValue.Text = String.Empty
        lblAfterAUP.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The line number picks the order item the receipt is posted against; an unknown line
    ''' leaves no item (and no stock item) selected.
    ''' </summary>
    Private Sub txtLineNo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtLineNo.Validating
        If InstaOrderMode Then Exit Sub
        If CurrOrderRecord Is Nothing OrElse CurrMFRecord Is Nothing Then Exit Sub
        Dim lineText As String = Trim(txtLineNo.Text)
        If String.IsNullOrEmpty(lineText) Then Exit Sub
        Dim lineNo As Integer
        If Not Integer.TryParse(lineText, lineNo) Then
            DisplayStatus("Invalid line number")
            CurrStockItem = Nothing
            Exit Sub
        End If
        Dim sLineNo As String = GetFixedLengthString(lineNo.ToString, txtLineNo.MaxLength)
        If CurrOrderItemRecord IsNot Nothing AndAlso CInt(Val(CurrOrderItemRecord.LineNo)) = lineNo Then Exit Sub
        Dim item As STORES_ORDR_ITEMRecord = CurrOrderRecord.GetOrderItemRecordByLineNo(sLineNo)
        If item Is Nothing Then
            DisplayStatus("Line " & lineText & " is not on this order")
            CurrStockItem = Nothing
            Exit Sub
        End If
        CurrMFRecord.TheOrderItemRecord = item
        DisplayData()
    End Sub

#End Region

End Class
