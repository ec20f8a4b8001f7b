Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmFYControlInfo.vb
'  Namespace:		  TalveVo
'  Class:			      frmFYControlInfo
'  Purpose:          Enables the user to add and change the FY control record of a warehouse:
'                    whether the fiscal year is open, and the date range in which each kind of
'                    transaction may be posted to it. A status change is confirmed against the
'                    status of the years around it (dlgFYStatus).


Public Class frmFYControlInfo
#Region "Form Initialization Code"

    ''' <summary>
    ''' One date range per FY_CONTROLRecord.TransactionType (0 to 8).
    ''' </summary>
    Private Const NO_OF_RANGES As Integer = 9

    Private Const STATUS_OPEN As String = "O"
    Private Const STATUS_CLOSED As String = "C"

    ''' <summary>
    ''' The status the record had when it was displayed, to tell a status change on save.
    ''' </summary>
    Private _displayedStatus As String = Nothing

    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase, _
                    ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase)
        ' With no mode given, the form opens for inspection.
        Me.New(callingForm, mfr, DATA_FORM_MODE.DATA_INSPECT)
    End Sub
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.DATA_INSPECT)
    End Sub
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        With cmbStatus
            .Clear()
            .AddItem("Open", STATUS_OPEN)
            .AddItem("Closed", STATUS_CLOSED)
        End With
    End Sub

#End Region

#Region "Form framework Code"
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
    End Sub

    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        Dim a_rec As FY_CONTROL

        If Not CurrMasterfileRecord Is Nothing Then
            Try
                a_rec = CType(CurrMasterfileRecord.Value, FY_CONTROL)
            Catch ex As Exception
                Exit Sub
            End Try

            Dim isNew As Boolean = String.IsNullOrEmpty(Trim(a_rec.WhNo)) AndAlso String.IsNullOrEmpty(Trim(a_rec.YrNo))
            If isNew Then
                ' A new record starts on the warehouse the user works in, open, with every range
                ' blank.
                txtWH.Text = __GlobalWarehouse.Key
                txtFY.Clear()
                cmbStatus.SelectItemByTag(STATUS_OPEN)
                _displayedStatus = Nothing
                For i As Integer = 1 To NO_OF_RANGES
                    StartDateBox(i).ClearDate()
                    EndDateBox(i).ClearDate()
                Next
            Else
                txtWH.Text = Trim(a_rec.WhNo)
                txtFY.Text = Strings.Right(Trim(a_rec.YrNo), 2)
                _displayedStatus = StatusCode(a_rec.Status)
                cmbStatus.SelectItemByTag(_displayedStatus)
                For i As Integer = 1 To NO_OF_RANGES
                    ShowDate(StartDateBox(i), a_rec.TrStartDate(i - 1))
                    ShowDate(EndDateBox(i), a_rec.TrEndDate(i - 1))
                Next
            End If

            ShowWarehouseName()
            ShowAuditInfo(a_rec.OprIdAdd, a_rec.OprIdChg, a_rec.DateAdded, a_rec.DateChged, a_rec.TimeStamp)

            TrackDataChange = (Mode <> DATA_FORM_MODE.DATA_INSPECT)
        End If

    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            ' The key fields can only be typed when a record is added.
            Dim addMode As Boolean = (theMode = DATA_FORM_MODE.DATA_ADD)
            txtWH.Editable = addMode
            txtFY.Editable = addMode
            If addMode Then
                CurrMasterfileRecord = New MasterfileBroker.FY_CONTROLRecord
                DisplayData()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.DATA_ADD Then
                txtFY.Focus()
            ElseIf Mode = DATA_FORM_MODE.DATA_CHANGE Then
                cmbStatus.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function ValidateData() As Boolean
        VirtualReportForm.ValidateNumericValues(txtWH, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtFY, New System.EventArgs)

        Dim strTemp As String = Trim(txtWH.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If
        If ShowWarehouseName() Is Nothing Then
            DisplayStatus("This warehouse is not defined.")
            txtWH.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsWarehouseAccessible(strTemp) Then
            DisplayStatus("You do not have access to WH: " & strTemp)
            txtWH.Focus()
            Return False
        End If

        strTemp = Trim(txtFY.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the FY")
            txtFY.Focus()
            Return False
        End If

        If Mode = DATA_FORM_MODE.DATA_ADD Then
            ' A warehouse has one FY control record per year.
            If GetFYControlRecord(getFullYear(strTemp)) IsNot Nothing Then
                DisplayStatus("The FY control record for WH " & Trim(txtWH.Text) & " FY " & strTemp & " already exists")
                txtFY.Focus()
                Return False
            End If
        End If

        If GetSelectedListItemTag(cmbStatus) Is Nothing Then
            DisplayStatus("Please select the FY status")
            cmbStatus.Focus()
            Return False
        End If

        ' Each range needs both dates, the start not after the end; a range may be left blank.
        For i As Integer = 1 To NO_OF_RANGES
            Dim startDt As Date = StartDateBox(i).DateOnScreen
            Dim endDt As Date = EndDateBox(i).DateOnScreen
            Dim rangeName As String = Trim(RangeLabel(i).Text).TrimEnd(":"c, " "c)
            If isZeroDate(startDt) Xor isZeroDate(endDt) Then
                DisplayStatus("Please enter both dates of the " & rangeName & " range")
                If isZeroDate(startDt) Then StartDateBox(i).Focus() Else EndDateBox(i).Focus()
                Return False
            End If
            If Not isZeroDate(startDt) AndAlso Date.Compare(startDt, endDt) > 0 Then
                DisplayStatus("The " & rangeName & " range starts after it ends")
                StartDateBox(i).Focus()
                Return False
            End If
        Next

        Return True
    End Function

    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        ' A change of status is checked against the years around it first.
        Dim newStatus As String = CStr(GetSelectedListItemTag(cmbStatus))
        If Mode <> DATA_FORM_MODE.DATA_ADD AndAlso String.Compare(newStatus, _displayedStatus) <> 0 Then
            If Not ConfirmStatusChange(newStatus) Then
                DisplayStatus("The status change was cancelled")
                Return False
            End If
        End If

        GetData()

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation
        commitOperation = IIf(Mode = DATA_FORM_MODE.DATA_ADD, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.FY_CONTROLRecord, commitOperation)
        Dim result As Boolean = TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
        If result Then _displayedStatus = newStatus
        Return result
    End Function

    Public Overrides Function DeleteData() As Boolean
        If Not MyBase.DeleteData() Then
            Return False
        End If

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.FY_CONTROLRecord, commitOperation)
        Return TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
    End Function

    Public Overrides Sub GetData()

        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim RdStateRec As FY_CONTROL = CType(CurrClonedMasterfileRecord.Value, FY_CONTROL)
            With RdStateRec
                If Mode = DATA_FORM_MODE.DATA_ADD Then
                    .DiNo = TELTANORClass.UserDiNo
                    .WhNo = Trim(txtWH.Text)
                    .YrNo = Trim(txtFY.Text)
                End If
                .Status = CStr(GetSelectedListItemTag(cmbStatus))
                ' The ranges are written into arrays of their own, so the record shown keeps its
                ' dates until the save succeeds.
                .TrStartDate = If(.TrStartDate Is Nothing, New Date(NO_OF_RANGES - 1) {}, CType(.TrStartDate.Clone, Date()))
                .TrEndDate = If(.TrEndDate Is Nothing, New Date(NO_OF_RANGES - 1) {}, CType(.TrEndDate.Clone, Date()))
                For i As Integer = 1 To NO_OF_RANGES
                    .TrStartDate(i - 1) = StartDateBox(i).DateOnScreen
                    .TrEndDate(i - 1) = EndDateBox(i).DateOnScreen
                Next
            End With
            CurrClonedMasterfileRecord.Value = RdStateRec
        End If

    End Sub
#End Region

    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.FY_CONTROLRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.FY_CONTROLRecord)
        End Get
    End Property

#Region "Helpers"

    Private Function StartDateBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Return CType(pnlSearchParms.Controls("qdtStart_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORDateTimePicker)
    End Function

    Private Function EndDateBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Return CType(pnlSearchParms.Controls("qdtEnd_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORDateTimePicker)
    End Function

    Private Function RangeLabel(ByVal idx As Integer) As Label
        Return CType(pnlSearchParms.Controls("lblTr_" & idx.ToString), Label)
    End Function

    Private Shared Sub ShowDate(ByVal box As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker, ByVal dt As Date)
        If isZeroDate(dt) Then
            box.ClearDate()
        Else
            box.Value = dt
        End If
    End Sub

    ''' <summary>
    ''' The record's status is open when it holds an "O" (as FY_CONTROLRecord.IsOpen reads it).
    ''' </summary>
    Private Shared Function StatusCode(ByVal status As String) As String
        If Not String.IsNullOrEmpty(status) AndAlso status.Contains(STATUS_OPEN) Then Return STATUS_OPEN
        Return STATUS_CLOSED
    End Function

    Private Shared Function StatusText(ByVal rec As MasterfileBroker.FY_CONTROLRecord) As String
        If rec Is Nothing Then Return "Not on file"
        Return IIf(rec.IsOpen, "Open", "Closed")
    End Function

    ''' <summary>
    ''' Reads the FY control record of the warehouse on the screen for a (four-digit) year.
    ''' </summary>
    Private Function GetFYControlRecord(ByVal fullYear As String) As MasterfileBroker.FY_CONTROLRecord
        Try
            Return MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(TELTANORClass.UserDiNo, Trim(txtWH.Text), fullYear))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows dlgFYStatus with the status of the two years before the one being changed and the
    ''' years after it; the changed year shows its present and requested status. Returns True
    ''' when the user proceeds.
    ''' </summary>
    Private Function ConfirmStatusChange(ByVal newStatus As String) As Boolean
        Dim fy As Integer = CInt(getFullYear(Trim(txtFY.Text)))
        Dim matrix(5, 1) As String
        For i As Integer = 0 To 5
            Dim yr As Integer = fy - 2 + i
            matrix(i, 0) = yr.ToString
            If yr = fy Then
                matrix(i, 1) = StatusText(CurrMFRecord) & " -> " & IIf(newStatus = STATUS_OPEN, "Open", "Closed") & " (requested)"
            Else
                matrix(i, 1) = StatusText(GetFYControlRecord(yr.ToString))
            End If
        Next
        Using dlg As New dlgFYStatus
            dlg.DisplayMatrix(matrix)
            Return dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK
        End Using
    End Function

    ''' <summary>
    ''' Looks the warehouse up and shows its name. Returns the record, or Nothing when the
    ''' warehouse is not on file.
    ''' </summary>
    Private Function ShowWarehouseName() As MasterfileBroker.WAREHOUSERecord
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim whNo As String = Trim(txtWH.Text)
        If Not String.IsNullOrEmpty(whNo) Then
            whRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(TELTANORClass.UserDiNo, whNo))
        End If
        If whRec IsNot Nothing Then
            lblWHName.ForeColor = Color.Blue
            lblWHName.Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
        Else
            lblWHName.ForeColor = Color.Maroon
            lblWHName.Text = If(String.IsNullOrEmpty(whNo), Nothing, "<WH NOT DEFINED>")
        End If
        Return whRec
    End Function

    ''' <summary>
    ''' Fills the audit panel the same way the other maintenance screens do: in add mode the
    ''' current user is shown as the one adding.
    ''' </summary>
    Private Sub ShowAuditInfo(ByVal oprIdAdd As String, ByVal oprIdChg As String, ByVal dateAdded As Date, ByVal dateChged As Date, ByVal timeStamp As Integer)
        Dim addId As String = Trim(oprIdAdd)
        Dim chgId As String = Trim(oprIdChg)
        Dim timeStr As String = If(timeStamp = 0, STR_NULL_TIME, HPTimetoStrMulti(timeStamp, "HH:mm:ss"))
        If Mode = DATA_FORM_MODE.DATA_ADD Then
            If String.IsNullOrEmpty(addId) Then addId = Trim(TELTANORClass.UserName)
            lblAddedBy.Text = "Added by: " & addId & " on: ??/??/????"
            lblLastChangedBy.Text = "Changed by: " & addId & " on: ??/??/????"
            Return
        End If
        If String.IsNullOrEmpty(addId) Then addId = STR_NULL_ID
        If String.IsNullOrEmpty(chgId) Then chgId = STR_NULL_ID
        Dim addStr As String = IIf(isZeroDate(dateAdded), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateAdded))
        Dim chgStr As String = IIf(isZeroDate(dateChged), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateChged))
        ' One time stamp: on the added line for a record never changed, else on the changed line.
        If isZeroDate(dateChged) Then
            lblAddedBy.Text = "Added by: " & addId & " on: " & addStr & " at: " & timeStr
            lblLastChangedBy.Text = "Changed by: " & chgId & " on: " & chgStr
        Else
            lblAddedBy.Text = "Added by: " & addId & " on: " & addStr
            lblLastChangedBy.Text = "Changed by: " & chgId & " on: " & chgStr & " at: " & timeStr
        End If
    End Sub

#End Region

#Region " Form Controls' event handlers"

    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        VirtualReportForm.ValidateNumericValues(txtWH, e)
        ShowWarehouseName()
    End Sub

    Private Sub txtFY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        VirtualReportForm.ValidateNumericValues(txtFY, e)
    End Sub

    Private Sub AnyField_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.TextChanged, txtFY.TextChanged, cmbStatus.SelectedIndexChanged, _
        qdtStart_1.ValueChanged, qdtStart_2.ValueChanged, qdtStart_3.ValueChanged, qdtStart_4.ValueChanged, qdtStart_5.ValueChanged, _
        qdtStart_6.ValueChanged, qdtStart_7.ValueChanged, qdtStart_8.ValueChanged, qdtStart_9.ValueChanged, _
        qdtEnd_1.ValueChanged, qdtEnd_2.ValueChanged, qdtEnd_3.ValueChanged, qdtEnd_4.ValueChanged, qdtEnd_5.ValueChanged, _
        qdtEnd_6.ValueChanged, qdtEnd_7.ValueChanged, qdtEnd_8.ValueChanged, qdtEnd_9.ValueChanged
        IsDirty = If(Mode = DATA_FORM_MODE.DATA_INSPECT, False, TrackDataChange)
    End Sub

#End Region

End Class
