' Collects the parameters for the SA1100 report, checks them and submits them as one fixed-width
' 4000-character request through ReportLauncher. A toolbar or menu click goes through
' CentralClickHandler. Submit leads to SubmitJob, SaveData and ValidateData. ValidateData reorders
' and checks the stock codes, calls GetData to copy the controls into the Curr* properties and
' build CurrReportReqParms, then checks required fields before the request is sent. Presets are
' stored and read back as named tags under the "SA1100" key for the current user, so SavePresets
' and LoadPresets must use the same tag names.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports System.Text

Public Class frmSA1100
    Inherits VirtualReportForm

    Private _caller As Object
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Created in PeformStartupChores; DisplayStatus writes through it, so it must exist before any
    ''' status message is shown.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Holds the response of the last submission; it stays Nothing until the first submit, which is
    ''' what the job script menu branch tests.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every GetData call, so it always reflects the controls as they were at the last
    ''' validation.
    ''' </summary>
    Private _currReportReqParms As SA1100RequestParms
    Public Property CurrReportReqParms As SA1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As SA1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property


#Region "Requester's Parms class"
    ''' <summary>
    ''' Request record for SA1100. The constructor copies every value into a property, and ToString
    ''' lays the properties out in a fixed column order. Each field lands at the same position as
    ''' long as each value fits its width.
    ''' </summary>
    Public Class SA1100RequestParms
        Implements IReportRequestParms

        'This particular request has 4000 chars
        Public Shared ReadOnly SIZE As Integer = 4000
        ''' <summary>
        ''' Keeping the parameterless constructor private means every instance is made through the
        ''' full constructor, so warehouse, year, dates and ranges are always supplied together.
        ''' </summary>
        Private Sub New()
            'Don't remove this constructor --- hides default constructor
        End Sub
        ''' <summary>
        ''' Stock arguments default to a single space and the site number to "0000". A blank stock
        ''' slot still takes its full six columns in ToString.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String,
                       ByVal startDate As Date, ByVal endDate As Date, ByVal orderNoFrom As String, ByVal orderNoTo As String,
                       ByVal reportType As String, ByVal sortBy As String,
                       Optional ByVal siteNumber As String = "0000",
                       Optional ByVal stock1 As String = " ", Optional ByVal stock2 As String = " ",
                       Optional ByVal stock3 As String = " ", Optional ByVal stock4 As String = " ",
                       Optional ByVal stock5 As String = " ", Optional ByVal stock6 As String = " ",
                       Optional ByVal stock7 As String = " ", Optional ByVal stock8 As String = " ",
                       Optional ByVal stock9 As String = " ", Optional ByVal stock10 As String = " ")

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
            'Now, pick up the stock numbers
            Me.Stock1 = stock1
            Me.Stock2 = stock2
            Me.Stock3 = stock3
            Me.Stock4 = stock4
            Me.Stock5 = stock5
            Me.Stock6 = stock6
            Me.Stock7 = stock7
            Me.Stock8 = stock8
            Me.Stock9 = stock9
            Me.Stock10 = stock10
        End Sub
        ''' <summary>
        ''' Writes, in order: district, full year, site, stream file, warehouse, two-character year,
        ''' title, type and sort. Then comes either the date pair or the order number pair, then ten
        ''' stock slots and the filler. Only ReportType "1" selects dates; any other value,
        ''' including Nothing, writes the order numbers. In order-number mode the padded fields and
        ''' filler come to 3992 characters; a four-character year and the four-character site number
        ''' bring that to SIZE.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE only presizes the builder; a longer record still builds and simply exceeds 4000
            ' characters.
            Dim sb As New StringBuilder(SIZE)
            With sb
                'For some reason the dist is 003
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                ' SiteNumber is appended without padding, so a value other than four characters
                ' shifts every later column.
                .Append(SiteNumber)
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                ' FY appears twice in the record: once through getFullYear after the district, and
                ' again here as the two-character value.
                .Append(GetFixedLengthString(FY, 2, " "c, True))
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
                .Append(GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(SortBy, 1, " "c, True))
                If ReportType = "1" Then
                    'By date
                    .Append(getMMDDYYDateFromDate(StartDate))
                    .Append(getMMDDYYDateFromDate(EndDate))
                Else
                    'by stock number
                    .Append(GetFixedLengthString(OrderNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(OrderNoTo, 6, " "c, True))
                End If
                .Append(GetFixedLengthString(Stock1, 6, " "c, True))
                .Append(GetFixedLengthString(Stock2, 6, " "c, True))
                .Append(GetFixedLengthString(Stock3, 6, " "c, True))
                .Append(GetFixedLengthString(Stock4, 6, " "c, True))
                .Append(GetFixedLengthString(Stock5, 6, " "c, True))
                .Append(GetFixedLengthString(Stock6, 6, " "c, True))
                .Append(GetFixedLengthString(Stock7, 6, " "c, True))
                .Append(GetFixedLengthString(Stock8, 6, " "c, True))
                .Append(GetFixedLengthString(Stock9, 6, " "c, True))
                .Append(GetFixedLengthString(Stock10, 6, " "c, True))
                ' The space filler takes up the rest of the record after the last stock slot.
                .Append(_RFU)
            End With

            Return sb.ToString
        End Function
        Public Property Dist As String
        Public Property WareHouse As String
        Public Property SortBy As String
        ''' <summary>
        ''' Both dates start at ZERO_DATE, the empty value the form's date pickers use, until the
        ''' constructor overwrites them.
        ''' </summary>
        Public Property EndDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Public Property FY As String
        Public Property ReportTitle As String = Nothing
        Public Property StartDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Public Property OrderNoFrom As String
        Public Property OrderNoTo As String
        Public Property ReportType As String
        Public Property SiteNumber As String = "0000"

        ''' <summary>
        ''' The stream file name is a fixed value written into a 30-column field; the constructor
        ''' never sets it.
        ''' </summary>
        Public Property StreamFile As String = "SA1100ST.!PJSTR.!PACT"

        Public Property Stock1 As String
        Public Property Stock2 As String
        Public Property Stock3 As String
        Public Property Stock4 As String
        Public Property Stock5 As String
        Public Property Stock6 As String
        Public Property Stock7 As String
        Public Property Stock8 As String
        Public Property Stock9 As String
        Public Property Stock10 As String

        'It seems a metter of consistency that we should include some filler to allocate the entire 4000 char size
        Private _RFU As String = Space(3851)
    End Class
#End Region

#Region "Instance variables"
    ''' <summary>
    ''' These fields hold the last snapshot GetData took from the controls. ValidateData checks
    ''' these values rather than the controls, and each one feeds one argument of
    ''' SA1100RequestParms.
    ''' </summary>
    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String
    Private _currStock1 As String
    Private _currStock2 As String
    Private _currStock3 As String
    Private _currStock4 As String
    Private _currStock5 As String
    Private _currStock6 As String
    Private _currStock7 As String
    Private _currStock8 As String
    Private _currStock9 As String
    Private _currStock10 As String
#End Region

#Region "Instance properties"
    Public Property CurrSortBy As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal value As String)
            _currSortBy = value
        End Set
    End Property

    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so only code in this form changes the start date; GetData does so on
    ''' every validation.
    ''' </summary>
    Public Property CurrStartDate As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrOrderNoFrom As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(ByVal value As String)
            _currOrderNoFrom = value
        End Set
    End Property

    Public Property CurrOrderNoTo As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property

    Public Property CurrStock1 As String
        Get
            Return _currStock1
        End Get
        Set(ByVal value As String)
            _currStock1 = value
        End Set
    End Property

    Public Property CurrStock2 As String
        Get
            Return _currStock2
        End Get
        Set(ByVal value As String)
            _currStock2 = value
        End Set
    End Property

    Public Property CurrStock3 As String
        Get
            Return _currStock3
        End Get
        Set(ByVal value As String)
            _currStock3 = value
        End Set
    End Property

    Public Property CurrStock4 As String
        Get
            Return _currStock4
        End Get
        Set(ByVal value As String)
            _currStock4 = value
        End Set
    End Property

    Public Property CurrStock5 As String
        Get
            Return _currStock5
        End Get
        Set(ByVal value As String)
            _currStock5 = value
        End Set
    End Property

    Public Property CurrStock6 As String
        Get
            Return _currStock6
        End Get
        Set(ByVal value As String)
            _currStock6 = value
        End Set
    End Property

    Public Property CurrStock7 As String
        Get
            Return _currStock7
        End Get
        Set(ByVal value As String)
            _currStock7 = value
        End Set
    End Property

    Public Property CurrStock8 As String
        Get
            Return _currStock8
        End Get
        Set(ByVal value As String)
            _currStock8 = value
        End Set
    End Property

    Public Property CurrStock9 As String
        Get
            Return _currStock9
        End Get
        Set(ByVal value As String)
            _currStock9 = value
        End Set
    End Property

    Public Property CurrStock10 As String
        Get
            Return _currStock10
        End Get
        Set(ByVal value As String)
            _currStock10 = value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Both constructors run the base setup, then InitializeComponent, then PeformStartupChores.
    ''' The chores touch designer controls, so they must come after InitializeComponent. This
    ''' overload also passes the reference node to the base form.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same sequence as the other constructor, without a reference node.
    ''' </summary>
    Public Sub New(ByVal caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub
#End Region

    ''' <summary>
    ''' The order of these steps matters. The status strip manager must exist before anything calls
    ''' DisplayStatus, and both combo boxes must be filled before ClearForm sets their SelectedIndex
    ''' to 0. Presets load last, so saved values replace the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        'STANDARD CHORES (this region should be copied/pasted between forms)
        SetupToolbarAndMenus()                  'Assign images from cor resources to buttons
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.AutoSize)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.TipAndSubmitJob, DATA_FORM_MODE.NewRecord)
        ClearDatesOnForm(Me)

        'OTHER CHORES FOR THIS FORM
        PopulateReportTypes()
        PopulateSortBy()
        ClearForm()
        ' Saved presets are applied at startup only when the global save switch is on; otherwise
        ' the form opens with ClearForm's defaults.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()

    End Sub

    ''' <summary>
    ''' Index 0 carries tag "1" (date range) and index 1 carries tag "2" (order numbers). GetData
    ''' reads the tag, while ValidateData and cmbReportType_SelectedIndexChanged test the index, so
    ''' the order of these two items ties them together.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Stock No", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The sort tags "1" and "2" go straight into the one-character sort field of the request.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - Stock number, Date entered", "2")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub LoadPresets()
        'Try to read the presets from the reports db topic. If the presets is not saved, just ignore it
        On Error Resume Next
        ' With On Error Resume Next active, only this call's failure is checked. An error in any
        ' later statement skips just that statement, so a non-numeric "cmbrt" value in CInt, for
        ' example, leaves the combo unchanged and loading carries on.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SA1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        ' When nothing was saved, found is False and the form keeps its current values.
        If found Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            Me.cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            ' The index restored just above decides which pair of tags is read: 1 reads the order
            ' numbers, any other index reads the dates.
            If Me.cmbReportType.SelectedIndex = 1 Then
                Me.txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                Me.txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD strings. A zero date leaves the picker cleared, and
                ' any other date ends up as the picker's value.
                Dim preDate As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(preDate) Then
                    If preDate = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = preDate
                End If
                preDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(preDate) Then
                    If preDate = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = preDate
                End If

            End If
            Me.cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            ' Stock boxes are looked up by name in grpStock, and the tag is the name without its
            ' "txt" prefix, so "txtStock_4" reads tag "Stock_4". A missing box is skipped.
            For i As Integer = 1 To 10
                Dim controlName As String = "txtStock_"
                Dim qtb As TELTANORTextBox = grpStock.Controls(controlName & i.ToString)
                If qtb IsNot Nothing Then qtb.Text = __globalPreset.BulkTagsValue(qtb.Name.Substring(3), "")
            Next
            'Position the cursor to the right page
            Me.txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes the same tag names LoadPresets reads. Both the order-number values and the date
    ''' values are saved whatever the report type, with dates taken from DateOnScreen as CCYYMMDD
    ''' strings. The tags are collected first and stored together by SaveBulkTags under the same key
    ''' GetBulkTags reads.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        For i As Integer = 1 To 10
            Dim controlName As String = "txtStock_"
            Dim qtb As TELTANORTextBox = grpStock.Controls(controlName & i.ToString)
            If qtb IsNot Nothing Then __globalPreset.AddBulkTagValue(qtb.Name.Substring(3), qtb.Text, False)
        Next

        __globalPreset.SaveBulkTags(__globalPresetSystem, "SA1100", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' Submit is disabled while SaveData runs, so a second click cannot start another request.
    ''' CentralEnabledChangedHandler mirrors each Enabled change onto tsmSubmitJob, so the menu
    ''' entry is disabled too.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each toolbar button and its menu twin get the same icon resource, keeping both entry points
    ''' visually matched.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        'Assign icons to toolbar
        tsbSaveReportPreset.Image = CType(GetTELTANORIcon("icoDISJ24").ToBitmap, Image)
        tsbSaveReportPreset.ToolTipText = "Save report preset " & "[Ctrl+A]"
        tsbRetrieveReportPreset.Image = CType(GetTELTANORIcon("icoOPEN24").ToBitmap, Image)
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset " & "[Ctrl+T]"
        tsbPrintScreen.Image = CType(GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap, Image)
        tsbPrintScreen.ToolTipText = "Print screen " & "[F11]"
        tsbUndoChanges.Image = CType(GetTELTANORIcon("icoUNDO24").ToBitmap, Image)
        tsbUndoChanges.ToolTipText = "Undo changes " & "[Ctrl+U]"
        tsbReset.Image = CType(GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap, Image)
        tsbReset.ToolTipText = "Reset back to defaults " & "[Ctrl+R]"
        tsbSubmitJob.Image = CType(GetTELTANORIcon("icoEXECUTE24").ToBitmap, Image)
        tsbSubmitJob.ToolTipText = "Submit job " & "[Ctrl+S]"
        'Assign icons and shortcuts to menus
        tsmSaveReportPreset.Image = CType(GetTELTANORIcon("icoDISJ24").ToBitmap, Image)
        tsmRetrieveReportPreset.Image = CType(GetTELTANORIcon("icoOPEN24").ToBitmap, Image)
        tsmPrintScreen.Image = CType(GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap, Image)
        tsmUndoChanges.Image = CType(GetTELTANORIcon("icoUNDO24").ToBitmap, Image)
        tsmReset.Image = CType(GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap, Image)
        tsmSubmitJob.Image = CType(GetTELTANORIcon("icoEXECUTE24").ToBitmap, Image)
    End Sub

    'INTERFACE IMPLEMENTATION
    Public Overrides Sub ClearForm()
        ' Resets to the global warehouse key and the user's year rather than to blanks, then
        ' clears the dates, ranges and all ten stock boxes. Setting both combos back to index 0
        ' returns the form to date mode. Any exception is caught here, so ClearForm never throws
        ' to its caller.
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            Me.cmbReportType.SelectedIndex = 0
            Me.cmbSortBy.SelectedIndex = 0
            ' Boxes are found by name, "txtStock_1" to "txtStock_10", inside grpStock, the same
            ' naming scheme the preset code relies on.
            For i As Integer = 1 To 10
                Dim controlName As String = "txtStock_"
                Dim tb As TELTANORTextBox = grpStock.Controls(controlName + i.ToString)
                tb.Clear()
            Next
            'Position the cursor to the right page
            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both overloads just close the form; the caller argument is not used.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' These functions have empty bodies, so they return False, the default for Boolean.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
    End Function

    Public Overrides Sub DisplayData()
    End Sub
    Public Overrides Sub DisplayData(ByVal data As Object)
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE)
    End Sub
    ''' <summary>
    ''' Status text goes to the status strip through SSManager, so this needs PeformStartupChores to
    ''' have created the manager first.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Gets data entered and stores it in the instance variables of the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub GetData()
        ' Copies the controls into the Curr* properties and then builds CurrReportReqParms from
        ' them. After a call, the request matches what is on screen, and UserDiNo is passed as the
        ' district.
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportType = GetSelectedListItemTag(cmbReportType)
        ' Only the active range is kept. In date mode the order numbers become Nothing; otherwise
        ' both dates become Nothing, which for a Date means its default value.
        If CurrReportType = "1" Then
            CurrStartDate = Me.qdtStartDate.DateOnScreen
            CurrEndDate = Me.qdtEndDate.DateOnScreen
            CurrOrderNoFrom = Nothing
            CurrOrderNoTo = Nothing
        Else
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrOrderNoFrom = txtOrderNoFrom.Text
            CurrOrderNoTo = txtOrderNoTo.Text
        End If
        CurrSortBy = GetSelectedListItemTag(cmbSortBy)
        CurrStock1 = txtStock_1.Text
        CurrStock2 = txtStock_2.Text
        CurrStock3 = txtStock_3.Text
        CurrStock4 = txtStock_4.Text
        CurrStock5 = txtStock_5.Text
        CurrStock6 = txtStock_6.Text
        CurrStock7 = txtStock_7.Text
        CurrStock8 = txtStock_8.Text
        CurrStock9 = txtStock_9.Text
        CurrStock10 = txtStock_10.Text

        ' The site number is always "0000" for requests built here.
        CurrReportReqParms = New SA1100RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, CurrOrderNoFrom, CurrOrderNoTo, CurrReportType, CurrSortBy,
                                                    "0000", CurrStock1, CurrStock2, CurrStock3, CurrStock4, CurrStock5,
                                                    CurrStock6, CurrStock7, CurrStock8, CurrStock9, CurrStock10)

    End Sub

    ''' <summary>
    ''' OBLIGATORY METHOD. PARMS NOT TERRIBLY USED IN THIS CONTEXT
    ''' </summary>
    ''' <param name="parms"></param>
    ''' <remarks></remarks>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As Color

    ''' <summary>
    ''' Validation runs first and also refreshes CurrReportReqParms through GetData, so the request
    ''' is built from the screen at the moment of submission. The response is kept for the job
    ''' script viewer and its text goes to the status strip; the function returns IsOK.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overloads Overrides Sub SetFormMode()
    End Sub

    Public Overloads Overrides Sub SetFormMode(ByVal mode As DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' The steps run in this order: numeric checks on the order numbers, then the stock reorder and
    ''' duplicate check on the controls, then GetData, then required-field checks on the Curr*
    ''' values. The first failure shows a message, moves focus to the field and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' The order number boxes are visible only in stock-number mode, so they get the six-digit
        ' check only then.
        If txtOrderNoFrom.Visible Then
            ValidateNumericValues(txtOrderNoFrom, New System.EventArgs, 6)
            ValidateNumericValues(txtOrderNoTo, New System.EventArgs, 6)
        End If
        ' Shuffling before the duplicate check and before GetData means CurrStock1 to CurrStock10
        ' are read in the shuffled order.
        ShuffleCodes(grpStock, txtStock_1, 10)
        If CheckDuplicateCodes(grpStock, txtStock_1, 10) Then
            DisplayStatus("Duplicate Stock codes found")
            Return False
        End If

        GetData()
        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        End If
        If Me.cmbReportType.SelectedIndex = 0 Then
            If isZeroDate(CurrStartDate) Then
                DisplayStatus("Please enter the 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
            If isZeroDate(CurrEndDate) Then
                DisplayStatus("Please enter the 'Ending date'")
                qdtEndDate.MaskedTB.Focus()
                Return False
            End If
            ' Only an end date earlier than the start date is rejected; a start and end on the
            ' same day pass.
            If CurrEndDate < CurrStartDate Then
                DisplayStatus("'Ending date' can't be less than 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        Else
            ' In stock-number mode the dates are not checked. Both order numbers only need to be
            ' non-blank after trimming, so "   " counts as empty.
            If String.IsNullOrEmpty(Trim(CurrOrderNoFrom)) Then
                DisplayStatus("Please enter 'Order No from'")
                txtOrderNoFrom.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Trim(CurrOrderNoTo)) Then
                DisplayStatus("Please enter 'Order No to'")
                txtOrderNoTo.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Index 0 is date mode: the order boxes are cleared and hidden and the date pickers are shown.
    ''' Any other index hides the pickers and shows the order boxes. Both branches clear the dates,
    ''' so switching mode discards the previous range. Index -1, as after Clear, changes nothing.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    Me.txtOrderNoFrom.Clear()
                    Me.txtOrderNoFrom.Visible = False
                    Me.txtOrderNoTo.Clear()
                    Me.txtOrderNoTo.Visible = False
                    Me.qdtStartDate.Visible = True
                    Me.qdtEndDate.Visible = True
                    qdtStartDate.Style = TELTANORDatePickerStyle.AutoSize
                    qdtEndDate.Style = TELTANORDatePickerStyle.AutoSize
                    ClearDatesOnForm(Me)
                    Label2.Text = "Date from:"
                Else
                    Me.txtOrderNoFrom.Clear()
                    Me.txtOrderNoFrom.Visible = True
                    Me.txtOrderNoTo.Clear()
                    Me.txtOrderNoTo.Visible = True
                    ClearDatesOnForm(Me)
                    Me.qdtStartDate.Visible = False
                    Me.qdtEndDate.Visible = False
                    Label2.Text = "Stock no from:"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Warehouse and fiscal year share one handler and are checked as two-digit numeric values when
    ''' their Validated event fires.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub
    ''' <summary>
    ''' Order number and stock boxes share one six-digit check. After each check, ShuffleCodes runs
    ''' again over all ten stock boxes.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated,
        txtStock_1.Validated, txtStock_2.Validated, txtStock_3.Validated, txtStock_4.Validated, txtStock_5.Validated, txtStock_6.Validated, txtStock_7.Validated, txtStock_8.Validated, txtStock_9.Validated, txtStock_10.Validated
        ValidateNumericValues(sender, e, 6)
        '06/09/09 Order stock numbers
        ShuffleCodes(grpStock, txtStock_1, 10)
    End Sub

    ''' <summary>
    ''' When a ToolStripSeparator is clicked, the menu hide so the focus in the last control of the form
    ''' Does not makes any difference but it is disturbing to move the mouse out 
    ''' of the menu to continue working
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            ' Do not fail nilly silly returning focus to toolstrip
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub


#Region "Handlers"
    ''' <summary>
    ''' Central dispatcher for click events
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbSaveReportPreset.Click,
            tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsbSubmitJob.Click,
            tsmShowStatus.Click, tsmClose.Click, tsmClearOnExit.Click, tsmRetainParameters.Click, tsmReset.Click,
            tsmSaveReportPreset.Click, tsmPrintScreen.Click,
            tsmRetrieveReportPreset.Click, tsmSubmitJob.Click, tsmUndoChanges.Click, tsmViewJobScript.Click
        ' Guards keep non-ToolStripItem senders out of the name-based dispatch.
        If sender Is Nothing Then Exit Sub
        Dim CSItem As ToolStripItem = TryCast(sender, ToolStripItem)
        If CSItem Is Nothing Then Exit Sub
        'Common handler for menus and buttons... give preference to "button" ---- unfortunate workaround
        Dim itemName As String = CSItem.Name
        ' Select Case True takes the first Case whose test holds, and Contains is case-sensitive.
        ' A button (tsb…) and its menu item (tsm…) therefore reach the same branch through the
        ' shared part of their names. For example, "tsmSaveReportPreset" stops at the
        ' SaveReportPreset case and never reaches "Reset". A new item's name must be checked
        ' against the cases above its own.
        Select Case True
            Case itemName.Contains("Submit")
                SubmitJob(sender, e)
            Case itemName.Contains("Status")
                ShowStatus("Client server activity")
            Case itemName.Contains("JobScript")
                ' The job script viewer needs a response from an earlier submission; before any
                ' submit, a message box is shown instead.
                If CurrReportRequestResponse IsNot Nothing Then
                    My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No job")
                End If
            ' Retain and ClearOnExit act as a pair: checking one unchecks the other, while
            ' unchecking one leaves the other as it is.
            Case itemName.Contains("Retain")
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then
                    tsmClearOnExit.Checked = False
                End If
            Case itemName.Contains("ClearOnExit")
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then
                    tsmRetainParameters.Checked = False
                End If
            ' Saving a preset also unchecks ClearOnExit before the tags are written.
            Case itemName.Contains("SaveReportPreset")
                tsmClearOnExit.Checked = False
                SavePresets()
            Case itemName.Contains("RetrieveReportPreset")
                LoadPresets()
            Case itemName.Contains("Print")
                PrintForm(Me)
            Case itemName.Contains("Undo")
                ClearForm()
            ' Undo and Reset both run ClearForm.
            Case itemName.Contains("Reset")
                ClearForm()
            Case itemName.Contains("Close")
                CloseForm(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Keeps each menu entry's Enabled state in step with its toolbar button. For example,
    ''' "tsbSubmitJob" maps to "tsmSubmitJob", which is searched for in the drop-down list of every
    ''' top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbSaveReportPreset.EnabledChanged,
        tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim equivTSM As String = "tsm" & tsb.Name.Substring(3)
        Dim tsm As ToolStripMenuItem = Nothing
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            ' A top-level item that is not a ToolStripMenuItem makes the cast throw, and that item
            ' is skipped.
            Try
                tsm = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(equivTSM), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsm IsNot Nothing Then
                tsm.Enabled = tsb.Enabled
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Undo button and menu item are hidden on load; Reset still runs the same ClearForm.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSA1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message, and failures while doing so
    ''' are ignored.
    ''' </summary>
    Private Sub frmSA1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
