' Stand-in for the framework's record packing: how each TELTANORSystem.Databases
' record turns its fields into one fixed-width string and back. Nothing here is the maker's code.
Imports System.Globalization
Imports System.Reflection
Imports System.Text

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' A record's fixed-width layout, read from a short spec: fields separated by spaces, each
    ''' Name:KindWidth[*Count]. Kinds: S text (left, space-filled, read back at full width); N number
    ''' kept as text (right, zero-filled, blank stays blank); I whole number (right, zero-filled);
    ''' D signed implied-decimal number written Int.Dec (Int + Dec digits and one sign character, as
    ''' QSSHPNET writes it); T date CCYYMMDD (a zero date is eight spaces). *Count repeats the field,
    ''' for array fields.
    ''' </summary>
    Public NotInheritable Class RecordLayout

        Private Class Fld
            Public Info As FieldInfo
            Public Kind As Char
            Public Width As Integer
            Public IntDigits As Integer
            Public Decimals As Integer
            Public Count As Integer
        End Class

        Private ReadOnly _fields As New List(Of Fld)
        Private ReadOnly _size As Integer

        Public Sub New(ByVal recordType As Type, ByVal spec As String)
            For Each part As String In spec.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim colon As Integer = part.IndexOf(":"c)
                Dim f As New Fld
                f.Info = recordType.GetField(part.Substring(0, colon), BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If f.Info Is Nothing Then Throw New ArgumentException(recordType.Name & " has no field " & part.Substring(0, colon))
                Dim rest As String = part.Substring(colon + 1)
                f.Kind = Char.ToUpperInvariant(rest(0))
                rest = rest.Substring(1)
                Dim star As Integer = rest.IndexOf("*"c)
                If star >= 0 Then
                    f.Count = CInt(rest.Substring(star + 1))
                    rest = rest.Substring(0, star)
                End If
                If f.Kind = "D"c Then
                    Dim dot As Integer = rest.IndexOf("."c)
                    f.IntDigits = CInt(If(dot < 0, rest, rest.Substring(0, dot)))
                    f.Decimals = If(dot < 0, 0, CInt(rest.Substring(dot + 1)))
                    f.Width = f.IntDigits + f.Decimals + 1
                Else
                    f.Width = CInt(rest)
                End If
                _fields.Add(f)
                _size += f.Width * Math.Max(1, f.Count)
            Next
        End Sub

        ''' <summary>The record's length in characters.</summary>
        Public ReadOnly Property Size() As Integer
            Get
                Return _size
            End Get
        End Property

        ''' <summary>The record's fields as one string of exactly Size characters.</summary>
        Public Function Pack(ByVal record As Object, ByVal serverDataType As String) As String
            Dim sb As New StringBuilder(_size)
            For Each f As Fld In _fields
                Dim v As Object = If(record Is Nothing, Nothing, f.Info.GetValue(record))
                If f.Count > 0 Then
                    Dim arr As Array = TryCast(v, Array)
                    For i As Integer = 0 To f.Count - 1
                        Dim ev As Object = Nothing
                        If arr IsNot Nothing AndAlso i < arr.Length Then ev = arr.GetValue(i)
                        sb.Append(FormatValue(f, ev))
                    Next
                Else
                    sb.Append(FormatValue(f, v))
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' The record empty (a new record of its kind) filled from str; a short str reads as blanks
        ''' past its end.
        ''' </summary>
        Public Function Unpack(ByVal str As String, ByVal empty As Object, ByVal serverDataType As String) As Object
            ' Held as ValueType, not Object, so that the box is changed in place rather than copied
            ' on each pass to SetValue.
            Dim box As ValueType = CType(empty, ValueType)
            If str Is Nothing Then str = ""
            If str.Length < _size Then str = str.PadRight(_size)
            Dim pos As Integer = 0
            For Each f As Fld In _fields
                If f.Count > 0 Then
                    Dim et As Type = f.Info.FieldType.GetElementType()
                    Dim arr As Array = Array.CreateInstance(et, f.Count)
                    For i As Integer = 0 To f.Count - 1
                        arr.SetValue(ParseValue(f, et, str.Substring(pos, f.Width)), i)
                        pos += f.Width
                    Next
                    f.Info.SetValue(box, arr)
                Else
                    f.Info.SetValue(box, ParseValue(f, f.Info.FieldType, str.Substring(pos, f.Width)))
                    pos += f.Width
                End If
            Next
            Return box
        End Function

        ''' <summary>
        ''' The text of one field (all slots of an array field) as it stands in a packed record, or
        ''' Nothing for a name the record lacks; for a server that searches and sorts on it.
        ''' </summary>
        Public Function FieldText(ByVal str As String, ByVal fieldName As String) As String
            If str Is Nothing Then str = ""
            If str.Length < _size Then str = str.PadRight(_size)
            Dim pos As Integer = 0
            For Each f As Fld In _fields
                Dim w As Integer = f.Width * Math.Max(1, f.Count)
                If String.Equals(f.Info.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return str.Substring(pos, w)
                pos += w
            Next
            Return Nothing
        End Function

        ''' <summary>Where a field starts in a packed record (0-based) and its width, or -1 for a name the record lacks.</summary>
        Public Function FieldOffset(ByVal fieldName As String, ByRef width As Integer) As Integer
            Dim pos As Integer = 0
            For Each f As Fld In _fields
                Dim w As Integer = f.Width * Math.Max(1, f.Count)
                If String.Equals(f.Info.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then
                    width = w
                    Return pos
                End If
                pos += w
            Next
            width = 0
            Return -1
        End Function

        Private Shared Function FormatValue(ByVal f As Fld, ByVal v As Object) As String
            Select Case f.Kind
                Case "S"c
                    Dim s As String = If(v Is Nothing, "", CStr(v))
                    If s.Length > f.Width Then Return s.Substring(0, f.Width)
                    Return s.PadRight(f.Width)
                Case "N"c
                    Dim s As String = If(v Is Nothing, "", Trim(CStr(v)))
                    If s.Length = 0 Then Return Space(f.Width)
                    If s.Length > f.Width Then Return s.Substring(s.Length - f.Width)
                    Return s.PadLeft(f.Width, "0"c)
                Case "I"c
                    Dim n As Long = If(v Is Nothing, 0L, CLng(v))
                    Dim s As String = Math.Abs(n).ToString(CultureInfo.InvariantCulture).PadLeft(f.Width, "0"c)
                    If s.Length > f.Width Then s = s.Substring(s.Length - f.Width)
                    If n < 0 Then s = "-" & s.Substring(1)
                    Return s
                Case "D"c
                    Return TELTANORSystem.TELTANORNetBase.QSSHPNET.VarToQDBISignedNum(If(v Is Nothing, 0.0, CDbl(v)), f.IntDigits, f.Decimals)
                Case "T"c
                    If v Is Nothing Then Return Space(8)
                    Dim d As Date = CDate(v)
                    If TELTANORSystem.TELTANORNetBase.isZeroDate(d) Then Return Space(8)
                    Return d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            End Select
            Return Space(f.Width)
        End Function

        Private Shared Function ParseValue(ByVal f As Fld, ByVal t As Type, ByVal s As String) As Object
            Select Case f.Kind
                Case "S"c, "N"c
                    ' Text comes back at its full width, blanks and all, as a fixed-length field.
                    Return ConvertTo(s, t)
                Case "I"c
                    Dim n As Long = 0
                    Long.TryParse(s.Trim(), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, n)
                    Return ConvertTo(n, t)
                Case "D"c
                    Return ConvertTo(TELTANORSystem.TELTANORNetBase.QSSHPNET.QDBISignedNumToVar(s, f.Decimals), t)
                Case "T"c
                    Dim d As Date
                    If Not Date.TryParseExact(s.Trim(), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then d = Nothing
                    Return ConvertTo(d, t)
            End Select
            Return Nothing
        End Function

        Private Shared Function ConvertTo(ByVal v As Object, ByVal t As Type) As Object
            If t Is GetType(Object) Then Return v
            If TypeOf v Is String AndAlso t IsNot GetType(String) AndAlso String.IsNullOrEmpty(CStr(v).Trim()) Then
                Return If(t.IsValueType, Activator.CreateInstance(t), Nothing)
            End If
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
