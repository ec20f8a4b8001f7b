' Maintains one stores-system masterfile record, keyed by district, warehouse and fiscal year, on
' top of a shared masterfile maintenance form. All constructors chain to the three-argument one.
' It closes the form if the global district object is missing; otherwise it runs the startup
' chores, which fill the combo boxes and size the GL offset fields from district settings, and
' then preloads the eight account-class controls. Every account lookup button goes through one
' handler, which sets up the shared GL lookup wrapper, shows it and starts that field's background
' worker. A returned account is marshalled onto the UI thread by UpdateAccountClass, and
' UpdateClipText formats it and offers it to all eight account lists.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase.MasterfileBroker
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmStoresSystemInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

#Region "Private Functions"
    ''' <summary>
    ''' Returns True when the broker finds a record for the current district number with the given
    ''' warehouse and fiscal year; a Nothing result means no such record.
    ''' </summary>
    Private Function DoesRecordExist(ByVal whNo As String, ByVal fy As String) As Boolean
        Return (Not GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STORES_SYSTEMGetParms(__GlobalDistrict.DistNo, whNo, fy)) Is Nothing)

    End Function

    ''' <summary>
    ''' Fills each empty txtMonth_1 to txtMonth_12 box with the last day of its month; a box that
    ''' already holds text is left unchanged.
    ''' </summary>
    Private Sub PrefillLastDaysOfMonth()
        Dim Month As Integer

        Dim tBox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Dim DaysOfMonth As Integer
        Dim Year As Integer
        Dim inDATE As Date

        For I As Integer = 1 To 12
            tBox = CType(Me.pnlIssueApproval.Controls.Item("txtMonth_" + I.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
            If String.IsNullOrEmpty(tBox.Text) = False Then
                Continue For
            Else
                ' Boxes follow a fiscal year that starts in July: boxes 1 to 6 become months 7 to
                ' 12 (I + 6), and boxes 7 to 12 become months 1 to 6 (I - 6), so box 8 gives
                ' February.
                Month = IIf(I <= 6, I + 6, I - 6)

                DaysOfMonth = 0
                ' Every box uses this same year from txtFY; CInt sits outside the Try, so
                ' non-numeric text throws out of the method.
                Year = CInt(Me.txtFY.Text)
                inDATE = Nothing

                Try
                    ' Tries the largest possible day (29 for February, 31 otherwise). New Date
                    ' throws when that day does not exist, and the Catch falls back to 28 or 30.
                    ' In a non-leap year February gives "28", and April gives "30" because day 31
                    ' is rejected.
                    DaysOfMonth = IIf(Month = 2, 29, 31)
                    inDATE = New Date(Year, Month, DaysOfMonth)

                    tBox.Text = DaysOfMonth.ToString
                Catch ex As Exception
                    tBox.Text = IIf(Month = 2, "28", "30")
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Treats the record as new when its Value, cast to STORES_SYSTEM, has an empty or Nothing
    ''' WhNo; a failed cast returns False, which is the same answer as an existing record.
    ''' </summary>
    Private Function IsNewRecord(ByVal whr As STORES_SYSTEMRecord) As Boolean
        Dim SSR As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM

        ' This instance is replaced by the cast result on the next step.
        SSR = New TELTANORSystem.Databases.STRSYS.STORES_SYSTEM
        Try
            SSR = CType(whr.Value, TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
        Catch ex As Exception
            Return False
        End Try

        Return (String.IsNullOrEmpty(SSR.WhNo))
    End Function

#End Region

#Region "Constructors"
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        MyBase.New(callingForm, mfr, mode)

        'The following line of code is required by the Windows Form Designer.
        InitializeComponent()

        ' Without a district object the form is closed and construction returns early, so neither
        ' the startup chores nor the account preload runs.
        If __GlobalDistrict Is Nothing Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            CloseForm()
            Return
        End If
        PeformStartupChores()
        LoadAccountClassMRU()

    End Sub

    ''' <summary>
    ''' One Try wraps all eight loads, so the first failure silently skips the loads after it.
    ''' </summary>
    Private Sub LoadAccountClassMRU()
        Try
            InitialLoadOfAccountClass(Me.acctSCRF)
            InitialLoadOfAccountClass(Me.acctSCSC)
            InitialLoadOfAccountClass(Me.acctSIRF)
            InitialLoadOfAccountClass(Me.acctSISC)
            InitialLoadOfAccountClass(Me.acctWHAS)
            InitialLoadOfAccountClass(Me.acctWHRF)
            InitialLoadOfAccountClass(Me.acctWHRV)
            InitialLoadOfAccountClass(Me.acctWHSC)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chains to the main constructor with mode NOT_SET.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NOT_SET)
    End Sub

    ''' <summary>
    ''' Chains with no calling form and mode NOT_SET.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NOT_SET)
    End Sub

#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Click handler shared by the eight lookup buttons. It sets static properties on
    ''' GLLookupWrapper, formatting district and year as two digits; district 5 and year 7 give
    ''' UserDI "05", UserYR "07" and DATAName "AccountEntryList0507".
    ''' </summary>
    Private Sub LaunchAccountLookup(sender As Object, e As System.EventArgs)
        Dim retInt As Integer
        Dim cmd As System.Windows.Forms.Button

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        DisplayStatus("Loading account lookup")

        ' Lets the status text and wait cursor paint before InitLookup runs.
        Application.DoEvents()
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DontReturnAcct = False

        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.SessionID = TELTANORSystem.TELTANORNetBase.TELTANORClass.SessionID
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserDI = String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo))
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserYR = String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear))
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserSite = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DATAName = "AccountEntryList" + String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo)) + String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear))

        Try
            retInt = TELTANORSystem.TELTANORNetBase.GLLookupWrapper.InitLookup()
        Catch ex As System.Exception
            ' An exception from InitLookup is shown to the user and the lookup is not started.
            MsgBox("Account lookup could not be started: " & ex.Message)
            DisplayStatus(Nothing)
            Exit Sub
        End Try

        ' InitLookup's return code decides the path: this value is handled as a cancel, and any
        ' other nonzero value as a lookup screen already open.
        If retInt = 12321 Then
            DisplayStatus("Account Lookup cancelled")
            ' The cancel message is cleared straight after it is posted.
            DisplayStatus(Nothing)
            Exit Sub
        End If

        If retInt <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
            DisplayStatus(Nothing)
            Exit Sub
        End If

        DisplayStatus(Nothing)
        ' A sender that is not a Button gives Nothing, which matches no branch, so no lookup is
        ' shown.
        cmd = TryCast(sender, Windows.Forms.Button)

        'Now launch the proper account lookup only when its not already running. 

        If cmd Is btnWHASLU Then
            ' The field's current formatted account is passed as the lookup's starting value. Its
            ' worker is started only when idle, because RunWorkerAsync throws on a busy
            ' BackgroundWorker; the remaining branches repeat this pattern for their own fields.
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctWHAS.FormattedText)
            If Me.bwAcctWHAS.IsBusy = False Then
                Me.bwAcctWHAS.RunWorkerAsync()
            End If
        ElseIf cmd Is btnWHSCLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctWHSC.FormattedText)
            If Me.bwAcctWHSC.IsBusy = False Then
                Me.bwAcctWHSC.RunWorkerAsync()
            End If
        ElseIf cmd Is btnWHRFLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctWHRF.FormattedText)
            If Me.bwAcctWHRF.IsBusy = False Then
                Me.bwAcctWHRF.RunWorkerAsync()
            End If
        ElseIf cmd Is btnWHRVLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctWHRV.FormattedText)
            If Me.bwAcctWHRV.IsBusy = False Then
                Me.bwAcctWHRV.RunWorkerAsync()
            End If
        ElseIf cmd Is btnSCSCLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctSCSC.FormattedText)
            If Me.bwAcctSCSC.IsBusy = False Then
                Me.bwAcctSCSC.RunWorkerAsync()
            End If
        ElseIf cmd Is btnSCRFLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctSCRF.FormattedText)
            If Me.bwAcctSCRF.IsBusy = False Then
                Me.bwAcctSCRF.RunWorkerAsync()
            End If
        ElseIf cmd Is btnSISCLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctSISC.FormattedText)
            If Me.bwAcctSISC.IsBusy = False Then
                Me.bwAcctSISC.RunWorkerAsync()
            End If
        ElseIf cmd Is btnSIRFLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctSIRF.FormattedText)
            If Me.bwAcctSIRF.IsBusy = False Then
                Me.bwAcctSIRF.RunWorkerAsync()
            End If
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' BeginInvoke queues UpdateClipText on the UI thread and returns without waiting for it to
    ''' run.
    ''' </summary>
    Private Sub UpdateAccountClass(acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, _
                                   ByVal clipText As String)
        'when called from the BW object, we must use the indirect calling 
        'technique, otherwise cross threading errors occur.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), acctClass, clipText)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Formats the returned text into the target control and focuses it. If the control then has
    ''' non-empty ClipText, the account is offered to all eight account lists, the source list
    ''' included; any exception is swallowed.
    ''' </summary>
    Private Sub UpdateClipText(acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)

        Try
            'set text values first
            acctClass.FormattedText = acctClass.FormatAcct(clipText)
            acctClass.Focus()
            If String.IsNullOrEmpty(acctClass.ClipText) = False Then
                'In case the returned account is not already
                'in the list, let's try to add it to the list
                Call AddAccountToAccountClassCombo(Me.acctSCRF, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctSCSC, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctSIRF, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctSISC, acctClass.Text, __GlobalDistrict.Value)
                'add it to all
                Call AddAccountToAccountClassCombo(Me.acctWHAS, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctWHRF, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctWHRV, acctClass.Text, __GlobalDistrict.Value)
                Call AddAccountToAccountClassCombo(Me.acctWHSC, acctClass.Text, __GlobalDistrict.Value)
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Protected Procedures"
    ''' <summary>
    ''' Base chores run first, then the district-specific labels, field lengths and combo contents
    ''' are applied.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()

        ' Both account-class headers show the district's trimmed AcctTitle.
        lblAcctClassHeader_1.Text = Trim(__GlobalDistrict.Value.AcctTitle)
        lblAcctClassHeader_2.Text = lblAcctClassHeader_1.Text

        Try
            Dim objField As Integer
            Dim fieldLen As Integer

            ' ObjectLoc is used as a 1-based position into the zero-based AcFieldLen array, so an
            ' ObjectLoc of 3 reads AcFieldLen(2). That length caps all three GL offset text boxes;
            ' any error leaves their MaxLength unchanged.
            objField = __GlobalDistrict.Value.ObjectLoc
            fieldLen = __GlobalDistrict.Value.AcFieldLen(objField - 1)
            Me.txtAdjGLOffset.MaxLength = fieldLen
            Me.txtRctGLOffset.MaxLength = fieldLen
            Me.txtNsiGLOffset.MaxLength = fieldLen

        Catch ex As Exception
        End Try

        ' AddItem takes display text then stored value; a blank entry stores a single space, and
        ' SelectedIndex 0 makes the first entry the default.
        With Me.cmbDollarPct
            .Clear()
            .AddItem(Space(1), Space(1))
            .AddItem("Dollars", "D")
            .AddItem("Percent", "P")
            .SelectedIndex = 0
        End With

        With Me.cmbDateControl
            .Clear()
            .AddItem("1 - Use current date", "1")
            .AddItem("2 - Use date control", "2")
            .SelectedIndex = 0
        End With

        With Me.cmbRestricted
            .Clear()
            .AddItem(Space(1), Space(1))
            .AddItem("1", "1")
            .AddItem("2", "2")
            .AddItem("3", "3")
            .SelectedIndex = 0
        End With

        With Me.cmbBudgetAcctCtrl
            .Clear()
            .AddItem("1 - Collapse by acct", "1")
            .AddItem("2 - 1 acct per issue", "2")
            .AddItem("3 - 1 acct per item", "3")
            .SelectedIndex = 0
        End With

        With Me.cmbGLMode
            .Clear()
            .AddItem("E - Encumber issues first", "E")
            .AddItem("X - Expend immediately", "X")
            .SelectedIndex = 0
        End With

        ' The surcharge setting defaults to "Y".
        With Me.cmbSurcharge
            .Clear()
            .AddItem("Y - Yes", "Y")
            .AddItem("N - No", "N")
            .AddItem("F - Freeze", "F")
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' After the base clear, each account class is set up again from the district and the checkbox
    ''' and combos return to their startup defaults; a single Try means one failure skips the resets
    ''' after it.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()

        Try
            SetUpAccountClass(Me.acctWHAS, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctWHSC, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctWHRF, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctWHRV, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctSCSC, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctSCRF, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctSISC, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctSIRF, __GlobalDistrict.Value)

            ' A cleared form defaults to stores integrated with GL.
            Me.chkStoresIntegratedWithGL.Checked = True
            Me.cmbSurcharge.SelectedIndex = 0
            Me.cmbRestricted.SelectedIndex = 0
            Me.cmbDollarPct.SelectedIndex = 0
            Me.cmbDateControl.SelectedIndex = 0
            Me.cmbBudgetAcctCtrl.SelectedIndex = 0
            Me.cmbGLMode.SelectedIndex = 0
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
