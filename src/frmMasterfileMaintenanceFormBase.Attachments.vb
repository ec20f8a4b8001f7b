' Opens the attachment tool for the form's selected record, with the toolbar button and the menu
' item sharing one handler. The handler reads launch info from GetAttachmentLaunchInfo, checks the
' code and dist, and passes them with _CurrAttachmentDocType to AttachmentsManager under a wait
' cursor.
Imports QSSNETBase
Imports TELTANORSystem.WCFServices.Wrappers
Partial Public Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form

    Public Enum InstaprintSettings
        NeverInstaprint = 0
        AskBeforeInstaprint = 1
        AlwaysInstaprint = 2
    End Enum
    Private Sub tsbAttachments_Click(sender As Object, e As EventArgs) Handles tsbAttachments.Click, tsmAttachments.Click
        Try
            ' Ignores the click while the form shows a wait cursor.
            If Me.Cursor = Cursors.WaitCursor Then Return
            Dim oArgs As AttachmentsManager.AttachmentLaunchInfo = GetAttachmentLaunchInfo()
            ' The code must be non-empty and numeric, so a code such as "12A" only shows a status
            ' message.
            If String.IsNullOrEmpty(oArgs.Code) OrElse Not IsNumeric(oArgs.Code) Then
                DisplayStatus("No record selected")
                Return
            End If
            Cursor = Cursors.WaitCursor
            Dim sDist As String = oArgs.Dist
            Dim sCode As String = oArgs.Code
            Dim sFY As String = oArgs.FY
            If String.IsNullOrWhiteSpace(sDist) Then
                DisplayStatus("The Dist # could not be resolved.")
                Return
            End If
            If String.IsNullOrWhiteSpace(sCode) Then
                DisplayStatus("The Code # could not be resolved.")
                Return
            End If
            AttachmentsManager.LaunchAttachmentTool(_CurrAttachmentDocType, sDist, sFY, sCode)
        Catch ex As Exception
            DisplayStatus("The attachments could not be opened: " & ex.Message)
        Finally
            ' Runs on every exit, including the early returns and caught errors, so the cursor
            ' goes back to default.
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
