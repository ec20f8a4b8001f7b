' Provides the parameter form for the SO1200 report and the fixed-width request record it submits.
' Each constructor runs PeformStartupChores, which builds the toolbar, status strip and combo
' lists, clears the form and, when the global save feature is on, loads a saved preset. On submit,
' ValidateData pulls the controls into the Curr* properties through GetData, which also builds a
' new SO1200RequestParms. SaveData then passes that object to ReportLauncher.RequestReport and
' keeps the response for the job-script viewer. The report-type combo decides whether a date range
' or an order-number range is collected, and SO1200RequestParms.ToString lays the values out as
' one padded string.
Option Explicit On
Option Strict Off
Imports TalveVo.modGlobal
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports System.Windows
Partial Public Class frmSO1200

    Inherits VirtualReportForm

#Region " Fields "

    Private _caller As Object
    ''' <summary>
    ''' Rebuilt by GetData on every validation; SaveData submits whichever instance the last GetData
    ''' produced.
    ''' </summary>
    Private _currReportReqParms As SO1200RequestParms
    ''' <summary>
    ''' Nothing until the first submission from this form; the JobScript menu item checks for that
    ''' before opening the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    ''' <summary>
    ''' Both dates start at the picker's ZERO_DATE; GetData overwrites them, with Nothing (a Date's
    ''' default value) in order-number mode.
    ''' </summary>
    Private _currStartDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currStatus As String
 
    ''' <summary>
    ''' Created in PeformStartupChores; DisplayStatus goes through it, so no status message can be
    ''' shown before that step has run.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private ReadOnly _currPresets As ReportPresets.SO1200Presets = ReportPresets.DefaultWarrantPresets.SO1200
#End Region


#Region "   Class Private Functions         "


    ''' <summary>
    ''' Runs once from each constructor, after InitializeComponent has created the controls. The
    ''' order matters: the status strip manager must exist before anything calls DisplayStatus, the
    ''' combos must be filled before ClearForm selects index 0, and presets are loaded last so they
    ''' override the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        Me.SetupToolbarAndMenus()
        Me._SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Basic_TELTANOR_Style)

        Me._SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR_DIRECT_SERVER, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DFM_BROWSE)
        ClearDatesOnForm(Me)

        PopulateReportTypes()
        PopulateStatus()
        ' The sort combo is shown only when __IsQDBI is set and the user has the sort-by-vendor
        ' permission; its Visible flag then decides whether ClearForm, GetData and the preset
        ' routines touch it.
        If __IsQDBI AndAlso UserSecurityManager.USERSEC_SO1200.CanSortByVendor Then
            lblReportSort.Visible = True
            cmbReportSort.Visible = True
            PopulateReportSort()
        Else
            lblReportSort.Visible = False
            cmbReportSort.Visible = False
        End If
        Me.ClearForm()
        ' Without the global save feature the form keeps ClearForm's defaults.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the date-range report (tag "1") and index 1 the order-number report (tag "2");
    ''' GetData reads the tag while ValidateData and LoadPresets read the index, so the two must
    ''' stay aligned.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Order No", "2")
            ' Selecting index 0 raises SelectedIndexChanged, which puts the form into date mode.
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Tags 1 to 3 travel unchanged into the one-character status field of the request record.
    ''' </summary>
    Private Sub PopulateStatus()
        With cmbStatus
            .Clear()
            .AddItem("1 - All", "1")
            .AddItem("2 - Open only (Remaining On Order > 0)", "2")
            .AddItem("3 - Closed only (Remaining On Order not > 0)", "3")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Tag "1" is also the value GetData sends when this combo is hidden.
    ''' </summary>
    Private Sub PopulateReportSort()
        With cmbReportSort
            .Clear()
            .AddItem("1 - Sort by Order Number, Order Date", "1")
            .AddItem("2 - Sort by Vendor Number, Order Number, Order Date", "2")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Restores the controls from the preset stored under "SO1200", UserDiNo and "0001", using the
    ''' same tag keys SavePresets writes. On Error Resume Next means a failure on any later line,
    ''' such as a stored index outside a combo's range, just skips that line and the rest still
    ''' load.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SO1200", UserDiNo, "0001")
        ' Only the lookup itself is checked; if it failed, no control is changed.
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        ' When no preset is found the controls keep the values ClearForm gave them.
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The type is restored before the range values because changing the index fires
            ' cmbReportType_SelectedIndexChanged, which clears both order-number boxes and both
            ' date pickers; loading the ranges first would have them wiped.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            If cmbReportType.SelectedIndex = 1 Then
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD text; when the converted value is a zero date the
                ' picker stays cleared.
                Dim dtemp As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(dtemp) Then
                    If dtemp = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = dtemp
                End If
                dtemp = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(dtemp) Then
                    If dtemp = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = dtemp
                End If

            End If


            ' Status and sort are stored as combo indexes, not as their tags.
            cmbStatus.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            If cmbReportSort.Visible Then
                cmbReportSort.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrs", "0"))
            End If
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes every field, including both the order-number range and the date range whichever mode
    ''' is active, then saves the batch under the key LoadPresets reads; LoadPresets uses only the
    ''' pair that matches the stored report type. The third argument is True only for the first tag
    ''' of the batch.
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
        __globalPreset.AddBulkTagValue("cmbsb", cmbStatus.SelectedIndex.ToString, False)
        If cmbReportSort.Visible Then
            __globalPreset.AddBulkTagValue("cmbrs", cmbReportSort.SelectedIndex.ToString, False)
        End If
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SO1200", UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()

    End Sub


    ''' <summary>
    ''' Disabling tsbSubmitJob fires CentralEnabledChangedHandler, which also disables the matching
    ''' tsmSubmitJob menu item, so neither can be clicked while SaveData runs; both are re-enabled
    ''' afterwards.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        Me.DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets icons and tool tip text for buttons. Assigns images for menu items.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        Me.tsbSubmitJob.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#End Region

#Region "   Class Private Properties        "
 
#End Region
 
#Region "   Class public Properties         "
    ''' <summary>
    ''' Gets the default presets for this report
    ''' </summary>
    Friend ReadOnly Property CurrPresets() As ReportPresets.SO1200Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    Public Property CurrStatus() As String
        Get
            Return _currStatus
        End Get
        Set(ByVal value As String)
            _currStatus = value
        End Set
    End Property
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private; only GetData assigns it.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrOrderNoFrom() As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(ByVal value As String)
            _currOrderNoFrom = value
        End Set
    End Property

    Public Property CurrOrderNoTo() As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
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

    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property


    ''' <summary>
    ''' The setter is private; only GetData replaces the request object.
    ''' </summary>
    Public Property CurrReportReqParms() As SO1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As SO1200RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region " Public functions          "

    ''' <summary>
    ''' Both constructors forward to VirtualReportForm and then run the same startup chores, which
    ''' need the controls InitializeComponent creates.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        Me.PeformStartupChores()
    End Sub


    ''' <summary>
    ''' Same as the other constructor, without a reference node.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        Me.PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Resets the fields to defaults: the global warehouse key, the user's year, an empty title and
    ''' empty order numbers, the dates, and the first entry of each combo. Any exception is
    ''' swallowed.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            ' Index 0 switches the form to date mode through SelectedIndexChanged.
            cmbReportType.SelectedIndex = 0
            cmbStatus.SelectedIndex = 0
            If cmbReportSort.Visible Then
                cmbReportSort.SelectedIndex = 0
            End If
            txtReportTitle.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes the form
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Closes the form
    ''' </summary>
    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)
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

    ''' <summary>
    ''' All status text goes to the status strip manager created at startup; the KeyPress handler
    ''' passes Nothing here.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr* properties and builds a new request object from them.
    ''' Only the active range is kept: in date mode (tag "1") the order numbers become Nothing;
    ''' otherwise the dates become Nothing, which for a Date is its default value, and the picker
    ''' values are ignored.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = txtWarehouse.Text
        Me.CurrFY = txtFY.Text
        Me.CurrReportTitle = txtReportTitle.Text
        Me.CurrReportType = GetSelectedListItemTag(cmbReportType)
        Me.CurrStatus = GetSelectedListItemTag(cmbStatus)
        If Me.CurrReportType = "1" Then
            Me.CurrStartDate = qdtStartDate.DateOnScreen
            Me.CurrEndDate = qdtEndDate.DateOnScreen
            Me.CurrOrderNoFrom = Nothing
            Me.CurrOrderNoTo = Nothing
        Else
            Me.CurrStartDate = Nothing
            Me.CurrEndDate = Nothing
            Me.CurrOrderNoFrom = txtOrderNoFrom.Text
            Me.CurrOrderNoTo = txtOrderNoTo.Text
        End If
        ' UserDiNo is passed as the dist argument; SiteNumber keeps its default of "0000". Status
        ' and ReportSort are not constructor parameters, so they are set just below.
        Me.CurrReportReqParms = New SO1200RequestParms(UserDiNo, Me.CurrWarehouse, Me.CurrFY, Me.CurrReportTitle, Me.CurrStartDate, Me.CurrEndDate, Me.CurrOrderNoFrom, Me.CurrOrderNoTo, Me.CurrReportType)
        With Me.CurrReportReqParms
            .Status = Me.CurrStatus
            If cmbReportSort.Visible Then
                '20131004 the report sort was missing
                .ReportSort = GetSelectedListItemTag(cmbReportSort)
            Else
                .ReportSort = "1"
            End If
        End With

    End Sub

    ''' <summary>
    ''' The parms argument is ignored; the controls are the only source of data.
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

    ''' <remarks>
    ''' 20130201-1: since the report can be repeated immediately, it seems most logical not to clear form anymore
    ''' </remarks>
    Public Overrides Function SaveData() As Boolean
        ' ValidateData also calls GetData, so CurrReportReqParms is rebuilt from the current
        ' screen before every request; skipping validation would submit stale parameters, or
        ' Nothing before the first validation.
        If Not ValidateData() Then Return False
        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)
        ' The response text is shown as status whether or not the request succeeded; the caller
        ' gets only IsOK, and the response stays available to the job-script viewer.
        Me.DisplayStatus(Me.CurrReportRequestResponse.ToString)
        Return Me.CurrReportRequestResponse.IsOK
    End Function

    ''' <summary>
    ''' The argument is ignored.
    ''' </summary>
    Public Overloads Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Returns False at the first problem, after setting a status message and moving focus to the
    ''' offending control. Checks run in screen order: warehouse, fiscal year, then either the date
    ''' range or the order-number range depending on the report type.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' The order boxes are visible only in order-number mode; their numeric validation, with
        ' width 6, runs before GetData reads them, matching the six-character order fields in the
        ' request record.
        If txtOrderNoFrom.Visible Then
            ValidateNumericValues(Me.txtOrderNoFrom, New System.EventArgs, 6)
            ValidateNumericValues(Me.txtOrderNoTo, New System.EventArgs, 6)
        End If
        Me.GetData()
        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            Me.DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            Me.DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        End If
        ' Index 0 is the date report. A start on the 10th with an end on the 9th of the same month
        ' fails the last test, and focus goes back to the start picker.
        If cmbReportType.SelectedIndex = 0 Then
            'date check. We've already GotData()
            If isZeroDate(Me.CurrStartDate) Then
                Me.DisplayStatus("Please enter the 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            ElseIf isZeroDate(Me.CurrEndDate) Then
                Me.DisplayStatus("Please enter the 'Ending date'")
                qdtEndDate.MaskedTB.Focus()
                Return False
            ElseIf Me.CurrEndDate < Me.CurrStartDate Then
                Me.DisplayStatus("'Ending date' can't be less than 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        Else
            'Order no check
            If String.IsNullOrEmpty(Trim(Me.CurrOrderNoFrom)) Then
                ' Only presence is checked here; the two order numbers are not compared with each
                ' other.
                Me.DisplayStatus("Please enter 'Order No from'")
                txtOrderNoFrom.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(Me.CurrOrderNoTo)) Then
                Me.DisplayStatus("Please enter 'Order No to'")
                txtOrderNoTo.Focus()
                Return False
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' The argument is ignored.
    ''' </summary>
    Public Overloads Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

#End Region

#Region "   Control & form event procedures  "

    ''' <summary>
    ''' Switches the form between the two report types. Index 0 hides the order-number boxes and
    ''' shows the date pickers; any other index does the reverse. Label2 serves as the caption for
    ''' whichever 'from' field is shown. Both branches clear the fields they touch, so changing the
    ''' type discards any range already entered. A negative index (no selection) is ignored.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With Me.cmbReportType
            If .SelectedIndex < 0 Then Return
            If .SelectedIndex = 0 Then
                txtOrderNoFrom.Clear()
                Me.txtOrderNoFrom.Visible = False
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = False

                Me.qdtStartDate.Visible = True
                Me.qdtEndDate.Visible = True
                qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Basic_TELTANOR_Style
                qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Basic_TELTANOR_Style
                Me.qdtEndDate.Value = Date.Today
                qdtStartDate.Value = Date.Today
                qdtEndDate.ClearDate()
                qdtStartDate.ClearDate()
                Label2.Text = "Date from:"
            Else
                txtOrderNoFrom.Clear()
                Me.txtOrderNoFrom.Visible = True
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = True
                Me.qdtEndDate.Value = Date.Today
                Me.qdtStartDate.Value = Date.Today
                qdtStartDate.ClearDate()
                Me.qdtStartDate.Visible = False
                qdtEndDate.ClearDate()
                Me.qdtEndDate.Visible = False
                Label2.Text = "Order no from:"
            End If
        End With
    End Sub


    ''' <summary>
    ''' Warehouse and fiscal year share one handler with width 2, the width each gets in the request
    ''' record.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub
    ''' <summary>
    ''' Both order-number boxes use width 6, matching their fields in the request record.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoTo.Validated, txtOrderNoFrom.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Dispatches every toolbar button and menu item by searching its Name for a key word. Select
    ''' Case True runs the first case whose test is true, so the order of cases matters: a control
    ''' named, say, tsmSubmitStatus would submit rather than show status. Buttons and their menu
    ''' twins share the name after the three-letter prefix, so both reach the same case.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, tsbSubmitJob.Click, tsbReset.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmClose.Click, tsmSubmitJob.Click
        If Not sender Is Nothing Then
            Dim tsb As ToolStripItem = TryCast(sender, ToolStripItem)
            If Not tsb Is Nothing Then
                Select Case True
                    Case tsb.Name.Contains("Submit")
                        SubmitJob(sender, e)
                    Case tsb.Name.Contains("Status")
                        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
                    Case tsb.Name.Contains("JobScript")
                        ' The response exists only after a submission from this form; before that
                        ' a message box reports that no job is available.
                        If Not (Me.CurrReportRequestResponse Is Nothing) Then
                            frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
                        Else
                            MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No job")
                        End If

                    ' Retain parameters and Clear on exit are kept mutually exclusive: checking
                    ' either one unchecks the other, and saving a preset also unchecks Clear on
                    ' exit.
                    Case tsb.Name.Contains("Retain")
                        Me.tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                        If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
                    Case tsb.Name.Contains("ClearOnExit")
                        Me.tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                        If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
                    Case tsb.Name.Contains("SaveReportPreset")
                        Me.tsmClearOnExit.Checked = False
                        SavePresets()
                    Case tsb.Name.Contains("RetrieveReportPreset")
                        LoadPresets()
                    Case tsb.Name.Contains("Print")
                        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
                    ' Undo and Reset both run ClearForm.
                    Case tsb.Name.Contains("Undo")
                        ClearForm()
                    Case tsb.Name.Contains("Reset")
                        ClearForm()
                    Case tsb.Name.Contains("Close")
                        CloseForm(Me)
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item whose name has "tsm" in place of
    ''' the "tsb" prefix, so tsbSubmitJob maps to tsmSubmitJob. It searches the drop-down of each
    ''' top-level menu; a top-level item that is not a ToolStripMenuItem throws on the cast and is
    ''' skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbReset.EnabledChanged
        If Not sender Is Nothing Then
            Dim tsb As System.Windows.Forms.ToolStripButton = CType(sender, System.Windows.Forms.ToolStripButton)
            Dim tsmName As String = "tsm" & tsb.Name.Substring(3)
            Dim tsbm As System.Windows.Forms.ToolStripMenuItem = Nothing
            For idx As Integer = 0 To Me.MenuStrip1.Items.Count - 1
                Try
                    ' The string indexer returns Nothing when a drop-down has no item of that
                    ' name, so only the menu holding the twin is changed.
                    tsbm = CType(CType(Me.MenuStrip1.Items.Item(idx), System.Windows.Forms.ToolStripMenuItem).DropDownItems(tsmName), System.Windows.Forms.ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If Not tsbm Is Nothing Then
                    tsbm.Enabled = tsb.Enabled
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Undo is hidden on load; Reset still performs the same ClearForm call.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmSO1200_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' A key press reaching the form sends Nothing to the status strip.
    ''' </summary>
    Private Sub frmSO1200_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            Me.DisplayStatus(Nothing)
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Holds the request values and serialises them into the fixed-width string the report launcher
    ''' sends. Field widths and their order in ToString form the record layout, so changing either
    ''' changes the record.
    ''' </summary>
    Public Class SO1200RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Used only as the StringBuilder's starting capacity in ToString; it neither limits nor
        ''' pads the output.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
 
#Region " Fields "
        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Appended to the record without padding, so its length is taken as given.
        ''' </summary>
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Written into the record as a 30-character field.
        ''' </summary>
        Private _streamFile As String = "SO1200ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _status As String
        ''' <summary>
        ''' Like Status, set after construction, as GetData does, rather than through the
        ''' constructor.
        ''' </summary>
        Public Property ReportSort As String

        ''' <summary>
        ''' Filler of 3910 spaces appended at the end of every record.
        ''' </summary>
        Private _rfu As String = Space(3910)
#End Region

#Region " New "
        ''' <summary>
        ''' Private, so a request can only be built with the full set of constructor arguments.
        ''' </summary>
        Private Sub New()

        End Sub
        ''' <summary>
        ''' Assigns through the properties; Status and ReportSort are left for the caller to set
        ''' afterwards.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, _
                   ByVal startDate As Date, ByVal endDate As Date, ByVal orderNoFrom As String, _
                   ByVal orderNoTo As String, ByVal reportType As String,
                   Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.OrderNoFrom = orderNoFrom
            Me.OrderNoTo = orderNoTo
            Me.ReportType = reportType

            Me.SiteNumber = siteNumber

        End Sub

#End Region

#Region " Publics"
        ''' <summary>
        ''' Pads a string to the proper size
        ''' </summary>
        ''' <returns>A string with the object data converted into the proper rundata string format`</returns>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' Builds the record in fixed order: dist padded with zeros to 3, getFullYear(FY),
            ' SiteNumber as given, stream file 30, warehouse 2, FY 2, title 30, then either two
            ' dates from getMMDDYYDateFromDate or two 6-character order numbers, then one
            ' character each for type, status and sort, and the filler. With the default
            ' four-character site number and the order-number branch the fixed widths add up to 3
            ' + 4 + 30 + 2 + 2 + 30 + 12 + 3 + 3910 = 3996 characters, plus the getFullYear text.
            Dim strB As New System.Text.StringBuilder(SIZE)
            With strB
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                'Warehouse
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                'Fiscal year
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.FY, 2, " "c, True))
                'Report Title
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                'Dates
                If Me.ReportType = "1" Then
                    ' The date branch is chosen by tag "1"; GetData left the order numbers Nothing
                    ' in that case, and the other branch never reads the Nothing dates.
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else

                    'Ordernofrom
                    .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.OrderNoFrom, 6, " "c, True))
                    'Ordernoto
                    .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.OrderNoTo, 6, " "c, True))

                End If
                ' ReportType is written again here as a one-character flag after the range fields.
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.ReportType, 1, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.Status, 1, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ReportSort, 1, " "c, True))
                .Append(_rfu)
            End With
            Return strB.ToString()

        End Function

#End Region

#Region " Publics"

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property


        Public Property Status() As String
            Get
                Return _status
            End Get
            Set(ByVal value As String)
                _status = value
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
#End Region


    End Class
End Class
