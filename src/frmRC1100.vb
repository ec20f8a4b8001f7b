Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmRC1100
    Inherits VirtualReportForm

#Region "Support Structures"

    Public Class RC1100RequestParms
        Implements IReportRequestParms


#Region "internal Structure"
        '1	    .PKEY DIST CHAR 3	Distribution number
        '2	    .PKEY STAR FY CHAR 4	Fiscal year
        '3	    .PKEY SITE CHAR 4	Site number
        '4	    .PKEY STRE FILE CHAR 30	!PJSTR file name
        '\.PKEY AD WHSE NO CHAR 2	Warehouse Code
        '.PKEY AD CAL YR CHAR 2	Calendar year
        '5	    GETT REPO TITL CHAR 30	Report Title
        '6	    ECHO STOC NUM CHAR 6	Stock Number to be recalculated
        '7	    STAT STAR DATE DATE MM/DD/YY	Period Start Date
        '8	    STAT END DATE DATE MM/DD/YY	Period End Date
        '9	    STAT ADJU HDR CHAR 1	Recalculation of Inventory Balance Counters
        '10	STAT ISSU HDR CHAR 1	Recalculation of Issue Counters
        '11	STAT CRED HDR CHAR 1	Recalculation of Credit Counters
        '12	RESY ISSU CHAR 1	Recalculation of Issue Counters
        '13	RESY BACK CHAR 1	Recalculation of Back Ordered Issue Counters
        '14	RESY ORDE CHAR 1	Recalculation of Order Counters
        '15	RESY BACK ORDE CHAR 1	Recalculation of Backorder Counters
        '16	RESY RECE CHAR 1	Recalculation of Rerceipt Counters
        '17	RESY CANC CHAR 1	Recalculation of Cancelled Issue Counters
        '18	MAIN REPT OPTI CHAR 1	Report option, 1= Report only, 2 = Update Inventory
        '19	MAIN REPT TYPE CHAR 1	Report detail option, 1=detail, 2=totals only
        '\	    RFU CHAR 3897	Reserved For Future Use
        '\	    TOTL LENG CHAR 4000	TOTAL LENGTH
#End Region

        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' The empty constructor is private, so the request can only be created through the full
        ''' constructor.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' The eight counter flags are not parameters. They default to False and go out as "no"
        ''' unless the caller sets them after construction, as GetData does.
        ''' </summary>
        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String,
                       stockNumber As String, startDate As Date, endDate As Date,
                       reportOption As String, reportType As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StockNumber = stockNumber
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.ReportOption = reportOption
            Me.ReportType = reportType
            Me.SiteNumber = siteNumber
        End Sub


        ''' <summary>
        ''' Builds the fixed-width request record. Fields are appended in record order, and each
        ''' piece has a fixed width, so adding, removing or reordering a line shifts every field
        ''' after it.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE is only the builder's starting capacity. It neither pads nor truncates, so the
            ' final length is the sum of the appended pieces.
            Dim sb As New System.Text.StringBuilder(SIZE)
            ' The distribution number is filled with '0' to three characters, while the text
            ' fields below are filled with spaces.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False)) '1 -dist
            sb.Append(getFullYear(Me.FY)) '2 - FY
            ' The site number goes in unpadded, so it must already be exactly four characters, as
            ' the "0000" default is.
            sb.Append(Me.SiteNumber)          '3 - site
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True)) '4-Stream file name
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True)) '5 - warehou
            ' The two-digit calendar year is taken from characters 3-4 of the expanded fiscal
            ' year, so "2024" gives "24". Substring throws if the expanded year is shorter than
            ' four characters.
            sb.Append(getFullYear(Me.FY).Substring(2, 2))        ' cal year
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True)) '6-ReportT
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StockNumber, 6, " "c, True)) ' 7-Stock N
            sb.Append(getMMDDYYDateFromDate(Me.StartDate)) '8-From date MM/DD/YY
            sb.Append(getMMDDYYDateFromDate(Me.EndDate)) '9-ending date MM/DD/YY
            ' Each counter flag is a single character, and they must stay in this order:
            ' Adjustments, CancelledIssues, Credits, Issues, BackIssues, Orders, BackOrders,
            ' Receipts. The list at the end of the class follows the same order.
            sb.Append(BooleanToHPYesNo(Me.Adjustments, False))     '10-Adjustments
            sb.Append(BooleanToHPYesNo(Me.CancelledIssues, False))     '11- Cancelled is
            sb.Append(BooleanToHPYesNo(Me.Credits, False))     '12-Credits
            sb.Append(BooleanToHPYesNo(Me.Issues, False))     '13 - issues
            sb.Append(BooleanToHPYesNo(Me.BackIssues, False))     '14 backissues
            sb.Append(BooleanToHPYesNo(Me.Orders, False))     '15-orders
            sb.Append(BooleanToHPYesNo(Me.BackOrders, False))     '16-BackOrders
            sb.Append(BooleanToHPYesNo(Me.Receipts, False))     '17-Receisot
            ' Report option and type are cut or padded to one character. Only the tag of the
            ' selected combo item ("1" or "2") is sent, not its caption.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportOption, 1, " "c, True))           '18-Report
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportType, 1, " "c, True))           '19-Repor



            '20-unnamed 3897 len

            sb.Append(rfu)
            Return sb.ToString
        End Function

        Public Property BackIssues As Boolean

        Public Property BackOrders As Boolean

        Public Property CancelledIssues As Boolean

        Public Property Credits As Boolean

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(value As String)
                _dist = value
            End Set
        End Property

        Public Property Issues As Boolean

        Public Property Orders As Boolean

        Public Property Receipts As Boolean

        Public Property WareHouse As String
            Get
                Return _wareHouse
            End Get
            Set(value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property StartDate As Date
            Get
                Return _startDate
            End Get
            Set(value As Date)
                _startDate = value
            End Set
        End Property

        Public Property EndDate As Date
            Get
                Return _endDate
            End Get
            Set(value As Date)
                _endDate = value
            End Set
        End Property

        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
            End Set
        End Property

        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property
        Public Property StockNumber As String
            Get
                Return _stockNumber
            End Get
            Set(value As String)
                _stockNumber = value
            End Set
        End Property

        Public Property ReportOption As String
        Public Property ReportType As String

        ''' <summary>
        ''' A run of 3897 spaces fills the reserved tail of the record.
        ''' </summary>
        Private rfu As String = Space(3897)
        Private _dist As String
        Private _FY As String
        Private _wareHouse As String

        Private _siteNumber As String = "0000"
        Private _streamFile As String = "RC1100ST.!PJSTR.!PACT" 'streamfile to receive error
        Private _reportTitle As String = Nothing
        Private _stockNumber As String
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE

        Public Property Adjustments As Boolean
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

        'ADJUSTMENTS
        'CANCELLED ISSUES
        'CREDITS
        'ISSUES
        'BACKISSUES
        'ORDERS
        'BACKORDERS
        'RECEIPTS
    End Class

#End Region

#Region "New Base Class contructors and initializers"

    ''' <summary>
    ''' Both constructors must call PeformStartupChores after InitializeComponent, because it uses
    ''' the form's controls.
    ''' </summary>
    Public Sub New(caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    Public Sub New(caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Order matters. The combos must be filled before ClearForm selects index 0, and presets must
    ''' be applied after ClearForm so that saved values override the defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        ' Add any initialization after the InitializeComponent() call.
        SetupToolbarAndMenus()
        ' The status strip manager has to exist before anything calls DisplayStatus.
        _SSManager = New TELTANORStatusStripManager(Me)

        ' This replaces the Roller style that the designer gives both date pickers.
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Down)


        SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True,
                                    TELTANOREnumerations.TELTANORStatusStripMode.TraditionalHP,
                                    TELTANOREnumerations.DATA_FORM_MODE.READY_MODE)
        PopulateReportTypes()
        PopulateReportOption()
        ClearForm()

        '* load up any presets for the form
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            ' Presets load automatically only when the global save is on. "Retrieve report preset"
            ' loads them in any case.
            LoadPresets()
        End If



    End Sub

#End Region

    Private Sub PopulateReportTypes()
        With Me.cmbReportType
            .Clear()
            .AddItem("1 - Detail and totals", "1")
            .AddItem("2 - Totals only", "2")
            .SelectedIndex = 0
        End With

    End Sub
    Private Sub PopulateReportOption()
        With Me.cmbReportOption
            .Clear()
            .AddItem("1 - Report only", "1")
            .AddItem("2 - Update and report", "2")
            .SelectedIndex = 0
        End With

    End Sub

#Region " Preset Handlers"
    Private Sub LoadPresets()
        ' Any line that fails is skipped and the rest still run. For example, a saved combo index
        ' that is out of range leaves that combo as it was.
        On Error Resume Next
        ' If no preset is stored, nothing on the form is changed.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "RC1100", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            Me.txtStockNumber.Text = __globalPreset.BulkTagsValue("sk", TELTANORClass.UserYear)
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            Dim dt As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            ' The date is cleared first, so a missing or zero saved date leaves the picker empty
            ' rather than keeping the prefilled FY date.
            Me.qdtStartDate.ClearDate()
            If Not isZeroDate(dt) Then
                If dt = Date.Today Then
                    Me.qdtStartDate.Value = GetTomorrow()
                End If
                Me.qdtStartDate.Value = dt
            End If

            dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            Me.qdtEndDate.ClearDate()
            If Not isZeroDate(dt) Then
                If dt = Date.Today Then
                    Me.qdtEndDate.Value = GetTomorrow()
                End If
                Me.qdtEndDate.Value = dt
            End If

            ' Presets store the combo index, not the item tag. Reordering the items in
            ' PopulateReportOption or PopulateReportType changes what saved presets select.
            Me.cmbReportOption.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            Me.cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))


            ' The master box is set before the eight boxes. Its handler sets all eight, and the
            ' saved per-box values then override that, each change possibly flipping the master
            ' again.
            Me.chkUncheckAll.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkall", "Y"))
            Me.chkAdjustments.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkad", "N"))
            Me.chkCancelledIssues.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkca", "N"))
            Me.chkCredits.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkcr", "N"))
            Me.chkIssues.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkis", "N"))
            Me.chkBackIssues.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkbi", "N"))
            Me.chkOrders.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkor", "N"))
            Me.chkBackOrders.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkbo", "N"))
            Me.chkReceipts.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkre", "N"))


            Me.txtReportTitle.Focus()

        End If

    End Sub
    Private Sub SavePresets()

        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True) : __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("sk", txtStockNumber.Text, False)

        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        ' Dates are stored as CCYYMMDD strings and read back with getDateFromCCYYMMDDString.
        __globalPreset.AddBulkTagValue("datefrom",
                                       getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto",
                                       getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)

        __globalPreset.AddBulkTagValue("cmbsb", Me.cmbReportOption.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbrt", Me.cmbReportType.SelectedIndex.ToString, False)

        __globalPreset.AddBulkTagValue("chkall", BooleanToHPYesNo(Me.chkUncheckAll.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkad", BooleanToHPYesNo(Me.chkAdjustments.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkca", BooleanToHPYesNo(Me.chkCancelledIssues.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkcr", BooleanToHPYesNo(Me.chkCredits.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkis", BooleanToHPYesNo(Me.chkIssues.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkbi", BooleanToHPYesNo(Me.chkBackIssues.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkor", BooleanToHPYesNo(Me.chkOrders.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkbo", BooleanToHPYesNo(Me.chkBackOrders.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkre", BooleanToHPYesNo(Me.chkReceipts.Checked, False), False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "RC1100", TELTANORClass.UserDiNo, "0001")
    End Sub
    Private Sub ClearPresets()

    End Sub

#End Region


    Private Sub SubmitJob(sender As Object, e As EventArgs)
        ' Disabling the button also disables "Submit job" in the menu, through
        ' CentralEnabledChangedHandler, while the request runs.
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        Me.tsbSubmitJob.Enabled = True
    End Sub

#Region "MenuBar/ToolsBar setup"

    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        Me.tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"

        Me.tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        Me.tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        Me.tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        '   MenuStrip1
        Me.tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap

    End Sub

#End Region

#Region "Properties"
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse

    Public Property CurrReportOption As String
    Public Property CurrWarehouse As String
    Public Property CurrFY As String


    Public Property CurrReportTitle As String = Nothing
    Public Property CurrEndDate As Date = TELTANORDateTimePicker.ZERO_DATE

    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Public Property CurrStartDate As Date
        Get
            Return _currStartDate
        End Get
        Private Set(value As Date)
            _currStartDate = value
        End Set
    End Property
    Public Property CurrStockNumber As String


    Public Property CurrReportType As String

    Private _caller As Object
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property


    ''' <summary>
    '''Holds the TELTANOR Status strip manager manager
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property


    Private _currReportReqParms As RC1100RequestParms
    Public Property CurrReportReqParms As RC1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As RC1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region


#Region "Abstract Base Class members"

    ' Constants and variables
    Private _SSManager As TELTANORStatusStripManager


    ''' Form Header properties
    ''' <summary>
    ''' Clears the imaginary form header.
    ''' </summary>

    Public Overrides Sub ClearForm()
        ' Any failure is swallowed and the remaining steps are skipped. For example, if the combos
        ' were still empty, the check boxes and dates would not be reset.
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            Me.txtReportTitle.Clear()
            ' Dates are cleared before PrefillWithFYDates, so a blank FY leaves both pickers
            ' empty.
            ClearDatesOnForm(Me)
            Me.txtStockNumber.Clear()
            Me.cmbReportType.SelectedIndex = 0
            Me.cmbReportOption.SelectedIndex = 0
            Me.chkAdjustments.Checked = True
            Me.chkCancelledIssues.Checked = True
            Me.chkCredits.Checked = True
            Me.chkIssues.Checked = True
            Me.chkBackIssues.Checked = True
            Me.chkOrders.Checked = True
            Me.chkBackOrders.Checked = True
            Me.chkReceipts.Checked = True

            ' This must follow the FY assignment, because the date range is taken from txtFY.
            Me.PrefillWithFYDates()

            ' Users without the override right still get the full fiscal-year range prefilled, but
            ' cannot change it.
            Me.qdtStartDate.Editable = UserSecurityManager.USERSEC_RC1100.CanOverrideDateRange
            Me.qdtEndDate.Editable = UserSecurityManager.USERSEC_RC1100.CanOverrideDateRange

            Me.txtReportTitle.Focus()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Close Form
    ''' </summary>

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Close Form
    ''' </summary>
    ''' <param name="caller"></param>

    Public Overrides Sub CloseForm(caller As Object)
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Delete the linked data from the database.
    ''' </summary>
    ''' <returns>Boolean</returns>

    Public Overrides Function DeleteData() As Boolean

    End Function

    ''' <summary>
    ''' Delete the linked data from the database.
    ''' </summary>
    ''' <param name="data">The data for the form.</param>
    ''' <returns>Boolean</returns>

    Public Overrides Function DeleteData(data As Object) As Boolean

    End Function


    ''' <summary>
    ''' Loads the form
    ''' </summary>

    Public Overrides Sub DisplayData()

    End Sub

    ''' <summary>
    ''' Loads the form header.
    ''' </summary>
    ''' <param name="data">formdata to displayed.</param>

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    ''' <summary>
    ''' Loads the form header.
    ''' </summary>
    ''' <param name="data">Data for the form</param>
    ''' <param name="mode">Mode of data entry</param>

    Public Overrides Sub DisplayData(data As Object,
                            mode As TELTANOREnumerations.DATA_FORM_MODE)


    End Sub

    ''' <summary>
    ''' Displays the given message in the forms status strip
    ''' </summary>
    ''' <param name="msg">String</param>

    Public Overrides Sub DisplayStatus(msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ' ############################################################################ GetData
    ''' <summary>
    '''Gets the header fields data.
    ''' </summary>

    Public Overrides Sub GetData()

        'grab the selections from the combo box

        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        Me.CurrReportType = GetSelectedListItemTag(Me.cmbReportType)
        Me.CurrStockNumber = Me.txtStockNumber.Text
        Me.CurrReportOption = GetSelectedListItemTag(Me.cmbReportOption)
        Me.CurrStartDate = Me.qdtStartDate.DateOnScreen
        Me.CurrEndDate = Me.qdtEndDate.DateOnScreen


        'PKEY DIST CHAR 3	Distribution number
        '.PKEY STAR FY CHAR 4	Fiscal year
        '.PKEY SITE CHAR 4	Site number
        '.PKEY STRE FILE CHAR 30	!PJSTR file name
        '\.PKEY AD WHSE NO CHAR 2	Warehouse Code
        '.PKEY AD CAL YR CHAR 2	Calendar year
        'GETT REPO TITL CHAR 30	Report Title
        'ECHO STOC NUM CHAR 6	Stock Number to be recalculated
        'STAT STAR DATE DATE MM/DD/YY	Period Start Date
        'STAT END DATE DATE MM/DD/YY	Period End Date
        'STAT ADJU HDR CHAR 1	Recalculation of Inventory Balance Counters
        'STAT ISSU HDR CHAR 1	Recalculation of Issue Counters
        'STAT CRED HDR CHAR 1	Recalculation of Credit Counters
        'RESY ISSU CHAR 1	Recalculation of Issue Counters
        'RESY BACK CHAR 1	Recalculation of Back Ordered Issue Counters
        'RESY ORDE CHAR 1	Recalculation of Order Counters
        'RESY BACK ORDE CHAR 1	Recalculation of Backorder Counters
        'RESY RECE CHAR 1	Recalculation of Rerceipt Counters
        'RESY CANC CHAR 1	Recalculation of Cancelled Issue Counters
        'MAIN REPT OPTI CHAR 1	Report option, 1= Report only, 2 = Update Inventory
        'MAIN REPT TYPE CHAR 1	Report detail option, 1=detail, 2=totals only
        'RFU CHAR 3897	Reserved For Future Use
        'TOTL LENG CHAR 4000	TOTAL LENGTH

        ' Create new data request parms
        Me.CurrReportReqParms = New RC1100RequestParms(TELTANORClass.UserDiNo,
          CurrWarehouse, CurrFY, CurrReportTitle, CurrStockNumber,
                                                       CurrStartDate, CurrEndDate, CurrReportOption,
                                           CurrReportType)
        With Me.CurrReportReqParms
            .Adjustments = chkAdjustments.Checked
            .CancelledIssues = chkCancelledIssues.Checked
            .Credits = chkCredits.Checked
            .Issues = chkIssues.Checked
            .BackIssues = chkBackIssues.Checked
            .Orders = chkOrders.Checked
            .BackOrders = chkBackOrders.Checked
            .Receipts = chkReceipts.Checked
        End With

    End Sub

    ' ############################################################################ GetData
    ''' <summary>
    ''' Gets the header fields data.
    ''' </summary>

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub


    ''' <summary>
    '''Gets or sets the color to use when the form goes into Warrant Mode.
    ''' </summary>

    Public Overrides Property HatchColor As Color

    ' ############################################################################ SaveData
    ''' <summary>
    ''' Saves the data appropriately depending on the data form mode.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Overrides Function SaveData() As Boolean

        If Not ValidateData() Then
            Return False
        End If

        ' This relies on CurrReportReqParms having just been rebuilt by GetData inside
        ' ValidateData. Calling RequestReport without that validation would send stale parms, or
        ' Nothing on the first submit.
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        ' The response is kept so that "View job script" can show the last job submitted.
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK


    End Function


    ''' <summary>
    ''' Saves the data appropriately depending on the data form mode.
    ''' </summary>
    ''' <param name="data">The data for the form.</param>
    ''' <returns>Boolean</returns>

    Public Overrides Function SaveData(data As Object) As Boolean

        Return SaveData()


    End Function

    ''' <summary>
    ''' Sets the form mode.
    ''' </summary>

    Public Overrides Sub SetFormMode()
    End Sub

    ''' <summary>
    ''' Sets the form mode.
    ''' </summary>
    ''' <param name="mode">Mode of data entry</param>

    Public Overrides Sub SetFormMode(mode As TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' ' ############################################################################ ValidateData
    ''' <summary>
    '''  Validates form data.
    ''' </summary>
    ''' <returns></returns>

    Public Overrides Function ValidateData() As Boolean
        ' Warehouse and FY are normalised to 2 digits and stock number to 6, the same widths the
        ' record fields use.
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)
        ValidateNumericValues(txtFY, New EventArgs(), 2)
        ValidateNumericValues(txtStockNumber, New EventArgs(), 6)
        ' GetData runs only after the numeric boxes are normalised, so the Curr* values and the
        ' request parms reflect the corrected text.
        GetData()
        ' Blank or all-space values count as missing. Stock number is not checked here and may be
        ' left empty.
        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Trim(CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        End If

        ' mandatory start date
        If isZeroDate(CurrStartDate) Then
            DisplayStatus("Please enter the 'Starting date'")
            qdtStartDate.MaskedTB.Focus()
            Return False
        End If

        ' mandatory end  date
        If isZeroDate(CurrEndDate) Then
            DisplayStatus("Please enter the 'Ending date'")
            qdtEndDate.MaskedTB.Focus()
            Return False
        End If

        ' Equal start and end dates are accepted; only an end date before the start date is
        ' rejected.
        If (CurrEndDate < CurrStartDate) Then
            DisplayStatus("'Ending date' can't be less than 'Starting date'")
            qdtStartDate.MaskedTB.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Validates form data.
    ''' </summary>
    ''' <param name="data">The data for the form.</param>
    ''' <returns></returns>
    Public Overrides Function ValidateData(data As Object) As Boolean

        Return ValidateData()

    End Function

#End Region


#Region "Form specific methods"
    Public Overrides Sub DisplayReportInfo(str As String)
        Me.lblReportInfo.Text = str
    End Sub

    Private Sub chkUncheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkUncheckAll.CheckedChanged
        Dim chk As TELTANORCheckBox = DirectCast(sender, TELTANORCheckBox)
        chk.Text = CStr(IIf(chk.Checked, "Uncheck all", "Check all"))
        ' While a single box is changing the master box, this flag stops the master from pushing
        ' its new state to all eight boxes. For example, unchecking Credits unchecks the master
        ' but leaves the other seven checked.
        If Not _massCheckUncheckOff Then
            Me.chkAdjustments.Checked = chk.Checked
            Me.chkCancelledIssues.Checked = chk.Checked
            Me.chkCredits.Checked = chk.Checked
            Me.chkIssues.Checked = chk.Checked
            Me.chkBackIssues.Checked = chk.Checked
            ' Each of these assignments raises chkAdjustments_CheckedChanged. The flag is off
            ' here, so that handler only keeps the master box in step and does not reapply to all
            ' boxes.
            Me.chkOrders.Checked = chk.Checked
            Me.chkBackOrders.Checked = chk.Checked
            Me.chkReceipts.Checked = chk.Checked
        End If
    End Sub
    Private Sub chkAdjustments_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkAdjustments.CheckedChanged, chkCancelledIssues.CheckedChanged,
                chkCredits.CheckedChanged, chkIssues.CheckedChanged, chkBackIssues.CheckedChanged,
                chkOrders.CheckedChanged, chkBackOrders.CheckedChanged, chkReceipts.CheckedChanged

        Dim chk As TELTANORCheckBox = DirectCast(sender, TELTANORCheckBox)

        ' The master follows the direction of the last single-box change, not whether all eight
        ' boxes are set. The flag is raised only around that change so the master does not cascade
        ' back.
        _massCheckUncheckOff = True
        If chk.Checked Then
            If chkUncheckAll.Checked = False Then
                Me.chkUncheckAll.Checked = True
            End If
        Else
            If Me.chkUncheckAll.Checked = True Then
                Me.chkUncheckAll.Checked = False
            End If
        End If
        _massCheckUncheckOff = False

    End Sub

    Private _massCheckUncheckOff As Boolean = False

    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) _
        Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
        Try
            ' The handler is shared with the warehouse box. Only leaving FY refills the dates,
            ' which replaces any dates already typed with that year's first and last day.
            If sender Is txtFY Then
                Me.PrefillWithFYDates()
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub PrefillWithFYDates()
        Try
            Dim fy As String = Me.txtFY.Text
            ' A blank FY clears both dates. If the FY lookup fails, the error is swallowed and the
            ' dates stay as they were.
            If String.IsNullOrWhiteSpace(fy) Then
                qdtStartDate.ClearDate()
                qdtEndDate.ClearDate()
            Else
                qdtStartDate.Value = GetFirstDateOfFY(fy)
                qdtEndDate.Value = GetLastDateOfFY(fy)
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub txtStockNumber_Validated(sender As Object, e As EventArgs) _
          Handles txtStockNumber.Validated
        ValidateNumericValues(sender, e, 6)

    End Sub

    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Event handler for all menu items in the menu strip that need to be processed as a centralized bases.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) _
        Handles tsmSubmitJob.Click,
            tsmShowStatus.Click, tsmViewJobScript.Click,
            tsmRetainParameters.Click, tsmClearOnExit.Click,
            tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click,
            tsmPrintScreen.Click,
            tsmUndoChanges.Click, tsmReset.Click,
            tsmClose.Click,
             tsbSubmitJob.Click,
             tsbPrintScreen.Click, tsbUndoChanges.Click,
             tsbReset.Click,
             tsbSaveReportPreset.Click,
             tsbRetrieveReportPreset.Click

        If sender Is Nothing Then Exit Sub
        Dim t As ToolStripItem = TryCast(sender, ToolStripItem)
        If t IsNot Nothing Then
            Dim s As String = t.Name
            ' Branches match on the item name, the first match wins, and Contains is
            ' case-sensitive. That is why the "...ReportPreset" names do not fall into the "Reset"
            ' branch. A new item name must not contain a key tested earlier.
            Select Case True

                Case s.Contains("Submit") : SubmitJob(sender, e)

                Case s.Contains("Status")
                    TELTANORGlobal.ShowStatus("Client server activity")

                Case s.Contains("JobScript")
                    ' A job script exists only after a submit in this session has produced a
                    ' response.
                    If Me.CurrReportRequestResponse IsNot Nothing Then
                        frmJobScriptViewer.DisplayJobScript(Me,
                            Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation Or
                               MsgBoxStyle.OkOnly, "No job")
                    End If

                Case s.Contains("Retain")
                    tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                    If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
                Case s.Contains("ClearOnExit")
                    tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                    If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False

                Case s.Contains("SaveReportPreset")
                    ' Saving a preset also turns off "Clear on exit", just as "Retain parameters"
                    ' does.
                    tsmClearOnExit.Checked = False
                    SavePresets()
                Case s.Contains("RetrieveReportPreset")
                    LoadPresets()

                Case s.Contains("Print")
                    TELTANORFormPrinter.PrintForm(Me, True, True)

                ' Undo and Reset both go back to the defaults set by ClearForm.
                Case s.Contains("Undo")
                    ClearForm()

                Case s.Contains("Reset")
                    ClearForm()

                Case s.Contains("Close")
                    Me.CloseForm(Me)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Event handler for all toolstripbuttons in the toolstrip that needs to relay its enabled events to it other clones in the menu bar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>

    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
        Handles tsbSubmitJob.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged,
                tsbReset.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged

        If sender Is Nothing Then Exit Sub
        Dim t As ToolStripButton = DirectCast(sender, ToolStripButton)

        ' Get the corresponding object name in the menu items
        Dim s As String = "tsm" & t.Name.Substring(3)
        Dim m As ToolStripMenuItem = Nothing
        ' Iterate thru the objects in the menubar until we find the corresponding one

        For i As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' A key that is not found gives Nothing. The Try covers top-level items that are
                ' not menu items, so they are skipped.
                m = CType(CType(Me.MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(s), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If m IsNot Nothing Then
                m.Enabled = t.Enabled
            End If
        Next
    End Sub

#End Region


#Region "Form processing event handlers"

    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Try
            '* share em all...Globals
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False


        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmRC1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmRC1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try


    End Sub

    Private Sub frmRC1100_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Me.txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub

#End Region




End Class
