' Collects a cancel date and description in a dialog. OK closes it with DialogResult.OK only after
' both fields pass validation, and Cancel just closes the form. The constructor creates the status
' strip manager before clearing the form, and failed checks report through that strip and move
' focus to the offending field.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase.Diagnostics.Utilities
Imports VB = Microsoft.VisualBasic
Imports TELTANORSystem.GUI.Controls.CustomFormatting
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORApplicationEnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Public Class frmCancelWarrantInfo

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private Shared _theForm As frmCancelWarrantInfo

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        PerformStartupChores()

    End Sub

    ''' <summary>
    ''' Order matters here. The status strip manager must exist before ShowStatus is used, and the
    ''' masked-text-box date style is what lets ValidateData test MaskCompleted.
    ''' </summary>
    Private Sub PerformStartupChores()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.MaskedTextBox)
        _SSManager.SetUpStatusStrips(True, False, True, False, False, False, False, False, False, TELTANORStatusStripMode.Empty, DATA_FORM_MODE.ADD_MODE)
        ClearForm()

    End Sub

    Private Sub ClearForm()

        qdtCancelDate.ClearDate()
        txtCancelDesc.Clear()

    End Sub

    Private Sub ShowStatus(ByVal msg As String)

        _SSManager.setStatusMessage(msg)

    End Sub

    Private Function ValidateData() As Boolean

        ' A partly typed date leaves the mask incomplete and is rejected just like an empty one.
        If Not qdtCancelDate.MaskedTB.MaskCompleted Then
            ShowStatus("Please enter a cancel date.")
            qdtCancelDate.MaskedTB.Focus()
            Return False
        End If
        ' Trimming makes a description of only spaces count as empty.
        If txtCancelDesc.Text.Trim.Length = 0 Then
            ShowStatus("Please enter a cancel description.")
            txtCancelDesc.Focus()
            Return False
        End If
        Return True

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On failure the form stays open, showing the status message.
        If Not ValidateData() Then Return
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub frmCancelWarrantInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set on Shown because controls cannot take focus before the form is visible.
        qdtCancelDate.MaskedTB.Focus()
    End Sub
End Class
