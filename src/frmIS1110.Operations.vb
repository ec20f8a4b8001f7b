' Gathers the inputs of a report request form, checks them and packs them into one fixed-width
' parameter string that is sent through ReportLauncher. The inputs are a warehouse, a fiscal year,
' up to 28 pick lists, up to 10 sites and 10 routes, sort choices and print flags. SaveData calls
' ValidateData, which normalizes and checks the text boxes and then calls GetData to build a fresh
' IS1110RequestParms from the controls. SaveData passes that object to
' ReportLauncher.RequestReport and keeps the response for the status strip and the job script
' viewer. The listed toolbar buttons and menu items all go through CentralClickHandler, and each
' button's enabled state is copied onto the menu item with the same suffix.
#Region "Imports statements"

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORAuditing

Imports TELTANORSystem.VirtualReportForm

Imports modGlobal
#End Region

Partial Public Class frmIS1110
    Inherits VirtualReportForm

#Region "Private methods"

    ''' <summary>
    ''' Each button and its matching menu item get the same icon key, so the toolbar and menu look
    ''' alike. The tooltips only name the keyboard shortcuts; this method binds no keys.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        ''' Set images/tooltips for buttons
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"
        ''' Set images for menus
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub
#End Region

#Region "Public properties"
    ''' <summary>
    ''' Set by SaveData after each submission and read by the JobScript branch of
    ''' CentralClickHandler. It stays Nothing until the first submit, which is why that branch shows
    ''' "No jobs available" instead of opening the viewer.
    ''' </summary>
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the raw text of txtWarehouse, copied in GetData before the request object is built.
    ''' </summary>
    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal Value As String)
            _currWarehouse = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the raw text of txtFY. IS1110RequestParms.ToString later turns it into both a full
    ''' year and a two-character year.
    ''' </summary>
    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property
    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal Value As String)
            _currReportTitle = Value
        End Set
    End Property
    ''' <summary>
    ''' Only code inside the class can set this, because the setter is private.
    ''' </summary>
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
    ''' <summary>
    ''' Used by DisplayStatus, so every status message on this form goes to this status strip
    ''' manager.
    ''' </summary>
    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    Partial Public Class IS1110RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Outside code cannot construct the object without arguments, so every caller must supply
        ''' district, warehouse, year and title.
        ''' </summary>
        Private Sub New()
            ''' Nothing here...
        End Sub
        ''' <summary>
        ''' siteNumber defaults to "0000", the same as the field initializer. ToString appends it
        ''' with no padding, so it must be exactly four characters or every later field shifts.
        ''' </summary>
        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String, _
                       Optional siteNumber As String = "0000")
            ' Dist and WareHouse are stored as given here. Their padding to three and two
            ' characters happens only when ToString builds the record.
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub
        ''' <summary>
        ''' Builds the request record by appending fields in a fixed order with fixed widths. Field
        ''' order and widths are the contract, so moving or resizing any field shifts every field
        ''' after it. Dist is padded to width 3 with '0', and the text fields are padded with spaces
        ''' to their widths: stream file 30, warehouse 2, template 2, each pick list 6, each site or
        ''' route 4, report title 30.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE only sets the StringBuilder's starting capacity. The builder still grows if the
            ' appended fields are longer than that.
            Dim reqParms As New StringBuilder(SIZE)
            With reqParms
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))
                ' Takes the characters at index 2 and 3 of the full year as a two-character year.
                ' Substring throws if getFullYear returns fewer than four characters.
                .Append(getFullYear(FY).Substring(2, 2))
                .Append(CoreRoutines.GetFixedLengthString(Template, 2, " "c, True))
                ' Always writes 28 slots of 6 characters, which is 168 characters. PickLists must
                ' therefore hold at least 28 entries, or this loop throws
                ' IndexOutOfRangeException. The Sites and Routes loops below need 10 entries each
                ' and write 40 characters apiece.
                For i As Integer = 0 To 27
                    .Append(CoreRoutines.GetFixedLengthString(PickLists(i), 6, " "c, True))
                Next
                .Append(CoreRoutines.GetFixedLengthString(SiteSelection, 1, " "c, True))
                For i As Integer = 0 To 9
                    .Append(CoreRoutines.GetFixedLengthString(Sites(i), 4, " "c, True))
                Next
                .Append(CoreRoutines.GetFixedLengthString(RouteSelection, 1, " "c, True))
                For i As Integer = 0 To 9
                    .Append(CoreRoutines.GetFixedLengthString(Routes(i), 4, " "c, True))
                Next
                ' A zero date is written as six spaces. This keeps the block the same width as the
                ' MMDDYY form, so the title after it stays at the same offset.
                If Not isZeroDate(FillDate) Then
                    .Append(getMMDDYYDateFromDate(FillDate))
                Else
                    .Append(Space(6))
                End If
                .Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
                ' The print flags are written through BooleanToHPYesNo, with the delivery-slip
                ' sort code placed right after the delivery-slip flag. The order follows the DS
                ' section first and then the routing report section.
                .Append(BooleanToHPYesNo(PrintDeliverySlips, False))
                .Append(CoreRoutines.GetFixedLengthString(SortByDS, 1, " "c, True))
                .Append(BooleanToHPYesNo(PrintAWHLDS, False))
                .Append(BooleanToHPYesNo(PrintDL, False))
                .Append(BooleanToHPYesNo(PrintAODSlips, False))
                .Append(BooleanToHPYesNo(PrintUPWHL, False))
                .Append(BooleanToHPYesNo(PrintOSBI, False))
                .Append(BooleanToHPYesNo(TotalsBySD, False))
                .Append(BooleanToHPYesNo(PrintRoutingReport, False))
                .Append(CoreRoutines.GetFixedLengthString(SortByRR, 1, " "c, True))
                .Append(BooleanToHPYesNo(PrintAWHLRR, False))
                ' Trailing filler of 3656 spaces finishes the record.
                .Append(_rfu)
            End With
            Return reqParms.ToString
        End Function
        ''' <summary>
        ''' Starting capacity for the StringBuilder in ToString; it does not limit the record's
        ''' length.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
        Private _dist As String
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal Value As String)
                _dist = Value
            End Set
        End Property
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' The same stream file name goes into every request. It is padded to 30 characters in
        ''' ToString.
        ''' </summary>
        Private _streamFile As String = "IS1110ST.!PJSTR.!PACT" ' Fixed stream file for the report
        Private _wareHouse As String
        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal Value As String)
                _wareHouse = Value
            End Set
        End Property
        Private _reportTitle As String = Nothing
        ''' <summary>
        ''' Two spaces with no setter, so the template field stays blank unless the field is changed
        ''' inside the class.
        ''' </summary>
        Private _template As String = Space(2)
        ReadOnly Property Template() As String
            Get
                Return _template
            End Get
        End Property
        ''' <summary>
        ''' Sized for 28 entries to match the ToString loop. The elements start as Nothing until
        ''' GetData copies in the text of txtPickList_1 to txtPickList_28.
        ''' </summary>
        Private _pickLists As String() = New String(27) {} ' Up to 28
        Public Property PickLists() As String()
            Get
                Return _pickLists
            End Get
            Set(ByVal Value As String())
                _pickLists = Value
            End Set
        End Property
        ''' <summary>
        ''' GetData fills this from the Tag of the selected cmbSiteSelection item, and ToString
        ''' writes it as one character.
        ''' </summary>
        Private _siteSelection As String ' Radiobutton selection then checkbox (Specifies for Delivery slips only)
        Public Property SiteSelection() As String
            Get
                Return _siteSelection
            End Get
            Set(ByVal Value As String)
                _siteSelection = Value
            End Set
        End Property
        ''' <summary>
        ''' Sized for 10 entries so ToString's 0 To 9 loop does not overrun. GetData maps
        ''' txtSite_1..txtSite_10 to indices 0..9.
        ''' </summary>
        Private _sites As String() = New String(9) {} ' Up to 10
        Public Property Sites() As String()
            Get
                Return _sites
            End Get
            Set(ByVal Value As String())
                _sites = Value
            End Set
        End Property
        ''' <summary>
        ''' Filled from the Tag of the selected cmbRouteSelection item and written as one character.
        ''' </summary>
        Private _routeSelection As String ' Radiobuttion selection then checkbox (Specifies for Delivery slips only)
        Property RouteSelection() As String
            Get
                Return _routeSelection
            End Get
            Set(ByVal Value As String)
                _routeSelection = Value
            End Set
        End Property
        ''' <summary>
        ''' Ten route entries, filled from txtRoute_1..txtRoute_10 at indices 0..9.
        ''' </summary>
        Private _routes As String() = New String(9) {} 'Upt to 10
        Public Property Routes() As String()
            Get
                Return _routes
            End Get
            Set(ByVal Value As String())
                _routes = Value
            End Set
        End Property
        ''' <summary>
        ''' Holds the default Date until GetData copies qdtFillDate.DateOnScreen. ToString tests it
        ''' with isZeroDate before formatting.
        ''' </summary>
        Private _fillDate As Date
        Public Property FillDate() As Date
            Get
                Return _fillDate
            End Get
            Set(ByVal Value As Date)
                _fillDate = Value
            End Set
        End Property
        Private _printDeliverySlips As Boolean
        Public Property PrintDeliverySlips() As Boolean
            Get
                Return _printDeliverySlips
            End Get
            Set(ByVal Value As Boolean)
                _printDeliverySlips = Value
            End Set
        End Property
        ''' <summary>
        ''' Filled from the Tag of cmbSortByDS and written as one character after the delivery-slip
        ''' flag.
        ''' </summary>
        Private _sortByDS As String
        ''' 
        ''' NOTE: The following booleans relate only to the delivery slips printing (e.g., Specified in DS section)
        ''' Report includes also RR and DL always. A field exists wether to generate that report section and it should
        ''' be set to N here even if there are no prints...
        ''' <summary>
        ''' Order field selection followed by sort order for each field 
        ''' </summary>
        ''' <remarks></remarks>
        Public Property SortByDS() As String
            Get
                Return _sortByDS
            End Get
            Set(ByVal Value As String)
                _sortByDS = Value
            End Set
        End Property
        Private _printAWHLDS As Boolean
        Public Property PrintAWHLDS() As Boolean
            Get
                Return _printAWHLDS
            End Get
            Set(ByVal Value As Boolean)
                _printAWHLDS = Value
            End Set
        End Property
        Private _printAODSlips As Boolean
        Public Property PrintAODSlips() As Boolean
            Get
                Return _printAODSlips
            End Get
            Set(ByVal Value As Boolean)
                _printAODSlips = Value
            End Set
        End Property
        Private _printOSBI As Boolean
        Public Property PrintOSBI() As Boolean
            Get
                Return _printOSBI
            End Get
            Set(ByVal Value As Boolean)
                _printOSBI = Value
            End Set
        End Property
        Private _printDL As Boolean
        Public Property PrintDL() As Boolean
            Get
                Return _printDL
            End Get
            Set(ByVal Value As Boolean)
                _printDL = Value
            End Set
        End Property
        Private _printUPWHL As Boolean
        Public Property PrintUPWHL() As Boolean
            Get
                Return _printUPWHL
            End Get
            Set(ByVal Value As Boolean)
                _printUPWHL = Value
            End Set
        End Property
        Private _totalsBySD As Boolean
        Public Property TotalsBySD() As Boolean
            Get
                Return _totalsBySD
            End Get
            Set(ByVal Value As Boolean)
                _totalsBySD = Value
            End Set
        End Property
        Private _printRoutingReport As Boolean
        Public Property PrintRoutingReport() As Boolean
            Get
                Return _printRoutingReport
            End Get
            Set(ByVal Value As Boolean)
                _printRoutingReport = Value
            End Set
        End Property
        ''' <summary>
        ''' Filled from the Tag of cmbSortByRR and written as one character after the routing report
        ''' flag.
        ''' </summary>
        Private _sortByRR As String
        Public Property SortByRR() As String
            Get
                Return _sortByRR
            End Get
            Set(ByVal Value As String)
                _sortByRR = Value
            End Set
        End Property
        Private _printAWHLRR As Boolean
        Public Property PrintAWHLRR() As Boolean
            Get
                Return _printAWHLRR
            End Get
            Set(ByVal Value As Boolean)
                _printAWHLRR = Value
            End Set
        End Property
        ''' <summary>
        ''' Filler that ToString appends last, after all the real fields.
        ''' </summary>
        Private _rfu As String = Space(3656)
    End Class
    ''' <summary>
    ''' GetData replaces this with a new instance every time, so no values carry over from an
    ''' earlier submission.
    ''' </summary>
    Public Property CurrReportReqParms As IS1110RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal Value As IS1110RequestParms)
            _currReportReqParms = Value
        End Set
    End Property
#End Region

#Region "Public methods"

    ''' <summary>
    ''' Restores the defaults: the global warehouse, the user's year, empty title, dates and code
    ''' boxes, preset combo indices and print flags. Any exception is swallowed, so a failure midway
    ''' leaves the form partly reset with no message.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            ' The warehouse comes from the key of the global warehouse and the fiscal year from
            ' TELTANORClass.UserYear.
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            ' Index 2 is the choice that cmbSiteSelection_SelectedIndexChanged treats as "not
            ' specified". Changing the index to 2 therefore also fires that handler for the site
            ' and route panels.
            cmbSiteSelection.SelectedIndex = 2
            cmbRouteSelection.SelectedIndex = 2
            ' Boxes are found by name, txtPickList_1 to txtPickList_28. If a name is not found,
            ' the lookup gives Nothing and Clear throws; the Catch below then skips the rest of
            ' the reset.
            For i = 1 To 28
                CType(grpPickList.Controls("txtPickList_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()
            Next
            For i As Integer = 1 To 10
                CType(grpSite.Controls("txtSite_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()
                CType(grpRoute.Controls("txtRoute_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()
            Next
            ' Default sort choices are index 3 for delivery slips and index 0 for the routing
            ' report.
            cmbSortByDS.SelectedIndex = 3
            cmbSortByRR.SelectedIndex = 0
            ' Changing chkPrintDS or chkPrintRR here fires chkPrintDS_CheckedChanged, which
            ' adjusts tab stops for the checked section.
            chkPrintDS.Checked = True
            chkPrintAWHLDS.Checked = False
            chkPrintAWHLRR.Checked = False
            chkPrintDL.Checked = True
            chkPrintAODS.Checked = False
            chkPrintUPWHL.Checked = False
            chkPrintOSBI.Checked = True
            chkTotalsBySD.Checked = False
            chkPrintRR.Checked = True
            ' Puts the cursor in the first pick list box, the one field that ValidateData requires
            ' among the code boxes.
            txtPickList_1.Focus()
        Catch ex As Exception
            ' NO-OP
        End Try
    End Sub
    ''' <summary>
    ''' Closing routine
    ''' </summary>
    ''' <remarks>Overloaded version which takes as input the caller form.
    ''' This must be part of the calling chain; e.g., clicking a tab of the MDI parent form
    ''' calls its click routine (handler) which in turn calls this one passing "call stack" 
    ''' information.</remarks>
    Public Overrides Sub CloseForm()
        ' Closes the form directly; the overload below ignores its caller argument and does the
        ' same.
        Me.Close()
    End Sub
    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Has no Return statement, so VB returns the default False. The overload below behaves the
    ''' same way.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        ' NO-OP - Not needed, but needs to be overriden because inherited
    End Function
    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        ' NO-OP - Not needed, but needs to be overriden because inherited
    End Function
    Public Overrides Sub DisplayData()
        '''
        ''' NO-OP - There is NO original data. It's a report form!
        '''
    End Sub
    Public Overrides Sub DisplayData(ByVal data As Object)
        '''
        ''' NO-OP - There is NO original data. It's a report form!
        '''
    End Sub
    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        '''
        ''' NO-OP - There is NO original data. It's a report form!
        '''
    End Sub
    ''' <summary>
    ''' Sends the text to the status strip manager. The KeyPress handler passes Nothing here so the
    ''' old message goes away as soon as the user types.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub
    ''' <summary>
    ''' Rebuilds CurrReportReqParms from the current control values. The district comes from
    ''' TELTANORClass.UserDiNo and the site number is fixed at "0000". ValidateData calls this
    ''' before its required-field checks, so SaveData always sends what is on screen at that moment.
    ''' </summary>
    Public Overrides Sub GetData()

        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        ' The Curr* properties are set first and then passed to the constructor. The form's
        ' properties and the request object start with the same warehouse, year and title.
        CurrReportReqParms = New IS1110RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, "0000")
        ''' Set pick lists
        With CurrReportReqParms
            For i As Integer = 1 To 28
                ' Control names start at 1 and array indices at 0, so txtPickList_5, for example,
                ' goes to PickLists(4).
                .PickLists(i - 1) = CType(grpPickList.Controls("txtPickList_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Text
            Next
            ' The one-character code comes from the selected item's Tag, not from its displayed
            ' text.
            .SiteSelection = GetSelectedListItemTag(cmbSiteSelection)
            .RouteSelection = GetSelectedListItemTag(cmbRouteSelection)
            For i As Integer = 1 To 10
                .Sites(i - 1) = CType(grpSite.Controls("txtSite_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Text
                .Routes(i - 1) = CType(grpRoute.Controls("txtRoute_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Text
            Next
            .PrintDeliverySlips = chkPrintDS.Checked
            .SortByDS = GetSelectedListItemTag(cmbSortByDS)
            .PrintAWHLDS = chkPrintAWHLDS.Checked
            .PrintAODSlips = chkPrintAODS.Checked
            .PrintOSBI = chkPrintOSBI.Checked
            .PrintDL = chkPrintDL.Checked
            .PrintUPWHL = chkPrintUPWHL.Checked
            .TotalsBySD = chkTotalsBySD.Checked
            .PrintRoutingReport = chkPrintRR.Checked
            .SortByRR = GetSelectedListItemTag(cmbSortByRR)
            .PrintAWHLRR = chkPrintAWHLRR.Checked
            ' If no fill date is entered, ToString writes six spaces only when isZeroDate accepts
            ' this value.
            .FillDate = qdtFillDate.DateOnScreen
        End With
    End Sub
    ''' <summary>
    ''' Ignores parms and reads from the controls, like the overload without arguments.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub
    ''' <summary>
    ''' The getter returns Nothing, which is the default Color, and the setter discards the value.
    ''' </summary>
    Public Overrides Property HatchColor As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Color)
        End Set
    End Property
    ''' <summary>
    ''' Submits only after validation passes. If validation fails, the earlier
    ''' CurrReportRequestResponse stays in place and False is returned.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then Return False
        ' CurrReportReqParms is current here because ValidateData has just called GetData. The
        ' request goes over the shared socket proxy held by EntryPoint.
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        ' The response's text is shown in the status strip, and its IsOK result becomes the return
        ' value.
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function
    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function
    Public Overrides Sub SetFormMode()
        '''
        ''' NO-OP: There is no original data to react to mode change and this is a report form
        '''
    End Sub
    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        '''
        ''' NO-OP: There is no original data to react to mode change and this is a report form
        '''
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: numeric checks, then shuffle and duplicate checks for sites, routes
    ''' and pick lists in turn, then GetData, then the required fields. The first failure sets a
    ''' status message and returns False, so later groups are not checked.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Series of checks here because all these fields are numeric
        VirtualReportForm.ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ' Warehouse and year get the extra argument 2. The site, route and pick list boxes are
        ' checked without it.
        VirtualReportForm.ValidateNumericValues(txtFY, New EventArgs, 2)
        For i = 1 To 10
            VirtualReportForm.ValidateNumericValues(CType(grpSite.Controls("txtSite_" & i.ToString),  _
            TELTANORSystem.GUI.Controls.TELTANORTextBox), New EventArgs)
            VirtualReportForm.ValidateNumericValues(CType(grpRoute.Controls("txtRoute_" & i.ToString),  _
            TELTANORSystem.GUI.Controls.TELTANORTextBox), New EventArgs)
        Next
        ''' Check for duplicates
        VirtualReportForm.ShuffleCodes(grpSite, txtSite_1, 10)
        ' Stops at the first group with duplicates. Routes and pick lists are not checked when the
        ' sites already fail.
        If VirtualReportForm.CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If
        VirtualReportForm.ShuffleCodes(grpRoute, txtRoute_1, 10)
        If VirtualReportForm.CheckDuplicateCodes(grpRoute, txtRoute_1, 10) Then
            DisplayStatus("Duplicate Route codes found")
            Return False
        End If
        ' First shuffle codes which reside in contiguous  
        ' containers
        For i = 1 To 28
            VirtualReportForm.ValidateNumericValues(CType(grpPickList.Controls("txtPickList_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox), New EventArgs)
        Next
        VirtualReportForm.ShuffleCodes(grpPickList, txtPickList_1, 28)
        If VirtualReportForm.CheckDuplicateCodes(grpPickList, txtPickList_1, 28) Then
            DisplayStatus("Duplicate Picklist codes found")
            Return False
        End If
        ' Builds the request object here, so the required-field checks below read the same values
        ' that SaveData will send.
        GetData()
        With CurrReportReqParms
            ' Trimming first means a warehouse of only spaces is rejected the same way as an empty
            ' one.
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the Fiscal year")
                txtFY.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(txtPickList_1.Text)) Then
                DisplayStatus("At least one Picklist number is required")
                txtPickList_1.Focus()
                Return False
            End If
        End With
        Return True
    End Function
    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function
    ''' <summary>
    ''' Writes the text straight into lblReportInfo on this form.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Event procedures"

    ''' <summary>
    ''' Shared by txtWarehouse and txtFY, which both use the extra argument 2, the same as in
    ''' ValidateData.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        VirtualReportForm.ValidateNumericValues(sender, e, 2)
    End Sub
    ''' <summary>
    ''' Shared by all site, route and pick list boxes. The group to shuffle is picked by a substring
    ''' of the sender's name, so a new box must follow the txtSite_ or txtRoute_ naming or it will
    ''' be shuffled as a pick list.
    ''' </summary>
    Private Sub txtPickList_1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSite_1.Validated, _
    txtSite_2.Validated, txtSite_3.Validated, txtSite_4.Validated, txtSite_5.Validated, txtSite_6.Validated, _
    txtSite_7.Validated, txtSite_8.Validated, txtSite_9.Validated, txtSite_10.Validated, txtRoute_1.Validated, _
    txtRoute_2.Validated, txtRoute_3.Validated, txtRoute_4.Validated, txtRoute_5.Validated, _
    txtRoute_6.Validated, txtRoute_7.Validated, txtRoute_8.Validated, txtRoute_9.Validated, _
    txtRoute_10.Validated, txtPickList_1.Validated, _
    txtPickList_2.Validated, txtPickList_3.Validated, txtPickList_4.Validated, txtPickList_5.Validated, _
    txtPickList_6.Validated, txtPickList_7.Validated, txtPickList_8.Validated, txtPickList_9.Validated, _
    txtPickList_10.Validated, txtPickList_11.Validated, txtPickList_12.Validated, txtPickList_13.Validated, _
    txtPickList_14.Validated, txtPickList_15.Validated, txtPickList_16.Validated, txtPickList_17.Validated, _
    txtPickList_18.Validated, txtPickList_19.Validated, txtPickList_20.Validated, txtPickList_21.Validated, _
    txtPickList_22.Validated, txtPickList_23.Validated, txtPickList_24.Validated, txtPickList_25.Validated, _
    txtPickList_26.Validated, txtPickList_27.Validated, txtPickList_28.Validated

        ' Runs the numeric check on the edited box before the whole group is shuffled.
        VirtualReportForm.ValidateNumericValues(sender, e)  ' Initial check
        Dim ctlName As String = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox).Name
        If ctlName.Contains("txtSite") Then
            VirtualReportForm.ShuffleCodes(grpSite, txtSite_1, 10)
        ElseIf ctlName.Contains("txtRoute") Then
            VirtualReportForm.ShuffleCodes(grpRoute, txtRoute_1, 10)
        Else
            VirtualReportForm.ShuffleCodes(grpPickList, txtPickList_1, 28)
        End If
    End Sub
    ''' <summary>
    ''' Keeps at least one of the delivery-slip and routing-report sections selected and gives tab
    ''' stops only to the controls of the checked sections. For example, if the user unchecks
    ''' chkPrintDS, the DS controls lose their tab stops, the RR controls gain theirs, and
    ''' chkPrintRR is set to checked. That fires this handler again in its checked branch, and focus
    ''' then moves to cmbSortByRR.
    ''' </summary>
    Private Sub chkPrintDS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintDS.CheckedChanged, chkPrintRR.CheckedChanged
        Dim controlChecked As TELTANORSystem.GUI.Controls.TELTANORCheckBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORCheckBox)
        If controlChecked.Checked = True Then
            If controlChecked Is chkPrintDS Then
                cmbSortByDS.TabStop = True
                chkPrintAWHLDS.TabStop = True
                chkPrintAODS.TabStop = True
                chkPrintOSBI.TabStop = True
                chkPrintDL.TabStop = True
                chkPrintUPWHL.TabStop = True
                chkTotalsBySD.TabStop = True
            Else
                cmbSortByRR.TabStop = True
                chkPrintAWHLRR.TabStop = True
            End If
        Else
            If controlChecked Is chkPrintDS Then
                cmbSortByDS.TabStop = False
                chkPrintAWHLDS.TabStop = False
                chkPrintAODS.TabStop = False
                chkPrintOSBI.TabStop = False
                chkPrintDL.TabStop = False
                chkPrintUPWHL.TabStop = False
                chkTotalsBySD.TabStop = False
                cmbSortByRR.TabStop = True
                chkPrintAWHLRR.TabStop = True
                ' Setting this re-enters the handler, so the user can never have both sections
                ' unchecked.
                chkPrintRR.Checked = True
                cmbSortByRR.Focus()
            Else
                cmbSortByDS.TabStop = True
                chkPrintAWHLDS.TabStop = True
                chkPrintAODS.TabStop = True
                chkPrintOSBI.TabStop = True
                chkPrintDL.TabStop = True
                chkPrintUPWHL.TabStop = True
                chkTotalsBySD.TabStop = True
                cmbSortByRR.TabStop = False
                chkPrintAWHLRR.TabStop = False
                ' Mirror of the DS case: unchecking the routing report forces delivery slips on
                ' and focuses cmbSortByDS.
                chkPrintDS.Checked = True
                cmbSortByDS.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves focus to the toolbar when the mouse enters it. Any exception from Focus is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
            ' NO-OP
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches by case-sensitive substrings of the clicked item's name, and the first match
    ''' wins. For example, tsbSubmitJob and tsmSubmitJob both reach SubmitJob, while tsmPrintScreen
    ''' falls through to the "Print" branch. A new item whose name contains an earlier keyword would
    ''' be caught by that branch, so add names and branches with this order in mind.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, _
    tsbRetrieveReportPreset.Click, tsbUndoChanges.Click, tsbReset.Click, tsbPrintScreen.Click, tsbSubmitJob.Click, _
    tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click, _
    tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmUndoChanges.Click, tsmReset.Click, _
    tsmPrintScreen.Click, tsmSubmitJob.Click
        If sender IsNot Nothing Then
            ' TryCast leaves clickedItem Nothing for a sender that is not a ToolStripItem, and
            ' such a click is ignored.
            Dim clickedItem As ToolStripItem = TryCast(sender, ToolStripItem)
            If clickedItem IsNot Nothing Then
                Dim itemName As String = clickedItem.Name
                If itemName.Contains("Submit") Then
                    SubmitJob(sender, e)
                ElseIf itemName.Contains("Status") Then
                    TELTANORGlobal.ShowStatus("Client server activity")
                ElseIf itemName.Contains("JobScript") Then
                    If CurrReportRequestResponse IsNot Nothing Then
                        My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                    End If
                ElseIf itemName.Contains("Retain") Then
                    ' Retain parameters and Clear on exit cannot both be on. Turning one on turns
                    ' the other off, but both may be off at the same time.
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
                    ' Saving a preset always turns off Clear on exit before the presets are
                    ' written.
                    tsmClearOnExit.Checked = False
                    SavePresets()
                ElseIf itemName.Contains("RetrieveReportPreset") Then
                    LoadPresets()
                ElseIf itemName.Contains("Print") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf itemName.Contains("Undo") Then
                    ' Undo and Reset both do a full ClearForm; neither restores earlier entries.
                    ClearForm()
                ElseIf itemName.Contains("Reset") Then
                    ClearForm()
                ElseIf itemName.Contains("Close") Then
                    CloseForm(Me)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies a button's enabled state to its menu counterpart. The name is formed by swapping the
    ''' first three characters, so tsbSubmitJob maps to tsmSubmitJob. Each top-level menu's
    ''' drop-down is searched by that name.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, _
    tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, _
    tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender IsNot Nothing Then
            ' CType throws if the sender is not a ToolStripButton. Only the listed buttons are
            ' wired to this handler.
            Dim changedButton As ToolStripButton = CType(sender, ToolStripButton)
            Dim menuName As String = "tsm" & changedButton.Name.Substring(3)
            Dim menuItem As ToolStripMenuItem = Nothing
            For i As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    ' Top-level items that are not ToolStripMenuItem fail the cast and are
                    ' skipped. A name missing from a drop-down gives Nothing, and the check below
                    ' guards against that.
                    menuItem = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuName), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If menuItem IsNot Nothing Then
                    menuItem.Enabled = changedButton.Enabled
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Hides the undo button and menu item when the form loads; exceptions here are ignored.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
            ' NO-OP
        End Try
    End Sub
    Private Sub frmIS1110_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Any key typed on the form clears the status message by passing Nothing.
    ''' </summary>
    Private Sub frmIS1110_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
            ' NO-OP
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the site and route selection combos. Index 2 means "not specified" and any other
    ''' index means specified. The matching panel, grpSite or grpRoute, is passed to
    ''' ClearTextBoxesInPanel together with that flag.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged, cmbRouteSelection.SelectedIndexChanged
        Try
            Dim selectionCombo As TELTANORSystem.GUI.Controls.TELTANORComboBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORComboBox)
            If selectionCombo IsNot Nothing Then
                Dim isSpecified As Boolean = Not (selectionCombo.SelectedIndex = 2)
                ' IIf evaluates both panels, which is harmless here because both are existing
                ' controls. Only the sender's identity decides which panel is used.
                Dim targetPanel As TELTANORSystem.GUI.Controls.TELTANORPanel = CType(IIf(selectionCombo Is cmbSiteSelection, grpSite, grpRoute), TELTANORSystem.GUI.Controls.TELTANORPanel)
                ClearTextBoxesInPanel(sender, e, targetPanel, isSpecified)
            End If
        Catch ex As Exception
            ' NO-OP
        End Try
    End Sub

#End Region

End Class
