' Stand-in for the finance side of the stores server (FASTAC): account-class validation, GL
' offset objects, budget and balance checks against the GL accounts and budgets kept in the data
' folder (GLACCOUNT.txt, GLOBJECT.txt, GLPSEUDO.txt), which the issues, cancels, credits and back
' issues charge and refund.
Imports System.IO
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>One GL account: GLACCOUNT.txt, DIST|FY|ACCOUNT|STATUS(O/C)|BUDGET|EXPENDED|ENCUMBERED a line.</summary>
    Public Class GLAccount
        Public Dist As String
        Public FY As String
        Public Account As String
        Public Status As String
        Public Budget As Double
        Public Expended As Double
        Public Encumbered As Double

        ''' <summary>What is left to spend.</summary>
        Public ReadOnly Property Balance As Double
            Get
                Return Math.Round(Budget - Expended - Encumbered, 2)
            End Get
        End Property

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Status.Trim().ToUpperInvariant() <> "C"
            End Get
        End Property

        ''' <summary>An account number without its delimiters, as accounts are compared.</summary>
        Public Shared Function Bare(ByVal acct As String) As String
            Return New String(If(acct, "").Where(Function(ch) Char.IsLetterOrDigit(ch)).ToArray()).ToUpperInvariant()
        End Function

        Public Shared Function All() As List(Of GLAccount)
            Dim list As New List(Of GLAccount)
            Dim f As String = StoresServer.DataFile("GLACCOUNT.txt")
            If Not File.Exists(f) Then Return list
            For Each line As String In File.ReadAllLines(f)
                If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
                Dim p As String() = line.Split("|"c)
                If p.Length < 7 Then Continue For
                list.Add(New GLAccount With {.Dist = ServerText.R0(p(0), 3), .FY = ServerText.Year4(p(1)), .Account = p(2).Trim(), .Status = p(3),
                                             .Budget = Val(p(4)), .Expended = Val(p(5)), .Encumbered = Val(p(6))})
            Next
            Return list
        End Function

        ''' <summary>The account of dist and FY (2 or 4 digits), or Nothing.</summary>
        Public Shared Function Find(ByVal dist As String, ByVal fy As String, ByVal acct As String) As GLAccount
            Dim y As String = ServerText.Year4(fy.Trim())
            Dim a As String = Bare(acct)
            If a.Length = 0 Then Return Nothing
            Return All().FirstOrDefault(Function(g) g.Dist = ServerText.R0(dist, 3) AndAlso g.FY.EndsWith(y.Substring(Math.Max(0, y.Length - 2))) AndAlso Bare(g.Account) = a)
        End Function
    End Class

    ''' <summary>FASTAC: account and budget requests.</summary>
    Public NotInheritable Class FastAc

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Code.Name
                Case "ValidateAccountClassNumber" : Return ValidateAccountClassNumber(c)
                Case "ValidateAccountClassPseudoCode" : Return ValidateAccountClassPseudoCode(c)
                Case "GetAdditionalAcctClassValidationInfo" : Return GetAdditionalAcctClassValidationInfo(c)
                Case "PerformBudgetCheckConsolidated" : Return PerformBudgetCheck(c, True)
                Case "PerformBudgetCheck" : Return PerformBudgetCheck(c, False)
                Case "GetAccountBalance" : Return GetAccountBalance(c)
                Case "GetBalanceCheckResult" : Return GetBalanceCheckResult(c)
                Case "ValidateGLOffsetObject" : Return ValidateGLOffsetObject(c)
                Case "ValidateWHParmsInfo" : Return ValidateWHParmsInfo(c)
            End Select
            Return c.Refused("Not served: " & c.Code.Name)
        End Function

#Region "Account classes"

        ''' <summary>
        ''' The account of a "dist + year + account" text sent unpadded: the year is taken as 4
        ''' digits when that names an account on file, else as 2 digits.
        ''' </summary>
        Private Shared Function SplitDistYearAccount(ByVal m As String, ByRef fy As String, ByRef acct As String) As GLAccount
            Dim dist As String = ServerText.Cut(m, 0, 3)
            For Each yl As Integer In New Integer() {4, 2}
                fy = ServerText.Cut(m, 3, yl)
                acct = If(m.Length > 3 + yl, m.Substring(3 + yl), "").Trim()
                Dim g As GLAccount = GLAccount.Find(dist, fy, acct)
                If g IsNot Nothing Then Return g
            Next
            fy = ServerText.Cut(m, 3, 4)
            acct = If(m.Length > 7, m.Substring(7), "").Trim()
            Return Nothing
        End Function

        ''' <summary>Info[18] = 0 valid, 1 not on file, 2 not open (the first 9 characters name no field).</summary>
        Private Shared Function ValidateAccountClassNumber(ByVal c As ServerCall) As List(Of ServerReply)
            Dim fy As String = "", acct As String = ""
            Dim g As GLAccount = SplitDistYearAccount(c.Message, fy, acct)
            Dim d As Integer = If(g Is Nothing, 1, If(g.IsOpen, 0, 2))
            Return c.Done(ServerText.R0(0, 9) & Space(9) & d.ToString())
        End Function

        ''' <summary>The account a pseudocode stands for (GLPSEUDO.txt: DIST|CODE|ACCOUNT), bare as the account boxes take it; 04 when not defined.</summary>
        Private Shared Function ValidateAccountClassPseudoCode(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim f As String = StoresServer.DataFile("GLPSEUDO.txt")
            Dim dist As String = ServerText.Cut(m, 0, 3)
            Dim code As String = GLAccount.Bare(If(m.Length > 7, m.Substring(7), ""))
            Dim code2 As String = GLAccount.Bare(If(m.Length > 5, m.Substring(5), ""))
            If File.Exists(f) Then
                For Each line As String In File.ReadAllLines(f)
                    Dim p As String() = line.Split("|"c)
                    If p.Length < 3 OrElse ServerText.R0(p(0), 3) <> dist Then Continue For
                    Dim pc As String = GLAccount.Bare(p(1))
                    If pc = code OrElse pc = code2 Then
                        Return c.Done(ServerText.L(m, If(c.DataType = "QDBI", 27, 24)) & GLAccount.Bare(p(2)))
                    End If
                Next
            End If
            Return c.Refused("Pseudocode not defined")
        End Function

        ''' <summary>dist 2, year 2, AP type 2, account 50, flag: 03 when the account is on file and open.</summary>
        Private Shared Function GetAdditionalAcctClassValidationInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim g As GLAccount = GLAccount.Find(ServerText.Cut(m, 0, 2), ServerText.Cut(m, 2, 2), ServerText.Cut(m, 6, 50))
            If g Is Nothing Then Return c.Refused("Account " & ServerText.Cut(m, 6, 50).Trim() & " not on file")
            If Not g.IsOpen Then Return c.Refused("Account " & g.Account & " is closed")
            Return c.Done("")
        End Function

#End Region

#Region "Budget and balance"

        Private Shared Function Cents16(ByVal v As Double) As String
            Dim n As Long = CLng(Math.Round(Math.Abs(v) * 100))
            Return If(v < 0, "-" & n.ToString("000000000000000"), n.ToString("0000000000000000"))
        End Function

        ''' <summary>
        ''' The 159-character result of one 82-character request (dist 3, year 4, account 50, amount
        ''' N(13.2), budget type 1, program 8): OK, BE (past the budget), CL (closed), XX (not on file).
        ''' Amounts asked in the same request add up per account.
        ''' </summary>
        Private Shared Function CheckOne(ByVal req As String, ByVal spentBefore As Dictionary(Of String, Double)) As String
            Dim dist As String = ServerText.Cut(req, 0, 3), fy As String = ServerText.Cut(req, 3, 4)
            Dim acct As String = ServerText.Cut(req, 7, 50)
            Dim amount As Double = ServerText.ToNum(ServerText.Cut(req, 57, 16), 2)
            Dim btype As String = ServerText.Cut(req, 73, 1)
            Dim program As String = ServerText.Cut(req, 74, 8)
            Dim g As GLAccount = GLAccount.Find(dist, fy, acct)
            Dim status As String, overdrawn As Double = 0, balance As Double = 0
            If g Is Nothing Then
                status = "XX"
            ElseIf Not g.IsOpen Then
                status = "CL"
                balance = g.Balance
            Else
                Dim k As String = dist & fy & GLAccount.Bare(acct)
                Dim before As Double = 0
                spentBefore.TryGetValue(k, before)
                spentBefore(k) = before + amount
                balance = Math.Round(g.Balance - before, 2)
                If amount > balance Then
                    status = "BE"
                    overdrawn = Math.Round(amount - balance, 2)
                Else
                    status = "OK"
                    balance = Math.Round(balance - amount, 2)
                End If
            End If
            Return ServerText.L(acct, 50) & Cents16(amount) & ServerText.L(btype, 1) & status & Cents16(overdrawn) & Cents16(balance) & ServerText.L(program, 8) & Space(50)
        End Function

        ''' <summary>Budget check of one line (03/01) or of all lines of an upload (03/04).</summary>
        Private Shared Function PerformBudgetCheck(ByVal c As ServerCall, ByVal consolidated As Boolean) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim spent As New Dictionary(Of String, Double)
            If Not consolidated Then Return c.Done(CheckOne(ServerText.L(m, 82), spent))
            Dim results As New List(Of String)
            For i As Integer = 0 To m.Length - 1 Step 82
                Dim part As String = ServerText.Cut(m, i, 82)
                If part.Trim().Length > 0 Then results.Add(CheckOne(part, spent))
            Next
            Return c.DoneRecords(results, 159, "No budget lines sent")
        End Function

        ''' <summary>
        ''' Charges the account of an issue item in GLACCOUNT.txt with the cost at the item's unit price
        ''' of qty issued (expended; encumbered when the issue's GL mode encumbers first) and of biQty
        ''' back-issued (encumbered), so that the next budget check sees it; negative quantities refund.
        ''' </summary>
        Public Shared Sub ChargeIssueItem(ByVal it As STRSYS.ISSUE_ITEM, ByVal qty As Double, ByVal biQty As Double)
            Dim g As GLAccount = GLAccount.Find(it.DiNo, it.YrNo, it.Acctclass)
            If g Is Nothing Then Exit Sub
            Dim issObj As Object = FastIss.FindIssue(it.DiNo, it.WhNo, it.YrNo, it.IsNo)
            Dim mode As String = If(issObj Is Nothing, "", Rec.Str(issObj, "GlMode"))
            Dim spent As Double = Math.Round(qty * it.UnitPrice, 2), held As Double = Math.Round(biQty * it.UnitPrice, 2)
            If mode = "E" OrElse mode = "1" Then held += spent : spent = 0
            Dim f As String = StoresServer.DataFile("GLACCOUNT.txt")
            Dim lines As String() = File.ReadAllLines(f)
            For i As Integer = 0 To lines.Length - 1
                Dim p As String() = lines(i).Split("|"c)
                If lines(i).StartsWith("#") OrElse p.Length < 7 Then Continue For
                If ServerText.R0(p(0), 3) <> g.Dist OrElse ServerText.Year4(p(1)) <> g.FY OrElse p(2).Trim() <> g.Account Then Continue For
                p(5) = Math.Round(Val(p(5)) + spent, 2).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                p(6) = Math.Round(Val(p(6)) + held, 2).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                lines(i) = String.Join("|", p)
                File.WriteAllLines(f, lines)
                Exit Sub
            Next
        End Sub

        ''' <summary>Account 50 + balance N(9.2) of the account of an 82-character request.</summary>
        Private Shared Function GetAccountBalance(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim g As GLAccount = GLAccount.Find(ServerText.Cut(m, 0, 3), ServerText.Cut(m, 3, 4), ServerText.Cut(m, 7, 50))
            If g Is Nothing Then Return c.Refused("Account " & ServerText.Cut(m, 7, 50).Trim() & " not on file")
            Return c.Done(ServerText.Cut(m, 7, 50) & ServerText.Num(g.Balance, 9, 2))
        End Function

        ''' <summary>Current total, payment, current balance (N(9.2) each) give the new total and the balance left.</summary>
        Private Shared Function GetBalanceCheckResult(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim total As Double = ServerText.ToNum(ServerText.Cut(m, 0, 12), 2)
            Dim payment As Double = ServerText.ToNum(ServerText.Cut(m, 12, 12), 2)
            Dim balance As Double = ServerText.ToNum(ServerText.Cut(m, 24, 12), 2)
            Return c.Done(ServerText.N12(total + payment, 2) & ServerText.N12(balance - payment, 2))
        End Function

#End Region

#Region "GL objects and warehouse parameters"

        ''' <summary>True when the object (and sub-object, 0 = any) is on GLOBJECT.txt (DIST|FY|OBJECT|SUBOBJECT|DESCRIPTION), compared as numbers ("00001400" is 1400).</summary>
        Public Shared Function ObjectOnFile(ByVal dist As String, ByVal fy As String, ByVal obj As String, ByVal subObj As String) As Boolean
            Dim f As String = StoresServer.DataFile("GLOBJECT.txt")
            If Not File.Exists(f) Then Return False
            Dim o As String = obj.Trim().TrimStart("*"c).Trim()
            Dim y As String = ServerText.Year4(fy)
            For Each line As String In File.ReadAllLines(f)
                Dim p As String() = line.Split("|"c)
                If p.Length < 4 OrElse ServerText.R0(p(0), 3) <> ServerText.R0(dist, 3) Then Continue For
                If ServerText.Year4(p(1).Trim()) <> y Then Continue For
                If ServerText.ToInt(p(2)) <> ServerText.ToInt(o) Then Continue For
                If ServerText.ToInt(subObj) = 0 OrElse ServerText.ToInt(p(3)) = ServerText.ToInt(subObj) Then Return True
            Next
            Return False
        End Function

        ''' <summary>dist 3, YYYY, object 8, sub-object 8: 03 when on file, else 04 with the reason.</summary>
        Private Shared Function ValidateGLOffsetObject(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            If ObjectOnFile(ServerText.Cut(m, 0, 3), ServerText.Cut(m, 3, 4), ServerText.Cut(m, 7, 8), ServerText.Cut(m, 15, 8)) Then Return c.Done("")
            Return c.Refused("GL object " & ServerText.Cut(m, 7, 8).Trim("*"c, " "c) & " not on file for this year")
        End Function

        ''' <summary>
        ''' The 12 checks of a warehouse's parameters (dist 3, wh 2, YYYY): "E" where the record or a
        ''' named account/object is not on file. 03 when all pass, else 04 with the 12 flags.
        ''' </summary>
        Private Shared Function ValidateWHParmsInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = ServerText.Cut(m, 0, 3), fy As String = ServerText.Cut(m, 5, 4)
            Dim parms As Object = Tables.Open("STORES_SYSTEM").Find(m)
            Dim flags As New Text.StringBuilder
            If parms Is Nothing Then Return c.Refused("E" & New String("E"c, 11))
            flags.Append(" ")
            For Each f As String In New String() {"WhScAcctclass", "WhRvAcctclass", "WhRfAcctclass", "ScScAcctclass", "ScRfAcctclass", "SkScAcctclass", "SkRfAcctclass", "AssetAcct"}
                Dim acct As String = Rec.Str(parms, f)
                flags.Append(If(acct.Length = 0 OrElse GLAccount.Find(dist, fy, acct) IsNot Nothing, " ", "E"))
            Next
            For Each f As String In New String() {"AdjObject", "RecObject", "SkObject"}
                Dim obj As String = Rec.Str(parms, f)
                flags.Append(If(obj.Length = 0 OrElse ObjectOnFile(dist, fy, obj, "0"), " ", "E"))
            Next
            If flags.ToString().Contains("E") Then Return c.Refused(flags.ToString())
            Return c.Done("")
        End Function

#End Region

    End Class

End Namespace
