' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.CoreRoutines (fixed-width text, form
' captions), QSSHPNET (signed implied-decimal numbers of the server records) and TELTANORDateExtensions
' (zero dates, CCYYMMDD texts).

Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Text helpers called unqualified by the program.</summary>
    Public Module CoreRoutines

        ''' <summary>
        ''' value cut or padded to exactly length characters with padChar. leftJustify True keeps the text
        ''' at the left (padding on the right, cutting the right end); False right-justifies it (padding on
        ''' the left, keeping the rightmost characters). Left out, it is False for a "0" pad and True
        ''' otherwise.
        ''' </summary>
        Public Function GetFixedLengthString(ByVal value As Object, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal leftJustify As Object = Nothing) As String
            If length <= 0 Then Return ""
            Dim s As String
            If value Is Nothing OrElse IsDBNull(value) Then
                s = ""
            Else
                s = CStr(value)
            End If
            Dim left As Boolean
            If leftJustify Is Nothing Then
                left = (padChar <> "0"c)
            Else
                left = CBool(leftJustify)
            End If
            If left Then
                If s.Length > length Then Return s.Substring(0, length)
                Return s.PadRight(length, padChar)
            Else
                s = s.Trim()
                If s.Length > length Then Return s.Substring(s.Length - length)
                Return s.PadLeft(length, padChar)
            End If
        End Function

        ''' <summary>Sets a form's caption: "left - middle - right", leaving out empty parts.</summary>
        Public Sub SetupFormCaption(ByVal theForm As Form, ByVal leftText As String, ByVal middleText As String, ByVal rightText As String)
            If theForm Is Nothing Then Exit Sub
            Dim parts As New List(Of String)
            For Each p As String In New String() {leftText, middleText, rightText}
                If Not String.IsNullOrEmpty(Trim(p)) Then parts.Add(Trim(p))
            Next
            theForm.Text = String.Join(" - ", parts.ToArray())
        End Sub

        ''' <summary>True when the program runs in development mode (command-line key DEV=Y).</summary>
        Public Function IsDevMode() As Boolean
            Dim v As String = UCase(TELTANORGlobal.CmdLineValue("DEV"))
            Return v = "Y" OrElse v = "YES" OrElse v = "1" OrElse v = "TRUE"
        End Function

    End Module

    ''' <summary>
    ''' The signed implied-decimal numbers of the server's records: i integer digits and d decimals
    ''' without a point, then a sign character, i + d + 1 characters ("000000001250+" is 12.50 in 9.2).
    ''' </summary>
    Public Module QSSHPNET

        ''' <summary>v as an i.d signed implied-decimal number of i + d + 1 characters.</summary>
        Public Function VarToQDBISignedNum(ByVal v As Object, ByVal intDigits As Integer, ByVal decimals As Integer) As String
            Dim d As Double = 0
            If v IsNot Nothing AndAlso Not IsDBNull(v) Then
                Dim s As String = Trim(CStr(v))
                If s <> "" Then
                    If Not Double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then
                        Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d)
                    End If
                End If
            End If
            Dim scaled As Decimal = Math.Round(CDec(Math.Abs(d)) * CDec(10 ^ decimals), 0, MidpointRounding.AwayFromZero)
            Dim digits As String = scaled.ToString("0", CultureInfo.InvariantCulture)
            Dim w As Integer = intDigits + decimals
            If digits.Length > w Then digits = digits.Substring(digits.Length - w)
            Return digits.PadLeft(w, "0"c) & If(d < 0 AndAlso scaled <> 0D, "-", "+")
        End Function

        ''' <summary>
        ''' The value of a signed implied-decimal number with d decimals (sign first or last; a text with
        ''' a point is read as it stands; blanks read as 0).
        ''' </summary>
        Public Function QDBISignedNumToVar(ByVal s As String, ByVal decimals As Integer) As Object
            If s Is Nothing Then Return 0.0R
            Dim t As String = s.Replace(ChrW(0), " "c).Trim()
            If t.Length = 0 Then Return 0.0R
            Dim neg As Boolean = t.EndsWith("-") OrElse t.StartsWith("-")
            t = t.Trim("+"c, "-"c, " "c)
            Dim n As Decimal = 0
            If t.Contains(".") Then
                Decimal.TryParse(t, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, n)
            ElseIf Decimal.TryParse(t, NumberStyles.None, CultureInfo.InvariantCulture, n) Then
                n = n / CDec(10 ^ decimals)
            End If
            Return CDbl(If(neg, -n, n))
        End Function

    End Module

    ''' <summary>Date extensions of the framework.</summary>
    Public Module TELTANORDateExtensions

        ''' <summary>
        ''' The date of a CCYYMMDD text (its first 8 characters); Date.MinValue (no date) for a text that
        ''' is missing, shorter, blank, all zeros or not a date.
        ''' </summary>
        <Extension()>
        Public Function getDateFromCCYYMMDDString(ByVal s As String) As Date
            If s Is Nothing OrElse s.Length < 8 Then Return Date.MinValue
            Dim t As String = s.Substring(0, 8)
            Dim d As Date
            If Date.TryParseExact(t, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Date.MinValue
        End Function

        ''' <summary>True for the dates that stand for "no date": Date.MinValue (Nothing) and 1/1/1900.</summary>
        <Extension()>
        Public Function isZeroDate(ByVal d As Date) As Boolean
            Return d = Date.MinValue OrElse d = #1/1/1900#
        End Function

    End Module

End Namespace
