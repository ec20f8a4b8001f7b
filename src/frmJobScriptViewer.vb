''' <summary>
''' Shows the job number and the job script lines that the server returned for a report request.
''' </summary>
Public Class frmJobScriptViewer

    ''' <summary>
    ''' Opens a viewer on the job of the last request of owner. Each call opens its own window, so
    ''' two report forms can show their jobs side by side.
    ''' </summary>
    Public Shared Sub DisplayJobScript(owner As Form, jobNumber As String, jobScript As System.Text.StringBuilder)
        Dim viewer As New frmJobScriptViewer
        viewer.ShowJob(jobNumber, jobScript)
        If owner IsNot Nothing AndAlso Not owner.IsDisposed Then
            viewer.Show(owner)
        Else
            viewer.Show()
        End If
    End Sub

    Private Sub ShowJob(jobNumber As String, jobScript As System.Text.StringBuilder)
        Dim jobNo As String = If(jobNumber, String.Empty).Trim
        lblJobNumber.Text = "Job No: " & jobNo
        Me.Text = "Job script - " & jobNo
        If jobScript Is Nothing OrElse jobScript.Length = 0 Then
            txtJobScript.Text = "(the server returned no script lines for this job)"
        Else
            txtJobScript.Text = jobScript.ToString
        End If
        txtJobScript.SelectionStart = 0
        txtJobScript.SelectionLength = 0
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
