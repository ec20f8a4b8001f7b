' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.SaveCustomSettings, which keeps the
' position and size of a user's forms in a settings file (FORMSETTINGS.txt in the data folder).

Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' Keeps form geometry per user and form: FORMSETTINGS.txt in the data folder, one
    ''' USER|FORM|SUFFIX|left|top|width|height|state a line.
    ''' </summary>
    Public Class SaveCustomSettings

        Private Shared ReadOnly Property SettingsFile() As String
            Get
                Return Path.Combine(StandIns.Server.StoresServer.DataFolder, "FORMSETTINGS.txt")
            End Get
        End Property

        Private Shared Function KeyOf(ByVal theForm As Form, ByVal suffix As String) As String
            Return TELTANORClass.UserName & "|" & theForm.Name & "|" & If(suffix, "").Trim()
        End Function

        ''' <summary>
        ''' Puts the form where the user left it; without a saved entry it gets the default size, centred.
        ''' </summary>
        Public Shared Sub LoadFormSettings(ByVal theForm As Form, ByVal defaultWidth As Integer, ByVal defaultHeight As Integer, ByVal suffix As String)
            If theForm Is Nothing Then Exit Sub
            Dim key As String = KeyOf(theForm, suffix) & "|"
            Dim saved As String = Nothing
            If File.Exists(SettingsFile) Then
                For Each line As String In File.ReadAllLines(SettingsFile)
                    If line.StartsWith(key, StringComparison.OrdinalIgnoreCase) Then saved = line.Substring(key.Length)
                Next
            End If
            If saved Is Nothing Then
                theForm.StartPosition = FormStartPosition.CenterScreen
                theForm.Size = New Size(defaultWidth, defaultHeight)
                Exit Sub
            End If
            Dim p As String() = saved.Split("|"c)
            If p.Length < 5 Then Exit Sub
            Dim bounds As New Rectangle(CInt(Val(p(0))), CInt(Val(p(1))), CInt(Val(p(2))), CInt(Val(p(3))))
            ' A window saved on a screen that is gone opens centred on this one.
            Dim onScreen As Boolean = Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(bounds))
            If onScreen Then
                theForm.StartPosition = FormStartPosition.Manual
                theForm.Bounds = bounds
            Else
                theForm.StartPosition = FormStartPosition.CenterScreen
                theForm.Size = bounds.Size
            End If
            If p(4).Trim() = CStr(CInt(FormWindowState.Maximized)) Then theForm.WindowState = FormWindowState.Maximized
        End Sub

        ''' <summary>Writes the form's position, size and state for the user.</summary>
        Public Shared Sub SaveFormSettings(ByVal theForm As Form, ByVal suffix As String)
            If theForm Is Nothing Then Exit Sub
            Dim key As String = KeyOf(theForm, suffix)
            Dim b As Rectangle = If(theForm.WindowState = FormWindowState.Normal, theForm.Bounds, theForm.RestoreBounds)
            Dim state As Integer = CInt(If(theForm.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal))
            Dim lines As New List(Of String)
            If File.Exists(SettingsFile) Then
                For Each line As String In File.ReadAllLines(SettingsFile)
                    If Not line.StartsWith(key & "|", StringComparison.OrdinalIgnoreCase) Then lines.Add(line)
                Next
            End If
            lines.Add(String.Join("|", New String() {key, CStr(b.Left), CStr(b.Top), CStr(b.Width), CStr(b.Height), CStr(state)}))
            Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
            File.WriteAllLines(SettingsFile, lines.ToArray())
        End Sub

    End Class

End Namespace
