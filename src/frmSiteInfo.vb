' Shows and edits one site master-file record (number, abbreviation and name) in a data form whose
' behaviour depends on the form mode. The constructors pass the calling form, record and mode to
' the base form, then run the startup chores. SetFormMode decides which text boxes can be edited;
' in add mode it also swaps in a fresh site record and redisplays it. DisplayData copies the
' current record into the boxes, builds the added-by and changed-by labels, then turns on change
' tracking so later edits mark the form dirty. SaveData validates, copies the boxes into the
' cloned record through GetData and sends it to the broker as an add or a change; DeleteData sends
' the clone as a delete.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmSiteInfo.vb
'  Namespace:		  TalveVo
'  Class:			      frmSiteInfo
'  Purpose:          Enables the user to enter information about the site
'                    when queried by the system or the end-user.


Public Class frmSiteInfo
#Region "Form Initialization Code"


    ''' <summary>
    ''' Main constructor. PeformStartupChores runs after InitializeComponent, so the designer
    ''' controls already exist when the startup code runs.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase, _
                    ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub
    ''' <summary>
    ''' With no mode given the form opens read-only, so New(caller, rec) is the same as New(caller,
    ''' rec, READ_ONLY_MODE).
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, DATA_FORM_MODE.READ_ONLY_MODE)
    End Sub
    ''' <summary>
    ''' No calling form is given here; Nothing is passed on to the base constructor.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.READ_ONLY_MODE)
    End Sub
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
    End Sub

#End Region

#Region "Form framework Code"
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
    End Sub
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        Dim a_rec As SITE

        If Not CurrMasterfileRecord Is Nothing Then
            Try
                ' If Value is not a SITE, the cast throws and the method returns without filling
                ' the boxes and without turning on TrackDataChange.
                a_rec = CType(CurrMasterfileRecord.Value, SITE)
            Catch ex As Exception
                Exit Sub
            End Try
            With txtNo
                ' The site number is shown as stored, while the abbreviation and name are trimmed.
                .Text = a_rec.No
            End With
            With txtAbbrev
                .Text = Trim(a_rec.NameAbbr)
            End With
            With txtName
                .Text = Trim(a_rec.Name)
            End With
            Dim theDateOfMFRAdd As New Date
            Dim theDateOfMFRChg As New Date
            Dim theDateOfMFRAddStr As String = Nothing
            Dim theDateOfMFRChgStr As String = Nothing
            Dim theTimeOfMFRAdd As String = Nothing
            Dim theAddOprId As String = Nothing
            Dim theChgOprId As String = Nothing

            ' Outside add mode, empty operator ids show STR_NULL_ID and zero dates show
            ' STR_NULL_DATE. In add mode, empty ids fall back to the signed-in user's name
            ' instead.
            If Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE Then
                ' Get the operator id of the person who added the record.

                theAddOprId = Trim(a_rec.OprIdAdd)

                theChgOprId = Trim(a_rec.OprIdChg)
                If String.IsNullOrEmpty(theAddOprId) Then
                    theAddOprId = STR_NULL_ID
                End If
                If String.IsNullOrEmpty(theChgOprId) Then
                    theChgOprId = STR_NULL_ID
                End If
                theDateOfMFRAdd = a_rec.DateAdded

                theDateOfMFRChg = a_rec.DateChged
                ' IIf evaluates both arms, so the date format call runs even for a zero date; only
                ' the chosen string is kept.
                theDateOfMFRAddStr = IIf(isZeroDate(theDateOfMFRAdd), STR_NULL_DATE, GetDateInStandardTELTANORFomat(theDateOfMFRAdd))
                theDateOfMFRChgStr = IIf(isZeroDate(theDateOfMFRChg), STR_NULL_DATE, GetDateInStandardTELTANORFomat(theDateOfMFRChg))
                ' A single timestamp is used, and the label code below attaches it to either the
                ' added line or the changed line. A zero value shows STR_NULL_TIME; any other
                ' value is formatted as hours, minutes and seconds.
                If a_rec.TimeStamp = 0 Then
                    theTimeOfMFRAdd = STR_NULL_TIME
                Else
                    theTimeOfMFRAdd = HPTimetoStrMulti(a_rec.TimeStamp, "HH:mm:ss")
                End If
            Else
                ' Get the operator id of the current user

                theAddOprId = Trim(a_rec.OprIdAdd)
                theChgOprId = Trim(a_rec.OprIdChg)
                If String.IsNullOrEmpty(theAddOprId) Then
                    theAddOprId = Trim(TELTANORClass.UserName)

                End If
                If String.IsNullOrEmpty(theChgOprId) Then
                    theChgOprId = Trim(TELTANORClass.UserName)
                End If
                theDateOfMFRAdd = a_rec.DateAdded
                theDateOfMFRChg = a_rec.DateChged
                theDateOfMFRAddStr = IIf(isZeroDate(theDateOfMFRAdd), "??/??/????", GetDateInStandardTELTANORFomat(theDateOfMFRAdd))
                ' In add mode the change date is always shown as this placeholder, whatever
                ' DateChged holds.
                theDateOfMFRChgStr = "??/??/????"
                If a_rec.TimeStamp = 0 Then
                    theTimeOfMFRAdd = STR_NULL_TIME
                Else
                    theTimeOfMFRAdd = HPTimetoStrMulti(a_rec.TimeStamp, "HH:mm:ss")
                End If
            End If
            ' Chooses which label gets the time. Add mode puts it on the added line and change
            ' mode puts it on the changed line. In any other mode the change date decides. For
            ' example, with a zero DateChged the labels read "Added by: X on: <add date> at:
            ' <time>" and "Changed by: Y on: STR_NULL_DATE".
            If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE Then
                lblAddedBy.Text = "Added by: " + theAddOprId + " on: " + theDateOfMFRAddStr + " at: " + theTimeOfMFRAdd
                lblLastChangedBy.Text = "Changed by: " + theChgOprId + " on: " + theDateOfMFRChgStr
            ElseIf Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_CHANGE_ONLY_MODE Then
                lblAddedBy.Text = "Added by: " + theAddOprId + " on: " + theDateOfMFRAddStr
                lblLastChangedBy.Text = "Changed by: " + theChgOprId + " on: " + theDateOfMFRChgStr + " at: " + theTimeOfMFRAdd
            Else
                ' A zero change date means the record has never been changed, so the time belongs
                ' to the add.
                If isZeroDate(theDateOfMFRChg) Then ' it is a first add. 

                    lblAddedBy.Text = "Added by: " + theAddOprId + " on: " + theDateOfMFRAddStr + " at: " + theTimeOfMFRAdd
                    lblLastChangedBy.Text = "Changed by: " + theChgOprId + " on: " + theDateOfMFRChgStr
                Else
                    lblAddedBy.Text = "Added by: " + theAddOprId + " on: " + theDateOfMFRAddStr
                    lblLastChangedBy.Text = "Changed by: " + theChgOprId + " on: " + theDateOfMFRChgStr + " at: " + theTimeOfMFRAdd
                End If
            End If
            ' Set only after the boxes are filled. The TextChanged handler copies this flag into
            ' IsDirty, so edits made from now on mark the form dirty unless it is read-only.
            TrackDataChange = True
        End If

    End Sub
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        ' The site number can be edited only in add mode, so an existing record keeps its number.
        ' The name and abbreviation can be edited in every mode except read-only.
        Try
            'when readonly, set the text boxes uneditable
            txtNo.Editable = (theMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE)
            txtName.Editable = (theMode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE)
            txtAbbrev.Editable = (theMode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE)
            If theMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE Then
                ' Add mode starts from a new, empty SITERecord. DisplayData then shows the
                ' signed-in user in place of the empty operator ids.
                CurrMasterfileRecord = New MasterfileBroker.SITERecord
                DisplayData()
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Depending on the form mode, based on the key values entered in the top
    ''' panel by the user, move the focus to the next control below the panel.
    ''' This behaviour is required since, the predefault focus behaviour depends on
    ''' how the objects are arranged in the form and to override the behaviour to achieve
    ''' the desired results, we need to manually set the focus to the next appropriate control
    ''' based on the logic, in this method.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        ' In any mode other than add or change, the focus is left where it is.
        Try
            If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE Then
                txtNo.Focus()
            ElseIf Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_CHANGE_ONLY_MODE Then
                txtName.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Function ValidateData() As Boolean
        ' The numeric check runs on txtNo before its text is read. The checks then run in order:
        ' number, site access, name, abbreviation. The first one that fails shows a status
        ' message, focuses its box and returns False.
        VirtualReportForm.ValidateNumericValues(txtNo, New System.EventArgs)
        'A site number must be entered
        Dim strTemp As String
        strTemp = Trim(txtNo.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the site number")
            txtNo.Focus()
            Return False
        End If
        ' Access is checked on the server against the trimmed number each time the form is
        ' validated.
        If Not GlobalServerCalls.IsSiteAccessible(strTemp) Then
            DisplayStatus("You do not have access to Site: " + strTemp)
            txtNo.Focus()
            Return False
        End If
        strTemp = Trim(txtName.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the site name")
            txtName.Focus()
            Return False
        End If
        'An abbreviation must be entered.
        strTemp = Trim(txtAbbrev.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the site abbreviation")
            txtAbbrev.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The order matters: validate first, then GetData copies the boxes into the clone, then
    ''' commit. The commit is Add in add mode and Change in every other mode. The broker receives
    ''' the clone, and TakePostAddChangeDeleteAction decides the return value.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        GetData()

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation
        commitOperation = IIf(Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.SITERecord, commitOperation)
        Return TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
    End Function
    Public Overrides Function DeleteData() As Boolean
        ' The delete goes ahead only if the base DeleteData returns True. Neither validation nor
        ' GetData runs here, so the clone is sent as it stands.
        If Not MyBase.DeleteData() Then
            Return False
        End If

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.SITERecord, commitOperation)
        Return TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
    End Function
    ''' <summary>
    ''' Does nothing when there is no cloned record. Only the clone is changed; the current record
    ''' is left untouched until a save.
    ''' </summary>
    Public Overrides Sub GetData()

        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim RdStateRec As SITE = CType(CurrClonedMasterfileRecord.Value, SITE)
            With RdStateRec
                .No = Trim(txtNo.Text)
                .NameAbbr = Trim(txtAbbrev.Text)
                .Name = Trim(txtName.Text)

                'set operator data
                If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.TRANS_ADD_ONLY_MODE Then
                    ' In add mode, both DiNo and Dist are set to the signed-in user's UserDiNo.
                    .DiNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
                    .Dist = .DiNo
                End If
            End With
            ' Assigned back so the clone carries the edits whether Value hands out the record
            ' itself or a copy.
            CurrClonedMasterfileRecord.Value = RdStateRec
        End If

    End Sub
#End Region

    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.SITERecord
        Get
            ' TryCast returns Nothing, rather than throwing, when the current record is not a
            ' SITERecord.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.SITERecord)
        End Get
    End Property

#Region " Form Controls' event handlers"

    ''' <summary>
    ''' One handler serves all three boxes. Read-only mode forces IsDirty to False. In other modes
    ''' IsDirty takes TrackDataChange, so text changes count only after DisplayData has switched
    ''' tracking on.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged, txtNo.TextChanged, txtAbbrev.TextChanged


        IsDirty = If(Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE, False, TrackDataChange)


    End Sub

#End Region

End Class
