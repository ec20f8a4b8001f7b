Option Strict Off
Option Explicit On

Imports TELTANORSystem.GedInformationClass
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.Databases

Partial Public Class MasterfileBroker


#Region " ISSUESITEMRecord Class "

    '******************************************************************************
    '****************** ISSUESITEMRecord Class ***********************************
    '******************************************************************************


    Partial Public Class ISSUE_ITEMRecord
        Inherits MasterfileRecordBase

        ' Class constants

        ' Record fields

        ''**************************************************
        '' This flag is used to
        '' determine if the corresponding ISSUE_ITEMRecord
        '' object is on file in the database.  For Retrievals
        '' the flag is always true.
        ''**************************************************
        Public Property ItemOnFile() As Boolean
            Get
                ' Backing field for the on-file flag, kept outside Value, so setting or reading it
                ' never touches the ISSUE_ITEM data.
                Return _itemOnFile
            End Get

            Set(ByVal Value As Boolean)
                _itemOnFile = Value
            End Set
        End Property

        '*********************************************************************************
        '** The following method is used to provide a way to get and/or set the
        '** stock AUP field
        '*********************************************************************************

        Public Property StockAUP() As Double

            Get
                ' The AUP lives in its own field rather than in the ISSUE_ITEM record, so it is
                ' not part of what Value carries.
                Return _stockAUP
            End Get

            Set(ByVal Value As Double)
                _stockAUP = Value
            End Set
        End Property

        '*********************************************************************************
        '** The following method is used to provide a way to get and/or set the
        '** Issue record field
        '*********************************************************************************

        Public Property TheIssueRecord() As ISSUERecord

            Get
                ' Holds a reference to the parent issue record beside this line item; nothing in
                ' this class fills it, so it stays Nothing until a caller sets it.
                Return _theIssueRecord
            End Get

            Set(ByVal Value As ISSUERecord)
                _theIssueRecord = Value
            End Set
        End Property

        Public ReadOnly Property DiNo() As String
            Get
                ' Read-only because the district number only comes from the record already loaded
                ' into Value; the cast throws if Value holds some other type.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).DiNo
            End Get
        End Property

        Public ReadOnly Property SiteNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).SiteNo
            End Get
        End Property

        Public Property WhNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).WhNo
            End Get
            Set(value As String)
                ' Copy the record out, change the copy, then assign it back; if ISSUE_ITEM is a
                ' structure the cast yields a copy, and without the write-back the change would be
                ' lost.
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.WhNo = value
                ' The stock-side warehouse field is kept equal to WhNo, so setting "05" leaves
                ' both WhNo and SkWhNo as "05".
                rec.SkWhNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property YrNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).YrNo
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.YrNo = value
                ' Mirrors the year into SkYrNo in the same way that WhNo is mirrored, so the two
                ' year fields never drift apart through this setter.
                rec.SkYrNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property IssueNo() As String
            Get
                ' The public name IssueNo maps onto the record field IsNo, which is also the field
                ' that Key and DisplayDesc read.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).IsNo
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.IsNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property LineNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).LineNo
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.LineNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property WHScAcctclass() As String
            Get
                ' The three account-class properties each map one-to-one onto their own record
                ' field, so setting one leaves the other two and AcctClass unchanged.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).WhScAcctclass
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.WhScAcctclass = value
                Me.Value = rec
            End Set
        End Property

        Public Property SCScAcctclass() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).ScScAcctclass
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.ScScAcctclass = value
                Me.Value = rec
            End Set
        End Property

        Public Property SKScAcctclass() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).SkScAcctclass
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.SkScAcctclass = value
                Me.Value = rec
            End Set
        End Property

        Public ReadOnly Property AddedBy() As String
            Get
                ' The audit fields (adding and changing operator, the dates and the time stamp)
                ' are read-only here and reflect only what is already in Value.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).OprIdAdd
            End Get
        End Property

        Public ReadOnly Property ChangedBy() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).OprIdChg
            End Get
        End Property


        Public ReadOnly Property DateAdded() As Date
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).DateAdded
            End Get
        End Property

        Public ReadOnly Property DateChanged() As Date
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).DateChged

            End Get
        End Property

        Public ReadOnly Property TimeStamp() As Integer
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).TimeStamp
            End Get
        End Property


        Public Property TheStockRecord() As STOCKRecord

            Get
                ' The stock record is held by reference outside Value, like the issue record, and
                ' is Nothing until assigned.
                Return Me._theStockRecord
            End Get

            Set(ByVal value As STOCKRecord)
                Me._theStockRecord = value
            End Set
        End Property


        Public Property UnitPrice() As Double
            Get
                ' Price fields follow the same copy, change and write-back pattern as the string
                ' fields, with no rounding or range checks.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).UnitPrice
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.UnitPrice = value
                Me.Value = rec
            End Set
        End Property

        Public Property Surcharge() As Double
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).Surcharge
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.Surcharge = value
                Me.Value = rec
            End Set
        End Property

        Public Property WHScPer() As Double
            Get
                ' The three percentage properties are independent: changing one does not recompute
                ' the others or any amount.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).WhScPer
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.WhScPer = value
                Me.Value = rec
            End Set
        End Property


        Public Property SCScPer() As Double
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).ScScPer
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.ScScPer = value
                Me.Value = rec
            End Set
        End Property

        Public Property SKScPer() As Double
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).SkScPer
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.SkScPer = value
                Me.Value = rec
            End Set
        End Property


        Public Property OrderAmt() As Double
            Get
                ' Order, cancel and credit amounts are stored exactly as given, and no setter here
                ' derives one from another.
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).OrderAmt
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.OrderAmt = value
                Me.Value = rec
            End Set
        End Property


        Public Property CancelAmt() As Double
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).CancelAmt
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.CancelAmt = value
                Me.Value = rec
            End Set
        End Property

        Public Property CreditAmt() As Double
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).CreditAmt
            End Get
            Set(value As Double)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.CreditAmt = value
                Me.Value = rec
            End Set
        End Property


        Public Property SkNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).SkNo
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.SkNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property Status() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).Status
            End Get
            Set(value As String)
                ' Status is stored as given, and nothing in this class checks its value.
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.Status = value
                Me.Value = rec
            End Set
        End Property

        Public Property PLNo() As String
            Get
                Return CType(Me.Value, STRSYS.ISSUE_ITEM).PlNo
            End Get
            Set(value As String)
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.PlNo = value
                Me.Value = rec
            End Set
        End Property

        Public Property AcctClass() As String
            Get
                Return (CType(Me.Value, STRSYS.ISSUE_ITEM).Acctclass)
            End Get

            Set(ByVal Value As String)

                ' The parameter is named Value, so the Me qualifier is needed to reach the record
                ' property; a bare Value here means the incoming string.
                Dim rec As STRSYS.ISSUE_ITEM = CType(Me.Value, STRSYS.ISSUE_ITEM)
                rec.Acctclass = Value
                Me.Value = rec
            End Set
        End Property

#Region "Constant data sizes"
        Shared ReadOnly Property DLLRECSIZE() As Integer
            Get
                ' Computed on every access because the structure size depends on the server data
                ' type reported by the socket proxy, so it can change if that proxy changes.
                Return STRSYS.ISSUE_ITEM.GetSize((EntryPoint._MySocketProxy.ServerDataType))
            End Get
        End Property 'SIZE OF THE FILE RECORD STRUCTURE

        ' Size of the variable length data
        Shared ReadOnly Property ADDTLDATASIZE() As Integer
            Get
                ' Fixed extra space for variable-length data, added on top of the structure size
                ' to give TOTALSIZE.
                Return 206
            End Get
        End Property

        ' buffer size for the key to insert into
        Shared ReadOnly Property ADDTLADDREQUESTDATASIZE() As Integer
            Get
                ' Fixed extra space for the key in an add request, added to the structure size to
                ' give ADDREQUESTBUFFERSIZE.
                Return 107
            End Get
        End Property

        Shared ReadOnly Property TOTALSIZE() As Integer
            Get
                ' For example, if the structure size were 500, TOTALSIZE would be 706 and
                ' ADDREQUESTBUFFERSIZE would be 607.
                Return DLLRECSIZE + ADDTLDATASIZE
            End Get
        End Property

        ' buffer size for the add request
        Shared ReadOnly Property ADDREQUESTBUFFERSIZE() As Integer
            Get
                Return DLLRECSIZE + ADDTLADDREQUESTDATASIZE
            End Get
        End Property
#End Region

#Region "Properties -- Record"
        ''*************************************************************************************************
        ''* Define the properties of the records used when interacting with the
        ''* underlying server process
        ''*************************************************************************************************
        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                ' Reports the database name constant, which the base class uses to identify where
                ' this record lives.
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
                ' Starts as Nothing, so a failed cast or a failing getFullYear call makes Key
                ' return Nothing instead of throwing.
                Dim result As String = Nothing
                Try
                    ' Joins the parts with no separators, for example WhNo "01", the full year,
                    ' IsNo "123" and LineNo "4" give "01", then the year, then "1234"; telling
                    ' keys apart therefore relies on the width of each field.
                    With CType(Me.Value, STRSYS.ISSUE_ITEM)
                        'changed the key to contain the wh yr issueNo and Lineno on Dec. 1 2004 to fix records with the 
                        'screen containing only one item. 
                        result = .WhNo & getFullYear(.YrNo) & .IsNo & .LineNo
                    End With
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                ' Any exception is swallowed and Nothing is returned; otherwise the result is just
                ' issue number then line number, without warehouse or year.
                Dim result As String = Nothing
                Try
                    With CType(Me.Value, STRSYS.ISSUE_ITEM)
                        result = .IsNo & .LineNo
                    End With
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property
#End Region
    End Class
#End Region
#Region "CREDIT"

    '**************************************************
    '* Defines the CREDITRecord Class which derives from
    '* MasterfileRecordBase.
    '**************************************************
    Partial Public Class CREDITRecord
        Inherits MasterfileRecordBase

#Region "Class Members"
        ''++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ''+
        ''+   CLASS CONSTANTS --
        ''+
        ''++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        ' Class constants
        Private Const DBNAME As String = "STRSYS"
        ''' <summary>
        ''' Names the database and record type that this class stands for.
        ''' </summary>
        Private Const RECNAME As String = "CREDIT"

        ' Record fields for STRSYS.CREDIT 
        Private _dist As String ' District No. 
        Private _WH As String ' Warehouse No. 
        Private _FY As String ' Fiscal Year No. 
        Private _issueNo As String ' Issue No. 
        Private _lineNo As String ' Line No. 
        Private _skNo As String ' Stock No. 
        Private _siteNo As String ' Site No. 
        Private _unformattedAcctClass As String ' Account Class
        ''' <summary>
        ''' The Boolean flags start as False, and the Date fields start at the language default date
        ''' until something assigns them.
        ''' </summary>
        Private _surchargeFlag As Boolean ' Surcharge flag
        Private _restockingFlag As Boolean ' Restocking flag
        Private _creditDate As Date ' Credit date
        Private _auditDate As Date ' Date form field was last updated
        Private _auditID As String ' Operator ID
        ''' <summary>
        ''' The audit time is an Integer, like the TimeStamp on the issue item record.
        ''' </summary>
        Private _auditTime As Integer ' Time form field was last updated

        ' Local Objects
        Private _theIssueItemRecord As ISSUE_ITEMRecord
        ''' <summary>
        ''' The linked issue-item and stock records start as Nothing and are separate from any
        ''' record data.
        ''' </summary>
        Private _theStockrecord As STOCKRecord
#End Region
    End Class
#End Region
End Class
