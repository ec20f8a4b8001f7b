' Stand-in for the stores server and the finance server: what the socket proxy stand-in hands
' the server stand-in, and what it gets back. Nothing here is the maker's code.
Namespace StandIns.Server

    ''' <summary>One message sent by the client through TELTANORSocketProxy.SendCommand.</summary>
    Public Class ServerRequest
        Public SocketName As String = ""          ' "" for the main socket, else the additional socket's name
        Public App As String = ""
        Public ModuleName As String = ""
        Public Task As String = ""
        Public Cmd As String = ""
        Public Opt As String = ""
        Public Status As String = ""
        Public Message As String = ""
        Public DatabaseName As String = ""
        Public RecordName As String = ""
        Public RecordSize As String = ""
        Public NumberOfRecords As String = ""
        Public MessParm_4_2 As String = ""
        Public DataType As String = ""            ' the proxy's ServerDataType ("QDBI" or other)
    End Class

    ''' <summary>One message of the answer, posted to the client's callbacks in order.</summary>
    Public Class ServerReply
        Public Cmd As String = ""
        Public Opt As String = ""
        Public Status As String = ""
        Public Info As String = ""
        Public NumRecs As Integer
        Public RecSize As Integer
    End Class

End Namespace
