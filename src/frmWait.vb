''' <summary>
''' Small window shown while the program loads something that takes a while. It is used through
''' its default instance: callers set WaitMessage, Show it, and Close it when done.
''' </summary>
Public Class frmWait

    ''' <summary>
    ''' The text shown in the window. Setting it repaints at once, so the text is current even
    ''' while the caller keeps the message loop busy.
    ''' </summary>
    Public Property WaitMessage As String
        Get
            Return lblWaitMessage.Text
        End Get
        Set(value As String)
            lblWaitMessage.Text = value
            If Me.Visible Then
                lblWaitMessage.Refresh()
            End If
        End Set
    End Property

    Private Sub frmWait_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

End Class
