' Stand-in for the stores server's PROSET module: per-user serialized objects (the shell's saved
' favourites), kept as files in the data folder's PROSET folder, one per user and key.
Imports System.IO

Namespace StandIns.Server

    ''' <summary>PROSET: retrieve (08/01) and save (08/02) a user's serialized object.</summary>
    Public NotInheritable Class Proset

        Private Sub New()
        End Sub

        ''' <summary>Chunk size of the 02 packets of a retrieve.</summary>
        Private Const CHUNK As Integer = 8000

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Code.Name
                Case "RetrieveSerializedObject" : Return Retrieve(c)
                Case "SaveSerializedObject" : Return Save(c)
            End Select
            Return c.Refused("Not served: " & c.Code.Name)
        End Function

        ''' <summary>
        ''' The file of the object named by a SYSCTL.D_SETTINGS record (user, application, module,
        ''' section and key; its Value is not part of the name).
        ''' </summary>
        Private Shared Function FileOf(ByVal settingsRecord As String) As String
            Dim keyText As String = ServerText.Cut(settingsRecord, 0, 146)
            Dim t As Type = Rec.FindType("SYSCTL", "D_SETTINGS")
            If t IsNot Nothing Then
                Dim o As Object = Rec.FromText(t, settingsRecord, Rec.FileDataType)
                keyText = Rec.Str(o, "UserId") & "_" & Rec.Str(o, "KeyAppId") & "_" & Rec.Str(o, "KeyModId") & "_" & Rec.Str(o, "KeySection") & "_" & Rec.Str(o, "KeyKey")
            End If
            Dim name As New String(keyText.Select(Function(ch) If(Char.IsLetterOrDigit(ch), ch, "_"c)).ToArray())
            Dim folder As String = StoresServer.DataFile("PROSET")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, name & ".dat")
        End Function

        ''' <summary>01, the object in 02 chunks (NumRecs 1 x RecSize = the chunk's length), 03; 04 when none is saved.</summary>
        Private Shared Function Retrieve(ByVal c As ServerCall) As List(Of ServerReply)
            Dim f As String = FileOf(c.First.Message)
            If Not File.Exists(f) Then Return c.Refused("No saved object")
            Dim value As String = File.ReadAllText(f, Text.Encoding.UTF8)
            Dim r As New List(Of ServerReply) From {c.Reply("01", "")}
            For i As Integer = 0 To value.Length - 1 Step CHUNK
                Dim part As String = value.Substring(i, Math.Min(CHUNK, value.Length - i))
                r.Add(c.Reply("02", part, 1, part.Length))
            Next
            r.Add(c.Reply("03", ""))
            Return r
        End Function

        ''' <summary>Keeps the 02 chunks of the upload as the object named by its 01 header; one 03 answers.</summary>
        Private Shared Function Save(ByVal c As ServerCall) As List(Of ServerReply)
            File.WriteAllText(FileOf(c.First.Message), c.Message, Text.Encoding.UTF8)
            Return c.Done("")
        End Function

    End Class

End Namespace
