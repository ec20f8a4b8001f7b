' Collects the parameters for one report job from the form, packs them into a fixed-width request
' string and sends them through the application's socket proxy. Startup builds the status strip
' manager, fills the three option lists, clears the form and sets the preset menu checks. A
' submission runs SubmitJob, then SaveData, then ValidateData, then GetData. GetData reads every
' control into a new IA1200RequestParms held in CurrReportReqParms, and in update mode it first
' shows a modal password dialog. RequestReport then receives that object, and the response it
' returns is kept for the status strip and the job script viewer.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem
Imports ReportLauncher

Public Class frmIA1200
    Inherits VirtualReportForm

    ''' <summary>
    ''' Both constructors hand their arguments to the base form and then run the same setup.
    ''' InitializeComponent must come first because PeformStartupChores works on the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ' This overload ensures that the parent form of this one
    ' gets a reference of itself passed to us.
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Order matters here. The status strip manager must exist before anything calls DisplayStatus.
    ''' The three combo boxes must be filled before ClearForm sets their SelectedIndex: index 2 on
    ''' an empty site list would throw, and ClearForm's Try would then silently skip the rest of the
    ''' reset.
    ''' </summary>
    Private Sub PeformStartupChores()
        ' Initializes this form's toolbar and menu items, assigning images, etc.
        SetupToolbarAndMenus()

        ' Initialize the statusstrip manager class
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.TELTANOR_Search)
        ' The status strip is set up for add-mode display, with progress allowed and no cancelling
        ' or redirecting of operations. DisplayStatus writes through this manager from now on.
        SSManager.SetUpStatusStrips(True, ShowEditStatus:=True, ShowMainStatus:=True, CanCancelManualOp:=False, CanCancelMainOp:=False, CanRedirectManualOp:=False, AllowMainOpProgress:=True, AllowDeterminateProgress:=True, AllowManualOpProgress:=True, MainProgressBarMode:=TELTANORStatusStripMode.STSTRIP_SharedStrip, DisplayMode:=DATA_FORM_MODE.ADD_MODE)

        ' Populate the site selection combo box
        PopulateSiteSelection()

        ' Populate the report options combobox
        PopulateReportOptions()

        ' Populate the sort selection codes
        PopulateSortSelection()

        ' Clear any data in the form
        ClearForm()

        ' Retrieve and apply presets
        LoadPresets()

    End Sub


    ''' <summary>
    ''' The tag of each item (I, E or A) is what GetData sends as SiteSelection. List position also
    ''' matters: ClearForm selects index 2 ("A - All"), and the SelectedIndexChanged handler treats
    ''' index 2 as the one choice where site codes are not required.
    ''' </summary>
    Private Sub PopulateSiteSelection()
        With cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The tag "1" or "2" becomes ReportFlag. Choosing tag "2" makes GetData open the password
    ''' dialog before it finishes building the request.
    ''' </summary>
    Private Sub PopulateReportOptions()
        With cmbReportOptions
            .Clear()
            .AddItem("1 - Report mode only", "1")
            .AddItem("2 - Update and report", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The tag "1" to "4" is sent as the one-character SortSelection field of the request.
    ''' </summary>
    Private Sub PopulateSortSelection()
        With cmbReportSort
            .Clear()
            .AddItem("1 - Date order", "1")
            .AddItem("2 - Issue # order", "2")
            .AddItem("3 - Site, Date order", "3")
            .AddItem("4 - Site, Issue # order", "4")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Both menu checks come from the same global flag, so they are always opposite right after
    ''' this call. The click handler later keeps them mutually exclusive, but it allows both to be
    ''' unchecked.
    ''' </summary>
    Private Sub LoadPresets()
        ' Set the menu item for the global save/clear on exit
        tsmRetainParameters.Checked = ReportPresets.DefaultWarrantPresets.GlobalSaveActivated
        tsmClearOnExit.Checked = Not ReportPresets.DefaultWarrantPresets.GlobalSaveActivated
    End Sub

    Private Sub SavePresets()
    End Sub

    Private Sub ClearPresets()
    End Sub

    ''' <summary>
    ''' Disables the Submit button while SaveData runs, and CentralEnabledChangedHandler mirrors
    ''' that onto the Submit menu item. So neither can be clicked during validation, the password
    ''' dialog or the report request. The button is re-enabled whether SaveData succeeds or returns
    ''' False; the outcome is reported only through the status strip.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        tsbSubmitJob.Enabled = False
        ' Shown first so it stays visible while SaveData works. Every path where ValidateData
        ' returns False, and the final response text, replace this message.
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each toolbar button and its menu twin share one icon. Their names pair up as tsb&lt;Name&gt;
    ''' and tsm&lt;Name&gt;, which CentralEnabledChangedHandler relies on when it copies Enabled
    ''' from button to menu item.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        ' Assign images and tooltips to the toolstrip items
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

        ' Assign Images to the menu items
        tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#Region "Report-specific variables, properties etc."
    ''' <summary>
    ''' Assigned by SaveData after each request. It stays Nothing until the first request is made,
    ''' which is what the JobScript menu branch checks for.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        ' -------------------------------------------------------------------
        ' The current response object returned from the report request.
        ' -------------------------------------------------------------------
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = Value
        End Set
    End Property

    ''' <summary>
    ''' Parameter block for one job. The constructor sets the header values, GetData fills in the
    ''' rest, and ToString lays everything out in a fixed order. The private parameterless
    ''' constructor leaves the parameterized one as the only way to create an instance from outside.
    ''' </summary>
    Public Class IA1200RequestParms
        Implements IReportRequestParms

#Region "IReportRequestParms Definitions"
        ' Properties and methods as defined in the IReportRequestParms interface--------------------------
        Public Shared ReadOnly SIZE As Integer = 4000
        ''' <summary>
        ''' No delimiters are written, so field boundaries exist only by position. Inserting,
        ''' removing or resizing any field shifts every field after it. SIZE is used only as the
        ''' StringBuilder's initial capacity; it does not cap or pad the result.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            ' Right now it is very low-tech. A typical ReportRequest will turn into a string that appears like this:
            ' CCCVVV\YYYYMMDD.HHMMSS.VV.xxxxxxxx.YYYY.MM.DD
            ' We'll convert this into a string that looks like this:
            ' \S014\1999\S014\1999.RPT .WHSS\Y99 014 990821 03:15:30
            ' Dist = S014
            ' Version = 1999
            ' Streamname#filename = .RPT , but currently cannot be greater than 8 bytes
            '    - [dot][path][dot][filename]
            '    - to what gets replaced with IG102.txt - [dot][path][dot][filename]
            '    - Having lowercase filenames/streams did not seem to work
            ' object = WHSS
            ' userfiller = Y99 0140821, can be whatever you want. In our case, it's the user id and todays date.

            ' This parm, is replaced by the object name and potentially the user id
            ' WHS  S01103/31/99
            Dim sb As New System.Text.StringBuilder(SIZE)    ' Provide a reasonable size
            With sb
                ' Dist is written twice: here padded with '0' to 3 characters, and again below at
                ' 2 characters.
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))         ' Distributor
                .Append(getFullYear(FY))                                                ' fiscal year of task being run
                ' SiteNumber is appended with no fixed width, so its own length goes straight into
                ' the layout. The default "0000" takes four characters.
                .Append(SiteNumber)                                                     ' Site number
                ' Use a true stream file
                .Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Dist, 2, "0"c, False))         ' Dist for report navigation
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))      ' site id and warehouse of interest
                ' Takes characters 3-4 of the full year, so "1999" gives "99". The same two
                ' characters are written again after the end date.
                .Append(getFullYear(FY).Substring(2, 2))                                ' fiscal year
                ' WareHouse also appears twice, each time at width 2, on either side of the
                ' two-digit year.
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))      ' site id and warehouse of interest
                .Append(getMMDDYYDateFromDate(StartDate))                                     ' Start date
                .Append(getMMDDYYDateFromDate(EndDate))                                  ' End date
                .Append(getFullYear(FY).Substring(2, 2))                                ' fiscal yearr user file (y97 0010009)
                ' Each issue number takes 6 characters, the same width ValidateNumericValues is
                ' given for the two issue text boxes.
                .Append(CoreRoutines.GetFixedLengthString(IssueFrom, 6, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(IssueTo, 6, " "c, True))
                ' Exactly three pending and three approved flags are read. Any array assigned
                ' through PendingFlags or ApprovedFlags must have at least three elements, or this
                ' loop throws.
                For i As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(PendingFlags(i), False))
                Next i

                For i As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(ApprovedFlags(i), False))
                Next i

                .Append(CoreRoutines.GetFixedLengthString(SiteSelection, 1, " "c, True))
                ' Ten 4-character site slots, 40 characters in all, written in array order.
                ' GetData fills the array from txtSite_1 to txtSite_10, so an array shorter than
                ' ten elements would throw here.
                For i As Integer = 0 To 9
                    .Append(CoreRoutines.GetFixedLengthString(Sites(i), 4, " "c, True))
                Next

                ' Sort, report flag and report type are single characters: the two combo tags,
                ' plus the "1"/"2" value that GetData derives from chkPrintOutstanding.
                .Append(CoreRoutines.GetFixedLengthString(SortSelection, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(ReportFlag, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
                ' Access levels 1 to 3 come after the title. GetData sets them from the password
                ' result, or to False when update mode was not chosen.
                .Append(BooleanToHPYesNo(L1Access, False))
                .Append(BooleanToHPYesNo(L2Access, False))
                .Append(BooleanToHPYesNo(L3Access, False))
                ' CalledFrom keeps its "RP" default unless a caller sets it, since nothing on this
                ' form assigns it.
                .Append(CoreRoutines.GetFixedLengthString(CalledFrom, 2, " "c, True))


                ' _rfu is a run of 3897 spaces appended last; no property writes into it.
                .Append(_rfu)

            End With
            Return sb.ToString

        End Function
#End Region

#Region "Specific IA1200 Fields"
        Private _dist As String
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Private _FY As String
        Private _siteNumber As String = "0000"
        Public Property SiteNumber() As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal value As String)
                _siteNumber = value
            End Set
        End Property


        ''' <summary>
        ''' Default stream file written into the 30-character slot. Assign StreamFile to send a
        ''' different one.
        ''' </summary>
        Private _streamFile As String = "IA1200ST.!PJSTR.!PACT"
        Public Property StreamFile() As String
            Get
                Return _streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property


        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _issueFrom As String
        Private _issueTo As String
        ''' <summary>
        ''' Three elements each, indexes 0 to 2, one per level 1 to 3 (index = level - 1).
        ''' </summary>
        Private _pendingFlags(2) As Boolean
        Private _approvedFlags(2) As Boolean
        Private _siteSelection As String
        ''' <summary>
        ''' Ten elements, indexes 0 to 9, one per txtSite_1 to txtSite_10.
        ''' </summary>
        Private _sites(9) As String
        Private _sortSelection As String
        Private _reportType As String
        ''' <summary>
        ''' The default means report-only mode. GetData overwrites it from cmbReportOptions.
        ''' </summary>
        Private _reportFlag As String = "1"
        ''' <summary>
        ''' GetData replaces all three on every call, so these defaults only matter for an instance
        ''' filled in some other way.
        ''' </summary>
        Private _l1Access As Boolean = True
        Private _l2Access As Boolean = True
        Private _l3Access As Boolean = True
        Private _calledFrom As String = "RP"
        Private _rfu As String = Space(3897)

        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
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
        Public Property IssueFrom() As String
            Get
                Return _issueFrom
            End Get
            Set(ByVal value As String)
                _issueFrom = value
            End Set
        End Property
        Public Property IssueTo() As String
            Get
                Return _issueTo
            End Get
            Set(ByVal value As String)
                _issueTo = value
            End Set
        End Property
        ''' <summary>
        ''' The getter returns the stored array itself. That is how GetData's `.PendingFlags(i - 1)
        ''' = ...` writes into this instance; the setter replaces the whole array.
        ''' </summary>
        Public Property PendingFlags() As Boolean()
            Get
                Return _pendingFlags
            End Get
            Set(ByVal value As Boolean())
                _pendingFlags = value
            End Set
        End Property
        Public Property ApprovedFlags() As Boolean()
            Get
                Return _approvedFlags
            End Get
            Set(ByVal value As Boolean())
                _approvedFlags = value
            End Set
        End Property
        Public Property SiteSelection() As String
            Get
                Return _siteSelection
            End Get
            Set(ByVal value As String)
                _siteSelection = value
            End Set
        End Property
        ''' <summary>
        ''' Same sharing as PendingFlags: GetData fills the returned array in place, one element per
        ''' site box.
        ''' </summary>
        Public Property Sites() As String()
            Get
                Return _sites
            End Get
            Set(ByVal value As String())
                _sites = value
            End Set
        End Property
        Public Property SortSelection() As String
            Get
                Return _sortSelection
            End Get
            Set(ByVal value As String)
                _sortSelection = value
            End Set
        End Property
        Public Property ReportType As String
            Get
                Return _reportType
            End Get
            Set(value As String)
                _reportType = value
            End Set
        End Property
        Public Property ReportFlag As String
            ' --------------------------------------------------------------------------------------
            ' '1' for report mode only.
            ' '2' for update and report mode. Only valid if the passwords are validated
            ' --------------------------------------------------------------------------------------
            Get
                Return _reportFlag
            End Get
            Set(value As String)
                _reportFlag = value
            End Set
        End Property
        Public Property L1Access As Boolean
            Get
                Return _l1Access
            End Get
            Set(value As Boolean)
                _l1Access = value
            End Set
        End Property
        Public Property L2Access As Boolean
            Get
                Return _l2Access
            End Get
            Set(value As Boolean)
                _l2Access = value
            End Set
        End Property
        Public Property L3Access As Boolean
            Get
                Return _l3Access
            End Get
            Set(value As Boolean)
                _l3Access = value
            End Set
        End Property
        Public Property CalledFrom As String
            Get
                Return _calledFrom
            End Get
            Set(value As String)
                _calledFrom = value
            End Set
        End Property
#End Region

        Private Sub New()
            ' Default private contructor to prevent the caller from creating a parameterless
            ' instance of this class.
        End Sub


        ''' <summary>
        ''' Sets only the values taken from the form's header inputs. Flags, sites, the issue range,
        ''' sort and access stay at their defaults until GetData assigns them.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, _
                       ByVal fy As String, ByVal reptTitle As String, _
                       ByVal startDate As Date, ByVal endDate As Date, _
                       ByVal reportType As String, _
                       Optional ByVal siteNumber As String = "0000")
            ' Set the dist
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.ReportType = reportType
            Me.SiteNumber = siteNumber
        End Sub

    End Class

    ''' <summary>
    ''' The private setter means only this form changes it, and within the shown code that is only
    ''' GetData. ZERO_DATE holds until the first GetData call.
    ''' </summary>
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property

    Private _currReportTitle As String = Nothing
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property

    Private _currReportType As String
    Public Property CurrReportType() As String
        ' -------------------------------------------------------------------
        ' The current report type.
        ' -------------------------------------------------------------------
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property

    Private _currFY As String
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Private _currWarehouse As String
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property

    Private _caller As Object
    Public Property Caller() As Object
        ' -----------------------------------------------------------------------
        ' This is the idea that allows us to cooperate with the
        ' calling form, and hence the foundation of how we can
        ' act together as a client on a socket channel
        ' -----------------------------------------------------------------------
        Get
            Return _caller
        End Get
        Private Set(ByVal Value As Object)
            _caller = Value
        End Set
    End Property

    ''' <summary>
    ''' Created in PeformStartupChores. DisplayStatus uses it directly, so a status call made before
    ''' that point would throw.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced by a new instance on every GetData call. SaveData sends whatever ValidateData's
    ''' GetData call built last.
    ''' </summary>
    Private _currReportReqParms As IA1200RequestParms
    Public Property CurrReportReqParms() As IA1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As IA1200RequestParms)
            _currReportReqParms = value
        End Set
    End Property


#End Region

#Region "Required Interface Definitions"

    ''' <summary>
    ''' Resets every input. The warehouse comes from the global warehouse key, FY from the user's
    ''' year, and the dates are cleared via ClearDatesOnForm. All checkboxes and site boxes are
    ''' emptied, and the combos go to All / report only / date order. Any exception silently ends
    ''' the reset at that step, leaving later controls untouched.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = [__GlobalWarehouse].Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            txtIssueNoFrom.Clear()
            txtIssueNoTo.Clear()

            ' Clear the pending and approved flag checkboxes
            For Each ctrl As Control In grpIssue.Controls
                ' Exact type match, so a control derived from TELTANORCheckBox would not be
                ' cleared.
                If ctrl.GetType Is GetType(TELTANORCheckBox) Then
                    DirectCast(ctrl, TELTANORCheckBox).Checked = False
                End If
            Next


            ' Clear all the sites
            For i As Integer = 1 To 10
                ' Looks each box up by name. If a txtSite_n were missing, the lookup would give
                ' Nothing and the Clear call would throw, ending the reset here.
                DirectCast(grpSite.Controls("txtSite_" & i.ToString), TELTANORTextBox).Clear()
            Next


            ' Index 2 is "A - All". If the index actually changes,
            ' cmbSiteSelection_SelectedIndexChanged runs with requireSites False.
            cmbSiteSelection.SelectedIndex = 2
            cmbReportOptions.SelectedIndex = 0
            cmbReportSort.SelectedIndex = 0

            txtReportTitle.Focus()

        Catch ex As Exception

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
    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE)

    End Sub
    ''' <summary>
    ''' All status output goes through SSManager. The key-press handler passes Nothing here.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub
    ''' <summary>
    ''' Builds a fresh request from the controls. Warehouse, FY, title, dates and report type pass
    ''' through the Curr* properties into the constructor; everything else is set on the new object
    ''' afterwards. ValidateData calls this before its required-field checks, so the password dialog
    ''' can appear even when those checks then fail.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        ' Checked gives "1" and unchecked gives "2". IIf returns Object, which Option Strict Off
        ' lets VB convert to String.
        CurrReportType = IIf(chkPrintOutstanding.Checked, "1", "2")
        CurrStartDate = qdtStartDate.DateOnScreen
        CurrEndDate = qdtEndDate.DateOnScreen
        ' UserDiNo becomes Dist. SiteNumber keeps its "0000" default because it is not passed.
        CurrReportReqParms = New IA1200RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, _
                                                    CurrStartDate, CurrEndDate, CurrReportType)


        With CurrReportReqParms
            .ReportFlag = GetSelectedListItemTag(cmbReportOptions)

            Dim pv As frmIA1200Login.PasswordValidation = Nothing
            ' Only update mode (tag "2") asks for passwords. ValidateAllPasswords returns only
            ' after its modal dialog closes.
            If .ReportFlag = "2" Then
                ' Go validate passwords
                pv = ValidateAllPasswords()
            End If

            .IssueFrom = txtIssueNoFrom.Text
            .IssueTo = txtIssueNoTo.Text

            Dim ctrlNoPending As TELTANORCheckBox = Nothing
            Dim ctrlNoApproved As TELTANORCheckBox = Nothing
            ' Subtracting 1 maps a control suffix to an array slot: chkPending_1 goes to
            ' PendingFlags(0), and chkApproved_3 goes to ApprovedFlags(2).
            For i As Integer = 1 To 3
                ctrlNoPending = Nothing
                ctrlNoPending = DirectCast(grpIssue.Controls("chkPending_" & i.ToString), TELTANORCheckBox)
                .PendingFlags(i - 1) = ctrlNoPending.Checked

                ctrlNoApproved = Nothing
                ctrlNoApproved = DirectCast(grpIssue.Controls("chkApproved_" & i.ToString), TELTANORCheckBox)
                .ApprovedFlags(i - 1) = ctrlNoApproved.Checked

            Next

            .SiteSelection = GetSelectedListItemTag(cmbSiteSelection)
            Dim ctrlNoSite As TELTANORTextBox
            ' txtSite_1 goes to Sites(0), and txtSite_10 goes to Sites(9).
            For i As Integer = 1 To 10
                ctrlNoSite = DirectCast(grpSite.Controls("txtSite_" & i.ToString), TELTANORTextBox)
                .Sites(i - 1) = ctrlNoSite.Text
            Next

            .SortSelection = GetSelectedListItemTag(cmbReportSort)

            ' Without a password check (report-only mode), all three levels are sent as False.
            ' Otherwise each level takes RequestDic at keys 1 to 3, the levels that
            ' ValidateAllPasswords requested.
            If pv Is Nothing Then
                .L1Access = False
                .L2Access = False
                .L3Access = False
            Else
                .L1Access = pv.RequestDic(1)
                .L2Access = pv.RequestDic(2)
                .L3Access = pv.RequestDic(3)
            End If

        End With


    End Sub


    ''' <summary>
    ''' The argument is ignored; this simply rebuilds the request from the controls.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub
    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    ''' <summary>
    ''' ValidateData both checks the inputs and, through GetData, builds CurrReportReqParms. So
    ''' whenever a request is sent, it reflects the controls at that moment. The response replaces
    ''' CurrReportRequestResponse, its text goes to the status strip, and IsOK becomes the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False

        CurrReportRequestResponse = RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return (CurrReportRequestResponse.IsOK)

    End Function
    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function
    Public Overrides Sub SetFormMode()

    End Sub
    Public Overrides Sub SetFormMode(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
    ''' <summary>
    ''' Runs in stages: numeric widths on warehouse, FY, sites and issue numbers; blank sites
    ''' shuffled to the end; duplicate sites rejected; then GetData; then the required warehouse and
    ''' FY. A duplicate site returns before GetData, so no password dialog appears in that case.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' -----------------------------------------------------------
        ' Perform data validations before GetData is called.
        ' -----------------------------------------------------------
        ' 1st check the data types in each of these controls
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)
        ValidateNumericValues(txtFY, New EventArgs(), 2)


        For i As Integer = 1 To 10
            ValidateNumericValues(DirectCast(grpSite.Controls("txtSite_" & i.ToString), TELTANORTextBox), New EventArgs(), 4)
        Next

        ' Shuffle the blank entries to the end, if any
        ShuffleCodes(grpSite, txtSite_1, 10)
        If CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If

        ValidateNumericValues(txtIssueNoFrom, New EventArgs(), 6)
        ValidateNumericValues(txtIssueNoTo, New EventArgs(), 6)




        GetData()


        ' Once we know that the datatypes in the controls are okay, lets validate the data contained in them.
        With CurrReportReqParms

            ' Warehouse is required
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                ' VB's Trim turns Nothing or an all-space entry into an empty string, so spaces
                ' alone fail this check.
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            End If

            ' FY is required
            If String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the Fiscal year")
                txtFY.Focus()
                Return False
            End If

        End With


        Return True

    End Function
    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

#End Region

#Region "Control Level Event Handlers"

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Width 2 here, 6 for issue numbers and 4 for sites. These are the same widths ValidateData
    ''' uses, and for issues and sites they match the request layout.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub txtIssueNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIssueNoFrom.Validated, txtIssueNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Each site edit is validated, then the whole group is reshuffled so blank boxes stay after
    ''' the filled ones.
    ''' </summary>
    Private Sub txtSite_1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSite_10.Validated, _
        txtSite_9.Validated, txtSite_8.Validated, txtSite_7.Validated, txtSite_6.Validated, _
        txtSite_5.Validated, txtSite_4.Validated, txtSite_3.Validated, txtSite_2.Validated, txtSite_1.Validated
        ValidateNumericValues(sender, e, 4)
        ShuffleCodes(grpSite, txtSite_1, 10)
    End Sub

    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on a case-sensitive substring of the item's Name, and the first matching branch
    ''' wins. For example, tsbSubmitJob and tsmSubmitJob both contain "Submit", and tsmClose
    ''' contains "Close". A new item whose name contains an earlier keyword would be sent to that
    ''' branch, so item names and branch order must be kept in step. Senders that are not
    ''' ToolStripItems are ignored.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, _
        tsbUndoChanges.Click, tsbReset.Click, tsbPrintScreen.Click, tsbSubmitJob.Click, _
        tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click, _
        tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmUndoChanges.Click, tsmReset.Click, tsmPrintScreen.Click, tsmSubmitJob.Click
        ' -----------------------------------------------------------------------
        ' Main event handler for the toolbar buttons and menu items.
        ' -----------------------------------------------------------------------
        If sender Is Nothing Then Return
        Dim tsmi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsmi Is Nothing Then Return

        Dim itemName As String = tsmi.Name
        If itemName.Contains("Submit") Then
            SubmitJob(sender, e)

        ElseIf itemName.Contains("Status") Then
            ShowStatus("Client server activity")

        ElseIf itemName.Contains("JobScript") Then
            ' A response exists only after SaveData has made a request.
            If CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If

        ElseIf itemName.Contains("Retain") Then
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then
                tsmClearOnExit.Checked = False
            End If

        ElseIf itemName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then
                tsmRetainParameters.Checked = False
            End If

        ElseIf itemName.Contains("SaveReportPreset") Then
            ' Saving a preset unchecks clear-on-exit but leaves retain-parameters as it is.
            tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf itemName.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf itemName.Contains("Print") Then
            TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf itemName.Contains("Undo") Then
            ' Undo and Reset both just call ClearForm. The Undo items are hidden at load.
            ClearForm()
        ElseIf itemName.Contains("Reset") Then
            ClearForm()
        ElseIf itemName.Contains("Close") Then
            CloseForm(Me)
        End If

    End Sub
    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar twin. For example,
    ''' tsbSubmitJob is turned into the name tsmSubmitJob, which is then searched for in the
    ''' drop-down of every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, _
        tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Return
        Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim tsmName As String = "tsm" + tsb.Name.Substring(3) ' Truncate out the "tsb" and prepend "tsm"

        Dim currmItem As ToolStripMenuItem = Nothing
        ' A top-level item that is not a ToolStripMenuItem throws on the cast and is skipped.
        ' DropDownItems returns Nothing when the name is absent, which the IsNot Nothing check
        ' handles.
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                ' The assumption being made in the following line that menus will always drop down and never be
                ' a simple width-increasing ToolStripItem
                currmItem = DirectCast(DirectCast(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
            Catch ex As Exception

                Continue For

            End Try

            If currmItem IsNot Nothing Then
                currmItem.Enabled = tsb.Enabled
            End If

        Next
    End Sub
    ''' <summary>
    ''' Hides the undo button and menu item, so Reset is the visible way to call ClearForm from the
    ''' toolbar and menu.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmIA1200_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message by passing Nothing to
    ''' DisplayStatus.
    ''' </summary>
    Private Sub frmIA1200_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private _loginScreen As New frmIA1200Login
    ''' <summary>
    ''' For each level 1 to 3, makes that level's pending and approved checkboxes editable only when
    ''' RequestDic holds True for it. pv must not be Nothing, and it must hold keys 1 to 3.
    ''' </summary>
    Private Sub EnableDisableApprovalCheckBoxes(ByVal sender As Object, ByVal e As EventArgs, ByVal pv As frmIA1200Login.PasswordValidation)
        For i As Integer = 1 To 3
            ' Get the flag to see wheteher this level was validated
            Dim validationFlag As Boolean = pv.RequestDic(i)

            ' Locate the corresponding checkboxes
            Dim ctrlNoApproved As TELTANORCheckBox = DirectCast(grpIssue.Controls("chkApproved_" & i.ToString), TELTANORCheckBox)
            Dim ctrlNoPending As TELTANORCheckBox = DirectCast(grpIssue.Controls("chkPending_" & i.ToString), TELTANORCheckBox)

            ' Assign the editabilty of the controls based on validation
            ctrlNoApproved.Editable = validationFlag
            ctrlNoPending.Editable = validationFlag

        Next
    End Sub

    ''' <summary>
    ''' Requests levels 1, 2 and 3, passes the object to the login form and shows that form modally.
    ''' pv is returned only after the dialog closes, so GetData reads RequestDic only once the user
    ''' is finished with the dialog.
    ''' </summary>
    Private Function ValidateAllPasswords() As frmIA1200Login.PasswordValidation
        Dim pv As New frmIA1200Login.PasswordValidation
        With pv
            For i As Integer = 1 To 3
                .AddLevelRequest(i)
            Next
        End With

        With frmIA1200Login
            .ValidatePasswords(Me, EventArgs.Empty, pv, True)
            .ShowDialog()
        End With


        Return pv
    End Function

    ''' <summary>
    ''' Index 2 ("A - All") is the only choice for which requireSites is False. Include and Exclude
    ''' pass True to ClearTextBoxesInGroupBox for the site group.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim cmbSS As TELTANORComboBox = TryCast(sender, TELTANORComboBox)
            If cmbSS IsNot Nothing Then
                Dim requireSites As Boolean = (cmbSS.SelectedIndex <> 2)
                ClearTextBoxesInGroupBox(sender, e, grpSite, requireSites)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
