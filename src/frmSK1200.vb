' Collects the warehouse, fiscal year, title and option choices for the SK1200 report, packs them
' into a fixed-width request record and submits it through ReportLauncher. Both constructors run
' PeformStartupChores, which sets up the toolbar and status strip, fills the combos, applies the
' defaults through ClearForm and, when global saving is on, overlays a saved preset. A submit
' click runs SubmitJob, then SaveData, then ValidateData, which calls GetData to rebuild
' CurrReportReqParms; SaveData then sends that object's ToString record. Presets store combo
' indexes rather than tags, so they depend on each combo keeping its item order.
Imports TalveVo.GlobalServerCalls
Imports TalveVo.MasterfileBroker
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Constants
Imports TELTANORSystem.ConstantsAndStructures

''' <summary>
''' Report form whose request parameters are built fresh from the controls on every validation, so
''' the controls are the only lasting source of the user's choices.
''' </summary>
Public Class frmSK1200
    Inherits VirtualReportForm

    ''' <summary>
    ''' InitializeComponent must run before PeformStartupChores, because the startup work sets
    ''' images, items and indexes on the designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same start-up order as the other constructor, without a reference node.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.new(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Replaced by a new object on every GetData call, so after a submit it holds exactly what was
    ''' last validated and sent.
    ''' </summary>
    Private _currReportReqParms As SK1200RequestParms
    ''' <summary>
    ''' Nothing until the first SaveData reaches RequestReport; the job-script menu checks for
    ''' Nothing before using it.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currReportTitle As String = Nothing
    Private _SSManager As TELTANORStatusStripManager
    Private ReadOnly _currPresets As ReportPresets.SK1200Presets = ReportPresets.DefaultWarrantPresets.SK1200
    Private _caller As Object

    ''' <summary>
    ''' Holds one request's parameter values and turns them into the fixed-width record passed to
    ''' ReportLauncher.RequestReport.
    ''' </summary>
    Public Class SK1200RequestParms
        Implements IReportRequestParms
        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Four characters that ToString appends with no padding, so any other length shifts every
        ''' later field in the record.
        ''' </summary>
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Padded to 30 characters when the record is built.
        ''' </summary>
        Private _streamFile As String = "SK1200ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _fyProcessing As String
        Private _reportTitle As String = Nothing
        Private _reportType As String
        Private _extractType As String
        Private _reportSort As String
        Private _stockClassFrom As String
        Private _stockClassTo As String
        Private _valueToUse As String
        Private _printAddtlStockDesc As Boolean
        Private _printOnOrderInfo As Boolean
        Public Property ReportFormat As String

        ''' <summary>
        ''' Private, so every instance goes through the constructor that takes district, warehouse,
        ''' year and title.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The remaining fields are set afterwards by the form's GetData; siteNumber keeps "0000"
        ''' unless a caller passes another value.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Fields are appended in a fixed order, each cut or padded to its slot width: district 3
        ''' (zero-padded), full year, site 4, stream file 30, warehouse 2, two-digit year 2, then
        ''' single-character codes and 2-character stock classes, then filler. With a four-character
        ''' year and one-character yes/no flags, the fields add up to 87 characters, and the
        ''' 3913-space filler brings the record to SIZE, 4000. Changing any width or adding a field
        ''' shifts every later position unless the filler shrinks by the same amount.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE is only the starting capacity; the record's real length comes from the appended
            ' pieces.
            Dim sb As New System.Text.StringBuilder(SIZE)
            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(getFullYear(Me.FY))
            sb.Append(Me.SiteNumber)
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            ' The year is written twice. Substring(2, 2) takes characters 2 and 3 of the full
            ' year, which are its last two digits when getFullYear returns four digits; a result
            ' shorter than four characters makes Substring throw.
            sb.Append(getFullYear(Me.FY).Substring(2, 2))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.FyProcessing, 1, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            ' ReportType, ExtractType, ReportSort and ValueToUse carry combo tags such as "1" to
            ' "5", not list indexes, each cut or padded to one character.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportType, 1, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ExtractType, 1, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportSort, 1, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StockClassFrom, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StockClassTo, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ValueToUse, 1, " "c, True))
            ' Uses the same helper that SavePresets uses for the check boxes.
            sb.Append(BooleanToHPYesNo(Me.PrintAddtlStockDesc, False))
            sb.Append(BooleanToHPYesNo(Me.PrintOnOrderInfo, False))
            ' Outside QDBI mode GetData sets this to a single space, so the slot still takes one
            ' character.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportFormat, 1, " "c, True))
            ' Filler that pads the record out to SIZE.
            sb.Append(_rfu)
            Return sb.ToString
        End Function

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
        Public Property ExtractType As String
            Get
                Return _extractType
            End Get
            Set(ByVal value As String)
                _extractType = value
            End Set
        End Property
        Public Property FyProcessing As String
            Get
                Return _fyProcessing
            End Get
            Set(ByVal value As String)
                _fyProcessing = value
            End Set
        End Property
        Public Property PrintAddtlStockDesc As Boolean
            Get
                Return _printAddtlStockDesc
            End Get
            Set(ByVal value As Boolean)
                _printAddtlStockDesc = value
            End Set
        End Property
        Public Property PrintOnOrderInfo As Boolean
            Get
                Return _printOnOrderInfo
            End Get
            Set(ByVal value As Boolean)
                _printOnOrderInfo = value
            End Set
        End Property
        Public Property ReportSort As String
            Get
                Return _reportSort
            End Get
            Set(ByVal value As String)
                _reportSort = value
            End Set
        End Property
        Public Property StockClassFrom As String
            Get
                Return _stockClassFrom
            End Get
            Set(ByVal value As String)
                _stockClassFrom = value
            End Set
        End Property
        Public Property StockClassTo As String
            Get
                Return _stockClassTo
            End Get
            Set(ByVal value As String)
                _stockClassTo = value
            End Set
        End Property
        Public Property ValueToUse As String
            Get
                Return _valueToUse
            End Get
            Set(ByVal value As String)
                _valueToUse = value
            End Set
        End Property
        Public Property WareHouse As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
            End Set
        End Property
        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property
        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(ByVal value As String)
                _reportTitle = value
            End Set
        End Property
        Public Property ReportType As String
            Get
                Return _reportType
            End Get
            Set(ByVal value As String)
                _reportType = value
            End Set
        End Property
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal value As String)
                _siteNumber = value
            End Set
        End Property
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property
        ''' <summary>
        ''' 3913 spaces; with the 87 data characters counted in ToString, this makes the 4000 of
        ''' SIZE.
        ''' </summary>
        Private _rfu As String = Space(3913)
        ''' <summary>
        ''' Target record length, also used as the StringBuilder's starting capacity.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
    End Class
    ' END OF INNER CLASS DEFINITION

    Friend ReadOnly Property CurrPresets As ReportPresets.SK1200Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(value As String)
            _currReportTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Puts every control back to its start-up default; the indexes match those set in the Populate
    ''' methods, so Reset and start-up give the same form. Any exception is swallowed, leaving the
    ''' remaining controls as they were.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            ' Setting Text raises TextChanged but not Validated, so the stock-class lists are
            ' reloaded explicitly on the next line.
            txtWarehouse.Text = __GlobalWarehouse.Key
            ' The class lists must hold the current warehouse's classes before index 0 is selected
            ' in them below.
            FilterStockClassesByWH(__GlobalWarehouse.Key)
            Me.txtFY.Text = UserYear
            Me.txtReportTitle.Clear()

            ClearDatesOnForm(Me)

            ' Index 1 is the "2" option (include the next/previous open year), and extract index 3
            ' below is the "4" option (all types, errors reported).
            Me.cmbFYProcessing.SelectedIndex = 1
            Me.cmbReportType.SelectedIndex = 0
            Me.cmbExtractType.SelectedIndex = 3
            Me.cmbReportSort.SelectedIndex = 0
            Me.cmbStockClassFrom.SelectedIndex = 0
            Me.cmbStockClassTo.SelectedIndex = 0
            Me.cmbValueToUse.SelectedIndex = 0
            ' The format combo is filled only in QDBI mode, so setting its index at other times
            ' would have no item to select.
            If __IsQDBI Then Me.cmbReportFormat.SelectedIndex = 0

            Me.chkPrintAddtlStockDesc.Checked = False
            Me.chkPrintOnOrderInfo.Checked = False

            ' The Shown handler later moves focus to the FY-processing combo, so this focus
            ' matters mainly when ClearForm runs on Reset or Undo.
            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both overloads simply close the form; the caller argument is ignored.
    ''' </summary>
    Public Overloads Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean

    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Goes through the status-strip manager created in PeformStartupChores, so it can only be used
    ''' after that point; ClearForm and LoadPresets are called after it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Reads the text boxes into the Curr* properties, then builds a new request with UserDiNo as
    ''' the district and the selected combo tags. For example, the default FY-processing selection
    ''' (index 1) gives the tag "2". Check boxes become Booleans that ToString later converts.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportReqParms = New SK1200RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle)
        With CurrReportReqParms
            .FyProcessing = GetSelectedListItemTag(Me.cmbFYProcessing)
            .ReportType = GetSelectedListItemTag(Me.cmbReportType)
            .ExtractType = GetSelectedListItemTag(Me.cmbExtractType)
            .ReportSort = GetSelectedListItemTag(Me.cmbReportSort)
            .StockClassFrom = GetSelectedListItemTag(Me.cmbStockClassFrom)
            .StockClassTo = GetSelectedListItemTag(Me.cmbStockClassTo)
            .ValueToUse = GetSelectedListItemTag(Me.cmbValueToUse)
            .PrintAddtlStockDesc = Me.chkPrintAddtlStockDesc.Checked
            .PrintOnOrderInfo = Me.chkPrintOnOrderInfo.Checked
            If __IsQDBI Then
                .ReportFormat = GetSelectedListItemTag(Me.cmbReportFormat)
            Else
                ' A single space keeps the one-character format slot filled when the format combo
                ' is hidden.
                .ReportFormat = Space(1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The argument is ignored; the values always come from the controls.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As Color
        Get

        End Get
        Set(value As Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData must run first because it calls GetData, which rebuilds CurrReportReqParms; the
    ''' request then sends that object. The response's text goes to the status strip and its IsOK
    ''' decides the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then Return False
        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        If CurrReportRequestResponse.IsOK Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The argument is ignored and the form's own values are submitted.
    ''' </summary>
    Public Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Both text boxes are run through the numeric check with width 2 before GetData reads them.
    ''' The checks then run in order: warehouse present, warehouse exists, warehouse accessible, FY
    ''' present, FY accessible. The first failure shows a message, focuses the matching box and
    ''' returns False. Trim makes blank or space-only input count as missing. The stock-class range
    ''' and combo choices are not checked here.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        VirtualReportForm.ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        VirtualReportForm.ValidateNumericValues(txtFY, New EventArgs, 2)
        GetData()
        With CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            ElseIf Not ValidateWHNumber(Trim(.WareHouse)) Then
                DisplayStatus("The warehouse you selected does not exist")
                txtWarehouse.Focus()
                Return False
            ElseIf Not IsWarehouseAccessible(Trim(.WareHouse)) Then
                DisplayStatus("You do not have access to this warehouse")
                txtWarehouse.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the FY")
                txtFY.Focus()
                Return False
            ElseIf Not IsFYAccessible(Trim(.FY)) Then
                DisplayStatus("You do not have access to this FY")
                txtFY.Focus()
                Return False
            End If
        End With
        Return True
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    ''' <summary>
    ''' Each item pairs display text with a tag; the tag goes into the request record and the index
    ''' goes into presets.
    ''' </summary>
    Private Sub PopulateFYProcessing()
        With Me.cmbFYProcessing
            .Clear()
            .AddItem("1 - Process selected year only", "1")
            .AddItem("2 - Include the next/previous open year in Quantity on-hand", "2")
            ' Default is the second item, tag "2", matching ClearForm.
            .SelectedIndex = 1
        End With
    End Sub

    Private Sub PopulateReportType()
        With Me.cmbReportType
            .Clear()
            .AddItem("1 - Active stock", "1")
            .AddItem("2 - Deleted stock", "2")
            .AddItem("3 - Active and deleted stock", "3")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Default index 3 selects tag "4", the same default ClearForm and LoadPresets use.
    ''' </summary>
    Private Sub PopulateExtractType()
        With Me.cmbExtractType
            .Clear()
            .AddItem("1 - Re-order stock items only", "1")
            .AddItem("2 - Max. exceeded stock items only", "2")
            .AddItem("3 - On-hand/value errors only", "3")
            .AddItem("4 - All Types - errors reported", "4")
            .AddItem("5 - All Types - no errors reported", "5")
            .SelectedIndex = 3
        End With
    End Sub
    Private Sub PopulateReportSort()
        With Me.cmbReportSort
            .Clear()
            .AddItem("1 - By stock class, stock #", "1")
            .AddItem("2 - By stock class, stock name", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Called only in QDBI mode; any failure is swallowed and leaves the combo as it was.
    ''' </summary>
    Private Sub PopulateReportFormat()
        Try
            With Me.cmbReportFormat
                .Clear()
                .AddItem("1 - Default", "1")
                .AddItem("2 - Alternate", "2")
                .SelectedIndex = 0
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tag "1" or "2" becomes the one-character value code in the record.
    ''' </summary>
    Private Sub PopulateValueToUse()
        With Me.cmbValueToUse
            .Clear()
            .AddItem("1 - AUP * On-hand quantity", "1")
            .AddItem("2 - CUP * On-hand quantity", "2")
            .SelectedIndex = 0
        End With
    End Sub


    ''' <summary>
    ''' Reloads both stock-class combos for warehouse wh, trying to keep the current selections. The
    ''' selected tags are read before the reload and reselected by tag afterwards, so a class still
    ''' listed for the new warehouse stays selected even if its position changes. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub FilterStockClassesByWH(ByVal wh As String)
        Try
            Dim origVal As String = Nothing
            Dim destVal As String = Nothing
            ' SelectedIndex is -1 when nothing is selected; in that case no tag is read and
            ' nothing is reselected.
            If Me.cmbStockClassFrom.SelectedIndex >= 0 Then
                origVal = GetSelectedListItemTag(Me.cmbStockClassFrom)
            End If
            If Me.cmbStockClassTo.SelectedIndex >= 0 Then
                destVal = GetSelectedListItemTag(Me.cmbStockClassTo)
            End If
            ' Both combos are filled from the same district and warehouse, so the From and To
            ' lists hold the same classes.
            PopulateStockClassesInCombo(Me.cmbStockClassFrom, UserDiNo, True, False, wh)
            PopulateStockClassesInCombo(Me.cmbStockClassTo, UserDiNo, True, False, wh)
            If Not String.IsNullOrEmpty(origVal) Then
                SelectItemByTag(Me.cmbStockClassFrom, origVal)
            End If
            If Not String.IsNullOrEmpty(destVal) Then
                SelectItemByTag(Me.cmbStockClassTo, destVal)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the status-strip manager must exist before anything calls DisplayStatus, the
    ''' combos must be filled before ClearForm sets their indexes, and ClearForm runs before
    ''' LoadPresets so saved values override the defaults and missing tags fall back to defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Custom) ' This line should always follow the line immediately above it.
        Me._SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.DisplayMessages, TELTANOREnumerations.DATA_FORM_MODE.ENTRY_MODE)
        PopulateFYProcessing()
        PopulateReportType()
        PopulateExtractType()
        PopulateReportSort()
        PopulateValueToUse()
        ' The format label and combo appear only in QDBI mode; every other use of cmbReportFormat
        ' is guarded by the same flag.
        If __IsQDBI Then
            Me.lblReportFormat.Visible = True
            Me.cmbReportFormat.Visible = True
            PopulateReportFormat()
        Else
            Me.lblReportFormat.Visible = False
            Me.cmbReportFormat.Visible = False
        End If
        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers the whole method, but Err is checked only after GetBulkTags. A
    ''' later failure, such as a saved index outside a combo's range, is skipped silently and the
    ''' remaining values still load. The keys "SK1200", UserDiNo and "0001" match those used by
    ''' SavePresets.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SK1200", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            ' The stored values are index strings that are converted to integers when assigned.
            ' For example, if "cmbfyp" is missing, the default "1" selects the second
            ' FY-processing item, the same default as ClearForm.
            Me.cmbFYProcessing.SelectedIndex = __globalPreset.BulkTagsValue("cmbfyp", "1")
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            Me.cmbReportType.SelectedIndex = __globalPreset.BulkTagsValue("cmbrt", "0")
            Me.cmbExtractType.SelectedIndex = __globalPreset.BulkTagsValue("cmbet", "3")
            Me.cmbReportSort.SelectedIndex = __globalPreset.BulkTagsValue("cmbrs", "0")
            ' The -1 default leaves no stock class selected. Setting txtWarehouse.Text above raises
            ' TextChanged, not Validated, so the class lists are reloaded here for the saved
            ' warehouse before the saved indexes are applied.
            FilterStockClassesByWH(Me.txtWarehouse.Text)
            ' The saved value is a list position, so it points at the right class only while the
            ' warehouse's class list keeps the same order as when it was saved.
            Me.cmbStockClassFrom.SelectedIndex = __globalPreset.BulkTagsValue("cmbscf", "-1")
            Me.cmbStockClassTo.SelectedIndex = __globalPreset.BulkTagsValue("cmbsct", "-1")
            Me.cmbValueToUse.SelectedIndex = __globalPreset.BulkTagsValue("cmbvtu", "0")

            ' Flags are stored as the same yes/no text used in the request record; a missing tag
            ' gives "N", which leaves the box unchecked.
            Me.chkPrintAddtlStockDesc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpasd", "N"))
            Me.chkPrintOnOrderInfo.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpood", "N"))

            ' Read only in QDBI mode, matching the guarded write in SavePresets.
            If __IsQDBI Then Me.cmbReportFormat.SelectedIndex = __globalPreset.BulkTagsValue("cmbrf", "0")
            Me.cmbFYProcessing.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Records the text boxes, each combo's SelectedIndex as a string and the check boxes as yes/no
    ''' text, then writes them all in one SaveBulkTags call under the keys LoadPresets reads. Only
    ''' the first AddBulkTagValue call passes True.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("cmbfyp", Me.cmbFYProcessing.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", Me.cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbet", Me.cmbExtractType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbrs", Me.cmbReportSort.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbscf", Me.cmbStockClassFrom.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbsct", Me.cmbStockClassTo.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbvtu", Me.cmbValueToUse.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("chkpasd", BooleanToHPYesNo(Me.chkPrintAddtlStockDesc.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkpood", BooleanToHPYesNo(Me.chkPrintOnOrderInfo.Checked, False), False)
        ' Written only in QDBI mode, since the combo is empty otherwise.
        If __IsQDBI Then __globalPreset.AddBulkTagValue("cmbrf", Me.cmbReportFormat.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SK1200", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub


    ''' <summary>
    ''' The submit button is disabled while the synchronous SaveData runs; its EnabledChanged event
    ''' mirrors that onto the menu item of the same suffix. SaveData's result is not used here
    ''' because SaveData already shows the response on the status strip.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Toolbar buttons get icons and shortcut tooltips; the menu items get the same icons by name
    ''' so the two stay visually paired.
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

        tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Only GetData replaces this object, through the private setter.
    ''' </summary>
    Public Property CurrReportReqParms As SK1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As SK1200RequestParms)
            _currReportReqParms = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the given text in the report-info label.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub


    ''' <summary>
    ''' Handles Validated for both text boxes. A warehouse change clears both class lists before
    ''' checking, so a missing or inaccessible warehouse leaves them empty; a good one reloads them.
    ''' An FY failure only shows a message and does not move focus. Exceptions are swallowed.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        Try
            VirtualReportForm.ValidateNumericValues(sender, e, 2)

            If sender Is Me.txtWarehouse Then
                Me.cmbStockClassFrom.Clear()
                Me.cmbStockClassTo.Clear()
                Dim WH As String = Me.txtWarehouse.Text
                If Not ValidateWHNumber(WH) Then
                    DisplayStatus("The warehouse you selected does not exist")
                    Exit Sub
                ElseIf Not IsWarehouseAccessible(WH) Then
                    DisplayStatus("You do not have access to this warehouse")
                    Exit Sub
                End If
                FilterStockClassesByWH(Me.txtWarehouse.Text)
                Exit Sub
            ElseIf sender Is Me.txtFY Then
                If Not IsFYAccessible(Me.txtFY.Text) Then
                    DisplayStatus("You do not have access to this FY")
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the status text whenever either box changes, so a message from the last validation
    ''' disappears once the user starts editing.
    ''' </summary>
    Private Sub txtWarehouse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.TextChanged, txtWarehouse.TextChanged
        Try
            DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Numeric check with width 6 on the sending control.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        VirtualReportForm.ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Focusing the toolstrip when the mouse enters it makes the currently focused control lose
    ''' focus and raise its Validated event.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler for every menu item and toolbar button; the action is chosen by a substring of
    ''' the sender's Name. The first match wins, so a new item must avoid keywords tested earlier.
    ''' For example, both "tsmSubmitJob" and "tsbSubmitJob" take the Submit branch. Senders that are
    ''' not ToolStripItems are ignored.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowStatus.Click, _
                                                                                                 tsmUndoChanges.Click, _
                                                                                                 tsmSaveReportPreset.Click, _
                                                                                                 tsmRetrieveReportPreset.Click, _
                                                                                                 tsmReset.Click, _
                                                                                                 tsmRetainParameters.Click, _
                                                                                                 tsmPrintScreen.Click, _
                                                                                                 tsmClose.Click, _
                                                                                                 tsmClearOnExit.Click, _
                                                                                                 tsmViewJobScript.Click, _
                                                                                                 tsmSubmitJob.Click, _
                                                                                                 tsbSaveReportPreset.Click, _
                                                                                                 tsbRetrieveReportPreset.Click, _
                                                                                                 tsbUndoChanges.Click, _
                                                                                                 tsbReset.Click, _
                                                                                                 tsbPrintScreen.Click, _
                                                                                                 tsbSubmitJob.Click
        If sender IsNot Nothing Then
            Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
            If item IsNot Nothing Then
                Dim name As String = item.Name
                If name.Contains("Submit") Then
                    Me.SubmitJob(sender, e)
                ElseIf name.Contains("Status") Then
                    ShowStatus("Client server activity")
                ElseIf name.Contains("JobScript") Then
                    ' A response exists only after a submit has reached the server call.
                    If CurrReportRequestResponse IsNot Nothing Then
                        frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                    End If
                ElseIf name.Contains("Retain") Then
                    ' Retain and ClearOnExit act as toggles that exclude each other: turning
                    ' either on turns the other off, while both may be off.
                    Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
                    If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
                ElseIf name.Contains("ClearOnExit") Then
                    Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
                    If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
                ElseIf name.Contains("SaveReportPreset") Then
                    ' Saving a preset also turns ClearOnExit off.
                    Me.tsmClearOnExit.Checked = False
                    SavePresets()
                ElseIf name.Contains("RetrieveReportPreset") Then
                    LoadPresets()
                ElseIf name.Contains("Print") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf name.Contains("Undo") Then
                    ' Undo and Reset both return the form to its start-up defaults.
                    ClearForm()
                ElseIf name.Contains("Reset") Then
                    ClearForm()
                ElseIf name.Contains("Close") Then
                    Me.CloseForm(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item with the same suffix. For
    ''' example, "tsbSubmitJob".Substring(3) is "SubmitJob", so the target is "tsmSubmitJob". Every
    ''' top-level menu is searched.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSubmitJob.EnabledChanged, _
                                                                                                           tsbUndoChanges.EnabledChanged, _
                                                                                                           tsbSaveReportPreset.EnabledChanged, _
                                                                                                           tsbRetrieveReportPreset.EnabledChanged, _
                                                                                                           tsbReset.EnabledChanged, _
                                                                                                           tsbPrintScreen.EnabledChanged
        If sender IsNot Nothing Then
            ' variable naming convention: base on tsbPrintScreen; tsb + .Name.Substring(3)
            Dim btn As ToolStripButton = CType(sender, ToolStripButton)
            Dim menuName As String = "tsm" + btn.Name.Substring(3)
            Dim menuItem As ToolStripMenuItem = Nothing
            For i As Integer = 0 To Me.MenuStrip1.Items.Count - 1
                Try
                    ' A lookup by name returns Nothing when the item is absent, which the check
                    ' below skips; the cast throws for top-level items that are not
                    ' ToolStripMenuItems, and the Catch moves on to the next menu.
                    menuItem = CType(CType(Me.MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuName), ToolStripMenuItem)
                Catch ex As Exception
                    ' do nothing here, the item was not found. No big deal
                    Continue For
                End Try
                If menuItem IsNot Nothing Then
                    menuItem.Enabled = btn.Enabled
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Undo is hidden in both the menu and the toolbar at load; Reset still gives the same
    ''' ClearForm behavior.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSK1200_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press handled by the form clears the status message.
    ''' </summary>
    Private Sub frmSK1200_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shown fires after construction, so this focus replaces the title-box focus set by ClearForm
    ''' and the FY-processing focus from a loaded preset.
    ''' </summary>
    Private Sub frmSK1200_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.cmbFYProcessing.Focus()
        Catch ex As Exception

        End Try
    End Sub
End Class
