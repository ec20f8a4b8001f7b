' Stand-in for the stores server's job requests (FASTRPT reports, pick-list generation and
' autofill, back-issue posting, global issue delete, FY1200 year end): each is answered with the
' next job number and kept in the data folder's job log (JOBLOG.txt); the pick-list, back-issue,
' issue-delete and year-end jobs do their work at once, the report host is not rebuilt.
Imports System.IO

Namespace StandIns.Server

    ''' <summary>Job requests: 01 received, 02 the job script, 03 the job number.</summary>
    Public NotInheritable Class Jobs

        Private Sub New()
        End Sub

        Private Shared ReadOnly Property JobLog As String
            Get
                Return StoresServer.DataFile("JOBLOG.txt")
            End Get
        End Property

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim script As New List(Of String)
            Dim prefix As String = ""
            Select Case c.Code.Name
                Case "RequestReport"
                    script.Add("REPORT " & ServerText.Cut(m, 11, 6).Trim() & "  STREAM " & ServerText.Cut(m, 11, 30).Trim())
                    script.Add("DISTRICT " & ServerText.Cut(m, 0, 3) & "  FY " & ServerText.Cut(m, 3, 4) & "  SITE " & ServerText.Cut(m, 7, 4))
                Case "GeneratePickList"
                    Dim dist As String = ServerText.Cut(m, 0, 3), fy As String = ServerText.Cut(m, 5, 4)
                    Dim pl As String = ServerText.Cut(m, 9, 6).Trim()
                    If ServerText.ToInt(pl) = 0 Then pl = ServerText.R0(FastCm.TakeNextNumber(dist, fy, "PL"), 6)
                    prefix = ServerText.R0(pl, 6)
                    script.Add("PICK LIST " & prefix & "  DISTRICT " & dist & "  WH " & ServerText.Cut(m, 3, 2) & "  FY " & fy)
                    script.Add("LINES ON PICK LIST: " & FastPl.GeneratePickList(m, prefix))
                Case "AutofillPickList"
                    script.Add("PICK-LIST LINES FILLED: " & FastPl.AutofillPickList(m))
                Case "AutoPostBI"
                    ' Report flag (149): 1 report only, 2 update and report.
                    If ServerText.Cut(m, 149, 1) = "2" Then script.Add("BACK-ISSUE LINES POSTED: " & FastIss.AutoPostBackIssues(m)) Else script.Add("REPORT ONLY: NO BACK ISSUES POSTED")
                Case "GlobalDeleteIssue"
                    ' Report flag (91): 1 report only, 2 update and report.
                    If ServerText.Cut(m, 91, 1) = "2" Then script.Add("ISSUES DELETED: " & FastIss.GlobalDeleteIssues(m)) Else script.Add("REPORT ONLY: NO ISSUES DELETED")
                Case "LaunchFYEndJobFY1200"
                    Dim dist As String = ServerText.Cut(m, 0, 3), wh As String = ServerText.Cut(m, 9, 2)
                    Dim fromFY As String = ServerText.Cut(m, 12, 4), toFY As String = ServerText.Cut(m, 16, 4)
                    script.Add("FY1200 YEAR END  DISTRICT " & dist & "  WH " & wh & "  FROM FY " & fromFY & "  TO FY " & toFY)
                    If ServerText.Cut(m, 11, 1) = "Y" Then
                        ' Processing option (20): 1 stock balances start at zero; initialize last vendor (21).
                        Dim n As Integer = FastCm.YearEnd(dist, wh, fromFY, toFY, False, ServerText.Cut(m, 20, 1) = "1", ServerText.Cut(m, 21, 1) = "Y")
                        script.Add("RECORDS GENERATED FOR FY " & toFY & ": " & n)
                    End If
                Case Else
                    script.Add(c.Code.Name.ToUpperInvariant() & "  DISTRICT " & ServerText.Cut(m, 0, 3))
            End Select
            Dim jobNo As String = Submit(c, m)
            script.Insert(0, "JOB " & jobNo & "  " & c.ModuleName & " " & c.Cmd & "/" & c.Opt & "  SUBMITTED " & Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim width As Integer = If(c.DataType = "QDBI", 128, 72)
            Dim text As String = String.Concat(script.Select(Function(s) ServerText.L(s, width)))
            Return c.Packets("Request received", New String() {text}, prefix & jobNo)
        End Function

        ''' <summary>Appends the request to the job log and returns its job number (the last one + 1).</summary>
        Public Shared Function Submit(ByVal c As ServerCall, ByVal request As String) As String
            Dim last As Integer = 0
            If File.Exists(JobLog) Then
                For Each line As String In File.ReadAllLines(JobLog)
                    Dim bar As Integer = line.IndexOf("|"c)
                    If bar > 0 Then last = Math.Max(last, ServerText.ToInt(line.Substring(0, bar)))
                Next
            End If
            Dim jobNo As String = ServerText.R0(last + 1, 6)
            File.AppendAllText(JobLog, jobNo & "|" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "|" & c.ModuleName & " " & c.Cmd & "/" & c.Opt & "|" & c.Code.Name & "|" & request.Replace(vbCr, " ").Replace(vbLf, " ") & Environment.NewLine)
            Return jobNo
        End Function

    End Class

End Namespace
