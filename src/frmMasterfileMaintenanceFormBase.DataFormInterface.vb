' Gives each masterfile maintenance form its shared behaviour: the IDataForm members, switching
' between add, change and inspect modes, toolbar and menu wiring, and a shared registry of open
' screens. Each form is keyed by its trimmed record name plus its mode name. Shown adds that key
' to LoadedMaintenanceFormsDictionary and FormClosed removes it, and both also switch off or
' restore the Add, Change or Inspect button on other open screens for the same record. A mode
' change goes through the Mode setter, which asks IsOKToChangeMode before SetFormMode resets
' controls and buttons, and enabled changes on tool strip buttons are copied onto the like-named
' main menu items. Most toolbar and menu clicks go through one dispatcher that chooses by item
' name, and several of the methods it reaches are overridable stubs that do nothing or return
' False until a derived form overrides them.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.ToolStripMenuItem
Imports DBAccess = TELTANORSystem.TELTANORNetBase.TELTANORDataAccess
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports SysConstants = TELTANORSystem.ConstantsAndStructures.TELTANORConstantsAndVariables


Partial Public Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region " Fields and Properties "

#End Region

#Region " MDIChild form support methods "
    ''' <summary>
    ''' The key matches the one the ID property builds, e.g. a RecordName of " Stock " in DATA_ADD
    ''' gives "Stock.DATA_ADD". A Nothing record counts as no screen loaded.
    ''' </summary>
    Public Shared Function IsMaintenanceScreenLoadedForMasterfile(ByVal rec As MasterfileRecordBase,
                                                                  ByVal mode As DATA_FORM_MODE) As Boolean
        If rec Is Nothing Then Return False

        Dim id As String = String.Concat(Trim(rec.RecordName), ".", mode.ToString)

        If String.IsNullOrEmpty(id) Then Return False

        Return LoadedMaintenanceFormsDictionary.ContainsKey(id)
    End Function

    ''' <summary>
    ''' Uses the same key as IsMaintenanceScreenLoadedForMasterfile and returns the registered form,
    ''' or Nothing when no screen is registered for that record and mode.
    ''' </summary>
    Public Shared Function GetMaintenanceScreenLoadedForMasterfile(ByVal rec As MasterfileRecordBase,
                                                                   ByVal mode As DATA_FORM_MODE) _
    As frmMasterfileMaintenanceFormBase
        If rec Is Nothing Then Return Nothing

        Dim id As String = String.Concat(Trim(rec.RecordName), ".", mode.ToString)

        If String.IsNullOrEmpty(id) Then Return Nothing

        If LoadedMaintenanceFormsDictionary.ContainsKey(id) Then
            Return LoadedMaintenanceFormsDictionary(id)
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region " TextBox numeric validation "
    ''' <summary>
    ''' The sender must be a TELTANORTextBox, because any other type makes the cast throw. Read-only
    ''' boxes keep their text as typed.
    ''' </summary>
    Protected Sub HandleNumericFieldsValidating(sender As Object, e As CancelEventArgs)
        If sender Is Nothing Then Exit Sub

        Dim currsender As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)

        If Not currsender.Editable Then Exit Sub

        ' Only the TELTANORNumeric and Money content specs are handled; boxes with any other spec
        ' keep their text as typed.
        If currsender.ContentSpec = TELTANORTextSpec.TELTANORNumeric OrElse
           currsender.ContentSpec = TELTANORTextSpec.Money Then
            ' Blank or whitespace-only text is cleared instead of being passed to the formatter,
            ' so an emptied numeric box stays empty.
            If String.IsNullOrEmpty(Trim(currsender.Text)) Then
                currsender.Clear()
            Else
                If currsender.ContentSpec = TELTANORTextSpec.Money Then
                    ' Money boxes pass their MoneyPrecision and True, while plain numeric boxes
                    ' pass 0 and False. Both pass MaxLength, and the formatter's result replaces
                    ' the box text.
                    currsender.Text = GetFormattedNumericValue(currsender.Text,
                                                               currsender.MoneyPrecision,
                                                               currsender.MaxLength, True)
                Else
                    ' Handle unsigned integer
                    currsender.Text = GetFormattedNumericValue(currsender.Text, 0, currsender.MaxLength, False)
                End If
            End If
        End If
    End Sub
#End Region

#Region " Toolbar and main menu support methods "
    ''' <summary>
    ''' Every item in this Handles list shares one handler that forwards to HandleMenuItemClick,
    ''' which picks the action from the item's Name. A new item therefore needs a name containing a
    ''' recognised word as well as an entry here.
    ''' </summary>
    Private Sub CentralMenuClickHandler(sender As Object, e As EventArgs) _
    Handles tsbDelete.Click, tsbExit.Click, tsbPrintScreen.Click, tsmExit.Click, tsmChange.Click, tsmClearScreen.Click,
            tsmSaveAndStay.Click, tsmInstaPrint.Click, tsbSaveAndReturn.Click, tsbSaveAndNext.Click,
            tsmSaveAndReturn.Click, tsmSaveAndNext.Click, tsmBatchPreview.Click, tsbAddBatch.Click,
            tsmAddBatch.Click, tsbBatchPreview.Click, tsbInspect.Click, tsbAdd.Click, tsbChange.Click,
            tsbInstaPrint.Click, tsbClearScreen.Click, tsbFirst.Click, tsbNext.Click, tsbLast.Click,
            tsbPrevious.Click, tsbSaveAndStay.Click, tsmInspect.Click, tsmAdd.Click, tsmDelete.Click, tsmFirst.Click,
            tsmLast.Click, tsmNext.Click, tsmPrevious.Click, tsmStockLookup.Click, tsmInspectStock.Click,
            tsmTrackStock.Click, tsbInspectStock.Click, tsbTrackStock.Click, tsmOutputReceiptDetailsGrid.Click,
            tsmOutputOrderItemsGrid.Click, tsmAddItem.Click, tsmClearItem.Click, tsmCopyDefaultAcct.Click,
            tsmReceiveAll.Click, tsmClearUnsavedIssueItems.Click, tsmRemoveIssueItemLine.Click,
            tsmGridOutput.Click, tsmIssueItemGridOutput.Click, tsbRestoreDefaultColumnOrder.Click,
            tsmRestoreDefaultColumnOrder.Click, tsbResetCreditCheckBoxes.Click, tsmResetCreditCheckBoxes.Click,
            tsmPrintScreen.Click, tsbGridOutput.Click, tsmAutoCopyDefaultAccount.Click, tsmShowStatus.Click
        HandleMenuItemClick(sender, e)
    End Sub

    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
    Handles tsbDelete.EnabledChanged, tsbResetCreditCheckBoxes.EnabledChanged, tsbRestoreDefaultColumnOrder.EnabledChanged,
            tsbGridOutput.EnabledChanged, tsbTrackStock.EnabledChanged, tsbInspectStock.EnabledChanged, tsbSaveAndReturn.EnabledChanged,
            tsbClearScreen.EnabledChanged, tsbChange.EnabledChanged, tsbAdd.EnabledChanged, tsbInspect.EnabledChanged, tsbLast.EnabledChanged, tsbNext.EnabledChanged,
            tsbPrevious.EnabledChanged, tsbFirst.EnabledChanged, tsbSaveAndStay.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbExit.EnabledChanged, tsbSaveAndNext.EnabledChanged
        If sender Is Nothing Then Exit Sub

        ' WE are only concerned with the main menu items that have a matching tool strip button, so
        ' any other item will throw an exception when we try to 
        Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
        ' The menu item name is built by swapping the three-letter prefix, e.g. tsbSaveAndStay
        ' becomes tsmSaveAndStay, so a button is mirrored only onto a menu item named this way.
        Dim matchingItemName As String = "tsm" & tsb.Name.Substring(3)
        Dim menuItem As ToolStripMenuItem = Nothing

        Try
            ' Only the drop-down list of each top-level menu is searched, one level deep. A
            ' top-level entry that is not a ToolStripMenuItem makes the cast throw, and that entry
            ' is skipped.
            For count As Integer = 0 To msMain.Items.Count() - 1
                Try
                    ' A keyed lookup on DropDownItems yields Nothing when no item has that name,
                    ' and the check below skips that case.
                    menuItem = DirectCast(DirectCast(msMain.Items(count), ToolStripMenuItem).DropDownItems(matchingItemName), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If menuItem IsNot Nothing Then
                    ' SetFormMode and EnableDisableControls set only the tsb buttons, so this copy
                    ' is what keeps the main menu's enabled states in step with the toolbar.
                    menuItem.Enabled = tsb.Enabled
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleMenuItemClick(sender As Object, e As EventArgs)
        If sender Is Nothing Then Exit Sub

        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)

        If item Is Nothing Then Exit Sub

        Dim buttonTextToDetermineClickedItem As String = item.Name

        ' Each test is a substring check on the item Name, and the first match wins, so the order
        ' matters. Longer names are tested before the words they contain: InspectStock before
        ' Inspect, AddBatch and AddItem before Add, IssueItemGridOutput before GridOutput, and
        ' SaveAndNext before Next. A name that contains none of these words does nothing.
        If buttonTextToDetermineClickedItem.Contains("PrintScreen") Then
            TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf buttonTextToDetermineClickedItem.Contains("InstaPrint") Then
            InstaPrint(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("BatchPreview") Then
            LaunchPreview(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("IssueItemGridOutput") Then
            IssueOrOrderItemGridOutput(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("GridOutput") Then
            GridOutput(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("Status") Then
            ' tsmShowStatus reaches this branch through the word "Status".
            ShowStatus("Client server activity")
        ElseIf buttonTextToDetermineClickedItem.Contains("ClearScreen") Then
            ClearForm()
        ElseIf buttonTextToDetermineClickedItem.Contains("ReceiveAll") Then
            ReceiveAllItemsInFull(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("ResetCreditCheckBoxes") Then
            ResetCreditCheckBoxes(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("InspectStock") Then
            InspectStockItem(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("StockLookup") Then
            LookupStockItem(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("AddBatch") Then
            AddBatch(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("RestoreDefaultColumnOrder") Then
            RestoreDefaultColumnOrder(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("AddItem") Then
            AddIssueOrOrderItem(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("ClearItem") Then
            ClearIssueOrOrderItemInfo(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("CopyDefaultAcct") Then
            CopyDefaultAccount(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("AutoCopyDefaultAccount") Then
            AutoCopyDefaultAccount(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("RemoveIssueItemLine") Then
            RemoveIssueOrOrderItemLine(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("ClearUnsavedIssueItems") Then
            ClearUnsavedIssueOrOrderItems(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("Add") Then
            ' This branch is reached only by names with no longer word tested above, such as
            ' tsbAdd and tsmAdd.
            ChangeFormModeOrMerge(DATA_FORM_MODE.DATA_ADD)
        ElseIf buttonTextToDetermineClickedItem.Contains("Inspect") Then
            ChangeFormModeOrMerge(DATA_FORM_MODE.DATA_INSPECT)
        ElseIf buttonTextToDetermineClickedItem.Contains("Change") Then
            ChangeFormModeOrMerge(DATA_FORM_MODE.DATA_CHANGE)
        ElseIf buttonTextToDetermineClickedItem.Contains("SaveAndStay") Then
            DisplayStatus("Validating and saving data. Please wait...")
            ' The result of SaveData is not used here, and the form stays open whether or not the
            ' save succeeds.
            SaveData()

        ElseIf buttonTextToDetermineClickedItem.Contains("SaveAndReturn") Then
            SaveAndReturn()

        ElseIf buttonTextToDetermineClickedItem.Contains("SaveAndNext") Then
            SaveAndNext()

        ElseIf buttonTextToDetermineClickedItem.Contains("Delete") Then
            ' The base DeleteData only asks for confirmation. The form closes only when DeleteData
            ' returns True.
            If DeleteData() Then CloseForm()

        ElseIf buttonTextToDetermineClickedItem.Contains("First") Then
            ' The full item name is passed on, so DoNavigation receives names such as "tsbFirst"
            ' or "tsmFirst" and must accept either prefix.
            DoNavigation(buttonTextToDetermineClickedItem)

        ElseIf buttonTextToDetermineClickedItem.Contains("Previous") Then
            DoNavigation(buttonTextToDetermineClickedItem)

        ElseIf buttonTextToDetermineClickedItem.Contains("Next") Then
            DoNavigation(buttonTextToDetermineClickedItem)

        ElseIf buttonTextToDetermineClickedItem.Contains("Last") Then
            DoNavigation(buttonTextToDetermineClickedItem)

        ElseIf buttonTextToDetermineClickedItem.Contains("Exit") Then
            ' Close raises FormClosing, where unsaved changes can be offered for saving or the
            ' close can be cancelled.
            Close()
        ElseIf buttonTextToDetermineClickedItem.Contains("TrackStock") Then
            TrackStockItem(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("OutputOrderItemsGrid") Then
            OutputOrderItemsGrid(sender, e)
        ElseIf buttonTextToDetermineClickedItem.Contains("OutputReceiptDetailsGrid") Then
            OutputReceiptDetailsGrid(sender, e)
        End If
    End Sub
#End Region

#Region " IDataForm support methods "

    ''' <summary>
    ''' clear the dirty flag to off
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        IsDirty = False
    End Sub

    Public Overridable Sub ClearForm() Implements IDataForm.ClearForm
        CurrControlsOnForm = getAllControlsOnForm(Me)

        If CurrControlsOnForm Is Nothing Then Exit Sub

        For Each ctl In CurrControlsOnForm
            ' Types are compared exactly with GetType, so a control of a class derived from one of
            ' these types is not cleared. Non-editable controls keep their values.
            If ctl.GetType Is GetType(TELTANORTextBox) Then
                With DirectCast(ctl, TELTANORTextBox)
                    If .Editable Then .Clear()
                End With
            ElseIf ctl.GetType Is GetType(TELTANORComboBox) Then
                With DirectCast(ctl, TELTANORComboBox)
                    ' An index of -1 leaves the combo box with no selected item.
                    If .Editable Then .SelectedIndex = -1
                End With
            ElseIf ctl.GetType Is GetType(TELTANORCheckBox) Then
                With DirectCast(ctl, TELTANORCheckBox)
                    If .Editable Then .Checked = False
                End With
            ElseIf ctl.GetType Is GetType(TELTANORDateTimePicker) Then
                With DirectCast(ctl, TELTANORDateTimePicker)
                    If .Editable Then .ClearDate()
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empty in the base class; a derived form overrides it to give the matching toolbar and menu
    ''' item an action.
    ''' </summary>
    Protected Overridable Sub ResetCreditCheckBoxes(sender As Object, e As EventArgs)
    End Sub

    Protected Overridable Sub ReceiveAllItemsInFull(sender As Object, e As EventArgs)
    End Sub

    Protected Overridable Sub InstaPrint(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' With no Return statement, the base version returns the default False.
    ''' </summary>
    Protected Overridable Function LaunchPreview(sender As Object, e As EventArgs) As Boolean
    End Function

    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    ''' <summary>
    ''' The caller argument is ignored, and the form simply closes.
    ''' </summary>
    Public Overridable Sub CloseForm(ByVal caller As Object) Implements IDataForm.CloseForm
        CloseForm()
    End Sub

    Public ReadOnly Property CurrDataObject As Object
        Get
            Return CurrMasterfileRecord
        End Get
    End Property

    Public Overridable Function DeleteData() As Boolean Implements IDataForm.DeleteData
        ' The base version only confirms and touches no record. Answering No falls through and
        ' returns the default False.
        If MsgBox("Are you sure you want to delete this record?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                  "Confirm delete") = MsgBoxResult.Yes Then

            Return True

        End If
    End Function


    ''' <summary>
    ''' needed to comply with original interface definition.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function DeleteData(ByVal data As Object) As Boolean Implements IDataForm.DeleteData
        ' The data argument is ignored.
        Return DeleteData()
    End Function

    Public Overridable Sub DisplayData() Implements IDataForm.DisplayData
        ' TrackDataChange is switched off before the controls are cleared. SetFormMode is where it
        ' is set again, based on the mode and IsWritable.
        TrackDataChange = False

        ClearForm()

        ' Passing Nothing blanks the status message.
        DisplayStatus(Nothing)
    End Sub

    Public Sub DisplayData(ByVal data As Object) Implements IDataForm.DisplayData
        ' Both overloads ignore their arguments and use the parameterless DisplayData.
        DisplayData()
    End Sub

    Public Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
        DisplayData()
    End Sub

    Public Sub DisplayStatus(ByVal msg As String) Implements IDataForm.DisplayStatus
        SSManager.setStatusMessage(msg)
    End Sub

    Public Function GetStatus() As String
        Dim msg As String = String.Empty

        Try
            ' Any exception from the status manager is swallowed, and an empty string is returned.
            msg = SSManager.getStatusMessage
        Catch ex As Exception

        End Try

        Return msg
    End Function

    Public Overridable Sub GetData() Implements IDataForm.GetData
    End Sub

    Public Sub GetData(ByVal parms As Object) Implements IDataForm.GetData
        GetData()
    End Sub


    ''' <summary>
    ''' The getter has no Return and so yields the default Color, and the setter discards the value
    ''' it is given.
    ''' </summary>
    Public Overridable Property HatchColor As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    Public ReadOnly Property ID As String
        Get
            ' Uses the same key format as the shared lookup functions, so this is the form's
            ' registry key. It is Nothing when there is no current record; Shown then does not
            ' register the form, and FormClosed skips the registry.
            If CurrMasterfileRecord IsNot Nothing Then

                Return String.Concat(Trim(CurrMasterfileRecord.RecordName), ".", Mode.ToString)

            End If
        End Get
    End Property

    Public Overridable Property IsDirty As Boolean
        Get
            Return _isDirty
        End Get
        Set(value As Boolean)
            _isDirty = value
        End Set
    End Property

    Public Property Mode As DATA_FORM_MODE
        Get
            Return _currMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' When IsOKToChangeMode refuses, _currMode is unchanged and SetFormMode does not run.
            ' _currMode is stored first so that SetFormMode sees the new value when it reads Mode.
            If IsOKToChangeMode(value) Then
                _currMode = value

                SetFormMode(value)

            End If
        End Set
    End Property

    ''' <summary>
    ''' The base version returns False, so any caller that saves through it sees a failure until a
    ''' derived form overrides it.
    ''' </summary>
    Public Overridable Function SaveData() As Boolean Implements IDataForm.SaveData
    End Function

    ''' <summary>
    ''' needed to comply with original interface definition.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function SaveData(ByVal data As Object) As Boolean Implements IDataForm.SaveData
        ' The data argument is ignored.
        Return SaveData()
    End Function

    ''' <summary>
    ''' set the dirty flag to on
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        IsDirty = True
    End Sub

    Public Sub SetFormMode() Implements IDataForm.SetFormMode
        ' Reapplies the current mode's control and button states.
        SetFormMode(Mode)
    End Sub

    ''' <summary>
    ''' If form is in change mode and data is changed, the data on the form will be cleared when a new record from 
    ''' the loop up screen is selected.  With inspect mode, there nothing is done with the record, and presumaly, we
    ''' would want inspect the current record as we move the cursor into the zone and onto the form.
    ''' </summary>
    ''' <param name="theMode"></param>
    ''' <remarks></remarks>
    Protected Overridable Function IsOKToChangeMode(ByVal theMode As DATA_FORM_MODE) As Boolean
        ' A prompt appears only when the form is in change mode with unsaved edits; every other
        ' case returns True at once.
        If Mode = DATA_FORM_MODE.DATA_CHANGE Then
            If IsDirty Then
                ' A target other than add or inspect matches neither branch, and the function
                ' returns its default False. Asking for DATA_CHANGE again while the form is dirty
                ' is therefore refused.
                If theMode = DATA_FORM_MODE.DATA_ADD Then
                    If MsgBox("You have unsaved changes on the form. Save changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Save changes?") = MsgBoxResult.Yes Then
                        ' The mode changes only if the save reports success. With the base
                        ' SaveData, which returns False, answering Yes keeps the form in change
                        ' mode.
                        Return SaveData()
                    Else
                        ' The method will discard the changes from the screen when focus is placed on the control in add mode.
                        Return True
                    End If
                ElseIf theMode = DATA_FORM_MODE.DATA_INSPECT Then
                    If MsgBox("You have unsaved changes on the form. Save changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Save changes?") = MsgBoxResult.Yes Then
                        Return SaveData()
                    Else
                        ' The method will discard the changes from the screen when focus is placed on the control in inspect mode.
                        DisplayData()
                        ' Answering No redisplays the form before the switch to inspect mode; in
                        ' the base class this clears the edited values.
                        Return True
                    End If
                End If
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' display the current mode of the form as mentioned by the user,
    ''' Also enable the save buttons if necessary and such
    ''' </summary>
    ''' <param name="theMode"></param>
    ''' <remarks></remarks>
    Public Overridable Sub SetFormMode(theMode As DATA_FORM_MODE) Implements IDataForm.SetFormMode
        ' Shows the enum name of the mode in the status strip's mode panel.
        SSManager.DataAccessModePanel.Text = theMode.ToString

        ' This reads Mode rather than theMode. The setter has already stored the new value, and
        ' SetFormMode() passes Mode itself, so on those paths the two agree.
        TrackDataChange = (Mode <> DATA_FORM_MODE.DATA_INSPECT) AndAlso IsWritable

        ' The form behaves differently depending on whether or not the form is deactivated
        Dim editModeActive As Boolean = (theMode <> DATA_FORM_MODE.DATA_INSPECT) AndAlso (Not CurrIsDeactivated) AndAlso IsWritable

        ' Inspect mode, a deactivated form and a read-only form all clear the dirty flag, so
        ' FormClosing and IsOKToChangeMode then see no unsaved changes.
        If Not editModeActive Then ClearDirtyFlag()

        If Mode = DATA_FORM_MODE.DATA_CHANGE Then DisplayStatus(Nothing)

        EnableDisableControls(editModeActive)

        ' Clear Screen is enabled only in add mode on a writable form.
        tsbClearScreen.Enabled = (theMode = DATA_FORM_MODE.DATA_ADD) AndAlso IsWritable

        ' On a writable form in DATA_INSPECT, Add and Change are enabled unless a screen for the
        ' same record is already registered in that mode; Inspect and Delete are disabled. In
        ' change mode, Delete is enabled and Change is disabled. Each change also reaches the
        ' matching menu item through CentralEnabledChangedHandler.
        If IsWritable Then
            If theMode = DATA_FORM_MODE.DATA_ADD Then
                tsbAdd.Enabled = False
                tsbChange.Enabled = False
                tsbInspect.Enabled = False
                tsbDelete.Enabled = False

            ElseIf theMode = DATA_FORM_MODE.DATA_INSPECT Then
                tsbAdd.Enabled = Not IsMaintenanceScreenLoadedForMasterfile(CurrMasterfileRecord, DATA_FORM_MODE.DATA_ADD)
                tsbInspect.Enabled = False
                tsbChange.Enabled = Not IsMaintenanceScreenLoadedForMasterfile(CurrMasterfileRecord, DATA_FORM_MODE.DATA_CHANGE)
                tsbDelete.Enabled = False
            Else
                tsbChange.Enabled = False
                tsbAdd.Enabled = Not IsMaintenanceScreenLoadedForMasterfile(CurrMasterfileRecord, DATA_FORM_MODE.DATA_ADD)
                tsbInspect.Enabled = Not IsMaintenanceScreenLoadedForMasterfile(CurrMasterfileRecord, DATA_FORM_MODE.DATA_INSPECT)
                tsbDelete.Enabled = True

            End If
        Else
            tsbAdd.Enabled = False
            tsbChange.Enabled = False
            tsbInspect.Enabled = False
            tsbDelete.Enabled = False
        End If

        Dim addMode As Boolean = (theMode = DATA_FORM_MODE.DATA_ADD)
        ' Navigation is off in add mode and on LookUpOnly forms. For example, DATA_CHANGE with
        ' LookUpOnly set to False enables all four buttons.
        Dim enableNavigation As Boolean = ((Not addMode) AndAlso (Not LookUpOnly))
        EnableDisableNavigationButtons(enableNavigation)

        If addMode AndAlso IsWritable Then
            ' This runs after EnableDisableControls has made the controls editable, because
            ' ClearForm skips non-editable controls. On a deactivated form nothing is cleared.
            ClearForm()
        End If

        BringFocusToControlAccordingToMode()
    End Sub

    Protected Sub EnableDisableNavigationButtons(ByVal enable As Boolean)
        tsbFirst.Enabled = enable
        tsbPrevious.Enabled = enable
        tsbNext.Enabled = enable
        tsbLast.Enabled = enable
    End Sub

    Public Overridable Sub EnableDisableControls(ByVal editable As Boolean)
        Try
            ' Only these six exact types are changed, and plain Buttons on the form follow the
            ' same editable flag.
            CurrControlsOnForm = getAllControlsOnForm(Me)

            If CurrControlsOnForm Is Nothing Then Exit Sub

            For Each ctl In CurrControlsOnForm
                If ctl.GetType Is GetType(TELTANORTextBox) Then

                    DirectCast(ctl, TELTANORTextBox).Editable = editable

                ElseIf ctl.GetType Is GetType(TELTANORComboBox) Then

                    DirectCast(ctl, TELTANORComboBox).Editable = editable

                ElseIf ctl.GetType Is GetType(TELTANORDateTimePicker) Then

                    DirectCast(ctl, TELTANORDateTimePicker).Editable = editable

                ElseIf ctl.GetType Is GetType(TELTANORCheckBox) Then

                    DirectCast(ctl, TELTANORCheckBox).Editable = editable

                ElseIf ctl.GetType Is GetType(TELTANORAccountClass) Then

                    DirectCast(ctl, TELTANORAccountClass).Editable = editable

                ElseIf ctl.GetType Is GetType(Button) Then

                    DirectCast(ctl, Button).Enabled = editable

                End If
            Next

            ' The three save buttons follow editability. Any exception is swallowed, so a failure
            ' partway through leaves the remaining controls and these buttons as they were.
            tsbSaveAndReturn.Enabled = editable
            tsbSaveAndStay.Enabled = editable
            tsbSaveAndNext.Enabled = editable

        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowForm(ByVal caller As Object) Implements IDataForm.ShowForm
        ' Opens in inspect mode when no mode is given.
        ShowForm(caller, DATA_FORM_MODE.DATA_INSPECT)
    End Sub

    Public Sub ShowForm(ByVal caller As Object, ByVal mode As DATA_FORM_MODE) Implements IDataForm.ShowForm
        ' The mode is set before showing, so the ID used as the registry key in Shown carries the
        ' requested mode, and the controls are already set up for it.
        Me.Mode = mode

        CurrCallingForm = TryCast(caller, Form)

        If CurrCallingForm IsNot Nothing Then
            ' When the caller is a Form, it becomes the owner of this window; any other caller
            ' gives an unowned window.
            Me.Show(CurrCallingForm)
        Else
            MyBase.Show()
        End If

        ' DisplayData runs after the window has been shown.
        DisplayData()
    End Sub

    ''' <summary>
    ''' The base version returns False.
    ''' </summary>
    Public Overridable Function ValidateData() As Boolean Implements IDataForm.ValidateData
    End Function

    ''' <summary>
    ''' needed to comply with original interface definition.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function ValidateData(ByVal data As Object) As Boolean Implements IDataForm.ValidateData
        ' The data argument is ignored.
        Return ValidateData()
    End Function
#End Region

#Region " General support methods "
    Private Sub frmMasterfileMaintenanceFormBase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ID IsNot Nothing Then
            If LoadedMaintenanceFormsDictionary.ContainsKey(ID) Then
                Dim rn As String = Trim(CurrMasterfileRecord.RecordName)
                Dim fmode As DATA_FORM_MODE = Mode
                ' The form's own entry is removed before the loop, so the loop cannot reach the
                ' closing form, and the dictionary is not changed while it is being enumerated.
                ' The record name and mode are read first for the comparison.
                LoadedMaintenanceFormsDictionary.Remove(ID)

                For Each dicentry As KeyValuePair(Of String, frmMasterfileMaintenanceFormBase) In LoadedMaintenanceFormsDictionary
                    Dim currform As frmMasterfileMaintenanceFormBase = dicentry.Value

                    ' For example, closing a DATA_CHANGE screen for "Stock" re-enables tsbChange
                    ' on every other open screen for "Stock" that is not in add mode, undoing what
                    ' Shown disabled.
                    If Trim(currform.CurrMasterfileRecord.RecordName) = rn AndAlso _
                       currform.Mode <> DATA_FORM_MODE.DATA_ADD Then

                        Dim frmToEnable As frmMasterfileMaintenanceFormBase = currform

                        If fmode = DATA_FORM_MODE.DATA_ADD Then
                            frmToEnable.tsbAdd.Enabled = True
                        ElseIf fmode = DATA_FORM_MODE.DATA_CHANGE Then
                            frmToEnable.tsbChange.Enabled = True
                        Else
                            frmToEnable.tsbInspect.Enabled = True
                        End If
                        frmToEnable = Nothing
                    End If

                Next

            End If

        End If

        ' Raised whether or not the form was in the registry.
        RaiseEvent DataFormClosed(Me, e)
    End Sub

    ''' <summary>
    ''' Mono validates every field of a window when it closes (Windows does not): the fields'
    ''' Validated handlers would refill the form (a warehouse's default tax, say) and mark it dirty
    ''' while it closes after a save.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return True
    End Function

    Private Sub frmMasterfileMaintenanceFormBase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The flag lets a single close skip the prompt, and it is reset so that the next close
        ' asks again.
        If SkipAskingForSavedChanges Then
            SkipAskingForSavedChanges = False
            Exit Sub
        End If

        ' only want to do this check if the form is not deactivated...
        If Mode <> DATA_FORM_MODE.DATA_INSPECT Then
            ' also only want to ask if the user wants to save changes if he/she HAS actually changed something.
            If IsDirty Then
                ' The prompt appears only outside inspect mode when there are unsaved changes. Yes
                ' cancels this close and passes control to SaveAndReturn, Cancel keeps the form
                ' open, and No lets the close go ahead. DataFormClosing is raised only on the No
                ' path.
                Dim btn As MsgBoxResult = MsgBox("You have unsaved changes on the form. Save changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Save changes?")
                If btn = MsgBoxResult.Yes Then
                    e.Cancel = True
                    SaveAndReturn()
                ElseIf btn = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    RaiseEvent DataFormClosing(Me, e)
                End If
            End If
        End If
    End Sub

    Private Sub frmMasterfileMaintenanceFormBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Try
            Dim ctl As Control = Me.ActiveControl

            If ctl Is Nothing Then Exit Sub

            ' Enter (character code 13) leaves the status message in place.
            If Asc(e.KeyChar) = 13 Then Exit Sub

            ' Check if it is a active control e.g. not a label.

            Dim typesToFilter As Type() = New Type() {GetType(TELTANORTextBox), GetType(TELTANORDateTimePicker), GetType(TELTANORComboBox)}
            ' The control type must match one of the three types exactly; derived controls and
            ' other controls are ignored.
            Dim matchIndex As Integer = Array.IndexOf(typesToFilter, ctl.GetType)
            ' Editable is read through reflection on the matched type. Any exception, such as a
            ' missing property, is swallowed, and the key press is then left alone.
            If matchIndex >= 0 Then
                ' ON this kind of control, dis-pasting causes a disconnection from any previous save success/failure message

                Dim editable As Boolean = CType(typesToFilter(matchIndex).InvokeMember("Editable", Reflection.BindingFlags.GetProperty, Type.DefaultBinder, ctl, Nothing), Boolean)

                ' Typing into an editable box clears the status message, which may hold the result
                ' of an earlier save.
                If editable Then
                    ' If a user is typing into an editable box then dis-paste the current status message

                    DisplayStatus(Nothing)

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' put those stuff that should be done on the form load event in here. there is lots to do after 
    ''' the form loads... eg::: setting the common screen properties for all masterfile maintenance screens.
    '''                        putting the entries for all labels, textboxes and putting the attributes for them 
    '''                        as well does not make much sense to do in the screen itself. what if we do it in the 
    '''                        interface object (masterfilemaintenanceform) ?    :-)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMasterfileMaintenanceFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmMasterfileMaintenanceFormBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The form registers only when it has an ID and that key is free. It is added before the
        ' loop, so its own buttons are included in the loop.
        If ID IsNot Nothing AndAlso Not LoadedMaintenanceFormsDictionary.ContainsKey(ID) Then
            LoadedMaintenanceFormsDictionary.Add(ID, Me)

            Dim rn As String = Trim(CurrMasterfileRecord.RecordName)

            For Each dicentry As KeyValuePair(Of String, frmMasterfileMaintenanceFormBase) In LoadedMaintenanceFormsDictionary
                ' should disable all other entry point options except the one for the current thisform... :-)
                Dim currform As frmMasterfileMaintenanceFormBase = dicentry.Value

                ' For example, opening a DATA_CHANGE screen for "Stock" disables tsbChange on any
                ' open inspect screen for "Stock" that SetFormMode had enabled. Screens in add
                ' mode are left alone.
                If Trim(currform.CurrMasterfileRecord.RecordName) = rn AndAlso _
                   currform.Mode <> DATA_FORM_MODE.DATA_ADD Then

                    Dim frmToDisable As frmMasterfileMaintenanceFormBase = currform

                    If Me.Mode = DATA_FORM_MODE.DATA_ADD Then
                        frmToDisable.tsbAdd.Enabled = False
                    ElseIf Mode = DATA_FORM_MODE.DATA_CHANGE Then
                        frmToDisable.tsbChange.Enabled = False
                    Else
                        frmToDisable.tsbInspect.Enabled = False
                    End If
                    frmToDisable = Nothing
                End If
            Next
        End If
        ' These steps run on every Shown, whether or not the form was registered.
        AssignNumericFormatterDelegate()

        PerformSpecialChoresForThisFormBeforeDisplaying()

        BringFocusToControlAccordingToMode()

        RaiseEvent DataFormShown(Me, e)
    End Sub
#End Region

#Region " Miscellaneous protected methods "

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        ' IsClosing is set before the base class raises FormClosing, so the handlers already see
        ' it. Nothing here resets it if the close is cancelled.
        IsClosing = True
        MyBase.OnFormClosing(e)
    End Sub

    ''' <summary>
    ''' Empty in the base class; derived forms override it to act on the InstaPrint option items.
    ''' </summary>
    Protected Overridable Sub HandleInstaprintOptionsClick(sender As Object, e As EventArgs) _
    Handles tsmInstaprintNeverGenerate.Click, tsmInstaprintPromptGenerate.Click,
     tsmInstaprintAlwaysGenerate.Click, tsmiInstaprintNeverGenerate.Click,
     tsmiInstaprintPromptGenerate.Click, tsmiInstaprintAlwaysGenerate.Click

    End Sub

    Public Overridable Sub NotifyAccountsMRUChanged(sender As Object, e As EventArgs)
    End Sub


    ''' <summary>
    ''' tsmReceiveAll.Click is also handled by CentralMenuClickHandler, which calls
    ''' ReceiveAllItemsInFull; this handler adds no action.
    ''' </summary>
    Private Sub tsmReceiveAll_Click(sender As Object, e As EventArgs) Handles tsmReceiveAll.Click
    End Sub


#End Region

End Class
