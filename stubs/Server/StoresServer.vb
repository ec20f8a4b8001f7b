' Stand-in for the stores server: takes each request message and returns the messages of its answer.
Imports System.IO

Namespace StandIns.Server

    ''' <summary>
    ''' The stores server stand-in. Handle collects the parts of a multi-part upload (01, 02...) per
    ''' socket and request until its 03 message, then hands the whole request to the handler of its
    ''' task module (one class per module: FastInit, FastAc, FastCm, FastStk, Proset, Jobs; the
    ''' transaction modules through Transactions.Handle).
    ''' </summary>
    Public Class StoresServer

        ''' <summary>The folder of the server's tables (command-line key DATA=, else "data" beside the program).</summary>
        Public Shared Property DataFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")

        Private Shared ReadOnly _pending As New Dictionary(Of String, List(Of ServerRequest))

        ''' <summary>Returns the messages that answer req, in order; none for the 01/02 parts of a multi-part upload.</summary>
        Public Shared Function Handle(ByVal req As ServerRequest) As List(Of ServerReply)
            Dim moduleName As String = ModuleOf(req)
            Dim code As RequestCode = RequestCodes.Find(moduleName, req.Cmd, req.Opt)
            Dim uploadKey As String = req.SocketName & "|" & moduleName & "|" & req.Cmd & "|" & req.Opt
            Dim parts As List(Of ServerRequest) = Nothing

            Select Case req.Status
                Case "01"
                    If code IsNot Nothing AndAlso code.Form = "1" Then
                        parts = New List(Of ServerRequest) From {req}
                    Else
                        _pending(uploadKey) = New List(Of ServerRequest) From {req}
                        Return New List(Of ServerReply)
                    End If
                Case "02"
                    If Not _pending.ContainsKey(uploadKey) Then _pending(uploadKey) = New List(Of ServerRequest)
                    _pending(uploadKey).Add(req)
                    Return New List(Of ServerReply)
                Case "03"
                    If _pending.TryGetValue(uploadKey, parts) Then
                        _pending.Remove(uploadKey)
                        parts.Add(req)
                    Else
                        ' A 03 with nothing pending (PerformBudgetCheckConsolidated sends its 03 twice)
                        ' is a whole request of its own and is answered like one.
                        parts = New List(Of ServerRequest) From {req}
                    End If
                Case Else
                    parts = New List(Of ServerRequest) From {req}
            End Select

            Dim c As New ServerCall(moduleName, code, parts)
            Try
                Return Dispatch(c)
            Catch ex As Exception
                Return c.Refused("Server error: " & ex.Message)
            End Try
        End Function

        ''' <summary>The task module; DeleteStockDescRecord sends with an empty task.</summary>
        Private Shared Function ModuleOf(ByVal req As ServerRequest) As String
            Dim m As String = If(req.ModuleName, "").Trim().ToUpperInvariant()
            If m.Length = 0 AndAlso req.Cmd = "06" AndAlso req.Opt = "04" Then Return "FASTSTK"
            Return m
        End Function

        ''' <summary>Hands the whole request to its module's handler.</summary>
        Private Shared Function Dispatch(ByVal c As ServerCall) As List(Of ServerReply)
            Transactions.EnsureTables()   ' the transaction tables (ISSUE, STORES_ORDER ...) are known to every module and job
            If c.Code IsNot Nothing AndAlso c.Code.IsJob Then Return Jobs.Handle(c)
            Select Case c.ModuleName
                Case "FASTISS", "FASTORD", "FASTRCT", "FASTCR", "FASTPL", "FASTADJ", "PORCV", "WARR"
                    ' The transaction modules (Transactions.vb and its module files).
                    Return Transactions.Handle(c)
            End Select
            If c.Code Is Nothing Then Return c.Refused(String.Format("Request {0} {1}/{2} not known to the server", c.ModuleName, c.Cmd, c.Opt))
            Select Case c.ModuleName
                Case "FASTINIT" : Return FastInit.Handle(c)
                Case "FASTAC" : Return FastAc.Handle(c)
                Case "FASTCM" : Return FastCm.Handle(c)
                Case "FASTSTK" : Return FastStk.Handle(c)
                Case "PROSET" : Return Proset.Handle(c)
            End Select
            Return c.Refused(String.Format("{0} {1}/{2} not served yet", c.ModuleName, c.Cmd, c.Opt))
        End Function

        ''' <summary>A file of the data folder.</summary>
        Public Shared Function DataFile(ByVal name As String) As String
            Return Path.Combine(DataFolder, name)
        End Function

    End Class

    ''' <summary>One whole request (its single message, or the messages of an upload) and the replies to it.</summary>
    Public Class ServerCall

        Public ReadOnly ModuleName As String
        Public ReadOnly Code As RequestCode
        Public ReadOnly Parts As List(Of ServerRequest)

        Public Sub New(ByVal moduleName As String, ByVal code As RequestCode, ByVal parts As List(Of ServerRequest))
            Me.ModuleName = moduleName : Me.Code = code : Me.Parts = parts
        End Sub

        ''' <summary>The first message (the single message, or the 01 header of an upload).</summary>
        Public ReadOnly Property First As ServerRequest
            Get
                Return Parts(0)
            End Get
        End Property

        Public ReadOnly Property Cmd As String
            Get
                Return First.Cmd
            End Get
        End Property

        Public ReadOnly Property Opt As String
            Get
                Return First.Opt
            End Get
        End Property

        ''' <summary>The client's server data type ("QDBI" or other), which record widths depend on.</summary>
        Public ReadOnly Property DataType As String
            Get
                Return If(String.IsNullOrEmpty(First.DataType), Rec.FileDataType, First.DataType)
            End Get
        End Property

        ''' <summary>The request text: the single message's, or the 02 data messages' joined.</summary>
        Public ReadOnly Property Message As String
            Get
                If Parts.Count = 1 Then Return If(First.Message, "")
                Return String.Concat(DataParts.Select(Function(p) If(p.Message, "")))
            End Get
        End Property

        ''' <summary>The 02 data messages of an upload.</summary>
        Public ReadOnly Property DataParts As List(Of ServerRequest)
            Get
                Return Parts.Where(Function(p) p.Status = "02").ToList()
            End Get
        End Property

        ''' <summary>The record name of the header (WAREHOUSE, STOCK ...).</summary>
        Public ReadOnly Property RecordName As String
            Get
                Return If(First.RecordName, "").Trim().ToUpperInvariant()
            End Get
        End Property

#Region "Replies"

        Public Function Reply(ByVal status As String, ByVal info As String, Optional ByVal numRecs As Integer = 0, Optional ByVal recSize As Integer = 0) As ServerReply
            Return New ServerReply With {.Cmd = Cmd, .Opt = Opt, .Status = status, .Info = If(info, ""), .NumRecs = numRecs, .RecSize = recSize}
        End Function

        ''' <summary>Status 03 with the body.</summary>
        Public Function Done(Optional ByVal info As String = "") As List(Of ServerReply)
            Return New List(Of ServerReply) From {Reply("03", info)}
        End Function

        ''' <summary>Status 04 with the reason.</summary>
        Public Function Refused(ByVal message As String) As List(Of ServerReply)
            Return New List(Of ServerReply) From {Reply("04", message)}
        End Function

        ''' <summary>Status 03 with records back to back (04 when there are none).</summary>
        Public Function DoneRecords(ByVal texts As IList(Of String), ByVal recSize As Integer, ByVal noneMessage As String) As List(Of ServerReply)
            If texts.Count = 0 Then Return Refused(noneMessage)
            Return New List(Of ServerReply) From {Reply("03", String.Concat(texts), texts.Count, recSize)}
        End Function

        ''' <summary>Packets for a client that reads them one by one: 01 (first), 02 per data text, then 03 (last).</summary>
        Public Function Packets(ByVal first As String, ByVal data As IList(Of String), ByVal last As String) As List(Of ServerReply)
            Dim r As New List(Of ServerReply) From {Reply("01", first)}
            For Each d As String In data
                r.Add(Reply("02", d))
            Next
            r.Add(Reply("03", last))
            Return r
        End Function

#End Region

#Region "Records"

        ''' <summary>The record's wire text for this client.</summary>
        Public Function Text(ByVal o As Object) As String
            Return Rec.ToText(o, DataType)
        End Function

        ''' <summary>A record of the table read from the client's text.</summary>
        Public Function Parse(ByVal table As RecordTable, ByVal s As String) As Object
            Return Rec.FromText(table.RecordType, s, DataType)
        End Function

        Public Function Size(ByVal table As RecordTable) As Integer
            Return Rec.Size(table.RecordType, DataType)
        End Function

        ''' <summary>Stamps the audit fields the record keeps (added or changed: date, operator, time).</summary>
        Public Shared Sub Stamp(ByRef o As Object, ByVal adding As Boolean)
            Dim now As Date = Date.Now
            If adding Then
                Rec.SetVal(o, "DateAdded", now.Date)
                Rec.SetVal(o, "OprIdAdd", AuditUser())
            End If
            Rec.SetVal(o, "DateChged", now.Date)
            Rec.SetVal(o, "OprIdChg", AuditUser())
            Rec.SetVal(o, "DateStamp", now.Date)
            If Rec.Has(o, "TimeStamp") Then
                Dim ts As Object = Rec.GetVal(o, "TimeStamp")
                If TypeOf ts Is Date Then Rec.SetVal(o, "TimeStamp", now) Else Rec.SetVal(o, "TimeStamp", now.ToString("HHmmssff"))
            End If
        End Sub

        ''' <summary>The signed-on user, as the audit fields keep it.</summary>
        Public Shared Function AuditUser() As String
            Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        End Function

#End Region

    End Class

End Namespace
