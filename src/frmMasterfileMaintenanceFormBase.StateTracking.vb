' Holds the state of a masterfile maintenance form: the record it shows, a cloned snapshot of that
' record, the node it was opened from, whether edits are allowed, and a shared registry of every
' open maintenance form. Assigning CurrMasterfileRecord takes a fresh snapshot and raises
' DataObjectChanged, and the post-commit handlers depend on this when they swap in the record the
' broker returns. After an add, change or delete, TakePostAddChangeDeleteAction updates the grid,
' the status strip and other open forms for the same record, and it can close forms or the main
' window when a restart is pending. ChangeFormModeOrMerge either hands the record to a form
' already open for it, or re-registers this form under its new mode and toggles the mode buttons
' on sibling forms. The remaining code sets toolbar and menu icons and declares empty overridable
' hooks for derived forms to fill in.
Option Strict On
Option Explicit On

Imports TELTANOR.TalveVo.BLL
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel

Partial Public Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region "Form mode and active record index related property implementation"

    'This is commonly used, as such, I need the ability
    'to directly manipulate the module level variable rather than go though a property
    'This saved more headache with property usage errors
    Public Property IsClosing() As Boolean
        Get
            Return _isClosing
        End Get
        Set(ByVal Value As Boolean)
            _isClosing = Value
        End Set
    End Property

    Public Property SkipAskingForSavedChanges() As Boolean
        Get
            Return _skipAskingForSavedChanges
        End Get
        Set(ByVal value As Boolean)
            _skipAskingForSavedChanges = value
        End Set
    End Property

    ''' <summary>
    ''' Derived and read-only. With no calling node the form counts as writable; otherwise the
    ''' node's Writable flag decides. The CurrCallingNode setter passes this value to
    ''' EnforceWritability whenever the node changes.
    ''' </summary>
    Public ReadOnly Property IsWritable() As Boolean
        Get
            If Not CurrCallingNode Is Nothing Then
                Return CurrCallingNode.Writable
            Else
                Return True
            End If
        End Get
    End Property


    ''' <summary>
    ''' The node the form was opened from. Assigning it re-applies writability at once through
    ''' IsWritable, so replacing the node later also changes what the form allows.
    ''' </summary>
    Public Property CurrCallingNode() As LinkNode
        Get
            Return _currCallingNode
        End Get
        Set(ByVal value As LinkNode)
            _currCallingNode = value
            ' A Nothing value is enforced as writable, as IsWritable reports, which leaves the buttons
            ' as they are. Any exception from EnforceWritability is swallowed; the field is still
            ' assigned.
            Try
                EnforceWritability(IsWritable)
            Catch ex As Exception
                'do nothing.
            End Try
        End Set
    End Property


    Public Property CurrIsDeactivated() As Boolean
        Get
            Return _currIsDeactivated
        End Get
        Set(ByVal value As Boolean)
            _currIsDeactivated = value
        End Set
    End Property
    Public Property LookUpOnly() As Boolean
        Get
            Return _lookUpOnly
        End Get
        Set(ByVal value As Boolean)
            _lookUpOnly = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the status strip manager held in the backing field. Only a getter exists, so the
    ''' manager can be replaced only from inside the class.
    ''' </summary>
    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    'DO NOT ADD A SETTER

#End Region

#Region "Data and Window State Change Tracking"
    ''' <summary>
    ''' TakePostAddChangeDeleteAction turns this off after each successful commit, unless a pending
    ''' restart makes it return early.
    ''' </summary>
    Public Property TrackDataChange() As Boolean
        Get
            Return _trackDataChange
        End Get
        Set(ByVal Value As Boolean)
            _trackDataChange = Value
        End Set
    End Property

    ''' <summary>
    ''' Snapshot of the record, cloned whenever CurrMasterfileRecord is assigned, so it does not
    ''' follow later edits made to the current record object. Only code inside the class can replace
    ''' it, as the post-commit failure path does.
    ''' </summary>
    Public Property CurrClonedMasterfileRecord() As MasterfileRecordBase
        Get
            Return _currClonedMasterfileRecord
        End Get
        Private Set(ByVal value As MasterfileRecordBase)
            _currClonedMasterfileRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Overridable so derived forms can react when a new record is assigned. The base setter keeps
    ''' the snapshot and the event in step with the record.
    ''' </summary>
    Public Overridable Property CurrMasterfileRecord() As MasterfileRecordBase
        Get
            Return _currMasterfileRecord
        End Get
        Set(ByVal value As MasterfileRecordBase)
            _currMasterfileRecord = value
            ' Every assignment retakes the snapshot. After a save, the clone therefore matches the
            ' saved record, not the one loaded earlier. Assigning Nothing clears the snapshot as
            ' well.
            If Not value Is Nothing Then
                CurrClonedMasterfileRecord = DirectCast(value.Clone(), MasterfileRecordBase)
            Else
                CurrClonedMasterfileRecord = Nothing
            End If

            ' Raised on every assignment, including Nothing and re-assigning the same object, so
            ' listeners must tolerate repeated notifications.
            RaiseEvent DataObjectChanged(Me, New System.EventArgs)
        End Set
    End Property

    ''' <summary>
    ''' One dictionary shared by every maintenance form instance, keyed by each form's ID.
    ''' ChangeFormModeOrMerge removes and re-adds entries in it and iterates its values to keep mode
    ''' buttons in step.
    ''' </summary>
    Public Shared ReadOnly Property LoadedMaintenanceFormsDictionary() As Dictionary(Of String, frmMasterfileMaintenanceFormBase)
        Get
            Return _loadedMaintenanceFormsDictionary
        End Get
    End Property

    Public Property CurrControlsOnForm() As ArrayList
        Get
            Return _currControlsOnForm
        End Get
        Private Set(ByVal value As ArrayList)
            _currControlsOnForm = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when no record is loaded, so callers must check the result before using the
    ''' key.
    ''' </summary>
    Public ReadOnly Property CurrRecordKey() As String
        Get
            If Not CurrMasterfileRecord Is Nothing Then
                Return CurrMasterfileRecord.Key
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' The form that opened this one. Its private setter means only this class assigns it.
    ''' </summary>
    Public Property CurrCallingForm() As Form
        Get
            Return _currCallingForm
        End Get
        Private Set(ByVal value As Form)
            _currCallingForm = value
        End Set
    End Property


    ''' <summary>
    ''' Switches this form to requestedMode, or hands its record to another open form that already
    ''' covers that mode and closes itself. After a switch, it updates the Add/Change/Inspect
    ''' buttons on every open form showing the same kind of record.
    ''' </summary>
    Protected Overridable Sub ChangeFormModeOrMerge(ByVal requestedMode As DATA_FORM_MODE)
        ' With no record loaded there is nothing to merge or re-register, and the call has no
        ' effect.
        If Not CurrMasterfileRecord Is Nothing Then

            Dim loadedFormsDictionary As Dictionary(Of String, frmMasterfileMaintenanceFormBase) = LoadedMaintenanceFormsDictionary

            ' Looks for another open form already tied to this record for the requested mode. When
            ' one exists, this form hands over and closes instead of switching modes.
            Dim previousMaintScreenLoadedWithPrevRecord As frmMasterfileMaintenanceFormBase = GetMaintenanceScreenLoadedForMasterfile(CurrMasterfileRecord, requestedMode)
            If Not previousMaintScreenLoadedWithPrevRecord Is Nothing Then
                ' An Inspect target keeps its own record and display. For other modes, the target
                ' receives this form's record, which retakes its snapshot through the setter, and
                ' then redraws.
                If requestedMode <> DATA_FORM_MODE.InspectMode Then


                    previousMaintScreenLoadedWithPrevRecord.CurrMasterfileRecord = CurrMasterfileRecord
                    previousMaintScreenLoadedWithPrevRecord.DisplayData()
                End If

                previousMaintScreenLoadedWithPrevRecord.Focus()
                ' The Exit matters: once this form is closing, the re-registration and button
                ' changes below must not run for it.
                Me.CloseForm()
                Exit Sub
            End If

            ' Only a form registered in the shared dictionary changes mode here. An unregistered
            ' form keeps its Mode unchanged even though the call succeeds.
            If loadedFormsDictionary.ContainsKey(ID) = True Then
                Dim prevMode As DATA_FORM_MODE = Mode
                ' Removing the entry first is required because Dictionary.Add throws
                ' ArgumentException when the key already exists. The entry is re-added under the
                ' same ID once Mode holds the new value.
                loadedFormsDictionary.Remove(ID)
                Mode = requestedMode
                loadedFormsDictionary.Add(ID, Me)

                ' Forms are matched on the trimmed RecordName only, not on Key, so every open form
                ' for the same kind of record is affected, not only this one.
                Dim currKeyName As String = Trim(CurrMasterfileRecord.RecordName)
                Dim currMode As DATA_FORM_MODE = Mode
                ' Each matching form not in Inspect mode gets the button for the new mode disabled
                ' and the button for the previous mode enabled. For example, going from Change to
                ' Inspect disables tsbInspect and enables tsbChange on an open Add or Change form
                ' for that record name. This form is skipped because its Mode is now Inspect.
                For Each currMaintenanceForm As frmMasterfileMaintenanceFormBase In LoadedMaintenanceFormsDictionary.Values
                    If Trim(currMaintenanceForm.CurrMasterfileRecord.RecordName) = currKeyName Then
                        With currMaintenanceForm
                            If currMaintenanceForm.Mode <> DATA_FORM_MODE.InspectMode Then
                                ' Any mode other than Add or Change falls through to the Inspect
                                ' button, both when disabling for the new mode and when enabling
                                ' for the previous one.
                                If currMode = DATA_FORM_MODE.AddMode Then
                                    If .tsbAdd.Enabled = True Then
                                        .tsbAdd.Enabled = False
                                    End If
                                ElseIf currMode = DATA_FORM_MODE.ChangeMode Then
                                    If .tsbChange.Enabled = True Then
                                        .tsbChange.Enabled = False
                                    End If
                                Else
                                    If .tsbInspect.Enabled = True Then
                                        .tsbInspect.Enabled = False
                                    End If
                                End If

                                If prevMode = DATA_FORM_MODE.AddMode Then
                                    If .tsbAdd.Enabled = False Then
                                        .tsbAdd.Enabled = True
                                    End If
                                ElseIf prevMode = DATA_FORM_MODE.ChangeMode Then
                                    If .tsbChange.Enabled = False Then
                                        .tsbChange.Enabled = True
                                    End If
                                Else
                                    If .tsbInspect.Enabled = False Then
                                        .tsbInspect.Enabled = True
                                    End If
                                End If
                            End If
                        End With

                    End If
                Next

            End If

        End If


    End Sub

#End Region

    ''' <summary>
    ''' Runs after the broker commits an add, change or delete for sender's record, and returns
    ''' result.IsSuccessful. The exception is a successful commit with a restart pending, which
    ''' returns True at once. Sender's CurrMasterfileRecord must be set, because the record name is
    ''' read from it first.
    ''' </summary>
    Protected Shared Function TakePostAddChangeDeleteAction(sender As frmMasterfileMaintenanceFormBase, commitOp As MasterfileBroker.MasterfileCommitOperation, result As MasterfileBroker.MasterfileAddChangeDeleteResult) As Boolean

        Dim returnBoolean As Boolean
        Dim currMaintForm As frmMasterfileMaintenanceFormBase = sender
        Dim currRecordName As String = Trim(currMaintForm.CurrMasterfileRecord.RecordName)

        ' Record names containing ODOMETER (a case-sensitive Contains) are shown under a fixed
        ' label. The label is used only for messages, and IIf evaluates both branches before
        ' choosing one.
        currRecordName = CType(IIf(currRecordName.Contains("ODOMETER"), "Odometer and Prog Options", currRecordName), String)

        If result.IsSuccessful Then
            ' The dirty flag is cleared before the restart check, so it is cleared on the
            ' early-return path too.
            currMaintForm.ClearDirtyFlag()

            ' When a restart is pending, the result is shown in a modal box and the main form is
            ' asked to close. The function then returns, so the steps below do not run.
            If EntryPoint.__RestartPending = True Then
                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                    MsgBox(currRecordName & " record added successfully", MsgBoxStyle.Information, "Add succeeded")
                ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                    MsgBox(currRecordName & " record changed successfully", MsgBoxStyle.Information, "Change succeeded")
                Else
                    MsgBox(currRecordName & " record deleted successfully", MsgBoxStyle.Information, "Delete succeeded")
                End If
                EntryPoint._mainForm.Close()
                Return True
            End If

            ' For add and change, the broker's returned record replaces the form's record, and
            ' through the setter this also retakes the snapshot and raises DataObjectChanged. On
            ' delete the form keeps the deleted record, so the grid removal below can use that
            ' object.
            If Not commitOp = MasterfileBroker.MasterfileCommitOperation.Delete Then

                currMaintForm.CurrMasterfileRecord = result.UpdatedOrAddedOrDeletedRecord
            End If


            If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                ' Adjustment adds that return several records are announced as a Transfer. When
                ' the setting to clear search results on add is on, the new records go through the
                ' adjustment-specific grid helper, passing either the list or the single record.
                ' Otherwise the generic helper is called with no arguments.
                If currRecordName.Contains("ADJUSTMENT") Then
                    If result.ContainsMultipleRecords Then
                        currRecordName = "Transfer"
                    End If

                    If modGlobal.__SettingsClearSearchResultsWhenAddScreenIsLaunched Then
                        If result.ContainsMultipleRecords Then
                            AddNewADJUSTMENTRecordInGridIfApplicable(result.UpdatedOrAddedOrDeletedRecords)
                        Else
                            AddNewADJUSTMENTRecordInGridIfApplicable(result.UpdatedOrAddedOrDeletedRecord)
                        End If
                    Else
                        AddNewRecordInGridIfApplicable()
                    End If
                Else
                    AddNewRecordInGridIfApplicable()
                End If

                'to refresh after ADD, in case of the msg or anything else added since
                currMaintForm.DisplayData()
                currMaintForm.DisplayStatus(currRecordName & " record added successfully")
            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                ' The snapshot here was retaken from the saved record by the assignment above. The
                ' lookup therefore finds the Change-mode form for that record, and its grid row
                ' and record are brought up to date.
                Dim currMaintenanceForm As frmMasterfileMaintenanceFormBase = GetMaintenanceScreenLoadedForMasterfile(currMaintForm.CurrClonedMasterfileRecord, DATA_FORM_MODE.ChangeMode)

                If Not currMaintenanceForm Is Nothing Then
                    currMaintenanceForm.UpdateRecordOnGrid(currMaintForm.CurrMasterfileRecord)
                    currMaintenanceForm.CurrMasterfileRecord = currMaintForm.CurrMasterfileRecord
                End If


                ' The form then drops to Inspect mode. This can hand the record to an Inspect form
                ' that is already open and close this one, but DisplayData and DisplayStatus still
                ' run on this form afterwards.
                currMaintForm.ChangeFormModeOrMerge(DATA_FORM_MODE.InspectMode)
                'to refresh after CHANGE, in case of the msg or anything else added since
                currMaintForm.DisplayData()

                currMaintForm.DisplayStatus(currRecordName & " record changed successfully")
            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Delete Then
                ' A delete is confirmed with a modal box. The row is then dropped from the grid,
                ' any Inspect form open for the same record is closed, and this form is closed.
                MsgBox(currRecordName & " record deleted successfully", MsgBoxStyle.Information, "Delete succeeded")
                RemoveRecordFromGrid(currMaintForm.CurrMasterfileRecord)


                Dim currMaintenanceFormForCurrRecord As frmMasterfileMaintenanceFormBase = GetMaintenanceScreenLoadedForMasterfile(currMaintForm.CurrClonedMasterfileRecord, DATA_FORM_MODE.InspectMode)

                If Not currMaintenanceFormForCurrRecord Is Nothing Then currMaintenanceFormForCurrRecord.CloseForm()

                currMaintForm.CloseForm()
            End If

            ' Reached for every successful add, change and delete that a pending restart did not
            ' cut short.
            currMaintForm.TrackDataChange = False
            returnBoolean = True
        Else
            ' With a restart pending, a failure is also shown in a modal box and the main form is
            ' asked to close. Unlike the success path, the function does not return here, and the
            ' status update below still runs.
            If EntryPoint.__RestartPending = True _
            Then
                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                    MsgBox("Failed to add " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Add failed")
                ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                    MsgBox("Failed to change " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Change failed")
                Else
                    MsgBox("Failed to delete " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Delete failed")
                End If
                EntryPoint._mainForm.Close()
            End If

            ' On a failed add or change, the snapshot is replaced by a fresh copy of itself.
            ' CurrMasterfileRecord, which still holds the entered values, is left as it was. The
            ' server message is trimmed and appended to the status line.
            If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                currMaintForm.CurrClonedMasterfileRecord = DirectCast(currMaintForm.CurrClonedMasterfileRecord.Clone(), MasterfileRecordBase)
                currMaintForm.DisplayStatus("Failed to add " & currRecordName & " record. " & Trim(result.ServerMessage))
            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                currMaintForm.CurrClonedMasterfileRecord = DirectCast(currMaintForm.CurrClonedMasterfileRecord.Clone(), MasterfileRecordBase)
                currMaintForm.DisplayStatus("Failed to change " & currRecordName & " record. " & Trim(result.ServerMessage))
            Else
                currMaintForm.DisplayStatus("Failed to delete " & currRecordName & " record. " & Trim(result.ServerMessage))
            End If

            ' Every failure returns False, whatever the operation.
            returnBoolean = False
        End If

        Return returnBoolean

    End Function

    ''' <summary>
    ''' Follows the same flow as the overload above, but appends extraInfo to every success message,
    ''' both modal and status. Failure messages do not include extraInfo.
    ''' </summary>
    Protected Shared Function TakePostAddChangeDeleteAction(sender As frmMasterfileMaintenanceFormBase, commitOp As MasterfileBroker.MasterfileCommitOperation, result As MasterfileBroker.MasterfileAddChangeDeleteResult, extraInfo As String) As Boolean

        Dim returnBoolean As Boolean
        Dim currMaintForm As frmMasterfileMaintenanceFormBase = sender
        Dim currRecordName As String = Trim(currMaintForm.CurrMasterfileRecord.RecordName)

        currRecordName = CType(IIf(currRecordName.Contains("ODOMETER"), "Odometer and Prog Options", currRecordName), String)

        If result.IsSuccessful Then
            currMaintForm.ClearDirtyFlag()

            If EntryPoint.__RestartPending = True Then
                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                    MsgBox(currRecordName & " record added successfully. " & extraInfo, MsgBoxStyle.Information, "Add succeeded")
                ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                    MsgBox(currRecordName & " record changed successfully. " & extraInfo, MsgBoxStyle.Information, "Change succeeded")
                Else
                    MsgBox(currRecordName & " record deleted successfully. " & extraInfo, MsgBoxStyle.Information, "Delete succeeded")
                End If
                EntryPoint._mainForm.Close()
                Return True
            End If

            If Not commitOp = MasterfileBroker.MasterfileCommitOperation.Delete Then
                ' As in the overload above, this assignment retakes the snapshot that the Change
                ' branch then uses for its lookup.
                currMaintForm.CurrMasterfileRecord = result.UpdatedOrAddedOrDeletedRecord
            End If


            If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                If currRecordName.Contains("ADJUSTMENT") Then
                    If result.ContainsMultipleRecords Then
                        currRecordName = "Transfer"
                    End If

                    If modGlobal.__SettingsClearSearchResultsWhenAddScreenIsLaunched Then
                        If result.ContainsMultipleRecords Then
                            AddNewADJUSTMENTRecordInGridIfApplicable(result.UpdatedOrAddedOrDeletedRecords)
                        Else
                            AddNewADJUSTMENTRecordInGridIfApplicable(result.UpdatedOrAddedOrDeletedRecord)
                        End If
                    Else
                        AddNewRecordInGridIfApplicable()
                    End If
                Else
                    AddNewRecordInGridIfApplicable()
                End If


                'to refresh after ADD, in case of the msg or anything else added since
                currMaintForm.DisplayData()
                currMaintForm.DisplayStatus(currRecordName & " record added successfully. " & extraInfo)

            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then

                Dim currMaintenanceForm As frmMasterfileMaintenanceFormBase = GetMaintenanceScreenLoadedForMasterfile(currMaintForm.CurrClonedMasterfileRecord, DATA_FORM_MODE.ChangeMode)

                If Not currMaintenanceForm Is Nothing Then
                    currMaintenanceForm.UpdateRecordOnGrid(currMaintForm.CurrMasterfileRecord)
                    currMaintenanceForm.CurrMasterfileRecord = currMaintForm.CurrMasterfileRecord
                End If


                currMaintForm.ChangeFormModeOrMerge(DATA_FORM_MODE.InspectMode)
                'to refresh after CHANGE, in case of the msg or anything else added since
                currMaintForm.DisplayData()

                currMaintForm.DisplayStatus(currRecordName & " record changed successfully. " & extraInfo)
            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Delete Then
                MsgBox(currRecordName & " record deleted successfully. " & extraInfo, MsgBoxStyle.Information, "Delete succeeded")
                RemoveRecordFromGrid(currMaintForm.CurrMasterfileRecord)

                ' On delete the record was not replaced, so the snapshot still matches the deleted
                ' record when looking up its Inspect form.
                Dim currMaintenanceFormForCurrRecord As frmMasterfileMaintenanceFormBase = GetMaintenanceScreenLoadedForMasterfile(currMaintForm.CurrClonedMasterfileRecord, DATA_FORM_MODE.InspectMode)

                If Not currMaintenanceFormForCurrRecord Is Nothing Then currMaintenanceFormForCurrRecord.CloseForm()

                currMaintForm.CloseForm()
            End If

            currMaintForm.TrackDataChange = False
            returnBoolean = True
        Else
            ' Execution continues after the close request here, as in the overload above, so the
            ' status update below still runs.
            If EntryPoint.__RestartPending = True Then
                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                    MsgBox("Failed to add " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Add failed")
                ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                    MsgBox("Failed to change " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Change failed")
                Else
                    MsgBox("Failed to delete " & currRecordName & " record. " & Trim(result.ServerMessage), MsgBoxStyle.Critical, "Delete failed")
                End If
                EntryPoint._mainForm.Close()
            End If

            ' The snapshot is refreshed from itself while the form's current record keeps the
            ' entered values.
            If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                currMaintForm.CurrClonedMasterfileRecord = DirectCast(currMaintForm.CurrClonedMasterfileRecord.Clone(), MasterfileRecordBase)
                currMaintForm.DisplayStatus("Failed to add " & currRecordName & " record. " & Trim(result.ServerMessage))
            ElseIf commitOp = MasterfileBroker.MasterfileCommitOperation.Change Then
                currMaintForm.CurrClonedMasterfileRecord = DirectCast(currMaintForm.CurrClonedMasterfileRecord.Clone(), MasterfileRecordBase)
                currMaintForm.DisplayStatus("Failed to change " & currRecordName & " record. " & Trim(result.ServerMessage))
            Else
                currMaintForm.DisplayStatus("Failed to delete " & currRecordName & " record. " & Trim(result.ServerMessage))
            End If

            returnBoolean = False
        End If

        Return returnBoolean
    End Function

#Region "Masterfile Search Support Routines"

    ''' <summary>
    ''' Gives each toolbar button (tsb) and its matching menu item (tsm) the same icon, loaded by
    ''' name and converted to a bitmap, and sets tooltips that show the keyboard shortcuts.
    ''' Overridable so derived forms can add to or change the setup.
    ''' </summary>
    Protected Overridable Sub SetupToolbarAndMenus()

        tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsmAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbAdd.ToolTipText = "Switch to Add Mode [Ctrl+A]"
        tsbChange.ToolTipText = "Switch to Change Mode[Ctrl+H]"
        tsbChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
        tsmChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
        tsbInspect.ToolTipText = "Switch to Inspect Mode [Ctrl+I]"
        tsbInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
        tsmInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
        tsbSaveAndReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN24").ToBitmap
        tsbSaveAndReturn.ToolTipText = "Save and Return [F2]"
        tsmSaveAndReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN24").ToBitmap

        tsbSaveAndStay.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPY24").ToBitmap
        tsbSaveAndStay.ToolTipText = "Save and Stay [F9]"
        tsmSaveAndStay.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPY24").ToBitmap
        tsbSaveAndNext.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPYGRID124").ToBitmap
        tsbSaveAndNext.ToolTipText = "Save and Next [F10]"
        tsmSaveAndNext.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPYGRID124").ToBitmap
        tsbDelete.ToolTipText = "Delete [Ctrl+F8]"
        tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbClearScreen.ToolTipText = "Clear Selection [Ctrl+F1]"

        ' Both the toolbar button and the menu item for resetting credit check boxes use the same
        ' return-selected icon.
        tsbResetCreditCheckBoxes.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap
        tsmResetCreditCheckBoxes.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap

        tsmClearScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        ' The print screen tooltip and images are set a second time here. These later values are
        ' the ones that remain.
        tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbRestoreDefaultColumnOrder.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap
        tsmRestoreDefaultColumnOrder.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap

        ' The grid splitter button shares its table icon with the grid output button and menu
        ' items below.
        tsbOutputGridSplitter.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbFirst.ToolTipText = "First Record [Shift + F5]"
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoFIRST24").ToBitmap
        tsmFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoFIRST24").ToBitmap
        tsbPrevious.ToolTipText = "Previous Record [F5]"
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsmPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbNext.ToolTipText = "Next Record [F6]"
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsmNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbLast.ToolTipText = "Last Record [Shift + F6]"
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsmLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsbInspectStock.ToolTipText = "Inspect stock [Ctrl + K]"
        tsbInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
        tsbTrackStock.ToolTipText = "Track stock [Ctrl + T]"
        tsbTrackStock.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap

        tsmInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
        tsmTrackStock.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
        tsmAddItem.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsmClearItem.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsmCopyDefaultAcct.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATERAW24").ToBitmap
        tsmRemoveIssueItemLine.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsmClearUnsavedIssueItems.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsmIssueItemGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap


        ' InstaPrint uses a 16-pixel icon while its neighbours use 24-pixel ones. Its tooltip
        ' shows the Ctrl + F11 shortcut.
        tsbInstaPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoWRITE16").ToBitmap
        tsbInstaPrint.ToolTipText = "InstaPrint - [Ctrl + F11] "
        tsmInstaPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoWRITE16").ToBitmap
        tsbAddBatch.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE_NO_PRELOAD24").ToBitmap
        tsbAddBatch.ToolTipText = "Add Batch [Ctrl+B]"
        tsmAddBatch.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE_NO_PRELOAD24").ToBitmap

        tsbBatchPreview.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH324").ToBitmap

        tsbBatchPreview.ToolTipText = "Launch Verification Screen [Alt+P]"
        tsmBatchPreview.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH324").ToBitmap

        tsmAttachments.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDER24").ToBitmap
        tsbAttachments.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDER24").ToBitmap

    End Sub

    ''' <summary>
    ''' Empty in the base class, so calling it on a form that does not override it has no effect.
    ''' Any focus logic belongs in an override.
    ''' </summary>
    Protected Overridable Sub BringFocusToControlAccordingToMode()


    End Sub

    ''' <summary>
    ''' Empty in the base class. A derived form that needs preparation before display supplies it by
    ''' overriding.
    ''' </summary>
    Protected Overridable Sub PerformSpecialChoresForThisFormBeforeDisplaying()

    End Sub

#Region "Stock methods"
    ''' <summary>
    ''' The stock hooks are empty here and take (sender, e) like event handlers, so they can be
    ''' attached to toolbar and menu clicks. A form without stock features leaves them doing
    ''' nothing.
    ''' </summary>
    Protected Overridable Sub AddBatch(sender As Object, e As EventArgs)

    End Sub
    Protected Overridable Sub InspectStockItem(sender As Object, e As EventArgs)

    End Sub
    Protected Overridable Sub TrackStockItem(sender As Object, e As EventArgs)

    End Sub
    Protected Overridable Sub LookupStockItem(sender As Object, e As EventArgs)

    End Sub
#End Region


#Region "Issue or order receipt details grid methods"
    ''' <summary>
    ''' Empty hook with an event-handler signature. Only an override produces grid output.
    ''' </summary>
    Protected Overridable Sub OutputOrderItemsGrid(sender As Object, e As EventArgs)

    End Sub

    Protected Overridable Sub OutputReceiptDetailsGrid(sender As Object, e As EventArgs)

    End Sub
#End Region


#Region "Issue or order Entry methods"

    ''' <summary>
    ''' Issue and order entry hooks are all empty in the base class. Each takes event-handler
    ''' arguments and does nothing unless overridden.
    ''' </summary>
    Protected Overridable Sub AddIssueOrOrderItem(sender As Object, e As EventArgs)

    End Sub


    Protected Overridable Sub ClearIssueOrOrderItemInfo(sender As Object, e As EventArgs)

    End Sub


    Protected Overridable Sub RemoveIssueOrOrderItemLine(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The body is empty, so the base version returns the Boolean default, False.
    ''' </summary>
    Protected Overridable Function CopyDefaultAccount(sender As Object, e As EventArgs) As Boolean

    End Function

    Protected Overridable Sub AutoCopyDefaultAccount(sender As Object, e As EventArgs)

    End Sub

    Protected Overridable Sub ClearUnsavedIssueOrOrderItems(sender As Object, e As EventArgs)

    End Sub

    Protected Overridable Sub IssueOrOrderItemGridOutput(sender As Object, e As EventArgs)

    End Sub
#End Region


    ''' <summary>
    ''' Empty in the base class, so the restore-column-order button and menu item do nothing unless
    ''' a derived form overrides this.
    ''' </summary>
    Protected Overridable Sub RestoreDefaultColumnOrder(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Empty in the base class, so grid output does nothing unless a derived form overrides this.
    ''' </summary>
    Protected Overridable Sub GridOutput(sender As Object, e As EventArgs)

    End Sub

#End Region

End Class
