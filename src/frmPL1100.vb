' Windows form that collects pick-list report options, lays them out as a fixed-position request
' string and submits it through ReportLauncher. On construction it sets toolbar images, creates
' the status strip manager, fills the three option combos and applies defaults with ClearForm.
' When global preset saving is on, it then overlays saved presets. Submitting runs SaveData, which
' calls ValidateData, which calls GetData to copy the controls into a new PL1100RequestParms, so
' the request is rebuilt from the screen at each submit. The response is kept for the job script
' viewer. Two checkboxes keep at least one report list selected, and preset save and load must use
' the same tag keys.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports System.ComponentModel

Public Class frmPL1100
    Inherits VirtualReportForm

#Region "Member variables and consts here"
    ''' <summary>
    ''' Exposed through Caller, whose private setter means only this class can assign it.
    ''' </summary>
    Private _caller As Object
    ''' <summary>
    ''' Replaced by every GetData call and passed to ReportLauncher.RequestReport by SaveData; it
    ''' stays Nothing until the first validation runs.
    ''' </summary>
    Private _currReportReqParms As PL1100RequestParms
    ''' <summary>
    ''' Holds the last submit result; the job script menu item reads its JobNumber and
    ''' JobScriptInfo, and shows a message instead while it is Nothing.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    ''' <summary>
    ''' Warehouse, FY and title text are copied here in GetData just before the request object is
    ''' built from them.
    ''' </summary>
    Private _currWarehouse As String
    Private _currFY As String
    Private _currReportTitle As String = Nothing
#End Region

    ''' <summary>
    ''' Request record for this report: the public constructor fills the identifying fields, GetData
    ''' sets the option fields, and ToString writes them all out in a fixed order.
    ''' </summary>
    Public Class PL1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Used only as the StringBuilder's starting capacity in ToString; the length of the built
        ''' string comes from the appended pieces, not from this value.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' siteNumber defaults to four zeros, the same value as the _siteNumber initializer, so
        ''' leaving it out keeps that default.
        ''' </summary>
        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String, Optional siteNumber As String = "0000")
            ' Chaining to the private constructor runs the field initializers (stream file,
            ' template, site default, filler) before the arguments are assigned.
            Me.New()
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub
        ''' <summary>
        ''' Private, so outside code must use the constructor that takes the district, warehouse, FY
        ''' and title.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Fields are positional with no separators, so changing the order or width of any piece
        ''' moves every later field. Declared Overloads and bound to the interface member, so it is
        ''' reached through an IReportRequestParms or PL1100RequestParms reference; a call through a
        ''' plain Object reference gets Object.ToString instead.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim retStr As System.Text.StringBuilder = New System.Text.StringBuilder(PL1100RequestParms.SIZE)
            ' District goes to GetFixedLengthString with width 3 and '0' as the fill character;
            ' the text fields after it use a space fill.
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            retStr.Append(getFullYear(Me.FY))
            ' Site number is appended as it stands, with no width applied, so a value that is not
            ' four characters long shifts every later field.
            retStr.Append(Me.SiteNumber)
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            ' Substring(2, 2) takes the third and fourth characters of the full year, e.g. a
            ' four-digit year ending in 07 gives "07". A result shorter than four characters
            ' throws ArgumentOutOfRangeException.
            retStr.Append(getFullYear(Me.FY).Substring(2, 2))
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.PickListNumber, 6, " "c, True))
            ' Template is read-only and set to two spaces, so nothing in this class can change
            ' this slot.
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.Template, 2, " "c, True))
            ' Each Boolean option becomes a flag through BooleanToHPYesNo; SavePresets stores the
            ' checkbox states in the same flag form.
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.PrintSSPickList, False))
            ' SortBySS, SummarySubtotalsBy and SortByII carry the tag of the selected combo item,
            ' e.g. "2" when "2 - Site" is chosen.
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.SortBySS, 1, " "c, True))
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.SummarySubtotalsBy, 1, " "c, True))
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.PrintAddtlWHLocatorsSS, False))
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.PrintIIList, False))
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.ModifiedPLItemsOnly, False))
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.SortByII, 1, " "c, True))
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.PrintIssuesInSNOrder, False))
            retStr.Append(TalveVo.modGlobal.BooleanToHPYesNo(Me.PrintAddtlWHLocatorsII, False))
            retStr.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            ' The 3897-space filler closes the record and is never changed after initialisation.
            retStr.Append(_rfu)
            Return retStr.ToString
        End Function

#Region "Property Access methods here"
        ''' <summary>
        ''' Gets or sets the warehouse district number.
        ''' </summary>
        Public Property Dist As String

        Public Property ModifiedPLItemsOnly As Boolean
        Public Property PickListNumber As String
        Public Property PrintAddtlWHLocatorsII As Boolean
        Public Property PrintAddtlWHLocatorsSS As Boolean
        Public Property PrintIIList As Boolean
        Public Property PrintIssuesInSNOrder As Boolean
        Public Property PrintSSPickList As Boolean
        Public Property SortByII As String
        Public Property SortBySS As String
        Public Property SummarySubtotalsBy As String
        ''' <summary>
        ''' Read-only auto-property; its two spaces are the only value ToString ever writes for it.
        ''' </summary>
        ReadOnly Property Template As String = Space(2)
        Public Property WareHouse As String
        Public Property FY As String

        ''' <summary>
        ''' Starts as Nothing, but the public constructor always assigns the title passed to it.
        ''' </summary>
        Public Property ReportTitle As String = Nothing

        ''' <summary>
        ''' Backing field set to four zeros; GetData also passes four zeros explicitly.
        ''' </summary>
        Private _siteNumber As String = "0000"

        ''' <summary>
        ''' Default stream file name written into the 30-character slot; the StreamFile setter can
        ''' replace it before ToString runs.
        ''' </summary>
        Private _streamFile As String = "PL1100ST.!PJSTR.!PACT"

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


#End Region

        Private _rfu As String = Space(3897)

    End Class

    ''' <summary>
    ''' Both constructors run InitializeComponent before PeformStartupChores, because the startup
    ''' steps set images, items and values on designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub
    ''' <summary>
    ''' Order matters here. The status strip manager must exist before anything calls DisplayStatus,
    ''' and the combos need their items before ClearForm sets their indexes. Presets load last so
    ''' they overwrite the defaults ClearForm applied.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()       ' Set up toolbar and menu
        _SSManager = New TELTANORStatusStripManager(Me)
        modGlobal.ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerDropDown)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Help, TELTANOREnumerations.DATA_FORM_MODE.INPUT_MODE)
        Call PopulateSummarySubtotalsBy()
        Call PopulateSortBy()
        Me.ClearForm()

        ' At startup, presets are applied only when global preset saving is on; the retrieve
        ' preset button calls LoadPresets regardless.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            Call LoadPresets()
        End If
    End Sub

    Private Sub PopulateSummarySubtotalsBy()
        With Me.cmbSummarySubtotalsBy
            Call .Clear()
            .AddItem("1 - Route", "1")
            .AddItem("2 - Site", "2")
            .AddItem("3 - None", "3")
            ' Index 1 selects "2 - Site", the same default ClearForm sets and LoadPresets falls
            ' back to.
            .SelectedIndex = 1
        End With
    End Sub

    Private Sub PopulateSortBy()
        With Me.cmbSSSortBy
            Call .Clear()
            .AddItem("1 - Stock No", "1")
            .AddItem("2 - WH locator, Stock No", "2")
            ' The third item exists only when __IsQDBI is set, so a stored index of 2 is valid
            ' only in that case.
            If __IsQDBI Then
                .AddItem("3 - Route, Stop, Site", "3")
            End If
            .SelectedIndex = 0
        End With

        With Me.cmbIISortBy
            Call .Clear()
            ' Tags "1" to "4", not the list positions, are what GetData sends as SortByII.
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue No", "2")
            .AddItem("3 - Site, date", "3")
            .AddItem("4 - Site, issue", "4")
            .SelectedIndex = 0
        End With


    End Sub

#Region "Preset handler"
    ''' <summary>
    ''' Reads the tags saved under "PL1100", the user's district and "0001", then copies each one
    ''' onto its control. A missing tag falls back to the same default ClearForm applies.
    ''' </summary>
    Private Sub LoadPresets()
        ' On Error Resume Next stays in force for the whole method, but only GetBulkTags is
        ' checked. A later failing line, such as an index beyond a combo's items or a non-numeric
        ' value given to CInt, is skipped and the remaining controls still load.
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "PL1100", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            Me.txtPickListNumber.Text = __globalPreset.BulkTagsValue("pl", Nothing)
            ' The key is the control name without its first three characters, e.g. "cmbSSSortBy"
            ' gives "SSSortBy". Renaming the control therefore orphans saved values; SavePresets
            ' builds the same key.
            Me.cmbSSSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue(Me.cmbSSSortBy.Name.Substring(3), "0"))
            ' List indexes are stored, not item tags, so reordering the items changes what a saved
            ' preset selects.
            Me.cmbSummarySubtotalsBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbssb", "1"))
            Me.cmbIISortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue(Me.cmbIISortBy.Name.Substring(3), "0"))
            Me.chkPrintStockSummaryPickList.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("ssprint", "Y"))
            Me.chkSSPrintAddtlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw1print", "N"))
            ' Setting these fires the CheckedChanged handler, so a preset with both "ssprint" and
            ' "iiprint" as "N" cannot leave both unchecked. Clearing the first box checks the
            ' second; clearing the second then re-checks the first, ending with the stock summary
            ' list checked.
            Me.chkPrintIssueItemList.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("iiprint", "Y"))
            Me.chkModifiedPickListItemsOnly.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkmplio", "N"))
            Me.chkPrintIssuesInStockNumberOrder.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpiiso", "Y"))
            Me.chkIIPrintAddtlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw2print", "N"))
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            Me.txtWarehouse.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes every option under the keys LoadPresets reads, then saves them as one bulk entry
    ''' under "PL1100", the user's district and "0001". Any key added here needs a matching read
    ''' there.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("pl", Me.txtPickListNumber.Text, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue(Me.cmbSSSortBy.Name.Substring(3), Me.cmbSSSortBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbssb", Me.cmbSummarySubtotalsBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue(Me.cmbIISortBy.Name.Substring(3), Me.cmbIISortBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("ssprint", BooleanToHPYesNo(Me.chkPrintStockSummaryPickList.Checked, False), False)
        __globalPreset.AddBulkTagValue("aw1print", BooleanToHPYesNo(Me.chkSSPrintAddtlWHLocators.Checked, False), False)
        __globalPreset.AddBulkTagValue("iiprint", BooleanToHPYesNo(Me.chkPrintIssueItemList.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkmplio", BooleanToHPYesNo(Me.chkModifiedPickListItemsOnly.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkpiiso", BooleanToHPYesNo(Me.chkPrintIssuesInStockNumberOrder.Checked, False), False)
        __globalPreset.AddBulkTagValue("aw2print", BooleanToHPYesNo(Me.chkIIPrintAddtlWHLocators.Checked, False), False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "PL1100", TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
    End Sub

#End Region

#Region "Custom routined"
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        ' The button stays disabled while SaveData runs, and CentralEnabledChangedHandler mirrors
        ' that onto the menu item. An exception from SaveData propagates before the button is
        ' re-enabled.
        tsbSubmitJob.Enabled = False
        Me.DisplayStatus("Submitting report. Please wait...")
        Me.SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Initializes toolbar items and menu items.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        ' Menu items reuse the toolbar icons so each button and its menu item look alike.
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub
#End Region

#Region "Property Access methods here"
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    ''' <summary>
    ''' Sets or gets the proposed warehouse number selected for the session.
    ''' </summary>
    Public Property CurrWarehouse As String
        Get
            Return Me._currWarehouse
        End Get
        Set(value As String)
            Me._currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return Me._currFY
        End Get
        Set(value As String)
            Me._currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return Me._currReportTitle
        End Get
        Set(value As String)
            Me._currReportTitle = value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Created in PeformStartupChores; DisplayStatus goes through it, so a status message sent
    ''' before that point would reach Nothing.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' With a private setter, only GetData replaces the request object.
    ''' </summary>
    Public Property CurrReportReqParms As PL1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As PL1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Form method overrides here"
    ''' <summary>
    ''' The Try wraps every step, so an exception stops the remaining defaults without any message.
    ''' The index and checkbox defaults here must match the fallback values in LoadPresets.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            Me.txtReportTitle.Clear()
            Call ClearDatesOnForm(Me)
            Me.txtPickListNumber.Clear()
            ' Changing these checkboxes fires the CheckedChanged handler, which resets the tab
            ' stops of the matching section.
            Me.chkPrintStockSummaryPickList.Checked = True
            Me.cmbSummarySubtotalsBy.SelectedIndex = 1
            Me.cmbSSSortBy.SelectedIndex = 0
            Me.cmbIISortBy.SelectedIndex = 0
            Me.chkSSPrintAddtlWHLocators.Checked = False
            Me.chkPrintIssueItemList.Checked = True
            Me.chkModifiedPickListItemsOnly.Checked = False
            Me.chkPrintIssuesInStockNumberOrder.Checked = True
            Me.chkIIPrintAddtlWHLocators.Checked = False
            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Return Nothing in a Boolean function yields False, so a delete is never reported as done.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean

        Return Nothing
    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean
        Return Nothing
    End Function

    Public Overrides Sub DisplayData()
    End Sub

    Public Overrides Sub DisplayData(data As Object)
    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Builds a new PL1100RequestParms on each call rather than reusing the last one. The district
    ''' comes from TELTANORClass.UserDiNo and the site is fixed at "0000".
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = Me.txtWarehouse.Text
        CurrFY = Me.txtFY.Text
        CurrReportTitle = Me.txtReportTitle.Text
        CurrReportReqParms = New PL1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, "0000")
        With CurrReportReqParms
            .PickListNumber = Me.txtPickListNumber.Text
            .PrintSSPickList = Me.chkPrintStockSummaryPickList.Checked
            .SortBySS = CStr(modGlobal.GetSelectedListItemTag(cmbSSSortBy))
            .SummarySubtotalsBy = CStr(modGlobal.GetSelectedListItemTag(cmbSummarySubtotalsBy))
            .PrintAddtlWHLocatorsSS = Me.chkSSPrintAddtlWHLocators.Checked
            .PrintIIList = Me.chkPrintIssueItemList.Checked
            .ModifiedPLItemsOnly = Me.chkModifiedPickListItemsOnly.Checked
            .SortByII = CStr(modGlobal.GetSelectedListItemTag(Me.cmbIISortBy))
            .PrintIssuesInSNOrder = Me.chkPrintIssuesInStockNumberOrder.Checked
            .PrintAddtlWHLocatorsII = Me.chkIIPrintAddtlWHLocators.Checked
        End With
    End Sub

    Public Overrides Sub GetData(parms As Object)
        Me.GetData()
    End Sub

    ''' <summary>
    ''' The empty getter returns the default Color, and assigned values are discarded.
    ''' </summary>
    Public Overrides Property HatchColor As Color
        Get

        End Get
        Set(value As Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData also runs GetData, so CurrReportReqParms matches the screen before it is sent.
    ''' On a failed check nothing is sent and the previous response is kept.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then Return False
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        ' The response text goes to the status strip whether or not IsOK is true.
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(data As Object) As Boolean
        Return Me.SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Function ValidateData() As Boolean
        ' The numeric checks use the same widths as the Validated handlers (2, 2 and 6) and run
        ' before GetData reads the text.
        ValidateNumericValues(Me.txtWarehouse, New System.EventArgs, 2)
        ValidateNumericValues(Me.txtFY, New System.EventArgs, 2)
        ValidateNumericValues(Me.txtPickListNumber, New System.EventArgs, 6)
        Call GetData()
        With CurrReportReqParms
            ' Trim turns Nothing into an empty string, so a missing or all-blank value fails here.
            ' Fields are checked in the order warehouse, FY, pick list; the first empty one gets
            ' the message and focus.
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the FY")
                Me.txtFY.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Trim(.PickListNumber)) Then
                DisplayStatus("Please enter the pick list number")
                Me.txtPickListNumber.Focus()
                Return False
            End If
        End With
        Return True
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return Me.ValidateData
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Handles check changed events of modality checkboxes.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub chkPrintStockSummaryPickList_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrintStockSummaryPickList.CheckedChanged, chkPrintIssueItemList.CheckedChanged
        Dim chk As TELTANORSystem.GUI.Controls.TELTANORCheckBox
        chk = CType(sender, TELTANORSystem.GUI.Controls.TELTANORCheckBox)
        ' Only TabStop changes; the section controls stay enabled and clickable.
        If chk.Checked Then
            If chk Is Me.chkPrintStockSummaryPickList Then
                Me.cmbSSSortBy.TabStop = True
                Me.cmbSummarySubtotalsBy.TabStop = True
                Me.chkSSPrintAddtlWHLocators.TabStop = True
            Else
                Me.cmbIISortBy.TabStop = True
                Me.chkModifiedPickListItemsOnly.TabStop = True
                Me.chkPrintIssuesInStockNumberOrder.TabStop = True
                Me.chkIIPrintAddtlWHLocators.TabStop = True
            End If
        Else
            If chk Is Me.chkPrintStockSummaryPickList Then
                Me.cmbSSSortBy.TabStop = False
                Me.cmbSummarySubtotalsBy.TabStop = False
                Me.chkSSPrintAddtlWHLocators.TabStop = False
                Me.cmbIISortBy.TabStop = True
                Me.chkModifiedPickListItemsOnly.TabStop = True
                Me.chkPrintIssuesInStockNumberOrder.TabStop = True
                Me.chkIIPrintAddtlWHLocators.TabStop = True

                ' Setting the other box re-enters this handler through its checked branch, which
                ' only sets the same tab stops again, so the two boxes never bounce back and
                ' forth.
                Me.chkPrintIssueItemList.Checked = True
                Me.chkPrintIssueItemList.Focus()
            Else
                Me.cmbSSSortBy.TabStop = True
                Me.cmbSummarySubtotalsBy.TabStop = True
                Me.chkSSPrintAddtlWHLocators.TabStop = True
                Me.cmbIISortBy.TabStop = False
                Me.chkModifiedPickListItemsOnly.TabStop = False
                Me.chkPrintIssuesInStockNumberOrder.TabStop = False
                Me.chkIIPrintAddtlWHLocators.TabStop = False

                Me.chkPrintStockSummaryPickList.Checked = True
                Me.chkPrintStockSummaryPickList.Focus()

            End If

        End If
    End Sub


    ''' <summary>
    ''' Shared by warehouse and FY with width 2; the pick list handler below uses 6. ValidateData
    ''' repeats these calls before submitting.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub txtStockNumber_Validated(sender As Object, e As EventArgs) Handles txtPickListNumber.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            ' Focus moves to the tool strip as soon as the pointer enters it; any exception from
            ' that is ignored.
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles clicks on toolbar and menu items.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As EventArgs) Handles _
        tsbRetrieveReportPreset.Click, tsmRetrieveReportPreset.Click,
        tsbSaveReportPreset.Click, tsmSaveReportPreset.Click,
        tsbPrintScreen.Click, tsmPrintScreen.Click,
        tsbUndoChanges.Click, tsmUndoChanges.Click,
        tsbReset.Click, tsmReset.Click,
        tsbSubmitJob.Click, tsmSubmitJob.Click,
        tsmShowStatus.Click, tsmViewJobScript.Click,
        tsmRetainParameters.Click, tsmClose.Click,
        tsmClearOnExit.Click

        ' Items are routed by substrings of their names through Select Case True, and the first
        ' matching Case wins. A new or renamed item whose name contains an earlier substring, such
        ' as "Submit", goes to that branch.
        If sender Is Nothing Then Exit Sub

        Dim temp As ToolStripItem = TryCast(sender, ToolStripItem)
        If temp Is Nothing Then Exit Sub

        Dim tempName As String = temp.Name
        Select Case True
            Case tempName.Contains("Submit")
                Call SubmitJob(sender, e)
            Case tempName.Contains("Status")
                Call TELTANORGlobal.ShowStatus("Client server activity")
            Case tempName.Contains("JobScript")
                ' A response exists only after at least one SaveData call has reached
                ' ReportLauncher.
                If Me.CurrReportRequestResponse IsNot Nothing Then
                    My.Forms.frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If
            Case tempName.Contains("Retain")
                ' Retain and ClearOnExit exclude each other: turning one on turns the other off,
                ' and both may be off.
                Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
                If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
            Case tempName.Contains("ClearOnExit")
                Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
                If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
            Case tempName.Contains("SaveReportPreset")
                ' Saving a preset switches ClearOnExit off before the tags are stored.
                Me.tsmClearOnExit.Checked = False
                Call SavePresets()
            Case tempName.Contains("RetrieveReportPreset")
                Call LoadPresets()
            Case tempName.Contains("Print")
                Call TELTANORFormPrinter.PrintForm(Me, True, True)
            ' Undo and Reset both restore the ClearForm defaults; Form_Load hides the undo items.
            Case tempName.Contains("Undo")
                Call ClearForm()
            Case tempName.Contains("Reset")
                Call ClearForm()
            Case tempName.Contains("Close")
                Me.CloseForm(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Handles activation/deactivation of tool strip buttons. Simulates the same action on
    ''' the respective menu items.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _
        tsbSubmitJob.EnabledChanged,
        tsbRetrieveReportPreset.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged,
        tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim temp As ToolStripButton = CType(sender, ToolStripButton)
        ' The menu item name is the button name with "tsb" swapped for "tsm", e.g. "tsbSubmitJob"
        ' becomes "tsmSubmitJob".
        Dim tempName As String = "tsm" + temp.Name.Substring(3)
        Dim menuItem As ToolStripMenuItem = Nothing

        ' Every top-level menu is searched, and each match found is updated. The string indexer
        ' returns Nothing when no item has that name. A top-level item that is not a
        ' ToolStripMenuItem throws on the cast and is skipped.
        For i As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                menuItem = DirectCast(DirectCast(Me.MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(tempName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If menuItem IsNot Nothing Then menuItem.Enabled = temp.Enabled
        Next
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Undo items are hidden on load but stay wired to ClearForm in CentralClickHandler.
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPL1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmPL1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any key press reaching the form clears the status message; errors from that are
            ' ignored.
            Call DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
