' Wraps raw STRSYS and GLDSYS database records in MasterfileRecordBase subclasses so the rest of
' the program can handle fiscal-year control, stores-system, adjustment, vendor and stores-order
' records the same way. Each wrapper reports its database and record name, builds a lookup Key
' from the record's fields, and builds a DisplayDesc for lists. Typed properties read the base
' Value into a local record, change one field and assign the record back to Value. On top of this,
' fiscal-year records test dates against per-transaction windows, adjustments sort by stock number
' then date, and vendors format mailing or remit addresses as text.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class MasterfileBroker

#Region "Current Year/Stores System"
    Partial Public Class FY_CONTROLRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' True when the status text contains a capital "O" anywhere, so "O" and "XO" both count,
        ''' but "o" does not. A null or empty status leaves result at its default of False.
        ''' </summary>
        Public ReadOnly Property IsOpen() As Boolean
            Get
                Dim rec As New TELTANORSystem.Databases.STRSYS.FY_CONTROL
                rec = Value
                Dim result As Boolean
                Dim status As String = rec.Status

                If Not String.IsNullOrEmpty(status) Then
                    result = status.Contains("O")
                End If

                Return result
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
                Dim fyc As New TELTANORSystem.Databases.STRSYS.FY_CONTROL
                fyc = Value
                ' The year part comes first and the warehouse second, with no separator, which is
                ' the reverse of the STORES_SYSTEM key order.
                Return getFullYear(fyc.YrNo) & fyc.WhNo
            End Get
        End Property

        ''' <summary>
        ''' Any exception is swallowed and the caller gets Nothing. The warehouse and year are
        ''' trimmed but DiNo is used as stored.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim fyc As New TELTANORSystem.Databases.STRSYS.FY_CONTROL
                    fyc = Value
                    result = fyc.DiNo & " - " & Trim(fyc.WhNo) & " - " & Trim(fyc.YrNo)
                Catch ex As Exception
                    'do nothing for now 
                End Try
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Checks that a date falls inside the window set for one transaction type in this
        ''' fiscal-year record. Both ends are inclusive: with a window of 1 Jul to 30 Jun, a date of
        ''' exactly 30 Jun gives Date.Compare = 0 against the end and passes.
        ''' </summary>
        Public Function ValidateDateForTransaction(ByVal dt As Date, _
                                                   ByVal transactionIdx As Integer) As Boolean
            Dim result As Boolean
            ' Zero dates are rejected before the record is read, so they never reach the window
            ' lookup.
            If isZeroDate(dt) Then Return False
            ' Only indexes 0 through 8 are looked up. Anything outside that range returns False
            ' rather than indexing TrStartDate or TrEndDate.
            If transactionIdx < 0 OrElse transactionIdx > 8 Then Return False

            Dim fyc As New TELTANORSystem.Databases.STRSYS.FY_CONTROL
            fyc = Value
            Dim startDt As Date = fyc.TrStartDate(transactionIdx)
            Dim endDt As Date = fyc.TrEndDate(transactionIdx)
            result = (Date.Compare(dt, startDt) >= 0) AndAlso (Date.Compare(dt, endDt) <= 0)
            
            Return result

        End Function

        ''' <summary>
        ''' Shares the 0 to 8 index rule with ValidateDateForTransaction, but an out-of-range index
        ''' yields Nothing instead of a string, so callers must handle Nothing.
        ''' </summary>
        Public Function GetDateRangeStringForTransaction(ByVal transactionIdx As Integer) As String
            If transactionIdx < 0 OrElse transactionIdx > 8 Then Return Nothing

            Dim fyc As New TELTANORSystem.Databases.STRSYS.FY_CONTROL
            fyc = Value
            Dim startDt As Date = fyc.TrStartDate(transactionIdx)
            Dim endDt As Date = fyc.TrEndDate(transactionIdx)

            ' Result is "start - end", with both dates passed through the same formatter.
            Return GetDateInStandardTELTANORFomat(startDt) & " - " & GetDateInStandardTELTANORFomat(endDt)
            

        End Function

    End Class

    ''' <summary>
    ''' Wrapper for the STRSYS STORES_SYSTEM record, keyed by warehouse and year.
    ''' </summary>
    Public Class STORES_SYSTEM
        Inherits MasterfileRecordBase

        Private Const DBNAME = "STRSYS"
        Private Const RECNAME = "STORES_SYSTEM"

        ''' <summary>
        ''' The parameterless form wraps a fresh record built from Nothing. The other two forms take
        ''' an existing record or a retriever and hand it straight to the base class.
        ''' </summary>
        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.STORES_SYSTEM(Nothing))
        End Sub
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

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
        ''' Warehouse then year, each passed through GetFormattedNumericValue with the same
        ''' arguments, so the two parts are formatted alike before they are joined.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim ss As New TELTANORSystem.Databases.STRSYS.STORES_SYSTEM
                ss = Value
                Return GetFormattedNumericValue(ss.WhNo.ToString, 0, 2, False) & _
                                              GetFormattedNumericValue(ss.YrNo.ToString, 0, 2, False)

            End Get
        End Property

        ''' <summary>
        ''' Uses the same formatting as Key, with DiNo in front and " - " between the parts. An
        ''' exception leaves the result as Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim ss As New TELTANORSystem.Databases.STRSYS.STORES_SYSTEM
                    ss = Value
                    result = ss.DiNo & " - " & GetFormattedNumericValue(ss.WhNo.ToString, 0, 2, False) & _
                                              " - " & GetFormattedNumericValue(ss.YrNo.ToString, 0, 2, False)
                Catch ex As Exception
                    'do nothing for now 
                End Try
                Return result
            End Get
        End Property

    End Class
#End Region

#Region "Adjustments"
    ''' <summary>
    ''' Wrapper for a STRSYS ADJUSTMENT record. It adds typed accessors, keeps the duplicated Sk*
    ''' key fields in step, and sorts by stock number and date.
    ''' </summary>
    Public Class ADJUSTMENTRecord
        Inherits MasterfileRecordBase

        Private Const DBNAME = "STRSYS"
        Private Const RECNAME = "ADJUSTMENT"

        ''' <summary>
        ''' Held only on this wrapper and never written into Value, so neither field is part of the
        ''' stored adjustment.
        ''' </summary>
        Private _theStockRecord As STOCKRecord
        Private _stockDescription As String = Nothing

        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.ADJUSTMENT(Nothing))
        End Sub

        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.ADJUSTMENT)
            MyBase.new(val)
        End Sub

        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.new(imfr)
        End Sub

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
        ''' District, warehouse, year and stock number are joined with no separators, so the key
        ''' relies on each field's stored width.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.DiNo & a.WhNo & a.YrNo & a.SkNo
            End Get
        End Property

        ''' <summary>
        ''' Shows the key followed by the trimmed AdjValue (not AdjQty). Errors leave the result as
        ''' Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                    a = Value
                    Dim qty As String = Trim(a.AdjValue.ToString)

                    result = Key() & " - " & qty

                Catch ex As Exception
                    'do nothing for now 
                End Try
                Return result
            End Get
        End Property

        Public Property DiNo() As String
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.DiNo
            End Get
            Set(ByVal value As String)
                ' The district is written to both DiNo and SkDiNo so the two copies stay equal.
                ' Assigning the edited record back to Me.Value is what stores the change through
                ' the base class.
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.DiNo = value
                a.SkDiNo = value
                Me.Value = a
            End Set
        End Property

        Public Property StockDescription() As String
            Get
                Return _stockDescription
            End Get
            Set(ByVal value As String)
                _stockDescription = value
            End Set
        End Property

        Public Property TheStockRecord() As STOCKRecord
            Get
                Return _theStockRecord
            End Get
            Set(ByVal value As STOCKRecord)
                _theStockRecord = value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.WhNo
            End Get
            Set(ByVal value As String)
                ' As with DiNo, WhNo and SkWhNo are always set together.
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.WhNo = value
                a.SkWhNo = value
                Me.Value = a
            End Set
        End Property

        Public Property YrNo() As String
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.YrNo
            End Get
            Set(ByVal value As String)
                ' YrNo and SkYrNo are set together here too.
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.YrNo = value
                a.SkYrNo = value
                Me.Value = a
            End Set
        End Property

        Public Property SkNo() As String
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.SkNo
            End Get
            Set(ByVal value As String)
                ' Unlike the district, warehouse and year setters, this one changes only SkNo and
                ' has no Sk-prefixed twin to update.
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.SkNo = value

                Me.Value = a
            End Set
        End Property

        ''' <summary>
        ''' The whole description array is handed over as it is, without copying or length checks
        ''' here.
        ''' </summary>
        Public Property Description() As String()
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.AdjDescription
            End Get
            Set(ByVal value As String())
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.AdjDescription = value
                Me.Value = a
            End Set
        End Property

        ''' <summary>
        ''' Quantity maps to AdjQty, while AdjustmentValue below maps to AdjValue. The two are
        ''' separate stored fields.
        ''' </summary>
        Public Property Quantity() As Double
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.AdjQty
            End Get
            Set(ByVal value As Double)
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.AdjQty = value
                Me.Value = a
            End Set
        End Property

        Public Property AdjustmentValue() As Double
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.AdjValue
            End Get
            Set(ByVal value As Double)
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.AdjValue = value
                Me.Value = a
            End Set
        End Property

        ''' <summary>
        ''' The adjustment date is the record's DateAdded field, which Compare also uses as the
        ''' secondary sort key.
        ''' </summary>
        Public Property AdjustmentDate() As Date
            Get
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Value
                Return a.DateAdded
            End Get
            Set(ByVal value As Date)
                Dim a As New TELTANORSystem.Databases.STRSYS.ADJUSTMENT
                a = Me.Value
                a.DateAdded = value
                Me.Value = a
            End Set
        End Property

        ''' <summary>
        ''' Orders adjustments by a text key made of the stock number, padded by
        ''' GetFixedLengthString to a fixed width of six with "0", followed by the date. The stock
        ''' number therefore decides the order first, and the date only breaks ties.
        ''' </summary>
        Public Overrides Function Compare(ByVal a As MasterfileRecordBase, _
                                          ByVal b As MasterfileRecordBase) As Integer
            Dim adj1 As ADJUSTMENTRecord = TryCast(a, ADJUSTMENTRecord)
            Dim adj2 As ADJUSTMENTRecord = TryCast(b, ADJUSTMENTRecord)

            ' If either argument is not an ADJUSTMENTRecord, or is Nothing, the two are reported
            ' as equal rather than raising an error.
            If adj1 Is Nothing OrElse adj2 Is Nothing Then
                Return 0
            End If

            ' Padding both stock numbers to the same width lets plain string comparison order them
            ' consistently.
            Dim sk1 As String = CoreRoutines.GetFixedLengthString(adj1.SkNo, 6, "0"c, False)
            ' The date becomes YYYYMMDD text, so within one stock number the order is year, then
            ' month, then day. For example, 20201201 sorts before 20210115.
            Dim dt1 As String = adj1.AdjustmentDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
            Dim k1 As String = sk1 & dt1

            Dim sk2 As String = CoreRoutines.GetFixedLengthString(adj2.SkNo, 6, "0"c, False)
            Dim dt2 As String = adj2.AdjustmentDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
            Dim k2 As String = sk2 & dt2
            ' String.Compare with no options uses the current culture's rules.
            Return String.Compare(k1, k2)

        End Function

    End Class


   

#End Region


#Region "Warehouse/Vendor/Stores Order"
    ''' <summary>
    ''' Wrapper for the GLDSYS VENDOR record. It adds name validity checks and address formatting.
    ''' </summary>
    Public Class VENDORRecord
        Inherits MasterfileRecordBase

        Private Const DBNAME = "GLDSYS"
        Private Const RECNAME = "VENDOR"

        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.GLDSYS.VENDOR(Nothing))
        End Sub

        Public Sub New(ByVal val As TELTANORSystem.Databases.GLDSYS.VENDOR)
            MyBase.new(val)
        End Sub

        Public Sub New(ByVal imfr As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            MyBase.new(imfr)
        End Sub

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
        ''' The vendor number alone is the key.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Value
                Return v.No
            End Get
        End Property

        ''' <summary>
        ''' The name is trimmed before it is shown. A name that is empty after trimming, or that
        ''' starts with a NUL character, is shown as STR_NotOnFile.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                    v = Value
                    Dim vendorName As String = Trim(v.Name)
                    If String.IsNullOrEmpty(vendorName) Then vendorName = STR_NotOnFile
                    ' This runs only after the empty check, so Substring(0, 1) always has a
                    ' character to read. The NUL test catches names stored as binary zeros, which
                    ' Trim does not remove.
                    If Asc(vendorName.Substring(0, 1)) = 0 Then vendorName = STR_NotOnFile

                    result = v.No & " - " & vendorName

                Catch ex As Exception
                    'do nothing for now
                End Try
                Return result
            End Get
        End Property

        Public Property No() As String
            Get
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Value
                Return v.No
            End Get
            Set(ByVal value As String)
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Me.Value
                v.No = value
                Me.Value = v
            End Set
        End Property

        Public Property Name() As String
            Get
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Value
                Return v.Name
            End Get
            Set(ByVal value As String)
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Me.Value
                v.Name = value
                Me.Value = v
            End Set
        End Property

        Public Property SkNo() As String
            Get
                Dim s As New TELTANORSystem.Databases.STRSYS.STOCK
                s = Value
                Return s.No
            End Get
            Set(ByVal value As String)
                Dim s As New TELTANORSystem.Databases.STRSYS.STOCK
                s = Me.Value
                s.No = value
                Me.Value = s
            End Set
        End Property

        ''' <summary>
        ''' Uses the same two tests as DisplayDesc, so a vendor shown as STR_NotOnFile is exactly
        ''' one for which this returns False.
        ''' </summary>
        Public ReadOnly Property IsValidVendor() As Boolean
            Get
                Dim v As New TELTANORSystem.Databases.GLDSYS.VENDOR
                v = Me.Value
                Dim nm As String = Trim(v.Name)
                Dim result As Boolean = True
                If String.IsNullOrEmpty(nm) Then
                    result = False
                ElseIf Asc(nm.Substring(0, 1)) = 0 Then
                    result = False
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Builds a multi-line address from either the remit set of fields or the main set. Fields
        ''' that are blank or only spaces are skipped, since VB Trim turns Nothing and spaces into
        ''' an empty string.
        ''' </summary>
        Public Shared Function ExtractAddressFromVendorRec(ByVal vr As TELTANORSystem.Databases.GLDSYS.VENDOR, _
                                                          ByVal remitAddress As Boolean) As String
            Dim sb As New StringBuilder()
            ' The street lines each end with a newline. City, state and zip share the last line,
            ' which has no trailing newline. For example, Addr1 "A1", City "C", State "S" and Zip
            ' "Z" give "A1", a newline, then "C, S Z".
            If remitAddress Then
                If Not String.IsNullOrEmpty(Trim(vr.Raddr1)) Then sb.AppendLine(Trim(vr.Raddr1))
                If Not String.IsNullOrEmpty(Trim(vr.Raddr2)) Then sb.AppendLine(Trim(vr.Raddr2))
                If Not String.IsNullOrEmpty(Trim(vr.Raddr3)) Then sb.AppendLine(Trim(vr.Raddr3))

                ' Each separator is added along with its own field. If the state and zip are
                ' blank, the text therefore ends with "C, ".
                If Not String.IsNullOrEmpty(Trim(vr.Rcity)) Then sb.Append(Trim(vr.Rcity) & ", ")
                If Not String.IsNullOrEmpty(Trim(vr.Rstate)) Then sb.Append(Trim(vr.Rstate) & " ")
                If Not String.IsNullOrEmpty(Trim(vr.Rzip)) Then sb.Append(Trim(vr.Rzip))
            Else
                If Not String.IsNullOrEmpty(Trim(vr.Addr1)) Then sb.AppendLine(Trim(vr.Addr1))
                If Not String.IsNullOrEmpty(Trim(vr.Addr2)) Then sb.AppendLine(Trim(vr.Addr2))
                If Not String.IsNullOrEmpty(Trim(vr.Addr3)) Then sb.AppendLine(Trim(vr.Addr3))
                If Not String.IsNullOrEmpty(Trim(vr.City)) Then sb.Append(Trim(vr.City) & ", ")
                If Not String.IsNullOrEmpty(Trim(vr.State)) Then sb.Append(Trim(vr.State) & " ")
                ' The main-address branch follows the same layout as the remit branch.
                If Not String.IsNullOrEmpty(Trim(vr.Zip)) Then sb.Append(Trim(vr.Zip))
            End If

            Return sb.ToString()

        End Function

        ''' <summary>
        ''' Overload for the wrapper class: it unwraps Value as a VENDOR record and hands it to the
        ''' record-based overload.
        ''' </summary>
        Public Shared Function ExtractAddressFromVendorRec(ByVal vr As VENDORRecord, _
                                                  ByVal remitAddress As Boolean) As String

            ' A missing wrapper gives Nothing, not an empty string, so callers can tell "no
            ' vendor" apart from "vendor with no address".
            If vr Is Nothing Then Return Nothing

            Return ExtractAddressFromVendorRec(CType(vr.Value, TELTANORSystem.Databases.GLDSYS.VENDOR), remitAddress)

        End Function

    End Class

    Partial Public Class STORES_ORDERRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' The order totals start at zero.
        ''' </summary>
        Private _totalTax As Double = 0
        Private _totalAddtlCost As Double = 0
        Private _totalOrderCost As Double = 0
        ''' <summary>
        ''' There are no item records, and no vendor record, until they are assigned.
        ''' </summary>
        Private _itemRecords As STORES_ORDR_ITEMRecord() = Nothing
        Private _theWHRecord As WAREHOUSERecord
        Private _theVendorRecord As MasterfileBroker.VENDORRecord = Nothing


        ''' <summary>
        ''' Unlike the other wrappers, this one builds its starting record with the parameterless
        ''' STORES_ORDER constructor rather than passing Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.STORES_ORDER)
        End Sub

    End Class
#End Region

   

End Class
