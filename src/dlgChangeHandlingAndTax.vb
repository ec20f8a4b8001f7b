''' <summary>
''' A modal dialog asks whether to recalculate handling and tax. The caller passes a response object
''' whose two flags decide which checkboxes are enabled; both boxes always start unchecked. When OK
''' is clicked, the checkbox states are written back into that same object, and the caller reads it
''' after the dialog closes. If the dialog closes any other way, the object keeps its incoming
''' flags.
''' </summary>
Public Class dlgChangeHandlingAndTax

    ''' <summary>
    ''' Used both ways: as input, its flags say which options are offered; as output, they hold the
    ''' user's choices.
    ''' </summary>
    Public Class HandlingAndTaxRecalculateResponse
        Public RecalculateHandling As Boolean
        Public RecalculateTax As Boolean

        Public Sub New(ByVal recalcHandling As Boolean, ByVal recalcTax As Boolean)
            Me.RecalculateHandling = recalcHandling
            Me.RecalculateTax = recalcTax
        End Sub
    End Class

#Region "DataMembers"
    Private _currHandlingAndTaxRecalculateInfo As HandlingAndTaxRecalculateResponse
#End Region

#Region "Functions"
    Public Sub LaunchDialog(ByVal sender As Object, ByVal e As System.EventArgs, ByRef info As HandlingAndTaxRecalculateResponse)
        Me.CurrHandlingAndTaxRecalculateInfo = info
        Me.DisplayData()
        Dim formSender As Form = TryCast(sender, Form)
        If formSender IsNot Nothing Then
            Dim receiptform As frmReceiptsInfo = TryCast(formSender, frmReceiptsInfo)
            If receiptform IsNot Nothing Then
                Dim offset As System.Drawing.Point = receiptform.Location
                Dim w As Integer = receiptform.txtHandlingCharge.Left
                Dim h As Integer = receiptform.Label11.Top
                ' Places the dialog below the handling-charge area of the receipt form; e.g. form
                ' at (100,50), field Left 200, label Top 300 and Height 13 gives (315,468).
                Me.Location = New System.Drawing.Point((receiptform.Location.X + w) + 15, (receiptform.Location.Y + h) + receiptform.Label11.Height + 105)


            End If
            Me.ShowDialog(formSender)
        Else
            Me.ShowDialog()
        End If
    End Sub

    Private Sub DisplayData()
        ' If info is Nothing, the exception is swallowed here and the checkboxes keep their
        ' designer state.
        Try
            With chkRecalculateHandling
                .Checked = False
                .Enabled = CurrHandlingAndTaxRecalculateInfo.RecalculateHandling
            End With
            With chkRecalculateTax
                .Checked = False
                .Enabled = CurrHandlingAndTaxRecalculateInfo.RecalculateTax
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GetData()
        With CurrHandlingAndTaxRecalculateInfo
            ' A disabled box is always unchecked, so that option comes back False.
            .RecalculateHandling = chkRecalculateHandling.Checked
            .RecalculateTax = chkRecalculateTax.Checked
        End With
    End Sub

#End Region

#Region "Events"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' The object is updated before DialogResult is set, so the caller sees the new flags
            ' when ShowDialog returns.
            GetData()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Properties"
    Public Property CurrHandlingAndTaxRecalculateInfo() As HandlingAndTaxRecalculateResponse
        Get
            Return _currHandlingAndTaxRecalculateInfo
        End Get
        Set(value As HandlingAndTaxRecalculateResponse)
            _currHandlingAndTaxRecalculateInfo = value
        End Set
    End Property

#End Region
End Class
