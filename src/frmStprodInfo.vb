Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Rapid
Imports TELTANORSystem.TELTANORNetBase

Public Class frmStprodInfo
    Inherits frmMasterfileMaintenanceFormBase
    ''' <summary>
    ''' Field initializers run in order before the constructor body. _FY must be set before the next
    ''' line reads FY to build the record set.
    ''' </summary>
    Private _FY As String = TELTANORClass.UserYear
    Private _currOdometerAndProgOptionRecords As New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords(FY)
    ''' <summary>
    ''' Edits are made on this clone, which keeps the originally loaded set apart from the values
    ''' being saved.
    ''' </summary>
    Private _currClonedOdometerAndProgOptionRecords As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords = CType(_currOdometerAndProgOptionRecords.Clone, MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)

#Region "Form startup functions"
    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        ' Placed during form design
        InitializeComponent()
        Call PeformStartupChores()
    End Sub
    ''' <summary>
    ''' Constructor. Receives mfr and accepts default to read-only mode = DATA_FORM_MODE.ReadOnlyMode. 
    ''' </summary>
    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, DATA_FORM_MODE.ReadOnlyMode)
    End Sub
    ''' <summary>
    ''' Constructor. Accepts default parms of no calling form and the form opening in read-only mode.
    ''' </summary>
    Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.ReadOnlyMode)
    End Sub

    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
    End Sub

    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
    End Sub

#End Region
#Region "Data manipulation functions"
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()
        Dim currOptionsOdometerRecs As New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords
        ' An empty Fy (add mode) means no odometers are fetched. Program options are fetched in
        ' every mode.
        If Not String.IsNullOrEmpty(CurrOdometerAndProgOptionRecords.Fy) Then
            txtFY.Text = FY
            currOptionsOdometerRecs = New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords(FY)
            currOptionsOdometerRecs = MasterfileBroker.GetAllOdometers(EntryPoint._MySocketProxy, currOptionsOdometerRecs)
        End If
        currOptionsOdometerRecs = MasterfileBroker.GetAllProgOptions(EntryPoint._MySocketProxy, currOptionsOdometerRecs)

        txtISFICT_PO.Text = currOptionsOdometerRecs.Prog_options(0).Parms
        chkISUPDT_DF.Checked = currOptionsOdometerRecs.Prog_options(1).DateFlag
        chkISUPDT_AN.Checked = currOptionsOdometerRecs.Prog_options(1).AutoNumber
        ' The first two characters of Parms hold the date-flag and autonumber prefix that GetData
        ' writes, so only the rest is shown. Parms shorter than two characters makes Substring
        ' throw.
        txtISUPDT_PO.Text = currOptionsOdometerRecs.Prog_options(1).Parms.Substring(2)
        txtISUPDT_OD.Text = currOptionsOdometerRecs.Odometers(0).Odometer
        chkPLUPDT_DF.Checked = currOptionsOdometerRecs.Prog_options(2).DateFlag
        chkPLUPDT_AN.Checked = currOptionsOdometerRecs.Prog_options(2).AutoNumber
        txtPLUPDT_PO.Text = currOptionsOdometerRecs.Prog_options(2).Parms.Substring(2)
        txtPLUPDT_OD.Text = currOptionsOdometerRecs.Odometers(1).Odometer
        chkSOUPDT_DF.Checked = currOptionsOdometerRecs.Prog_options(3).DateFlag
        chkSOUPDT_AN.Checked = currOptionsOdometerRecs.Prog_options(3).AutoNumber
        txtSOUPDT_PO.Text = currOptionsOdometerRecs.Prog_options(3).Parms.Substring(2)
        txtSOUPDT_OD.Text = currOptionsOdometerRecs.Odometers(2).Odometer
        BringFocusToControlAccordingToMode()
        ' Set only after all controls are filled, so loading values does not mark the form dirty.
        TrackDataChange = True
    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)

        '--------------------
        ' overriden methods
        '------------------

        Try
            ' Disable deletion
            tsbDelete.Enabled = False

            ' The fiscal year keys the odometers being changed, so it is locked in edit mode. In
            ' read-only mode it stays editable so another year can be typed in and browsed.
            txtFY.Editable = Not theMode = DATA_FORM_MODE.EditMode

            If theMode = DATA_FORM_MODE.AddMode Then
                ' This structure is made of a collection of ODOMETERRecrod as well as a collection of 
                ' Program option records. This way the view form can gather data from multiple tables
                ' and have a 0 - 1 relationship with this control.
                CurrOdometerAndProgOptionRecords = New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords()
                'To make the disposing of a record in other forms simple, set the mfr to the 1st odometer record so that the 
                'Dispose Action does not throw and error. basically the CurrMasterfileProperty can not be set to Nothing
                CurrMasterfileRecord = CurrOdometerAndProgOptionRecords.Odometers(0)
                ' With Fy cleared, DisplayData skips loading odometers and shows only the global
                ' program options for the new year.
                CurrOdometerAndProgOptionRecords.Fy = Nothing
                ' A new year adds only odometers, so the global options are shown but cannot be
                ' changed here.
                txtISFICT_PO.Editable = False
                txtISUPDT_PO.Editable = False
                txtPLUPDT_PO.Editable = False
                txtSOUPDT_PO.Editable = False
                chkISUPDT_DF.Editable = False
                chkISUPDT_AN.Editable = False
                chkPLUPDT_DF.Editable = False
                chkPLUPDT_AN.Editable = False
                chkSOUPDT_DF.Editable = False
                chkSOUPDT_AN.Editable = False
                DisplayData()
            End If
        Catch ex As Exception
            ' Ignore the problem and continue on. Since this problem really doesn't keep 
            ' us from editing nor displaying data, consider this not a fatal error.
        End Try
    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.AddMode Then
                txtFY.Focus()
            ElseIf Mode = DATA_FORM_MODE.EditMode Then
                txtISFICT_PO.Focus()
            End If
        Catch ex As Exception
            ' In all cases...just don't set focus to any control.
        End Try
    End Sub

    Public Overrides Function ValidateData() As Boolean
        ' Now validate all on-screen fields.
        Call VirtualReportForm.ValidateNumericValues(Me.txtFY, New System.EventArgs)
        Call VirtualReportForm.ValidateNumericValues(Me.txtISUPDT_OD, New System.EventArgs)
        Call VirtualReportForm.ValidateNumericValues(Me.txtPLUPDT_OD, New System.EventArgs)
        Call VirtualReportForm.ValidateNumericValues(Me.txtSOUPDT_OD, New System.EventArgs)

        ' If FY not present, alert user that FY is a required field.
        Dim fyText As String

        fyText = Trim(txtFY.Text)
        If String.IsNullOrEmpty(fyText) Then
            DisplayStatus("Please enter the fiscal year")
            txtFY.Focus()
            Return False
        Else
            ' A user may only save odometers for a fiscal year the server reports as accessible.
            If Not GlobalServerCalls.IsFYAccessible(fyText) Then
                DisplayStatus("You do not have access to FY: " + fyText)
                Me.txtFY.Focus()
                Return False
            End If
        End If
        ' Now, validate fields as appropriate. For now nothing to validate... Just return True
        Return True
    End Function
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        ' Collect data on form and set CurrMasterfileRecord. 
        ' Make sure forms derived class SetRecord populates the derived object record specific fields.
        ' In essence, assign ONLY visible data fields on derived class form to derived class record.
        GetData()

        ' Set commit action to perform based on form mode
        Dim CommitAction As MasterfileBroker.MasterfileCommitOperation = IIf(Mode = DATA_FORM_MODE.AddMode, _
                  MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)

        ' Create and initialize change request object.
        Dim MasterfileChangeRequest = New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)

        Dim ChangeReply As MasterfileBroker.MasterfileAddChangeDeleteResult = Nothing
        ' Odometers has three entries (indices 0-2) and Prog_options has four (0-3), so the loop
        ' runs to 3 and the i < 3 guard keeps the fourth pass from indexing Odometers.
        For i As Integer = 0 To 3
            ' A blank odometer is not sent at all, so clearing a field leaves the stored odometer
            ' as it was.
            If i < 3 AndAlso Not String.IsNullOrEmpty(Trim(CurrClonedOdometerAndProgOptionRecords.Odometers(i).Odometer)) Then
                ChangeReply = MasterfileBroker.AddChangeOdometerRecord(EntryPoint._MySocketProxy, CurrClonedOdometerAndProgOptionRecords.Odometers(i), New MasterfileBroker.ODOMETERRecord(New TELTANORSystem.Databases.STRSYS.ODOMETER))
                If Not ChangeReply.IsSuccessful Then
                    Exit For
                End If
            End If
            ' Program options are global to all fiscal years, so they are written only in edit
            ' mode. In add mode they are locked and never sent.
            If Mode = DATA_FORM_MODE.EditMode Then
                ChangeReply = MasterfileBroker.AddChangeProgOptionRecord(EntryPoint._MySocketProxy, CurrClonedOdometerAndProgOptionRecords.Prog_options(i), New MasterfileBroker.ODOMETERRecord(New TELTANORSystem.Databases.STRSYS.ODOMETER))
            End If
            ' The loop stops at the first failed write. Nothing here undoes records already
            ' written on earlier passes.
            If ChangeReply IsNot Nothing AndAlso Not ChangeReply.IsSuccessful Then
                Exit For
            End If
        Next

        ' With every odometer blank in add mode nothing was written.
        If ChangeReply Is Nothing Then
            DisplayStatus("Please enter the odometers")
            Return False
        End If
        ' The base post-commit handling works on a single record, so the first odometer stands in
        ' for the whole set.
        If ChangeReply.IsSuccessful Then ChangeReply.UpdatedOrAddedOrDeletedRecord = CurrClonedOdometerAndProgOptionRecords.Odometers(0)
        Return TakePostAddChangeDeleteAction(Me, CommitAction, ChangeReply)
    End Function
    Public Overrides Function DeleteData() As Boolean
        ' Deletion is not supported on this screen, matching the disabled delete button.
        Return False
    End Function
    Public Overrides Sub GetData()
        ' FY is taken from the text box before any record is built, so every odometer record
        ' carries the year shown on screen.
        FY = txtFY.Text 'Dummy property to force keeping FY value detection
        With CurrClonedOdometerAndProgOptionRecords
            ' Odometers 0-2 and Prog_options 1-3 are issues, pick lists and stores orders, in that
            ' order. They must stay aligned with ODOMETER_TYPES, PROGNAMES and the indices read in
            ' DisplayData.
            .Odometers(0) = New MasterfileBroker.ODOMETERRecord(FY, MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.ODOMETER_TYPES(0), txtISUPDT_OD.Text)
            .Odometers(1) = New MasterfileBroker.ODOMETERRecord(FY, MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.ODOMETER_TYPES(1), txtPLUPDT_OD.Text)
            .Odometers(2) = New MasterfileBroker.ODOMETERRecord(FY, MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.ODOMETER_TYPES(2), txtSOUPDT_OD.Text)

            .Prog_options(0) = New MasterfileBroker.PROGRAM_OPTIONRecord(MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.PROGNAMES(0), txtISFICT_PO.Text)
            ' The date flag comes first and the autonumber flag second. DisplayData and the
            ' next-position label both rely on this two-character prefix.
            Dim bmap As String = modGlobal.BooleanToHPYesNo(chkISUPDT_DF.Checked, False) & modGlobal.BooleanToHPYesNo(chkISUPDT_AN.Checked, False)
            .Prog_options(1) = New MasterfileBroker.PROGRAM_OPTIONRecord(MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.PROGNAMES(1), bmap & txtISUPDT_PO.Text)
            bmap = modGlobal.BooleanToHPYesNo(chkPLUPDT_DF.Checked, False) & modGlobal.BooleanToHPYesNo(chkPLUPDT_AN.Checked, False)
            .Prog_options(2) = New MasterfileBroker.PROGRAM_OPTIONRecord(MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.PROGNAMES(2), bmap & txtPLUPDT_PO.Text)
            bmap = modGlobal.BooleanToHPYesNo(chkSOUPDT_DF.Checked, False) & modGlobal.BooleanToHPYesNo(chkSOUPDT_AN.Checked, False)
            .Prog_options(3) = New MasterfileBroker.PROGRAM_OPTIONRecord(MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords.PROGNAMES(3), bmap & txtSOUPDT_PO.Text)
        End With
    End Sub
#End Region

#Region "Properties"
    Public Property FY() As String
        Get
            Return _FY
        End Get
        Set(ByVal value As String)
            _FY = value
        End Set
    End Property
    ''' <summary>
    ''' This property provides the current data collection from which the current record being browsed
    ''' comes from.
    ''' </summary>
    ''' <value>A derived record collection class of class MasterfileRecordCollectionBase</value>
    ''' <returns>Current record collection the currently browsed record is from</returns>
    ''' <remarks>
    ''' By keeping a reference to the collection for which the current record being browsed comes from
    ''' one can easily pass this collection to forms that need to enumerate through the collection and
    ''' potentially set the browsed record (CurrMasterfileRecord variable) to different elements of
    ''' the collection.
    ''' </remarks>
    Public Property CurrOdometerAndProgOptionRecords() As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords
        Get
            Return _currOdometerAndProgOptionRecords
        End Get
        Set(ByVal value As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)
            _currOdometerAndProgOptionRecords = value
            If Not value Is Nothing Then
                ' Each new record set gets a fresh clone, so the clone never refers to a previous
                ' year's data.
                CurrClonedOdometerAndProgOptionRecords = CType(value.Clone, MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)
            Else
                CurrClonedOdometerAndProgOptionRecords = Nothing
            End If
        End Set
    End Property
    Public Property CurrClonedOdometerAndProgOptionRecords() As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords
        Get
            Return _currClonedOdometerAndProgOptionRecords
        End Get
        Set(ByVal value As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)
            _currClonedOdometerAndProgOptionRecords = value
        End Set
    End Property
    ' No CurrClonedMasterfileRecord Property definition...Underlying records are the ODOMETERS_PROG_OPTIONSRecords object
    ' Define a CurrMFRecord read-only property that allows the virtual form record to be accessed by
    ' derived class fields without having to convert the CurrMasterfileRecord (of type MasterfileRecordBase)
    ' to an ODOMETERRecord every time we need to access the current view form's record object.
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.ODOMETERRecord
        Get
            ' Returns Nothing when the current record is not an ODOMETERRecord.
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.ODOMETERRecord)
        End Get
    End Property

#End Region
#Region "Control event handlers"
    '----------------------
    ' Control Event Handlers
    '----------------------
#End Region

#Region "Default field form events"
    ' Set the IsDirty property to True when data fields change on the form.
    Private Sub txtFY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.TextChanged, txtISUPDT_OD.TextChanged, txtISFICT_PO.TextChanged, txtISUPDT_PO.TextChanged, _
       txtSOUPDT_PO.TextChanged, txtSOUPDT_OD.TextChanged, txtPLUPDT_PO.TextChanged, txtPLUPDT_OD.TextChanged
        ' Changes count as dirty only in edit mode and only after DisplayData has finished filling
        ' the controls.
        IsDirty = IIf(Mode = DATA_FORM_MODE.EditMode AndAlso TrackDataChange, True, False)
    End Sub

    Private Sub txtISFICT_PO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISFICT_PO.TextChanged, txtISUPDT_PO.TextChanged, txtSOUPDT_PO.TextChanged, txtPLUPDT_PO.TextChanged
        If sender Is Nothing Then Exit Sub
        Try
            Dim txtBox As TELTANORTextBox = CType(sender, TELTANORTextBox)
            Dim txt As String = txtBox.Text
            Dim tmpLength As Integer = 0
            If Not String.IsNullOrEmpty(txt) Then
                ' The label shows the length of the stored value, which for the three per-document
                ' options includes the two-character flag prefix. Typing 3 characters in
                ' txtISUPDT_PO gives 5. txtISFICT_PO has no prefix, so 3 gives 3.
                tmpLength = CType(IIf(txtBox Is txtISFICT_PO, txt.Length, txt.Length + 2), Integer)
            Else
                tmpLength = CType(IIf(txtBox Is txtISFICT_PO, tmpLength, tmpLength + 2), Integer)
            End If
            Dim nextPosn As String = modGlobal.GetFormattedNumericValue(tmpLength, 0, 2, False)
            ' The label name is derived from the text box name by swapping the "txt" prefix for
            ' "lbl". Renaming either control breaks the pairing, and the failure is swallowed by
            ' the Catch.
            Dim lbl As String = "lbl" & txtBox.Name.Substring(3)
            pnlSearchParms.Controls(lbl).Text = nextPosn
        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtFY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        If Mode = DATA_FORM_MODE.AddMode Then
            Dim txt As String = txtFY.Text
            If Not String.IsNullOrEmpty(Trim(txt)) Then
                Dim currOptionsOdometerRecs As New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords(txt)
                currOptionsOdometerRecs = MasterfileBroker.GetAllOdometers(EntryPoint._MySocketProxy, currOptionsOdometerRecs)
                currOptionsOdometerRecs = MasterfileBroker.GetAllProgOptions(EntryPoint._MySocketProxy, currOptionsOdometerRecs)
                ' A year that already has odometer data cannot be added again, so the entry is
                ' cleared and focus stays on the field.
                If currOptionsOdometerRecs.OdometerExists Then
                    DisplayStatus("This FY already has odometer data")
                    txtFY.Clear()
                    txtFY.Focus()
                    Exit Sub
                End If
                ' FY is taken only after the duplicate check passes.
                FY = txtFY.Text
            End If
        ElseIf Mode = DATA_FORM_MODE.ReadOnlyMode Then
            ' In read-only mode, leaving the year field reloads the screen for the year typed.
            FY = txtFY.Text
            DisplayData()
        End If
    End Sub

    Private Sub chkISUPDT_DF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPLUPDT_DF.CheckedChanged, chkPLUPDT_AN.CheckedChanged, chkISUPDT_DF.CheckedChanged, chkISUPDT_AN.CheckedChanged,  _
       chkSOUPDT_AN.CheckedChanged, chkSOUPDT_DF.CheckedChanged
        IsDirty = IIf(Mode = DATA_FORM_MODE.EditMode AndAlso TrackDataChange, True, False)
    End Sub

#End Region

End Class
