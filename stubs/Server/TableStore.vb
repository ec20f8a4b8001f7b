' Stand-in for the stores server's database: each table is a text file of fixed-width records,
' one a line, in the record structure's own layout (ObjectToString / StringToObject / GetSize of
' STRSYS.X, GLDSYS.X), kept in StoresServer.DataFolder as <DB>.<RECORD>.dat.
Imports System.IO
Imports System.Reflection

Namespace StandIns.Server

    ''' <summary>One part of a table's key: a field of the record, its width in request keys, and how it compares.</summary>
    Public Class KeyPart
        ''' <summary>The record's field; alternatives separated by "|" (the first one the structure has is used).</summary>
        Public Field As String
        Public Width As Integer
        ''' <summary>"N" numeric (zero-filled), "T" text, "Y" fiscal year (compared on its last two digits).</summary>
        Public Kind As String

        Public Sub New(ByVal field As String, ByVal width As Integer, ByVal kind As String)
            Me.Field = field : Me.Width = width : Me.Kind = kind
        End Sub

        ''' <summary>The value as it is compared and sorted.</summary>
        Public Function Normalize(ByVal v As Object) As String
            Dim s As String
            If TypeOf v Is Date Then
                s = ServerText.D8(CDate(v))
            Else
                s = If(v Is Nothing, "", v.ToString()).Trim()
            End If
            Select Case Kind
                Case "N"
                    Return ServerText.R0(s, Width)
                Case "Y"
                    s = ServerText.R0(s, 4)
                    Return s.Substring(2)
                Case Else
                    Return s.ToUpperInvariant().PadRight(Width)
            End Select
        End Function
    End Class

    ''' <summary>What the server knows of a table: its record type, its key and its searchable fields.</summary>
    Public Class TableDef
        Public DbName As String
        Public RecName As String
        Public Key As KeyPart()
        ''' <summary>The field that a search's from/to range applies to.</summary>
        Public RangeField As String
        ''' <summary>The fields a search's name/description text is looked for in.</summary>
        Public NameFields As String

        Public Sub New(ByVal db As String, ByVal rec As String, ByVal rangeField As String, ByVal nameFields As String, ByVal ParamArray key As KeyPart())
            DbName = db : RecName = rec : Me.RangeField = rangeField : Me.NameFields = nameFields : Me.Key = key
        End Sub

        Public ReadOnly Property FullName As String
            Get
                Return DbName & "." & RecName
            End Get
        End Property

        ''' <summary>The record structure, e.g. TELTANORSystem.Databases.STRSYS.WAREHOUSE.</summary>
        Public Function RecordType() As Type
            Return Rec.FindType(DbName, RecName)
        End Function
    End Class

    ''' <summary>Reflection over the record structures (fields read and written by name).</summary>
    Public NotInheritable Class Rec

        Private Sub New()
        End Sub

        ''' <summary>The data type the table files are written in.</summary>
        Public Const FileDataType As String = "QDBI"

        Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase

        Public Shared Function FindType(ByVal db As String, ByVal recName As String) As Type
            Return GetType(Rec).Assembly.GetType("TELTANORSystem.Databases." & db & "." & recName, False, True)
        End Function

        ''' <summary>An empty record (its own constructor allocates the array fields).</summary>
        Public Shared Function NewRecord(ByVal t As Type) As Object
            Try
                Return Activator.CreateInstance(t, New Object() {FileDataType})
            Catch ex As MissingMethodException
                Return Activator.CreateInstance(t)
            End Try
        End Function

        ''' <summary>The record of type t read from its fixed-width text.</summary>
        Public Shared Function FromText(ByVal t As Type, ByVal text As String, ByVal dataType As String) As Object
            Dim o As Object = NewRecord(t)
            Return o.StringToObject(text, dataType)
        End Function

        ''' <summary>The record's fixed-width text.</summary>
        Public Shared Function ToText(ByVal o As Object, ByVal dataType As String) As String
            Return CStr(o.ObjectToString(o, dataType))
        End Function

        ''' <summary>The record width of type t (its Shared GetSize).</summary>
        Public Shared Function Size(ByVal t As Type, ByVal dataType As String) As Integer
            Dim m As MethodInfo = t.GetMethod("GetSize", BindingFlags.Public Or BindingFlags.Static)
            If m IsNot Nothing Then Return CInt(m.Invoke(Nothing, New Object() {dataType}))
            Return ToText(NewRecord(t), dataType).Length
        End Function

        ''' <summary>The member's name as the structure spells it, trying the "|" alternatives; Nothing if none.</summary>
        Public Shared Function MemberOf(ByVal t As Type, ByVal field As String) As MemberInfo
            For Each f As String In field.Split("|"c)
                Dim fi As FieldInfo = t.GetField(f, Flags)
                If fi IsNot Nothing Then Return fi
                Dim pi As PropertyInfo = t.GetProperty(f, Flags)
                If pi IsNot Nothing AndAlso pi.GetIndexParameters().Length = 0 Then Return pi
            Next
            Return Nothing
        End Function

        Public Shared Function Has(ByVal o As Object, ByVal field As String) As Boolean
            Return o IsNot Nothing AndAlso MemberOf(o.GetType(), field) IsNot Nothing
        End Function

        ''' <summary>A field's value; Nothing when the structure has no such field.</summary>
        Public Shared Function GetVal(ByVal o As Object, ByVal field As String) As Object
            Dim m As MemberInfo = MemberOf(o.GetType(), field)
            If TypeOf m Is FieldInfo Then Return DirectCast(m, FieldInfo).GetValue(o)
            If TypeOf m Is PropertyInfo Then Return DirectCast(m, PropertyInfo).GetValue(o, Nothing)
            Return Nothing
        End Function

        Public Shared Function Str(ByVal o As Object, ByVal field As String) As String
            Dim v As Object = GetVal(o, field)
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return ServerText.D8(CDate(v))
            Return v.ToString().Trim()
        End Function

        Public Shared Function Dbl(ByVal o As Object, ByVal field As String) As Double
            Dim v As Object = GetVal(o, field)
            If v Is Nothing Then Return 0
            Dim d As Double
            If Double.TryParse(v.ToString(), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End Function

        ''' <summary>
        ''' Sets a field of the record o, converting text to the field's type; ignored when absent.
        ''' o is ByRef and the field is set through a ValueType reference: VB copies a boxed
        ''' structure whenever it passes it on as Object, so the record written is handed back.
        ''' </summary>
        Public Shared Sub SetVal(ByRef o As Object, ByVal field As String, ByVal value As Object)
            Dim m As MemberInfo = MemberOf(o.GetType(), field)
            If m Is Nothing Then Exit Sub
            Dim ft As Type = If(TypeOf m Is FieldInfo, DirectCast(m, FieldInfo).FieldType, DirectCast(m, PropertyInfo).PropertyType)
            If ft.IsArray AndAlso Not (TypeOf value Is Array) Then
                SetItem(o, field, 0, value)
                Exit Sub
            End If
            Store(o, m, ConvertTo(value, ft))
        End Sub

        ''' <summary>Writes v into member m of o (see SetVal).</summary>
        Private Shared Sub Store(ByRef o As Object, ByVal m As MemberInfo, ByVal v As Object)
            Dim box As ValueType = TryCast(o, ValueType)
            If TypeOf m Is FieldInfo Then
                If box IsNot Nothing Then DirectCast(m, FieldInfo).SetValue(box, v) Else DirectCast(m, FieldInfo).SetValue(o, v)
            ElseIf DirectCast(m, PropertyInfo).CanWrite Then
                If box IsNot Nothing Then DirectCast(m, PropertyInfo).SetValue(box, v, Nothing) Else DirectCast(m, PropertyInfo).SetValue(o, v, Nothing)
            End If
            If box IsNot Nothing Then o = box
        End Sub

        Private Shared Function ConvertTo(ByVal value As Object, ByVal ft As Type) As Object
            If value Is Nothing Then Return Nothing
            If ft.IsInstanceOfType(value) Then Return value
            Dim s As String = value.ToString()
            If ft Is GetType(String) Then Return s
            If ft Is GetType(Date) Then Return ServerText.ToDate(s)
            If ft Is GetType(Boolean) Then Return s.Trim().ToUpperInvariant() = "Y" OrElse s.Trim().ToUpperInvariant() = "TRUE"
            If ft Is GetType(Char) Then Return If(s.Length > 0, s(0), " "c)
            If ft.IsEnum Then Return [Enum].Parse(ft, s, True)
            If s.Trim().Length = 0 Then Return Convert.ChangeType(0, ft, Globalization.CultureInfo.InvariantCulture)
            Return Convert.ChangeType(Double.Parse(s.Trim(), Globalization.CultureInfo.InvariantCulture), ft, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The element idx of an array field (e.g. FY_CONTROL's transaction dates); Nothing when absent.</summary>
        Public Shared Function GetItem(ByVal o As Object, ByVal field As String, ByVal idx As Integer) As Object
            Dim arr As Array = TryCast(GetVal(o, field), Array)
            If arr Is Nothing OrElse idx >= arr.Length Then Return Nothing
            Return arr.GetValue(idx)
        End Function

        Public Shared Sub SetItem(ByRef o As Object, ByVal field As String, ByVal idx As Integer, ByVal value As Object)
            Dim m As MemberInfo = MemberOf(o.GetType(), field)
            If m Is Nothing Then Exit Sub
            Dim arr As Array = TryCast(GetVal(o, field), Array)
            Dim ft As Type = If(TypeOf m Is FieldInfo, DirectCast(m, FieldInfo).FieldType, DirectCast(m, PropertyInfo).PropertyType)
            If Not ft.IsArray Then Exit Sub
            If arr Is Nothing OrElse idx >= arr.Length Then
                Dim bigger As Array = Array.CreateInstance(ft.GetElementType(), Math.Max(idx + 1, If(arr Is Nothing, 0, arr.Length)))
                If arr IsNot Nothing Then Array.Copy(arr, bigger, arr.Length)
                arr = bigger
            End If
            arr.SetValue(ConvertTo(value, ft.GetElementType()), idx)
            Store(o, m, arr)
        End Sub

    End Class

    ''' <summary>One table loaded from the data folder: find by key, search a key range sorted, add, change, delete, save.</summary>
    Public Class RecordTable

        Public ReadOnly Def As TableDef
        Public ReadOnly RecordType As Type
        Public ReadOnly Records As New List(Of Object)
        Private ReadOnly _file As String

        Public Sub New(ByVal def As TableDef, ByVal folder As String)
            Me.Def = def
            RecordType = def.RecordType()
            If RecordType Is Nothing Then Throw New InvalidOperationException("No record structure " & def.FullName)
            _file = Path.Combine(folder, def.FullName & ".dat")
            Load()
        End Sub

        ''' <summary>The table file's comment lines ("#" first), kept when the table is written back.</summary>
        Private ReadOnly _comments As New List(Of String)

        ''' <summary>Reads the table file (a table without its file has no records yet).</summary>
        Private Sub Load()
            Records.Clear()
            _comments.Clear()
            If Not File.Exists(_file) Then Exit Sub
            For Each line As String In File.ReadAllLines(_file)
                If line.StartsWith("#") Then
                    _comments.Add(line)
                ElseIf line.Trim().Length > 0 Then
                    Records.Add(Rec.FromText(RecordType, line, Rec.FileDataType))
                End If
            Next
        End Sub

        Public Sub Save()
            Dim lines As New List(Of String)(_comments)
            For Each o As Object In Records
                lines.Add(Rec.ToText(o, Rec.FileDataType))
            Next
            File.WriteAllLines(_file, lines.ToArray())
        End Sub

        ''' <summary>The record's key as compared and sorted (all key parts normalized).</summary>
        Public Function KeyOf(ByVal o As Object) As String
            Dim sb As New Text.StringBuilder
            For Each kp As KeyPart In Def.Key
                sb.Append(kp.Normalize(Rec.GetVal(o, kp.Field)))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>The key parts cut from a request key text (the parts' widths back to back).</summary>
        Public Function SplitKey(ByVal keyText As String) As String()
            Dim parts As New List(Of String)
            Dim pos As Integer = 0
            For Each kp As KeyPart In Def.Key
                parts.Add(ServerText.Cut(keyText, pos, kp.Width))
                pos += kp.Width
            Next
            Return parts.ToArray()
        End Function

        ''' <summary>True when the record's key parts equal the given ones; a blank given part or a part the structure lacks matches all.</summary>
        Public Function Matches(ByVal o As Object, ByVal parts As String()) As Boolean
            For i As Integer = 0 To Math.Min(parts.Length, Def.Key.Length) - 1
                Dim kp As KeyPart = Def.Key(i)
                If parts(i) Is Nothing OrElse parts(i).Trim().Length = 0 Then Continue For
                If Not Rec.Has(o, kp.Field) Then Continue For
                If kp.Normalize(Rec.GetVal(o, kp.Field)) <> kp.Normalize(parts(i)) Then Return False
            Next
            Return True
        End Function

        ''' <summary>The record whose key is given by the request key text, or Nothing.</summary>
        Public Function Find(ByVal keyText As String) As Object
            Return FindParts(SplitKey(keyText))
        End Function

        Public Function FindParts(ByVal parts As String()) As Object
            For Each o As Object In Records
                If Matches(o, parts) Then Return o
            Next
            Return Nothing
        End Function

        ''' <summary>The records matching every condition, in key order.</summary>
        Public Function Where(ByVal cond As Func(Of Object, Boolean)) As List(Of Object)
            Dim hits As List(Of Object) = Records.Where(cond).ToList()
            hits.Sort(Function(a, b) String.CompareOrdinal(KeyOf(a), KeyOf(b)))
            Return hits
        End Function

        Private Function IndexOfKey(ByVal key As String) As Integer
            For i As Integer = 0 To Records.Count - 1
                If KeyOf(Records(i)) = key Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Adds the record; refused (returns False) when its key is on file.</summary>
        Public Function Add(ByVal o As Object) As Boolean
            If IndexOfKey(KeyOf(o)) >= 0 Then Return False
            Records.Add(o)
            Sort()
            Save()
            Return True
        End Function

        ''' <summary>Replaces the record of the same key; refused (returns False) when none is on file.</summary>
        Public Function Change(ByVal o As Object) As Boolean
            Dim i As Integer = IndexOfKey(KeyOf(o))
            If i < 0 Then Return False
            Records(i) = o
            Save()
            Return True
        End Function

        ''' <summary>Adds or replaces the record.</summary>
        Public Sub Put(ByVal o As Object)
            If Not Change(o) Then Add(o)
        End Sub

        ''' <summary>Deletes the record of the same key; refused (returns False) when none is on file.</summary>
        Public Function Delete(ByVal o As Object) As Boolean
            Dim i As Integer = IndexOfKey(KeyOf(o))
            If i < 0 Then Return False
            Records.RemoveAt(i)
            Save()
            Return True
        End Function

        Private Sub Sort()
            Records.Sort(Function(a, b) String.CompareOrdinal(KeyOf(a), KeyOf(b)))
        End Sub

    End Class

    ''' <summary>The server's tables: their definitions and the loaded copies of the current data folder.</summary>
    Public NotInheritable Class Tables

        Private Sub New()
        End Sub

        Private Shared ReadOnly _defs As New Dictionary(Of String, TableDef)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly _loaded As New Dictionary(Of String, RecordTable)(StringComparer.OrdinalIgnoreCase)
        Private Shared _loadedFolder As String

        Private Shared Sub Define(ByVal d As TableDef)
            _defs(d.RecName) = d
        End Sub

        Shared Sub New()
            Define(New TableDef("GLDSYS", "DISTRICT", "No", "Name", New KeyPart("No", 3, "N")))
            Define(New TableDef("GLDSYS", "M_FIELD_MASTER", "FieldId", "FieldName", New KeyPart("FieldId", 8, "T")))
            Define(New TableDef("GLDSYS", "VENDOR", "No", "Name", New KeyPart("DiNo", 3, "N"), New KeyPart("No", 6, "N")))
            Define(New TableDef("STRSYS", "WAREHOUSE", "No", "Name|NameAbbr", New KeyPart("DiNo|Dist", 3, "N"), New KeyPart("No", 2, "N")))
            Define(New TableDef("STRSYS", "SITE", "No", "Name|NameAbbr", New KeyPart("DiNo|Dist", 3, "N"), New KeyPart("No", 4, "N")))
            Define(New TableDef("STRSYS", "STOCK_CLASS", "No", "Name|NameAbbr", New KeyPart("DiNo|DistNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("No", 2, "N")))
            Define(New TableDef("STRSYS", "WHOUSE_LOCATOR", "No", "Name|NameAbbr", New KeyPart("DiNo|Dist", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("No", 8, "T")))
            Define(New TableDef("STRSYS", "WHOUSE_SITE", "SiNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SiNo", 4, "N")))
            Define(New TableDef("STRSYS", "STOCK_SITE", "No", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SkStock|SkNo", 6, "N"), New KeyPart("No", 4, "N")))
            Define(New TableDef("STRSYS", "STORES_SYSTEM", "WhNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y")))
            Define(New TableDef("STRSYS", "FY_CONTROL", "WhNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y")))
            Define(New TableDef("STRSYS", "STOCK", "SkNo|No", "Desc|DescShort", New KeyPart("DiNo|DistNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SkNo|No", 6, "N")))
            Define(New TableDef("STRSYS", "STOCK_EXT", "SkNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SkNo", 6, "N")))
            Define(New TableDef("STRSYS", "STOCK_DESC", "SeqNo", "Desc", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("SkNo", 6, "N"), New KeyPart("SeqNo|LineNo", 4, "N")))
            Define(New TableDef("STRSYS", "ODOMETER", "Kind", "", New KeyPart("DiNo", 3, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("Kind", 2, "T")))
            Define(New TableDef("STRSYS", "PROGRAM_OPTION", "PgName", "", New KeyPart("DiNo", 3, "N"), New KeyPart("PgName", 8, "T")))
        End Sub

        ''' <summary>The definition of a table by record name (WAREHOUSE, VENDOR ...), or Nothing.</summary>
        Public Shared Function Def(ByVal recName As String) As TableDef
            Dim d As TableDef = Nothing
            If recName IsNot Nothing AndAlso _defs.TryGetValue(recName.Trim(), d) Then Return d
            Return Nothing
        End Function

        ''' <summary>Adds the definition of a table (for the transaction modules' own tables).</summary>
        Public Shared Sub AddDef(ByVal d As TableDef)
            Define(d)
        End Sub

        ''' <summary>The table of that record name, loaded from StoresServer.DataFolder.</summary>
        Public Shared Function Open(ByVal recName As String) As RecordTable
            Dim folder As String = StoresServer.DataFolder
            If Not String.Equals(folder, _loadedFolder, StringComparison.OrdinalIgnoreCase) Then
                _loaded.Clear()
                _loadedFolder = folder
            End If
            Dim t As RecordTable = Nothing
            If _loaded.TryGetValue(recName, t) Then Return t
            Dim d As TableDef = Def(recName)
            If d Is Nothing Then Throw New InvalidOperationException("The server keeps no table " & recName)
            t = New RecordTable(d, folder)
            _loaded(recName) = t
            Return t
        End Function

        ''' <summary>Forgets the loaded tables (they are read again from the data folder).</summary>
        Public Shared Sub Reset()
            _loaded.Clear()
            _loadedFolder = Nothing
        End Sub

    End Class

End Namespace
