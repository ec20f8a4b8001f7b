' Builds the fixed-width text records that the enclosing MasterfileBroker sends as request
' parameters, and carries the outcome of add, change and delete requests back to callers. A caller
' fills a parameter object through its constructor or properties and then calls ToString. ToString
' writes every field in a set order, and most fields go through GetFixedLengthString, getFullYear,
' getCCYYMMDDStringFromDate, BooleanToHPYesNo or VarToQDBISignedNum, so each value's position
' depends on the widths of all fields before it. The add-change-delete request wraps one
' MasterfileRecordBase and passes its text and Size straight through. The result class chains its
' constructors down to a single-record form and an array form. The stock and adjustment search
' classes take their district from TELTANORClass.UserDiNo when each object is built.
#Region " Imports "

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.wcfservices

#End Region

Partial Public Class MasterfileBroker

#Region " Public Base Classes & Interfaces "
    Partial Public MustInherit Class MasterfileGetParms
        Implements IDataRequestParms

#Region " BackIssuesGetParms Class "


        '****************************************************
        ' Class BackIssuesGetParms
        '****************************************************
        Partial Public Class BackIssuesGetParms

            ''' <summary>
            ''' Backing fields for the properties of the same names. ToString reads them only
            ''' through those properties, never directly.
            ''' </summary>
            Private _dist As String
            Private _logonWH As String
            Private _logonFY As String
            Private _jobWH As String
            Private _FYToProcess As String

            '****************************************************
            ' ToString()
            '****************************************************
            Public Overrides Function ToString() As String
                ' SIZE is only the builder's starting capacity. A StringBuilder grows past it, so
                ' a longer record is not cut to SIZE and a shorter one is not padded up to it. The
                ' real length is the sum of the widths appended below.
                Dim sb As New System.Text.StringBuilder(SIZE)
                With sb
                    ' Dist goes out as three characters with '0' as the fill character and False
                    ' as the last argument. The warehouse, issue, line, stock and site fields that
                    ' follow use a blank fill with True.
                    .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                    .Append(GetFixedLengthString(LogonWH, 2, " "c, True))
                    ' The logon fiscal year goes through getFullYear instead of a fixed-width
                    ' call, so its width is whatever that helper returns, and every later field
                    ' moves if that width changes.
                    .Append(getFullYear(LogonFY))
                    .Append(GetFixedLengthString(JobWH, 2, " "c, True))
                    ' Both dates go through getCCYYMMDDStringFromDate, FromDate first. Unlike
                    ' StockSearchParms there is no isZeroDate check here, so an unset DateTime is
                    ' handed to the helper like any other date instead of being replaced by
                    ' blanks.
                    .Append(getCCYYMMDDStringFromDate(FromDate))
                    .Append(getCCYYMMDDStringFromDate(ToDate))
                    ' The year to process is written after the two dates and before the
                    ' issue-number range, again through getFullYear.
                    .Append(getFullYear(FYToProcess))
                    .Append(GetFixedLengthString(IssueNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(IssueNoTo, 6, " "c, True))
                    .Append(GetFixedLengthString(LineNo, 4, " "c, True))
                    ' Ten stock numbers follow at six characters each, 60 in all. SkNos must hold
                    ' at least ten entries, because indexes 0 through 9 are read. A shorter array
                    ' throws IndexOutOfRangeException here and a Nothing array throws
                    ' NullReferenceException.
                    Dim n As Integer
                    For n = 0 To 9
                        .Append(GetFixedLengthString(SkNos(n), 6, " "c, True))
                    Next
                    ' SiteFlag is appended exactly as stored, with no width applied, so its length
                    ' decides where the site numbers and every field after them start. A Nothing
                    ' value appends nothing at all and pulls the rest of the record forward.
                    .Append(SiteFlag)
                    ' Ten site numbers at four characters each, 40 in all, under the same
                    ' ten-entry requirement as SkNos above.
                    For n = 0 To 9
                        .Append(GetFixedLengthString(SiteNos(n), 4, " "c, True))
                    Next
                    ' The sort and report flags are each given a width of one character through
                    ' GetFixedLengthString.
                    .Append(GetFixedLengthString(SortFlag, 1, " "c, True))
                    .Append(GetFixedLengthString(ReportFlag, 1, " "c, True))
                    ' PrintBI is converted by BooleanToHPYesNo and appended without a width call.
                    ' The 30-character report title that follows is the last field of the record.
                    .Append(BooleanToHPYesNo(PrintBI, False))
                    .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
                End With
                Return sb.ToString
            End Function

            '****************************************************
            ' Dist
            '****************************************************
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            '****************************************************
            ' LogonWH
            '****************************************************
            Public Property LogonWH() As String
                Get
                    Return _logonWH
                End Get
                Set(ByVal Value As String)
                    _logonWH = Value
                End Set
            End Property

            '****************************************************
            ' FromDate 
            '****************************************************
            Public Property FromDate() As DateTime
                Get
                    Return _fromDate
                End Get
                Set(ByVal Value As DateTime)
                    _fromDate = Value
                End Set
            End Property

            '****************************************************
            ' ToDate
            '****************************************************
            Public Property ToDate() As DateTime
                Get
                    Return _toDate
                End Get
                Set(ByVal Value As DateTime)
                    _toDate = Value
                End Set
            End Property

            ''' <summary>
            ''' Written by ToString through getFullYear, between the date range and the issue-number
            ''' range.
            ''' </summary>
            Public Property FYToProcess() As String
                Get
                    Return _FYToProcess
                End Get
                Set(ByVal Value As String)
                    _FYToProcess = Value
                End Set
            End Property

            '****************************************************
            ' IssueNoFrom
            '****************************************************
            Public Property IssueNoFrom() As String
                Get
                    Return _issueNoFrom
                End Get
                Set(ByVal Value As String)
                    _issueNoFrom = Value
                End Set
            End Property

            '****************************************************
            ' IssueNoTo
            '****************************************************
            Public Property IssueNoTo() As String
                Get
                    Return _issueNoTo
                End Get
                Set(ByVal Value As String)
                    _issueNoTo = Value
                End Set
            End Property

            '****************************************************
            ' LineNo
            '****************************************************
            Public Property LineNo() As String
                Get
                    Return _lineNo
                End Get
                Set(ByVal Value As String)
                    _lineNo = Value
                End Set
            End Property

            '****************************************************
            ' SkNos
            '****************************************************
            Public Property SkNos() As String()
                Get
                    ' Returns the stored array itself, not a copy, so changing an element of the
                    ' returned array changes what ToString writes next time.
                    Return _skNos
                End Get
                Set(ByVal Value As String())
                    ' Any array is accepted, including Nothing or one with fewer than ten entries.
                    ' Its length is only tested when ToString indexes entries 0 to 9.
                    _skNos = Value
                End Set
            End Property
            '****************************************************
            ' SiteFlag
            '****************************************************
            Public Property SiteFlag() As String
                Get
                    Return _siteFlag
                End Get
                Set(ByVal Value As String)
                    ' Whatever length is stored here is written unchanged, so this value alone can
                    ' shift the rest of the record.
                    _siteFlag = Value
                End Set
            End Property
            '****************************************************
            ' SiteNos
            '****************************************************
            Public Property SiteNos() As String()
                Get
                    Return _siteNos
                End Get
                Set(ByVal Value As String())
                    ' Same as SkNos: the array is kept by reference and must have at least ten
                    ' entries by the time ToString runs.
                    _siteNos = Value
                End Set
            End Property
            '****************************************************
            ' SortFlag 
            '****************************************************
            Public Property SortFlag() As String
                Get
                    Return _sortFlag
                End Get
                Set(ByVal Value As String)
                    _sortFlag = Value
                End Set
            End Property
            '****************************************************
            ' ReportFlag
            '****************************************************
            Public Property ReportFlag() As String
                Get
                    Return _reportFlag
                End Get
                Set(ByVal Value As String)
                    _reportFlag = Value
                End Set
            End Property
            '****************************************************
            ' ReportTitle
            '****************************************************
            Public Property ReportTitle() As String
                Get
                    Return _reportTitle
                End Get
                Set(ByVal Value As String)
                    _reportTitle = Value
                End Set
            End Property

            '****************************************************
            ' PrintBI
            '****************************************************
            Public Property PrintBI() As Boolean
                Get
                    Return _printBI
                End Get
                Set(ByVal Value As Boolean)
                    ' Only the Boolean is stored. Its text form is chosen by BooleanToHPYesNo when
                    ' ToString runs.
                    _printBI = Value
                End Set
            End Property

            '****************************************************
            ' JobWH    
            '****************************************************
            Public Property JobWH() As String
                Get
                    Return _jobWH
                End Get
                Set(ByVal Value As String)
                    _jobWH = Value
                End Set
            End Property

            '****************************************************
            ' LogonFY 
            '****************************************************
            Public Property LogonFY() As String
                Get
                    Return _logonFY
                End Get
                Set(ByVal Value As String)
                    _logonFY = Value
                End Set
            End Property
        End Class
#End Region


#Region " IssueItemLineGetParms Class "


        '****************************************************
        ' Class IssueItemLineGetParms
        '****************************************************
        Public Class IssueItemLineGetParms

            ''' <summary>
            ''' Starting capacity for the builder in ToString. The appended fields are Dist (3),
            ''' WhNo (2), the getFullYear form of FY, IssueNo (6) and LineNo (4).
            ''' </summary>
            Public Const SIZE As Integer = 19          ' 3 + 2 + 2 + 6 + 4 +2 

            Private _dist As String
            Private _whNo As String
            Private _FY As String
            Private _issueNo As String
            Private _lineNo As String

            '****************************************************
            ' NEW   
            '****************************************************
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, _
             ByVal issueNo As String, ByVal lineNo As String)

                ' Me. is needed on each assignment. Visual Basic names are case-insensitive, so
                ' inside the constructor a bare dist names the parameter, not the property.
                ' Writing dist = dist would assign the parameter to itself and leave the field
                ' Nothing.
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.IssueNo = issueNo
                Me.LineNo = lineNo
            End Sub

            '****************************************************
            ' ToString
            '****************************************************
            Public Overrides Function ToString() As String
                ' The builder is sized from SIZE only as a hint, and the record's true length
                ' comes from the widths appended below.
                Dim sb As New System.Text.StringBuilder(SIZE)
                With sb
                    ' Every field in this record, including IssueNo and LineNo, uses '0' as fill
                    ' with False. CreditsGetParms and PicklistsGetParms use a blank fill for their
                    ' issue and line numbers.
                    .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                    .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                    ' FY is widened through getFullYear, so the caller may pass whatever year form
                    ' that helper accepts.
                    .Append(getFullYear(FY))
                    .Append(GetFixedLengthString(IssueNo, 6, "0"c, False))
                    .Append(GetFixedLengthString(LineNo, 4, "0"c, False))
                End With
                Return sb.ToString
            End Function

            '****************************************************
            ' DIST
            '****************************************************
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            '****************************************************
            ' WHNO  
            '****************************************************
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

            '****************************************************
            ' FY
            '****************************************************
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            '****************************************************
            ' IssueNo   
            '****************************************************
            Public Property IssueNo() As String
                Get
                    Return _issueNo
                End Get
                Set(ByVal Value As String)
                    _issueNo = Value
                End Set
            End Property
            '****************************************************
            ' LineNo
            '****************************************************
            Public Property LineNo() As String
                Get
                    Return _lineNo
                End Get
                Set(ByVal Value As String)
                    _lineNo = Value
                End Set
            End Property

        End Class
#End Region

        '****************************************************
        ' Class CreditsGetParms
        '****************************************************
        Public Class CreditsGetParms
            ''' <summary>
            ''' Starting capacity for the builder in ToString only. The appended widths are 3, 2,
            ''' the getFullYear form of FY, 6, 4, 6 and 4.
            ''' </summary>
            Public Const SIZE As Integer = 29          ' 3 + 2 + 2 + 6 + 4 + 6 + 4         

            Private _dist As String
            Private _whNo As String
            Private _FY As String
            Private _issueNo As String
            Private _lineNo As String
            ''' <summary>
            ''' Filled from the constructor's skNo argument, which is the sixth parameter.
            ''' </summary>
            Private _stockNo As String
            Private _siteNo As String

            '****************************************************
            ' NEW  
            '****************************************************
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, _
             ByVal issueNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal siteNo As String)

                ' Assigns through the properties with Me., for the same reason as in
                ' IssueItemLineGetParms: each bare parameter name would otherwise hide the
                ' property it matches.
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.IssueNo = issueNo
                Me.LineNo = lineNo
                Me.StockNo = skNo
                Me.SiteNo = siteNo
            End Sub

            '****************************************************
            ' TOSTRING
            '****************************************************
            Public Overrides Function ToString() As String
                Dim sb As New System.Text.StringBuilder(SIZE)
                With sb
                    ' Dist and WhNo use '0' fill. IssueNo, LineNo, StockNo and SiteNo use a blank
                    ' fill but still pass False as the last argument, unlike the blank-filled
                    ' fields of BackIssuesGetParms, which pass True.
                    .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                    .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                    ' The year sits between the warehouse number and the issue number, in the same
                    ' place as in IssueItemLineGetParms.
                    .Append(getFullYear(FY))
                    .Append(GetFixedLengthString(IssueNo, 6, " "c, False))
                    .Append(GetFixedLengthString(LineNo, 4, " "c, False))
                    ' Stock number and site number close the record at six and four characters.
                    .Append(GetFixedLengthString(StockNo, 6, " "c, False))
                    .Append(GetFixedLengthString(SiteNo, 4, " "c, False))
                End With
                Return sb.ToString
            End Function

            '****************************************************
            ' Dist
            '****************************************************
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            '****************************************************
            ' WHNO  
            '****************************************************
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

            '****************************************************
            ' FY
            '****************************************************
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            '****************************************************
            ' IssueNo   
            '****************************************************
            Public Property IssueNo() As String
                Get
                    Return _issueNo
                End Get
                Set(ByVal Value As String)
                    _issueNo = Value
                End Set
            End Property
            '****************************************************
            ' LineNo
            '****************************************************
            Public Property LineNo() As String
                Get
                    Return _lineNo
                End Get
                Set(ByVal Value As String)
                    _lineNo = Value
                End Set
            End Property
            '****************************************************
            ' StockNo
            '****************************************************
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property
            '****************************************************
            ' SiteNo
            '****************************************************
            Public Property SiteNo() As String
                Get
                    Return _siteNo
                End Get
                Set(ByVal Value As String)
                    _siteNo = Value
                End Set
            End Property

        End Class
        '****************************************************
        ' Class PicklistsGetParms
        '****************************************************
        Public Class PicklistsGetParms
            ''' <summary>
            ''' Starting capacity for the builder. If getFullYear gives four characters and
            ''' BooleanToHPYesNo one each, the appended fields add up to 3+2+4+6+6+4+6+1+1+1 = 34.
            ''' </summary>
            Public Const SIZE As Integer = 34          ' 3 + 2 + 2 + 6 + 6 + 4 + 5 + 1 + 1            

            Private _dist As String
            Private _whNo As String
            Private _FY As String
            Private _PLNo As String
            Private _issueNo As String
            Private _lineNo As String
            Private _stockNo As String
            Private _searchMode As String
            ''' <summary>
            ''' The two Boolean switches are kept as Booleans and only turned into text inside
            ''' ToString.
            ''' </summary>
            Private _selectOnLine As Boolean
            Private _stockValidation As Boolean

            ''' <summary>
            ''' plNo is the fourth argument, between fy and issueNo. ToString writes it in that same
            ''' position, right after the year.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal plNo As String, _
             ByVal issueNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal searchMode As String, _
             ByVal selectOnLine As Boolean, ByVal stockvalidation As Boolean)

                ' Every argument is stored through its property. Me. keeps each parameter name
                ' from shadowing the property of the same name.
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.PLNo = plNo
                Me.IssueNo = issueNo
                Me.LineNo = lineNo
                Me.StockNo = skNo
                Me.SearchMode = searchMode
                Me.SelectOnLine = selectOnLine
                Me.StockValidation = stockvalidation
            End Sub

            ''' <summary>
            ''' Field order is Dist, WhNo, FY, PLNo, IssueNo, LineNo, StockNo and SearchMode,
            ''' followed by the two Boolean flags. Reordering these lines changes the record layout.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As New System.Text.StringBuilder(SIZE)
                With sb
                    ' Only Dist and WhNo use '0' fill. The picklist, issue, line and stock numbers
                    ' use a blank fill with False.
                    .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                    .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                    .Append(getFullYear(FY))
                    .Append(GetFixedLengthString(PLNo, 6, " "c, False))
                    .Append(GetFixedLengthString(IssueNo, 6, " "c, False))
                    .Append(GetFixedLengthString(LineNo, 4, " "c, False))
                    .Append(GetFixedLengthString(StockNo, 6, " "c, False))
                    ' SearchMode is given a width of one through GetFixedLengthString, so only a
                    ' single character position is reserved for it.
                    .Append(GetFixedLengthString(SearchMode, 1, " "c, False))
                    ' SelectOnLine and StockValidation are the last two fields. Each is converted
                    ' by BooleanToHPYesNo and appended without a width call.
                    .Append(BooleanToHPYesNo(SelectOnLine, False))
                    .Append(BooleanToHPYesNo(StockValidation, False))
                End With
                Return sb.ToString
            End Function

            '****************************************************
            ' Dist
            '****************************************************
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            '****************************************************
            ' WHNO  
            '****************************************************
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

            '****************************************************
            ' FY
            '****************************************************
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            '****************************************************
            ' PLNo
            '****************************************************
            Public Property PLNo() As String
                Get
                    Return _PLNo
                End Get
                Set(ByVal Value As String)
                    _PLNo = Value
                End Set
            End Property

            '****************************************************
            ' IssueNo   
            '****************************************************
            Public Property IssueNo() As String
                Get
                    Return _issueNo
                End Get
                Set(ByVal Value As String)
                    _issueNo = Value
                End Set
            End Property
            '****************************************************
            ' LineNo
            '****************************************************
            Public Property LineNo() As String
                Get
                    Return _lineNo
                End Get
                Set(ByVal Value As String)
                    _lineNo = Value
                End Set
            End Property
            '****************************************************
            ' StockNo
            '****************************************************
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property

            '****************************************************
            ' Search Mode
            '****************************************************
            Public Property SearchMode() As String
                Get
                    Return _searchMode
                End Get
                Set(ByVal Value As String)
                    _searchMode = Value
                End Set
            End Property

            '****************************************************
            ' SelectOnLIne
            '****************************************************
            Public Property SelectOnLine() As Boolean
                Get
                    Return _selectOnLine
                End Get
                Set(ByVal Value As Boolean)
                    _selectOnLine = Value
                End Set
            End Property

            '****************************************************
            ' StockValidation
            '****************************************************
            Public Property StockValidation() As Boolean
                Get
                    Return _stockValidation
                End Get
                Set(ByVal Value As Boolean)
                    _stockValidation = Value
                End Set
            End Property

        End Class

    End Class

#End Region

#Region " MasterfileAddChangeDelete Classes "

    ''' <summary>
    ''' Request wrapper for an add, change or delete. It holds one MasterfileRecordBase and
    ''' delegates both its text and its Size to that record, so the record must be set before either
    ''' is read.
    ''' </summary>
    Public Class MasterfileAddChangeDeleteRequestParms
        Implements IDataRequestParms

        Private _masterfileRecord As MasterfileRecordBase

        ''' <summary>
        ''' Private, so code outside the class cannot build a request without a record. Every public
        ''' constructor sets MasterfileRecord.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(ByVal val As MasterfileRecordBase)
            ' The caller's record is stored by reference, so later changes to that record show up
            ' in this request's text and Size.
            MasterfileRecord = val
        End Sub

        ' Sub New used only for Delete
        Public Sub New(ByVal val As IMasterfileRetriever)
            ' Builds a fresh MasterfileRecordBase from the retriever instead of taking a record
            ' from the caller.
            MasterfileRecord = New MasterfileRecordBase(val)
        End Sub

        ' Sub New used only for a few delete FileFeedbackRecord's
        ' with a Reason Code rather than a Stock Number 
        Public Sub New(ByVal val As IMasterfileRetriever, ByVal str As String)
            ' The extra string goes to the two-argument MasterfileRecordBase constructor along
            ' with the retriever. What the record does with it is decided there.
            MasterfileRecord = New MasterfileRecordBase(val, str)
        End Sub

        ''' <summary>
        ''' Declared Overloads rather than Overrides, so it hides Object.ToString instead of
        ''' overriding it. The record text comes back only when the call is made through this class
        ''' or through IDataRequestParms. A call through an Object reference gets Object's own
        ''' ToString.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            ' Passes the wrapped record's text through unchanged. A Nothing record makes this
            ' throw NullReferenceException.
            Return MasterfileRecord.ToString
        End Function

        Public Property MasterfileRecord() As MasterfileRecordBase
            Get
                Return _masterfileRecord
            End Get
            Set(ByVal Value As MasterfileRecordBase)
                _masterfileRecord = Value
            End Set
        End Property

        ''' <summary>
        ''' Recomputed from the wrapped record on every read, with no value stored here. It throws
        ''' NullReferenceException if MasterfileRecord has been set to Nothing.
        ''' </summary>
        Public ReadOnly Property Size() As Integer
            Get
                Return MasterfileRecord.Size
            End Get
        End Property
    End Class

    ' ========================================================================================================
    ' NOTE: Remember that since the MasterfileAddChangeDelete type classes usage may be used by
    '       remote (WCF) clients, starting with .NET 4.0 do NOT ever remove or modify methods/properties
    '       that exist in the shipped class.  Client servers running no later than .NET 4.0 will NOT be able
    '       to use the class NOR will some executables be able to load/run at ALL!
    ' 
    ' Another interesting quirk is that removing/changing a method that is NOT actually used by a client,
    ' still breaks the ability to use the class on the client.  Oh Joy!
    ' ========================================================================================================
    Public Class MasterfileAddChangeDeleteResult

        ''' <summary>
        ''' Starts False, so a result counts as a failure unless it is set. Every public constructor
        ''' sets it; only the private constructor leaves the default.
        ''' </summary>
        Private _IsSuccessful As Boolean = False
        ''' <summary>
        ''' Nothing by default. ToString treats Nothing the same as an empty or all-blank message.
        ''' </summary>
        Private _serverMessage As String = Nothing
        ''' <summary>
        ''' Set only by the array constructors, straight from the caller's argument. It is not
        ''' worked out from the array's length, so a one-element array can still be flagged as
        ''' multiple, and the reverse.
        ''' </summary>
        Private _containsMultipleRecords As Boolean = False
        ''' <summary>
        ''' Untyped payload passed through the constructors. It stays Nothing unless the caller
        ''' supplies it, and this class never reads it.
        ''' </summary>
        Private _extraData As Object

        ' NOTE: Normally this property is NOT USED, but is left in place because
        '       older code (HP code) use this property name instead of UpdatedOrAddedOrDeletedProperty
        Private _updatedOrAddedOrDeletedRecord As MasterfileRecordBase = Nothing

        ' NOTE: Normally this property is NOT USED, but is left in place because
        '       older code (HP code) use this property name instead of UpdatedOrAddedOrDeletedProperty
        Private _updatedOrAddedOrDeletedRecords() As MasterfileRecordBase = Nothing

        ''' <summary>
        ''' Private, so every public construction has to state a success flag.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(ByVal success As Boolean)
            ' Each shorter constructor adds one Nothing and passes on, ending at the four-argument
            ' single-record constructor. For example, New(True) ends with ServerMessage,
            ' UpdatedOrAddedOrDeletedRecord and ExtraData all Nothing and IsSuccessful True.
            Me.New(success, Nothing)
        End Sub

        Public Sub New(ByVal success As Boolean, ByVal str As String)
            ' The Nothing here fills the record slot. Overload resolution picks the three-argument
            ' constructor because it is the only one with three parameters.
            Me.New(success, str, Nothing)
        End Sub

        Public Sub New(ByVal success As Boolean, ByVal str As String, ByVal rec As MasterfileRecordBase)
            ' rec is typed MasterfileRecordBase, so this call resolves to the single-record
            ' constructor and not to the array form with a Boolean third parameter.
            Me.New(success, str, rec, Nothing)
        End Sub
        ''' <summary>
        ''' Single-record form. It never touches ContainsMultipleRecords or the array, so those keep
        ''' their defaults of False and Nothing.
        ''' </summary>
        Public Sub New(ByVal success As Boolean, ByVal str As String, ByVal rec As MasterfileRecordBase, ByVal extraData As Object)
            ServerMessage = str
            IsSuccessful = success
            UpdatedOrAddedOrDeletedRecord = rec
            Me.ExtraData = extraData
        End Sub

        Public Sub New(ByVal success As Boolean, ByVal str As String, ByVal multipleRecs As Boolean, ByVal recs() As MasterfileRecordBase)
            ' Adds a Nothing ExtraData and ends in the five-argument array constructor.
            Me.New(success, str, multipleRecs, recs, Nothing)
        End Sub
        ''' <summary>
        ''' Array form. It leaves UpdatedOrAddedOrDeletedRecord at Nothing, so a caller that reads
        ''' the single-record property after this constructor gets Nothing.
        ''' </summary>
        Public Sub New(ByVal success As Boolean, ByVal str As String, ByVal multipleRecs As Boolean, ByVal recs() As MasterfileRecordBase, ByVal extraData As Object)
            ServerMessage = str
            IsSuccessful = success
            ContainsMultipleRecords = multipleRecs
            UpdatedOrAddedOrDeletedRecords = recs
            Me.ExtraData = extraData
        End Sub

        ''' <summary>
        ''' Chooses the message by success and by whether ServerMessage has any non-blank text. The
        ''' Visual Basic Trim function turns Nothing into an empty string, so a Nothing, empty or
        ''' all-space message falls back to the default text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As String

            If IsSuccessful Then
                ' Example: IsSuccessful True with ServerMessage "   " gives "Operation succeeded".
                ' With " Saved " it returns " Saved " with its spaces kept, because only the test
                ' trims.
                If String.IsNullOrEmpty(Trim(ServerMessage)) Then
                    str = "Operation succeeded"
                Else
                    str = ServerMessage
                End If
            Else
                ' Same test on the failure side. A blank message gives "Unexpected failure"; any
                ' other server text is returned unchanged.
                If String.IsNullOrEmpty(Trim(ServerMessage)) Then
                    str = "Unexpected failure"
                Else
                    str = ServerMessage
                End If
            End If
            Return str
        End Function

        Public Property ContainsMultipleRecords() As Boolean
            Get
                Return _containsMultipleRecords
            End Get
            Set(ByVal Value As Boolean)
                _containsMultipleRecords = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds any object the caller passed. Nothing in this class inspects or converts it.
        ''' </summary>
        Public Property ExtraData() As Object
            Get
                Return _extraData
            End Get
            Set(ByVal Value As Object)
                _extraData = Value
            End Set
        End Property

        Public Property IsSuccessful() As Boolean
            Get
                Return _IsSuccessful
            End Get
            Set(ByVal Value As Boolean)
                _IsSuccessful = Value
            End Set
        End Property

        ' Used ONLY when a request returns a single record
        ' NOTE: Normally this property is NOT USED, but is left in place because
        '       older code (HP code) use this property name instead of UpdatedOrAddedOrDeletedProperty
        Public Property UpdatedOrAddedOrDeletedRecord() As MasterfileRecordBase
            Get
                Return _updatedOrAddedOrDeletedRecord
            End Get
            Set(ByVal Value As MasterfileRecordBase)
                _updatedOrAddedOrDeletedRecord = Value
            End Set
        End Property

        '****************************************************
        ' ServerMessage
        '   Server message (such as a DataProvider errmsg)
        '****************************************************
        Public Property ServerMessage() As String
            Get
                Return _serverMessage
            End Get
            Set(ByVal Value As String)
                _serverMessage = Value
            End Set
        End Property

        ' Used ONLY when request may return multiple records (server will handle the actual delete logic)

        ' NOTE: Normally this property is NOT USED, but is left in place because
        '       older code (HP code) use this property name instead of UpdatedOrAddedOrDeletedProperty
        Public Property UpdatedOrAddedOrDeletedRecords() As MasterfileRecordBase()
            Get
                Return _updatedOrAddedOrDeletedRecords
            End Get
            Set(ByVal Value As MasterfileRecordBase())
                ' The array is kept by reference, so changes the caller makes to its elements
                ' afterwards show up here too.
                _updatedOrAddedOrDeletedRecords = Value
            End Set
        End Property

    End Class

#End Region

#Region " StoresWarehouseBroker "

    ''' <summary>
    ''' Request that carries only the district.
    ''' </summary>
    Public Class AccessibleWarehouseSiteListRequestParms
        Implements IDataRequestParms

        Private _dist As String

        Public Sub New(ByVal dist As String)
            Me.Dist = dist
        End Sub

        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            ' Reads the _dist field directly instead of the Dist property, then writes it as three
            ' characters with '0' fill. Like the request wrapper above, it hides Object.ToString,
            ' so it applies only when called through this class or IDataRequestParms.
            Return GetFixedLengthString(_dist, 3, "0"c, False)
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
    End Class

#End Region

#Region " StockBroker "

    ''' <summary>
    ''' Stock search request, written by ToString as one fixed-width record. Unset price bounds are
    ''' written as blanks, and so are dates that isZeroDate reports as zero, so every field keeps
    ''' its place whether or not it was filled in.
    ''' </summary>
    Public Class StockSearchParms
        Implements IDataRequestParms

        '****************************************************
        ' Class StockSearchParms
        '
        '    Size:  422  (3 + 2 + 4 + 80 + 200 + 30 + 18 + 8 + 8 +
        '                  8 + 8 + 6 + 16 + 16 + 16 + 16 + 
        '                  6 + 2 + 40 + 1 + 1 + 1 + 4 + 4 + 4 + 1 + +4 + 3 +1 )
        '   Alpha: 1-422,   ZONED NUM: none,   PACKED NUM: none
        '****************************************************
        Private Const SIZE As Integer = 422

        ''' <summary>
        ''' Read from the shared TELTANORClass.UserDiNo each time an instance is built. Dist is
        ''' read-only, so the district cannot be changed on the object, and a later change to
        ''' UserDiNo does not reach an instance that already exists.
        ''' </summary>
        Private _dist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        Private _WarehouseNo As String  '2 AN
        Private _FY As String           '4 NS
        ''' <summary>
        ''' Upper bounds (1, 4) give two rows by five columns. ToString writes each column's two
        ''' entries next to each other at six characters apiece, 60 in all.
        ''' </summary>
        Private _StockNoRange(1, 4) As String
        ''' <summary>
        ''' Same two-by-five shape as the stock number range, written at two characters per entry,
        ''' 20 in all.
        ''' </summary>
        Private _StockClassRange(1, 4) As String
        ''' <summary>
        ''' Two rows by ten columns at eight characters per entry, 160 characters in all.
        ''' </summary>
        Private _WarehouseLocatorRange(1, 9) As String
        Private _UnitOfIssue As String   '8 AN
        Private _UnitOfOrder As String    '8 AN
        ''' <summary>
        ''' In any of the four price bounds, Double.MinValue means blank in ToString. The default of
        ''' 0 is above Double.MinValue, so an untouched bound is written as a number, not as blanks.
        ''' </summary>
        Private _AUPStart As Double    '8.3 SN
        Private _AUPEnd As Double    '8.3 SN
        Private _CUPStart As Double
        Private _CUPEnd As Double
        Private _LastVendorUsed As String
        Private _LastOrderDateStart As Date
        Private _LastOrderDateEnd As Date
        Private _LastReceiptDateStart As Date
        Private _LastReceiptDateEnd As Date

        Private _LastPONumberUsed As String
        Private _Status As String   '2 AN
        Private _Description As String
        ''' <summary>
        ''' The three description search flags start True, so a new search covers all three
        ''' descriptions unless a caller clears one.
        ''' </summary>
        Private _DescSearchFlag As Boolean = True
        Private _ShortDescSearchFlag As Boolean = True
        Private _ExtDescSearchFlag As Boolean = True

        Private _AddedBy As String      '4AN
        Private _LastChangedBy As String      '4AN
        Private _LastUsedBy As String      '4AN

        Private _SearchAddtlWHLocators As Boolean

        Private _DefaultSite As String

        Private _callingContext As String

        Private _IncludeFlag As String

        '****************************************************
        ' DefaultSite
        '****************************************************
        Public Property DefaultSite() As String
            Get
                Return _DefaultSite
            End Get
            Set(ByVal Value As String)
                _DefaultSite = Value
            End Set
        End Property

        Public Property callingContext() As String
            Get
                Return _callingContext
            End Get
            Set(ByVal Value As String)
                _callingContext = Value
            End Set
        End Property


        '****************************************************
        ' New
        '****************************************************
        Public Sub New()
            ' Only calls Object's constructor. The field initializers, including the district
            ' capture and the True search flags, run as part of construction before this body.
            MyBase.New()
        End Sub

        '****************************************************
        ' ToString
        '****************************************************
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            ' Assuming FY is four characters and each date helper result eight, the widths below
            ' add up to 3+2+4+60+20+160+8+8+48+6+32+6+2+40+1+1+1+4+4+4+1+4+2+1 = 422, equal to
            ' SIZE. The builder still grows if any field comes out longer.
            Dim sb As New System.Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                ' FY is appended as stored, with no getFullYear or width call. A two-character
                ' year here would pull every later field two positions forward.
                .Append(FY)

                Dim i, j As Integer
                ' The outer loop runs over the five columns and the inner loop over the two rows,
                ' so the order is (0,0), (1,0), (0,1), (1,1) and so on: ten entries of six
                ' characters.
                For j = 0 To 4
                    For i = 0 To 1
                        .Append(GetFixedLengthString(StockNoRange(i, j), 6, " "c, True))
                    Next
                Next
                ' The same column-by-column order as the stock numbers, at two characters per
                ' entry.
                For j = 0 To 4
                    For i = 0 To 1
                        .Append(GetFixedLengthString(StockClassRange(i, j), 2, " "c, True))
                    Next
                Next

                ' Here the outer index i is the column and the array is read as (j, i). That gives
                ' the same pair-per-column order over ten columns, even though the loop letters
                ' are swapped.
                For i = 0 To 9
                    For j = 0 To 1
                        .Append(GetFixedLengthString(WarehouseLocatorRange(j, i), 8, " "c, True))
                    Next
                Next

                .Append(GetFixedLengthString(UnitOfIssue, 8, " "c, True))
                .Append(GetFixedLengthString(UnitOfOrder, 8, " "c, True))

                ' A price bound is written only when it is above Double.MinValue.
                ' VarToQDBISignedNum gets 7 and 4 as its arguments, and the result is fitted to 12
                ' characters; otherwise 12 blanks hold the place. NaN also fails the comparison
                ' and is written as blanks.
                If AUPStart > Double.MinValue Then
                    .Append(GetFixedLengthString(VarToQDBISignedNum(AUPStart, 7, 4), 12, " "c, True))
                Else
                    .Append(Space(12))
                End If
                ' Same rule for the upper average-price bound: Double.MinValue gives blanks, any
                ' other number is formatted.
                If AUPEnd > Double.MinValue Then
                    .Append(GetFixedLengthString(VarToQDBISignedNum(AUPEnd, 7, 4), 12, " "c, True))
                Else
                    .Append(Space(12))
                End If
                ' The two CUP bounds follow the AUP pair with the same 12-character
                ' blank-or-number rule.
                If CUPStart > Double.MinValue Then
                    .Append(GetFixedLengthString(VarToQDBISignedNum(CUPStart, 7, 4), 12, " "c, True))
                Else
                    .Append(Space(12))
                End If
                If CUPEnd > Double.MinValue Then
                    .Append(GetFixedLengthString(VarToQDBISignedNum(CUPEnd, 7, 4), 12, " "c, True))
                Else
                    .Append(Space(12))
                End If


                ' Six characters for the vendor, written between the prices and the dates.
                .Append(GetFixedLengthString(LastVendorUsed, 6, " "c, True))


                ' Each date-range bound is written as eight blanks when isZeroDate reports true,
                ' and otherwise as its getCCYYMMDDStringFromDate text. Either way the field takes
                ' eight positions, provided that helper returns eight characters.
                If isZeroDate(LastOrderDateStart) = True Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(LastOrderDateStart))
                End If
                If isZeroDate(LastOrderDateEnd) = True Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(LastOrderDateEnd))
                End If
                ' The receipt-date pair uses the same blank-or-date rule as the order-date pair
                ' above, start before end.
                If isZeroDate(LastReceiptDateStart) = True Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(LastReceiptDateStart))
                End If
                If isZeroDate(LastReceiptDateEnd) = True Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(LastReceiptDateEnd))
                End If

                .Append(GetFixedLengthString(LastPONumberUsed, 6, " "c, True))
                .Append(GetFixedLengthString(Status, 2, " "c, True))
                ' The description text gets forty characters, directly after the status.
                .Append(GetFixedLengthString(Description, 40, " "c, True))
                ' Each description flag is converted by BooleanToHPYesNo and then fitted to one
                ' character. This keeps the flag one position wide, whatever that helper returns.
                .Append(GetFixedLengthString(BooleanToHPYesNo(DescSearchFlag, False), 1, " "c, True))
                .Append(GetFixedLengthString(BooleanToHPYesNo(ShortDescSearchFlag, False), 1, " "c, True))
                .Append(GetFixedLengthString(BooleanToHPYesNo(ExtDescSearchFlag, False), 1, " "c, True))

                ' The three user fields are four characters each, in the order added, last
                ' changed, last used.
                .Append(GetFixedLengthString(AddedBy, 4, " "c, True))
                .Append(GetFixedLengthString(LastChangedBy, 4, " "c, True))
                .Append(GetFixedLengthString(LastUsedBy, 4, " "c, True))


                ' The additional-locator switch is one character, built the same way as the
                ' description flags.
                .Append(GetFixedLengthString(BooleanToHPYesNo(SearchAddtlWHLocators, False), 1, " "c, True))
                ' DefaultSite is the only field after Dist that uses '0' fill with False, the same
                ' treatment Dist gets.
                .Append(GetFixedLengthString(DefaultSite, 4, "0"c, False))
                .Append(GetFixedLengthString(callingContext, 2, " "c, True))
                ' IncludeFlag closes the record as a one-character field.
                .Append(GetFixedLengthString(IncludeFlag, 1, " "c, True))

            End With

            Return sb.ToString

        End Function

        '****************************************************
        ' SearchAddtlWHLocators
        '****************************************************
        Public Property SearchAddtlWHLocators() As Boolean
            Get
                Return _SearchAddtlWHLocators
            End Get
            Set(ByVal Value As Boolean)
                _SearchAddtlWHLocators = Value
            End Set
        End Property


        '****************************************************
        ' WarehouseNo
        '****************************************************
        Public Property WarehouseNo() As String
            Get
                Return _WarehouseNo
            End Get
            Set(ByVal Value As String)
                _WarehouseNo = Value
            End Set
        End Property
        '****************************************************
        ' AddedBy
        '****************************************************
        Public Property AddedBy() As String
            Get
                Return _AddedBy
            End Get
            Set(ByVal Value As String)
                _AddedBy = Value
            End Set
        End Property
        '****************************************************
        ' LastChangedBy
        '****************************************************
        Public Property LastChangedBy() As String
            Get
                Return _LastChangedBy
            End Get
            Set(ByVal Value As String)
                _LastChangedBy = Value
            End Set
        End Property
        '****************************************************
        ' LastUsedBy
        '****************************************************
        Public Property LastUsedBy() As String
            Get
                Return _LastUsedBy
            End Get
            Set(ByVal Value As String)
                _LastUsedBy = Value
            End Set
        End Property

        '****************************************************
        ' DescSearchFlag
        '   True = Search in "Description"
        '   False = Don't search "Description"
        '****************************************************
        Public Property DescSearchFlag() As Boolean
            Get
                Return _DescSearchFlag
            End Get
            Set(ByVal Value As Boolean)
                _DescSearchFlag = Value
            End Set
        End Property


        '****************************************************
        ' ShortDescSearchFlag
        '   True = Search in "Short Description"
        '   False = Don't search "Short Description"
        '****************************************************
        Public Property ShortDescSearchFlag() As Boolean
            Get
                Return _ShortDescSearchFlag
            End Get
            Set(ByVal Value As Boolean)
                _ShortDescSearchFlag = Value
            End Set
        End Property

        '****************************************************
        ' ExtDescSearchFlag
        '   True = Search in "Extended Description"
        '   False = Don't search "Extended Description"
        '****************************************************
        Public Property ExtDescSearchFlag() As Boolean
            Get
                Return _ExtDescSearchFlag
            End Get
            Set(ByVal Value As Boolean)
                _ExtDescSearchFlag = Value
            End Set
        End Property

        '****************************************************
        ' Description
        '****************************************************
        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property
        '****************************************************
        ' Status
        '****************************************************
        Public Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal Value As String)
                _Status = Value
            End Set
        End Property
        '****************************************************
        ' LastPONumberUsed
        '****************************************************
        Public Property LastPONumberUsed() As String
            Get
                Return _LastPONumberUsed
            End Get
            Set(ByVal Value As String)
                _LastPONumberUsed = Value
            End Set
        End Property
        '****************************************************
        ' LastOrderDateStart
        '****************************************************
        Public Property LastOrderDateStart() As DateTime
            Get
                Return _LastOrderDateStart
            End Get
            Set(ByVal Value As DateTime)
                _LastOrderDateStart = Value
            End Set
        End Property
        '****************************************************
        ' LastOrderDateEnd
        '****************************************************
        Public Property LastOrderDateEnd() As DateTime
            Get
                Return _LastOrderDateEnd
            End Get
            Set(ByVal Value As DateTime)
                _LastOrderDateEnd = Value
            End Set
        End Property
        '****************************************************
        ' LastReceiptDateStart()
        '****************************************************
        Public Property LastReceiptDateStart() As DateTime
            Get
                Return _LastReceiptDateStart
            End Get
            Set(ByVal Value As DateTime)
                _LastReceiptDateStart = Value
            End Set
        End Property
        '****************************************************
        ' LastReceiptDateEnd
        '****************************************************
        Public Property LastReceiptDateEnd() As DateTime
            Get
                Return _LastReceiptDateEnd
            End Get
            Set(ByVal Value As DateTime)
                _LastReceiptDateEnd = Value
            End Set
        End Property
        '****************************************************
        ' LastVendorUsed
        '****************************************************
        Public Property LastVendorUsed() As String
            Get
                Return _LastVendorUsed
            End Get
            Set(ByVal Value As String)
                _LastVendorUsed = Value
            End Set
        End Property
        '****************************************************
        ' AUPStart
        '****************************************************
        Public Property AUPStart() As Double
            Get
                Return _AUPStart
            End Get
            Set(ByVal Value As Double)
                ' Store Double.MinValue here to have ToString write this bound as twelve blanks.
                _AUPStart = Value
            End Set
        End Property
        '****************************************************
        ' AUPEnd
        '****************************************************
        Public Property AUPEnd() As Double
            Get
                Return _AUPEnd
            End Get
            Set(ByVal Value As Double)
                _AUPEnd = Value
            End Set
        End Property
        '****************************************************
        ' CUPStart
        '****************************************************
        Public Property CUPStart() As Double
            Get
                Return _CUPStart
            End Get
            Set(ByVal Value As Double)
                _CUPStart = Value
            End Set
        End Property
        Public Property CUPEnd() As Double
            Get
                Return _CUPEnd
            End Get
            Set(ByVal Value As Double)
                _CUPEnd = Value
            End Set
        End Property
        '****************************************************
        ' UnitOfOrder   
        '****************************************************
        Public Property UnitOfOrder() As String
            Get
                Return _UnitOfOrder
            End Get
            Set(ByVal Value As String)
                _UnitOfOrder = Value
            End Set
        End Property

        '****************************************************
        ' UnitOfIssue   
        '****************************************************
        Public Property UnitOfIssue() As String
            Get
                Return _UnitOfIssue
            End Get
            Set(ByVal Value As String)
                _UnitOfIssue = Value
            End Set
        End Property


        '****************************************************
        ' WarehouseLocatorRange   
        '****************************************************
        Public Property WarehouseLocatorRange() As String(,)
            Get
                Return _WarehouseLocatorRange
            End Get
            Set(ByVal value As String(,))
                ' Replaces the whole array. ToString reads entries (0 to 1, 0 to 9), so an array
                ' with smaller bounds makes it throw IndexOutOfRangeException, and Nothing makes
                ' it throw NullReferenceException.
                _WarehouseLocatorRange = value
            End Set
        End Property


        '****************************************************
        ' StockClassRange   
        '****************************************************
        Public Property StockClassRange() As String(,)
            Get
                Return _StockClassRange
            End Get
            Set(ByVal value As String(,))
                ' Replaces the whole array. ToString reads entries (0 to 1, 0 to 4), so a smaller
                ' array or Nothing makes it throw.
                _StockClassRange = value
            End Set
        End Property

        '****************************************************
        ' StockNoRange   
        '****************************************************
        Public Property StockNoRange() As String(,)
            Get
                Return _StockNoRange
            End Get
            Set(ByVal value As String(,))
                ' Same rule as the stock class range: ToString needs bounds of at least (1, 4) on
                ' whatever array is stored here.
                _StockNoRange = value
            End Set
        End Property

        '****************************************************
        ' IncludeFlag   
        '****************************************************
        Public Property IncludeFlag() As String
            Get
                Return _IncludeFlag
            End Get
            Set(ByVal value As String)
                _IncludeFlag = value
            End Set
        End Property

        '****************************************************
        ' Dist
        '****************************************************
        Public ReadOnly Property Dist() As String
            Get
                ' Only a getter exists, so the district captured at construction is the one every
                ' ToString call writes.
                Return _dist
            End Get
        End Property

        ''' <summary>
        ''' The value is written raw by ToString, so its length must already be the width the record
        ''' expects.
        ''' </summary>
        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

    End Class
#End Region

    Partial Public Class AdjustmentSearchParms
        Implements IDataRequestParms

        '****************************************************
        ' Class AdjustmentSearchParms
        '
        '    Size:  171
        '    Alpha: 1-171,   ZONED NUM: none,   PACKED NUM: none
        '****************************************************
        Private Const SIZE As Integer = 171

        ''' <summary>
        ''' The district is captured from the shared UserDiNo for each new instance, as in
        ''' StockSearchParms.
        ''' </summary>
        Private _dist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        Private _WarehouseNo As String  '2 AN
        Private _FY As String  '4 NS
        ''' <summary>
        ''' Upper bound 9 gives ten stock number entries, indexes 0 to 9.
        ''' </summary>
        Private _stockNumbers(9) As String
        Private _AdjustmentDateStart As Date      '8 NS
        Private _AdjustmentDateEnd As Date   '8 NS
        Private _Description As String       '40 AN
        Private _AuditID As String      '6 AN
        Private _AuditStartDate As Date      '8 NS
        Private _AuditEndDate As Date   '8 NS
        Private _transferWH As String      '4 AN
        ''' <summary>
        ''' Starts as "B" rather than Nothing, so the flag has a value before any caller sets it.
        ''' </summary>
        Private _transferWHFlag As String = "B"
        ''' <summary>
        ''' Starts as two spaces rather than Nothing, so it already has a length of two before any
        ''' caller sets it.
        ''' </summary>
        Private _adjustmentType As String = Space(2)
        ''' <summary>
        ''' False by default.
        ''' </summary>
        Private _blankDescriptionFlag As Boolean = False

    End Class

End Class
