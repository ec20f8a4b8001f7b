' Collects the parameters for report BO1100 on a form, checks them and sends them as one
' fixed-width request through ReportLauncher.RequestReport. The nested BO1100RequestParms class
' stores the values and serializes them in ToString, and the form fills a new instance from its
' controls in GetData. SaveData calls ValidateData, which calls GetData before checking anything,
' so a submitted request is built from what is on screen at that moment. The report-type combo
' switches the form between a date range and an order-number range. Presets save and reload the
' control values under the key BO1100 for the current user.
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.ConstantsAndStructures.TeltanorVariance
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.ConstantsAndStructures

Public Class frmBO1100
    Inherits VirtualReportForm


#Region "Declarations"

    ''' <summary>
    ''' Holds one BO1100 request and turns it into the fixed-width text required by
    ''' IReportRequestParms. The properties only store values; all padding, layout and the choice of
    ''' range happen in ToString.
    ''' </summary>
    Public Class BO1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' _siteNumber starts as four zeros and keeps that value unless a caller passes another
        ''' site number to the constructor.
        ''' </summary>
        Private _dist As String, _FY As String, _siteNumber As String = "0000"

        ''' <summary>
        ''' _streamFile has a preset value that no constructor argument changes; ToString pads it to
        ''' 30 characters.
        ''' </summary>
        Private _streamFile As String = "BO1100ST.!PJSTR.!PACT", _wareHouse As String
        ''' <summary>
        ''' Both dates start as TELTANORDateTimePicker.ZERO_DATE until the constructor assigns them.
        ''' </summary>
        Private _reportTitle As String = Nothing, _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE, _orderNoFrom As String, _orderNoTo As String
        Private _reportType As String
        ''' <summary>
        ''' _rfu is 3911 spaces appended after every other field. With the order-number branch and
        ''' the default four-character site number, the sized fields come to 3+4+30+2+2+30+6+6+1+1 =
        ''' 85 characters. That gives 85 + 3911 = 3996 before the year, so the record reaches SIZE
        ''' only when getFullYear adds four characters.
        ''' </summary>
        Private _sortBy As String, _rfu As String = Space(3911)

        ''' <summary>
        ''' SIZE sets the initial StringBuilder capacity in ToString; it neither limits nor pads the
        ''' length of the result.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private, so every instance has to go through the full constructor.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Copies each argument into its property unchanged; truncation, padding and the
        ''' date-or-order-number choice are left to ToString. siteNumber falls back to four zeros
        ''' when omitted.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, _
                       ByVal reptTitle As String, ByVal startDate As Date, ByVal endDate As Date, _
                       ByVal orderNoFrom As String, ByVal orderNoTo As String, ByVal reportType As String, _
                       ByVal sortBy As String, Optional ByVal siteNumber As String = "0000")

            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.OrderNoFrom = orderNoFrom
            Me.OrderNoTo = orderNoTo
            Me.ReportType = reportType
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Builds the record in a fixed order: district (3, filled with '0'), year from
        ''' getFullYear, site number, stream file (30), warehouse (2), FY (2), title (30), the
        ''' range, report type (1), sort (1) and filler. Changing a width or swapping two appends
        ''' moves every field that follows.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New StringBuilder(SIZE)

            With sb

                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                ' SiteNumber is appended with no padding, so only a four-character value keeps the
                ' later fields at the positions the default gives them.
                .Append(SiteNumber)
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                .Append(GetFixedLengthString(FY, 2, " "c, True))
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))

                ' Only the range that matches ReportType is written. Type "1" writes both dates
                ' through getMMDDYYDateFromDate, and any other value writes both order numbers
                ' padded to 6. The pair that is not selected is dropped even if it holds values.
                If ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(StartDate))
                    .Append(getMMDDYYDateFromDate(EndDate))
                Else
                    .Append(GetFixedLengthString(OrderNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(OrderNoTo, 6, " "c, True))
                End If

                .Append(GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(SortBy, 1, " "c, True))
                .Append(_rfu)

            End With

            Return sb.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get
            Set(ByVal value As String)
                _sortBy = value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return _endDate
            End Get
            Set(ByVal value As Date)
                _endDate = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property ReportTitle() As String
            Get
                Return _reportTitle
            End Get
            Set(ByVal value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _startDate
            End Get
            Set(ByVal value As Date)
                _startDate = value
            End Set
        End Property

        Public Property OrderNoFrom() As String
            Get
                Return _orderNoFrom
            End Get
            Set(ByVal value As String)
                _orderNoFrom = value
            End Set
        End Property

        Public Property OrderNoTo() As String
            Get
                Return _orderNoTo
            End Get
            Set(ByVal value As String)
                _orderNoTo = value
            End Set
        End Property

        Public Property ReportType() As String
            Get
                Return _reportType
            End Get
            Set(ByVal value As String)
                _reportType = value
            End Set
        End Property

        Public Property SiteNumber() As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal value As String)
                _siteNumber = value
            End Set
        End Property

        Public Property StreamFile() As String
            Get
                Return _streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The _curr fields hold the values last copied from the controls by GetData, and
    ''' _currReportReqParms is the request built from them.
    ''' </summary>
    Private _caller As Object, _currReportReqParms As BO1100RequestParms
    ''' <summary>
    ''' Stays Nothing until SaveData stores a response; the job-script menu item reads it.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String, _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE, _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String, _currOrderNoTo As String, _currReportTitle As String = Nothing
    Private _currReportType As String, _currSortBy As String
    ''' <summary>
    ''' Created in PeformStartupChores. DisplayStatus goes through it, so no status message can be
    ''' shown before that step runs.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Taken from ReportPresets.DefaultWarrantPresets.BO1100 in both constructors. LoadPresets and
    ''' SavePresets work through __globalPreset instead.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.BO1100Presets

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Both constructors do the same setup after the base call. The startup chores touch controls,
    ''' so they must follow InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        Me._currPresets = ReportPresets.DefaultWarrantPresets.BO1100
        Me.InitializeComponent()
        Me.PeformStartupChores()

    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        Me._currPresets = ReportPresets.DefaultWarrantPresets.BO1100
        Me.InitializeComponent()
        Me.PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Order matters here. The status strip manager exists before anything can call DisplayStatus,
    ''' the combos are filled before ClearForm selects index 0 in them, and presets load last so
    ''' they override the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        Me.SetupToolbarAndMenus()
        Me._SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Universal)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.All, DATA_FORM_MODE.ADD_MODE)
        Me.qdtStartDate.Value = Date.Today : Me.qdtEndDate.Value = Date.Today
#Disable Warning BC42104 ' Variable 'Me' is used before it has been assigned a value. A null reference exception could result at runtime.
        ClearDatesOnForm(Me)
#Enable Warning BC42104 ' Variable 'Me' is used before it has been assigned a value. A null reference exception could result at runtime.
        Me.PopulateReportTypes()
        Me.PopulateSortBy()
        Me.ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            Me.LoadPresets()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 carries tag "1" (date range) and index 1 carries tag "2" (order-number range).
    ''' GetData, ToString, LoadPresets and the change handler all rely on this mapping. Setting
    ''' SelectedIndex raises cmbReportType_SelectedIndexChanged, which switches the visible inputs.
    ''' </summary>
    Private Sub PopulateReportTypes()
        Dim reportType As TELTANORComboBox = Me.cmbReportType

        reportType.Clear()
        reportType.AddItem("1 - Date", "1")
        reportType.AddItem("2 - Order No", "2")
        reportType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The tag "1" or "2" becomes SortBy, written as a single character in the request.
    ''' </summary>
    Private Sub PopulateSortBy()
        Dim sortBy As TELTANORComboBox = Me.cmbSortBy

        sortBy.Clear()
        sortBy.AddItem("1 - By date", "1")
        sortBy.AddItem("2 - By order number", "2")
        sortBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Pushes the tags saved for BO1100 and this user into the controls. The keys are the ones
    ''' SavePresets writes.
    ''' </summary>
    Private Sub LoadPresets()
        Dim tmpDate As Date

        ' On Error Resume Next skips any failing statement and carries on. A non-numeric stored
        ' cmbrt that makes CInt fail leaves that combo unchanged while the remaining values still
        ' load. Err.Number is checked only after GetBulkTags.
        On Error Resume Next

        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BO1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            With Me
                .txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
                .txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
                .txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
                ' The report type is set before the range values because, when the index changes,
                ' the handler it raises clears the order-number boxes and the date pickers.
                ' Setting it later would wipe the loaded range.
                .cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))

                ' Index 1 is the order-number type; any other index loads the saved dates instead.
                If .cmbReportType.SelectedIndex = 1 Then
                    .txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                    .txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
                Else

                    ' Dates are stored as CCYYMMDD strings. A parsed value that isZeroDate reports
                    ' as zero leaves the picker cleared.
                    tmpDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                    Me.qdtStartDate.ClearDate()
                    If Not isZeroDate(tmpDate) Then
                        ' When the saved date is today, the picker is first moved to tomorrow, so
                        ' the final assignment always differs from the value the picker holds just
                        ' before it.
                        If tmpDate = Date.Today Then
                            Me.qdtStartDate.Value = GetTomorrow()
                        End If
                        Me.qdtStartDate.Value = tmpDate
                    End If

                    tmpDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                    Me.qdtEndDate.ClearDate()
                    If Not isZeroDate(tmpDate) Then
                        If tmpDate = Date.Today Then
                            Me.qdtEndDate.Value = GetTomorrow()
                        End If
                        Me.qdtEndDate.Value = tmpDate
                    End If

                End If

                .cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))

                .txtReportTitle.Focus()

            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes every control value, including both the order-number pair and the date pair whatever
    ''' the report type. It saves them under the same system, report key, user and "0001" that
    ''' LoadPresets reads. Dates go through getCCYYMMDDStringFromDate so that LoadPresets can parse
    ''' them back.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", Me.cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", Me.txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", Me.txtOrderNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(Me.qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(Me.qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", Me.cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "BO1100", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The submit button stays disabled while SaveData runs, and CentralEnabledChangedHandler
    ''' copies both Enabled changes onto the matching menu item.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.tsbSubmitJob.Enabled = False

        Me.DisplayStatus("Submitting report. Please wait...")
        Me.SaveData()

        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Gives each toolbar button and its tsm menu twin the same icon; the tooltips name the
    ''' keyboard shortcuts.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        Me.tsbSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#End Region

#Region "Properties"
    Friend ReadOnly Property CurrPresets() As ReportPresets.BO1100Presets
        Get
            Return Me._currPresets
        End Get
    End Property

    Public Property [CurrReportRequestResponse]() As ReportLauncher.ReportRequestResponse
        Get
            Return Me._currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            Me._currReportRequestResponse = Value
        End Set
    End Property

    Public Property [CurrSortBy]() As String
        Get
            Return Me._currSortBy
        End Get
        Set(ByVal Value As String)
            Me._currSortBy = Value
        End Set
    End Property

    Public Property [CurrWarehouse]() As String
        Get
            Return Me._currWarehouse
        End Get
        Set(ByVal Value As String)
            Me._currWarehouse = Value
        End Set
    End Property
    Public Property [CurrFY]() As String
        Get
            Return Me._currFY
        End Get
        Set(ByVal Value As String)
            Me._currFY = Value
        End Set
    End Property

    Public Property [CurrReportTitle]() As String
        Get
            Return Me._currReportTitle
        End Get
        Set(ByVal Value As String)
            Me._currReportTitle = Value
        End Set
    End Property

    Public Property [CurrEndDate]() As Date
        Get
            Return Me._currEndDate
        End Get
        Set(ByVal Value As Date)
            Me._currEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Only GetData assigns this, through the private setter.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property [CurrOrderNoFrom]() As String
        Get
            Return Me._currOrderNoFrom
        End Get
        Set(ByVal Value As String)
            Me._currOrderNoFrom = Value
        End Set
    End Property
    Public Property [CurrOrderNoTo]() As String
        Get
            Return Me._currOrderNoTo
        End Get
        Set(ByVal Value As String)
            Me._currOrderNoTo = Value
        End Set
    End Property
    Public Property [CurrReportType]() As String
        Get
            Return Me._currReportType
        End Get
        Set(ByVal Value As String)
            Me._currReportType = Value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return Me._caller
        End Get
        Private Set(ByVal Value As Object)
            Me._caller = Value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property

    ''' <summary>
    ''' Each GetData call replaces it with a new instance, and SaveData sends whatever it holds once
    ''' ValidateData has run.
    ''' </summary>
    Public Property CurrReportReqParms() As BO1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As BO1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Methods implementation"
    ''' <summary>
    ''' Restores the defaults: warehouse from __GlobalWarehouse.Key, FY from UserYear, empty title
    ''' and ranges, and the first entry in both combos. Selecting report type 0 raises the change
    ''' handler, which shows the date pickers and hides the order-number boxes. Any exception
    ''' silently stops the remaining steps.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = UserYear
            Me.txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            Me.txtOrderNoFrom.Clear()
            Me.txtOrderNoTo.Clear()
            Me.cmbReportType.SelectedIndex = 0
            Me.cmbSortBy.SelectedIndex = 0

            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Public Overloads Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Overloads Overrides Function DeleteData() As Boolean

    End Function

    Public Overloads Overrides Function DeleteData(ByVal data As Object) As Boolean

    End Function

    Public Overloads Overrides Sub DisplayData()

    End Sub

    Public Overloads Overrides Sub DisplayData(ByVal data As Object)

    End Sub

    Public Overloads Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Relies on _SSManager, so it only works once PeformStartupChores has created it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr properties, then builds a new request from them with
    ''' UserDiNo as the district. The pair the selected type does not use is set to Nothing. For
    ''' type "1" that is the order numbers; otherwise it is the dates, which become the default Date
    ''' value.
    ''' </summary>
    Public Overloads Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text

        Me.CurrReportType = GetSelectedListItemTag(Me.cmbReportType)

        If Me.CurrReportType = "1" Then
            Me.CurrStartDate = Me.qdtStartDate.DateOnScreen
            Me.CurrEndDate = Me.qdtEndDate.DateOnScreen

            Me.CurrOrderNoFrom = Nothing
            Me.CurrOrderNoTo = Nothing
        Else
            Me.CurrStartDate = Nothing
            Me.CurrEndDate = Nothing

            Me.CurrOrderNoFrom = Me.txtOrderNoFrom.Text
            Me.CurrOrderNoTo = Me.txtOrderNoTo.Text
        End If

        Me.CurrSortBy = GetSelectedListItemTag(Me.cmbSortBy)

        ' No site number is passed, so every request built here uses the default of four zeros.
        Me.CurrReportReqParms = New BO1100RequestParms(UserDiNo, Me.CurrWarehouse, Me.CurrFY, Me.CurrReportTitle, _
                                                       Me.CurrStartDate, Me.CurrEndDate, Me.CurrOrderNoFrom, Me.CurrOrderNoTo, _
                                                       Me.CurrReportType, Me.CurrSortBy)

    End Sub

    Public Overloads Overrides Sub GetData(ByVal parms As Object)
        Me.GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData runs GetData first, so CurrReportReqParms matches the screen. On a failed check
    ''' it returns False, and ValidateData has already set the status. On success the response is
    ''' stored for the job-script viewer, its text is shown and IsOK is returned.
    ''' </summary>
    Public Overloads Overrides Function SaveData() As Boolean
        Dim reportRequestResp As ReportLauncher.ReportRequestResponse

        If Not Me.ValidateData Then
            Return False
        Else
            Me.CurrReportRequestResponse = ReportLauncher.RequestReport(_MySocketProxy, Me.CurrReportReqParms)
            reportRequestResp = Me.CurrReportRequestResponse
            Me.DisplayStatus(reportRequestResp.ToString)
            Return reportRequestResp.IsOK
        End If
    End Function

    Public Overloads Overrides Function SaveData(ByVal data As Object) As Boolean
        Return Me.SaveData()
    End Function

    Public Overloads Overrides Sub SetFormMode()

    End Sub

    Public Overloads Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Normalises the order-number boxes when they are visible, refreshes the Curr values through
    ''' GetData, then checks them in order. It stops at the first problem, showing a status message
    ''' and focusing that field. Example: type 1 with a start of 10 March and an end of 9 March
    ''' passes both zero-date checks, fails on end &lt; start and focuses the start date.
    ''' </summary>
    Public Overloads Overrides Function ValidateData() As Boolean
        ' These boxes are visible only while type 2 is selected; width 6 matches their fields in
        ' the request.
        If Me.txtOrderNoFrom.Visible Then
            ValidateNumericValues(Me.txtOrderNoFrom, New System.EventArgs, 6)
            ValidateNumericValues(Me.txtOrderNoTo, New System.EventArgs, 6)
        End If

        Me.GetData()

        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            Me.DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            Me.DisplayStatus("Please enter the Fiscal year")
            Me.txtFY.Focus()
            Return False
        Else
            ' Reads the tag straight from the combo instead of CurrReportType; both come from the
            ' same selection.
            If Trim(Me.cmbReportType.ListItemTag(Me.cmbReportType.SelectedIndex).ToString) = "1" Then
                If isZeroDate(Me.CurrStartDate) Then
                    Me.DisplayStatus("Please enter the 'Starting date'")
                    Me.qdtStartDate.MaskedTB.Focus()
                    Return False
                ElseIf isZeroDate(Me.CurrEndDate) Then
                    Me.DisplayStatus("Please enter the 'Ending date'")
                    Me.qdtEndDate.MaskedTB.Focus()
                    Return False
                ElseIf Me.CurrEndDate < Me.CurrStartDate Then
                    Me.DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    Me.qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else
                ' For the order-number type only emptiness after trimming is checked.
                If String.IsNullOrEmpty(Trim(Me.CurrOrderNoFrom)) Then
                    Me.DisplayStatus("Please enter 'Order No from'")
                    Me.txtOrderNoFrom.Focus()
                    Return False
                ElseIf String.IsNullOrEmpty(Trim(Me.CurrOrderNoTo)) Then
                    Me.DisplayStatus("Please enter 'Order No to'")
                    Me.txtOrderNoTo.Focus()
                    Return False
                End If
            End If
            Return True
        End If
    End Function

    Public Overloads Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return Me.ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Switches the form between the two kinds of range. Both branches clear the order boxes and
    ''' set the pickers to today before clearing them, so changing type discards any range already
    ''' entered. Index 0 shows the pickers and labels the row "Date from:". Index 1 hides the
    ''' pickers, shows the order boxes and relabels the row. An index of -1 changes nothing.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    Me.txtOrderNoFrom.Clear() : Me.txtOrderNoFrom.Visible = False
                    Me.txtOrderNoTo.Clear() : Me.txtOrderNoTo.Visible = False

                    Me.qdtStartDate.Visible = True : Me.qdtEndDate.Visible = True
                    Me.qdtStartDate.Style = TELTANORDatePickerStyle.Universal
                    Me.qdtEndDate.Style = TELTANORDatePickerStyle.Universal

                    Me.qdtEndDate.Value = Date.Today : Me.qdtStartDate.Value = Date.Today
                    Me.qdtEndDate.ClearDate() : Me.qdtStartDate.ClearDate()
                    Me.Label2.Text = "Date from:"
                Else
                    Me.txtOrderNoFrom.Clear() : Me.txtOrderNoFrom.Visible = True
                    Me.txtOrderNoTo.Clear() : Me.txtOrderNoTo.Visible = True

                    Me.qdtEndDate.Value = Date.Today : Me.qdtStartDate.Value = Date.Today
                    Me.qdtStartDate.ClearDate() : Me.qdtStartDate.Visible = False
                    Me.qdtEndDate.ClearDate() : Me.qdtEndDate.Visible = False
                    Me.Label2.Text = "Order no from:"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Serves both warehouse and FY with width 2, matching their two-character fields in the
    ''' request.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtFY.Validated, txtWarehouse.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Width 6 matches the two order-number fields in the request.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Gives the tool strip focus when the mouse enters it; any failure is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routes every toolbar and menu click by a substring of the item's Name. Select Case True
    ''' takes the first Case that matches, so order matters: a new item whose name contains an
    ''' earlier keyword such as "Submit" or "Status" would be routed there. String.Contains is
    ''' case-sensitive, so a lower-case "reset" inside "Preset" does not match "Reset".
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsmSubmitJob.Click, tsbSubmitJob.Click, _
            tsmShowStatus.Click, _
            tsmViewJobScript.Click, _
            tsmRetainParameters.Click, tsmClearOnExit.Click, _
            tsmSaveReportPreset.Click, tsbSaveReportPreset.Click, _
            tsmRetrieveReportPreset.Click, tsbRetrieveReportPreset.Click, _
            tsmPrintScreen.Click, tsbPrintScreen.Click, _
            tsmUndoChanges.Click, tsbUndoChanges.Click, _
            tsmReset.Click, tsbReset.Click, _
            tsmClose.Click

        ' Only ToolStripItem senders are handled; any other sender is ignored.
        If sender Is Nothing Then Return
        Dim menuButtonClicked As ToolStripItem = TryCast(sender, ToolStripItem)
        If menuButtonClicked Is Nothing Then Return
        Dim buttonName As String = menuButtonClicked.Name

        Select Case True

            Case buttonName.Contains("Submit")
                SubmitJob(sender, e)

            Case buttonName.Contains("Status")
                ShowStatus("Client server activity")

            Case buttonName.Contains("JobScript")

                ' Only SaveData sets this response, so the viewer opens only after a submission.
                If Me.CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No job")
                End If

            ' Retain parameters and Clear on exit work as mutually exclusive toggles: checking one
            ' unchecks the other.
            Case buttonName.Contains("Retain")
                Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
                If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False

            Case buttonName.Contains("ClearOnExit")
                Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
                If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False

            ' Saving a preset also turns Clear on exit off before writing.
            Case buttonName.Contains("SaveReportPreset")
                Me.tsmClearOnExit.Checked = False
                Me.SavePresets()

            Case buttonName.Contains("RetrieveReportPreset")
                Me.LoadPresets()

            Case buttonName.Contains("Print")
                Call TELTANORFormPrinter.PrintForm(Me, True, True)

            ' Undo and Reset both restore the defaults through ClearForm.
            Case buttonName.Contains("Undo")
                Me.ClearForm()

            Case buttonName.Contains("Reset")
                Me.ClearForm()

            Case buttonName.Contains("Close")
                Me.CloseForm(Me)

        End Select
    End Sub

    ''' <summary>
    ''' Copies a toolbar button's Enabled state onto the menu item with the same name after the
    ''' three-letter prefix; for example tsbSubmitJob maps to tsmSubmitJob. Every top-level menu's
    ''' drop-down is searched. A top-level item that is not a ToolStripMenuItem makes the cast throw
    ''' and is skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles tsbSubmitJob.EnabledChanged, tsbSaveReportPreset.EnabledChanged, _
                            tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, _
                            tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged
        If sender Is Nothing Then Return

        ' DirectCast would throw for a sender that is not a ToolStripButton; every event listed
        ' above comes from a tsb button.
        Dim sendingButton As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim linkedMenuStripItemName As String = "tsm" + sendingButton.Name.Substring(3)
        Dim correspondingMenuStripItem As ToolStripMenuItem = Nothing

        For I As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                correspondingMenuStripItem = CType(CType(MenuStrip1.Items(I), ToolStripMenuItem).DropDownItems(linkedMenuStripItemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try

            If correspondingMenuStripItem IsNot Nothing Then
                correspondingMenuStripItem.Enabled = sendingButton.Enabled
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Hides both Undo items when the form loads, ignoring any error.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception : End Try
    End Sub

    Private Sub frmBO1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' Any key press on the form clears the status message by passing Nothing to DisplayStatus.
    ''' </summary>
    Private Sub frmBO1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub
End Class
