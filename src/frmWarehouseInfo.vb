Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

Public Class frmWarehouseInfo

#Region " Class Interface "

#Region " Class Constructors"

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    ''' <param name="callingForm">Standard param  - Form that opened this one.</param>
    ''' <param name="mfr">Standard param  - This form will begin processing with this CurrRecord.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal callingForm As Form, _
                   ByVal mfr As MasterfileRecordBase, _
                   ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

        ' The base constructor runs before InitializeComponent, so the controls do not exist yet
        ' during it.
        MyBase.New(callingForm, mfr, mode)

        'Initialize Form Object variables not initialized down in Windows code
        InitializeComponent()

        'Peform startup chores not already done in Base class New
        PeformStartupChores()

    End Sub

    Public Sub New(ByVal callingForm As Form, _
                   ByVal mfr As MasterfileRecordBase)

        ' With no mode given, the form opens in display mode.
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.dfmDISPLAY_MODE)

    End Sub

    Public Sub New(ByVal mfr As MasterfileRecordBase)

        ' Opens with no calling form, in display mode.
        Me.New(Nothing, mfr, TELTANOREnumerations.DATA_FORM_MODE.dfmDISPLAY_MODE)

    End Sub
#End Region

#End Region

#Region " Overridable Members "

    '******************************************************************
    ' Peforms all one-time-only type initialization chores for a 
    '    form existence. 
    '    
    '******************************************************************
    Protected Overrides Sub PeformStartupChores()

        'Call base class first
        MyBase.PeformStartupChores()

    End Sub

    '******************************************************************
    ' Resets form to its orignal as-displayed state. 
    '    
    '******************************************************************
    Public Overrides Sub ClearForm()

        'Call base class first
        MyBase.ClearForm()

    End Sub


    ''' <summary>
    ''' Fills the controls from CurrMasterfileRecord. With no record, or one whose value is not a
    ''' WAREHOUSE, the form is left as it was and TrackDataChange is not turned on.
    ''' </summary>
    Public Overrides Sub DisplayData()

        'Call base class first
        MyBase.DisplayData()

        If Not CurrMasterfileRecord Is Nothing Then

            'Cast to specific record type and snag it
            Dim whRec As Databases.STRSYS.WAREHOUSE
            Try
                whRec = CType(CurrMasterfileRecord.Value, Databases.STRSYS.WAREHOUSE)
            Catch ex As Exception
                ' A failed cast leaves the controls unfilled without any message.
                Exit Sub
            End Try


            ' Put the values into the form. 
            With whRec

                ' MaxLength only limits typing, so a stored number is shown in full even if it is
                ' longer than the field allows.
                Me.txtNo.Text = .No
                Me.txtAbbrev.Text = Trim(.NameAbbr)
                Me.txtName.Text = Trim(.Name)
                '----------------------------------------------------------------------
                'Fill in added and changed box
                '---------------------------------------------------------------------
                Dim da As Date = Nothing 'Date added
                Dim dc As Date = Nothing 'Date changed
                Dim fda As String = Nothing 'Formatted date added
                Dim fdc As String = Nothing 'Formatted date changed
                Dim ta As String = Nothing 'Time added
                Dim oa As String = Nothing 'Operator added
                Dim oc As String = Nothing 'Operator changed

                'Special case fills - Mode related filling
                If (Mode <> TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE) Then 'Changed or disp
                    'Snag the operator ids
                    oa = Trim(.OprIdAdd)
                    oc = Trim(.OprIdChg)
                    ' Outside add mode, blank operator ids are shown as STR_NULL_ID.
                    If (String.IsNullOrEmpty(oa)) Then
                        oa = STR_NULL_ID
                    End If
                    If (String.IsNullOrEmpty(oc)) Then
                        oc = STR_NULL_ID
                    End If
                    da = .DateAdded
                    dc = .DateChged
                    'snag the date added/changed adjust for null dates
                    fda = IIf(isZeroDate(da), STR_NULL_DATE, GetDateInStandardTELTANORFomat(da))
                    fdc = IIf(isZeroDate(dc), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dc))
                    'snag the time added, adjust for null values
                    If (.TimeStamp = 0) Then
                        ta = STR_NULL_TIME
                    Else
                        ta = HPTimetoStrMulti(.TimeStamp, "HH:mm:ss")
                    End If
                Else 'Add

                    'Snag the operator ids
                    oa = Trim(.OprIdAdd)
                    oc = Trim(.OprIdChg)
                    'add the current user as the operator
                    If (String.IsNullOrEmpty(oa)) Then
                        ' In add mode a blank operator id is shown as the current user, who will
                        ' be the one adding the record.
                        oa = Trim(TELTANORClass.UserName)
                    End If
                    If (String.IsNullOrEmpty(oc)) Then
                        oc = Trim(TELTANORClass.UserName)
                    End If
                    'Add rec always keeps add dates - changed dates set to default
                    da = .DateAdded
                    dc = .DateChged
                    'snag the date added/changed adjust for null dates
                    fda = IIf(isZeroDate(da), "??/??/????", GetDateInStandardTELTANORFomat(da))
                    ' In add mode the changed date is always shown as unknown, whatever the record
                    ' holds.
                    fdc = "??/??/????"
                    'snag the time added, adjust for null values
                    If (.TimeStamp = 0) Then
                        ta = STR_NULL_TIME
                    Else
                        ta = HPTimetoStrMulti(.TimeStamp, "HH:mm:ss")
                    End If
                End If 'special case processing

                ' There is one TimeStamp for the record, so only one line gets an " at: " time. In
                ' add mode it goes on the added line and in change mode on the changed line.
                If (Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE) Then

                    lblAddedBy.Text = "Added by: " & oa & " on: " & fda & " at: " & ta

                    lblLastChangedBy.Text = "Changed by: " & oc & " on: " & fdc

                ElseIf (Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmCHANGE_MODE) Then

                    lblAddedBy.Text = "Added by: " & oa & " on: " & fda

                    lblLastChangedBy.Text = "Changed by: " & oc & " on: " & fdc & " at: " & ta

                Else 'Other modes
                    ' A zero changed date means the record was never changed, so the single
                    ' TimeStamp is shown beside the added line. Otherwise it is shown beside the
                    ' changed line.
                    If isZeroDate(dc) Then
                        lblAddedBy.Text = "Added by: " & oa & " on: " & fda & " at: " & ta

                        lblLastChangedBy.Text = "Changed by: " & oc & " on: " & fdc
                    Else
                        lblAddedBy.Text = "Added by: " & oa & " on: " & fda

                        lblLastChangedBy.Text = "Changed by: " & oc & " on: " & fdc & " at: " & ta
                    End If

                End If

            End With

            'tell base class to go ahead and start tracking data (actually only pertinent for Add mode)
            TrackDataChange = True

        End If 'current masterfilerecord is not nothing

    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)

        'Call base class first to set Mode property and the Status message
        MyBase.SetFormMode(theMode)

        On Error Resume Next

        'Set various item editable or not based on form Mode.
        txtNo.Editable = (theMode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE)
        ' Name is editable in add and change mode, but the warehouse number only in add mode,
        ' since it identifies the record.
        txtName.Editable = (theMode <> TELTANOREnumerations.DATA_FORM_MODE.dfmDISPLAY_MODE)

        'Add mode - we start out with a blank record - so create a record so gets displayed
        If theMode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE Then
            ' Add mode swaps in a new blank WAREHOUSE record and redraws it, which also turns on
            ' TrackDataChange.
            CurrMasterfileRecord = New MasterfileBroker.WAREHOUSERecord
            DisplayData()
        End If

    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()

        ' A focus failure is ignored so that changing mode never stops on it.
        Try
            'Add mode requires special business rule for focus
            If (Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE) Then
                'Add - code first is the focus

                txtNo.Focus()

            ElseIf (Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmCHANGE_MODE) Then

                txtName.Focus() 'warehouse no is not editable in this mode

            End If
        Catch ex As Exception
        End Try

    End Sub

    '*****************************************************************************************
    'Purpose: To do validations of the data on your form entry here.
    'Returns: True if data is good else false.
    '*****************************************************************************************
    Public Overrides Function ValidateData() As Boolean

        'Always force validation of numeric fields
        VirtualReportForm.ValidateNumericValues(txtNo, New EventArgs())

        ' The checks run in this order and the first failure focuses its field and returns False.
        ' The server access check is only made once a number is present.
        Dim theNo As String = Trim(txtNo.Text)

        If (String.IsNullOrEmpty(theNo)) Then
            DisplayStatus("Please enter the warehouse number")
            txtNo.Focus()
            Return False
        ElseIf (Not GlobalServerCalls.IsWarehouseAccessible(theNo)) Then
            DisplayStatus("You do not have access to WH: " & theNo)
            txtNo.Focus()
            Return False
        ElseIf (String.IsNullOrEmpty(Trim(txtName.Text))) Then
            DisplayStatus("Please enter the warehouse name")
            txtName.Focus()
            Return False
        ElseIf (String.IsNullOrEmpty(Trim(txtAbbrev.Text))) Then
            DisplayStatus("Please enter the warehouse abbreviation")
            txtAbbrev.Focus()
            Return False
        End If

        Return True

    End Function

    '****************************************************************************
    'Purpose: Save data here and present info to the user as needed.
    'Notes: Normal masterfile record implementation
    '****************************************************************************
    Public Overrides Function SaveData() As Boolean

        ' GetData writes into CurrClonedMasterfileRecord, and that clone, not
        ' CurrMasterfileRecord, is what the broker receives.
        If Not ValidateData() Then Return False

        'Data passed validation - lets go on with the save
        GetData() 'Extract just the control values

        'Lets see what we have to call the record info
        Dim comOp As MasterfileBroker.MasterfileCommitOperation

        ' Every mode other than add is committed as a Change.
        comOp = IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE, _
                            MasterfileBroker.MasterfileCommitOperation.Add, _
                            MasterfileBroker.MasterfileCommitOperation.Change)

        'Get a request info object
        Dim reqParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)

        'Ask broker to save the rec 
        Dim resInfo As MasterfileBroker.MasterfileAddChangeDeleteResult = _
           MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, _
                                                            reqParms, _
                                                            New MasterfileBroker.WAREHOUSERecord, _
                                                            comOp)

        'Set flag to inicate data has been saved/deleted in case we are called modally (mdlOR classes)
        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, comOp, resInfo)

    End Function


    '****************************************************************************
    'Purpose: To request a data delete. 
    'Notes:  - Normal masterfile record based implementation.
    '****************************************************************************
    Public Overrides Function DeleteData() As Boolean

        ' The base class decides whether the delete goes ahead. No field validation is done before
        ' a delete.
        If Not MyBase.DeleteData() Then Return False

        Dim comOp As MasterfileBroker.MasterfileCommitOperation
        comOp = MasterfileBroker.MasterfileCommitOperation.Delete


        'Get a request info object
        Dim reqParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)

        'Ask broker to delete the existing item
        Dim resInfo As MasterfileBroker.MasterfileAddChangeDeleteResult = _
            MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, _
                                                         reqParms, _
                                                         New MasterfileBroker.WAREHOUSERecord, _
                                                         comOp)

        ' The base class handles the broker result and reports success or failure to the user.
        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, comOp, resInfo)

    End Function

    '****************************************************************************
    'Purpose: To extract the contents of your CONTROLS and put them in your DATA/Object components
    'Notes: Normal MasterfileRecord based implementation
    '****************************************************************************
    Public Overrides Sub GetData()

        ' Controls are copied only into the clone, so CurrMasterfileRecord keeps the displayed
        ' values until a save succeeds.
        If Not CurrClonedMasterfileRecord Is Nothing Then

            'Get a copy of the casted cloned record
            Dim whRec As Databases.STRSYS.WAREHOUSE = CType(CurrClonedMasterfileRecord.Value, Databases.STRSYS.WAREHOUSE)
            With whRec

                ' Values are stored trimmed, matching the trimmed checks in ValidateData.
                .No = Trim(txtNo.Text)
                .NameAbbr = Trim(txtAbbrev.Text)
                .Name = Trim(txtName.Text)
                ' DiNo and Dist come from the current user only when adding. A change keeps the
                ' record's existing values.
                If (Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmADD_MODE) Then
                    .DiNo = TELTANORClass.UserDiNo
                    .Dist = .DiNo
                End If

            End With

            'Put the updated copy back into the cloned record
            CurrClonedMasterfileRecord.Value = whRec

        End If

    End Sub


#End Region

#Region " Class Properties"

    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.WAREHOUSERecord
        Get
            ' Returns Nothing when the current record is not a WAREHOUSERecord.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.WAREHOUSERecord)
        End Get
    End Property

#End Region

#Region " Class Methods "

#End Region

#Region "Windows Control Event Handlers"

#Region " Warehouse Field Event Handlers "


    '****************************************************************************
    'Purpose: Track changes every time the user enters some text. 
    '****************************************************************************
    Private Sub txtNo_TextChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles txtNo.TextChanged, _
                                      txtAbbrev.TextChanged, _
                                      txtName.TextChanged
        ' This recomputes IsDirty on every edit. It stays False in display mode, and text set
        ' before DisplayData turns on TrackDataChange does not mark the form dirty.
        IsDirty = Mode <> TELTANOREnumerations.DATA_FORM_MODE.dfmDISPLAY_MODE AndAlso TrackDataChange

    End Sub

#End Region

#End Region

#Region " Class Implementation " ' Put class impl total overide stuff here.

#End Region

End Class
