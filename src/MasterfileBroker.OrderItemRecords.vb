' Wraps three stored record types (order item, receipt and issue) in classes derived from
' MasterfileRecordBase, which holds the record in its Value property. Properties that map record
' fields read Value cast to the record type; their setters copy Value into a local, change one
' field and assign the local back to Value. Other properties keep working data in the wrapper's
' own fields, outside the stored record. Each record class reports its byte size as the record
' size for the server data type plus a fixed extra amount, and builds its Key and DisplayDesc by
' joining record fields. A receipt reaches its order and stock records only through an order item
' record assigned to it.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.DataRules

Partial Public Class MasterfileBroker

    Partial Public Class STORES_ORDR_ITEMRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' Held in a wrapper field, not in the STORES_ORDR_ITEM record, so it is not counted by
        ''' GetSize and plays no part in Key.
        ''' </summary>
        Public Property TotalOrdered2() As Double
            Get
                TotalOrdered2 = _totalOrdered2
            End Get
            Set(ByVal Value As Double)
                _totalOrdered2 = Value
            End Set
        End Property

        Public Property UnitOfIssue() As String
            Get
                UnitOfIssue = _unitOfIssue
            End Get
            Set(ByVal Value As String)
                _unitOfIssue = Value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                ' In a getter, the bare name Value means the inherited record, so the cast reads
                ' the current record's field.
                WhNo = CType(Value, STORES_ORDR_ITEM).WhNo
            End Get
            Set(ByVal Value As String)
                ' Inside a setter the parameter named Value hides the inherited property, so
                ' Me.Value must be written out to reach the record.
                Dim ret As STORES_ORDR_ITEM

                ' Option Strict Off allows Value to be assigned to the typed local without an
                ' explicit cast.
                ret = Me.Value
                ret.WhNo = Value
                ' Assigning the local back is what stores the change; if the record type is a
                ' value type, changing the local alone would leave Value unchanged.
                Me.Value = ret
            End Set
        End Property

        Public Property DiNo() As String
            Get
                DiNo = CType(Value, STORES_ORDR_ITEM).DiNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.DiNo = Value
                Me.Value = ret
            End Set
        End Property

        Public Property YrNo() As String
            Get
                YrNo = CType(Value, STORES_ORDR_ITEM).YrNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.YrNo = Value
                Me.Value = ret
            End Set
        End Property

        ''' <summary>
        ''' The public name OrderNo maps to the record field SoNo.
        ''' </summary>
        Public Property OrderNo() As String
            Get
                OrderNo = CType(Value, STORES_ORDR_ITEM).SoNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.SoNo = Value
                ' SoNo1 is set with SoNo on every write, so the two fields always match after a
                ' set through this property.
                ret.SoNo1 = Value
                Me.Value = ret
            End Set
        End Property

        Public Property LineNo() As String
            Get
                LineNo = CType(Value, STORES_ORDR_ITEM).LineNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.LineNo = Value
                Me.Value = ret
            End Set
        End Property

        ''' <summary>
        ''' Read-only: the operator fields are only exposed here and cannot be set through this
        ''' class.
        ''' </summary>
        Public ReadOnly Property AddedBy() As String
            Get
                AddedBy = CType(Value, STORES_ORDR_ITEM).OprIdAdd
            End Get
        End Property

        Public ReadOnly Property ChangedBy() As String
            Get
                ChangedBy = CType(Value, STORES_ORDR_ITEM).OprIdChg
            End Get
        End Property

        Public ReadOnly Property DateAdded() As Date
            Get
                DateAdded = CType(Value, STORES_ORDR_ITEM).DateAdded
            End Get
        End Property

        Public ReadOnly Property DateChanged() As Date
            Get
                DateChanged = CType(Value, STORES_ORDR_ITEM).DateChged
            End Get
        End Property

        Public ReadOnly Property TimeStamp() As Integer
            Get
                TimeStamp = CType(Value, STORES_ORDR_ITEM).TimeStamp
            End Get
        End Property

        Public Property OrderAmount() As Double
            Get
                ' If the cast or the read throws, the exception is swallowed and the property
                ' returns 0, the default for Double.
                Try
                    OrderAmount = CType(Value, STORES_ORDR_ITEM).OrderAmt
                Catch ex As System.Exception
                    ' Do nothing
                End Try
            End Get
            Set(ByVal Value As Double)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.OrderAmt = Value
                Me.Value = ret
            End Set
        End Property

        ''' <summary>
        ''' The stock record is kept on the wrapper, not in the stored record; a receipt reads it
        ''' through its order item in TheStockRecord.
        ''' </summary>
        Public Property TheStockRecord() As STOCKRecord
            Get
                TheStockRecord = _theStockRecord
            End Get
            Set(ByVal Value As STOCKRecord)
                _theStockRecord = Value
            End Set
        End Property

        Public Property UnitPrice() As Double
            Get
                UnitPrice = CType(Value, STORES_ORDR_ITEM).UnitPrice
            End Get
            Set(ByVal Value As Double)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.UnitPrice = Value
                Me.Value = ret
            End Set
        End Property
        Public Property SkNo() As String
            Get
                SkNo = CType(Value, STORES_ORDR_ITEM).SkNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_ORDR_ITEM

                ret = Me.Value
                ret.SkNo = Value
                Me.Value = ret
            End Set
        End Property


        Public Shared ReadOnly Property DLLRECSIZE() As Integer
            Get
                ' Computed on each call from the proxy's ServerDataType, so the size can differ
                ' for each server data type rather than being a constant.
                DLLRECSIZE = STORES_ORDR_ITEM.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            End Get
        End Property

        Public Property NetValueReceived() As Double
            Get
                NetValueReceived = _netValueReceived
            End Get
            Set(ByVal Value As Double)
                _netValueReceived = Value
            End Set
        End Property
        ''' <summary>
        ''' Plain flag kept on the wrapper; nothing in this class sets it from the record.
        ''' </summary>
        Public Property ItemOnFile() As Boolean
            Get
                ItemOnFile = _itemOnFile
            End Get
            Set(ByVal Value As Boolean)
                _itemOnFile = Value
            End Set
        End Property
        Public Property OrderItemCost() As Double
            Get
                OrderItemCost = _orderItemCost
            End Get
            Set(ByVal Value As Double)
                _orderItemCost = Value
            End Set
        End Property
        ''' <summary>
        ''' The received, damaged and back-ordered quantities below are wrapper fields, not record
        ''' fields, and start at 0 for each new instance.
        ''' </summary>
        Private _qtyBackOrdered As Double
        Public Property QtyBackOrdered() As Double
            Get
                QtyBackOrdered = _qtyBackOrdered
            End Get
            Set(ByVal Value As Double)
                _qtyBackOrdered = Value
            End Set
        End Property
        Private _qtyDamaged As Double
        Public Property QtyDamaged() As Double
            Get
                QtyDamaged = _qtyDamaged
            End Get
            Set(ByVal Value As Double)
                _qtyDamaged = Value
            End Set
        End Property
        Private _qtyReceived As Double
        Public Property QtyReceived() As Double
            Get
                QtyReceived = _qtyReceived
            End Get
            Set(ByVal Value As Double)
                _qtyReceived = Value
            End Set
        End Property
        Private _stockLongDescription As String
        Public Property StockLongDescription() As String
            Get
                StockLongDescription = _stockLongDescription
            End Get
            Set(ByVal Value As String)
                _stockLongDescription = Value
            End Set
        End Property
        Public Property StockShortDescription() As String
            Get
                StockShortDescription = _stockShortDescription
            End Get
            Set(ByVal Value As String)
                _stockShortDescription = Value
            End Set
        End Property
        Public Property TotalOrdered() As Double
            Get
                TotalOrdered = _totalOrdered
            End Get
            Set(ByVal Value As Double)
                _totalOrdered = Value
            End Set
        End Property

        Public Property UnitOfOrder() As String
            Get
                UnitOfOrder = _unitOfOrder
            End Get
            Set(ByVal Value As String)
                _unitOfOrder = Value
            End Set
        End Property
        ''' <summary>
        ''' Fixed number of extra bytes carried beyond the stored record for this record type.
        ''' </summary>
        Public Shared ReadOnly Property ADDTLDATASIZE() As Integer
            Get
                ADDTLDATASIZE = 298
            End Get
        End Property

        Public Shared ReadOnly Property TOTALSIZE() As Integer
            Get
                ' For example, if GetSize returned 200 for the current server data type, TOTALSIZE
                ' would be 200 + 298 = 498.
                TOTALSIZE = DLLRECSIZE + ADDTLDATASIZE
            End Get
        End Property


        ''' <summary>
        ''' DBNAME and RECNAME are not declared in this class body; the names come from the partial
        ''' class.
        ''' </summary>
        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                DatabaseName = DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                RecordName = RECNAME
            End Get
        End Property

        Public Overrides ReadOnly Property Key() As String
            Get
                ' If the cast fails, the exception is swallowed and Key returns Nothing, the
                ' default for String.
                Try
                    With CType(Value, STORES_ORDR_ITEM)
                        ' Fields are joined with no separator, so field widths alone mark where
                        ' each part ends; the year goes through getFullYear before it is joined.
                        Key = .WhNo & getFullYear(.YrNo) & .SoNo & .LineNo
                    End With
                Catch ex As System.Exception
                    ' Do nothing
                End Try
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Try
                    With CType(Value, STORES_ORDR_ITEM)
                        ' For example, SoNo "123" and LineNo "4" give "1234"; a failure returns
                        ' Nothing, as in Key.
                        DisplayDesc = .SoNo & .LineNo
                    End With
                Catch ex As System.Exception
                    ' Do nothing
                End Try
            End Get
        End Property

    End Class

    Public Class STORES_RECEIPTRecord
        Inherits MasterfileRecordBase
        ''' <summary>
        ''' Both constants are returned by the DatabaseName and RecordName overrides.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STORES_RECEIPT"

        ''' <summary>
        ''' The default constructor starts from a new STORES_RECEIPT, so every field holds its
        ''' default until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New(New STORES_RECEIPT)
        End Sub

        Public Sub New(ByVal val As STORES_RECEIPT)
            MyBase.New(val)
        End Sub

        ''' <summary>
        ''' Builds the record through the base class from a retriever instead of a record value.
        ''' </summary>
        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Public ReadOnly Property TheOrderRecord() As STORES_ORDERRecord
            Get
                ' ----------------------------------------------------------------------
                ' Purpose: return the Record's Order, only if TheOrderItemRecord has been
                '          loaded, otherwise return Nothing. DO NOT RETURN LOADED STATUS
                ' ----------------------------------------------------------------------
                If TheOrderItemRecord IsNot Nothing Then
                    ' Delegates to the order item, so the result can still be Nothing if the order
                    ' item has no order record.
                    TheOrderRecord = TheOrderItemRecord.TheOrderRecord
                Else
                    TheOrderRecord = Nothing
                End If
            End Get
        End Property

        Public ReadOnly Property TheStockRecord() As STOCKRecord
            Get
                ' ----------------------------------------------------------------------------
                ' Purpose: return the Record's Stock, only if TheOrderItemRecord has been
                '          loaded, otherwise return Nothing. DO NOT RETURN LOADED STATUS
                ' ----------------------------------------------------------------------------
                If TheOrderItemRecord IsNot Nothing Then
                    TheStockRecord = TheOrderItemRecord.TheStockRecord
                Else
                    TheStockRecord = Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' Getters here read only the receipt's own WhNo, even though the setter writes two fields.
        ''' </summary>
        Public Property WhNo() As String
            Get
                WhNo = CType(Value, STORES_RECEIPT).WhNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_RECEIPT

                ret = Me.Value
                ret.WhNo = Value
                ' SkWhNo is set with WhNo on every write, so warehouse fields set through this
                ' property stay equal.
                ret.SkWhNo = Value
                Me.Value = ret
            End Set
        End Property
        Public Property YrNo() As String
            Get
                YrNo = CType(Value, STORES_RECEIPT).YrNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_RECEIPT

                ret = Me.Value
                ret.YrNo = Value
                ' SkYrNo follows YrNo in the same way that SkWhNo follows WhNo.
                ret.SkYrNo = Value
                Me.Value = ret
            End Set
        End Property
        Public Property LineNo() As String
            Get
                LineNo = CType(Value, STORES_RECEIPT).LineNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_RECEIPT

                ret = Me.Value
                ret.LineNo = Value
                Me.Value = ret
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing, so TheOrderRecord and TheStockRecord return Nothing until a caller
        ''' assigns an order item here.
        ''' </summary>
        Private _theOrderItemRecord As STORES_ORDR_ITEMRecord = Nothing
        Public Property TheOrderItemRecord() As STORES_ORDR_ITEMRecord
            Get
                TheOrderItemRecord = _theOrderItemRecord
            End Get
            Set(ByVal Value As STORES_ORDR_ITEMRecord)
                _theOrderItemRecord = Value
            End Set
        End Property
        ''' <summary>
        ''' Unlike the order item's OrderNo, this setter writes only SoNo and has no second order
        ''' field to keep in step.
        ''' </summary>
        Public Property OrderNo() As String
            Get
                OrderNo = CType(Value, STORES_RECEIPT).SoNo
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_RECEIPT

                ret = Me.Value
                ret.SoNo = Value
                Me.Value = ret
            End Set
        End Property
        Public Property DamagedFlag() As String
            Get
                DamagedFlag = CType(Value, STORES_RECEIPT).DamagedFlag
            End Get
            Set(ByVal Value As String)
                Dim ret As STORES_RECEIPT

                ret = Me.Value
                ret.DamagedFlag = Value
                Me.Value = ret
            End Set
        End Property

        Public ReadOnly Property IsDamaged() As Boolean
            Get
                ' Trim removes leading and trailing spaces from the stored flag before
                ' HPYesNoToBoolean converts it.
                IsDamaged = HPYesNoToBoolean(Trim(DamagedFlag))
            End Get
        End Property

        Public Shared ReadOnly Property DLLRECSIZE() As Integer
            Get
                ' Same size rule as the order item record, based on the STORES_RECEIPT layout for
                ' the current server data type.
                DLLRECSIZE = STORES_RECEIPT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            End Get
        End Property


        Public Shared ReadOnly Property ADDTLDATASIZE() As Integer
            Get
                ' No extra data is carried, so TOTALSIZE equals DLLRECSIZE for receipts.
                ADDTLDATASIZE = 0
            End Get
        End Property

        Public Shared ReadOnly Property TOTALSIZE() As Integer
            Get
                TOTALSIZE = DLLRECSIZE + ADDTLDATASIZE
            End Get
        End Property

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                DatabaseName = DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                RecordName = RECNAME
            End Get
        End Property

        Public Overrides ReadOnly Property Key() As String
            Get
                Try
                    With CType(Value, STORES_RECEIPT)
                        ' Built the same way as the order item Key: warehouse, full year, order
                        ' number and line number joined with no separator; a failure returns
                        ' Nothing.
                        Key = .WhNo & getFullYear(.YrNo) & .SoNo & .LineNo
                    End With
                Catch ex As System.Exception
                    ' Do nothing
                End Try
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Try
                    With CType(Value, STORES_RECEIPT)
                        ' Same order-and-line text as the order item's DisplayDesc, so a receipt
                        ' and its order item line display alike.
                        DisplayDesc = .SoNo & .LineNo
                    End With
                Catch ex As System.Exception
                    ' Do nothing
                End Try
            End Get
        End Property
    End Class

    Partial Public Class ISSUERecord
        Inherits MasterfileRecordBase
        ''' <summary>
        ''' Both constants feed the DatabaseName and RecordName overrides that identify the ISSUE
        ''' record.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "ISSUE"
        ''' <summary>
        ''' These running totals start at 0 and sit on the wrapper, outside the stored ISSUE record.
        ''' </summary>
        Private _totalTax As Double = 0

        Private _totalAddtlCost As Double = 0

        Private _totalOrderCost As Double = 0

        ''' <summary>
        ''' The default constructor starts from a new ISSUE, so its fields hold defaults until set.
        ''' </summary>
        Public Sub New()
            MyBase.New(New ISSUE)
        End Sub

        Public Sub New(ByVal val As ISSUE)
            MyBase.New(val)
        End Sub

        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        ''' <summary>
        ''' The item records stay Nothing until assigned, so code reading them must allow for
        ''' Nothing.
        ''' </summary>
        Private _itemRecords As ISSUE_ITEMRecord() = Nothing

        Private _theWHRecord As WAREHOUSERecord
        Public Property TheWHRecord() As WAREHOUSERecord
            Get
                TheWHRecord = _theWHRecord
            End Get
            Set(ByVal Value As WAREHOUSERecord)
                _theWHRecord = Value
            End Set
        End Property

        ''' <summary>
        ''' Explicitly starts as Nothing, as does the warehouse record, until a caller assigns one.
        ''' </summary>
        Private _theSiteRecord As SITERecord = Nothing

        Public Property WhNo() As String
            Get
                WhNo = CType(Value, ISSUE).WhNo
            End Get
            Set(ByVal Value As String)
                Dim ret As ISSUE

                ' Same read, change and write-back steps as the other setters; here only WhNo is
                ' written, with no second warehouse field.
                ret = Me.Value
                ret.WhNo = Value
                Me.Value = ret
            End Set
        End Property
    End Class

End Class
