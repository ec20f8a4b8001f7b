' Turns the warehouse parameter record, the warehouse site record and a dragged stock item into
' state and controls on the issue-entry form. Setting CurrWHParmRecord stores the account-control
' code, sets up the account lookups, and then works out the GL posting mode and the three
' approval-level flags. It takes those from the site record when one is set and falls back to the
' warehouse record. Setting CurrWHSiteParmRecord works out the same values with the site values
' first and the warehouse values as fallback, so whichever setter runs last decides the CurrGLMode
' and CurrLevelN values and the labels. Both setters read the user's immediate-approval rights
' from UserSecurityManager. A level label turns green with an "Auto approval on Save" tip only
' when its display string is "P", the user holds that level's right, and the form is in update
' mode. The drag handlers fill the stock number from a dropped stock record, and the TextChanged
' handler keeps IsDirty in step with edits.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Validation
Imports TELTANORSystem.Reports
Imports TELTANORSystem.Security
Imports TELTANORSystem.Data.DBModelManager
Imports System.Resources
Imports System.Windows.Forms
Imports TELTANORSystem

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Class Level Fields"

#End Region

    ''' <summary>
    ''' The warehouse parameter record for the current issue. The setter is private, so only this
    ''' class can load it, and loading it also refreshes account, posting-mode, approval and
    ''' issue-date controls.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord

        Get
            Return Me._currWHParmRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)

            ' Stored before the mode check, so the getter returns the new record even in read-only
            ' mode, and the later reads of Me.CurrWHParmRecord in this setter see this same value.
            Me._currWHParmRecord = value

            ' In read-only mode only the backing field changes and no control is touched.
            If Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE Then
                If value IsNot Nothing Then

                    Dim acctCtrlCode As String = Trim$(value.AcctControl)

                    ' CurrAcctControl keeps the raw trimmed code. The label further down shows its
                    ' description instead.
                    Me.CurrAcctControl = acctCtrlCode
                    Dim oneAccountFlag As Boolean = value.OneAccountPerIssue

                    ' Auto-copying the default account is offered only when an issue may carry
                    ' more than one account.
                    tsmAutoCopyDefaultAccount.Enabled = Not oneAccountFlag

                    ' The issue account (IAC) can be looked up and edited only when several
                    ' accounts are allowed and a stock item is loaded. Otherwise it is locked.
                    If oneAccountFlag = False AndAlso Me.CurrStockItem IsNot Nothing Then
                        btnIACLU.Enabled = True
                        acctIAC.Editable = True
                    Else
                        btnIACLU.Enabled = False
                        acctIAC.Editable = False

                        ' When the issue account is locked and a stock item exists, it mirrors the
                        ' HAC account text. An exception while copying is swallowed and leaves IAC
                        ' as it was.
                        If Me.CurrStockItem IsNot Nothing Then
                            Try
                                acctIAC.ClipText = acctHAC.ClipText
                            Catch ex As Exception

                            End Try

                        End If

                    End If

                    ' For a new entry under the one-account rule, the HAC lookup is disabled as
                    ' well, so neither account can be picked by lookup.
                    If oneAccountFlag = True AndAlso Me.Mode = DATA_FORM_MODE.EDIT_NEW_MODE Then
                        Me.btnHACLU.Enabled = False
                        Me.btnIACLU.Enabled = False
                    End If

                    ' The description replaces the code only for display. For example, code "X"
                    ' becomes the label's Tag prefix followed by GetAcctCtrlDescription("X").
                    acctCtrlCode = Me.GetAcctCtrlDescription(acctCtrlCode)
                    Me.lblAcctCtrl.Text = CStr(Me.lblAcctCtrl.Tag) & acctCtrlCode

                    Dim rightLevel1 As Boolean

                    Dim rightLevel2 As Boolean

                    Dim rightLevel3 As Boolean

                    Dim fullApproval As UserSecurityManager.USERSEC_ISUPDT.Approval

                    ' Each level right is true when the user's flag is the all-levels value or
                    ' that level's single value. For example, ApproveLevel2ImmediatelyOnUpdate
                    ' gives only rightLevel2, while ApproveLevels123ImmediatelyOnUpdate gives all
                    ' three.
                    fullApproval = UserSecurityManager.USERSEC_ISUPDT.ApprovalFlags

                    If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel1ImmediatelyOnUpdate) Then
                        rightLevel1 = True
                    End If

                    If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel2ImmediatelyOnUpdate) Then
                        rightLevel2 = True
                    End If

                    If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel3ImmediatelyOnUpdate) Then
                        rightLevel3 = True
                    End If

                    ' RestrictedLevel is compared as the strings "1", "2" and "3", so at most one
                    ' of these flags is true. Each flag goes to GetApprovalFlagDisplayString for
                    ' its level.
                    Dim restrictedLevel1 As Boolean = (Me.CurrWHParmRecord.RestrictedLevel = "1")
                    Dim restrictedLevel2 As Boolean = (Me.CurrWHParmRecord.RestrictedLevel = "2")
                    Dim restrictedLevel3 As Boolean = (Me.CurrWHParmRecord.RestrictedLevel = "3")

                    ' errorMessage stays empty in this setter, so appending it to a label's text
                    ' adds nothing.
                    Dim errorMessage As String = ""

                    ' Placement of the ErrorProvider icon used for the auto-approval tip:
                    ' top-right of the label, padded by 8 pixels.
                    Dim tempIconAlignCode As System.Windows.Forms.ErrorIconAlignment = ErrorIconAlignment.TopRight
                    Dim tempIconPaddingCode As Integer = 8

                    'Site parms record is Nothing
                    If Me.CurrWHSiteParmRecord Is Nothing Then
                        'Default the approval codes to the warehouse record values.
                        Dim GLModeCode As String = Trim$(value.GLMode)

                        ' With no site record, the GL posting mode comes only from the warehouse
                        ' record.
                        Me.CurrGLMode = GLModeCode

                        GLModeCode = Me.GetGLModeDescription(GLModeCode)
                        Me.lblPostMode.Text = CStr(Me.lblPostMode.Tag) & GLModeCode

                        Dim level1Code As String = Nothing

                        ' In update mode the approval flags come from the warehouse record. In
                        ' other modes they come from the current issue record's ApprovalStatus,
                        ' where elements 0, 1 and 2 map to levels 1, 2 and 3.
                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level1Code = Trim$(value.Level1Flag)
                        Else
                            level1Code = Me.CurrMFRecord.ApprovalStatus(0)
                        End If

                        Dim level2Code As String = Nothing

                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level2Code = Trim$(value.Level2Flag)
                        Else
                            level2Code = Me.CurrMFRecord.ApprovalStatus(1)
                        End If

                        Dim level3Code As String = Nothing

                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level3Code = Trim$(value.Level3Flag)
                        Else
                            level3Code = Me.CurrMFRecord.ApprovalStatus(2)
                        End If

                        ' The raw flag codes are stored before being turned into display strings,
                        ' so CurrLevelNFlag never holds the display form.
                        Me.CurrLevel1Flag = level1Code
                        Me.CurrLevel2Flag = level2Code
                        Me.CurrLevel3Flag = level3Code

                        ' The "P" test below checks the display string returned for this level,
                        ' not the raw code, so the restricted flag can change the outcome.
                        level1Code = Me.GetApprovalFlagDisplayString(level1Code, restrictedLevel1)

                        ' Example: the display string is "P", the user holds
                        ' ApproveLevel1ImmediatelyOnUpdate, and the mode is EDIT_UPDATE_MODE, so
                        ' the label turns green with the auto-approval tip. Any other mode keeps
                        ' it black with the tip cleared.
                        If level1Code = "P" AndAlso rightLevel1 Then
                            If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                                With lblLevel_1
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level1Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_1, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_1, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_1, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_1
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level1Code
                                    ErrorProvider1.SetError(lblLevel_1, String.Empty)
                                End With
                            End If
                        Else
                            ' Clearing the error here removes a tip left over from a previously
                            ' loaded record.
                            With lblLevel_1
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level1Code
                                ErrorProvider1.SetError(lblLevel_1, String.Empty)
                            End With
                        End If

                        ' Level 2 repeats the level-1 display rules, using rightLevel2 and
                        ' restrictedLevel2.
                        level2Code = Me.GetApprovalFlagDisplayString(level2Code, restrictedLevel2)

                        If (level2Code = "P") AndAlso (rightLevel2) Then
                            If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                                With lblLevel_2
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level2Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_2, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_2, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_2, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_2
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level2Code
                                    ErrorProvider1.SetError(lblLevel_2, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_2
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level2Code
                                ErrorProvider1.SetError(lblLevel_2, String.Empty)
                            End With
                        End If

                        ' Level 3 repeats the same rules, using rightLevel3 and restrictedLevel3.
                        level3Code = Me.GetApprovalFlagDisplayString(level3Code, restrictedLevel3)

                        If (level3Code = "P") AndAlso (rightLevel3) Then
                            If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                                With lblLevel_3
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level3Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_3, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_3, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_3, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_3
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level3Code
                                    ErrorProvider1.SetError(lblLevel_3, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_3
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level3Code
                                ErrorProvider1.SetError(lblLevel_3, String.Empty)
                            End With
                        End If
                    Else
                        ' With a site record present, the site's GL mode wins, and the warehouse
                        ' GL mode is used only when the site value trims to empty.
                        Dim GLModeCode As String = Trim$(Me.CurrWHSiteParmRecord.GLMode)

                        If String.IsNullOrEmpty(GLModeCode) = True Then
                            GLModeCode = Trim$(value.GLMode)
                        End If

                        Me.CurrGLMode = GLModeCode

                        GLModeCode = Me.GetGLModeDescription(GLModeCode)
                        Me.lblPostMode.Text = CStr(Me.lblPostMode.Tag) & GLModeCode

                        Dim level1Code As String = Nothing

                        ' In update mode the site record supplies the flag. In other modes the
                        ' issue record's ApprovalStatus does, the same as in the no-site branch.
                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level1Code = Trim$(Me.CurrWHSiteParmRecord.Level1Flag)
                        Else
                            level1Code = Me.CurrMFRecord.ApprovalStatus(0)
                        End If

                        ' An empty flag from either source falls back to the warehouse record's
                        ' trimmed flag. For example, a blank site Level1Flag with a warehouse
                        ' Level1Flag of "A " gives "A".
                        If String.IsNullOrEmpty(level1Code) = True Then
                            level1Code = Trim$(value.Level1Flag)
                        End If

                        ' The resolved raw code is stored before display conversion, the same as
                        ' in the no-site branch.
                        Me.CurrLevel1Flag = level1Code

                        level1Code = Me.GetApprovalFlagDisplayString(level1Code, restrictedLevel1)

                        ' The display rules match the no-site branch: green with a tip only for
                        ' "P", with the level-1 right, in update mode.
                        If level1Code = "P" AndAlso rightLevel1 Then
                            If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                                With lblLevel_1
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level1Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_1, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_1, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_1, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_1
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level1Code
                                    ErrorProvider1.SetError(lblLevel_1, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_1
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level1Code
                                ErrorProvider1.SetError(lblLevel_1, String.Empty)
                            End With
                        End If


                        Dim level2Code As String = Nothing

                        ' Level 2 resolves with the same source order: site or issue record first,
                        ' then the warehouse flag when empty.
                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level2Code = Trim$(Me.CurrWHSiteParmRecord.Level2Flag)
                        Else
                            level2Code = Me.CurrMFRecord.ApprovalStatus(1)
                        End If

                        If String.IsNullOrEmpty(level2Code) = True Then
                            level2Code = Trim$(value.Level2Flag)
                        End If

                        Me.CurrLevel2Flag = level2Code

                        level2Code = Me.GetApprovalFlagDisplayString(level2Code, restrictedLevel2)

                        If (level2Code = "P") AndAlso (rightLevel2) Then
                            If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                                With lblLevel_2
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level2Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_2, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_2, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_2, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_2
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level2Code
                                    ErrorProvider1.SetError(lblLevel_2, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_2
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level2Code
                                ErrorProvider1.SetError(lblLevel_2, String.Empty)
                            End With
                        End If

                        Dim level3Code As String = Nothing

                        ' Level 3 resolves with the same source order as levels 1 and 2.
                        If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then
                            level3Code = Trim$(Me.CurrWHSiteParmRecord.Level3Flag)
                        Else
                            level3Code = Me.CurrMFRecord.ApprovalStatus(2)
                        End If

                        If String.IsNullOrEmpty(level3Code) = True Then
                            level3Code = Trim$(value.Level3Flag)
                        End If

                        Me.CurrLevel3Flag = level3Code

                        level3Code = Me.GetApprovalFlagDisplayString(level3Code, restrictedLevel3)

                        If (level3Code = "P") AndAlso (rightLevel3) Then
                            If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                                With lblLevel_3
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level3Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_3, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_3, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_3, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_3
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level3Code
                                    ErrorProvider1.SetError(lblLevel_3, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_3
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level3Code
                                ErrorProvider1.SetError(lblLevel_3, String.Empty)
                            End With
                        End If
                    End If

                    ' The issue date is adjusted only in update mode. New-entry mode leaves
                    ' qdtIssueDt as it is.
                    If Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE Then

                        Dim currValueDateFlag As Boolean = Me.CurrWHParmRecord.UseCurrentDateForIssues

                        With Me.qdtIssueDt
                            ' When the warehouse forces the current date, the control is cleared,
                            ' set to tomorrow and then to today, so the final assignment always
                            ' differs from the value just before it. The control is then locked
                            ' and skipped by Tab.
                            If (currValueDateFlag = True) Then
                                .ClearDate()
                                .Value = GetTomorrow()
                                .Value = Date.Today
                                .Editable = False
                                .TabStop = False
                            Else
                                ' Without the forced-date rule, the user may edit the issue date
                                ' and reach it by Tab.
                                .Editable = True
                                .TabStop = True
                            End If
                        End With

                    End If

                Else
                    ' With no warehouse record, the account-control and posting-mode labels fall
                    ' back to their bare Tag prefixes, and the issue date is fixed to today and
                    ' locked.
                    lblAcctCtrl.Text = lblAcctCtrl.Tag
                    lblPostMode.Text = lblPostMode.Tag

                    With Me.qdtIssueDt
                        .ClearDate()
                        .Value = GetTomorrow()
                        .Value = Date.Today
                        .Editable = False
                    End With
                End If
            End If


        End Set

    End Property

    ''' <summary>
    ''' The warehouse site record. It overrides the warehouse record's GL mode and approval flags
    ''' wherever its own values are non-empty.
    ''' </summary>
    Public Property CurrWHSiteParmRecord() As MasterfileBroker.WHOUSE_SITERecord

        Get
            Return Me._currWHSiteParmRecord
        End Get
        Set(ByVal value As MasterfileBroker.WHOUSE_SITERecord)

            ' Unlike CurrWHParmRecord, the value is not even stored in read-only mode, so the
            ' getter keeps returning the earlier record.
            If Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE Then

                Me._currWHSiteParmRecord = value

                Dim rightLevel1 As Boolean
                Dim rightLevel2 As Boolean
                Dim rightLevel3 As Boolean

                Dim fullApproval As UserSecurityManager.USERSEC_ISUPDT.Approval

                fullApproval = UserSecurityManager.USERSEC_ISUPDT.ApprovalFlags

                If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel1ImmediatelyOnUpdate) Then
                    rightLevel1 = True
                End If

                If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel2ImmediatelyOnUpdate) Then
                    rightLevel2 = True
                End If

                If (fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse fullApproval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel3ImmediatelyOnUpdate) Then
                    rightLevel3 = True
                End If

                ' Each restricted flag is guarded against a missing warehouse record. With none
                ' loaded, no level counts as restricted.
                Dim restrictedLevel1 As Boolean = (Me.CurrWHParmRecord IsNot Nothing AndAlso Me.CurrWHParmRecord.RestrictedLevel = "1")
                Dim restrictedLevel2 As Boolean = (Me.CurrWHParmRecord IsNot Nothing AndAlso Me.CurrWHParmRecord.RestrictedLevel = "2")
                Dim restrictedLevel3 As Boolean = (Me.CurrWHParmRecord IsNot Nothing AndAlso Me.CurrWHParmRecord.RestrictedLevel = "3")

                Dim errorMessage As String = ""

                Dim tempIconAlignCode As System.Windows.Forms.ErrorIconAlignment = ErrorIconAlignment.TopRight
                Dim tempIconPaddingCode As Integer = 8

                ' A non-null site record always supplies the flags here, whatever the mode, unlike
                ' the warehouse setter, which uses the issue record outside update mode.
                If value IsNot Nothing Then
                    Dim GLModeCode As String = Trim$(value.GLMode)
                    Dim level1Code As String = Trim$(value.Level1Flag)
                    Dim level2Code As String = Trim$(value.Level2Flag)
                    Dim level3Code As String = Trim$(value.Level3Flag)


                    ' Empty site values fall back to the warehouse record's values as stored,
                    ' without trimming. With no warehouse record they stay empty.
                    If String.IsNullOrEmpty(GLModeCode) = True AndAlso Me.CurrWHParmRecord IsNot Nothing Then
                        GLModeCode = Me.CurrWHParmRecord.GLMode
                    End If

                    If String.IsNullOrEmpty(level1Code) = True AndAlso Me.CurrWHParmRecord IsNot Nothing Then
                        level1Code = Me.CurrWHParmRecord.Level1Flag
                    End If

                    If String.IsNullOrEmpty(level2Code) = True AndAlso Me.CurrWHParmRecord IsNot Nothing Then
                        level2Code = Me.CurrWHParmRecord.Level2Flag
                    End If

                    If String.IsNullOrEmpty(level3Code) = True AndAlso Me.CurrWHParmRecord IsNot Nothing Then
                        level3Code = Me.CurrWHParmRecord.Level3Flag
                    End If

                    ' The resolved raw codes replace whatever the warehouse setter stored earlier.
                    Me.CurrGLMode = GLModeCode
                    Me.CurrLevel1Flag = level1Code
                    Me.CurrLevel2Flag = level2Code
                    Me.CurrLevel3Flag = level3Code

                    GLModeCode = Me.GetGLModeDescription(GLModeCode)
                    Me.lblPostMode.Text = CStr(Me.lblPostMode.Tag) & GLModeCode

                    ' The same display rule applies: a "P" display string, the level's right, and
                    ' update mode together give a green label and the auto-approval tip.
                    level1Code = GetApprovalFlagDisplayString(level1Code, restrictedLevel1)

                    If (level1Code = "P") AndAlso (rightLevel1) Then
                        If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                            With lblLevel_1
                                .ForeColor = Color.Green
                                .Text = CStr(.Tag) & level1Code & errorMessage
                                ErrorProvider1.SetIconAlignment(lblLevel_1, tempIconAlignCode)
                                ErrorProvider1.SetIconPadding(lblLevel_1, tempIconPaddingCode)
                                ErrorProvider1.SetError(lblLevel_1, "Auto approval on Save")
                            End With
                        Else
                            With lblLevel_1
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level1Code
                                ErrorProvider1.SetError(lblLevel_1, String.Empty)
                            End With
                        End If
                    Else
                        With lblLevel_1
                            .ForeColor = Color.Black
                            .Text = CStr(.Tag) & level1Code
                            ErrorProvider1.SetError(lblLevel_1, String.Empty)
                        End With
                    End If

                    ' Level 2 follows the level-1 rules, using rightLevel2 and restrictedLevel2.
                    level2Code = Me.GetApprovalFlagDisplayString(level2Code, restrictedLevel2)

                    If (level2Code = "P") AndAlso (rightLevel2) Then
                        If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                            With lblLevel_2
                                .ForeColor = Color.Green
                                .Text = CStr(.Tag) & level2Code & errorMessage
                                ErrorProvider1.SetIconAlignment(lblLevel_2, tempIconAlignCode)
                                ErrorProvider1.SetIconPadding(lblLevel_2, tempIconPaddingCode)
                                ErrorProvider1.SetError(lblLevel_2, "Auto approval on Save")
                            End With
                        Else
                            With lblLevel_2
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level2Code
                                ErrorProvider1.SetError(lblLevel_2, String.Empty)
                            End With
                        End If
                    Else
                        With lblLevel_2
                            .ForeColor = Color.Black
                            .Text = CStr(.Tag) & level2Code
                            ErrorProvider1.SetError(lblLevel_2, String.Empty)
                        End With
                    End If

                    level3Code = Me.GetApprovalFlagDisplayString(level3Code, restrictedLevel3)

                    ' The "P" test and the rights test are nested here instead of joined with
                    ' AndAlso, but they lead to the same three outcomes as the other levels.
                    If (level3Code = "P") Then
                        If (rightLevel3) Then
                            If (Me.Mode = DATA_FORM_MODE.EDIT_UPDATE_MODE) Then
                                With lblLevel_3
                                    .ForeColor = Color.Green
                                    .Text = CStr(.Tag) & level3Code & errorMessage
                                    ErrorProvider1.SetIconAlignment(lblLevel_3, tempIconAlignCode)
                                    ErrorProvider1.SetIconPadding(lblLevel_3, tempIconPaddingCode)
                                    ErrorProvider1.SetError(lblLevel_3, "Auto approval on Save")
                                End With
                            Else
                                With lblLevel_3
                                    .ForeColor = Color.Black
                                    .Text = CStr(.Tag) & level3Code
                                    ErrorProvider1.SetError(lblLevel_3, String.Empty)
                                End With
                            End If
                        Else
                            With lblLevel_3
                                .ForeColor = Color.Black
                                .Text = CStr(.Tag) & level3Code
                                ErrorProvider1.SetError(lblLevel_3, String.Empty)
                            End With
                        End If
                    Else
                        With lblLevel_3
                            .ForeColor = Color.Black
                            .Text = CStr(.Tag) & level3Code
                            ErrorProvider1.SetError(lblLevel_3, String.Empty)
                        End With
                    End If
                ElseIf Me.CurrWHParmRecord Is Nothing Then

                    Me.CurrGLMode = Nothing
                    Me.CurrLevel1Flag = Nothing
                    Me.CurrLevel2Flag = Nothing
                    Me.CurrLevel3Flag = Nothing


                    lblPostMode.Text = lblPostMode.Tag

                    ' Each label keeps only its Tag prefix, and its tip is cleared. Only level 1
                    ' also has its icon alignment and padding reset.
                    With lblLevel_1
                        .ForeColor = Color.Black
                        .Text = CStr(.Tag)
                        ErrorProvider1.SetIconAlignment(lblLevel_1, tempIconAlignCode)
                        ErrorProvider1.SetIconPadding(lblLevel_1, tempIconPaddingCode)
                        ErrorProvider1.SetError(lblLevel_1, String.Empty)
                    End With

                    With lblLevel_2
                        .ForeColor = Color.Black
                        .Text = CStr(.Tag)
                        ErrorProvider1.SetError(lblLevel_2, String.Empty)
                    End With

                    With lblLevel_3
                        .ForeColor = Color.Black
                        .Text = CStr(.Tag)
                        ErrorProvider1.SetError(lblLevel_3, String.Empty)
                    End With

                End If
            End If

        End Set

    End Property
    ''' <summary>
    ''' The base class's current masterfile record viewed as an issue record. It is Nothing when
    ''' that record is of another type.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.ISSUERecord
        Get
            ' TryCast returns Nothing instead of throwing on a type mismatch. Callers such as the
            ' warehouse setter index ApprovalStatus on the result.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.ISSUERecord)
        End Get
    End Property
    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currIssueRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUERecord)
            _currIssueRecord = value
        End Set
    End Property
    ''' <summary>
    ''' The stock item currently loaded on the issue. The warehouse setter checks it to decide
    ''' whether the issue account can be edited or must mirror HAC.
    ''' </summary>
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As MasterfileBroker.STOCKRecord)
            _currStockItem = value
        End Set
    End Property
    ''' <summary>
    ''' The warehouse of the current issue header. A dropped stock item is accepted only when its
    ''' WhNo matches this warehouse's WhNo.
    ''' </summary>
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only from outside. Only this class can change the backing value.
    ''' </summary>
    Public ReadOnly Property CurrDist() As String
        Get
            Return _currDist
        End Get
    End Property
    Public Property CurrFY() As MasterfileBroker.FiscalYear
        Get
            Return _currFY
        End Get
        Set(ByVal value As MasterfileBroker.FiscalYear)
            _currFY = value
        End Set
    End Property

    ''' <summary>
    ''' The Copy effect is set before any check, so the cursor shows a copy for any dragged data.
    ''' Only a stock record also calls ChangeCursor.
    ''' </summary>
    Private Sub txtStockNo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtStockNo.DragEnter
        Try
            e.Effect = DragDropEffects.Copy
            Dim dataObj As IDataObject = e.Data
            If dataObj Is Nothing Then
                Return
            End If
            If Not dataObj.GetDataPresent(GetType(MasterfileBroker.STOCKRecord)) Then
                Return
            End If
            ' The record is read through e.Data, which is the same object as dataObj. Exceptions
            ' anywhere in the handler are swallowed, so a bad drag only loses the cursor change.
            Dim stockItem As MasterfileBroker.STOCKRecord = CType(e.Data.GetData(GetType(MasterfileBroker.STOCKRecord)), MasterfileBroker.STOCKRecord)
            If stockItem IsNot Nothing Then
                ChangeCursor(stockItem)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the stock number from a dropped stock record and runs the same validation as typed
    ''' input.
    ''' </summary>
    Private Sub txtStockNo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtStockNo.DragDrop
        Try
            Dim dataObj As IDataObject = e.Data
            If dataObj Is Nothing Then
                Return
            End If
            If Not dataObj.GetDataPresent(GetType(MasterfileBroker.STOCKRecord)) Then
                Return
            End If
            Dim stockItem As MasterfileBroker.STOCKRecord = CType(e.Data.GetData(GetType(MasterfileBroker.STOCKRecord)), MasterfileBroker.STOCKRecord)
            If stockItem IsNot Nothing Then
                ' The drop is ignored when the stock field is locked or no warehouse header is
                ' loaded, so nothing changes and no message is shown.
                If Not txtStockNo.Editable Then
                    Return
                End If
                If Me.CurrWH Is Nothing Then
                    Return
                End If
                ' A stock item from another warehouse is refused with a message and leaves the
                ' stock number unchanged.
                If Me.CurrWH.WhNo <> stockItem.WhNo Then
                    MsgBox("This stock item belongs to a different warehouse", MsgBoxStyle.Exclamation, "Stock item - Order header WH mismatch")
                    Return
                End If
                ' A deactivated item is still entered and validated, but focus stays on the stock
                ' number, whereas an active item moves focus on to the quantity issued.
                If stockItem.Deactivated Then
                    txtStockNo.Text = stockItem.SkNo
                    HandleStockValidation(sender, EventArgs.Empty)
                    txtStockNo.Focus()
                Else
                    txtStockNo.Text = stockItem.SkNo
                    HandleStockValidation(sender, EventArgs.Empty)
                    txtQtyIssued.Focus()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all the listed text boxes. IsDirty is assigned, not only set to True, so
    ''' a change made while TrackDataChange is off, or in read-only mode, resets IsDirty to False.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeaderDesc.TextChanged, txtIssueNo.TextChanged, txtWH.TextChanged, txtFY.TextChanged, txtQtyIssued.TextChanged, txtStockNo.TextChanged, txtBIDesc.TextChanged, txtQtyBI.TextChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

End Class
