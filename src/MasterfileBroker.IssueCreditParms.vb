' Builds and reads fixed-width text records for issue, cancel, credit, restocking-fee,
' picklist-delete and warehouse-parameter requests of MasterfileBroker. Each request class takes
' its fields through a constructor and lays them out in ToString as one fixed-position string.
' Keys are padded through CoreRoutines.GetFixedLengthString, the year goes through getFullYear,
' and SIZE gives the expected total length. Info and result classes go the other way: Parse or a
' string constructor cuts a reply at fixed offsets and turns numeric slices into Integer, Double
' or Boolean values. The remaining classes only carry values, and no state is shared between
' instances.
Imports System.Text

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports System.Data.OleDb

Partial Public Class MasterfileBroker

#Region " Issue Back Request Parms "

    Partial Public Class IssueBackPostingRequestParms

        ''' <summary>
        ''' Each property of this class only reads or writes its backing field, with no validation,
        ''' trimming or formatting, so callers must supply values already in the form they need.
        ''' </summary>
        Public Property WH As String
            Get
                Return _WH
            End Get
            Set(ByVal value As String)
                _WH = value
            End Set
        End Property

        Public Property SiteNo As String
            Get
                Return _siteNo
            End Get
            Set(ByVal value As String)
                _siteNo = value
            End Set
        End Property

        Public Property SkNo As String
            Get
                Return _skNo
            End Get
            Set(ByVal value As String)
                _skNo = value
            End Set
        End Property

        Public Property SkDesc As String
            Get
                Return _skDesc
            End Get
            Set(ByVal value As String)
                _skDesc = value
            End Set
        End Property

        Public Property UOI As String
            Get
                Return _UOI
            End Get
            Set(ByVal value As String)
                _UOI = value
            End Set
        End Property

        Public Property UnitPrice As Double
            Get
                Return _unitPrice
            End Get
            Set(ByVal value As Double)
                _unitPrice = value
            End Set
        End Property

        Public Property Surcharge As Double
            Get
                Return _surcharge
            End Get
            Set(ByVal value As Double)
                _surcharge = value
            End Set
        End Property

        Public Property SurchargeAcctFlag As String
            Get
                Return _surchargeAcctFlag
            End Get
            Set(ByVal value As String)
                _surchargeAcctFlag = value
            End Set
        End Property

        Public Property WHSCPct As Double
            Get
                Return _WHSCPct
            End Get
            Set(ByVal value As Double)
                _WHSCPct = value
            End Set
        End Property

        Public Property SCSCPct As Double
            Get
                Return _SCSCPct
            End Get
            Set(ByVal value As Double)
                _SCSCPct = value
            End Set
        End Property

        Public Property SKSCPct As Double
            Get
                Return _SKSCPct
            End Get
            Set(ByVal value As Double)
                _SKSCPct = value
            End Set
        End Property

        Public Property WHAcctClass As String
            Get
                Return _WHAcctClass
            End Get
            Set(ByVal value As String)
                _WHAcctClass = value
            End Set
        End Property

        Public Property SCAcctClass As String
            Get
                Return _SCAcctClass
            End Get
            Set(ByVal value As String)
                _SCAcctClass = value
            End Set
        End Property

        Public Property SKAcctClass As String
            Get
                Return _SKAcctClass
            End Get
            Set(ByVal value As String)
                _SKAcctClass = value
            End Set
        End Property
    End Class
   
    Public Class DeleteIssueRequestParms
        ''' <summary>
        ''' SIZE is the sum of the field widths in ToString: 3 + 2 + 4 for the year + 6 = 15.
        ''' </summary>
        Public Const SIZE As Integer = 15
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal issueNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.IssueNo = issueNo
        End Sub

        Public Overrides Function ToString() As String
            ' The SIZE passed to StringBuilder is only an initial capacity; nothing here checks
            ' that the finished string is exactly SIZE long.
            Dim sb As StringBuilder = New StringBuilder(DeleteIssueRequestParms.SIZE)
            ' The layout is positional, so the order of these Append calls is the record format:
            ' district, warehouse, year, then issue number, all left-filled with "0" characters.
            sb.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))
            sb.Append(CoreRoutines.GetFixedLengthString(IssueNo, 6, "0"c, False))
            Return sb.ToString()
        End Function
        Public Property Dist As String
        Public Property FY As String
        Public Property IssueNo As String
        Public Property WhNo As String
    End Class

    Public Class IssueBackIssueCountsRequestParms
        ''' <summary>
        ''' 3 + 2 + 4 + 6 + 4 = 19, matching the five appends in ToString.
        ''' </summary>
        Public Const SIZE As Integer = 19
        Public Property Dist As String
        Public Property WhNo As String
        Public Property FY As String
        Public Property StockNo As String
        Public Property SiteNo As String

        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal skNo As String, ByVal siteNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.StockNo = skNo
            Me.SiteNo = siteNo
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(IssueBackIssueCountsRequestParms.SIZE)
            sb.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))
            ' StockNo is written from the skNo constructor argument; the 6-character stock field
            ' is followed by a 4-character site field.
            sb.Append(CoreRoutines.GetFixedLengthString(StockNo, 6, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(SiteNo, 4, "0"c, False))
            Return sb.ToString()
        End Function
    End Class

    Public Class IssueBackIssueCountsInfo
        ''' <summary>
        ''' Layout: 19 key characters, five 8-character counts (40) and five 12-character signed
        ''' quantities (60), giving 119.
        ''' </summary>
        Private Const SIZE As Integer = 119
        Public Property Dist As String
        Public Property WhNo As String
        Public Property FY As String
        Public Property StockNo As String
        Public Property SiteNo As String
        Public Property IssueCount As Integer
        Public Property BackIssueCount As Integer
        Public Property IssueBackCount As Integer
        Public Property CancelCount As Integer
        Public Property CreditCount As Integer
        Public Property IssueTotalQty As Double
        Public Property BackIssueTotalQty As Double
        Public Property IssueBackTotalQty As Double
        Public Property CancelTotalQty As Double
        Public Property CreditTotalQty As Double

        Public Sub New()
        End Sub
        Public Sub New(ByVal str As String)
        End Sub

        ''' <summary>
        ''' Shared factory: returns Nothing for a null or empty string, otherwise always returns a
        ''' new instance even when individual fields fail to parse.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As IssueBackIssueCountsInfo
            If (String.IsNullOrEmpty(str)) Then Return Nothing
            ' A reply of any other length is first forced to 119 characters with space padding so
            ' that every Substring below stays in range; for example, a 100-character reply ends
            ' in blanks, and the quantity slice starting at 107 then holds only blanks.
            If (str.Length <> IssueBackIssueCountsInfo.SIZE) Then
                str = CoreRoutines.GetFixedLengthString(str, IssueBackIssueCountsInfo.SIZE, " "c, True)
            End If
            Dim info As IssueBackIssueCountsInfo = New IssueBackIssueCountsInfo
            With info
                .Dist = str.Substring(0, 3)
                .WhNo = str.Substring(3, 2)
                .FY = str.Substring(5, 4)
                .StockNo = str.Substring(9, 6)
                .SiteNo = str.Substring(15, 4)
                Dim s As String
                ' Integer.TryParse accepts leading and trailing blanks, so a slice such as "
                ' 12" gives 12. A blank or non-numeric slice makes TryParse report failure and
                ' write 0 back into the property.
                s = str.Substring(19, 8) : Integer.TryParse(s, .IssueCount)
                s = str.Substring(27, 8) : Integer.TryParse(s, .BackIssueCount)
                s = str.Substring(35, 8) : Integer.TryParse(s, .IssueBackCount)
                s = str.Substring(43, 8) : Integer.TryParse(s, .CancelCount)
                s = str.Substring(51, 8) : Integer.TryParse(s, .CreditCount)
                .IssueTotalQty = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(59, 12), 2))
                .BackIssueTotalQty = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(71, 12), 2))
                .IssueBackTotalQty = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(83, 12), 2))
                .CancelTotalQty = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(95, 12), 2))
                ' CreditTotalQty passes 4 as the second argument, where the other four totals pass
                ' 2.
                .CreditTotalQty = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(107, 12), 4))
            End With
            Return info
        End Function
    End Class

    Public Class CancelIssueItemRequestParms
        ''' <summary>
        ''' 19 characters of keys plus the date and the signed quantity make 39. Since
        ''' VarToQDBISignedNum(…, 9, 2) fills 12 characters in the 41-character restocking-fee
        ''' request, the date occupies the remaining 8.
        ''' </summary>
        Public Const SIZE As Integer = 39

        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal issueNo As String,
                       ByVal lineNo As String, ByVal cancelDate As Date, ByVal cancelQty As Double)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.IssueNo = issueNo
            Me.LineNo = lineNo
            Me.CancelDate = cancelDate
            Me.CancelQty = cancelQty
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(CancelIssueItemRequestParms.SIZE)
            sb.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))
            sb.Append(CoreRoutines.GetFixedLengthString(IssueNo, 6, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(LineNo, 4, "0"c, False))
            ' The cancel date goes in as CCYYMMDD text right after the line number; the quantity,
            ' default 0.0, follows as a signed number with the arguments 9 and 2.
            sb.Append(getCCYYMMDDStringFromDate(CancelDate))
            sb.Append(QSSHPNET.VarToQDBISignedNum(CancelQty, 9, 2))
            Return sb.ToString()
        End Function

        Public Property CancelDate As Date
        Public Property CancelQty As Double = 0.0
        Public Property Dist As String
        Public Property FY As String
        Public Property IssueNo As String
        Public Property LineNo As String
        Public Property WhNo As String
    End Class

    Public Class AddCreditResult
        ''' <summary>
        ''' Pairs the save outcome with back-issue quantities. The one-argument constructor leaves
        ''' both quantities at 0.
        ''' </summary>
        Public Property SaveResult As MasterfileAddChangeDeleteResult
        Public Property BackIssuesPending As Double
        Public Property BackIssuesResolved As Double
        Public Sub New(ByVal result As MasterfileAddChangeDeleteResult)
            Me.SaveResult = result
        End Sub
        Public Sub New(ByVal result As MasterfileAddChangeDeleteResult, ByVal backIssuesPending As Double, ByVal backIssuesResolved As Double)
            Me.SaveResult = result
            Me.BackIssuesPending = backIssuesPending
            Me.BackIssuesResolved = backIssuesResolved
        End Sub
    End Class

    Public Class CreditRestockingFeeGetParms
        ''' <summary>
        ''' 3 + 2 + 4 + 6 + 4 + 6 + 4 = 29 key characters, plus 12 for the signed issue quantity,
        ''' gives 41.
        ''' </summary>
        Public Const SIZE As Integer = 41
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal issueNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal siteNo As String, ByVal issueQty As Double)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.IssueNo = issueNo
            Me.LineNo = lineNo
            Me.StockNo = skNo
            Me.SiteNo = siteNo
            Me.IssueQty = issueQty
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(CreditRestockingFeeGetParms.SIZE)

            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))
            ' Unlike district and warehouse, the issue, line, stock and site numbers here are
            ' padded with spaces rather than "0" characters.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.IssueNo, 6, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.LineNo, 4, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StockNo, 6, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.SiteNo, 4, " "c, False))
            sb.Append(QSSHPNET.VarToQDBISignedNum(IssueQty, 9, 2))

            Return sb.ToString()
        End Function

        Public Property Dist As String
        Public Property FY As String
        Public Property IssueNo As String
        Public Property IssueQty As Double
        Public Property LineNo As String
        Public Property SiteNo As String
        Public Property StockNo As String
        Public Property WhNo As String
    End Class

    Public Class CreditRestockingFeeInfo
        ''' <summary>
        ''' 29 key characters followed by four 12-character signed fee amounts give 77.
        ''' </summary>
        Public Const SIZE As Integer = 77

        ''' <summary>
        ''' Instance method that fills and returns Me rather than a new object, so a reused instance
        ''' is overwritten. A null, empty or shorter-than-77 string returns Nothing and leaves Me
        ''' unchanged; a longer string is cut to its first 77 characters.
        ''' </summary>
        Public Function Parse(ByVal str As String) As CreditRestockingFeeInfo
            If String.IsNullOrEmpty(str) Then Return Nothing
            If str.Length < CreditRestockingFeeInfo.SIZE Then Return Nothing
            If str.Length > CreditRestockingFeeInfo.SIZE Then str = str.Substring(0, CreditRestockingFeeInfo.SIZE)
            With Me
                ' Key fields are trimmed, so padding spaces from the reply do not survive into the
                ' properties.
                .Dist = Trim(str.Substring(0, 3))
                .WhNo = Trim(str.Substring(3, 2))
                .FY = Trim(str.Substring(5, 4))
                .IssueNo = Trim(str.Substring(9, 6))
                .LineNo = Trim(str.Substring(15, 4))
                .StockNo = Trim(str.Substring(19, 6))
                .SiteNo = Trim(str.Substring(25, 4))
                ' The four fee slices start at 29, 41, 53 and 65 and all use 2 as the second
                ' argument of QDBISignedNumToVar.
                .WHRestockingFee = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(29, 12), 2))
                .StockClassRestockingFee = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(41, 12), 2))
                .StockItemRestockingFee = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(53, 12), 2))
                .TotalRestockingFee = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(65, 12), 2))
            End With
            Return Me
        End Function

        Public Property Dist As String
        Public Property FY As String
        Public Property IssueNo As String
        Public Property StockItemRestockingFee As Double
        Public Property TotalRestockingFee As Double
        Public Property WHRestockingFee As Double
        Public Property LineNo As String
        Public Property SiteNo As String
        Public Property StockClassRestockingFee As Double
        Public Property StockNo As String
        Public Property WhNo As String
    End Class

    Public Class PicklistItemDeleteRequestParms
        ''' <summary>
        ''' 3 + 2 + 4 + 6 + 6 + 4 + 6 = 31: district, warehouse, year, picklist number, issue
        ''' number, line number and stock number.
        ''' </summary>
        Public Const SIZE As Integer = 31
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal plNo As String, ByVal issueNo As String, ByVal lineNo As String, ByVal skNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.PLNo = plNo
            Me.IssueNo = issueNo
            Me.LineNo = lineNo
            Me.StockNo = skNo
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(PicklistItemDeleteRequestParms.SIZE)

            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))
            ' The picklist, issue, line and stock numbers are padded with spaces, while district
            ' and warehouse use "0" characters.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.PLNo, 6, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.IssueNo, 6, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.LineNo, 4, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StockNo, 6, " "c, False))


            Return sb.ToString()
        End Function

        Public Property Dist As String
        Public Property FY As String
        Public Property IssueNo As String
        Public Property LineNo As String
        Public Property PLNo As String
        Public Property StockNo As String
        Public Property WhNo As String
    End Class

    Public Class ValidateWHParmsInfoGetParms
        ''' <summary>
        ''' Only the 9-character key of district (3), warehouse (2) and year (4).
        ''' </summary>
        Public Const SIZE As Integer = 9
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder(ValidateWHParmsInfoGetParms.SIZE)

            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            sb.Append(getFullYear(FY))

            Return sb.ToString()
        End Function

        Public Property Dist As String
        Public Property FY As String
        Public Property WhNo As String
    End Class

    Public Class AccountDescriptionAndStatus
        Public Sub New(ByVal desc As String, ByVal valid As Boolean)
            Me.Description = desc
            Me.IsValid = valid
        End Sub

        Public Property Description As String = Nothing
        Public Property IsValid As Boolean = False
    End Class

    Public Class ValidateWHParmsResult
        Public Property IsAllValid As Boolean = False
        ''' <summary>
        ''' The property initializer runs for each instance, so every result gets its own 12-element
        ''' array with every entry invalid at the start. Its index order is the order of the 12
        ''' status characters read by the string constructor.
        ''' </summary>
        Public Property ComponentStatus As AccountDescriptionAndStatus() = New AccountDescriptionAndStatus() { _
            New AccountDescriptionAndStatus("Warehouse Parameters Record", False), _
            New AccountDescriptionAndStatus("Warehouse Surcharge Acct", False), _
            New AccountDescriptionAndStatus("Warehouse Revaluation Acct", False), _
            New AccountDescriptionAndStatus("Warehouse Restocking Acct", False), _
            New AccountDescriptionAndStatus("Stock Class Surcharge Acct", False), _
            New AccountDescriptionAndStatus("Stock Class Restocking Acct", False), _
            New AccountDescriptionAndStatus("Stock Item Surcharge Acct", False), _
            New AccountDescriptionAndStatus("Stock Item Restocking Acct", False), _
            New AccountDescriptionAndStatus("Warehouse Asset Acct", False), _
            New AccountDescriptionAndStatus("Adjustment GL Object", False), _
            New AccountDescriptionAndStatus("Receipt GL Object", False), _
            New AccountDescriptionAndStatus("New Stock Item GL Object", False)}

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Blank or whitespace-only input sets IsAllValid and returns before the loop, so
        ''' ComponentStatus keeps every entry invalid. IsAllValid is set only in that case; a
        ''' non-blank string with no "E" marks every entry valid but leaves IsAllValid False.
        ''' </summary>
        Public Sub New(ByVal str As String)
            Dim i As Integer

            If String.IsNullOrEmpty(Trim(str)) Then
                Me.IsAllValid = True
                Return
            End If
            ' Forcing the text to 12 characters keeps Substring(i, 1) in range for i up to 11.
            str = CoreRoutines.GetFixedLengthString(str, 12, " "c, True)
            For i = 0 To 11
                ' Only an "E" marks an entry invalid; any other character, including padding,
                ' marks it valid. For the 12-character status "  E E       ", entries 2 (Warehouse
                ' Revaluation Acct) and 4 (Stock Class Surcharge Acct) become invalid.
                Me.ComponentStatus(i).IsValid = str.Substring(i, 1) <> "E"
            Next i
        End Sub

        Public Overrides Function ToString() As String
            Dim i As Integer = 0
            Dim s As String = Nothing

            ' When IsAllValid is False, the invalid entries are listed in array order and numbered
            ' from 1, each on its own CrLf-ended line. For the example above the text lists "1)
            ' Warehouse Revaluation Acct" and "2) Stock Class Surcharge Acct". With no invalid
            ' entries, only the heading line is returned.
            If (Me.IsAllValid) Then
                s = "All account objects validated."
            Else
                s = "The following account object(s) failed validation:" & ControlChars.CrLf
                For Each item As AccountDescriptionAndStatus In Me.ComponentStatus
                    If (Not item.IsValid) Then
                        i += 1
                        s = s & i.ToString() & ") " & item.Description & ControlChars.CrLf
                    End If
                Next
            End If


            Return s
        End Function
    End Class

#End Region

End Class
