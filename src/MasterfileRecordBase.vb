Imports TELTANORSystem.TELTANORNetBase.QSSHPNET

<Serializable()> Public Class MasterfileRecordBase

  Implements System.ICloneable
  Implements System.IEquatable(Of MasterfileRecordBase)
  Implements System.Collections.Generic.IComparer(Of MasterfileRecordBase)

#Region "Constructors"
  Private Sub New()
  End Sub

  Public Sub New(ByVal val As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
    Value = val
  End Sub

  Public Sub New(ByVal val As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever, ByVal str As String)
    MyClass.New(val)
    ' The object returned by StringToObject replaces the one passed in.
    Value = Value.StringToObject(str, _MySocketProxy.ServerDataType)
  End Sub

#End Region

#Region "Handles self-saving"

  Private _databaseName As String = Nothing
  Private _recordName As String = Nothing
  Private _key As String = Nothing
  Private _displayDesc As String = Nothing
  ''' <summary>
  ''' A new record starts with all four rights granted.
  ''' </summary>
  Private _access As New MasterfileRecordAccess()

  Public Property CellImage As System.Drawing.Image = Nothing
  Public Property Access As MasterfileRecordAccess
    Set(ByVal value As MasterfileRecordAccess)
      _access = value
    End Set
    Get
      Return _access
    End Get
  End Property

  Public ReadOnly Property DataType() As Type
    Get
      If _value Is Nothing Then
        Return Nothing
      End If
      Return _value.GetType()
    End Get
  End Property

  Private _value As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever
  Public Property Value() As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever
    Set(ByVal value As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
      _value = value
    End Set
    Get
      Return _value
    End Get
  End Property

  Public ReadOnly Property Size() As Integer
    Get
      ' With no value, Size is 0.
      If _value Is Nothing Then
        Return 0
      End If
      Dim t As System.Type = _value.GetType()
      ' Size calls a public Shared GetSize(serverDataType) on the runtime type of Value. Every
      ' value type used here must declare it, or the method lookup returns Nothing and the call
      ' throws.
      Dim myMI As System.Reflection.MethodInfo = t.GetMethod("GetSize", System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static)
      Return CInt(myMI.Invoke(Nothing, New Object() {_MySocketProxy.ServerDataType}))
    End Get
  End Property

  Public Overridable Overloads ReadOnly Property DatabaseName() As String
    Get
      Return _databaseName
    End Get
  End Property

  Public Overridable Overloads ReadOnly Property RecordName() As String
    Get
      Return _recordName
    End Get
  End Property

  Public Overridable Overloads ReadOnly Property Key() As String
    Get
      Return _key
    End Get
  End Property

  Public Overridable Overloads ReadOnly Property DisplayDesc() As String
    Get
      Return _displayDesc
    End Get
  End Property

#End Region

#Region "Overridable Methods"

  Public Overrides Function ToString() As String

    If _value Is Nothing Then
      Return Nothing
    End If
    Return _value.ObjectToString(_value, _MySocketProxy.ServerDataType)
  End Function

  Public Function Parse(ByVal str As String) As MasterfileRecordBase
    If _value Is Nothing Then
      Return Nothing
    End If
    ' Parsing replaces the value in place and returns this same instance. Any other reference to
    ' it sees the new data.
    _value = _value.StringToObject(str, _MySocketProxy.ServerDataType)
    Return Me
  End Function

  Public Function ParseMultiple(ByVal str As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If _value Is Nothing Then
      Return Nothing
    End If
    ' Each piece is wrapped as a plain MasterfileRecordBase, not as a typed record. For typed
    ' results use the String() overload.
    Dim s() As String = SplitStringIntoFixedSizeStringArray(str, Size)
    If s Is Nothing OrElse s.Length <= 0 Then
      Return Nothing
    End If
    Dim cnt As Integer = s.Length
    Dim sx() As MasterfileRecordBase = New MasterfileRecordBase(cnt - 1) {}
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(eachstring, _MySocketProxy.ServerDataType)
      sx(scnt) = New MasterfileRecordBase(obj)
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultiple(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    Dim s() As String = EntryPoint.SplitRecords(str, Size)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(eachstring, _MySocketProxy.ServerDataType)
      Dim t As MasterfileRecordBase = Nothing
      ' The record class is chosen by the runtime type name of the parsed value. A type name not
      ' listed leaves Nothing in that slot, so callers must allow null entries.
      Select Case obj.GetType().Name
        Case MasterfileBroker.MasterfileNames.FY_CONTROL
          t = New MasterfileBroker.FY_CONTROLRecord(obj)
        Case MasterfileBroker.MasterfileNames.SITE
          t = New MasterfileBroker.SITERecord(obj)
        Case MasterfileBroker.MasterfileNames.STOCK
          t = New MasterfileBroker.STOCKRecord(obj)
        Case MasterfileBroker.MasterfileNames.STOCK_CLASS
          t = New MasterfileBroker.STOCK_CLASSRecord(obj)
        Case MasterfileBroker.MasterfileNames.STOCK_SITE
          t = New MasterfileBroker.STOCK_SITERecord(obj)
        Case MasterfileBroker.MasterfileNames.STORES_SYSTEM
          t = New MasterfileBroker.STORES_SYSTEMRecord(obj)
        Case MasterfileBroker.MasterfileNames.WAREHOUSE
          t = New MasterfileBroker.WAREHOUSERecord(obj)
        Case MasterfileBroker.MasterfileNames.WHOUSE_LOCATOR
          t = New MasterfileBroker.WHOUSE_LOCATORRecord(obj)
        Case MasterfileBroker.MasterfileNames.WHOUSE_SITE
          t = New MasterfileBroker.WHOUSE_SITERecord(obj)
        Case MasterfileBroker.MasterfileNames.STOCK_DESC
          t = New MasterfileBroker.STOCK_DESCRecord(obj)
        Case MasterfileBroker.MasterfileNames.STOCK_EXT
          t = New MasterfileBroker.STOCK_EXTRecord(obj)
        Case MasterfileBroker.MasterfileNames.ADJUSTMENT
          t = New MasterfileBroker.ADJUSTMENTRecord(obj)
        Case MasterfileBroker.MasterfileNames.STORES_ORDER
          t = New MasterfileBroker.STORES_ORDERRecord(obj)
        Case MasterfileBroker.MasterfileNames.STORES_ORDR_ITEM
          t = New MasterfileBroker.STORES_ORDR_ITEMRecord(obj)
        Case MasterfileBroker.MasterfileNames.ISSUE
          t = New MasterfileBroker.ISSUERecord(obj)
        Case MasterfileBroker.MasterfileNames.ISSUE_ITEM
          t = New MasterfileBroker.ISSUE_ITEMRecord(obj)
        Case MasterfileBroker.MasterfileNames.CREDIT
          t = New MasterfileBroker.CREDITRecord(obj)
        Case MasterfileBroker.MasterfileNames.PL_ITEM
          t = New MasterfileBroker.PL_ITEMRecord(obj)
      End Select
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleStockItems(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    ' also, usually, the stock item has a separately inquired stockquantityinfo
    ' and the format of the incoming string includes that at the end of the
    ' dllrecsize portion
    If str Is Nothing Then Return Nothing
    ' Each incoming stock record is followed by a 204-character quantity block. Chunks are split
    ' at Size + 204, so with a Size of 500 each chunk is 704 characters: the first 500 feed
    ' StringToObject and the last 204 feed StockQuantityInfo.
    Dim SQITotalSize As Integer = MasterfileBroker.StockQuantityInfo.SIZE
    Dim s() As String = EntryPoint.SplitRecords(str, Size + SQITotalSize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      ' The record part is everything except the trailing 204 characters. A chunk shorter than 204
      ' characters makes Left throw.
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, eachstring.Length - SQITotalSize), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.STOCKRecord(obj)
      t.StockQuantityInfo = New MasterfileBroker.StockQuantityInfo(Right(eachstring, SQITotalSize))
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleAdjustmentRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    ' also, the format of the incoming string includes the stock
    ' description at the end of the dllrecsize portion
    If str Is Nothing Then Return Nothing
    ' Each adjustment record is followed by a 40-character stock description. It is stored
    ' untrimmed, so the trailing padding stays in StockDescription.
    Dim STOCKDESCTotalSize As Integer = 40
    Dim s() As String = EntryPoint.SplitRecords(str, Size + STOCKDESCTotalSize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, eachstring.Length - STOCKDESCTotalSize), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.ADJUSTMENTRecord(obj)
      t.StockDescription = Right(eachstring, STOCKDESCTotalSize)
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleTransferRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    ' also, the format of the incoming string includes the stock
    ' description at the end of the dllrecsize portion
    If str Is Nothing Then Return Nothing
    ' Uses the same layout as adjustments: the record, then a 40-character stock description taken
    ' from the end of each chunk.
    Dim STOCKDESCTotalSize As Integer = 40
    Dim s() As String = EntryPoint.SplitRecords(str, Size + STOCKDESCTotalSize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, eachstring.Length - STOCKDESCTotalSize), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.ADJUSTMENTRecord(obj)
      t.StockDescription = Right(eachstring, STOCKDESCTotalSize)
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleOrderHeaderRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    ' Each order header chunk holds three parts in order: the order record (DLLRECSIZE), the
    ' vendor record (VENDORRECSIZE), and a trailing amounts block (AMOUNTSSIZE) read from the end
    ' of the chunk.
    Dim s() As String = EntryPoint.SplitRecords(str, MasterfileBroker.STORES_ORDERRecord.TOTALSIZE)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, MasterfileBroker.STORES_ORDERRecord.DLLRECSIZE), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.STORES_ORDERRecord(obj)
      ' The vendor record is cut from right after the order record, not from the end of the chunk.
      ' Changing DLLRECSIZE therefore moves where the vendor starts.
      Dim v As String = eachstring.Substring(MasterfileBroker.STORES_ORDERRecord.DLLRECSIZE, MasterfileBroker.STORES_ORDERRecord.VENDORRECSIZE)
      Dim o As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = New TELTANORSystem.Databases.GLDSYS.VENDOR(Nothing)
      o = o.StringToObject(v, _MySocketProxy.ServerDataType)
      t.TheVendorRecord = New MasterfileBroker.VENDORRecord(o)
      With t
        Dim aStr As String = Right(eachstring, MasterfileBroker.STORES_ORDERRecord.AMOUNTSSIZE)
        ' The amounts block is three 12-character signed numbers at offsets 0, 12 and 24, read in
        ' the order tax, additional cost and total cost. The block must be at least 36 characters.
        .TotalTax = Convert.ToDouble(QDBISignedNumToVar(aStr.Substring(0, 12), 2))
        .TotalAddtlCost = Convert.ToDouble(QDBISignedNumToVar(aStr.Substring(12, 12), 2))
        .TotalOrderCost = Convert.ToDouble(QDBISignedNumToVar(aStr.Substring(24, 12), 2))
      End With
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleOrderItemRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    Dim s() As String = EntryPoint.SplitRecords(str, MasterfileBroker.STORES_ORDR_ITEMRecord.TOTALSIZE)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, MasterfileBroker.STORES_ORDR_ITEMRecord.DLLRECSIZE), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.STORES_ORDR_ITEMRecord(obj)
      ' The extra order-item data is taken from the end of the chunk. Its field offsets are
      ' cumulative, so widening one field shifts every field after it. The last field, CUP, ends
      ' at character 298.
      Dim str2Parse As String = Right(eachstring, MasterfileBroker.STORES_ORDR_ITEMRecord.ADDTLDATASIZE)
      With t
        .UnitOfOrder = Trim(str2Parse.Substring(0, 8))
        .StockLongDescription = Trim(str2Parse.Substring(8, 40))
        .StockShortDescription = Trim(str2Parse.Substring(48, 24))
        .TotalBackOrdered = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(72, 12), 2))
        .QtyDamaged = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(84, 12), 2))
        .QtyReceived = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(96, 12), 2))
        .TotalOrdered = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(108, 12), 2))
        .NetValueReceived = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(120, 12), 2))
        .OrderItemCost = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(132, 12), 2))
        .QtyBackOrdered = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(144, 12), 2))
        .BackOrderedReceived = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(156, 12), 2))
        .TotalCancelled = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(168, 12), 2))
        .TotalOrdered2 = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(180, 12), 2))
        .BalanceOnOrder = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(192, 12), 2))
        .UnitOfIssue = Trim(str2Parse.Substring(204, 8))
        .RatioUOO = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(212, 12), 2))
        .RatioUOI = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(224, 12), 2))
        ' StockStatus is the only text field here that is not trimmed. It stays exactly 2
        ' characters.
        .StockStatus = str2Parse.Substring(236, 2)
        .CurrValue = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(238, 12), 2))
        .StockOnShelf = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(250, 12), 2))
        .StockOnHand = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(262, 12), 2))
        ' The unit prices AUP and CUP pass 4 as the second argument where every other number here
        ' passes 2. The field width stays 12.
        .AUP = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(274, 12), 4))
        .CUP = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(286, 12), 4))
        ' ItemOnFile is set for every parsed item, because each one came from the server's file.
        .ItemOnFile = True
      End With
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleReceiptRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    Dim s() As String = EntryPoint.SplitRecords(str, MasterfileBroker.STORES_RECEIPTRecord.TOTALSIZE)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, MasterfileBroker.STORES_RECEIPTRecord.DLLRECSIZE), _MySocketProxy.ServerDataType)
      Dim r As New MasterfileBroker.STORES_RECEIPTRecord(obj)
      sx(scnt) = r
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleIssueHeaderRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    ' Issue headers carry no trailing data, so chunks are split at the plain record size.
    Dim s() As String = EntryPoint.SplitRecords(str, MasterfileBroker.ISSUERecord.DLLRECSIZE)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, MasterfileBroker.ISSUERecord.DLLRECSIZE), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.ISSUERecord(obj)
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleIssueItemRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    Dim s() As String = EntryPoint.SplitRecords(str, MasterfileBroker.ISSUE_ITEMRecord.TOTALSIZE)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = _value.StringToObject(Left(eachstring, MasterfileBroker.ISSUE_ITEMRecord.DLLRECSIZE), _MySocketProxy.ServerDataType)
      Dim t As New MasterfileBroker.ISSUE_ITEMRecord(obj)
      ' ok, the size is adjusted so that the size is auto-adjusted to the correct size.
      ' after the size, the additional data is a string, the size and the string data.
      ' these must be sent to the record to parse...
      Dim str2Parse As String = Right(eachstring, MasterfileBroker.ISSUE_ITEMRecord.ADDTLDATASIZE)
      With t
        .TotalCost = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(0, 12), 2))
        .UnitOfIssue = Trim(str2Parse.Substring(12, 8))
        .StockLongDescription = Trim(str2Parse.Substring(20, 40))
        .QtyBackIssued = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(60, 12), 2))
        .QtyBIRecvd = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(72, 12), 2))
        .CancelledIssues = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(84, 12), 2))
        .IssueCredits = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(96, 12), 2))
        .NetQtyIssued = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(108, 12), 2))
        ' Here both cancel and credit availability are read from the server's data.
        .QtyAvailableForCancel = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(120, 12), 2))
        .BIDescription = Trim(str2Parse.Substring(132, 30))
        .StockShortDesc = Trim(str2Parse.Substring(162, 24))
        .StockPrimaryWHLocator = Trim(str2Parse.Substring(186, 8))
        .QtyAvailableForCredit = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(194, 12), 2))
        .ItemOnFile = True
      End With
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleBackIssueItemRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    Dim issueSize As Integer = MasterfileBroker.ISSUERecord.DLLRECSIZE
    Dim issueItemSize As Integer = MasterfileBroker.ISSUE_ITEMRecord.TOTALSIZE
    ' Each back-issue chunk is an issue header (DLLRECSIZE) followed by a complete issue item
    ' including its extra data (TOTALSIZE). For example, a 300-character header and a
    ' 500-character item give 800 characters per chunk.
    Dim totalSize As Integer = issueSize + issueItemSize
    Dim s() As String = EntryPoint.SplitRecords(str, totalSize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim oHead As String = eachstring.Substring(0, issueSize)
      ' Everything after the header belongs to the item. The item record is its first DLLRECSIZE
      ' characters and its extra data is its last ADDTLDATASIZE characters.
      Dim oItem As String = eachstring.Substring(issueSize)
      Dim t As New MasterfileBroker.ISSUE_ITEMRecord()
      t = t.Parse(Left(oItem, MasterfileBroker.ISSUE_ITEMRecord.DLLRECSIZE))
      Dim h As New MasterfileBroker.ISSUERecord()
      h = h.Parse(oHead)
      Dim bir As New MasterfileBroker.BACK_ISSUERecord()
      ' ok, the size is adjusted so that the size is auto-adjusted to the correct size.
      ' after the size, the additional data is a string, the size and the string data.
      ' these must be sent to the record to parse...
      Dim str2Parse As String = Right(oItem, MasterfileBroker.ISSUE_ITEMRecord.ADDTLDATASIZE)
      With t
        .TotalCost = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(0, 12), 2))
        .UnitOfIssue = Trim(str2Parse.Substring(12, 8))
        .StockLongDescription = Trim(str2Parse.Substring(20, 40))
        .QtyBackIssued = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(60, 12), 2))
        .QtyBIRecvd = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(72, 12), 2))
        .CancelledIssues = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(84, 12), 2))
        .IssueCredits = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(96, 12), 2))
        .NetQtyIssued = Convert.ToDouble(QDBISignedNumToVar(str2Parse.Substring(108, 12), 2))
        ' For back issues, the amount available to cancel is computed rather than read from offset
        ' 120. For example, 10 back-issued with 4 received leaves 6. QtyAvailableForCredit is not
        ' set on this path.
        .QtyAvailableForCancel = .QtyBackIssued - .QtyBIRecvd
        .BIDescription = Trim(str2Parse.Substring(132, 30))
        .StockShortDesc = Trim(str2Parse.Substring(162, 24))
        .StockPrimaryWHLocator = Trim(str2Parse.Substring(186, 8))
        .ItemOnFile = True
      End With
      ' The result is a BACK_ISSUERecord that wraps the header and the item. It is not the item
      ' itself, so callers must cast to BACK_ISSUERecord.
      bir.TheIssueHeaderRecord = h
      bir.TheIssueItemRecord = t
      sx(scnt) = bir
      scnt += 1
    Next
    Return sx
  End Function

  Public Function ParseMultipleCreditRecords(ByVal str() As String) As MasterfileRecordBase()
    ' the str is comprised of multiple elements of this kind,
    ' this method should find out how many, and fill the array
    ' it will become the responsibility of the client to re-cast them
    ' into the expected type of object
    If str Is Nothing Then Return Nothing
    ' Only the first element is checked for Nothing before splitting.
    If str.Length = 0 OrElse str(0) Is Nothing Then Return Nothing
    ' Credit records use a custom fixed layout of CUSTOMSIZE characters rather than the generated
    ' record layout. StringToObject is not used, and every field is cut out by offset below.
    Dim Creditsize As Integer = MasterfileBroker.CREDITRecord.CUSTOMSIZE
    Dim s() As String = EntryPoint.SplitRecords(str, Creditsize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      ' A fresh CREDIT value with no data backs each record. All of its content comes from the
      ' assignments below.
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = New TELTANORSystem.Databases.STRSYS.CREDIT(Nothing)
      Dim t As New MasterfileBroker.CREDITRecord(obj)

      With t
        .Dist = Trim(eachstring.Substring(0, 3))
        .WH = Trim(eachstring.Substring(3, 2))
        .FY = Trim(eachstring.Substring(5, 4))
        .IssueNo = Trim(eachstring.Substring(9, 6))
        .LineNo = Trim(eachstring.Substring(15, 4))
        .SkNo = Trim(eachstring.Substring(19, 6))
        .SiteNo = Trim(eachstring.Substring(25, 4))
        ' The 12-character numbers pass 2 as the second argument for quantities and the restocking
        ' fee, and 4 for the unit price and surcharge.
        .QtyOrdered = Convert.ToDouble(QDBISignedNumToVar(eachstring.Substring(29, 12), 2))
        .Description(0) = Trim(eachstring.Substring(41, 60))
        .Description(1) = Trim(eachstring.Substring(101, 60))
        .Description(2) = Trim(eachstring.Substring(161, 60))
        .UnitPrice = Convert.ToDouble(QDBISignedNumToVar(eachstring.Substring(221, 12), 4))
        .UnformattedAcctClass = Trim(eachstring.Substring(233, 50))
        .Surcharge = Convert.ToDouble(QDBISignedNumToVar(eachstring.Substring(283, 12), 4))
        ' Each flag is a single character turned into a Boolean by HPYesNoToBoolean.
        .SurchargeFlag = HPYesNoToBoolean(eachstring.Substring(295, 1))                  ' char         1;       '  surcharge
        .RestockingFlag = HPYesNoToBoolean(eachstring.Substring(296, 1))                  ' char         1;       '  restock_fee
        .RestockingFee = Convert.ToDouble(QDBISignedNumToVar(eachstring.Substring(297, 12), 2))

        ' Dates are 8-character CCYYMMDD fields, trimmed before conversion.
        .CreditDate = getDateFromCCYYMMDDString(Trim(eachstring.Substring(309, 8)))
        .AuditDate = getDateFromCCYYMMDDString(Trim(eachstring.Substring(317, 8)))
        .AuditID = Trim(eachstring.Substring(325, 4))
        Dim tempstr As String = Trim(eachstring.Substring(329, 8))
        ' If the 8-character time text is not an integer, TryParse writes 0 into AuditTime instead
        ' of failing.
        Int32.TryParse(tempstr, .AuditTime)
      End With
      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function
  Public Function ParseMultiplePL_ITEMRecords(ByVal str() As String) As MasterfileRecordBase()
    If str Is Nothing Then Return Nothing
    If str.Length = 0 OrElse str(0) Is Nothing Then Return Nothing
    ' Part sizes come from each record type's GetSize for the current server data type, so they
    ' follow that type rather than fixed numbers.
    Dim PL_ITEMSIZE As Integer = TELTANORSystem.Databases.STRSYS.PL_ITEM.GetSize(_MySocketProxy.ServerDataType)
    Dim ISSUESIZE As Integer = TELTANORSystem.Databases.STRSYS.ISSUE.GetSize(_MySocketProxy.ServerDataType)
    Dim ISSUE_ITEMSIZE As Integer = TELTANORSystem.Databases.STRSYS.ISSUE_ITEM.GetSize(_MySocketProxy.ServerDataType)
    Dim STOCKSIZE As Integer = TELTANORSystem.Databases.STRSYS.STOCK.GetSize(_MySocketProxy.ServerDataType)

    ' Each pick-list chunk is PL_ITEM, ISSUE, ISSUE_ITEM and STOCK back to back, in that order.
    ' The offset is advanced by each part's size after it is read, so the order of the steps below
    ' must match the order of the parts.
    Dim CombinedSize As Integer = PL_ITEMSIZE + ISSUESIZE + ISSUE_ITEMSIZE + STOCKSIZE
    Dim s() As String = EntryPoint.SplitRecords(str, CombinedSize)
    If s Is Nothing OrElse s.Length <= 0 Then Return Nothing
    Dim sx(s.Length - 1) As MasterfileRecordBase
    Dim scnt As Integer = 0
    For Each eachstring As String In s
      Dim offset As Integer = 0
      Dim readstring As String = eachstring.Substring(offset, PL_ITEMSIZE)
      Dim obj As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever = New TELTANORSystem.Databases.STRSYS.PL_ITEM(Nothing)
      Dim t As New MasterfileBroker.PL_ITEMRecord(obj)
      t = t.Parse(readstring)
      offset += PL_ITEMSIZE

      readstring = eachstring.Substring(offset, ISSUESIZE)
      obj = New TELTANORSystem.Databases.STRSYS.ISSUE(Nothing)
      Dim i As New MasterfileBroker.ISSUERecord(obj)
      i = i.Parse(readstring)
      t.TheIssueHeaderRecord = i
      offset += ISSUESIZE

      readstring = eachstring.Substring(offset, ISSUE_ITEMSIZE)
      obj = New TELTANORSystem.Databases.STRSYS.ISSUE_ITEM(Nothing)
      Dim ii As New MasterfileBroker.ISSUE_ITEMRecord(obj)
      ' Only the issue item's plain record is parsed here. Unlike ParseMultipleIssueItemRecords,
      ' this path reads no extra data, so fields such as TotalCost are not filled.
      ii = ii.Parse(readstring)
      t.TheIssueItemrecord = ii
      offset += ISSUE_ITEMSIZE

      readstring = eachstring.Substring(offset, STOCKSIZE)
      obj = New TELTANORSystem.Databases.STRSYS.STOCK(Nothing)
      Dim st As New MasterfileBroker.STOCKRecord(obj)
      st = st.Parse(readstring)
      t.TheStockrecord = st

      sx(scnt) = t
      scnt += 1
    Next
    Return sx
  End Function

#End Region

#Region "Implementation Members"

  Public Function Clone() As Object Implements ICloneable.Clone
    ' This is a shallow copy: the clone shares Value, Access and CellImage with the original.
    ' Changing a right on the clone's Access also changes it on the original.
    Return MemberwiseClone()
  End Function

#End Region

#Region "Comparable Interface"

  Public Overridable Overloads Function Compare(ByVal x As MasterfileRecordBase, ByVal y As MasterfileRecordBase) As Integer Implements System.Collections.Generic.IComparer(Of MasterfileRecordBase).Compare
    ' Records are ordered by Key alone using a culture-sensitive string comparison. Neither
    ' argument may be Nothing.
    Return String.Compare(x.Key, y.Key)
  End Function

#End Region

#Region "IEquatable"

  Public Overloads Function Equals(ByVal other As MasterfileRecordBase) As Boolean Implements IEquatable(Of MasterfileRecordBase).Equals
    ' Me is the toXXX, other is the fromXXX.
    Dim tmpStrTo As String = DatabaseName & "." & RecordName & "." & Key
    Dim tmpStrFrom As String = other.DatabaseName & "." & other.RecordName & "." & other.Key
    Return tmpStrTo = tmpStrFrom
  End Function

  ''' <summary>
  ''' Delegates to Equals, so the left operand must not be Nothing.
  ''' </summary>
  Public Shared Operator =(ByVal this As MasterfileRecordBase, ByVal other As MasterfileRecordBase) As Boolean
    Return this.Equals(other)
  End Operator

  Public Shared Operator <>(ByVal this As MasterfileRecordBase, ByVal other As MasterfileRecordBase) As Boolean
    Return Not this = other
  End Operator

#End Region

#Region " Access Classes "
  <Serializable()>
  Public Class MasterfileRecordAccess

    Public Sub New()
    End Sub

    ''' <summary>
    ''' One flag sets inspect, change, add and delete together.
    ''' </summary>
    Public Sub New(access As Boolean)
      MyClass.New(access, access, access, access)
    End Sub

    Public Sub New(inspectAccess As Boolean, changeAccess As Boolean, addAccess As Boolean, deleteAccess As Boolean)
      MyClass.New()
      Me.InspectAccess = inspectAccess
      Me.ChangeAccess = changeAccess
      Me.AddAccess = addAccess
      Me.DeleteAccess = deleteAccess
    End Sub

    ''' <summary>
    ''' Rights default to granted, so the parameterless constructor gives full access.
    ''' </summary>
    Private _inspectAccess As Boolean = True
    Public Property InspectAccess As Boolean
      Set(ByVal value As Boolean)
        _inspectAccess = value
      End Set
      Get
        Return _inspectAccess
      End Get
    End Property

    Private _changeAccess As Boolean = True
    Public Property ChangeAccess As Boolean
      Set(ByVal value As Boolean)
        _changeAccess = value
      End Set
      Get
        Return _changeAccess
      End Get
    End Property

    Private _addAccess As Boolean = True
    Public Property AddAccess As Boolean
      Set(ByVal value As Boolean)
        _addAccess = value
      End Set
      Get
        Return _addAccess
      End Get
    End Property

    Private _deleteAccess As Boolean = True
    Public Property DeleteAccess As Boolean
      Set(ByVal value As Boolean)
        _deleteAccess = value
      End Set
      Get
        Return _deleteAccess
      End Get
    End Property

  End Class

#End Region

End Class
