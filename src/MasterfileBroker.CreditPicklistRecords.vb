' Wraps credit records and pick-list item records in broker objects that expose their fields as
' properties. CREDITRecord keeps most values in its own fields, which the caller fills before
' calling ToAddRequestString or ToChangeDescriptionRequestString. Both builders lay out the same
' leading fields in the same order. The change request then adds an audit stamp and replacement
' descriptions. PL_ITEMRecord instead reads each value straight from the PL_ITEM held in the base
' Value, and its setters write a changed copy back. In both classes Key and DisplayDesc come from
' the wrapped record and stay Nothing when it cannot be read.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETPortSupport
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.QSSNETControls


Partial Public Class MasterfileBroker

    Partial Public Class CREDITRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' Builds the add request by appending each field at a fixed width in a set order, so every
        ''' field sits at a fixed offset; moving, adding or resizing one field shifts all the fields
        ''' after it. District and warehouse are filled with '0' to 3 and 2 places. Quantity and
        ''' restocking fee go through VarToQDBISignedNum with 9 and 2, and unit price and surcharge
        ''' with 7 and 4. The record ends with 20 blanks where the ship date number goes.
        ''' </summary>
        Public Function ToAddRequestString() As String

            Dim sbData As New System.Text.StringBuilder

            sbData.Append(GetFixedLengthString(Me.Dist, 3, "0"c))
            sbData.Append(GetFixedLengthString(WH, 2, "0"c))
            sbData.Append(getFullYear(FY))
            sbData.Append(GetFixedLengthString(IssueNo, 6))
            sbData.Append(GetFixedLengthString(LineNo, 4))
            sbData.Append(GetFixedLengthString(SkNo, 6))
            sbData.Append(GetFixedLengthString(SiteNo, 4))
            sbData.Append(VarToQDBISignedNum(QtyOrdered, 9, 2))
            ' Description must hold at least three entries, because a shorter array set through
            ' the Description property makes this loop throw. Each line takes 60 characters, so
            ' the three lines take 180 together.
            For intIndex As Integer = 0 To 2
                sbData.Append(GetFixedLengthString(Description(intIndex), 60, , True))
            Next
            sbData.Append(VarToQDBISignedNum(UnitPrice, 7, 4))
            sbData.Append(GetFixedLengthString(UnformattedAcctClass, 50, , True))
            sbData.Append(VarToQDBISignedNum(Surcharge, 7, 4))
            sbData.Append(BooleanToHPYesNo(SurchargeFlag))
            sbData.Append(BooleanToHPYesNo(RestockingFlag))
            sbData.Append(VarToQDBISignedNum(RestockingFee, 9, 2))
            ' CreditDate is written as CCYYMMDD with no zero-date check, unlike AuditDate in the
            ' change request.
            sbData.Append(getCCYYMMDDStringFromDate(CreditDate))
            'this is the ship date number
            sbData.Append(Space(20))

            Return sbData.ToString

        End Function

        ''' <summary>
        ''' Builds the change-description request from the same leading fields as
        ''' ToAddRequestString, with the same order and widths but without the 20 trailing blanks.
        ''' The audit stamp and the three replacement descriptions follow. A change to the shared
        ''' layout has to be made in both methods to keep them aligned.
        ''' </summary>
        Public Function ToChangeDescriptionRequestString() As String

            Dim sbData As New System.Text.StringBuilder

            sbData.Append(GetFixedLengthString(Me.Dist, 3, "0"c))
            sbData.Append(GetFixedLengthString(WH, 2, "0"c))
            sbData.Append(getFullYear(FY))
            sbData.Append(GetFixedLengthString(IssueNo, 6))
            sbData.Append(GetFixedLengthString(LineNo, 4))
            sbData.Append(GetFixedLengthString(SkNo, 6))
            sbData.Append(GetFixedLengthString(SiteNo, 4))
            sbData.Append(VarToQDBISignedNum(QtyOrdered, 9, 2))
            For intIndex As Integer = 0 To 2
                sbData.Append(GetFixedLengthString(Description(intIndex), 60, , True))
            Next
            sbData.Append(VarToQDBISignedNum(UnitPrice, 7, 4))
            sbData.Append(GetFixedLengthString(UnformattedAcctClass, 50, , True))
            sbData.Append(VarToQDBISignedNum(Surcharge, 7, 4))
            sbData.Append(BooleanToHPYesNo(SurchargeFlag))
            sbData.Append(BooleanToHPYesNo(RestockingFlag))
            sbData.Append(VarToQDBISignedNum(RestockingFee, 9, 2))
            sbData.Append(getCCYYMMDDStringFromDate(CreditDate))

            ' A zero audit date is sent as 8 blanks, which keeps the 8-character CCYYMMDD slot at
            ' its width so the audit ID and time still start at the same offset.
            If isZeroDate(AuditDate) = True Then
                sbData.Append(Space(8))
            Else
                sbData.Append(getCCYYMMDDStringFromDate(AuditDate))
            End If
            sbData.Append(GetFixedLengthString(AuditID, 4, , True))
            sbData.Append(GetFixedLengthString(AuditTime, 8, "0"c))
            ' NewDescription, like Description, must hold at least three entries or this loop
            ' throws.
            For intIndex As Integer = 0 To 2
                sbData.Append(GetFixedLengthString(NewDescription(intIndex), 60, , True))
            Next
            Return sbData.ToString

        End Function

        ''' <summary>
        ''' Starts from a new CREDIT as the wrapped value, while the field-backed properties below
        ''' begin at their defaults.
        ''' </summary>
        Public Sub New()
            MyBase.New(New CREDIT())

        End Sub

        Public Sub New(ByVal val As CREDIT)
            MyBase.new(val)

        End Sub

        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)

        End Sub

        ''' <summary>
        ''' Numeric fields start at zero. The description arrays are declared (2), which gives three
        ''' elements indexed 0 to 2, and that is what the request builders and
        ''' DisplayableDescription expect.
        ''' </summary>
        Private _qtyOrdered As Double = 0.0
        Private _description(2) As String
        Private _unitPrice As Double = 0.0
        Private _surcharge As Double = 0.0
        Private _restockingFee As Double = 0.0
        Private _newDescription(2) As String

        ''' <summary>
        ''' The audit properties are read only by ToChangeDescriptionRequestString, and the add
        ''' request leaves them out.
        ''' </summary>
        Public Property AuditDate() As Date
            Get
                Return _auditDate
            End Get

            Set(ByVal Value As Date)
                _auditDate = Value
            End Set
        End Property
        ''' <summary>
        ''' AuditTime is an Integer here but goes into the request as an 8-place field filled with
        ''' '0'.
        ''' </summary>
        Public Property AuditTime() As Integer
            Get
                Return _auditTime
            End Get

            Set(ByVal Value As Integer)
                _auditTime = Value
            End Set
        End Property

        Public Property CreditDate() As DateTime
            Get
                Return _creditDate
            End Get

            Set(ByVal value As DateTime)
                _creditDate = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Description or NewDescription replaces the whole array, so the array passed in
        ''' is the one the builders later index from 0 to 2.
        ''' </summary>
        Public Property Description() As String()
            Get
                Return _description
            End Get

            Set(ByVal Value As String())
                _description = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal Value As String)
                _dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property IssueNo() As String
            Get
                Return _issueNo
            End Get
            Set(ByVal Value As String)
                _issueNo = Value
            End Set
        End Property

        Public Property LineNo() As String
            Get
                Return _lineNo
            End Get
            Set(ByVal Value As String)
                _lineNo = Value
            End Set
        End Property

        Public Property NewDescription() As String()
            Get
                Return _newDescription
            End Get

            Set(ByVal Value As String())
                _newDescription = Value
            End Set
        End Property

        Public Property QtyOrdered() As Double
            Get
                Return _qtyOrdered
            End Get
            Set(ByVal Value As Double)
                _qtyOrdered = Value
            End Set
        End Property

        Public Property RestockingFee() As Double
            Get
                Return _restockingFee
            End Get
            Set(ByVal Value As Double)
                _restockingFee = Value
            End Set
        End Property

        Public Property RestockingFlag() As Boolean
            Get
                Return _restockingFlag
            End Get
            Set(ByVal Value As Boolean)
                _restockingFlag = Value
            End Set
        End Property

        Public Property SiteNo() As String
            Get
                Return _siteNo
            End Get
            Set(ByVal Value As String)
                _siteNo = Value
            End Set
        End Property

        Public Property SkNo() As String
            Get
                Return _skNo
            End Get
            Set(ByVal Value As String)
                _skNo = Value
            End Set
        End Property

        Public Property Surcharge() As Double
            Get
                Return _surcharge
            End Get
            Set(ByVal Value As Double)
                _surcharge = Value
            End Set
        End Property

        Public Property UnformattedAcctClass() As String
            Get
                Return _unformattedAcctClass
            End Get
            Set(ByVal Value As String)
                _unformattedAcctClass = Value
            End Set
        End Property

        Public Property AuditID() As String
            Get
                Return _auditID
            End Get
            Set(ByVal Value As String)
                _auditID = Value
            End Set
        End Property

        Public Property SurchargeFlag() As Boolean
            Get
                Return _surchargeFlag
            End Get
            Set(ByVal Value As Boolean)
                _surchargeFlag = Value
            End Set
        End Property

        Public Property UnitPrice() As Double
            Get
                Return _unitPrice
            End Get
            Set(ByVal Value As Double)
                _unitPrice = Value
            End Set
        End Property
        Public Property TheIssueItemRecord() As ISSUE_ITEMRecord
            Get
                Return _theIssueItemRecord
            End Get
            Set(ByVal value As ISSUE_ITEMRecord)
                _theIssueItemRecord = value
            End Set
        End Property
        ''' <summary>
        ''' Reached through the issue item record, so it is Nothing until TheIssueItemRecord has
        ''' been set.
        ''' </summary>
        Public ReadOnly Property TheIssueRecord() As ISSUERecord
            Get
                If Me.TheIssueItemRecord IsNot Nothing Then Return TheIssueItemRecord.TheIssueRecord Else Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Unlike the field-backed properties, this reads and writes OrderAmt on the CREDIT held in
        ''' Value. If the cast or read throws, the getter falls through the empty Catch and returns
        ''' 0.
        ''' </summary>
        Public Property OrderAmount() As Double
            Get
                Try
                    Return CType(Me.Value, CREDIT).OrderAmt
                Catch ex As Exception

                End Try
            End Get
            Set(ByVal Value As Double)
                ' The record is taken out of Value, changed, and assigned back, so the new amount
                ' is kept even when Value hands out a copy.
                Dim upRecord As CREDIT = Me.Value
                upRecord.OrderAmt = Value
                Me.Value = upRecord
            End Set
        End Property

        ''' <summary>
        ''' Joins the non-blank description lines with single spaces and returns Nothing when
        ''' Description is Nothing or every line is blank. Lines are tested trimmed but appended as
        ''' stored. For example, {"BOLT", "", "NUT"} builds "BOLT " and then "BOLT NUT", while
        ''' {"BOLT", "NUT", ""} ends as "BOLT NUT " before the trailing space is cut.
        ''' </summary>
        Public ReadOnly Property DisplayableDescription() As String
            Get
                Dim strDescription As String = Nothing
                If Me.Description Is Nothing Then Return strDescription
                For i As Integer = 0 To 2
                    If String.IsNullOrEmpty(Trim(Me.Description(i))) = False Then
                        If i < 2 Then
                            strDescription += Me.Description(i) + Space(1)
                        Else
                            strDescription += Me.Description(i)
                        End If
                    End If
                Next
                ' Only one trailing character is removed, which is the separator left when the
                ' third line is blank; spaces stored inside a line stay.
                If String.IsNullOrEmpty(strDescription) = False Then
                    If strDescription.Substring(strDescription.Length - 1, 1) = Space(1) Then
                        strDescription = strDescription.Substring(0, strDescription.Length - 1)
                    End If
                End If
                Return strDescription
            End Get
        End Property

        ''' <summary>
        ''' A Shared property, so callers read the 337 without an instance.
        ''' </summary>
        Public Shared ReadOnly Property CUSTOMSIZE() As Integer
            Get
                Return 337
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

        ''' <summary>
        ''' Concatenates warehouse, full year, issue number and line number from the wrapped CREDIT
        ''' with no separators. A failed cast or read leaves the key as Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim strKey As String = Nothing

                Try

                    Dim theCreditRecord As CREDIT = Me.Value
                    strKey = theCreditRecord.WhNo + getFullYear(theCreditRecord.YrNo) + theCreditRecord.IsNo + theCreditRecord.LineNo

                Catch ex As Exception

                End Try

                Return strKey

            End Get
        End Property

        ''' <summary>
        ''' Issue number directly followed by line number, or Nothing if Value cannot be read as a
        ''' CREDIT.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim strDisplayString As String = Nothing
                Try

                    Dim theCreditRecord As CREDIT = Me.Value
                    strDisplayString = theCreditRecord.IsNo + theCreditRecord.LineNo

                Catch ex As Exception

                End Try

                Return strDisplayString

            End Get
        End Property

        Public Property WH() As String
            Get
                Return _WH
            End Get
            Set(ByVal Value As String)
                _WH = Value
            End Set
        End Property


    End Class


    Partial Public Class PL_ITEMRecord
        Inherits MasterfileRecordBase
        Implements IComparable(Of MasterfileBroker.PL_ITEMRecord)

        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "PL_ITEM"

        ''' <summary>
        ''' Wraps a new PL_ITEM constructed from Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.new(New PL_ITEM(Nothing))
        End Sub
        Public Sub New(ByVal val As PL_ITEM)
            MyBase.new(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.new(imfr)
        End Sub

        ''' <summary>
        ''' Issue number at 6 places followed by line number at 4, so the line number starts at the
        ''' same position in every sort key. On failure it returns an empty string rather than
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property SortKey() As String
            Get
                Dim theString As String = String.Empty
                Try

                    theString = GetFixedLengthString(Me.IssueNo, 6) + GetFixedLengthString(Me.LineNo, 4)

                Catch ex As Exception

                End Try
                Return theString
            End Get
        End Property

        ''' <summary>
        ''' The related issue, issue item and stock records are only held here. Nothing in this
        ''' class loads them, so they stay Nothing until a caller sets them.
        ''' </summary>
        Private _theIssueHeaderRecord As ISSUERecord = Nothing
        Public Property TheIssueHeaderRecord() As ISSUERecord
            Get
                Return _theIssueHeaderRecord
            End Get
            Set(ByVal value As ISSUERecord)
                _theIssueHeaderRecord = value
            End Set
        End Property

        Private _theIssueItemrecord As ISSUE_ITEMRecord = Nothing
        Public Property TheIssueItemrecord() As ISSUE_ITEMRecord
            Get
                Return _theIssueItemrecord
            End Get
            Set(ByVal value As ISSUE_ITEMRecord)
                _theIssueItemrecord = value
            End Set
        End Property

        Private _theStockrecord As STOCKRecord = Nothing
        Public Property TheStockrecord() As STOCKRecord
            Get
                Return _theStockrecord
            End Get
            Set(ByVal value As STOCKRecord)
                _theStockrecord = value
            End Set
        End Property

        ''' <summary>
        ''' Each of these read-only properties casts Value to PL_ITEM on every call, and unlike Key
        ''' and DisplayDesc, none of them catches a failed cast.
        ''' </summary>
        Public ReadOnly Property WHNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).WhNo
            End Get
        End Property
        Public ReadOnly Property DiNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).DiNo
            End Get
        End Property

        Public ReadOnly Property YrNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).YrNo
            End Get
        End Property
        Public ReadOnly Property SkNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).SkNo
            End Get
        End Property

        Public ReadOnly Property IssueNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).IsNo
            End Get

        End Property

        Public ReadOnly Property LineNo() As String
            Get
                Return CType(Me.Value, PL_ITEM).LineNo
            End Get
        End Property

        Public ReadOnly Property Qty() As Double
            Get
                Return CType(Me.Value, PL_ITEM).Qty
            End Get
        End Property

        ''' <summary>
        ''' Each setter copies the record out of Value, changes one field and assigns the record
        ''' back, so the change is kept even when Value hands out a copy.
        ''' </summary>
        Public Property FillAmt() As Double
            Get
                Return CType(Me.Value, PL_ITEM).FillAmt
            End Get
            Set(ByVal value As Double)
                Dim updatedRecord As PL_ITEM = Me.Value
                updatedRecord.FillAmt = value
                Me.Value = updatedRecord
            End Set
        End Property

        Public Property CancAmt() As Double
            Get
                Return CType(Me.Value, PL_ITEM).CancAmt
            End Get

            Set(ByVal value As Double)
                Dim updatedRecord As PL_ITEM = Me.Value
                updatedRecord.CancAmt = value
                Me.Value = updatedRecord
            End Set
        End Property

        Public Property BIssAmt() As Double
            Get
                Return CType(Me.Value, PL_ITEM).BissAmt
            End Get
            Set(ByVal value As Double)
                Dim updatedRecord As PL_ITEM = Me.Value
                updatedRecord.BissAmt = value
                Me.Value = updatedRecord
            End Set
        End Property

        Public ReadOnly Property No() As String
            Get
                Return CType(Me.Value, PL_ITEM).No
            End Get
        End Property

        ''' <summary>
        ''' SiteNo comes back as an Integer here, whereas CREDITRecord keeps SiteNo as a string.
        ''' </summary>
        Public ReadOnly Property SiteNo() As Integer
            Get
                Return CType(Me.Value, PL_ITEM).SiteNo
            End Get
        End Property

        Public ReadOnly Property AcctClass() As String
            Get
                Return CType(Me.Value, PL_ITEM).Acctclass
            End Get
        End Property

        Public ReadOnly Property Cost() As Double
            Get
                Return CType(Me.Value, PL_ITEM).Cost
            End Get
        End Property

        Public ReadOnly Property DateFilled() As Date
            Get
                Return CType(Me.Value, PL_ITEM).DateFilled
            End Get
        End Property

        Public ReadOnly Property TimeFilled() As Integer
            Get
                Return CType(Me.Value, PL_ITEM).TimeFilled
            End Get
        End Property

        Public ReadOnly Property DateAdded() As Date
            Get
                Return CType(Me.Value, PL_ITEM).DateAdded
            End Get
        End Property
        Public ReadOnly Property TimeStamp() As Integer
            Get
                Return CType(Me.Value, PL_ITEM).TimeStamp
            End Get
        End Property
        Public ReadOnly Property DatePrnPL() As Date
            Get
                Return CType(Me.Value, PL_ITEM).DatePrnPl
            End Get
        End Property
        Public ReadOnly Property DatePrnDS() As Date
            Get
                Return CType(Me.Value, PL_ITEM).DatePrnDs
            End Get
        End Property

        Public Property DSMsg() As String
            Get
                Return CType(Me.Value, PL_ITEM).DsMsg
            End Get
            Set(ByVal value As String)
                Dim updatedRecord As PL_ITEM = Me.Value
                updatedRecord.DsMsg = value
                Me.Value = updatedRecord
            End Set
        End Property

        ''' <summary>
        ''' True once DateFilled holds a non-zero date, so a record whose fill date is still the
        ''' zero date counts as unfilled.
        ''' </summary>
        Public ReadOnly Property IsFilled() As Boolean
            Get
                Return Not isZeroDate(Me.DateFilled)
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

        'PL_ITEM record key is the concatenation of: "YrNo", "WhNo", "No", "IsNo", "LineNo", and "SkNo"

        Public Overrides ReadOnly Property Key() As String
            Get
                ' The year goes through getFullYear before the other parts are joined, and any
                ' failure leaves the key as Nothing.
                Dim strKey As String = Nothing

                Try

                    Dim thePLItemRec As PL_ITEM = Me.Value
                    strKey = getFullYear(thePLItemRec.YrNo) + thePLItemRec.WhNo + thePLItemRec.No + thePLItemRec.IsNo + thePLItemRec.LineNo + thePLItemRec.SkNo

                Catch ex As Exception

                End Try

                Return strKey

            End Get
        End Property

        ''' <summary>
        ''' The pick-list number alone. Returns Nothing if the record can't be read.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim strDisplayString As String = Nothing
                Try

                    Dim thePLItemRec As PL_ITEM = Me.Value
                    strDisplayString = thePLItemRec.No

                Catch ex As Exception

                End Try

                Return strDisplayString

            End Get
        End Property
    End Class

End Class
