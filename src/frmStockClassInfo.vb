' Maintains one stock class masterfile record: warehouse, class number, name, abbreviation,
' optional surcharge percentage, restocking fee with a dollar/percent indicator, and two override
' account classes (SC and RF). DisplayData copies the record into the controls, change handlers
' raise IsDirty once TrackDataChange is on, and SaveData runs ValidateData, copies the controls
' into the cloned record with GetData and sends it through MasterfileBroker. Warehouse validation
' stores the found WAREHOUSE record in lblWHName.Tag, which ValidateData later checks, and loads
' the warehouse parameter record whose default account classes fill two labels. The account lookup
' button starts an external lookup, and a BackgroundWorker polls for the returned account and
' hands it back to the UI thread through BeginInvoke.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class frmStockClassInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Form level declarations"
    ''' <summary>
    ''' Matches UpdateClipText's signature so the lookup worker thread can marshal the returned
    ''' account onto the UI thread with BeginInvoke.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(ByVal acctClass As TELTANORAccountClass, ByVal clipText As String)

    ''' <summary>
    ''' Warehouse parameter record for the warehouse in txtWH; it is only assigned through the
    ''' private CurrWHParmRecord setter, which also refreshes the default account class labels.
    ''' </summary>
    Private _currWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord = Nothing
#End Region

#Region "Constructor Code"
    ''' <summary>
    ''' Main constructor; the other two delegate here. A missing global district closes the form
    ''' early, because startup chores and the account class setup both read __GlobalDistrict.Value.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If __GlobalDistrict Is Nothing Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Me.CloseForm()
            ' Exit Sub after CloseForm keeps PeformStartupChores and the MRU load from running
            ' against a missing district.
            Exit Sub
        End If
        Me.PeformStartupChores()
        LoadAccountClassMRU()
    End Sub
    ''' <summary>
    ''' Fills the recently used account lists of both override controls; any exception is swallowed
    ''' so a failed load leaves the lists as they were without stopping the form.
    ''' NotifyAccountsMRUChanged calls this again when the shared list changes.
    ''' </summary>
    Private Sub LoadAccountClassMRU()
        Try
            InitialLoadOfAccountClass(Me.acctWHOverrideRF)
            InitialLoadOfAccountClass(Me.acctWHOverrideSC)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the record in NoDisplay mode with the given calling form.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)

        Me.New(callingForm, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NoDisplay)


    End Sub

    ''' <summary>
    ''' Opens the record in NoDisplay mode with no calling form.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)

        Me.New(Nothing, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NoDisplay)


    End Sub

#End Region


#Region "Form Event Handlers"

    ''' <summary>
    ''' Fills the shared GLLookupWrapper with the session, district, year and site, starts the
    ''' lookup, shows it seeded with the current account text, then starts the matching worker to
    ''' wait for the chosen account. The SC button drives the SC control and worker; any other
    ''' sender drives the RF pair.
    ''' </summary>
    Private Sub LaunchAccountLookup(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.DisplayStatus("Loading account lookup")
        ' DoEvents lets the wait cursor and status text paint before the possibly slow InitLookup
        ' call.
        Application.DoEvents()

        'GUI
        GLLookupWrapper.DontReturnAcct = False


        'Set Session ID based on current user login
        'in order to be able to connect with qas4 dto server
        'when user clicks on the get/set account lookup
        GLLookupWrapper.SessionID = TELTANORClass.SessionID

        'FOR GUI MODE
        GLLookupWrapper.UserDI = String.Format("{0:00}", CInt(TELTANORClass.UserDiNo))
        ' The "{0:00}" format pads to at least two digits, so a year of 7 becomes "07" while 123
        ' stays "123".
        GLLookupWrapper.UserYR = String.Format("{0:00}", CInt(TELTANORClass.UserYear))
        'NEW ARC PARAMETER (for gui version 8)
        GLLookupWrapper.UserSite = TELTANORClass.UserSite
        ' With district 3 and year 7 the data name becomes "AccountEntryList0307".
        GLLookupWrapper.DATAName = "AccountEntryList" & String.Format("{0:00}", CInt(TELTANORClass.UserDiNo)) & String.Format("{0:00}", CInt(TELTANORClass.UserYear))

        Dim retCode As Integer

        Try
            retCode = GLLookupWrapper.InitLookup()
        Catch ex As Exception
            ' An exception from InitLookup is shown to the user and the lookup is not started.
            MsgBox("Account lookup could not be started: " & ex.Message)
            DisplayStatus(Nothing)
            Exit Sub
        End Try

        ' 12321 is treated as a cancelled lookup, and any other non-zero code means a lookup
        ' screen is already open.
        If retCode = 12321 Then
            'GUI mode only
            'If the lookup returns with Cancel Return data.
            'DO NOTHING but exit the subroutine.
            DisplayStatus("Account Lookup cancelled")
            DisplayStatus(Nothing)
            Exit Sub
        ElseIf retCode <> 0 Then
            'GL program must be active since retCode <> 0
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen", MsgBoxStyle.OkOnly)
            DisplayStatus(Nothing)
            Exit Sub
        End If

        Me.DisplayStatus(Nothing)

        ' TryCast gives Nothing for a sender that is not a Button, which falls to the RF branch.
        If TryCast(sender, Button) Is Me.btnWHOverrideSCLU Then
            GLLookupWrapper.ShowLookUp(Me.acctWHOverrideSC.FormattedText)
            ' Calling RunWorkerAsync on a busy BackgroundWorker throws InvalidOperationException,
            ' so a worker still waiting from an earlier click is left running instead of being
            ' started twice.
            If Not Me.bwAcctSC.IsBusy Then
                Me.bwAcctSC.RunWorkerAsync()
            End If
        Else
            GLLookupWrapper.ShowLookUp(Me.acctWHOverrideRF.FormattedText)
            If Not Me.bwAcctRF.IsBusy Then
                Me.bwAcctRF.RunWorkerAsync()
            End If


        End If

        ' Restores the cursor once the lookup is shown and the worker is waiting.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs on the worker thread; BeginInvoke queues UpdateClipText on the UI thread without
    ''' waiting for it, so DoWork can return and RunWorkerCompleted can fire.
    ''' </summary>
    Private Sub UpdateAccountClass(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
        BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), acctClass, clipText)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread: formats the returned account into the control, focuses it, and when
    ''' the control ends up with non-empty ClipText adds its displayed text to both override
    ''' controls' recent lists. Any error is swallowed.
    ''' </summary>
    Private Sub UpdateClipText(ByVal acctClass As TELTANORAccountClass, ByVal clipText As String)

        Try

            acctClass.FormattedText = acctClass.FormatAcct(clipText)

            acctClass.Focus()


            ' Empty ClipText after formatting means nothing usable came back, so the recent lists
            ' are left alone.
            If String.IsNullOrEmpty(acctClass.ClipText) Then
                Exit Sub
            Else
                AddAccountToAccountClassCombo(Me.acctWHOverrideSC, acctClass.Text, __GlobalDistrict.Value)
                AddAccountToAccountClassCombo(Me.acctWHOverrideRF, acctClass.Text, __GlobalDistrict.Value)
            End If


        Catch ex As Exception
            'nothing particular to add here.
        End Try


    End Sub

    ''' <summary>
    ''' Base chores run first, then the account class header is taken from the district's account
    ''' title, and the indicator combo is built with index 0 as a blank entry tagged " ", index 1 as
    ''' Dollar tagged "D" and index 2 as Percent tagged "P". ValidateData and
    ''' txtSurchargePct_Validated rely on index 2 meaning Percent and index 0 meaning nothing
    ''' chosen.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()

        MyBase.PeformStartupChores()

        Me.lblAcctClassHeader.Text = Trim(__GlobalDistrict.Value.AcctTitle)
        With Me.cmbDollarPct
            .Clear()
            ' The blank first entry lets SelectedIndex 0 stand for "no indicator", which
            ' ValidateData tests with SelectedIndex <= 0.
            .AddItem(Space(1), Space(1))
            .AddItem("Dollar(s)", "D")
            .AddItem("Percent", "P")
            .SelectedIndex = 0
        End With


    End Sub

    ''' <summary>
    ''' After the base clear, a blank warehouse falls back to the global warehouse key, both account
    ''' class controls are reset for the district, and the indicator returns to blank.
    ''' </summary>
    Public Overrides Sub ClearForm()
        'call the parent's ClearForm routine.
        Call MyBase.ClearForm()

        Try
            If String.IsNullOrEmpty(Trim(Me.txtWH.Text)) Then
                Me.txtWH.Text = __GlobalWarehouse.Key
            End If

            SetUpAccountClass(Me.acctWHOverrideSC, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctWHOverrideRF, __GlobalDistrict.Value)


            Me.cmbDollarPct.SelectedIndex = 0
        Catch ex As Exception
            'nothing particular to do here.
        End Try

    End Sub

    ''' <summary>
    ''' Copies CurrMasterfileRecord into the controls and builds the audit labels. If the record
    ''' value cannot be cast to STOCK_CLASS the method returns with the controls untouched.
    ''' TrackDataChange is switched on only at the very end so later edits mark the form dirty.
    ''' </summary>
    Public Overrides Sub DisplayData()
        'Call MyBase.DisplayData first
        MyBase.DisplayData()

        If Not CurrMasterfileRecord Is Nothing Then
            Dim mfRecord As STOCK_CLASS

            Try
                mfRecord = CType(Me.CurrMasterfileRecord.Value, STOCK_CLASS)
            Catch ex As Exception
                Return
                'may be an invalid operation exception.
                'don't bother with the warehouse display, we wont have the right
                'warehouse
            End Try


            ' A record with a blank warehouse number shows the global warehouse key instead.
            Me.txtWH.Text = mfRecord.WhNo
            If String.IsNullOrEmpty(Me.txtWH.Text) Then
                Me.txtWH.Text = __GlobalWarehouse.Key
            End If
            Me.txtNo.Text = mfRecord.No
            Me.txtName.Text = Trim(mfRecord.Name)
            Me.txtAbbrev.Text = Trim(mfRecord.NameAbbr)
            ' The surcharge flag is converted with False as the fallback value.
            Me.chkSurcharge.Checked = HPYesNoToBoolean(mfRecord.AddSurcharge, False)
            If Me.chkSurcharge.Checked Then
                ' The percentage is shown only when the surcharge is on; 2.5 displays as "2.5000".
                Me.txtSurchargePct.Text = FormatNumericString(mfRecord.SurchgPer, "##0.0000")
            Else
                Me.txtSurchargePct.Clear()
            End If
            ' Only a positive fee is shown, e.g. 1234.5 as "1,234.50"; zero or a negative value
            ' leaves the box empty.
            If Val(mfRecord.RestockFee) > 0 Then
                Me.txtRestockingFee.Text = FormatNumericString(mfRecord.RestockFee, "#,##0.00")
            Else
                Me.txtRestockingFee.Clear()
            End If
            ' Selects the combo entry whose tag matches the stored indicator ("D", "P" or " ").
            SelectItemByTag(Me.cmbDollarPct, mfRecord.RestockFeeInd)
            Me.acctWHOverrideSC.AllowLookUp = False
            Me.acctWHOverrideRF.AllowLookUp = False
            Me.acctWHOverrideSC.FormattedText = Me.acctWHOverrideSC.FormatAcct(mfRecord.ScAcctclass)
            Me.acctWHOverrideRF.FormattedText = Me.acctWHOverrideRF.FormatAcct(mfRecord.RfAcctclass)


            ' The audit labels show who added and changed the record, the two dates, and one time
            ' taken from the record's single TimeStamp.
            Dim addDate, changeDate As Date
            Dim sAddDate, sChgDate As String
            Dim sTime As String
            Dim addedBy, changedBy As String

            addDate = Nothing
            changeDate = Nothing
            sAddDate = Nothing
            sChgDate = Nothing
            sTime = Nothing
            addedBy = Nothing
            changedBy = Nothing

            ' For existing records, blank operator ids show STR_NULL_ID, zero dates show
            ' STR_NULL_DATE, and a zero TimeStamp shows STR_NULL_TIME; otherwise the time is
            ' formatted as HH:mm:ss.
            If Not Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.AddNew Then
                addedBy = Trim(mfRecord.OprIdAdd)
                changedBy = Trim(mfRecord.OprIdChg)
                If String.IsNullOrEmpty(addedBy) Then addedBy = STR_NULL_ID
                If String.IsNullOrEmpty(changedBy) Then changedBy = STR_NULL_ID
                addDate = mfRecord.DateAdded
                changeDate = mfRecord.DateChged
                sAddDate = IIf(isZeroDate(addDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(addDate))
                sChgDate = IIf(isZeroDate(changeDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(changeDate))
                If mfRecord.TimeStamp = 0 Then
                    sTime = STR_NULL_TIME
                Else
                    sTime = HPTimetoStrMulti(mfRecord.TimeStamp, "HH:mm:ss")
                End If
            Else
                ' For a new record, blank operator ids default to the current user name, and the
                ' change date always shows "??/??/????" because the record has not been changed
                ' yet.
                addedBy = Trim(mfRecord.OprIdAdd)
                changedBy = Trim(mfRecord.OprIdChg)
                If String.IsNullOrEmpty(addedBy) Then addedBy = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
                If String.IsNullOrEmpty(changedBy) Then changedBy = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
                addDate = mfRecord.DateAdded
                changeDate = mfRecord.DateChged
                sAddDate = IIf(isZeroDate(addDate), "??/??/????", GetDateInStandardTELTANORFomat(addDate))
                sChgDate = "??/??/????"
                If mfRecord.TimeStamp = 0 Then
                    sTime = STR_NULL_TIME
                Else
                    sTime = HPTimetoStrMulti(mfRecord.TimeStamp, "HH:mm:ss")
                End If
            End If
            ' Decides which label carries the time: AddNew puts it on the added line, EditExisting
            ' on the changed line, and other modes put it on the added line only when the change
            ' date is zero, otherwise on the changed line.
            If Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.AddNew Then
                Me.lblAddedBy.Text = "Added by: " & addedBy & " on: " & sAddDate & " at: " & sTime
                Me.lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & sChgDate
            ElseIf Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.EditExisting Then
                Me.lblAddedBy.Text = "Added by: " & addedBy & " on: " & sAddDate
                Me.lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & sChgDate & " at: " & sTime
            Else
                If isZeroDate(changeDate) Then
                    Me.lblAddedBy.Text = "Added by: " & addedBy & " on: " & sAddDate & " at: " & sTime
                    Me.lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & sChgDate
                Else
                    Me.lblAddedBy.Text = "Added by: " & addedBy & " on: " & sAddDate
                    Me.lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & sChgDate & " at: " & sTime
                End If
            End If

            ' Calling the Validating handler directly refreshes the warehouse name, lblWHName.Tag
            ' and the warehouse default labels for the displayed record; the new CancelEventArgs
            ' is never read back.
            Me.HandleWarehouseValidation(Me.txtWH, New System.ComponentModel.CancelEventArgs)

            Me.TrackDataChange = True
        End If
    End Sub

    ''' <summary>
    ''' Warehouse and class number form the record key, so they are editable only in AddNew.
    ''' Entering AddNew also swaps in an empty STOCK_CLASSRecord and redisplays it, which runs
    ''' DisplayData's AddNew branch to fill the defaults. Errors here are swallowed.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'Call MyBase.SetFormMode first
        MyBase.SetFormMode(theMode)
        Try

            Me.txtWH.Editable = (theMode = TELTANOREnumerations.DATA_FORM_MODE.AddNew)
            Me.txtNo.Editable = (theMode = TELTANOREnumerations.DATA_FORM_MODE.AddNew)

            If theMode = TELTANOREnumerations.DATA_FORM_MODE.AddNew Then
                Me.CurrMasterfileRecord = New MasterfileBroker.STOCK_CLASSRecord
                Me.DisplayData()
            End If
        Catch ex As Exception
            'nothing to do here; this is just a cosmetic addition
        End Try
    End Sub

    ''' <summary>
    ''' In AddNew a blank warehouse is filled from the global key and focus goes to the class
    ''' number; in EditExisting focus goes to the name; other modes leave focus alone.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

        Try
            If Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.AddNew Then
                If String.IsNullOrEmpty(Trim(Me.txtWH.Text)) Then
                    Me.txtWH.Text = __GlobalWarehouse.Key
                End If
                Me.txtNo.Focus()
            ElseIf Mode = TELTANOREnumerations.DATA_FORM_MODE.EditExisting Then
                Me.txtName.Focus()
            End If
        Catch ex As Exception
            'nothing to do here; this is purely cosmetic
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing a status message and
    ''' focusing the failing control; the account class checks run only after every field check has
    ''' passed.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Dim strVal As String

        ' Runs the shared numeric check on the warehouse box before its text is read.
        VirtualReportForm.ValidateNumericValues(Me.txtWH, New System.EventArgs)

        strVal = Trim(Me.txtWH.Text)
        If String.IsNullOrEmpty(strVal) Then
            Me.DisplayStatus("Please enter the warehouse number")
            Me.txtWH.Focus()
            Return False

            'verify that it is an accessible warehouse
        ElseIf Me.lblWHName.Tag Is Nothing Then
            Me.DisplayStatus("This warehouse is not defined.")
            Me.txtWH.Focus()
            Return False
        ElseIf Not GlobalServerCalls.IsWarehouseAccessible(strVal) Then
            Me.DisplayStatus("You do not have access to WH: " & strVal)
            Me.txtWH.Focus()
            Return False
        End If

        strVal = Trim(Me.txtNo.Text)
        If String.IsNullOrEmpty(strVal) Then
            Me.DisplayStatus("Please enter the Stock class number")
            Me.txtNo.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(Me.txtName.Text)) Then
            Me.DisplayStatus("Please enter the Stock class name")
            Me.txtName.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(Me.txtAbbrev.Text)) Then
            Me.DisplayStatus("Please enter the Stock class abbreviation")
            Me.txtAbbrev.Focus()
            Return False
        Else
            ' When the surcharge is on the percentage must be above 0 and at most 100: unparsable
            ' text leaves 0 and fails, 100 passes, and 100.5 fails.
            Dim dVal As Double = 0
            If Me.chkSurcharge.Checked Then
                Double.TryParse(Me.txtSurchargePct.Text, dVal)
                If Val(dVal) <= 0 Then
                    Me.DisplayStatus("Please specify the surcharge percentage")
                    Me.txtSurchargePct.Focus()
                    Return False
                ElseIf Val(dVal) > 100 Then
                    Me.DisplayStatus("Value can't exceed 100")
                    Me.txtSurchargePct.Focus()
                    Return False
                End If
            End If

            ' A positive fee requires an indicator. With Percent (index 2) the fee is capped at
            ' 100, while Dollar has no cap, so 150 passes as Dollar and fails as Percent. A zero
            ' or unparsable fee skips both checks.
            dVal = 0
            Double.TryParse(Me.txtRestockingFee.Text, dVal)
            If Val(dVal) > 0 Then
                If Me.cmbDollarPct.SelectedIndex <= 0 Then
                    Me.DisplayStatus("Please specify the Dollar/Percentage")
                    Me.cmbDollarPct.Focus()
                    Return False
                ElseIf Me.cmbDollarPct.SelectedIndex = 2 AndAlso Val(dVal) > 100 Then
                    Me.DisplayStatus("Value can't exceed 100")
                    Me.txtRestockingFee.Focus()
                    Return False
                End If
            End If
        End If


        ' Each override account class is optional; a non-blank one must pass the length check and
        ' then the server validation for the user's district and year, and on failure the
        ' validation info's own text becomes the status message.
        Dim acctClass As String = Trim(Me.acctWHOverrideSC.ClipText)
        Dim validAcctInfo As GlobalServerCalls.AcctClassValidationInfo
        If Not String.IsNullOrEmpty(acctClass) Then
            If Not GlobalServerCalls.IsAccountClassOfRightLength(acctClass) Then
                Me.DisplayStatus("Please enter a valid account class")
                Me.acctWHOverrideSC.Focus()
                Return False
            End If

            validAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, TELTANORClass.UserYear, acctClass)
            If Not validAcctInfo.IsValidAccount Then
                Me.DisplayStatus(Trim(validAcctInfo.ToString))
                Me.acctWHOverrideSC.Focus()
                Return False
            End If
        End If

        acctClass = Trim(Me.acctWHOverrideRF.ClipText)
        If Not String.IsNullOrEmpty(acctClass) Then
            If Not GlobalServerCalls.IsAccountClassOfRightLength(acctClass) Then
                Me.DisplayStatus("Please enter a valid account class")
                Me.acctWHOverrideRF.Focus()
                Return False
            End If

            validAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, TELTANORClass.UserYear, acctClass)
            If Not validAcctInfo.IsValidAccount Then
                Me.DisplayStatus(Trim(validAcctInfo.ToString))
                Me.acctWHOverrideRF.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Saves only after validation passes. GetData writes the controls into the cloned record, the
    ''' operation is Add in AddNew mode and Change otherwise, and TakePostAddChangeDeleteAction
    ''' turns the broker result into the return value.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not Me.ValidateData Then
            Return False
        Else
            Me.GetData()

            Dim opModeToUse As MasterfileBroker.MasterfileCommitOperation
            Dim actionTaken As MasterfileBroker.MasterfileAddChangeDeleteResult

            ' IIf returns Object, so the chosen operation is cast back to
            ' MasterfileCommitOperation.
            opModeToUse = CType(IIf(Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.AddNew, _
            MasterfileBroker.MasterfileCommitOperation.Add, _
            MasterfileBroker.MasterfileCommitOperation.Change), MasterfileBroker.MasterfileCommitOperation)
            Dim tParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)

            ' The empty STOCK_CLASSRecord is passed alongside the request parameters that wrap the
            ' cloned record.
            actionTaken = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, tParms, New MasterfileBroker.STOCK_CLASSRecord, opModeToUse)
            Return TakePostAddChangeDeleteAction(Me, opModeToUse, actionTaken)
        End If
    End Function

    ''' <summary>
    ''' Deletes only when the base DeleteData returns True, sending the cloned record with the
    ''' Delete operation.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        If Not MyBase.DeleteData() Then
            Return False
        Else
            Dim opModeToUse As MasterfileBroker.MasterfileCommitOperation
            Dim actionTaken As MasterfileBroker.MasterfileAddChangeDeleteResult

            opModeToUse = MasterfileBroker.MasterfileCommitOperation.Delete
            Dim tParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)

            actionTaken = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, tParms, New MasterfileBroker.STOCK_CLASSRecord, opModeToUse)
            Return TakePostAddChangeDeleteAction(Me, opModeToUse, actionTaken)
        End If
    End Function

    ''' <summary>
    ''' Copies the controls into the cloned record's STOCK_CLASS value. Unparsable numbers are
    ''' stored as 0, the indicator comes from the selected entry's tag, and the account classes are
    ''' stored from ClipText as they are. The edited value is then assigned back to Value so the
    ''' clone sent by SaveData carries the form's values.
    ''' </summary>
    Public Overrides Sub GetData()
        If Not Me.CurrClonedMasterfileRecord Is Nothing Then
            Dim mfRecord As STOCK_CLASS

            mfRecord = CType(Me.CurrClonedMasterfileRecord.Value, STOCK_CLASS)

            mfRecord.WhNo = Trim(Me.txtWH.Text)
            mfRecord.No = Trim(Me.txtNo.Text)
            mfRecord.NameAbbr = Trim(Me.txtAbbrev.Text)
            mfRecord.Name = Trim(Me.txtName.Text)
            mfRecord.AddSurcharge = BooleanToHPYesNo(Me.chkSurcharge.Checked, False)
            Dim d As Double = 0
            Double.TryParse(Me.txtSurchargePct.Text, d)
            mfRecord.SurchgPer = d
            d = 0
            Double.TryParse(Me.txtRestockingFee.Text, d)
            mfRecord.RestockFee = d
            mfRecord.RestockFeeInd = CStr(GetSelectedListItemTag(Me.cmbDollarPct))
            mfRecord.ScAcctclass = Me.acctWHOverrideSC.ClipText
            mfRecord.RfAcctclass = Me.acctWHOverrideRF.ClipText
            ' Only a new record gets its district set from the user's district, with DistNo given
            ' the same value as DiNo.
            If Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.AddNew Then
                mfRecord.DiNo = TELTANORClass.UserDiNo   'the user DI/district/company record
                mfRecord.WhNo = Trim(Me.txtWH.Text)
                mfRecord.DistNo = mfRecord.DiNo
            End If
            Me.CurrClonedMasterfileRecord.Value = mfRecord
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The setter is private and is driven by HandleWarehouseValidation. A record fills the two
    ''' default labels with the warehouse's formatted SC and RF account classes; Nothing, or a
    ''' formatting failure, fills each label with one dash per header character, so a 9-character
    ''' header gives nine dashes.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)
            _currWHParmRecord = value

            If Not value Is Nothing Then
                Dim whParmAsMasterfileRecord As STORES_SYSTEM = CType(value.Value, STORES_SYSTEM)

                Try
                    Me.lblWHDefaultSCAcctClass.Text = Me.acctWHOverrideSC.FormatAcct(whParmAsMasterfileRecord.ScScAcctclass)
                    Me.lblWHDefaultRFAcctClass.Text = Me.acctWHOverrideRF.FormatAcct(whParmAsMasterfileRecord.ScRfAcctclass)
                Catch ex As Exception
                    'Display some cute strings ...
                    Try
                        Me.lblWHDefaultSCAcctClass.Text = New String("-"c, Me.lblAcctClassHeader.Text.Length)
                        Me.lblWHDefaultRFAcctClass.Text = New String("-"c, Me.lblAcctClassHeader.Text.Length)
                    Catch ex2 As Exception
                    End Try
                End Try
            Else
                Try
                    Me.lblWHDefaultSCAcctClass.Text = New String("-"c, Me.lblAcctClassHeader.Text.Length)
                    Me.lblWHDefaultRFAcctClass.Text = New String("-"c, Me.lblAcctClassHeader.Text.Length)
                Catch ex As Exception
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Typed view of CurrMasterfileRecord; TryCast returns Nothing when it holds another record
    ''' type.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STOCK_CLASSRecord
        Get
            Return TryCast(Me.CurrMasterfileRecord, MasterfileBroker.STOCK_CLASSRecord)
        End Get
    End Property

#Region "Control change event handlers"

    ''' <summary>
    ''' Shared by six text boxes. IsDirty is assigned, not set only to True, so a change made while
    ''' TrackDataChange is off or in NoDisplay mode resets IsDirty to False.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.TextChanged, txtName.TextChanged, txtAbbrev.TextChanged, txtSurchargePct.TextChanged, txtRestockingFee.TextChanged, txtWH.TextChanged
        Me.IsDirty = (Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.NoDisplay AndAlso Me.TrackDataChange)
    End Sub


    ''' <summary>
    ''' Handles txtWH.Validating and is also called from DisplayData; it never sets Cancel. A found
    ''' warehouse shows its name in blue, is stored in lblWHName.Tag, and triggers the parameter
    ''' record load. A missing warehouse or an empty box shows the maroon placeholder and clears the
    ''' Tag, leaving CurrWHParmRecord as it was.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWH.Validating
        Dim strWH As String
        Dim whRec As MasterfileBroker.WAREHOUSERecord
        Dim textColorOnValid As System.Drawing.Color = Color.Blue
        Dim textColorOnInvalid As System.Drawing.Color = Color.Maroon

        strWH = Me.txtWH.Text

        ' Only non-empty text is looked up, using the global district number and the text as
        ' entered.
        If Not String.IsNullOrEmpty(strWH) Then
            whRec = CType(MasterfileBroker.GetMasterfileRecord _
            (EntryPoint._MySocketProxy, _
            New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, strWH)), MasterfileBroker.WAREHOUSERecord)

            If Not whRec Is Nothing Then
                With Me.lblWHName
                    .ForeColor = textColorOnValid
                    .Text = Trim(CType(whRec.Value, WAREHOUSE).Name)
                    .Tag = whRec
                    'also get the associated record from the system parms record.
                    'its pk is DI/WH, so it cant be anything on this earth
                    'apart from the whRec.Key
                    Try
                        ' If this lookup fails, the parameter record is cleared and the default
                        ' labels show dashes.
                        Me.CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(Me.txtWH.Text)
                    Catch ex As Exception
                        Me.CurrWHParmRecord = Nothing
                    End Try
                End With
            Else
                With Me.lblWHName
                    .ForeColor = textColorOnInvalid
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If

        Else
            With Me.lblWHName
                .ForeColor = textColorOnInvalid
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
            End With
        End If
    End Sub

    ''' <summary>
    ''' Outside NoDisplay mode, marks the form dirty when tracking is on, makes the percentage box
    ''' editable and tabbable only while checked, and clears it when unchecked. Unlike the text
    ''' handlers this only ever sets IsDirty to True.
    ''' </summary>
    Private Sub chkSurcharge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSurcharge.CheckedChanged
        If Not (Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.NoDisplay) Then
            If Me.TrackDataChange Then Me.IsDirty = True
            Me.txtSurchargePct.Editable = Me.chkSurcharge.Checked
            Me.txtSurchargePct.TabStop = Me.chkSurcharge.Checked

            If Not Me.chkSurcharge.Checked Then
                Me.txtSurchargePct.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same dirty rule as the text boxes.
    ''' </summary>
    Private Sub cmbDollarPct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDollarPct.SelectedIndexChanged
        Me.IsDirty = (Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.NoDisplay AndAlso Me.TrackDataChange)
    End Sub

    ''' <summary>
    ''' Uses the same dirty rule for both override account controls.
    ''' </summary>
    Private Sub acctWHOverrideSC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctWHOverrideSC.TextChanged, acctWHOverrideRF.TextChanged
        Me.IsDirty = (Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.NoDisplay AndAlso Me.TrackDataChange)
    End Sub

    ''' <summary>
    ''' Runs on a background thread, so it never touches controls directly. It polls
    ''' GLLookupWrapper.AccountReturned every 100 ms, then passes the account to UpdateAccountClass
    ''' for the control matching the worker that raised the event.
    ''' </summary>
    Private Sub bwAcctSC_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwAcctSC.DoWork, bwAcctRF.DoWork
        Dim ClipText As String

        ClipText = ""
        ' The loop ends only once the wrapper reports a non-blank account; text that is only
        ' whitespace counts as blank.
        Do Until ClipText.Trim.Length > 0
            ClipText = GLLookupWrapper.AccountReturned
            'kill time for the dialog to be done.
            System.Threading.Thread.Sleep(100)
        Loop

        If CType(sender, System.ComponentModel.BackgroundWorker) Is Me.bwAcctSC Then
            UpdateAccountClass(Me.acctWHOverrideSC, ClipText)
        Else
            UpdateAccountClass(Me.acctWHOverrideRF, ClipText)
        End If

    End Sub

    ''' <summary>
    ''' Re-enables the lookup button belonging to the worker that finished.
    ''' </summary>
    Private Sub bwAcctSC_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwAcctSC.RunWorkerCompleted, bwAcctRF.RunWorkerCompleted
        If CType(sender, System.ComponentModel.BackgroundWorker) Is Me.bwAcctSC Then
            Me.btnWHOverrideSCLU.Enabled = True
        Else
            Me.btnWHOverrideRFLU.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both lookup buttons share this handler; LaunchAccountLookup uses the sender to pick the
    ''' control and worker.
    ''' </summary>
    Private Sub btnWHOverrideSCLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWHOverrideSCLU.Click, btnWHOverrideRFLU.Click
        LaunchAccountLookup(sender, e)
    End Sub

    ''' <summary>
    ''' After the box is left outside NoDisplay mode, the surcharge percentage is always capped at
    ''' 100, while the restocking fee is capped only when Percent is selected. A value over the cap
    ''' is cleared and focus returns, so 120 is kept as Dollar but cleared as Percent.
    ''' </summary>
    Private Sub txtSurchargePct_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurchargePct.Validated, txtRestockingFee.Validated
        If Not (Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.NoDisplay) Then
            Dim txtBox As TELTANORTextBox
            Dim dVal As Double = 0

            txtBox = CType(sender, TELTANORTextBox)

            If txtBox Is Me.txtRestockingFee Then
                If Me.cmbDollarPct.SelectedIndex = 2 Then
                    Dim d As Double = 0
                    Double.TryParse(txtBox.Text, d)
                    If d > 100.0 Then
                        Me.DisplayStatus("Percent value can't be greater than 100")
                        txtBox.Clear()
                        txtBox.Focus()
                    End If
                End If
            Else
                Double.TryParse(txtBox.Text, dVal)
                If dVal > 100.0 Then
                    Me.DisplayStatus("Percent value can't be greater than 100")
                    txtBox.Clear()
                    txtBox.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after either override control is left and skips controls that are not editable. It
    ''' validates the entry as a pseudo code or an account class number, and only sets status
    ''' messages without blocking focus. A valid pseudo code switches the control to account mode
    ''' holding the resolved class, and any valid entry is added to both recent lists.
    ''' </summary>
    Private Sub acctWHOverrideSC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctWHOverrideSC.Validated, acctWHOverrideRF.Validated
        Try
            Dim acctClass As TELTANORAccountClass = CType(sender, TELTANORAccountClass)
            If Not acctClass.Editable Then Exit Sub

            ' Completing the remaining fields applies only in account mode and only when some text
            ' was entered.
            If Not acctClass.PseudoMode AndAlso Not String.IsNullOrEmpty(acctClass.ClipText) Then
                acctClass.FillRemainingFields()
            End If

            Dim yr As String = TELTANORClass.UserYear

            Me.DisplayStatus(String.Empty)
            Dim acctNo As String = Nothing
            Dim validAcctInfo As New GlobalServerCalls.AcctClassValidationInfo

            Try
                acctNo = Trim(acctClass.ClipText)
                If Not String.IsNullOrEmpty(Trim(acctNo)) Then
                    ' The length check applies only to account class numbers; pseudo codes go
                    ' straight to their own server validation.
                    If Not GlobalServerCalls.IsAccountClassOfRightLength(acctNo) AndAlso Not acctClass.PseudoMode Then
                        Me.DisplayStatus("Please enter a valid account class")
                    Else
                        If acctClass.PseudoMode Then
                            validAcctInfo = GlobalServerCalls.ValidateAccountClassPseudoCode(TELTANORClass.UserDiNo, yr, acctNo)
                        Else
                            validAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, yr, acctNo)
                        End If
                        If Not validAcctInfo.IsValidAccount Then
                            Me.DisplayStatus(Trim(validAcctInfo.ToString))
                        Else
                            If acctClass.PseudoMode Then
                                With acctClass
                                    ' The control is toggled to account mode before ClipText is
                                    ' set, so the resolved class is entered as an account class
                                    ' number.
                                    .ToggleAccountMode()
                                    .ClipText = validAcctInfo.ResolvedAccountClassFromPseudoCode
                                    If Not String.IsNullOrEmpty(.ClipText) Then
                                        AddAccountToAccountClassCombo(Me.acctWHOverrideSC, validAcctInfo.ResolvedAccountClassFromPseudoCode, __GlobalDistrict.Value)
                                        AddAccountToAccountClassCombo(Me.acctWHOverrideRF, validAcctInfo.ResolvedAccountClassFromPseudoCode, __GlobalDistrict.Value)
                                    End If
                                End With
                            Else
                                If Not String.IsNullOrEmpty(acctClass.ClipText) Then
                                    AddAccountToAccountClassCombo(Me.acctWHOverrideSC, acctClass.Text, __GlobalDistrict.Value)
                                    AddAccountToAccountClassCombo(Me.acctWHOverrideRF, acctClass.Text, __GlobalDistrict.Value)
                                End If
                            End If
                        End If
                    End If
                Else
                    Me.DisplayStatus("Please enter the account class")
                End If
            Catch ex As Exception
                Me.DisplayStatus("Invalid account class")
            End Try
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The base handler runs first, then both override controls reload their recent lists; errors
    ''' during the reload are swallowed.
    ''' </summary>
    Public Overrides Sub NotifyAccountsMRUChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.NotifyAccountsMRUChanged(sender, e)
        Try
            LoadAccountClassMRU()
        Catch ex As Exception
        End Try
    End Sub
End Class
