' Stand-in for the stores server: takes each request message and returns the messages of its answer.
Namespace StandIns.Server

    Public Class StoresServer

        ''' <summary>The folder of the server's tables (command-line key DATA=, else "data" beside the program).</summary>
        Public Shared Property DataFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")

        ''' <summary>Returns the messages that answer req, in order; none for the 01/02 parts of a multi-part upload.</summary>
        Public Shared Function Handle(ByVal req As ServerRequest) As List(Of ServerReply)
            Dim r As New ServerReply With {.Cmd = req.Cmd, .Opt = req.Opt, .Status = "04", .Info = "Request not served"}
            Return New List(Of ServerReply) From {r}
        End Function

    End Class

End Namespace
