' Flattens stores-receipt parameters into fixed-width text records and parses fixed-width receipt
' detail records back into objects. Each parameter class builds its record in ToString by
' appending its fields in a fixed order, each padded or formatted to a set width, so a field's
' position depends on the widths of all fields before it. The key fields (district, warehouse,
' year, order and line) always appear first, in the same widths, across the parameter classes.
' AddReceiptToPurchasingParms writes its header and then one ReceiptRecordForPurchasing record per
' receipt. ReceiptDetailsInfo.Parse reads 165-character records at fixed offsets, and
' ParseMultiple splits a batch into those records first.
Imports System.Text
Imports TalveVo.Constants
Imports TELTANORSystem.TELTANORNetBase
Imports TalveVo.Enums
Imports TELTANORSystem.Databases.STRSYS


Partial Public Class MasterfileBroker

    Partial Public Class AddReceiptParms

        Public Property AUP() As Double
            Get
                Return _AUP
            End Get
            Set(ByVal value As Double)
                _AUP = value
            End Set
        End Property
        Public Property BOrderDesc() As String
            Get
                Return _BOrderDesc
            End Get
            Set(ByVal value As String)
                _BOrderDesc = value
            End Set
        End Property
        Public Property CumulativeOrderTotal() As Double
            Get
                Return _cumulativeOrderTotal
            End Get
            Set(ByVal value As Double)
                _cumulativeOrderTotal = value
            End Set
        End Property
        Public Property CUP() As Double
            Get
                Return _CUP
            End Get
            Set(ByVal value As Double)
                _CUP = value
            End Set
        End Property
        Public Property InstaOrderFlag() As Boolean
            Get
                Return _instaOrderFlag
            End Get
            Set(ByVal value As Boolean)
                _instaOrderFlag = value
            End Set
        End Property
        Public Property QtyBOrdered() As Double
            Get
                Return _qtyBOrdered
            End Get
            Set(ByVal value As Double)
                _qtyBOrdered = value
            End Set
        End Property
        Public Property ReceiptDate() As Date
            Get
                Return _receiptDate
            End Get
            Set(ByVal value As Date)
                _receiptDate = value
            End Set
        End Property
        Public Property UnitPrice() As Double
            Get
                Return _unitPrice
            End Get
            Set(ByVal value As Double)
                _unitPrice = value
            End Set
        End Property
        Public Property QtyDamaged() As Double
            Get
                Return _qtyDamaged
            End Get
            Set(ByVal value As Double)
                _qtyDamaged = value
            End Set
        End Property
        Public Property TaxAmount() As Double
            Get
                Return _taxAmount
            End Get
            Set(ByVal value As Double)
                _taxAmount = value
            End Set
        End Property
        ''' <summary>
        ''' Builds the record in the order shown below, not in property declaration order. The five
        ''' keys come first, in the same 19-character layout that ReceiptDetailsGetParms uses. After
        ''' them come the stock number and a run of signed numbers with two or four decimals. The
        ''' receipt date, text flags and cumulative total follow. Reordering these Append calls
        ''' changes every later offset in the record.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As New StringBuilder(SIZE)
            With s
                ' Key fields are zero-filled to a fixed width (3, 2, 6, 4 and 6 characters), so
                ' short numeric codes still take their full width.
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
                ' getFullYear fills four characters here. ReceiptDetailsGetParms.SIZE of 19 is
                ' 3+2+4+6+4, and ReceiptDetailsInfo.Parse reads FY as a 4-character slice.
                .Append(getFullYear(FY))
                .Append(CoreRoutines.GetFixedLengthString(OrderNo, 6, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(LineNo, 4, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(StockNo, 6, "0"c, False))
                .Append(QSSHPNET.VarToQDBISignedNum(QtyReceived, 9, 2))
                .Append(QSSHPNET.VarToQDBISignedNum(QtyDamaged, 9, 2))
                .Append(QSSHPNET.VarToQDBISignedNum(QtyBOrdered, 9, 2))
                ' Prices use four decimal places, while quantities and money amounts use two.
                .Append(QSSHPNET.VarToQDBISignedNum(UnitPrice, 7, 4))
                .Append(QSSHPNET.VarToQDBISignedNum(HandlingCharges, 9, 2))
                .Append(QSSHPNET.VarToQDBISignedNum(TaxAmount, 9, 2))
                .Append(QSSHPNET.VarToQDBISignedNum(UOO, 9, 2))
                .Append(QSSHPNET.VarToQDBISignedNum(UOI, 9, 2))
                ' A zero receipt date is written as eight spaces, the same width as the CCYYMMDD
                ' text, so the fields after it keep their offsets.
                If (isZeroDate(ReceiptDate)) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(ReceiptDate))
                End If
                .Append(QSSHPNET.VarToQDBISignedNum(AUP, 7, 4))
                .Append(QSSHPNET.VarToQDBISignedNum(CUP, 7, 4))
                ' The back-order description is space-filled to 30 characters and the GL flag to
                ' one, so values longer than the width do not widen the record.
                .Append(CoreRoutines.GetFixedLengthString(BOrderDesc, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(UpdateGLFlag, 1, " "c, True))
                ' The insta-order Boolean is written through BooleanToHPYesNo rather than as a
                ' .NET True/False word.
                .Append(BooleanToHPYesNo(InstaOrderFlag, False))
                .Append(QSSHPNET.VarToQDBISignedNum(CumulativeOrderTotal, 9, 2))
            End With
            Return s.ToString
        End Function
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property
        Public Property HandlingCharges() As Double
            Get
                Return _handlingCharges
            End Get
            Set(ByVal value As Double)
                _handlingCharges = value
            End Set
        End Property
        Public Property QtyReceived() As Double
            Get
                Return _qtyReceived
            End Get
            Set(ByVal value As Double)
                _qtyReceived = value
            End Set
        End Property
        Public Property LineNo() As String
            Get
                Return _lineNo
            End Get
            Set(ByVal value As String)
                _lineNo = value
            End Set
        End Property
        Public Property OrderNo() As String
            Get
                Return _orderNo
            End Get
            Set(ByVal value As String)
                _orderNo = value
            End Set
        End Property
        Public Property StockNo() As String
            Get
                Return _stockNo
            End Get
            Set(ByVal value As String)
                _stockNo = value
            End Set
        End Property
        Public Property UOI() As Double
            Get
                Return _uOI
            End Get
            Set(ByVal value As Double)
                _uOI = value
            End Set
        End Property
        Public Property UOO() As Double
            Get
                Return _uOO
            End Get
            Set(ByVal value As Double)
                _uOO = value
            End Set
        End Property
        Public Property WhNo() As String
            Get
                Return _whNo
            End Get
            Set(ByVal value As String)
                _whNo = value
            End Set
        End Property
        Public Property UpdateGLFlag() As String
            Get
                Return _updateGLFlag
            End Get
            Set(ByVal value As String)
                _updateGLFlag = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Outcome of adding a receipt: the save result plus the totals reported back.
    ''' </summary>
    Public Class AddReceiptResult
        Public SaveResult As MasterfileAddChangeDeleteResult
        Public UpdatedCumulativeOrderTotal As Double
        Public BackIssuesPending As Double
        Public BackIssuesResolved As Double
        ''' <summary>
        ''' This overload sets only SaveResult. The three numeric fields stay at 0.
        ''' </summary>
        Public Sub New(ByVal result As MasterfileAddChangeDeleteResult)
            SaveResult = result
        End Sub
        Public Sub New(ByVal result As MasterfileAddChangeDeleteResult, ByVal updatedCumulativeOrderTotal As Double, ByVal backIssuesPending As Double, ByVal backIssuesResolved As Double)
            Me.SaveResult = result
            Me.UpdatedCumulativeOrderTotal = updatedCumulativeOrderTotal
            Me.BackIssuesPending = backIssuesPending
            Me.BackIssuesResolved = backIssuesResolved
        End Sub
    End Class

    ''' <summary>
    ''' Header for posting receipts to purchasing, followed by a variable number of
    ''' ReceiptRecordForPurchasing records.
    ''' </summary>
    Public Class AddReceiptToPurchasingParms

        ''' <summary>
        ''' Header width: 3 (DiNo) + 4 (year) + 6 (PONo) + 2 (count) + 1 (flag) + 20 (filler) = 36.
        ''' </summary>
        Public Const SIZE As Integer = 36

        Public Property DiNo() As String
        Public Property FY() As String
        Public Property PONo() As String
        ''' <summary>
        ''' NoOfReceipts is written separately from ReceiptsRecords.Count and is not derived from
        ''' it, so the caller must keep the two in agreement.
        ''' </summary>
        Public Property NoOfReceipts As Integer
        Public Property ValidateOnly As Boolean
        ''' <summary>
        ''' Twenty spaces of filler keep the header at exactly SIZE characters.
        ''' </summary>
        Private Property RFU() As String = Space(20)
        Public Property ReceiptsRecords() As New List(Of ReceiptRecordForPurchasing)

        ''' <summary>
        ''' For example, three records give 3 × 60 = 180 characters, and TotalSize becomes 36 + 180
        ''' = 216.
        ''' </summary>
        Public ReadOnly Property TotalSizeOfReceiptRecords As Integer
            Get
                Return ReceiptsRecords.Count * ReceiptRecordForPurchasing.SIZE
            End Get
        End Property

        Public ReadOnly Property TotalSize As Integer
            Get
                Return SIZE + TotalSizeOfReceiptRecords
            End Get
        End Property

        ''' <summary>
        ''' Writes the header and then every receipt record in list order. The StringBuilder is
        ''' pre-sized to TotalSize, so the usual output fits without growing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As New StringBuilder(TotalSize)
            With s
                .Append(CoreRoutines.GetFixedLengthString(DiNo, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(CoreRoutines.GetFixedLengthString(PONo, 6, "0"c, False))
                ' By the header arithmetic, the STR_00 format yields two characters, so a count
                ' above 99 would widen the header.
                .Append(NoOfReceipts.ToString(STR_00))
                ' Validate-only requests carry a blank in this position, and all other requests
                ' carry "Y".
                .Append(IIf(ValidateOnly, " ", "Y"))
                .Append(RFU)
                ReceiptsRecords.ForEach(
                    Sub(r) .Append(r.ToString())
                           )
            End With
            Return s.ToString()
        End Function

    End Class

    Public Class AddReceiptToPurchasingResult
        Public Property Succeeded() As Boolean = False
        Public Property ErrorMsg() As String = String.Empty
    End Class

    Public Class ReceiptRecordForPurchasing

        ''' <summary>
        ''' Record width: 4 (item) + 10 (date) + 10 (quantity) + 4 (UOI) + 6 (stock) + 1 (P/F) + 1 +
        ''' 1 + 4 + 19 (filler) = 60.
        ''' </summary>
        Public Const SIZE As Integer = 60

        Public Property ItemNo() As String
        Public Property DatePosted() As Date
        ''' <summary>
        ''' Quantity and UOI are strings here, written as given, unlike the Double quantities in
        ''' AddReceiptParms.
        ''' </summary>
        Public Property QtyReceived() As String
        Public Property UOI() As String
        ''' <summary>
        ''' The defaults already have their field widths (6, 1, 1 and 4 characters). ToString
        ''' appends these four properties unpadded, so any value of another length shifts the filler
        ''' and every later record.
        ''' </summary>
        Public Property StockNo() As String = "000000"
        Public Property IsPartial() As Boolean
        Public Property FixedAssetFlag() As String = "N"
        Public Property GroupCode() As String = " "
        Public Property AssetBasis() As String = "0000"
        Private Property RFU() As String = Space(19)


        ''' <summary>
        ''' Only ItemNo, QtyReceived and UOI are padded. The date is either formatted or replaced by
        ''' blanks, and the rest are appended raw.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As New StringBuilder(SIZE)
            With s
                .Append(CoreRoutines.GetFixedLengthString(ItemNo, 4, "0"c, False))
                ' An unset date becomes ten spaces, the width that the SIZE arithmetic leaves for
                ' the formatted date.
                If isZeroDate(DatePosted) Then
                    .Append(Space(10))
                Else
                    .Append(GetDateInStandardTELTANORFomat(DatePosted))
                End If
                .Append(CoreRoutines.GetFixedLengthString(QtyReceived, 10, " "c, False))
                .Append(CoreRoutines.GetFixedLengthString(UOI, 4, " "c, True))
                .Append(StockNo)
                ' IsPartial becomes a single character: "P" for partial, "F" otherwise.
                .Append(IIf(IsPartial, "P", "F"))
                .Append(FixedAssetFlag)
                .Append(GroupCode)
                .Append(AssetBasis)
                .Append(RFU)
            End With
            Return s.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Key of an order line plus its total net value received, as a 31-character record.
    ''' </summary>
    Public Class AddGLReceiptParms
        ''' <summary>
        ''' The 19-character key is followed by one 12-character signed amount: 19 + 12 = 31.
        ''' </summary>
        Public Const SIZE As Integer = 31
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, _
                       ByVal orderNo As String, ByVal lineNo As String, ByVal netValueReceived As Double)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.TotalNetValueReceived = netValueReceived
        End Sub
        ''' <summary>
        ''' The key layout here is the same as in ReceiptDetailsGetParms, with the net value
        ''' appended last.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As New StringBuilder(SIZE)
            With s
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(getFullYear(FY))
                .Append(CoreRoutines.GetFixedLengthString(OrderNo, 6, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(LineNo, 4, "0"c, False))
                .Append(QSSHPNET.VarToQDBISignedNum(TotalNetValueReceived, 9, 2))
            End With
            Return s.ToString
        End Function
        Public Property Dist() As String
        Public Property FY() As String
        Public Property TotalNetValueReceived() As Double
        Public Property LineNo() As String
        Public Property OrderNo() As String
        Public Property WhNo() As String
    End Class

    ''' <summary>
    ''' Key used to request the receipt details of one order line.
    ''' </summary>
    Public Class ReceiptDetailsGetParms
        Public Const SIZE As Integer = 19
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, _
                       ByVal orderNo As String, ByVal lineNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
        End Sub
        Public Overrides Function ToString() As String
            Dim s As New StringBuilder(SIZE)
            With s
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(getFullYear(FY))
                .Append(CoreRoutines.GetFixedLengthString(OrderNo, 6, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(LineNo, 4, "0"c, False))
            End With
            Return s.ToString
        End Function
        Public Property Dist() As String
        Public Property FY() As String
        Public Property LineNo() As String
        Public Property OrderNo() As String
        Public Property WhNo() As String
    End Class

    ''' <summary>
    ''' Receipt detail record. Parse fills it from a 165-character record, and ToDeleteRequestString
    ''' writes part of it back out.
    ''' </summary>
    Public Class ReceiptDetailsInfo
        Inherits MasterfileRecordBase
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STORES_RECEIPT"
        Private _theOrderItemRecord As STORES_ORDR_ITEMRecord = Nothing
        ''' <summary>
        ''' The linked order item record is the only stored link. The order and stock records below
        ''' are read through it.
        ''' </summary>
        Public Property TheOrderItemRecord As STORES_ORDR_ITEMRecord
            Get
                Return _theOrderItemRecord
            End Get
            Set(value As STORES_ORDR_ITEMRecord)
                _theOrderItemRecord = value
            End Set
        End Property
        ''' <summary>
        ''' Returns Nothing when no order item record has been set, rather than failing.
        ''' </summary>
        Public ReadOnly Property TheOrderRecord As STORES_ORDERRecord
            Get
                If TheOrderItemRecord IsNot Nothing Then
                    Return TheOrderItemRecord.TheOrderRecord
                End If
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property TheStockRecord As STOCKRecord
            Get
                If TheOrderItemRecord IsNot Nothing Then
                    Return TheOrderItemRecord.TheStockRecord
                End If
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Each constructor hands the base class either a new STORES_RECEIPT, a supplied one, or a
        ''' retriever.
        ''' </summary>
        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.STORES_RECEIPT())
        End Sub
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.STORES_RECEIPT)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub
        ''' <summary>
        ''' Record width read by Parse. The last field, AuditTime, starts at offset 157 and is 8
        ''' characters long, which gives 165.
        ''' </summary>
        Public Const SIZE As Integer = 165
        ''' <summary>
        ''' Widths: 4 × 12 (signed numbers) + 2 (flag) + 3 × 8 (dates) + 3 × 8 (user names and time)
        ''' = 98. This also shows that each (9, 2) signed number takes 12 characters.
        ''' </summary>
        Public Const DELETE_REQ_BUFFER_SIZE As Integer = 98
        ''' <summary>
        ''' Writes a narrower layout than Parse reads. There are no key fields, and quantity, value,
        ''' UOO and UOI come first, so the two layouts are not interchangeable.
        ''' </summary>
        Public Function ToDeleteRequestString() As String
            Dim s As New StringBuilder(DELETE_REQ_BUFFER_SIZE)
            s.Append(QSSHPNET.VarToQDBISignedNum(Me.QtyReceivedOrDamaged, 9, 2))
            s.Append(QSSHPNET.VarToQDBISignedNum(Me.ReceiptsValue, 9, 2))
            s.Append(QSSHPNET.VarToQDBISignedNum(Me.UOO, 9, 2))
            s.Append(QSSHPNET.VarToQDBISignedNum(Me.UOI, 9, 2))
            s.Append(CoreRoutines.GetFixedLengthString(Me.DamagedFlag, 2, " "c, True))
            ' Unlike the add parameters, zero dates are not blanked here. Each date goes straight
            ' through getCCYYMMDDStringFromDate.
            s.Append(getCCYYMMDDStringFromDate(Me.ReceiptDate))
            s.Append(getCCYYMMDDStringFromDate(Me.DateAdded))
            s.Append(getCCYYMMDDStringFromDate(Me.DateChanged))
            s.Append(CoreRoutines.GetFixedLengthString(Me.AddedBy, 8, " "c, True))
            s.Append(CoreRoutines.GetFixedLengthString(Me.ChangedBy, 8, " "c, True))
            ' AuditTime is zero-filled to eight characters, the width Parse later trims and reads
            ' back with Integer.TryParse.
            s.Append(CoreRoutines.GetFixedLengthString(Me.AuditTime, 8, "0"c, False))

            Return s.ToString()
        End Function

        Public Property SkDescription() As String
        Public Property AddedBy() As String
        Public Property AuditTime() As Integer
        Public Property BODesc() As String
        Public Property ChangedBy() As String
        Public Property DamagedFlag() As String
        Public Property DateAdded() As Date
        Public Property DateChanged() As Date
        Public Property Dist() As String
        Public Property FY() As String
        Public Property LineNo() As String
        Public Property OrderNo() As String
        Public Property QtyBOrdered() As Double
        Public Property QtyReceivedOrDamaged() As Double
        Public Property ReceiptDate() As Date
        Public Property ReceiptsValue() As Double
        Public Property StockNo() As String
        Public Property UOI() As Double
        Public Property UOO() As Double
        Public Property WhNo() As String
        ''' <summary>
        ''' DamagedFlag is a two-character field, so a one-letter code such as "Y" arrives padded.
        ''' Trim makes these comparisons ignore that padding.
        ''' </summary>
        Public ReadOnly Property IsDamaged() As Boolean
            Get
                Return Trim(Me.DamagedFlag) = "Y"
            End Get
        End Property
        ''' <summary>
        ''' "BR" and "BO" are distinct codes from the damaged "Y" flag, so at most one of these
        ''' three properties is true for a record.
        ''' </summary>
        Public ReadOnly Property IsBackOrderReceipt() As Boolean
            Get
                Return Trim(Me.DamagedFlag) = "BR"
            End Get
        End Property

        Public ReadOnly Property IsBackOrderRecord As Boolean
            Get
                Return Trim(Me.DamagedFlag) = "BO"
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, not an empty array, when the input is Nothing or splits into no
        ''' records. Each piece of the split is parsed in order, and any empty piece becomes a
        ''' Nothing element.
        ''' </summary>
        Public Shared Function ParseMultiple(ByVal str() As String) As ReceiptDetailsInfo()
            If str Is Nothing Then Return Nothing
            ' Splits the incoming strings into ReceiptDetailsInfo.SIZE-character records before
            ' parsing.
            Dim strCol() As String = EntryPoint.SplitRecords(str, ReceiptDetailsInfo.SIZE)
            If strCol Is Nothing Then Return Nothing
            If strCol.Length <= 0 Then Return Nothing
            Dim objCol(strCol.Length - 1) As ReceiptDetailsInfo
            Dim i As Integer = 0
            For Each s As String In strCol
                objCol(i) = Parse(s)
                i += 1
            Next
            Return objCol

        End Function

        Public Shared Function Parse(ByVal str As String) As ReceiptDetailsInfo
            ' A null or empty string gives Nothing, so callers must check the result.
            If String.IsNullOrEmpty(str) Then Return Nothing
            ' A record of the wrong length is forced to 165 characters with space fill, so none of
            ' the Substring calls below can run past the end.
            If str.Length <> ReceiptDetailsInfo.SIZE Then str = CoreRoutines.GetFixedLengthString(str, ReceiptDetailsInfo.SIZE, " "c, True)
            Dim c As New ReceiptDetailsInfo
            With c
                .Dist = str.Substring(0, 3)
                .WhNo = str.Substring(3, 2)
                .FY = str.Substring(5, 4)
                .OrderNo = str.Substring(9, 6)
                .LineNo = str.Substring(15, 4)
                .StockNo = str.Substring(19, 6)
                ' The signed numbers occupy 12-character slices at offsets 25, 37, 49, 61 and 73,
                ' each read with two decimals.
                .QtyBOrdered = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(25, 12), 2))
                .QtyReceivedOrDamaged = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(37, 12), 2))
                .ReceiptsValue = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(49, 12), 2))
                .UOO = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(61, 12), 2))
                .UOI = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(73, 12), 2))
                ' Kept untrimmed. The Is... properties trim it when comparing.
                .DamagedFlag = str.Substring(85, 2)
                ' BODesc, AddedBy and ChangedBy keep their trailing spaces, so values taken from
                ' them need trimming before comparison.
                .BODesc = str.Substring(87, 30)
                ' Each date is trimmed before conversion, so a blank date slice is passed on as
                ' empty text.
                .ReceiptDate = getDateFromCCYYMMDDString(Trim(str.Substring(117, 8)))
                .DateAdded = getDateFromCCYYMMDDString(Trim(str.Substring(125, 8)))
                .DateChanged = getDateFromCCYYMMDDString(Trim(str.Substring(133, 8)))
                .AddedBy = str.Substring(141, 8)
                .ChangedBy = str.Substring(149, 8)
                ' If the slice is not an integer, TryParse sets AuditTime to 0 and the failure is
                ' ignored.
                Integer.TryParse(Trim(str.Substring(157, 8)), .AuditTime)
            End With
            Return c
        End Function
    End Class

    Partial Public Class DeleteReceiptsSOHErrorInfo
        ''' <summary>
        ''' Fixed width of one record of this type.
        ''' </summary>
        Public Const SIZE As Integer = 40
        Private _BeforeSOH As Double
        Private _QtyToBeDeleted As Double
        Private _AfterSOH As Double
        Public Property ErrorFlag() As String
    End Class

End Class
