Imports System.Text

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports qssnetwcfserviceswrapper
Imports qssnetwcfserviceswrapper.ReportLauncher
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TalveVo.ReportPresets



''' <summary>
''' Back-issue report entry screen. It gathers the entries into a BI1110RequestParms and sends its
''' fixed-width string to the host.
''' </summary>
Public Class frmBI1110

#Region "Public class used for storing report parameters"
  ''' <summary>
  ''' Public class used for storing report parameters
  ''' </summary>
  ''' <remarks></remarks>
  Public Class BI1110RequestParms : Implements IReportRequestParms

    ''' <summary>
    ''' The total number of chars to be sent
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly SIZE As Integer = 4000
    ''' <summary>
    ''' Class constructor
    ''' </summary>
    ''' <remarks>Set to private to prevent direct access</remarks>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Class constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, ByVal startDate As Date, ByVal endDate As Date, Optional ByVal siteNumber As String = "0000")
      Me.Dist() = dist
      Me.WareHouse = wareHouse
      Me.FY() = fy
      Me.ReportTitle = reptTitle
      Me.StartDate = startDate
      Me.EndDate = endDate
      Me.SiteNumber() = siteNumber
    End Sub

    ''' <summary>
    ''' Return a string containing all the parameters that need to be sent to the host
    ''' Space padded when necessary so that the string always contains the required amount
    ''' of characters
    ''' </summary>
    ''' <returns>A string containing all the parameters to be sent to the host</returns>
    ''' <remarks>Use a Stringbuilder to concatenate the individual substrings together</remarks>
    Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
      ' The layout is positional, so field order and widths are the contract with the host. The
      ' fixed parts add up to 3 + 4 + 30 + 2 + 2 + 30 + 10 × 6 + 3853 = 3984 chars. That leaves 16
      ' for the full year and the two dates if the string is to reach SIZE (4000). The capacity
      ' given here neither pads nor cuts the result; only the widths below and the filler decide
      ' its length.
      Dim sb As New StringBuilder(BI1110RequestParms.SIZE)
      With sb
        .Append(GetFixedLengthString(Dist, 3, "0"c, False))
        .Append(getFullYear(FY))
        ' SiteNumber is appended as it stands, with no padding. Any value other than exactly 4
        ' chars shifts every later field. The default "0000" fits.
        .Append(SiteNumber)
        .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
        .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
        ' Append substring 2 of the fiscal year
        .Append(getFullYear(Me.FY).Substring(2, 2))
        .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
        .Append(getMMDDYYDateFromDate(StartDate))
        .Append(getMMDDYYDateFromDate(EndDate))
        ' Walks whatever array StockNumbers holds. The default ten slots give the 60 chars counted
        ' above; an array of another length changes the total length.
        For i As Integer = 0 To StockNumbers.Length - 1
          .Append(GetFixedLengthString(StockNumbers(i), 6, " "c, True))
        Next i
        ' Add filler
        .Append(rfu)
      End With
      Return sb.ToString
    End Function

    Dim _dist As String
    Dim _FY As String
    Dim _siteNumber As String = "0000"
    ''' <summary>
    ''' The stream file to be sent to the server
    ''' </summary>
    ''' <remarks></remarks>
    ''' <returns></returns>
    Private _streamFile As String = "BI1110ST.!PJSTR.!PACT"
    Dim _wareHouse As String
    Dim _reportTitle As String = Nothing
    Dim _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Dim _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
    ''' <summary>
    ''' Ten slots, one per stock box. The entries stay Nothing until GetData copies the screen
    ''' values in.
    ''' </summary>
    Dim _stockNumbers() As String = New String(9) {}
#Region "All-accessors for BI1110RequestParms class"

    ''' <summary>
    ''' The filler, only used to make up the required size
    ''' of the field to be sent to the server
    ''' </summary>
    ''' <remarks>Value set to 3853 spaces</remarks>
    Private ReadOnly rfu As String = Space(3853)


    Public Property Dist() As String
      Get
        Return _dist
      End Get
      Set(ByVal Value As String)
        _dist = Value
      End Set
    End Property
    Public Property WareHouse() As String
      Get
        Return _wareHouse
      End Get
      Set(ByVal Value As String)
        _wareHouse = Value
      End Set
    End Property
    Public Property EndDate() As Date
      Get
        Return _endDate
      End Get
      Set(ByVal Value As Date)
        _endDate = Value
      End Set
    End Property
    Public Property FY() As String
      Get
        Return _FY
      End Get
      Set(ByVal Value As String)
        _FY = Value
      End Set
    End Property
    Public Property ReportTitle() As String
      Get
        Return _reportTitle
      End Get
      Set(ByVal Value As String)
        _reportTitle = Value
      End Set
    End Property
    Public Property StartDate() As Date
      Get
        Return _startDate
      End Get
      Set(ByVal Value As Date)
        _startDate = Value
      End Set
    End Property
    Public Property SiteNumber() As String
      Get
        Return _siteNumber
      End Get
      Set(ByVal Value As String)
        _siteNumber = Value
      End Set
    End Property
    Public Property StockNumbers() As String()
      Get
        Return _stockNumbers
      End Get
      Set(ByVal Value As String())
        _stockNumbers = Value
      End Set
    End Property

    Public Property StreamFile() As String
      Get
        Return _streamFile
      End Get
      Set(ByVal Value As String)
        _streamFile = Value
      End Set
    End Property


#End Region

  End Class

#End Region

#Region "c'tors & clear form"

  Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
    MyBase.New(caller, referenceNode, reportReq)
    InitializeComponent()
    ' InitializeComponent must run first, because PeformStartupChores works on the controls it
    ' creates.
    PeformStartupChores()
  End Sub

  Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
    MyBase.New(caller, reportReq)
    InitializeComponent()
    PeformStartupChores()
  End Sub

  ''' <summary>
  ''' Order matters. ClearForm sets the defaults before LoadPresets, so saved presets overwrite them
  ''' rather than the reverse.
  ''' </summary>
  Private Sub PeformStartupChores()
    SetupToolbarAndMenus()
    ' Instantiate the Status Statrip Manager object so we can inherit all its behavior in this page
    _SSManager = New TELTANORStatusStripManager(Me)
    ' Need this fix to take care of preset retrieval for dates when the system date is 
    ' equal to the date displayed in the preset retrieval
    ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.custStandard)
    ' Turn all the status strips on(text,lookups and ProgressBar
    SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.SHOW_MESSAGE_ONLY, DATA_FORM_MODE.ENU_ADD_MODE)
    ' Common form initialization
    ClearForm()
    ' Retrieve presets based on flag settings (if any)
    If DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
  End Sub

  Private Sub LoadPresets()
    ' A failing statement is skipped and loading carries on with the next one. A bad tag leaves
    ' only its own control unchanged while the rest still load.
    On Error Resume Next
    ' This key ("BI1110", UserDiNo, "0001") must match the one in SavePresets for presets to
    ' round-trip.
    Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1110", UserDiNo, "0001")
    If Err.Number <> 0 Then
      DisplayStatus("Unable to load report presets")
      Exit Sub
    End If
    If found Then
      txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
      txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
      txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
      ' Picks up some date- and time-related preset data
      Dim presetDate As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
      ' Clearing first means a zero preset date leaves the picker empty instead of keeping its
      ' previous value.
      qdtStartDate.ClearDate()
      ' When the preset is today, the picker is first set to tomorrow. The final assignment is
      ' then a change of Value rather than a repeat of the same date.
      If Not isZeroDate(presetDate) Then
        ' If date retrieved is equal to franken date and the system date is also the franken date then switch it back 
        If presetDate = Date.Today Then
          ' Preset is set to today's date so let's assign tomorrow's date 
          qdtStartDate.Value = GetTomorrow()
        End If
        ' Set whatever came up as a preset (even if it is the frankie date)
        qdtStartDate.Value = presetDate
      End If
      presetDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
      qdtEndDate.ClearDate()
      ' Same handling as the start date.
      If Not isZeroDate(presetDate) Then
        ' If date retrieved is equal to franken date and the system date is also the franken date then switch it back 
        If presetDate = Date.Today Then
          ' Preset is set to today's date so let's assign tomorrow's date 
          qdtEndDate.Value = GetTomorrow()
        End If
        ' Set whatever came up as a preset (even if it is the frankie date)
        qdtEndDate.Value = presetDate
      End If
      ' Aggregate controls for strings of form txtStockNo_x.Text (x takes values 1 to 10)
      For i As Integer = 1 To 10
        Dim ctrlName As String = "txtStockNo_"
        ' Firstly, find the control on the group box 
        Dim ctrl As TELTANORTextBox = CType(grpStockNo.Controls.Item(ctrlName & i.ToString), TELTANORTextBox)
        ' Secondly, apply preset data to the TextBox
        If Not ctrl Is Nothing Then
          ' The tag name is the control name minus its first five chars, so "txtStockNo_3" is
          ' stored as "ockNo_3". SavePresets builds it the same way, so renaming the boxes orphans
          ' saved stock numbers.
          ctrl.Text = __globalPreset.BulkTagsValue(ctrl.Name.Substring(5), "")
        End If
      Next
      txtReportTitle.Focus()
    End If
  End Sub

  Private Sub SavePresets()
    __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
    __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
    __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
    __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
    __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
    ' Aggregate controls for strings of form txtStockNo_x.Text (x takes values 1 to 10)
    For i As Integer = 1 To 10
      Dim ctrlName As String = "txtStockNo_"
      ' Firstly, find the control on the group box 
      Dim ctrl As TELTANORTextBox = CType(grpStockNo.Controls.Item(ctrlName & i.ToString), TELTANORTextBox)
      ' Secondly, store the TextBox value as preset data
      If Not ctrl Is Nothing Then __globalPreset.AddBulkTagValue(ctrl.Name.Substring(5), ctrl.Text, False)
    Next
    ' Same key as LoadPresets. The tag names above must also match the ones read there.
    __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1110", UserDiNo, "0001")
  End Sub

  Private Sub ClearPresets()

  End Sub

  Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Through CentralEnabledChangedHandler this also disables tsmSubmitJob, so neither item can
    ' start a second request while SaveData runs.
    tsbSubmitJob.Enabled = False
    DisplayStatus("Submitting report. Please wait...")
    SaveData()
    ' Re-enabled whatever SaveData returns; its result is not used here.
    tsbSubmitJob.Enabled = True
  End Sub

  Private Sub SetupToolbarAndMenus()
    tsbSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
    tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
    tsbRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
    tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
    tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    tsbPrintScreen.ToolTipText = "Print screen [F11]"
    tsbUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
    tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
    tsbReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
    tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
    tsbSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"
    ' Menu icons 
    tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
    tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
    tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
    tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
    tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
  End Sub
#End Region

#Region "All accessors for frmBI1110 class"

  ''' <summary>
  ''' Holds all data entry elements and all the flags passed to the host
  ''' for this report request
  ''' </summary>
  ''' <remarks></remarks>
  Dim _currReportReqParms As BI1110RequestParms

  ''' <summary>
  ''' The response object that gets filled in after a report request to the host
  ''' </summary>
  ''' <remarks></remarks>
  Dim _currReportRequestResponse As ReportLauncher.ReportRequestResponse
  Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
    Get
      Return _currReportRequestResponse
    End Get
    Set(ByVal Value As ReportLauncher.ReportRequestResponse)
      _currReportRequestResponse = Value
    End Set
  End Property


  Dim _currWarehouse As String
  Public Property CurrWarehouse() As String
    Get
      Return _currWarehouse
    End Get
    Set(ByVal Value As String)
      _currWarehouse = Value
    End Set
  End Property

  Dim _currFY As String
  Public Property CurrFY() As String
    Get
      Return _currFY
    End Get
    Set(ByVal Value As String)
      _currFY = Value
    End Set
  End Property


  Dim _currReportTitle As String = Nothing
  Public Property CurrReportTitle() As String
    Get
      Return _currReportTitle
    End Get
    Set(ByVal Value As String)
      _currReportTitle = Value
    End Set
  End Property


  Dim _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
  Public Property CurrEndDate() As Date
    Get
      Return _currEndDate
    End Get
    Set(ByVal Value As Date)
      _currEndDate = Value
    End Set
  End Property


  Dim _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
  Public Property CurrStartDate() As Date
    Get
      Return _currStartDate
    End Get
    Private Set(ByVal Value As Date)
      _currStartDate = Value
    End Set
  End Property


  Dim _currStockNumbers() As String = New String(9) {}
  Public Property CurrStockNumbers() As String()
    Get
      Return _currStockNumbers
    End Get
    Set(ByVal Value As String())
      _currStockNumbers = Value
    End Set
  End Property


  Dim _caller As Object
  Public Property Caller() As Object
    Get
      Return _caller
    End Get
    Private Set(ByVal Value As Object)
      _caller = Value
    End Set
  End Property

  Dim _SSManager As TELTANORStatusStripManager
  Public ReadOnly Property SSManager() As TELTANORStatusStripManager
    Get
      Return _SSManager
    End Get
  End Property

  Public Property CurrReportReqParms() As BI1110RequestParms
    Get
      Return _currReportReqParms
    End Get
    Private Set(ByVal Value As BI1110RequestParms)
      _currReportReqParms = Value
    End Set
  End Property

#End Region

#Region "VirtualReportForm overrides"

  Public Overrides Sub ClearForm()
    ' Any exception ends the reset silently, leaving later fields as they were.
    Try
      ' Controls
      txtWarehouse.Text = __GlobalWarehouse.Key
      txtFY.Text = UserYear
      txtReportTitle.Clear()
      qdtStartDate.Value = Date.Today
      qdtEndDate.Value = Date.Today
      ' Set all date controls on the form to a frankie date
      ClearDatesOnForm(Me)
      txtReportTitle.Focus()
      ' Aggregate controls for strings of form txtStockNo_x.Text (x takes values 1 to 10)
      For i As Integer = 1 To 10
        ' Unlike LoadPresets, this does not check for Nothing. A missing box throws, and through
        ' the Catch that stops clearing the remaining boxes.
        CType(grpStockNo.Controls.Item("txtStockNo_" & i.ToString), TELTANORTextBox).Clear()
      Next

    Catch ex As Exception
      ' Do nothing

    End Try
  End Sub

  Public Overrides Sub CloseForm()
    Me.Close()
  End Sub

  Public Overrides Sub CloseForm(ByVal caller As Object)
    Me.Close()
  End Sub

  Public Overrides Function DeleteData() As Boolean
  End Function

  Public Overrides Function DeleteData(ByVal data As Object) As Boolean
  End Function

  Public Overrides Sub DisplayData()

  End Sub

  Public Overrides Sub DisplayData(ByVal data As Object)

  End Sub

  Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

  End Sub

  Public Overrides Sub DisplayStatus(ByVal msg As String)
    ' SSManager exists only after PeformStartupChores; a call before that has nothing to write to.
    SSManager.setStatusMessage(msg)

  End Sub

  Public Overrides Sub GetData()
    CurrWarehouse = txtWarehouse.Text
    CurrFY = txtFY.Text
    CurrReportTitle = txtReportTitle.Text
    CurrStartDate = qdtStartDate.DateOnScreen
    CurrEndDate = qdtEndDate.DateOnScreen
    ' Aggregate controls for strings of form txtStockNo_x.Text (x takes values 1 to 10)
    For i As Integer = 1 To 10
      ' Box n goes to index n - 1. Each box must exist in grpStockNo under this exact name; a
      ' missing name gives Nothing and this line throws.
      CurrStockNumbers(i - 1) = CType(grpStockNo.Controls.Item("txtStockNo_" & i.ToString), TELTANORTextBox).Text
    Next
    ' Instantiate the request object
    CurrReportReqParms = New BI1110RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, _
                                                   CurrStartDate, CurrEndDate, "0000")
    ' Fill in the object so we can join both arrays (we need to send ONE large string to the host)
    With CurrReportReqParms
      ' Copies the ten entries into the request's own array, so later edits to CurrStockNumbers do
      ' not reach a request already built. Array.Copy throws if CurrStockNumbers has fewer than
      ' ten entries.
      Array.Copy(CurrStockNumbers, .StockNumbers, .StockNumbers.Length)
    End With

  End Sub

  Public Overrides Sub GetData(ByVal parms As Object)
    GetData()
  End Sub

  Public Overrides Property HatchColor() As System.Drawing.Color
    Get
    End Get
    Set(ByVal Value As System.Drawing.Color)

    End Set
  End Property

  Public Overrides Function SaveData() As Boolean
    Dim stat As Boolean
    ' Check data is valid
    If Not ValidateData() Then
      Return False
    Else
      ' === Launch the Server Report ===
      ' Request a report and retrieve the response
      CurrReportRequestResponse = RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
      ' Show it on screen
      DisplayStatus(CurrReportRequestResponse.ToString)
      ' The call was successful
      stat = CurrReportRequestResponse.IsOK
    End If
    ' False when validation fails; otherwise the host response's IsOK.
    Return stat
  End Function

  Public Overrides Function SaveData(ByVal data As Object) As Boolean
    Return SaveData()
  End Function

  Public Overrides Sub SetFormMode()

  End Sub

  Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

  End Sub

  Public Overrides Function ValidateData() As Boolean
    ' Force validate on the major dropdowns
    ValidateNumericValues(txtWarehouse, New EventArgs, 2)
    ' Force validate on the major dropdowns
    ValidateNumericValues(txtFY, New EventArgs, 2)
    ' Force validate on the foot1 numeric repeating widgets
    For i As Integer = 1 To 10
      ' These run whether or not each box's Validated event has fired, so every box is checked at
      ' submit time.
      ValidateNumericValues(CType(grpStockNo.Controls.Item("txtStockNo_" & i.ToString), TELTANORTextBox), _
                            New EventArgs, 6)
    Next
    ' Now that all the foot1 values in array are validated, shove spaces to fix up the array
    ShuffleCodes(grpStockNo, txtStockNo_1, 10)
    ' Now that the foot1 array is shuffled to remove spaces, check for duplicates
    If CheckDuplicateCodes(grpStockNo, txtStockNo_1, 10) Then
      DisplayStatus("Duplicate Stock codes found")
      Return False
    Else
      ' Gather data as strings
      GetData()
      ' Now perform specific report checks
      If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
        DisplayStatus("Please enter the warehouse number")
        txtWarehouse.Focus()
        Return False
      ElseIf String.IsNullOrEmpty(Trim(CurrFY)) Then
        DisplayStatus("Please enter the Fiscal year")
        txtFY.Focus()
        Return False
      ElseIf isZeroDate(CurrStartDate) Then
        DisplayStatus("Please enter the 'Starting date'")
        qdtStartDate.MaskedTB.Focus()
        Return False
      ElseIf isZeroDate(CurrEndDate) Then
        DisplayStatus("Please enter the 'Ending date'")
        qdtEndDate.MaskedTB.Focus()
        Return False
      ElseIf CurrEndDate < CurrStartDate Then
        ' Equal dates pass; only an end date before the start date is refused.
        DisplayStatus("'Ending date' can't be less than 'Starting date'")
        qdtStartDate.MaskedTB.Focus()
        Return False
      Else
        Return True
      End If
    End If

  End Function

  Public Overrides Function ValidateData(ByVal data As Object) As Boolean
    Return ValidateData()

  End Function

  Public Overrides Sub DisplayReportInfo(ByVal str As String)
    lblReportInfo.Text = str
  End Sub

#End Region

#Region "Local event processing"

  Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     txtFY.Validated, txtWarehouse.Validated
    ' Warehouse and FY share this handler because both are two-digit numeric boxes.
    ValidateNumericValues(sender, e, 2)
  End Sub

  Private Sub txtStockNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     txtStockNo_1.Validated, txtStockNo_2.Validated, txtStockNo_3.Validated, _
       txtStockNo_4.Validated, txtStockNo_5.Validated, txtStockNo_6.Validated, txtStockNo_7.Validated, _
       txtStockNo_8.Validated, txtStockNo_9.Validated, txtStockNo_10.Validated
    ' Validate the TextBox 
    ValidateNumericValues(sender, e, 6)
    ' Now shuffle foot boxes to eliminate any space between chars
    ShuffleCodes(grpStockNo, txtStockNo_1, 10)
  End Sub

  Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
    Try
      tsMain.Focus()
    Catch ex As Exception
      ' Do nothing
    End Try
  End Sub

  Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    tsbPrintScreen.Click, tsbRetrieveReportPreset.Click, tsbSaveReportPreset.Click, tsbUndoChanges.Click, _
    tsbReset.Click, tsbSubmitJob.Click, tsmClose.Click, tsmPrintScreen.Click, tsmRetainParameters.Click, _
    tsmClearOnExit.Click, tsmReset.Click, tsmRetrieveReportPreset.Click, tsmSaveReportPreset.Click, _
    tsmShowStatus.Click, tsmSubmitJob.Click, tsmUndoChanges.Click, tsmViewJobScript.Click

    If sender Is Nothing Then Return
    Dim clickedItem = TryCast(sender, ToolStripItem)
    If clickedItem Is Nothing Then Return
    Dim itemName As String = clickedItem.Name
    ' Items are routed by substrings of their Name, tested in this order. A new item whose name
    ' contains an earlier keyword lands in that earlier branch. The tsb and tsm copies of an
    ' action share one branch.
    If itemName.Contains("Submit") Then
      SubmitJob(sender, e)
    ElseIf itemName.Contains("Status") Then
      ShowStatus("Client server activity")
    ElseIf itemName.Contains("JobScript") Then
      ' CurrReportRequestResponse is set only by SaveData, so there is nothing to show until a
      ' request has passed validation.
      If CurrReportRequestResponse IsNot Nothing Then
        My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
      Else
        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
      End If
    ElseIf itemName.Contains("Retain") Then
      ' Retain parameters and Clear on exit are mutually exclusive; checking one unchecks the
      ' other.
      tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
      If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
    ElseIf itemName.Contains("ClearOnExit") Then
      tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
      If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
    ElseIf itemName.Contains("SaveReportPreset") Then
      ' Saving a preset also turns Clear on exit off.
      tsmClearOnExit.Checked = False
      SavePresets()
    ElseIf itemName.Contains("RetrieveReportPreset") Then
      LoadPresets()
    ElseIf itemName.Contains("Print") Then
      TELTANORFormPrinter.PrintForm(Me, True, True)
    ElseIf itemName.Contains("Undo") Then
      ClearForm()
    ElseIf itemName.Contains("Reset") Then
      ClearForm()
    ElseIf itemName.Contains("Close") Then
      CloseForm(Me)
    End If

  End Sub

  Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      tsbPrintScreen.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbSaveReportPreset.EnabledChanged, _
      tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged
    If sender Is Nothing Then Return
    ' Relies on the tsb/tsm naming pair, so "tsbSubmitJob" drives "tsmSubmitJob". Only drop-down
    ' items of the top-level menus are searched. A button with no partner changes nothing.
    Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
    ' Turn matching StripMenu on or off according to the name of the button
    Dim tsmName As String = "tsm" & tsb.Name.Substring(3)
    Dim tsm As ToolStripMenuItem = Nothing
    For i As Integer = 0 To MenuStrip1.Items.Count - 1
      Try
        ' A top-level item that is not a ToolStripMenuItem throws on the cast and is skipped. A
        ' name not found in that menu gives Nothing.
        tsm = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
      Catch ex As Exception
        ' Do nothing
        Continue For
      End Try
      If Not tsm Is Nothing Then tsm.Enabled = tsb.Enabled
    Next

  End Sub

  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Handle controls which are of no interest for this fomr
    Try
      ' Undo changes is of no interest for this form.
      ' We don't submit BI1110 jobs for changes. Therefore hide it completely
      tsmUndoChanges.Visible = False
      tsbUndoChanges.Visible = False
    Catch ex As Exception
      ' Do nothig
    End Try
  End Sub

  Private Sub frmBI1110_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
  End Sub

  Private Sub frmBI1110_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    ' Blank out status messages when user presses a key
    Try
      DisplayStatus(Nothing)
    Catch ex As Exception
      ' Do nothing
    End Try
  End Sub

#End Region

End Class
