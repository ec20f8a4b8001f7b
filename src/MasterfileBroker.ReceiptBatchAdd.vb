' Holds the data for adding a batch of stock receipts: per-line parameters written as one
' fixed-width record, arrays of those with item-by-item copies, fixed-width result records parsed
' back into numbers, and the per-line entry values. ReceiptBatchAddParms.ToString builds the
' outgoing record. ReceiptsAddBatchResults.ParseMultiple cuts the returned strings into
' 36-character records and builds one ReceiptsAddBatchResult from each. The composite class
' bundles calculations, save parameters, entry values and change counters so all four can be
' copied in one call. Parsing and array cloning catch every exception, so a failure shows up as
' Nothing or zero values rather than as an error.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports System.Text
Partial Public Class MasterfileBroker
#Region " Enums "
    Public Enum MasterfileSortOptions As Integer
#Region " Values "
        ByCode
        ByName
#End Region
    End Enum
    Public Enum MasterfileCommitOperation As Integer
#Region " Values "
        Add
        Change
        Delete
#End Region
    End Enum
#End Region
#Region " Delegates "
    Public Delegate Sub MessageDisplayer(ByVal msg As String)
#Region " Masterfile list box population "
    Public Delegate Sub MasterfileLookupSelectionDelegate(ByVal val As KeyValuePair(Of String, String))
#End Region
#End Region
    Partial Public Class ReceiptBatchAddParms : Implements System.ICloneable
#Region " Constants "
#End Region
#Region " ToString "
        ''' <summary>
        ''' Appends the fields in a fixed order and at fixed widths, which together form the record
        ''' layout. Changing any width or the order shifts every later field for whatever reads the
        ''' record. SIZE only presets the builder's capacity; the actual length comes from the
        ''' widths below.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(SIZE)
            With sb
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(getFullYear(FY))
                .Append(GetFixedLengthString(OrderNo, 6, "0"c, False))
                .Append(GetFixedLengthString(LineNo, 4, "0"c, False))
                .Append(GetFixedLengthString(StockNo, 6, "0"c, False))
                ' Each quantity is formatted by VarToQDBISignedNum with its total width and
                ' decimal places, here 9 and 2. Unit prices use 7 and 4.
                .Append(VarToQDBISignedNum(QtyReceived, 9, 2))
                .Append(VarToQDBISignedNum(QtyDamaged, 9, 2))
                .Append(VarToQDBISignedNum(QtyBOrdered, 9, 2))
                .Append(VarToQDBISignedNum(UnitPrice, 7, 4))
                .Append(VarToQDBISignedNum(Handling, 9, 2))
                .Append(VarToQDBISignedNum(Tax, 9, 2))
                .Append(VarToQDBISignedNum(UnitOfOrder, 9, 2))
                .Append(VarToQDBISignedNum(UnitOfIssue, 9, 2))
                ' A zero date is written as eight spaces instead of a CCYYMMDD value, so the
                ' following fields stay at their offsets.
                If isZeroDate(Me.ReceiptDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(Me.ReceiptDate))
                End If
                .Append(VarToQDBISignedNum(AUP, 7, 4))
                .Append(VarToQDBISignedNum(CUP, 7, 4))
                .Append(GetFixedLengthString(BOReason, 30, " "c, True))
                .Append(GetFixedLengthString(UpdateGL, 1, " "c, True))
                ' Boolean flags are turned into single yes/no codes by BooleanToHPYesNo.
                .Append(BooleanToHPYesNo(InstaOrderFlag, False))
                .Append(VarToQDBISignedNum(CumulativeOrderTotal, 9, 2))
                .Append(BooleanToHPYesNo(BOPostingFlag, False))
            End With
            Return sb.ToString
        End Function
#End Region
#Region " ICloneable "
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Shallow copy: field values are copied as they stand, and any object references are
            ' shared with the original.
            Return Me.MemberwiseClone
        End Function
#End Region
    End Class
    Public Class ReceiptBatchAddParmsInfo : Implements System.ICloneable
        Public Property Items() As ReceiptBatchAddParms()
#Region " Constructor "
        ''' <summary>
        ''' A count of zero or less leaves Items as Nothing, and Count then reports 0.
        ''' </summary>
        Public Sub New(ByVal count As Integer)
            If (count > 0) Then
                ReDim Me.Items(count - 1)
            End If
        End Sub
#End Region
#Region " Properties "
        ''' <summary>
        ''' Gives 0 when Items is Nothing, so callers can loop from 0 to Count - 1 without a null
        ''' check.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Dim n As Integer = 0
                If (Me.Items IsNot Nothing) Then
                    n = Me.Items.Length
                End If
                Return n
            End Get
        End Property
#End Region
#Region " ICloneable "
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Always returns a new object, even when empty. Each non-Nothing item is cloned on its
            ' own, so the copy shares no item objects with the source. If an exception occurs, the
            ' partly filled copy is returned.
            Dim ri As ReceiptBatchAddParmsInfo = New ReceiptBatchAddParmsInfo(Count)
            Try
                If (Items IsNot Nothing) Then
                    For i As Integer = 0 To Count - 1
                        If (Items(i) IsNot Nothing) Then
                            ri.Items(i) = CType(Items(i).Clone, ReceiptBatchAddParms)
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
            Return ri
        End Function
#End Region
    End Class
    Public Class ReceiptsAddBatchResult
#Region " Constants "
        ''' <summary>
        ''' Three numeric fields of 12 characters each, 36 in all, which is also the record length
        ''' used to split results.
        ''' </summary>
        Public Const SIZE As Integer = (12 * 3)
#End Region
#Region " Properties "
        Public Property UpdatedCumulativeOrderTotal() As Double
        Public Property BackIssuesPending() As Double
        Public Property BackIssuesResolved() As Double
#End Region

#Region " Constructor "
        Public Sub New(ByVal str As String)
            Try
                ' Blank or Nothing input leaves all three values at their default of 0.
                If String.IsNullOrEmpty(Trim(str)) Then
                    Exit Sub
                End If
                ' Brings the string to SIZE characters with space fill, so the three fixed-offset
                ' substrings below can be taken from short input.
                str = GetFixedLengthString(str, SIZE, " "c, True)
                ' The fields sit at offsets 0, 12 and 24, each read with 2 decimal places. Any
                ' conversion error leaves the remaining values at 0.
                Me.UpdatedCumulativeOrderTotal = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
                Me.BackIssuesPending = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
                Me.BackIssuesResolved = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 2))
            Catch ex As Exception

            End Try
        End Sub
#End Region
    End Class
    Public Class ReceiptsAddBatchResults
#Region " Properties "
        Public Property Items() As ReceiptsAddBatchResult()
        Public Property ErrDesc() As String = String.Empty
#End Region
#Region " Constructor "
        Public Sub New()
            ' The parameterless form leaves Items as Nothing and ErrDesc empty.
            MyClass.New(Nothing, String.Empty)
        End Sub
        Public Sub New(ByVal str() As String, ByVal errDescription As String)
            ErrDesc = errDescription
            Me.Items = ParseMultiple(str)
        End Sub
#End Region
#Region " Shared Methods "
        Public Shared Function ParseMultiple(ByVal str() As String) As ReceiptsAddBatchResult()
            Dim parsed() As ReceiptsAddBatchResult = Nothing
            Try
                If str Is Nothing Then : Return parsed : End If
                ' SplitRecords cuts the input into pieces of SIZE characters, one per result
                ' record.
                Dim recordStrings() As String = EntryPoint.SplitRecords(str, ReceiptsAddBatchResult.SIZE)
                If recordStrings Is Nothing Then : Return parsed : End If
                ' VB array bounds are inclusive, so an upper bound of 2 for three records gives an
                ' array of length 3.
                Dim results() As ReceiptsAddBatchResult = New ReceiptsAddBatchResult(recordStrings.GetUpperBound(0)) {}
                Dim idx As Integer = 0
                For Each s As String In recordStrings
                    results(idx) = New ReceiptsAddBatchResult(s)
                    idx = idx + 1
                Next
                parsed = results
            Catch ex As Exception

            End Try
            ' Nothing is returned when the input is Nothing, when splitting yields Nothing, or
            ' when any exception is thrown.
            Return parsed
        End Function
#End Region
    End Class
    Public Class BatchReceiptsEntryValuesInfo : Implements System.ICloneable
        Public Property Items() As BatchReceiptsEntryValues()
#Region " Constructor "
        Public Sub New(ByVal count As Integer)
            If (count > 0) Then
                ReDim Me.Items(count - 1)
            End If
        End Sub
#End Region
#Region " Properties "
        Public ReadOnly Property Count() As Integer
            Get
                Dim n As Integer = 0
                If (Me.Items IsNot Nothing) Then
                    n = Me.Items.Length
                End If
                Return n
            End Get
        End Property
#End Region
#Region " ICloneable "
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Unlike ReceiptBatchAddParmsInfo.Clone, this returns Nothing rather than an empty
            ' object when there are no items.
            Dim ri As BatchReceiptsEntryValuesInfo = Nothing
            Try
                If (Me.Count > 0) Then
                    ri = New BatchReceiptsEntryValuesInfo(Me.Count)
                    For i As Integer = 0 To (Me.Count - 1)
                        ' An item that is Nothing stays Nothing in the copy.
                        If (Items(i) IsNot Nothing) Then
                            ri.Items(i) = CType(Items(i).Clone, BatchReceiptsEntryValues)
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
            Return ri
        End Function
#End Region
    End Class
    ''' <summary>
    ''' Values for one receipt line, covering both input values and the before-receipt figures.
    ''' Clone copies them shallowly.
    ''' </summary>
    Public Class BatchReceiptsEntryValues : Implements ICloneable
#Region " Properties "
        Public Property LineNo() As String
        Public Property SkDesc() As String
        Public Property Skipped() As Boolean
        Public Property AffectGL() As Boolean
        Public Property CalcCUP() As String
        Public Property QtyToRcv() As Double
        Public Property UnitPrice() As Double
        Public Property RcvDate() As DateTime
        Public Property QtyDmg() As Double
        Public Property QtyBOed() As Double
        Public Property BOReason() As String
        Public Property UOO() As String
        Public Property UOI() As String
        Public Property RatioUOO() As Double
        Public Property RatioUOI() As Double
        Public Property BeforeSOS() As Double
        Public Property BeforeValue() As Double
        Public Property BeforeAUP() As Double
        Public Property BeforeCUP() As Double
        Public Property CommentsAndWarnings() As String
        Public Property Comments() As String
        Public Property CommentsAndWarningsTooltip() As String
#End Region
#Region " ICloneable "
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function
#End Region
    End Class
    ''' <summary>
    ''' Groups the calculations, save parameters, entry values and change counters for one batch so
    ''' they travel and are copied together.
    ''' </summary>
    Public Class ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite : Implements ICloneable
#Region " Properties "
        Public Property CalculationsInfo() As ReceiptsBatchCalculationsInfo
        Public Property SaveParmsInfo() As ReceiptBatchAddParmsInfo
        Public Property CoreValues() As BatchReceiptsEntryValuesInfo
        Public Property ChangeCounters() As frmAddReceiptsBatch.ChangeCountersInfo
#End Region
#Region " Constructor "
        Public Sub New(ByVal calcInfo As ReceiptsBatchCalculationsInfo, ByVal saveInfo As ReceiptBatchAddParmsInfo, ByVal coreVals As BatchReceiptsEntryValuesInfo, ByVal changeCounters As frmAddReceiptsBatch.ChangeCountersInfo)
            CalculationsInfo = calcInfo
            SaveParmsInfo = saveInfo
            CoreValues = coreVals
            Me.ChangeCounters = changeCounters
        End Sub
#End Region
#Region " ICloneable "
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Calls Clone on all four members, so none of them may be Nothing when this runs.
            ' Cloning an empty entry-values set yields Nothing, which leaves CoreValues as Nothing
            ' in the copy.
            Return New ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite(CType(Me.CalculationsInfo.Clone, ReceiptsBatchCalculationsInfo), CType(Me.SaveParmsInfo.Clone, ReceiptBatchAddParmsInfo), CType(Me.CoreValues.Clone, BatchReceiptsEntryValuesInfo), CType(Me.ChangeCounters.Clone, frmAddReceiptsBatch.ChangeCountersInfo))
        End Function
#End Region
    End Class
End Class
