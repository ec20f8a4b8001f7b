' Base Windows form for maintaining a single masterfile record. The chained constructors build the
' designer layout and status strip, then store the calling form, the record, the lookup-only flag
' and the mode. Navigation and grid updates are passed to the main form's currently visible search
' control. When that control is missing or hidden, the calls do nothing, and any exception it
' raises is swallowed so that the form keeps working. Numeric text boxes get a shared validating
' handler, and overridable members supply defaults for attachments, writability, save-and-return
' and startup that derived forms can replace.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.DBAccess
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.WCFServices.Wrappers
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerOperations
Imports TELTANORSystem.WCFServices.Wrappers.SQLHelpers

Partial Public Class frmMasterfileMaintenanceFormBase
    Inherits Form
    Implements IDataForm

#Region "Component Events"

#End Region

#Region "Class Level Declarations"

    Private _currIsDeactivated As Boolean = False
    ''' <summary>
    ''' The form starts in NA_MODE, which DoNavigation treats as having nothing to save.
    ''' </summary>
    Private _currMode As DATA_FORM_MODE = DATA_FORM_MODE.NA_MODE
    Private _isDirty As Boolean = False
    Private _trackDataChange As Boolean = False
    Private _lookUpOnly As Boolean = False
    ''' <summary>
    ''' Protected so that derived forms can change the document type used for attachments.
    ''' </summary>
    Protected _CurrAttachmentDocType As AttachmentDocType = AttachmentDocType.MASTERFILE

    ''' <summary>
    ''' The button name is matched by substring and tested in order First, Previous, Next, with
    ''' anything else treated as Last; for example "tsbNextRec" calls shownext.
    ''' </summary>
    Protected Overridable Sub DoNavigation(ByVal ctrlName As String)
        ' Short-circuit chain: navigation goes ahead with no prompt in NA_MODE or when the form is
        ' not dirty. Answering No goes ahead without saving, and answering Yes goes ahead only if
        ' SaveData returns True.
        If Mode = DATA_FORM_MODE.NA_MODE OrElse IsDirty = False OrElse MsgBox("You have unsaved changes on the form. Save changes?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save changes?") <> MsgBoxResult.Yes OrElse SaveData() Then
            ' display the first record
            Dim mainForm As frmMain = EntryPoint._mainForm

            If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
                ' A failed move, such as Previous on the first record, is ignored, so the form
                ' stays on the current record.
                Try
                    If ctrlName.Contains("First") Then
                        mainForm.CurrVisibleSearchControl.showfirst(Mode)
                    ElseIf ctrlName.Contains("Previous") Then
                        mainForm.CurrVisibleSearchControl.showprevious(Mode)
                    ElseIf ctrlName.Contains("Next") Then
                        mainForm.CurrVisibleSearchControl.shownext(Mode)
                    Else
                        ' Last
                        mainForm.CurrVisibleSearchControl.showlast(Mode)
                    End If
                Catch ex As Exception
                    ' fails if there's no first record or if the current selected record has no previous records etc 
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the edited record's row in the visible search grid; errors are ignored so that a
    ''' grid problem never blocks a save.
    ''' </summary>
    Protected Overridable Sub UpdateRecordOnGrid(ByVal updatedRec As MasterfileRecordBase)
        Dim mainForm As frmMain = EntryPoint._mainForm
        If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
            Try
                mainForm.CurrVisibleSearchControl.UpdateRecordOnGrid(updatedRec)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reruns the whole search instead of inserting a row, so a new record appears only if it
    ''' matches the current criteria.
    ''' </summary>
    Protected Shared Sub AddNewRecordInGridIfApplicable()
        Dim mainForm As frmMain = EntryPoint._mainForm

        If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
            Try
                mainForm.CurrVisibleSearchControl.PerformSearch()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Appends the given record straight to the grid without rerunning the search.
    ''' </summary>
    Protected Shared Sub AddNewADJUSTMENTRecordInGridIfApplicable(ByVal adjRecord As MasterfileRecordBase)
        Dim mainForm As frmMain = EntryPoint._mainForm

        If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
            Try
                mainForm.CurrVisibleSearchControl.AddRecordToGrid(adjRecord)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Array overload of the same append, passed to AddRecordToGrid in a single call.
    ''' </summary>
    Protected Shared Sub AddNewADJUSTMENTRecordInGridIfApplicable(ByVal adjRecords() As MasterfileRecordBase)
        Dim mainForm As frmMain = EntryPoint._mainForm

        If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
            Try
                mainForm.CurrVisibleSearchControl.AddRecordToGrid(adjRecords)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Drops the record's row from the visible search grid, ignoring failures.
    ''' </summary>
    Protected Shared Sub RemoveRecordFromGrid(ByVal updatedRec As MasterfileRecordBase)
        Dim mainForm As frmMain = EntryPoint._mainForm

        If mainForm.CurrVisibleSearchControl IsNot Nothing AndAlso mainForm.CurrVisibleSearchControl.Visible Then
            Try
                mainForm.CurrVisibleSearchControl.RemoveRecordFromGrid(updatedRec)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Only reachable through the public overloads, so every instance gets the designer layout and
    ''' status strip before any of its state is set.
    ''' </summary>
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call. 
        ' set up SS manager 
        Me._SSManager = New TELTANORStatusStripManager(Me)
        ' The status strip starts in SEARCH mode with the form mode NA_MODE until the caller's
        ' mode is applied.
        Me.SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.SEARCH, DATA_FORM_MODE.NA_MODE)

        Try
            ' all hidden here. muse visible/displayed on certain forms
            tsbInstaPrint.Visible = False
            tsmInstaPrint.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mode is assigned last, so any logic run by its setter already sees the calling form, the
    ''' record and the lookup flag.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE, ByVal lookupOnly As Boolean)
        Me.New()

        Me.CurrCallingForm = callingForm
        Me.CurrMasterfileRecord = mfr
        Me.LookUpOnly = lookupOnly
        Me.Mode = mode

    End Sub
    ''' <summary>
    ''' Defaults lookupOnly to False.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE)
        Me.New(callingForm, mfr, mode, False)
    End Sub
    ''' <summary>
    ''' Defaults the mode to NA_MODE.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, DATA_FORM_MODE.NA_MODE)
    End Sub
    ''' <summary>
    ''' No calling form, so CurrCallingForm is left as Nothing.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.NA_MODE)
    End Sub

#End Region

#Region "Numeric Delegate Assignment"
    ''' <summary>
    ''' Caches every control on the form in CurrControlsOnForm and hooks the numeric validating
    ''' handler on currency and numeric text boxes, including those that allow dashes.
    ''' </summary>
    Private Sub AssignNumericFormatterDelegate()
        Me.CurrControlsOnForm = getAllControlsOnForm(Me)
        If Me.CurrControlsOnForm IsNot Nothing Then
            For Each ctrl In Me.CurrControlsOnForm
                ' The exact type is compared, so controls derived from TELTANORTextBox are not
                ' wired.
                If ctrl.GetType() Is GetType(TELTANORTextBox) Then
                    With DirectCast(ctrl, TELTANORTextBox)
                        Select Case .ContentSpec
                            Case TELTANORTextSpec.CURRENCY, TELTANORTextSpec.NUMERIC, TELTANORTextSpec.NUMERIC_WITH_DASH
                                Try
                                    ' Removing the handler before adding it keeps a single
                                    ' subscription when this method runs more than once.
                                    RemoveHandler .Validating, AddressOf Me.HandleNumericFieldsValidating
                                Catch ex As Exception

                                End Try
                                Try
                                    AddHandler .Validating, AddressOf Me.HandleNumericFieldsValidating
                                Catch ex As Exception

                                End Try


                        End Select
                    End With
                End If

            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The local CurrControlsOnForm hides the member of the same name, so the cached list is not
    ''' replaced here.
    ''' </summary>
    Private Sub FormatNumericFields()
        Dim CurrControlsOnForm As ArrayList = getAllControlsOnForm(Me)
        If CurrControlsOnForm IsNot Nothing Then
            For Each ctrl In CurrControlsOnForm
                If ctrl.GetType() Is GetType(TELTANORTextBox) Then
                    With DirectCast(ctrl, TELTANORTextBox)
                        If .Editable Then
                            Select Case .ContentSpec
                                Case TELTANORTextSpec.CURRENCY, TELTANORTextSpec.NUMERIC
                                    ' Calls the validating handler directly with a fresh
                                    ' CancelEventArgs, and a Cancel it sets is not checked. Only
                                    ' editable CURRENCY and NUMERIC boxes are handled here, so
                                    ' NUMERIC_WITH_DASH boxes are left unformatted.
                                    HandleNumericFieldsValidating(CType(ctrl, Control), New System.ComponentModel.CancelEventArgs)

                            End Select
                        End If
                    End With
                End If
            Next
        End If
    End Sub

#Region "Virtual Methods"
    Protected Overridable Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        ' The default launch info has the user's UserDiNo and UserYear and an empty Code, which
        ' derived forms override to point at a specific record.
        Return New AttachmentsManager.AttachmentLaunchInfo With {.Dist = UserDiNo, .FY = UserYear, .Code = String.Empty}
    End Function

    Protected Overridable Sub EnforceWritability(ByVal writable As Boolean)
        Try
            If writable = False Then
                ' the form is opened in viewing mode. no changes should be allowed at all
                tsbAdd.Enabled = False
                tsbChange.Enabled = False
                tsbInspect.Enabled = False
                tsbDelete.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsbSaveAndNext.Enabled = False
            Else

                ' If(x, writable, False) with writable True just keeps x, so this branch never
                ' enables a button; for example, a disabled tsbDelete stays disabled.
                tsbAdd.Enabled = If(tsbAdd.Enabled, writable, False)
                tsbChange.Enabled = If(tsbChange.Enabled, writable, False)
                tsbInspect.Enabled = If(tsbInspect.Enabled, writable, False)
                tsbDelete.Enabled = If(tsbDelete.Enabled, writable, False)
                tsbSaveAndReturn.Enabled = If(tsbSaveAndReturn.Enabled, writable, False)
                tsbSaveAndStay.Enabled = If(tsbSaveAndStay.Enabled, writable, False)
                tsbSaveAndNext.Enabled = If(tsbSaveAndNext.Enabled, writable, False)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True only while SaveAndReturn's SaveData call runs, so that SaveData can tell a
    ''' save-and-return apart from other saves.
    ''' </summary>
    Public Property SaveAndReturnRequested As Boolean = False
    Protected Overridable Sub SaveAndReturn()
        Try
            SaveAndReturnRequested = True
            If SaveData() Then
                ' After a successful save, the dirty flag and the skip flag stop CloseForm from
                ' asking about unsaved changes; if the save fails, the form stays open.
                ClearDirtyFlag()
                SkipAskingForSavedChanges = True
                CloseForm()
            End If
        Catch ex As Exception
        Finally
            ' Reset in Finally, so the flag never stays set after an exception.
            SaveAndReturnRequested = False
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing by default, and derived forms supply the behaviour.
    ''' </summary>
    Protected Overridable Sub SaveAndNext()
    End Sub

    Protected Overridable Sub PeformStartupChores()
        SetupToolbarAndMenus()
        '  allow entering dates in mm/dd/yy
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.MMDDYY)
        ' Date pickers are cleared after their style changes to MMDDYY, so the form opens with
        ' empty dates.
        ClearDatesOnForm(Me)
    End Sub

#End Region
End Class
