' Wraps two STRSYS records, a stores order header and its order line items, as
' MasterfileRecordBase subclasses. The order class exposes the raw record's fields as typed
' properties that read and write through the base's Value. The line-item class mostly keeps its
' quantities, prices and links in private fields that callers set. Assigning ItemRecords on an
' order points each item's TheOrderRecord back at that order. Assigning Receipts or ReceiptDetails
' on an item points each entry back at the item, so these parent links exist only after those
' setters run. The order can find one of its items by position, by LineNo or by SkNo.
Partial Public Class MasterfileBroker


    Partial Public Class STORES_ORDERRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' DatabaseName and RecordName return these two constants, so they name the database and
        ''' record type this wrapper stands for.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STORES_ORDER"

        ''' <summary>
        ''' Takes a typed STORES_ORDER and hands it to the base as an IMasterfileRetriever, the only
        ''' form the base constructor accepts.
        ''' </summary>
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.STORES_ORDER)
            MyBase.New(CType(val, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever))
        End Sub

        ''' <summary>
        ''' Whatever Value holds must be a STORES_ORDER. Every field property below casts it with
        ''' CType, and that cast throws InvalidCastException for any other retriever type.
        ''' </summary>
        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        ''' <summary>
        ''' Holds a warehouse record beside the order. This class never loads it from WhNo, so it is
        ''' whatever a caller last assigned.
        ''' </summary>
        Public Property TheWHRecord() As WAREHOUSERecord
            Get
                Return _theWHRecord
            End Get
            Set(ByVal Value As WAREHOUSERecord)
                _theWHRecord = Value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).WhNo
            End Get
            Set(ByVal Val As String)
                ' Each setter follows the same read-modify-write pattern: cast Value to
                ' STORES_ORDER, change one field on the local, then assign the local back to
                ' Value. Keep the write-back when adding fields so the change passes through
                ' Value's setter.
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.WhNo = Val
                Value = tmpVal
            End Set
        End Property
        Public Property DiNo() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).DiNo
            End Get
            Set(ByVal Val As String)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.DiNo = Val
                Value = tmpVal
            End Set
        End Property

        Public Property YrNo() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).YrNo
            End Get
            Set(ByVal Val As String)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.YrNo = Val
                Value = tmpVal
            End Set
        End Property
        ''' <summary>
        ''' Maps to the record's No field, which is also the last part of Key and the whole of
        ''' DisplayDesc.
        ''' </summary>
        Public Property OrderNo() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).No
            End Get
            Set(ByVal Val As String)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.No = Val
                Value = tmpVal
            End Set
        End Property
        Public Property Desc() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).Desc
            End Get
            Set(ByVal Val As String)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.Desc = Val
                Value = tmpVal
            End Set
        End Property

        ''' <summary>
        ''' Backed by the record's DateStamp field; no conversion happens here.
        ''' </summary>
        Public Property OrderDate() As Date
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).DateStamp
            End Get
            Set(ByVal Val As Date)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.DateStamp = Val
                Value = tmpVal
            End Set
        End Property

        ''' <summary>
        ''' Backed by VeNo. The vendor record itself is kept separately in TheVendorRecord and is
        ''' not looked up from this number here.
        ''' </summary>
        Public Property VendorNo() As String
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).VeNo
            End Get
            Set(ByVal Val As String)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.VeNo = Val
                Value = tmpVal
            End Set
        End Property
        Public Property HandlingCharge() As Double
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).HndCharge
            End Get
            Set(ByVal Val As Double)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.HndCharge = Val
                Value = tmpVal
            End Set
        End Property

        ''' <summary>
        ''' Stored and returned exactly as given in Taxp, with no scaling or range check.
        ''' </summary>
        Public Property TaxPct() As Double
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).Taxp
            End Get
            Set(ByVal Val As Double)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.Taxp = Val
                Value = tmpVal
            End Set
        End Property
        Public Property OrderRecvd() As Double
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).OrderRcv
            End Get
            Set(ByVal Val As Double)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.OrderRcv = Val
                Value = tmpVal
            End Set
        End Property
        Property BackOrder() As Double
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).OrderRcv
            End Get
            Set(ByVal Val As Double)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.OrderRcv = Val
                Value = tmpVal
            End Set
        End Property

        ''' <summary>
        ''' Read straight from the record. Nothing here recomputes it from ItemRecords, so it can
        ''' differ from the sum of the items until someone writes it.
        ''' </summary>
        Public Property OrderAmt() As Double
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER).OrderAmt
            End Get
            Set(ByVal Val As Double)
                Dim tmpVal As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)

                tmpVal.OrderAmt = Val
                Value = tmpVal
            End Set
        End Property
        ''' <summary>
        ''' The size depends on _MySocketProxy.ServerDataType, so it is evaluated on each call and
        ''' can change if the server data type does.
        ''' </summary>
        Public Shared ReadOnly Property DLLRECSIZE() As Integer
            Get
                Return TELTANORSystem.Databases.STRSYS.STORES_ORDER.GetSize(_MySocketProxy.ServerDataType)
            End Get
        End Property

        ''' <summary>
        ''' Assigning the array also sets TheOrderRecord on every item to this order, so items
        ''' reached through here can navigate back to their header.
        ''' </summary>
        Public Property ItemRecords() As STORES_ORDR_ITEMRecord()
            Get
                Return _itemRecords
            End Get
            Set(value As STORES_ORDR_ITEMRecord())
                _itemRecords = value
                ' Assigning Nothing clears the array and skips the loop.
                If _itemRecords IsNot Nothing Then
                    Try
                        For Each rec As STORES_ORDR_ITEMRecord In _itemRecords
                            rec.TheOrderRecord = Me
                        Next
                    Catch ex As Exception

                    End Try
                End If
            End Set
        End Property

        Public Shared ReadOnly Property VENDORRECSIZE() As Integer
            Get
                Return TELTANORSystem.Databases.GLDSYS.VENDOR.GetSize(_MySocketProxy.ServerDataType)
            End Get
        End Property
        ''' <summary>
        ''' A fixed 36, unlike the other two sizes, which vary with the server data type.
        ''' </summary>
        Public Shared ReadOnly Property AMOUNTSSIZE() As Integer
            Get
                Return 36
            End Get
        End Property
        Public Shared ReadOnly Property TOTALSIZE() As Integer
            Get
                ' Adds the three blocks. For example, if DLLRECSIZE were 200 and VENDORRECSIZE
                ' 300, the total would be 200 + 300 + 36 = 536.
                Return DLLRECSIZE + VENDORRECSIZE + AMOUNTSSIZE
            End Get
        End Property

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        Public Overrides ReadOnly Property Key() As String
            Get
                ' Stays Nothing if the cast or the concatenation throws, so callers must expect a
                ' Nothing key.
                Dim str As String = Nothing
                Try
                    With CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)
                        ' Joins warehouse, year and order number with no separator. With WhNo "01"
                        ' and No "123", the key is "01", then getFullYear(YrNo), then "123".
                        str = .WhNo & getFullYear(.YrNo) & .No
                    End With
                Catch ex As Exception
                End Try
                Return str
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim str As String = Nothing
                Try
                    With CType(Value, TELTANORSystem.Databases.STRSYS.STORES_ORDER)
                        ' Appending "" turns a Nothing No into "", so this returns "" for a
                        ' missing number and Nothing only when the cast fails.
                        str = .No & ""
                    End With
                Catch ex As Exception
                End Try
                Return str
            End Get
        End Property

        ''' <summary>
        ''' A plain reference set by callers; it is not filled from VendorNo.
        ''' </summary>
        Public Property TheVendorRecord() As VENDORRecord
            Get
                Return _theVendorRecord
            End Get
            Set(ByVal Value As VENDORRecord)
                _theVendorRecord = Value
            End Set
        End Property

        ''' <summary>
        ''' Held only in memory, not in the STORES_ORDER record, and nothing here derives it from
        ''' the items. It reads 0 until a caller assigns it.
        ''' </summary>
        Public Property TotalAddtlCost() As Double
            Get
                Return _totalAddtlCost
            End Get
            Set(ByVal Val As Double)
                _totalAddtlCost = Val
            End Set
        End Property

        ''' <summary>
        ''' Like TotalAddtlCost, this is a caller-set in-memory total, separate from the record's
        ''' OrderAmt.
        ''' </summary>
        Property TotalOrderCost() As Double
            Get
                Return _totalOrderCost
            End Get
            Set(ByVal Val As Double)
                _totalOrderCost = Val
            End Set
        End Property

        ''' <summary>
        ''' A caller-set in-memory figure. It is not computed from TaxPct or the item lines.
        ''' </summary>
        Property TotalTax() As Double
            Get
                Return _totalTax
            End Get
            Set(ByVal Val As Double)
                _totalTax = Val
            End Set
        End Property

        ''' <summary>
        ''' An out-of-range index returns Nothing instead of throwing. With three items, 0 to 2
        ''' return items and -1 or 3 return Nothing.
        ''' </summary>
        Public Function GetOrderItemRecordByIndex(ByVal idx As Integer) As MasterfileBroker.STORES_ORDR_ITEMRecord
            If ItemRecords Is Nothing Then
                Return Nothing
            ElseIf idx < 0 OrElse idx >= ItemRecords.Length Then
                Return Nothing
            Else
                Return ItemRecords(idx)
            End If
        End Function

        Public Function GetOrderItemRecordByLineNo(ByVal lineNo As String) As MasterfileBroker.STORES_ORDR_ITEMRecord
            ' VB's Trim returns "" for Nothing, so a Nothing, empty or all-blank argument returns
            ' Nothing before the array is touched.
            If String.IsNullOrEmpty(Trim(lineNo)) Then
                Return Nothing
            ElseIf ItemRecords Is Nothing Then
                Return Nothing
            Else
                For Each rcd As MasterfileBroker.STORES_ORDR_ITEMRecord In ItemRecords
                    ' Compares the untrimmed argument, so " 1" does not match a LineNo of "1".
                    ' With duplicate line numbers, the first in array order wins.
                    If rcd.LineNo = lineNo Then
                        Return rcd
                    End If
                Next
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Same rules as the LineNo lookup: blank input or no items gives Nothing, the comparison
        ''' uses the untrimmed skNo, and the first match is returned.
        ''' </summary>
        Public Function GetOrderItemRecordBySkNo(ByVal skNo As String) As MasterfileBroker.STORES_ORDR_ITEMRecord
            If String.IsNullOrEmpty(Trim(skNo)) Then
                Return Nothing
            ElseIf ItemRecords Is Nothing Then
                Return Nothing
            Else
                For Each rcd As MasterfileBroker.STORES_ORDR_ITEMRecord In ItemRecords
                    If rcd.SkNo = skNo Then
                        Return rcd
                    End If
                Next
                Return Nothing
            End If
        End Function
    End Class


    Partial Public Class STORES_ORDR_ITEMRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' DatabaseName and RecordName return these two constants for the item record.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STORES_ORDR_ITEM"
        Private _unitOfOrder As String

        Private _stockLongDescriptionValue As String
        Private _stockShortDescription As String

        ''' <summary>
        ''' These running quantities and values start at 0.0 and change only when assigned through
        ''' their properties.
        ''' </summary>
        Private _totalBackOrdered As Double = 0.0
        Private _qtyDamagedValue As Double = 0.0
        Private _qtyReceivedValue As Double = 0.0
        Private _totalOrdered As Double = 0.0
        Private _netValueReceived As Double = 0.0
        Private _orderItemCost As Double = 0.0
        Private _qtyBackOrderedValue As Double = 0.0
        Private _backOrderedReceived As Double = 0.0
        Private _totalCancelled As Double = 0.0
        Private _totalOrdered2 As Double = 0.0
        Private _balanceOnOrder As Double = 0.0

        Private _unitOfIssue As String
        ''' <summary>
        ''' These have no initializer, so they read 0 until set. Code that divides by them must not
        ''' assume a ratio has been loaded.
        ''' </summary>
        Private _ratioUOO As Double
        Private _ratioUOI As Double
        Private _stockStatus As String
        Private _currValue As Double = 0.0
        Private _stockOnShelf As Double = 0.0
        Private _stockOnHand As Double = 0.0
        Private _AUP As Double = 0.0 'Average unit price
        Private _CUP As Double = 0.0 ' Currency unit price
        ''' <summary>
        ''' Parent and related-record links start as Nothing. TheOrderRecord is filled when the item
        ''' is placed in an order's ItemRecords.
        ''' </summary>
        Private _theOrderRecord As STORES_ORDERRecord = Nothing
        Private _theStockRecord As STOCKRecord = Nothing
        Private _theVendorRecord As VENDORRecord = Nothing
        ''' <summary>
        ''' Both arrays stay Nothing until Receipts or ReceiptDetails is assigned, and those setters
        ''' link each entry back to this item.
        ''' </summary>
        Private _receipts() As STORES_RECEIPTRecord = Nothing
        Private _receiptDetails() As ReceiptDetailsInfo = Nothing
        Private _DefaultHandling As Double
        Private _DefaultTax As Double
        Private _DefaultExtPrice As Double
        Private _DefaultNetValue As Double
        Private _DefaultQtyToIssue As Double
        Private _TheFiscalYear As FiscalYear
        Private _CurrReceiptsCalculationsInfo As ReceiptsBatchCalculationsInfo
        ''' <summary>
        ''' Starts False for every newly built item.
        ''' </summary>
        Private _itemOnFile As Boolean = False

        ''' <summary>
        ''' The Default* values are stored exactly as assigned; no default is computed in these
        ''' properties.
        ''' </summary>
        Public Property DefaultHandling() As Double
            Get
                Return _DefaultHandling
            End Get
            Set(ByVal val As Double)
                _DefaultHandling = val
            End Set
        End Property

        Public Property DefaultTax() As Double
            Get
                Return _DefaultTax
            End Get
            Set(ByVal val As Double)
                _DefaultTax = val
            End Set
        End Property

        Public Property DefaultExtPrice() As Double
            Get
                Return _DefaultExtPrice
            End Get
            Set(ByVal val As Double)
                _DefaultExtPrice = val
            End Set
        End Property

        Public Property DefaultNetValue() As Double
            Get
                Return _DefaultNetValue
            End Get
            Set(ByVal val As Double)
                _DefaultNetValue = val
            End Set
        End Property

        Public Property DefaultQtyToIssue() As Double
            Get
                Return _DefaultQtyToIssue
            End Get
            Set(ByVal val As Double)
                _DefaultQtyToIssue = val
            End Set
        End Property

        ''' <summary>
        ''' Holds a fiscal year supplied by callers for use alongside this item.
        ''' </summary>
        Public Property TheFiscalYear() As FiscalYear
            Get
                Return _TheFiscalYear
            End Get
            Set(ByVal val As FiscalYear)
                _TheFiscalYear = val
            End Set
        End Property

        ''' <summary>
        ''' Holds the batch calculation state a caller attaches; this class only stores the
        ''' reference.
        ''' </summary>
        Public Property CurrReceiptsCalculationsInfo() As ReceiptsBatchCalculationsInfo
            Get
                Return _CurrReceiptsCalculationsInfo
            End Get
            Set(ByVal val As ReceiptsBatchCalculationsInfo)
                _CurrReceiptsCalculationsInfo = val
            End Set
        End Property

        ''' <summary>
        ''' Builds a request string from the base ToString text followed by QtyReceived, QtyDamaged
        ''' and QtyBackOrdered. Each quantity goes through VarToQDBISignedNum with the same 9, 2
        ''' arguments, and the append order sets the layout, so reordering the calls changes the
        ''' string.
        ''' </summary>
        Public Function ToAddRequestString() As String
            Dim sb As New System.Text.StringBuilder
            sb.Append(ToString)
            sb.Append(TELTANORSystem.TELTANORNetBase.QSSHPNET.VarToQDBISignedNum(QtyReceived, 9, 2))
            sb.Append(TELTANORSystem.TELTANORNetBase.QSSHPNET.VarToQDBISignedNum(QtyDamaged, 9, 2))
            sb.Append(TELTANORSystem.TELTANORNetBase.QSSHPNET.VarToQDBISignedNum(QtyBackOrdered, 9, 2))
            Return sb.ToString
        End Function

        ''' <summary>
        ''' Starts from a new, empty STORES_ORDR_ITEM so the wrapper always has an underlying
        ''' record.
        ''' </summary>
        Public Sub New()
            MyBase.New(CType(New TELTANORSystem.Databases.STRSYS.STORES_ORDR_ITEM, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever))
        End Sub

        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.STORES_ORDR_ITEM)
            MyBase.New(CType(val, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever))
        End Sub

        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        ''' <summary>
        ''' AUP and CUP are plain stored prices; nothing here computes them from receipts.
        ''' </summary>
        Public Property AUP() As Double
            Get
                Return _AUP
            End Get
            Set(ByVal Val As Double)
                _AUP = Val
            End Set
        End Property
        Public Property CUP() As Double
            Get
                Return _CUP
            End Get
            Set(ByVal Val As Double)
                _CUP = Val
            End Set
        End Property
        Public Property StockOnHand() As Double
            Get
                Return _stockOnHand
            End Get
            Set(ByVal Val As Double)
                _stockOnHand = Val
            End Set
        End Property
        Public Property StockOnShelf() As Double
            Get
                Return _stockOnShelf
            End Get
            Set(ByVal Val As Double)
                _stockOnShelf = Val
            End Set
        End Property
        Public Property CurrValue() As Double
            Get
                Return _currValue
            End Get
            Set(ByVal Val As Double)
                _currValue = Val
            End Set
        End Property
        ''' <summary>
        ''' Trim(Nothing) gives "", so an unset status is not deactivated. " D " counts as
        ''' deactivated because the status is trimmed first.
        ''' </summary>
        Public ReadOnly Property IsStockDeactivated() As Boolean
            Get
                Return Trim(StockStatus) = "D"
            End Get
        End Property
        Public Property StockStatus() As String
            Get
                Return _stockStatus
            End Get
            Set(ByVal Val As String)
                _stockStatus = Val
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; not derived from Receipts or ReceiptDetails.
        ''' </summary>
        Public Property BackOrderedReceived() As Double
            Get
                Return _backOrderedReceived
            End Get
            Set(ByVal Val As Double)
                _backOrderedReceived = Val
            End Set
        End Property
        ''' <summary>
        ''' Stored as given. It is not recalculated from the ordered, received or cancelled totals.
        ''' </summary>
        Public Property BalanceOnOrder() As Double
            Get
                Return _balanceOnOrder
            End Get
            Set(ByVal Val As Double)
                _balanceOnOrder = Val
            End Set
        End Property
        ''' <summary>
        ''' The issue and order ratios are stored as given, with no check for zero or sign.
        ''' </summary>
        Public Property RatioUOI() As Double
            Get
                Return _ratioUOI
            End Get
            Set(ByVal Val As Double)
                _ratioUOI = Val
            End Set
        End Property
        Public Property RatioUOO() As Double
            Get
                Return _ratioUOO
            End Get
            Set(ByVal Val As Double)
                _ratioUOO = Val
            End Set
        End Property
        ''' <summary>
        ''' Assigning the array links every entry back to this item and stamps it with the stock
        ''' description.
        ''' </summary>
        Public Property ReceiptDetails() As ReceiptDetailsInfo()
            Get
                Return _receiptDetails
            End Get
            Set(value As ReceiptDetailsInfo())
                _receiptDetails = value
                If _receiptDetails IsNot Nothing Then
                    Try
                        For Each rec As ReceiptDetailsInfo In _receiptDetails
                            rec.TheOrderItemRecord = Me
                            ' The description is copied at assignment time, so it reflects
                            ' StockLongDescription as it is then. Set the stock description before
                            ' assigning ReceiptDetails.
                            rec.SkDescription = StockLongDescription
                        Next
                    Catch ex As Exception

                    End Try
                End If
            End Set
        End Property
        ''' <summary>
        ''' Assigning links every receipt's TheOrderItemRecord back to this item. Assigning Nothing
        ''' just clears the array.
        ''' </summary>
        Public Property Receipts() As STORES_RECEIPTRecord()
            Get
                Return _receipts
            End Get
            Set(value As STORES_RECEIPTRecord())
                _receipts = value
                If _receipts IsNot Nothing Then
                    Try
                        For Each rec As STORES_RECEIPTRecord In _receipts
                            rec.TheOrderItemRecord = Me
                        Next
                    Catch ex As Exception

                    End Try
                End If
            End Set
        End Property

        ''' <summary>
        ''' Normally set by the order's ItemRecords setter, which gives order and item references to
        ''' each other.
        ''' </summary>
        Public Property TheOrderRecord() As STORES_ORDERRecord
            Get
                Return _theOrderRecord
            End Get
            Set(ByVal Value As STORES_ORDERRecord)
                _theOrderRecord = Value
            End Set
        End Property

        ''' <summary>
        ''' A separate vendor reference for the item. It is not taken from TheOrderRecord's vendor
        ''' automatically.
        ''' </summary>
        Public Property TheVendorRecord() As VENDORRecord
            Get
                Return _theVendorRecord
            End Get
            Set(ByVal Value As VENDORRecord)
                _theVendorRecord = Value
            End Set
        End Property

        ''' <summary>
        ''' TotalBackOrdered and TotalCancelled are caller-maintained totals that start at 0.0. They
        ''' are not summed from Receipts here.
        ''' </summary>
        Public Property TotalBackOrdered() As Double
            Get
                Return _totalBackOrdered
            End Get
            Set(ByVal Val As Double)
                _totalBackOrdered = Val
            End Set
        End Property
        Public Property TotalCancelled() As Double
            Get
                Return _totalCancelled
            End Get
            Set(ByVal Val As Double)
                _totalCancelled = Val
            End Set
        End Property

    End Class


End Class
