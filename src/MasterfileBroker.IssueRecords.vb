' Adds two nested record types to MasterfileBroker: an issue header over STRSYS.ISSUE and an issue
' line item over STRSYS.ISSUE_ITEM, both built on MasterfileRecordBase. Most header properties
' read or change one field of the structure held in Value, while the item class adds in-memory
' quantities, costs and stock details that are not part of that structure. Records are linked in
' both directions: assigning ItemRecords points each item back at its header, and assigning
' CreditRecords points each credit back at its item. Flags such as IsApproved,
' IsOneOrMoreIssueItemsPicklisted and CreditsAllowable are worked out on each read from those
' fields and linked items, and ToAddRequestString writes an item as one fixed-width string.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

Partial Public Class MasterfileBroker

#Region "Issue Management"

#Region "Nested Class Issue Record"
    Partial Public Class ISSUERecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' Every structure-backed property uses the same pattern: copy Value into a local
        ''' STRSYS.ISSUE, read or change one field, and in setters assign the whole local back to
        ''' Value so the change goes through the base record's Value setter.
        ''' </summary>
        Public Property DiNo() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.DiNo
            End Get
            Set(Value As String)
                ' Inside the setter the parameter named Value hides the base property, so Me.Value
                ' is needed to reach the record itself; writing plain Value here would read the
                ' incoming string instead.
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.DiNo = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property SiteNo() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.SiteNo
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.SiteNo = Value
                Me.Value = theRec
            End Set
        End Property

        ''' <summary>
        ''' ApprDate, ApprTime, ApprFlag and ApprOprId are parallel arrays, one slot per approval;
        ''' IsApproved looks only at slots 0 to 2 of ApprFlag.
        ''' </summary>
        Public Property ApprovalDate() As Date()
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.ApprDate
            End Get
            Set(Value As Date())
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.ApprDate = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property ApprovalTime() As Integer()
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.ApprTime
            End Get
            Set(Value As Integer())
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.ApprTime = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property ApprovalStatus() As String()
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.ApprFlag
            End Get
            Set(Value As String())
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.ApprFlag = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property YrNo() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.YrNo
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.YrNo = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property IssueNo() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.No
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.No = Value
                Me.Value = theRec
            End Set
        End Property

        Public ReadOnly Property IsApproved() As Boolean
            Get
                ' Resume Next lets a missing or short ApprovalStatus array pass: a failing
                ' comparison skips its assignment, IsApproved keeps its last value (False), and
                ' the loop goes on to the next slot.
                On Error Resume Next

                Dim ctr As Integer

                IsApproved = False
                ' True as soon as any of the first three slots is exactly "A"; for example {"",
                ' "A", ""} gives False at slot 0 and then True at slot 1, which exits.
                For ctr = 0 To 2
                    IsApproved = (ApprovalStatus(ctr) = "A")
                    If IsApproved = True Then Exit Property
                Next ctr
            End Get
        End Property

        ''' <summary>
        ''' An item counts as picklisted when its trimmed PLNo parses to a positive integer; " 12 "
        ''' gives 12 and counts, while blank, "0" or non-numeric text gives 0 and does not.
        ''' </summary>
        ReadOnly Property IsOneOrMoreIssueItemsPicklisted() As Boolean
            Get
                Dim theRec As ISSUE_ITEMRecord
                Dim plno As Integer

                IsOneOrMoreIssueItemsPicklisted = False
                ' With no item array the result stays False.
                If (ItemRecords Is Nothing = False) Then
                    For Each theRec In ItemRecords
                        plno = 0
                        Integer.TryParse(Trim(theRec.PLNo), plno)
                        If (plno > 0) Then
                            IsOneOrMoreIssueItemsPicklisted = True
                            Exit For
                        End If
                    Next
                End If
            End Get
        End Property

        Public Property GLMode() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.GlMode
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.GlMode = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property AcctControl() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.AcctControl
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.AcctControl = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property ApprOprId() As String()
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.ApprOprId
            End Get
            Set(Value As String())
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.ApprOprId = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property DateAdded() As Date
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.DateAdded
            End Get
            Set(Value As Date)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.DateAdded = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property DateChged() As Date
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.DateChged
            End Get
            Set(Value As Date)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.DateChged = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.DateStamp
            End Get
            Set(Value As Date)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.DateStamp = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property TimeStamp() As Integer
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.TimeStamp
            End Get
            Set(Value As Integer)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.TimeStamp = Value
                Me.Value = theRec
            End Set
        End Property

        Public Property Desc() As String
            Get
                Dim theRec As STRSYS.ISSUE = Value
                Return theRec.Desc
            End Get
            Set(Value As String)
                Dim theRec As STRSYS.ISSUE = Me.Value
                theRec.Desc = Value
                Me.Value = theRec
            End Set
        End Property

        ''' <summary>
        ''' True if at least one linked item has CreditsAllowed, that is a NetQtyIssued above zero;
        ''' a Nothing or empty item array gives False.
        ''' </summary>
        ReadOnly Property CreditsAllowable As Boolean
            Get
                Dim theRec As ISSUE_ITEMRecord

                If ItemRecords Is Nothing = True Then
                    CreditsAllowable = False
                    Exit Property
                End If

                For Each theRec In ItemRecords
                    If theRec.CreditsAllowed = True Then
                        CreditsAllowable = True
                        Exit Property
                    End If
                Next
                CreditsAllowable = False
            End Get
        End Property

        Shared ReadOnly Property DLLRECSIZE() As Integer
            Get
                ' The structure size depends on the server data type reported by the socket proxy,
                ' so it is looked up on each call instead of being a constant.
                Return STRSYS.ISSUE.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            End Get
        End Property

        Public Property ItemRecords As ISSUE_ITEMRecord()
            Get
                Return _itemRecords
            End Get
            Set(value As ISSUE_ITEMRecord())
                ' Items are linked back to this header only when the whole array is assigned;
                ' replacing one element later does not link the new item.
                _itemRecords = value
                If _itemRecords Is Nothing = False Then
                    ' A Nothing element throws on the assignment below, and the empty Catch
                    ' absorbs it, which ends the loop, so items after that element stay unlinked.
                    Try
                        For Each rec In _itemRecords
                            rec.TheIssueRecord = Me
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End Set
        End Property

        Shared ReadOnly Property AMOUNTSSIZE() As Integer
            Get
                ' A fixed 36 bytes added after the structure when the full size is worked out.
                Return 9 * 4
            End Get
        End Property

        Public Shared ReadOnly Property TOTALSIZE() As Integer
            Get
                ' Full size is the structure size plus the 36 bytes of AMOUNTSSIZE.
                Return ISSUERecord.DLLRECSIZE + ISSUERecord.AMOUNTSSIZE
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
        ''' The key is the warehouse number, the year returned by getFullYear for YrNo, and the
        ''' issue number joined with no separator; if Value cannot be cast, the key is Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim theRec As STRSYS.ISSUE

                Key = vbNullString
                Try
                    theRec = Value
                    Key = theRec.WhNo & getFullYear(theRec.YrNo) & theRec.No
                Catch ex As Exception
                End Try
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim theRec As STRSYS.ISSUE

                DisplayDesc = vbNullString
                Try
                    theRec = Value
                    ' Appending "" turns a Nothing issue number into an empty string.
                    DisplayDesc = theRec.No & ""
                Catch ex As Exception
                End Try
            End Get
        End Property

        Public Property TheSiteRecord As SITERecord
            Get
                Return _theSiteRecord
            End Get
            Set(value As SITERecord)
                _theSiteRecord = value
            End Set
        End Property

        ''' <summary>
        ''' TotalAddtlCost, TotalOrderCost and TotalTax are plain stored values with no derivation
        ''' in their getters, so they hold only what the loading code assigns.
        ''' </summary>
        Public Property TotalAddtlCost As Double
            Get
                Return _totalAddtlCost
            End Get
            Set(value As Double)
                _totalAddtlCost = value
            End Set
        End Property

        Public Property TotalOrderCost As Double
            Get
                Return _totalOrderCost
            End Get
            Set(value As Double)
                _totalOrderCost = value
            End Set
        End Property

        Public Property TotalTax As Double
            Get
                Return _totalTax
            End Get
            Set(value As Double)
                _totalTax = value
            End Set
        End Property

        ''' <summary>
        ''' An out-of-range index or a missing array gives Nothing instead of an exception, so
        ''' callers must check for Nothing.
        ''' </summary>
        Public Function GetIssueItemRecordByIndex(idx As Integer) As ISSUE_ITEMRecord
            If ItemRecords Is Nothing Then Return Nothing

            If idx < 0 OrElse idx >= ItemRecords.Length Then Return Nothing
            Return ItemRecords(idx)
        End Function

        Public Function GetIssueItemRecordByLineNo(lineNo As String) As ISSUE_ITEMRecord
            GetIssueItemRecordByLineNo = Nothing
            ' Blank or whitespace-only input returns Nothing at once; otherwise the comparison
            ' below is exact and untrimmed, so "1" does not match "001" or "1 ".
            If String.IsNullOrEmpty(Trim(lineNo)) = True Then Exit Function

            If ItemRecords Is Nothing Then Exit Function
            ' The first item with a matching line number wins; later duplicates are never
            ' returned.
            For Each rec As ISSUE_ITEMRecord In ItemRecords
                If rec.LineNo = lineNo Then
                    Return rec
                End If
            Next
            Return Nothing
        End Function

        Public Function GetIssueItemRecordBySkNo(skNo As String) As ISSUE_ITEMRecord
            GetIssueItemRecordBySkNo = Nothing
            ' Same rules as the line-number lookup: blank input gives Nothing, matching is exact
            ' and the first match is returned.
            If String.IsNullOrEmpty(Trim(skNo)) = True Then Exit Function

            If ItemRecords Is Nothing Then Exit Function
            For Each rec As ISSUE_ITEMRecord In ItemRecords
                If rec.SkNo = skNo Then
                    Return rec
                End If
            Next
            Return Nothing
        End Function

    End Class
#End Region 'Nested Class Issue Record

#Region "Nested Class Issue Item Record"
    Partial Public Class ISSUE_ITEMRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' Database and record names for the item class.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "ISSUE_ITEM"

        ''' <summary>
        ''' Items can start from an empty STRSYS.ISSUE_ITEM, wrap an existing structure, or be built
        ''' from a retriever.
        ''' </summary>
        Public Sub New()
            MyBase.New(New STRSYS.ISSUE_ITEM)
        End Sub

        Public Sub New(val As STRSYS.ISSUE_ITEM)
            MyBase.New(val)
        End Sub

        Public Sub New(imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        ''' <summary>
        ''' True only when Status is exactly "E"; IsExpensed below works the same way with "X".
        ''' </summary>
        ReadOnly Property IsEncumbered() As Boolean
            Get
                IsEncumbered = (Status = "E")
            End Get
        End Property

        ReadOnly Property IsExpensed() As Boolean
            Get
                IsExpensed = (Status = "X")
            End Get
        End Property

        Public Property CreditRecords() As CREDITRecord()
            Get
                CreditRecords = _creditRecords
            End Get
            Set(value As CREDITRecord())
                ' Like ItemRecords on the header, credits are linked back to this item only on
                ' whole-array assignment, and a Nothing element stops the linking loop silently.
                _creditRecords = value
                If (value Is Nothing = False) Then
                    Try
                        For Each rec In value
                            rec.TheIssueItemRecord = Me
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End Set
        End Property

        ReadOnly Property CreditsAllowed As Boolean
            Get
                ' Credits are allowed only for a positive NetQtyIssued; zero or negative
                ' quantities give False, which also feeds the header's CreditsAllowable.
                CreditsAllowed = (NetQtyIssued > 0)
            End Get
        End Property

        ReadOnly Property AmountAvailableToCredit() As Double
            Get
                ' NetQtyIssued minus CreditAmt, for example 10 - 4 = 6; the result is not clamped,
                ' so it goes negative when CreditAmt is larger, and it is separate from the stored
                ' QtyAvailableForCredit.
                AmountAvailableToCredit = NetQtyIssued - CreditAmt
            End Get
        End Property


        ''' <summary>
        ''' These quantities and descriptions live only in memory beside the structure; numeric ones
        ''' start at 0 and nothing here recalculates them, so they stay as loaded or assigned.
        ''' </summary>
        Dim _totalCost As Double = 0
        Dim _qtyBackIssued As Double = 0
        Dim _qtyBIRecvd As Double = 0
        Dim _cancelledIssues As Double = 0
        Dim _issueCredits As Double = 0
        Dim _netQtyIssued As Double = 0
        Dim _qtyAvailableForCancel As Double = 0
        Dim _qtyAvailableForCredit As Double = 0
        Dim _stockAUP As Double = 0
        Dim _stockLongDescription As String

        Public Property NetQtyIssued As Double
            Get
                Return _netQtyIssued
            End Get
            Set(value As Double)
                _netQtyIssued = value
            End Set
        End Property

        Public Property QtyAvailableForCancel As Double
            Get
                Return _qtyAvailableForCancel
            End Get
            Set(value As Double)
                _qtyAvailableForCancel = value
            End Set
        End Property

        Public Property QtyAvailableForCredit As Double
            Get
                Return _qtyAvailableForCredit
            End Get
            Set(value As Double)
                _qtyAvailableForCredit = value
            End Set
        End Property

        Public Property QtyBackIssued As Double
            Get
                Return _qtyBackIssued
            End Get
            Set(value As Double)
                _qtyBackIssued = value
            End Set
        End Property

        Public Property QtyBIRecvd As Double
            Get
                Return _qtyBIRecvd
            End Get
            Set(value As Double)
                _qtyBIRecvd = value
            End Set
        End Property

        Public Property CancelledIssues As Double
            Get
                Return _cancelledIssues
            End Get
            Set(value As Double)
                _cancelledIssues = value
            End Set
        End Property

        Public Property StockLongDescription As String
            Get
                Return _stockLongDescription
            End Get
            Set(value As String)
                _stockLongDescription = value
            End Set
        End Property

        Public Property TotalCost As Double
            Get
                Return _totalCost
            End Get
            Set(value As Double)
                _totalCost = value
            End Set
        End Property

        Public Property IssueCredits As Double
            Get
                Return _issueCredits
            End Get
            Set(value As Double)
                _issueCredits = value
            End Set
        End Property

        Dim _unformattedAcctClass As String
        ''' <summary>
        ''' The setter stores the value both in this field and in the structure's Acctclass, but the
        ''' getter reads only the field, so an Acctclass loaded straight into the structure is not
        ''' seen here until the setter runs.
        ''' </summary>
        Public Property UnformattedAcctClass() As String
            Get
                UnformattedAcctClass = _unformattedAcctClass
            End Get
            Set(Value As String)
                _unformattedAcctClass = Value
                Dim theRec As STRSYS.ISSUE_ITEM = Me.Value
                theRec.Acctclass = Value
                Me.Value = theRec
            End Set
        End Property

        Dim _unitOfIssue As String
        Public Property UnitOfIssue() As String
            Get
                UnitOfIssue = _unitOfIssue
            End Get
            Set(Value As String)
                _unitOfIssue = Value
            End Set
        End Property

        Dim _BIDescription As String
        Public Property BIDescription() As String
            Get
                BIDescription = _BIDescription
            End Get
            Set(Value As String)
                _BIDescription = Value
            End Set
        End Property

        Dim _BIFlag As Boolean
        Public Property BIFlag() As Boolean
            Get
                BIFlag = _BIFlag
            End Get
            Set(Value As Boolean)
                _BIFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds the item's base string, then appends fixed-width fields in this order:
        ''' 40-character stock description, StockAUP (7, 4), QtyBackIssued (9, 2), the BIFlag yes/no
        ''' value, 30-character BI description, and QtyBIRecvd (9, 2).
        ''' </summary>
        Public Function ToAddRequestString() As String
            Dim stb As New System.Text.StringBuilder

            ' Every later field sits at an offset after this text, so changing the order or the
            ' widths moves every field that follows.
            stb.Append(Me.ToString)
            stb.Append(CoreRoutines.GetFixedLengthString(StockLongDescription, 40, " "c, True))
            stb.Append(QSSHPNET.VarToQDBISignedNum(StockAUP, 7, 4))
            stb.Append(QSSHPNET.VarToQDBISignedNum(QtyBackIssued, 9, 2))
            stb.Append(BooleanToHPYesNo(BIFlag, False))
            stb.Append(CoreRoutines.GetFixedLengthString(BIDescription, 30, " "c, True))
            stb.Append(QSSHPNET.VarToQDBISignedNum(QtyBIRecvd, 9, 2))
            Return stb.ToString
        End Function

        Dim _itemOnFile As Boolean = False

        Public Property StockShortDesc As String
            Get
                Return _StockShortDesc
            End Get
            Set(value As String)
                _StockShortDesc = value
            End Set
        End Property
        Dim _StockShortDesc As String
        Public Property StockPrimaryWHLocator As String
            Get
                Return _StockPrimaryWHLocator
            End Get
            Set(value As String)
                _StockPrimaryWHLocator = value
            End Set
        End Property


        Dim _StockPrimaryWHLocator As String
        Dim _theIssueRecord As ISSUERecord = Nothing
        Dim _theStockRecord As STOCKRecord = Nothing
        ''' <summary>
        ''' Backs CreditRecords and stays Nothing until a credit array is assigned.
        ''' </summary>
        Dim _creditRecords() As CREDITRecord = Nothing

    End Class
#End Region 'Nested Class Issue Item Record

#End Region 'Issue Management

End Class
