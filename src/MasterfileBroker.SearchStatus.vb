' Builds fixed-width request strings from stock-system records and parses fixed-width status
' replies back into numeric counters. PL_ITEMRecord and BACK_ISSUERecord each join their fields in
' a set order at set widths through ToModifyRequestString. Both order themselves by a SortKey
' string, through CompareTo and through the overridden Compare. BACK_ISSUERecord takes its key
' fields from an attached ISSUE_ITEMRecord and its amounts from the STRSYS BACK_ISSUE value held
' by the base class, so TheIssueItemRecord must be assigned before those key fields are read.
' TrackingSearchStatus and RecordSearchStatus split a reply buffer into 8-character counters as
' soon as they are constructed, and PartialDataRequest and PartialTrackingDataRequest carry a
' start index and a record count.
Imports System.Text
Imports TELTANORSystem.Databases.CNTRL
Imports TELTANORSystem.Databases.MGMT
Imports TELTANORSystem.Databases.FPOS
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.Audit

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.QSSNETBase.Validation


Partial Public Class MasterfileBroker
  Partial Public Class PL_ITEMRecord
    Inherits MasterfileRecordBase
    Implements IComparable(Of MasterfileBroker.PL_ITEMRecord)

    ''' <summary>
    ''' Joins the item's fields in a fixed order: DiNo at width 3, WHNo at width 2, the year from
    ''' getFullYear, then No, IssueNo, LineNo and SkNo at widths 6, 6, 4 and 6, then three signed
    ''' amounts and DSMsg at width 30. The receiver reads by position, so changing any width or the
    ''' order shifts every field after it.
    ''' </summary>
    Public Function ToModifyRequestString() As String
      Dim sb As StringBuilder = New StringBuilder

      ' Only DiNo and WHNo pass "0"c as the fill character. The other fixed-width fields use
      ' GetFixedLengthString's default fill.
      sb.Append(CoreRoutines.GetFixedLengthString(DiNo, 3, "0"c))
      sb.Append(CoreRoutines.GetFixedLengthString(WHNo, 2, "0"c))
      sb.Append(getFullYear(YrNo))
      sb.Append(CoreRoutines.GetFixedLengthString(No, 6))
      sb.Append(CoreRoutines.GetFixedLengthString(IssueNo, 6))
      sb.Append(CoreRoutines.GetFixedLengthString(LineNo, 4))
      sb.Append(CoreRoutines.GetFixedLengthString(SkNo, 6))
      ' FillAmt, CancAmt and BIssAmt all go through VarToQDBISignedNum with the same 9 and 2
      ' arguments, so the three amount slots have matching layouts.
      sb.Append(QSSHPNET.VarToQDBISignedNum(FillAmt, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(CancAmt, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(BIssAmt, 9, 2))
      ' The trailing True argument is also used for Desc and for the status buffers parsed below.
      sb.Append(CoreRoutines.GetFixedLengthString(DSMsg, 30, , True))

      Return sb.ToString
    End Function

#Region "IComparable implementation"
    ''' <summary>
    ''' Orders by SortKey with String.Compare, which compares by the current culture. Any exception,
    ''' such as other being Nothing, is swallowed and leaves result at 0, so the pair counts as
    ''' equal instead of stopping a sort.
    ''' </summary>
    Public Function CompareTo(ByVal other As PL_ITEMRecord) As Integer Implements IComparable(Of PL_ITEMRecord).CompareTo
      Dim result As Integer = 0

      Try
        result = String.Compare(Me.SortKey, other.SortKey)
      Catch ex As Exception
        ' do nothing
      End Try

      Return result
    End Function
    ''' <summary>
    ''' DirectCast throws when either argument is not a PL_ITEMRecord. That exception is caught and
    ''' 0 is returned, so mixed record types compare as equal.
    ''' </summary>
    Public Overrides Function Compare(ByVal x As MasterfileRecordBase, ByVal y As MasterfileRecordBase) As Integer
      Dim result As Integer = 0

      Try
        result = String.Compare(DirectCast(x, PL_ITEMRecord).SortKey, DirectCast(y, PL_ITEMRecord).SortKey)
      Catch ex As Exception
        ' do nothing
      End Try

      Return result
    End Function
#End Region

  End Class


  ''' <summary>
  ''' Wraps a STRSYS BACK_ISSUE row. Its amounts, description, dates and PLNo come from the wrapped
  ''' row, while its warehouse, year, issue, line and stock numbers come from the attached issue
  ''' item record.
  ''' </summary>
  Public Class BACK_ISSUERecord
    Inherits MasterfileRecordBase
    Implements IComparable(Of MasterfileBroker.BACK_ISSUERecord)

#Region "Constants"
    ''' <summary>
    ''' Returned by the DatabaseName and RecordName overrides below.
    ''' </summary>
    Private Const DBNAME As String = "STRSYS"
    Private Const RECNAME As String = "BACK_ISSUE"
#End Region

#Region "Public Constructors"
    ''' <summary>
    ''' Gives the base class a new BACK_ISSUE built with Nothing, rather than no record at all.
    ''' </summary>
    Public Sub New()
      MyBase.New(New TELTANORSystem.Databases.STRSYS.BACK_ISSUE(Nothing))
    End Sub
    Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.BACK_ISSUE)
      MyBase.New(val)
    End Sub
    Public Sub New(ByVal imfr As IMasterfileRetriever)
      MyBase.New(imfr)
    End Sub

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Of the linked records, only TheIssueItemRecord is read anywhere in this class. The header,
    ''' site, stock, parameter and warehouse references are only stored here for callers.
    ''' </summary>
    Private _theIssueHeaderRecord As ISSUERecord
    Public Property TheIssueHeaderRecord() As ISSUERecord
      Get
        Return Me._theIssueHeaderRecord
      End Get
      Set(ByVal value As ISSUERecord)
        Me._theIssueHeaderRecord = value
      End Set
    End Property

    ''' <summary>
    ''' Feeds WHNo, DiNo, YrNo, SkNo, IssueNo, LineNo, SiteNo, AcctClass and Surcharge. While it is
    ''' Nothing, those getters throw NullReferenceException, and ToModifyRequestString throws with
    ''' them, because it does not catch.
    ''' </summary>
    Private _theIssueItemrecord As ISSUE_ITEMRecord
    Public Property TheIssueItemRecord() As ISSUE_ITEMRecord
      Get
        Return Me._theIssueItemrecord
      End Get
      Set(ByVal value As ISSUE_ITEMRecord)
        Me._theIssueItemrecord = value
      End Set
    End Property

    Private _theSiteRecord As SITERecord
    Public Property TheSiteRecord() As SITERecord
      Get
        Return Me._theSiteRecord
      End Get
      Set(ByVal value As SITERecord)
        Me._theSiteRecord = value
      End Set
    End Property

    Private _theStockrecord As STOCKRecord
    Public Property TheStockRecord() As STOCKRecord
      Get
        Return Me._theStockrecord
      End Get
      Set(ByVal value As STOCKRecord)
        Me._theStockrecord = value
      End Set
    End Property

    Private _theWHParmRecord As STORES_SYSTEMRecord
    Public Property TheWHParmRecord() As STORES_SYSTEMRecord
      Get
        Return Me._theWHParmRecord
      End Get
      Set(ByVal value As STORES_SYSTEMRecord)
        Me._theWHParmRecord = value
      End Set
    End Property

    Private _theWHRecord As WAREHOUSERecord
    Public Property TheWHRecord() As WAREHOUSERecord
      Get
        Return Me._theWHRecord
      End Get
      Set(ByVal value As WAREHOUSERecord)
        Me._theWHRecord = value
      End Set
    End Property

    ''' <summary>
    ''' Reads the issue item's WhNo, not the BACK_ISSUE row's own WhNo. Key uses the row's WhNo,
    ''' YrNo and LineNo instead, so the two can differ when the linked records disagree.
    ''' </summary>
    Public ReadOnly Property WHNo() As String
      Get
        Return Me.TheIssueItemRecord.WhNo
      End Get
    End Property

    Public ReadOnly Property DiNo() As String
      Get
        Return Me.TheIssueItemRecord.DiNo
      End Get
    End Property

    Public ReadOnly Property YrNo() As String
      Get
        Return Me.TheIssueItemRecord.YrNo
      End Get
    End Property

    Public ReadOnly Property SkNo() As String
      Get
        Return Me.TheIssueItemRecord.SkNo
      End Get
    End Property

    Public ReadOnly Property IssueNo() As String
      Get
        Return Me.TheIssueItemRecord.IssueNo
      End Get
    End Property

    Public ReadOnly Property LineNo() As String
      Get
        Return Me.TheIssueItemRecord.LineNo
      End Get
    End Property

    Public ReadOnly Property Status() As String
      Get
        ' Each BACK_ISSUE-backed getter converts Value to BACK_ISSUE on every call and reads one
        ' field from it; nothing is cached in this class.
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.Status
      End Get
    End Property

    Public ReadOnly Property CancelAmt() As Double
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.CancelAmt
      End Get
    End Property

    Public ReadOnly Property UnitPrice() As Double
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.UnitPrice
      End Get
    End Property

    ''' <summary>
    ''' The setter reads Value, changes one field and assigns the record back to Value, rather than
    ''' editing the row in place. Keep the reassignment so the base class receives the updated
    ''' record; OrderAmt, OrderRcv and Desc follow the same pattern.
    ''' </summary>
    Public Property CreditAmt() As Double
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.CreditAmt
      End Get
      Set(ByVal value As Double)
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        theActualRecord.CreditAmt = value
        Me.Value = theActualRecord
      End Set
    End Property

    Public Property OrderAmt() As Double
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.OrderAmt
      End Get
      Set(ByVal value As Double)
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        theActualRecord.OrderAmt = value
        Me.Value = theActualRecord
      End Set
    End Property
     ''' <summary>
     ''' Writable like CreditAmt and OrderAmt. It fills the third amount slot of
     ''' ToModifyRequestString.
     ''' </summary>
     Public Property OrderRcv() As Double
       Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.OrderRcv
       End Get
       Set(ByVal value As Double)
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        theActualRecord.OrderRcv = value
        Me.Value = theActualRecord
       End Set
     End Property

    ''' <summary>
    ''' The only key field taken from the BACK_ISSUE row. It fills the 6-wide slot after the year in
    ''' ToModifyRequestString, where PL_ITEMRecord puts No.
    ''' </summary>
    Public ReadOnly Property PLNo() As String
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.PlNo
      End Get
    End Property

    Public ReadOnly Property SiteNo() As String
      Get
        Return Me.TheIssueItemRecord.SiteNo
      End Get
    End Property

    Public ReadOnly Property AcctClass() As String
      Get
        Return Me.TheIssueItemRecord.AcctClass
      End Get
    End Property

    Public ReadOnly Property Surcharge() As Double
      Get
        Return Me.TheIssueItemRecord.Surcharge
      End Get
    End Property

    ''' <summary>
    ''' DateChged, DateAdded, TimeStamp and DateStamp are read-only here; nothing in this class
    ''' changes them.
    ''' </summary>
    Public ReadOnly Property DateChged() As DateTime
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.DateChged
      End Get
    End Property

    Public ReadOnly Property DateAdded() As DateTime
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.DateAdded
      End Get
    End Property

    Public ReadOnly Property TimeStamp() As Integer
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.TimeStamp
      End Get
    End Property

    Public ReadOnly Property DateStamp() As DateTime
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.DateStamp
      End Get
    End Property

    ''' <summary>
    ''' Also the source of DisplayDesc and of the final 30-character field of the modify request.
    ''' </summary>
    Public Property Desc() As String
      Get
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        Return theActualRecord.Desc
      End Get
      Set(ByVal value As String)
        Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
        theActualRecord.Desc = value
        Me.Value = theActualRecord
      End Set
    End Property

    ''' <summary>
    ''' Puts IssueNo at width 6 and then LineNo at width 4, so sorting goes by issue and then by
    ''' line within the issue. The fixed widths keep fields apart: issue "12" with line "3" and
    ''' issue "1" with line "23" would both read "123" if simply joined, but padded to their widths
    ''' they produce different keys.
    ''' </summary>
    Public ReadOnly Property SortKey() As String
      Get
        Dim retVal As String = String.Empty

        ' If IssueNo or LineNo throws, for example with no issue item attached, the key stays
        ' empty, and String.Compare places an empty key before any non-empty one.
        Try
          retVal = CoreRoutines.GetFixedLengthString(Me.IssueNo, 6) + CoreRoutines.GetFixedLengthString(Me.LineNo, 4)
        Catch ex As Exception
          ' Do nothing
        End Try
        Return retVal
      End Get
    End Property
#End Region

#Region "Overridden Public Properties"
    Public Overrides ReadOnly Property DatabaseName() As String
      Get
        Return BACK_ISSUERecord.DBNAME
      End Get

    End Property
    Public Overrides ReadOnly Property RecordName() As String
      Get
        Return BACK_ISSUERecord.RECNAME
      End Get
    End Property

    ''' <summary>
    ''' Joins the year from getFullYear with the row's WhNo, IsNo, LineNo and PlNo without padding,
    ''' so where one field ends inside the key depends on the stored widths. Any exception returns
    ''' Nothing rather than an empty string.
    ''' </summary>
    Public Overrides ReadOnly Property Key() As String
      Get
        Dim uniqueStr As String = Nothing

        Try
          Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
          ' Reads IsNo from the row itself, not IssueNo from the issue item record.
          uniqueStr = getFullYear(theActualRecord.YrNo) + theActualRecord.WhNo + theActualRecord.IsNo + _
                                            theActualRecord.LineNo + theActualRecord.PlNo
        Catch ex As Exception
          ' do nothing
        End Try

        Return uniqueStr
      End Get
    End Property

    Public Overrides ReadOnly Property DisplayDesc() As String
      Get
        Dim displayStr As String = Nothing

        Try
          Dim theActualRecord As TELTANORSystem.Databases.STRSYS.BACK_ISSUE = Me.Value
          ' Joining with "" turns a Nothing Desc into an empty string. A failure in the conversion
          ' or the read still returns Nothing.
          displayStr = theActualRecord.Desc & ""
        Catch ex As Exception
          ' do nothing
        End Try

        Return displayStr
      End Get
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Uses the same slot layout as PL_ITEMRecord.ToModifyRequestString, with PLNo in the 6-wide
    ''' slot after the year and CreditAmt, OrderAmt and OrderRcv as the three amounts. Every key
    ''' field except PLNo comes through TheIssueItemRecord, so that record must be set first.
    ''' </summary>
    Public Function ToModifyRequestString() As String
      Dim sb As StringBuilder = New StringBuilder

      sb.Append(CoreRoutines.GetFixedLengthString(Me.DiNo, 3, "0"c))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.WHNo, 2, "0"c))
      sb.Append(getFullYear(Me.YrNo))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.PLNo, 6))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.IssueNo, 6))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.LineNo, 4))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.SkNo, 6))
      sb.Append(QSSHPNET.VarToQDBISignedNum(Me.CreditAmt, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(Me.OrderAmt, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(Me.OrderRcv, 9, 2))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.Desc, 30, , True))

      Return sb.ToString
    End Function

#Region "IComparable implementation"
    ''' <summary>
    ''' Same rules as PL_ITEMRecord.CompareTo: orders by SortKey, and any exception yields 0.
    ''' </summary>
    Public Function CompareTo(ByVal other As BACK_ISSUERecord) As Integer Implements IComparable(Of BACK_ISSUERecord).CompareTo
      Dim result As Integer = 0

      Try
        result = String.Compare(Me.SortKey, other.SortKey)
      Catch ex As Exception
        ' do nothing
      End Try

      Return result
    End Function
    ''' <summary>
    ''' A non-BACK_ISSUERecord argument makes DirectCast throw; the exception is caught and the pair
    ''' compares as equal.
    ''' </summary>
    Public Overrides Function Compare(ByVal x As MasterfileRecordBase, ByVal y As MasterfileRecordBase) As Integer
      Dim result As Integer = 0

      Try
        result = String.Compare(DirectCast(x, BACK_ISSUERecord).SortKey, DirectCast(y, BACK_ISSUERecord).SortKey)
      Catch ex As Exception
        ' do nothing
      End Try

      Return result
    End Function
#End Region

#End Region

  End Class

#Region "Tracking Search Status Class"
  ''' <summary>
  ''' Parses an 80-character status buffer of ten 8-digit counters when it is constructed. Each
  ''' counter is kept both as its raw text and as a parsed Integer.
  ''' </summary>
  Public Class TrackingSearchStatus

#Region "Public Constructors"
    ''' <summary>
    ''' Assigning Buffer runs ProcessBuffer, so every counter is filled before the constructor
    ''' returns.
    ''' </summary>
    Public Sub New(ByVal infoBuffer As String)
      Me.Buffer = infoBuffer
    End Sub

#End Region

#Region "Public Readonly Properties"
    ''' <summary>
    ''' Each count and its Str twin are separate fields. Setting one through its public setter does
    ''' not update the other, so they stay in step only as ProcessBuffer leaves them.
    ''' </summary>
    Private _adjustmentsSelected As Integer = 0
    ''' <summary>
    ''' Number of Adjustment records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AdjustmentsSelected() As Integer
      Get
        Return Me._adjustmentsSelected
      End Get
      Set(ByVal value As Integer)
        Me._adjustmentsSelected = value
      End Set
    End Property
    ''' <summary>
    ''' Starts as eight '0' characters to match the 8-character slot width until a buffer is parsed.
    ''' </summary>
    Private _adjustmentsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Adjustment records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AdjustmentsSelectedStr() As String
      Get
        Return Me._adjustmentsSelectedStr
      End Get
      Set(ByVal value As String)
        Me._adjustmentsSelectedStr = value
      End Set
    End Property

    Private _backIssuesSelected As Integer = 0
    ''' <summary>
    ''' Number of Back Issue records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackIssuesSelected() As Integer
      Get
        Return Me._backIssuesSelected
      End Get
      Set(ByVal value As Integer)
        Me._backIssuesSelected = value
      End Set
    End Property
    Private _backIssuesSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Back Issue records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackIssuesSelectedStr() As String
      Get
        Return Me._backIssuesSelectedStr
      End Get
      Set(ByVal value As String)
        Me._backIssuesSelectedStr = value
      End Set
    End Property

    Private _backOrdersSelected As Integer = 0
    ''' <summary>
    ''' Number of Back Order records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackOrdersSelected() As Integer
      Get
        Return Me._backOrdersSelected
      End Get
      Set(ByVal value As Integer)
        Me._backOrdersSelected = value
      End Set
    End Property
    Private _backOrdersSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Back Order records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackOrdersSelectedStr() As String
      Get
        Return Me._backOrdersSelectedStr
      End Get
      Set(ByVal value As String)
        Me._backOrdersSelectedStr = value
      End Set
    End Property

    Private _buffer As String
    ''' <summary>
    ''' Stores the buffer exactly as given. ProcessBuffer pads only its own copy, so Buffer can be
    ''' shorter than the 80 characters that were parsed.
    ''' </summary>
    Public Property Buffer() As String
      Get
        Return Me._buffer
      End Get
      Private Set(ByVal value As String)
        Me._buffer = value
        Me.ProcessBuffer(value)
      End Set
    End Property

    Private _cancelsSelected As Integer = 0
    ''' <summary>
    ''' Number of Cancel records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CancelsSelected() As Integer
      Get
        Return Me._cancelsSelected
      End Get
      Set(ByVal value As Integer)
        Me._cancelsSelected = value
      End Set
    End Property
    Private _cancelsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Cancel records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CancelsSelectedStr() As String
      Get
        Return Me._cancelsSelectedStr
      End Get
      Set(ByVal value As String)
        Me._cancelsSelectedStr = value
      End Set
    End Property

    Private _creditsSelected As Integer = 0
    ''' <summary>
    ''' Number of Credit records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CreditsSelected() As Integer
      Get
        Return Me._creditsSelected
      End Get
      Set(ByVal value As Integer)
        Me._creditsSelected = value
      End Set
    End Property
    Private _creditsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Credit records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CreditsSelectedStr() As String
      Get
        Return Me._creditsSelectedStr
      End Get
      Set(ByVal value As String)
        Me._creditsSelectedStr = value
      End Set
    End Property

    Private _issuesSelected As Integer = 0
    ''' <summary>
    ''' Number of Issue records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IssuesSelected() As Integer
      Get
        Return Me._issuesSelected
      End Get
      Set(ByVal value As Integer)
        Me._issuesSelected = value
      End Set
    End Property
    Private _issuesSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Issue records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IssuesSelectedStr() As String
      Get
        Return Me._issuesSelectedStr
      End Get
      Set(ByVal value As String)
        Me._issuesSelectedStr = value
      End Set
    End Property

    Private _ordersSelected As Integer = 0
    ''' <summary>
    ''' Number of Order records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OrdersSelected() As Integer
      Get
        Return Me._ordersSelected
      End Get
      Set(ByVal value As Integer)
        Me._ordersSelected = value
      End Set
    End Property
    Private _ordersSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Order records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OrdersSelectedStr() As String
      Get
        Return Me._ordersSelectedStr
      End Get
      Set(ByVal value As String)
        Me._ordersSelectedStr = value
      End Set
    End Property

    Private _receiptsSelected As Integer = 0
    ''' <summary>
    ''' Number of Receipt records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReceiptsSelected() As Integer
      Get
        Return Me._receiptsSelected
      End Get
      Set(ByVal value As Integer)
        Me._receiptsSelected = value
      End Set
    End Property
    Private _receiptsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of Receipt records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReceiptsSelectedStr() As String
      Get
        Return Me._receiptsSelectedStr
      End Get
      Set(ByVal value As String)
        Me._receiptsSelectedStr = value
      End Set
    End Property

    ''' <summary>
    ''' Only ProcessBuffer writes this, through the private setter.
    ''' </summary>
    Private _recordsRead As Integer = 0
    ''' <summary>
    ''' Number of records read and examined
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsRead() As Integer
      Get
        Return Me._recordsRead
      End Get
      Private Set(ByVal value As Integer)
        Me._recordsRead = value
      End Set
    End Property
    Private _recordsReadStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of records read and examined
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsReadStr() As String
      Get
        Return Me._recordsReadStr
      End Get
      Private Set(ByVal value As String)
        Me._recordsReadStr = value
      End Set
    End Property

    Private _recordsSelected As Integer = 0
    ''' <summary>
    ''' Number of records seleced for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsSelected() As Integer
      Get
        Return Me._recordsSelected
      End Get
      Private Set(ByVal value As Integer)
        Me._recordsSelected = value
      End Set
    End Property
    Private _recordsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsSelectedStr() As String
      Get
        Return Me._recordsSelectedStr
      End Get
      Private Set(ByVal value As String)
        Me._recordsSelectedStr = value
      End Set
    End Property
#End Region

    ''' <summary>
    ''' Slices the padded buffer into ten consecutive 8-character fields. In order they are records
    ''' read, records selected, then adjustments, cancels, credits, issues, back issues, orders,
    ''' back orders and receipts.
    ''' </summary>
    Private Sub ProcessBuffer(ByVal buffer As String)

      ' The last Substring reads positions 72 to 79, so the slicing below needs a padded buffer of
      ' at least 80 characters.
      buffer = CoreRoutines.GetFixedLengthString(buffer, 80, "0"c, True)

      ' Offsets step by 8 from 0 to 72. A new field must take the next 8 characters, along with a
      ' larger width in the padding call above.
      Me.RecordsReadStr = buffer.Substring(0, 8)
      Me.RecordsSelectedStr = buffer.Substring(8, 8)
      Me.AdjustmentsSelectedStr = buffer.Substring(16, 8)
      Me.CancelsSelectedStr = buffer.Substring(24, 8)
      Me.CreditsSelectedStr = buffer.Substring(32, 8)
      Me.IssuesSelectedStr = buffer.Substring(40, 8)
      Me.BackIssuesSelectedStr = buffer.Substring(48, 8)
      Me.OrdersSelectedStr = buffer.Substring(56, 8)
      Me.BackOrdersSelectedStr = buffer.Substring(64, 8)
      Me.ReceiptsSelectedStr = buffer.Substring(72, 8)

      ' VB passes each property ByRef by copying it in and writing it back after the call. A field
      ' that does not parse, such as "0000012A", writes back 0, while "00001234" becomes 1234.
      Integer.TryParse(Me.RecordsReadStr, Me.RecordsRead)
      Integer.TryParse(Me.RecordsSelectedStr, Me.RecordsSelected)
      Integer.TryParse(Me.AdjustmentsSelectedStr, Me.AdjustmentsSelected)
      Integer.TryParse(Me.CancelsSelectedStr, Me.CancelsSelected)
      Integer.TryParse(Me.CreditsSelectedStr, Me.CreditsSelected)
      Integer.TryParse(Me.IssuesSelectedStr, Me.IssuesSelected)
      Integer.TryParse(Me.BackIssuesSelectedStr, Me.BackIssuesSelected)
      Integer.TryParse(Me.OrdersSelectedStr, Me.OrdersSelected)
      Integer.TryParse(Me.BackOrdersSelectedStr, Me.BackOrdersSelected)
      Integer.TryParse(Me.ReceiptsSelectedStr, Me.ReceiptsSelected)
    End Sub

  End Class
#End Region

#Region "Generic Search Status Class"
  ''' <summary>
  ''' Parses a 24-character buffer of three 8-character counters: records found, then records read,
  ''' then records selected.
  ''' </summary>
  Public Class RecordSearchStatus

#Region "Public Constructors"
    Public Sub New(ByVal infoBuffer As String)
      ' As in TrackingSearchStatus, the Buffer setter parses straight away.
      Me.Buffer = infoBuffer
    End Sub

#End Region

#Region "Public Readonly Properties"
    Private _buffer As String
    Public Property Buffer() As String
      Get
        Return Me._buffer
      End Get
      Private Set(ByVal value As String)
        Me._buffer = value
        Me.ProcessBuffer(value)
      End Set
    End Property

    Private _recordsFound As Integer = 0
    ''' <summary>
    ''' Number of records found
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsFound() As Integer
      Get
        Return Me._recordsFound
      End Get
      Private Set(ByVal value As Integer)
        Me._recordsFound = value
      End Set
    End Property
    Private _recordsFoundStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of number of records found
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsFoundStr() As String
      Get
        Return Me._recordsFoundStr
      End Get
      Private Set(ByVal value As String)
        Me._recordsFoundStr = value
      End Set
    End Property

    Private _recordsRead As Integer = 0
    ''' <summary>
    ''' Number of records read and examined
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsRead() As Integer
      Get
        Return Me._recordsRead
      End Get
      Private Set(ByVal value As Integer)
        Me._recordsRead = value
      End Set
    End Property
    Private _recordsReadStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of records read and examined
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsReadStr() As String
      Get
        Return Me._recordsReadStr
      End Get
      Private Set(ByVal value As String)
        Me._recordsReadStr = value
      End Set
    End Property

    Private _recordsSelected As Integer = 0
    ''' <summary>
    ''' Number of records seleced for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsSelected() As Integer
      Get
        Return Me._recordsSelected
      End Get
      Private Set(ByVal value As Integer)
        Me._recordsSelected = value
      End Set
    End Property
    Private _recordsSelectedStr As String = New String("0"c, 8)
    ''' <summary>
    ''' Formatted string representation of records selected for processing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordsSelectedStr() As String
      Get
        Return Me._recordsSelectedStr
      End Get
      Private Set(ByVal value As String)
        Me._recordsSelectedStr = value
      End Set
    End Property
#End Region

    Private Sub ProcessBuffer(ByVal buffer As String)

      ' Padding to 24 gives the three Substring calls, which reach position 23, enough characters.
      buffer = CoreRoutines.GetFixedLengthString(buffer, 24, "0"c, True)
      Me.RecordsFoundStr = buffer.Substring(0, 8)
      Me.RecordsReadStr = buffer.Substring(8, 8)
      Me.RecordsSelectedStr = buffer.Substring(16, 8)

      ' Unparseable fields write back 0 through the ByRef property copy, as in
      ' TrackingSearchStatus.
      Integer.TryParse(Me.RecordsFoundStr, Me.RecordsFound)
      Integer.TryParse(Me.RecordsReadStr, Me.RecordsRead)
      Integer.TryParse(Me.RecordsSelectedStr, Me.RecordsSelected)
    End Sub

  End Class
#End Region

#Region "Partial Data Request Class"
  ''' <summary>
  ''' Holds a start index and a record count and turns them into a request string.
  ''' </summary>
  Public Class PartialDataRequest

    ''' <summary>
    ''' Puts StartIdx first and NoOfRecords second, each formatted by GetFormattedNumericValue with
    ''' 0 and 8 as its arguments, and joins them with no separator.
    ''' </summary>
    Public Overrides Function ToString() As String
      Return modGlobal.GetFormattedNumericValue(Me.StartIdx.ToString, 0, 8) + _
                      modGlobal.GetFormattedNumericValue(Me.NoOfRecords.ToString, 0, 8)
    End Function
    Public Sub New(ByVal startIdx As Integer, ByVal noOfRecs As Integer)
      Me.StartIdx = startIdx
      Me.NoOfRecords = noOfRecs
    End Sub
    ''' <summary>
    ''' A value that does not parse becomes 0. For example, ("12", "abc") gives StartIdx 12 and
    ''' NoOfRecords 0.
    ''' </summary>
    Public Sub New(ByVal startIdx As String, ByVal noOfRecs As String)
      Integer.TryParse(startIdx, Me.StartIdx)
      Integer.TryParse(noOfRecs, Me.NoOfRecords)
    End Sub

    Private _startIdx As Integer = 0
    Public Property StartIdx() As Integer
      Get
        Return Me._startIdx
      End Get
      Set(ByVal value As Integer)
        Me._startIdx = value
      End Set
    End Property

    Private _noOfRecords As Integer = 0
    Public Property NoOfRecords() As Integer
      Get
        Return Me._noOfRecords
      End Get
      Set(ByVal value As Integer)
        Me._noOfRecords = value
      End Set
    End Property

  End Class

#End Region

#Region "Partial Tracking Data Request Class"
  Partial Public Class PartialTrackingDataRequest

    Private Shared ReadOnly SIZE As Integer = 40

    Private _startIdx As Integer = 0
    Private _noOfRecords As Integer = 0
    Private _htmlTemplate As String = Nothing

    ''' <summary>
    ''' Fixes the template to width 26 with the same trailing True argument used for Desc, and
    ''' stores the start index and count through their properties.
    ''' </summary>
    Public Sub New(ByVal startIdx As Integer, ByVal noOfRecs As Integer, ByVal htmlTemplate As String)
      Me.StartIdx = startIdx
      Me.NoOfRecords = noOfRecs
      Me.HtmlTemplate = CoreRoutines.GetFixedLengthString(htmlTemplate, 26, , True)
    End Sub

  End Class
#End Region

End Class
