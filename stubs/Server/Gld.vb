' Stand-in for the finance server's GLD tasks the stores client uses: PORCV (a stores receipt
' posted to purchasing, on the second socket STORESGLSOCKET: validated, then committed to the
' purchasing receipts kept in the data folder's PORECEIPTS.txt) and WARR 10/05 (the districts and
' their fiscal years).
Imports System.IO
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>GLD PORCV and WARR.</summary>
    Public NotInheritable Class Gld

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.ModuleName & " " & c.Cmd & "/" & c.Opt
                Case "PORCV 02/02" : Return PostReceiptToPurchasing(c)
                Case "WARR 10/05" : Return DistrictsAndYears(c)
            End Select
            Return c.Refused(String.Format("GLD {0} {1}/{2} not known to the server", c.ModuleName, c.Cmd, c.Opt))
        End Function

        Private Shared ReadOnly Property ReceiptsFile As String
            Get
                Return StoresServer.DataFile("PORECEIPTS.txt")
            End Get
        End Property

        ''' <summary>
        ''' Header (36): dist 3, YYYY, PO 6, number of receipts 2, flag (" " validate, "Y" commit), 20
        ''' blanks; then per receipt (60): item 4, date posted 10, qty received 10, UOI 4, stock 6,
        ''' P/F, fixed-asset flag, group code, asset basis 4. Validation: the PO is the PO of a stores
        ''' order of that district and year, each item is one of its lines, each quantity a number.
        ''' The commit appends the receipts to the purchasing receipts.
        ''' </summary>
        Private Shared Function PostReceiptToPurchasing(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = Transactions.Txt(m, 0, 3), fy As String = Transactions.Txt(m, 3, 4), po As String = Transactions.Txt(m, 7, 6)
            Dim n As Integer = ServerText.ToInt(Transactions.Txt(m, 13, 2))
            Dim commit As Boolean = Transactions.Txt(m, 15, 1) = "Y"
            If ServerText.ToInt(po) = 0 Then Return c.Refused("No purchase order number")
            If n <= 0 Then Return c.Refused("No receipts to post")
            Dim ot As RecordTable = FastOrd.Orders
            Dim orders As List(Of STRSYS.STORES_ORDER) = ot.Where(Function(o) ot.Matches(o, New String() {dist, "", fy, ""})).Select(Function(o) CType(o, STRSYS.STORES_ORDER)).Where(Function(so) ServerText.ToInt(so.PoNo) = ServerText.ToInt(po)).ToList()
            If orders.Count = 0 Then Return c.Refused("Purchase order " & po & " is not the PO of a stores order of FY " & fy)
            Dim lines As New List(Of String)
            For i As Integer = 0 To n - 1
                Dim r As String = Transactions.Txt(m, 36 + i * 60, 60)
                Dim item As Integer = ServerText.ToInt(Transactions.Txt(r, 0, 4))
                Dim qtyText As String = Transactions.Txt(r, 14, 10).Trim()
                Dim qty As Double
                If Not Double.TryParse(qtyText, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, qty) Then Return c.Refused("Receipt " & (i + 1) & ": quantity " & qtyText & " is not a number")
                Dim onPO As Boolean = orders.Any(Function(so) FastOrd.FindItem(so.DiNo, so.WhNo, so.YrNo, so.No, item.ToString()) IsNot Nothing)
                If Not onPO Then Return c.Refused("Receipt " & (i + 1) & ": item " & item & " is not on purchase order " & po)
                lines.Add(String.Join("|", New String() {Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), Transactions.K(dist, 3), ServerText.Year4(fy), Transactions.K(po, 6), ServerText.R0(item, 4),
                                                         Transactions.Txt(r, 4, 10).Trim(), qty.ToString("0.00", Globalization.CultureInfo.InvariantCulture), Transactions.Txt(r, 24, 4).Trim(), Transactions.Txt(r, 28, 6).Trim(),
                                                         Transactions.Txt(r, 34, 1), Transactions.Txt(r, 35, 1), Transactions.Txt(r, 36, 1), Transactions.Txt(r, 37, 4), Transactions.User()}))
            Next
            If commit Then File.AppendAllText(ReceiptsFile, String.Join(Environment.NewLine, lines) & Environment.NewLine)
            Return c.Done(If(commit, "Receipts posted to purchase order " & po, "Receipts valid for purchase order " & po))
        End Function

        ''' <summary>Each district of file for each of its fiscal years: dist 3, FY 4, the DISTRICT record.</summary>
        Private Shared Function DistrictsAndYears(ByVal c As ServerCall) As List(Of ServerReply)
            Dim dt As RecordTable = Tables.Open("DISTRICT")
            Dim fc As RecordTable = Tables.Open("FY_CONTROL")
            Dim texts As New List(Of String)
            For Each d As Object In dt.Records
                Dim dist As String = Transactions.K(Rec.Str(d, "No"), 3)
                Dim years As List(Of String) = fc.Records.Where(Function(o) fc.Matches(o, New String() {dist, "", ""})).Select(Function(o) ServerText.Year4(Transactions.Yr2(Rec.Str(o, "YrNo")))).Distinct().OrderBy(Function(y) y).ToList()
                For Each y As String In years
                    texts.Add(dist & y & c.Text(d))
                Next
            Next
            Return c.DoneRecords(texts, c.Size(dt) + 7, "No districts on file")
        End Function

    End Class

End Namespace
