' Maintenance form for one warehouse locator record. It shows the record's warehouse, locator
' number, name and abbreviation along with audit labels, checks the input, and sends add, change
' or delete requests through MasterfileBroker over the socket proxy. SetFormMode sets which boxes
' can be edited; in add mode it also puts in an empty record and calls DisplayData. DisplayData
' fills the boxes and audit labels, then runs the warehouse lookup, which stores its result in
' lblWHName.Tag for ValidateData to read later. SaveData validates, then GetData copies the boxes
' into the cloned record, and that clone is what gets sent.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.STRSYS

Public Class frmWarehouseLocatorInfo

#Region "Constructors/Destructors"
    ''' <summary>
    ''' The base constructor gets the caller, record and mode first. Startup chores run only after
    ''' InitializeComponent, so they can use the designer controls.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub
    ''' <summary>
    ''' Without an explicit mode, the form starts with no record loaded.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.NO_RECORD_LOADED)
    End Sub
    ''' <summary>
    ''' Without a calling form, Nothing is passed as the caller.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, TELTANOREnumerations.DATA_FORM_MODE.NO_RECORD_LOADED)
    End Sub
#End Region

#Region "Overrides/Overloads Inherited"
    ''' <summary>
    ''' Adds no steps beyond the base startup chores.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
    End Sub
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
        Try
            ' After the base clear, a blank warehouse box gets the global warehouse key. Any
            ' exception is swallowed, so a failed read leaves the box as it was.
            If (String.IsNullOrEmpty(Trim(Me.txtWH.Text))) Then
                Me.txtWH.Text = modGlobal.__GlobalWarehouse.Key
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()
        If (Me.CurrMasterfileRecord IsNot Nothing) Then
            Dim mfr As New WHOUSE_LOCATOR
            Try
                ' A Value that is not a WHOUSE_LOCATOR makes the cast throw, and display stops
                ' with the boxes and labels left unchanged. The instance created above is replaced
                ' here.
                mfr = CType(CurrMasterfileRecord.Value, WHOUSE_LOCATOR)
            Catch ex As Exception
                Return
            End Try

            Me.txtWH.Text = mfr.WhNo
            Me.txtNo.Text = mfr.No
            Me.txtAbbrev.Text = Trim(mfr.NameAbbr)
            Me.txtName.Text = Trim(mfr.Name)

            '>> update audit fields
            Dim dteAdded As Date = Nothing
            Dim dteChanged As Date = Nothing
            Dim strDateAdded As String = Nothing
            Dim strDateChanged As String = Nothing
            Dim strTimeAdded As String = Nothing
            Dim adder As String = Nothing
            Dim changer As String = Nothing

            ' In every mode except add, a blank operator shows STR_NULL_ID, a zero date shows
            ' STR_NULL_DATE and a zero timestamp shows STR_NULL_TIME.
            If (Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
                adder = Trim(mfr.OprIdAdd)
                changer = Trim(mfr.OprIdChg)

                If (String.IsNullOrEmpty(adder)) Then
                    adder = STR_NULL_ID
                End If
                If (String.IsNullOrEmpty(changer)) Then
                    changer = STR_NULL_ID
                End If

                dteAdded = mfr.DateAdded
                dteChanged = mfr.DateChged
                strDateAdded = IIf(modGlobal.isZeroDate(dteAdded), STR_NULL_DATE, modGlobal.GetDateInStandardTELTANORFomat(dteAdded))
                strDateChanged = IIf(modGlobal.isZeroDate(dteChanged), STR_NULL_DATE, modGlobal.GetDateInStandardTELTANORFomat(dteChanged))
                ' A TimeStamp of 0 counts as unset; any other value is formatted as HH:mm:ss. This
                ' single time is appended to either the added line or the changed line below.
                If (mfr.TimeStamp = 0) Then
                    strTimeAdded = STR_NULL_TIME
                Else
                    strTimeAdded = modGlobal.HPTimetoStrMulti(mfr.TimeStamp, "HH:mm:ss")
                End If
            Else
                ' A new record has no audit data yet, so in add mode blank operators fall back to
                ' the current user, and placeholders stand in for the dates.
                adder = Trim(mfr.OprIdAdd)
                changer = Trim(mfr.OprIdChg)

                If (String.IsNullOrEmpty(adder)) Then
                    adder = Trim(TELTANORClass.UserName)
                End If
                If (String.IsNullOrEmpty(changer)) Then
                    changer = Trim(TELTANORClass.UserName)
                End If
                dteAdded = mfr.DateAdded
                dteChanged = mfr.DateChged
                strDateAdded = IIf(modGlobal.isZeroDate(dteAdded), "??/??/????", modGlobal.GetDateInStandardTELTANORFomat(dteAdded))
                ' In add mode the change date always shows the placeholder, whatever the record
                ' holds.
                strDateChanged = "??/??/????"

                If (mfr.TimeStamp = 0) Then
                    strTimeAdded = STR_NULL_TIME
                Else
                    strTimeAdded = modGlobal.HPTimetoStrMulti(mfr.TimeStamp, "HH:mm:ss")
                End If
            End If

            ' Where the time goes: in add mode it goes on the added line. In update mode with a
            ' non-zero change date it goes on the changed line. Otherwise a zero change date puts
            ' it on the added line, and a real one puts it on the changed line. Example: update
            ' mode with a zero DateChged skips the first test and lands in the branch that puts
            ' the time on the added line.
            If (Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
                lblAddedBy.Text = "Added by: " + adder + " on: " + strDateAdded + " at: " + strTimeAdded
                lblLastChangedBy.Text = "Changed by: " + changer + " on: " + strDateChanged
            Else
                If (Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.UPDATE_RECORD AndAlso Not modGlobal.isZeroDate(dteChanged)) Then
                    lblAddedBy.Text = "Added by: " + adder + " on: " + strDateAdded
                    lblLastChangedBy.Text = "Changed by: " + changer + " on: " + strDateChanged + " at: " + strTimeAdded
                Else
                    If (modGlobal.isZeroDate(dteChanged)) Then
                        lblAddedBy.Text = "Added by: " + adder + " on: " + strDateAdded + " at: " + strTimeAdded
                        lblLastChangedBy.Text = "Changed by: " + changer + " on: " + strDateChanged
                    Else
                        lblAddedBy.Text = "Added by: " + adder + " on: " + strDateAdded
                        lblLastChangedBy.Text = "Changed by: " + changer + " on: " + strDateChanged + " at: " + strTimeAdded
                    End If
                End If
            End If
            '<< update audit fields

            HandleWarehouseValidation(Me.txtWH, New System.ComponentModel.CancelEventArgs)

            If (Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
                Me.txtWH.Focus()
            End If

            ' Text changes count as edits only from here on, because the handler that sets IsDirty
            ' checks TrackDataChange.
            Me.TrackDataChange = True
        End If
    End Sub
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            ' The key fields, warehouse and locator number, can be edited only when adding. Name
            ' and abbreviation can be edited whenever a record is loaded.
            txtWH.Editable = (theMode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
            txtNo.Editable = (theMode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD)
            txtName.Editable = (theMode <> TELTANOREnumerations.DATA_FORM_MODE.NO_RECORD_LOADED)
            txtAbbrev.Editable = (theMode <> TELTANOREnumerations.DATA_FORM_MODE.NO_RECORD_LOADED)

            If (theMode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
                ' Add mode swaps in an empty locator record and redisplays it, so the boxes show
                ' its values and the audit labels fall back to the current user. Exceptions
                ' anywhere in this method are swallowed.
                Me.CurrMasterfileRecord = New MasterfileBroker.WHOUSE_LOCATORRecord()
                Me.DisplayData()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If (Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
                ' When adding with a blank warehouse, the global warehouse is filled in and
                ' focused; otherwise focus moves on to the locator number.
                If (String.IsNullOrEmpty(Trim(txtWH.Text))) Then
                    txtWH.Text = modGlobal.__GlobalWarehouse.Key
                    txtWH.Focus()
                Else
                    txtNo.Focus()
                End If
            ElseIf (Mode = TELTANOREnumerations.DATA_FORM_MODE.UPDATE_RECORD) Then
                txtName.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function ValidateData() As Boolean
        ' The shared numeric check runs on the warehouse box before its text is read.
        VirtualReportForm.ValidateNumericValues(txtWH, New System.EventArgs)
        Dim fieldText As String = Trim(txtWH.Text)

        If (String.IsNullOrEmpty(fieldText)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        Else
            ' Tag holds the record from the last lookup; Nothing means that lookup found no
            ' warehouse, or the box was empty.
            If (lblWHName.Tag Is Nothing) Then
                DisplayStatus("This warehouse is not defined.")
                txtWH.Focus()
                Return False
            End If
            ' Even a warehouse that exists must pass the server's access check for this user.
            If (GlobalServerCalls.IsWarehouseAccessible(fieldText) = False) Then
                DisplayStatus("You do not have access to WH: " & fieldText)
                txtWH.Focus()
                Return False
            End If
        End If

        ' Checks run in a fixed order, and the first failure shows a message, focuses that box and
        ' returns False. For example, a blank name with a blank abbreviation reports only the
        ' name.
        fieldText = Trim(txtNo.Text)
        If (String.IsNullOrEmpty(fieldText)) Then
            DisplayStatus("Please enter the WH locator number")
            txtNo.Focus()
            Return False
        End If

        fieldText = Trim(txtName.Text)
        If (String.IsNullOrEmpty(fieldText)) Then
            DisplayStatus("Please enter the WH locator name")
            txtName.Focus()
            Return False
        End If

        fieldText = Trim(txtAbbrev.Text)
        If (String.IsNullOrEmpty(fieldText)) Then
            DisplayStatus("Please enter the WH locator abbreviation")
            txtAbbrev.Focus()
            Return False
        End If

        Return True
    End Function
    Public Overrides Function SaveData() As Boolean
        If (Not ValidateData()) Then Return False

        ' GetData writes the boxes into the cloned record, which is the one passed to the broker
        ' below.
        GetData()

        ' The mode picks Add or Change. IIf returns Object, which is converted back to the commit
        ' operation.
        Dim op As MasterfileBroker.MasterfileCommitOperation = IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim prms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy,
                                                                                                                    prms,
                                                                                                                    New MasterfileBroker.WHOUSE_LOCATORRecord,
                                                                                                                    op)
        ' The shared post-action helper interprets the broker result, and its Boolean becomes this
        ' method's result.
        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, op, result)
    End Function
    Public Overrides Function DeleteData() As Boolean
        ' The base DeleteData must return True before any delete request is sent.
        If Not MyBase.DeleteData() Then Return False

        Dim op As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete
        Dim prms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy,
                                                                                                                    prms,
                                                                                                                    New MasterfileBroker.WHOUSE_LOCATORRecord,
                                                                                                                    op)
        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, op, result)
    End Function
    Public Overrides Sub GetData()
        ' With no cloned record, nothing is copied.
        If (CurrClonedMasterfileRecord Is Nothing) Then Exit Sub
        Dim mfr As WHOUSE_LOCATOR = CType(CurrClonedMasterfileRecord.Value, WHOUSE_LOCATOR)

        mfr.WhNo = Trim(txtWH.Text)
        ' The locator number is fixed at 8 characters padded with spaces. For example, "12"
        ' becomes an 8-character string of "12" and six spaces, on the side chosen by the True
        ' argument.
        mfr.No = GetFixedLengthString(Trim(txtNo.Text), 8, " "c, True)
        mfr.NameAbbr = Trim(txtAbbrev.Text)
        mfr.Name = Trim(txtName.Text)

        If (Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_RECORD) Then
            ' set initial DINO filter value for new MFR
            mfr.DiNo = TELTANORClass.UserDiNo
            mfr.Dist = mfr.DiNo
            mfr.WhNo = Trim(txtWH.Text)
        End If

        ' The updated record is written back to the clone's Value so the request carries the
        ' changes.
        CurrClonedMasterfileRecord.Value = mfr
    End Sub
#End Region

    ''' <summary>
    ''' A typed view of the current record; it returns Nothing when the record is not a
    ''' WHOUSE_LOCATORRecord.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.WHOUSE_LOCATORRecord
        Get
            Return TryCast(Me.CurrMasterfileRecord, MasterfileBroker.WHOUSE_LOCATORRecord)
        End Get
    End Property

    Private Sub txtNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.TextChanged, txtNo.TextChanged, txtName.TextChanged, txtAbbrev.TextChanged
        ' An edit in any of the four boxes assigns IsDirty rather than only setting it to True, so
        ' it is False whenever no record is loaded or tracking is off.
        Me.IsDirty = ((Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.NO_RECORD_LOADED) AndAlso (Me.TrackDataChange))
    End Sub

    ''' <summary>
    ''' Looks up the warehouse in the global district. If found, the name shows in blue and Tag
    ''' holds the record; if the box is empty or the lookup fails, a maroon placeholder shows and
    ''' Tag is cleared. e.Cancel is never set, so leaving the box is never blocked.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWH.Validating
        Dim whNo As String = Me.txtWH.Text

        Dim validColor As Color = Color.Blue
        Dim errColor As Color = Color.Maroon

        If (Not String.IsNullOrEmpty(whNo)) Then
            ' An empty box skips this server call entirely.
            Dim theWh As MasterfileBroker.WAREHOUSERecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                            New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(modGlobal.__GlobalDistrict.DistNo, whNo))
            If (theWh IsNot Nothing) Then
                With Me.lblWHName
                    .ForeColor = validColor
                    .Text = Trim(CType(theWh.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name)
                    .Tag = theWh
                End With
            Else
                With Me.lblWHName
                    .ForeColor = errColor
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            With Me.lblWHName
                .ForeColor = errColor
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
            End With
        End If
    End Sub

End Class
