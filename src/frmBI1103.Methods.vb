' Drives the BI1103 report request form, where the user picks a warehouse, fiscal year and title,
' then either a date range (report type 1) or an issue-number range (type 2), plus a sort order.
' Submitting runs SaveData, which calls ValidateData. ValidateData calls GetData to copy the
' controls into the CurrXxx properties and build a fresh BI1103RequestParms, so checks and request
' always match the screen. The response from ReportLauncher.RequestReport is kept for the status
' bar and the job-script viewer. Toolbar buttons and their menu twins share one click handler, and
' another handler keeps each menu item's Enabled state in step with its button.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmBI1103

    ''' <summary>
    ''' Resets every input to its defaults; used at startup and by the Undo and Reset commands. Any
    ''' exception ends the reset at that step and is discarded, leaving the later fields as they
    ''' were.
    ''' </summary>
    Public Overrides Sub ClearForm()

        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            ' Index 0 raises SelectedIndexChanged, which switches the form into date mode, hides
            ' the issue-number boxes and clears the dates. The combo must already be filled by
            ' PopulateReportTypes, or this assignment throws.
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both overloads just close the form; the caller argument is ignored.
    ''' </summary>
    Public Overloads Overrides Sub CloseForm()
        Me.Close()
    End Sub
    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

#Region " IDataHandler interface methods "

    ''' <summary>
    ''' The form has nothing to delete; Nothing converts to False for a Boolean, so both overloads
    ''' return False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        DeleteData = Nothing
    End Function
    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        DeleteData = Nothing
    End Function
    Public Overrides Sub DisplayData()

    End Sub
    Public Overrides Sub DisplayData(ByVal data As Object)

    End Sub
    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into the CurrXxx properties and builds a new CurrReportReqParms from them,
    ''' with the user's UserDiNo as the first argument. ValidateData calls this, so every validation
    ''' and submit works from a fresh snapshot.
    ''' </summary>
    Public Overrides Sub GetData()

        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        ' The combo's tag, not its index, decides the mode. Tag "1" (index 0) takes the dates and
        ' any other tag takes the issue numbers. The unused pair is set to Nothing (Date.MinValue
        ' for the dates), so the request carries only one kind of range.
        CurrReportType = CStr(GetSelectedListItemTag(cmbReportType))
        ' Handle here the inclusion of from & to parameters, depending on each business case
        If CurrReportType = "1" Then
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrOrderNoFrom = Nothing
            CurrOrderNoTo = Nothing
        Else
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrOrderNoFrom = txtOrderNoFrom.Text
            CurrOrderNoTo = txtOrderNoTo.Text
        End If


        CurrSortBy = CStr(GetSelectedListItemTag(cmbSortBy))

        ' No siteNumber is passed, so the request gets the constructor's default site number.
        CurrReportReqParms = New BI1103RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, CurrOrderNoFrom, CurrOrderNoTo, CurrReportType, CurrSortBy)

    End Sub
    Public Overloads Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub
    ''' <summary>
    ''' The getter returns Nothing, which for a Color is Color.Empty, and assignments are discarded.
    ''' </summary>
    Public Overrides Property HatchColor As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Validation runs GetData first, so CurrReportReqParms is rebuilt before it is sent. On any
    ''' failed check the form stays open with a status message and nothing is requested. The
    ''' response's text goes to the status bar and its IsOK flag is the result.
    ''' </summary>
    Public Overloads Overrides Function SaveData() As Boolean

        If Not ValidateData() Then Return False ' Go back to the form

        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

        DisplayStatus(CurrReportRequestResponse.ToString)

        Return CurrReportRequestResponse.IsOK

    End Function


    Public Overloads Overrides Function SaveData(ByVal data As Object) As Boolean

        Return SaveData()

    End Function
    Public Overrides Sub SetFormMode()

    End Sub
    Public Overrides Sub SetFormMode(mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
    ''' <summary>
    ''' Checks the request in a fixed order and stops at the first problem, showing a message and
    ''' focusing the control to correct. The warehouse is always required; the other checks depend
    ''' on the report type.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        GetData()

        With CurrReportReqParms


            ' Validate warehouse: must be informed
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            End If

            ' If report type = 1 then validate dates
            If .ReportType = "1" Then
                ' Uses the form's CurrStartDate and CurrEndDate, which GetData has just copied
                ' into the request, so they hold the same values as .StartDate and .EndDate.
                If isZeroDate(CurrStartDate) Then
                    DisplayStatus("Please enter the 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If

                If isZeroDate(CurrEndDate) Then
                    DisplayStatus("Please enter the 'Ending date'")
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                End If

                ' Equal dates pass; only an end date strictly before the start fails, and focus
                ' goes to the start date.
                If CurrEndDate < CurrStartDate Then
                    DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else

                ' If report type <> 1 then validate order # from & to
                If String.IsNullOrEmpty(Trim(.OrderNoFrom)) Then
                    DisplayStatus("Please enter 'Issue number from'")
                    txtOrderNoFrom.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(Trim(.OrderNoTo)) Then
                    DisplayStatus("Please enter 'Issue number to'")
                    txtOrderNoTo.Focus()
                    Return False
                End If

                ' Val reads the leading number, so From "95" and To "120" pass because 120 is not
                ' below 95, even though "120" sorts before "95" as text. Text with no leading
                ' digits reads as 0.
                If Val(.OrderNoTo) < Val(.OrderNoFrom) Then
                    DisplayStatus("'Issue number from' should be less than 'Issue number to'")
                    txtOrderNoFrom.Focus()
                    Return False
                End If

            End If

        End With

        Return True

    End Function

    Public Overloads Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function


    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str

    End Sub
#End Region


    ''' <summary>
    ''' Index 0 is date mode: the issue boxes are hidden, the date pickers are shown in text-box
    ''' style, and Label2 reads "Date from:". Any other index hides the dates, shows the issue boxes
    ''' and relabels Label2 "Issue no from:". Both branches clear the order numbers and dates, so
    ''' switching type discards what was typed. Index -1 changes nothing.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        ' In order to handle difference business cases and other new business logic,
        ' I must make this part of the report more flexible

        With cmbReportType
            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    txtOrderNoFrom.Clear()
                    txtOrderNoFrom.Visible = False
                    txtOrderNoTo.Clear()
                    txtOrderNoTo.Visible = False
                    qdtStartDate.Visible = True
                    qdtEndDate.Visible = True
                    qdtStartDate.Style = TELTANOREnumerations.TELTANORDatePickerStyle.TextBox
                    qdtEndDate.Style = TELTANOREnumerations.TELTANORDatePickerStyle.TextBox
                    ClearDatesOnForm(Me)
                    Label2.Text = "Date from:"
                Else
                    txtOrderNoFrom.Clear()
                    txtOrderNoFrom.Visible = True
                    txtOrderNoTo.Clear()
                    txtOrderNoTo.Visible = True
                    ClearDatesOnForm(Me)
                    qdtStartDate.Visible = False
                    qdtEndDate.Visible = False
                    Label2.Text = "Issue no from:"
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Warehouse and fiscal year share this handler; both order-number boxes share the next one,
    ''' with a different argument to ValidateNumericValues.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As System.EventArgs) _
        Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)

    End Sub
    Private Sub txtOrderNoFrom_Validated(sender As Object, e As System.EventArgs) _
        Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

#Region " Central event handling for toolstrip and menu strip items "

    ''' <summary>
    ''' Gives the toolstrip focus when the mouse enters it; any exception is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts on the first keyword, in the order tested, that the item's Name contains, so a button
    ''' and its menu twin (tsbX/tsmX) run the same action. A new item name must not contain an
    ''' earlier keyword, or it will run that action instead; a name with no keyword does nothing.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, _
        tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsbSubmitJob.Click _
        , tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click _
        , tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmSubmitJob.Click, tsmClose.Click

        If sender Is Nothing Then Exit Sub

        Dim tsi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsi IsNot Nothing Then
            Dim itemName As String = tsi.Name
            If itemName.Contains("Submit") Then
                SubmitJob(sender, e)
            ElseIf itemName.Contains("Status") Then
                TELTANORGlobal.ShowStatus("Client server activity")
            ElseIf itemName.Contains("JobScript") Then
                ' CurrReportRequestResponse stays Nothing until the first submit, so the viewer
                ' only opens after a job has been requested.
                If Not CurrReportRequestResponse Is Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If
            ElseIf itemName.Contains("Retain") Then
                ' Retain parameters and Clear on exit are mutually exclusive: checking either
                ' unchecks the other, while unchecking leaves the other as it is.
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
            ElseIf itemName.Contains("ClearOnExit") Then
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
            ElseIf itemName.Contains("SaveReportPreset") Then
                ' Saving a preset also turns Clear on exit off.
                tsmClearOnExit.Checked = False
                SavePresets()
            ElseIf itemName.Contains("RetrieveReportPreset") Then
                LoadPresets()
            ElseIf itemName.Contains("Print") Then
                TELTANORFormPrinter.PrintForm(Me, True, True)
            ElseIf itemName.Contains("Undo") Then
                ' Undo and Reset both restore the defaults through ClearForm.
                ClearForm()
            ElseIf itemName.Contains("Reset") Then
                ClearForm()
            ElseIf itemName.Contains("Close") Then
                CloseForm(Me)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item with the same name after its
    ''' prefix, e.g. tsbSubmitJob to tsmSubmitJob. This way SubmitJob's disabling of the button also
    ''' greys out the menu command.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As System.EventArgs) _
        Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged _
        , tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)

        Dim mnuName As String = "tsm" & tsb.Name.Substring(3)

        Dim tsmi As ToolStripMenuItem = Nothing

        ' Searches the drop-down of each top-level menu. A top-level item that is not a
        ' ToolStripMenuItem makes the cast throw and is skipped, and a menu without that name
        ' yields Nothing.
        For ndx As Integer = 0 To MenuStrip1.Items.Count - 1

            Try
                tsmi = CType(CType(MenuStrip1.Items(ndx), ToolStripMenuItem).DropDownItems(mnuName), ToolStripMenuItem)

            Catch ex As Exception
                Continue For
            End Try
            If Not tsmi Is Nothing Then tsmi.Enabled = tsb.Enabled

        Next


    End Sub

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Undo is hidden on both the toolbar and the menu; its action is the same as Reset.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub frmBI1103_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmBI1103_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any key press the form receives clears the status message.
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub
End Class
