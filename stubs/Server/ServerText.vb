' Stand-in for the stores server: the fixed-width text helpers the server uses to read request
' payloads and write reply bodies (padding, implied-decimal signed numbers, CCYYMMDD dates).
Imports System.Globalization

Namespace StandIns.Server

    ''' <summary>Fixed-width text of the server's messages and tables.</summary>
    Public NotInheritable Class ServerText

        Private Sub New()
        End Sub

#Region "Cutting and padding"

        ''' <summary>The part of s from start (0-based) of length len, blank-padded when s is short.</summary>
        Public Shared Function Cut(ByVal s As String, ByVal start As Integer, ByVal len As Integer) As String
            If s Is Nothing Then s = ""
            If start >= s.Length Then Return Space(len)
            Dim part As String = s.Substring(start, Math.Min(len, s.Length - start))
            Return part.PadRight(len)
        End Function

        ''' <summary>Left-justified, blank-padded or cut to width.</summary>
        Public Shared Function L(ByVal v As Object, ByVal width As Integer) As String
            Dim s As String = If(v Is Nothing, "", v.ToString())
            If s.Length > width Then Return s.Substring(0, width)
            Return s.PadRight(width)
        End Function

        ''' <summary>Right-justified, zero-filled (numeric keys); the rightmost characters when too long.</summary>
        Public Shared Function R0(ByVal v As Object, ByVal width As Integer) As String
            Dim s As String = If(v Is Nothing, "", v.ToString().Trim())
            If s.Length > width Then Return s.Substring(s.Length - width)
            Return s.PadLeft(width, "0"c)
        End Function

        ''' <summary>"Y" or "N".</summary>
        Public Shared Function YN(ByVal b As Boolean) As String
            Return If(b, "Y", "N")
        End Function

#End Region

#Region "Numbers"

        ''' <summary>
        ''' A signed implied-decimal number of intDigits+decDigits+1 characters, as the client's
        ''' QSSHPNET.VarToQDBISignedNum writes it (the framework's own routine is used when present).
        ''' </summary>
        Public Shared Function Num(ByVal value As Double, ByVal intDigits As Integer, ByVal decDigits As Integer) As String
            Dim m As Reflection.MethodInfo = HPMethod("VarToQDBISignedNum")
            If m IsNot Nothing Then
                Try
                    Return CStr(m.Invoke(Nothing, New Object() {value, intDigits, decDigits}))
                Catch
                End Try
            End If
            Dim scaled As Decimal = Math.Round(CDec(Math.Abs(value)) * CDec(10 ^ decDigits), 0)
            Return If(value < 0, "-", "+") & R0(scaled.ToString("0", CultureInfo.InvariantCulture), intDigits + decDigits)
        End Function

        ''' <summary>The 12-character numbers of the reply blocks: N(9.2) or N(7.4).</summary>
        Public Shared Function N12(ByVal value As Double, ByVal decDigits As Integer) As String
            Return Num(value, 11 - decDigits, decDigits)
        End Function

        ''' <summary>Reads a signed implied-decimal number (QSSHPNET.QDBISignedNumToVar when present).</summary>
        Public Shared Function ToNum(ByVal s As String, ByVal decDigits As Integer) As Double
            If s Is Nothing OrElse s.Trim().Length = 0 Then Return 0
            Dim m As Reflection.MethodInfo = HPMethod("QDBISignedNumToVar")
            If m IsNot Nothing Then
                Try
                    Return Convert.ToDouble(m.Invoke(Nothing, New Object() {s, decDigits}), CultureInfo.InvariantCulture)
                Catch
                End Try
            End If
            Dim neg As Boolean = s.Contains("-")
            Dim digits As New Text.StringBuilder
            For Each c As Char In s
                If Char.IsDigit(c) Then digits.Append(c)
            Next
            If digits.Length = 0 Then Return 0
            Dim v As Double = Double.Parse(digits.ToString(), CultureInfo.InvariantCulture) / 10 ^ decDigits
            Return If(neg, -v, v)
        End Function

        ''' <summary>An integer from text, 0 when blank or not a number.</summary>
        Public Shared Function ToInt(ByVal s As String) As Integer
            Dim v As Integer
            If Integer.TryParse(If(s, "").Trim(), v) Then Return v
            Return 0
        End Function

        Private Shared _hpSearched As Boolean
        Private Shared _hpType As Type

        Private Shared Function HPMethod(ByVal name As String) As Reflection.MethodInfo
            If Not _hpSearched Then
                _hpType = GetType(ServerText).Assembly.GetType("TELTANORSystem.TELTANORNetBase.QSSHPNET")
                _hpSearched = True
            End If
            If _hpType Is Nothing Then Return Nothing
            Return _hpType.GetMethod(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
        End Function

#End Region

#Region "Dates and years"

        ''' <summary>CCYYMMDD, or 8 blanks for a zero date.</summary>
        Public Shared Function D8(ByVal d As Date) As String
            If d = Date.MinValue OrElse d.Year < 1900 Then Return Space(8)
            Return d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A CCYYMMDD (or yyyy-MM-dd) text as a date; Date.MinValue when blank or bad.</summary>
        Public Shared Function ToDate(ByVal s As String) As Date
            Dim d As Date
            If s Is Nothing Then Return Date.MinValue
            s = s.Trim()
            If Date.TryParseExact(s, New String() {"yyyyMMdd", "yyyy-MM-dd", "MM/dd/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Date.MinValue
        End Function

        ''' <summary>A 2- or 4-digit year as 4 digits (2-digit years are 20yy).</summary>
        Public Shared Function Year4(ByVal y As String) As String
            y = If(y, "").Trim()
            If y.Length = 2 AndAlso IsNumeric(y) Then Return "20" & y
            Return y
        End Function

#End Region

    End Class

End Namespace
