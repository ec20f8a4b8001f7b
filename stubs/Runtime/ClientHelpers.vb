' Stand-in for the maker's framework: small client helpers of TELTANORSystem.TELTANORNetBase — ProcessPreset
' (a user's saved report criteria), LargeStringSaver (a setting too long for one settings entry), and the
' menu node's KeyCombination and QuickPeekManager.QUICK_PEEK.

Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' A user's saved criteria (presets) of a program: tag/value pairs kept per user, system, program,
    ''' district and sequence in PRESETS.txt of the data folder. AddBulkTagValue collects the pairs
    ''' (True starts a new set), SaveBulkTags writes them, GetBulkTags reads them back and BulkTagsValue
    ''' answers from what was read.
    ''' </summary>
    Public Class ProcessPreset

        Private ReadOnly _Tags As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _Order As New List(Of String)

        Private Shared ReadOnly Property PresetFile() As String
            Get
                Return Path.Combine(StandIns.Server.StoresServer.DataFolder, "PRESETS.txt")
            End Get
        End Property

        Private Shared Function KeyOf(ByVal systemCode As String, ByVal programCode As String, ByVal dist As String, ByVal seq As String) As String
            Return String.Join("|", New String() {TELTANORClass.UserName, Trim(If(systemCode, "")), Trim(If(programCode, "")), Trim(If(dist, "")), Trim(If(seq, "0001"))}).ToUpperInvariant()
        End Function

        ''' <summary>Adds (or replaces) one tag's value; startNew True first drops the pairs collected so far.</summary>
        Public Sub AddBulkTagValue(ByVal tag As String, ByVal value As Object, Optional ByVal startNew As Boolean = False)
            If startNew Then
                _Tags.Clear()
                _Order.Clear()
            End If
            Dim t As String = Trim(If(tag, ""))
            If Not _Tags.ContainsKey(t) Then _Order.Add(t)
            _Tags(t) = If(value Is Nothing, "", CStr(value))
        End Sub

        ''' <summary>The value read (or collected) for a tag, else defaultValue.</summary>
        Public Function BulkTagsValue(ByVal tag As String, Optional ByVal defaultValue As Object = "") As String
            Dim v As String = Nothing
            If _Tags.TryGetValue(Trim(If(tag, "")), v) Then Return v
            If defaultValue Is Nothing Then Return Nothing
            Return CStr(defaultValue)
        End Function

        ''' <summary>Reads the user's saved set of a program; False (and no pairs) when none is saved.</summary>
        Public Function GetBulkTags(ByVal systemCode As String, ByVal programCode As String, Optional ByVal dist As String = "", Optional ByVal seq As String = "0001") As Boolean
            _Tags.Clear()
            _Order.Clear()
            Dim key As String = KeyOf(systemCode, programCode, dist, seq) & vbTab
            If Not File.Exists(PresetFile) Then Return False
            For Each line As String In File.ReadAllLines(PresetFile)
                If Not line.StartsWith(key, StringComparison.Ordinal) Then Continue For
                For Each pair As String In line.Substring(key.Length).Split(ControlChars.Tab)
                    Dim i As Integer = pair.IndexOf("="c)
                    If i <= 0 Then Continue For
                    Dim t As String = Unescape(pair.Substring(0, i))
                    If Not _Tags.ContainsKey(t) Then _Order.Add(t)
                    _Tags(t) = Unescape(pair.Substring(i + 1))
                Next
                Return True
            Next
            Return False
        End Function

        ''' <summary>Writes the collected pairs as the user's saved set of a program.</summary>
        Public Sub SaveBulkTags(ByVal systemCode As String, ByVal programCode As String, Optional ByVal dist As String = "", Optional ByVal seq As String = "0001")
            Dim key As String = KeyOf(systemCode, programCode, dist, seq)
            Dim lines As New List(Of String)
            If File.Exists(PresetFile) Then
                For Each line As String In File.ReadAllLines(PresetFile)
                    If Not line.StartsWith(key & vbTab, StringComparison.Ordinal) Then lines.Add(line)
                Next
            End If
            Dim pairs As New List(Of String) From {key}
            For Each t As String In _Order
                pairs.Add(Escape(t) & "=" & Escape(_Tags(t)))
            Next
            lines.Add(String.Join(vbTab, pairs.ToArray()))
            Directory.CreateDirectory(Path.GetDirectoryName(PresetFile))
            File.WriteAllLines(PresetFile, lines.ToArray())
        End Sub

        Private Shared Function Escape(ByVal s As String) As String
            Return s.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace("=", "\e")
        End Function

        Private Shared Function Unescape(ByVal s As String) As String
            Dim sb As New Text.StringBuilder()
            Dim i As Integer = 0
            While i < s.Length
                If s(i) = "\"c AndAlso i + 1 < s.Length Then
                    Select Case s(i + 1)
                        Case "t"c : sb.Append(vbTab)
                        Case "r"c : sb.Append(vbCr)
                        Case "n"c : sb.Append(vbLf)
                        Case "e"c : sb.Append("="c)
                        Case Else : sb.Append(s(i + 1))
                    End Select
                    i += 2
                Else
                    sb.Append(s(i))
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

    End Class

    ''' <summary>
    ''' A setting of an application/module too long for one settings entry: kept as KEY, KEY1, KEY2 ...
    ''' in the settings service, read back joined.
    ''' </summary>
    Public Class LargeStringSaver

        Private ReadOnly _App As String
        Private ReadOnly _Module As String

        Public Sub New(ByVal app As String, ByVal moduleName As String)
            _App = app
            _Module = moduleName
        End Sub

        ''' <summary>The whole value of a large setting ("" when it is not set).</summary>
        Public Function RetrieveLargeStringSetting(ByVal section As String, ByVal key As String) As String
            Dim sb As New Text.StringBuilder(QSSXDSProxy.SettingValue(section, key, ""))
            Dim i As Integer = 1
            Do
                Dim part As String = QSSXDSProxy.SettingValue(section, key & CStr(i), "")
                If String.IsNullOrEmpty(part) Then Exit Do
                sb.Append(part)
                i += 1
            Loop
            Return sb.ToString()
        End Function

    End Class

    ''' <summary>A shortcut key of a menu node: the key and its modifiers.</summary>
    <Serializable()>
    Public Class KeyCombination
        Public Property KeyData As Keys = Keys.None
    End Class

    ''' <summary>Quick peeks (small previews) attached to a menu node.</summary>
    Public Class QuickPeekManager

        ''' <summary>One quick peek: its code and caption.</summary>
        <Serializable()>
        Public Structure QUICK_PEEK
            Public Code As String
            Public Caption As String
        End Structure

    End Class

End Namespace
