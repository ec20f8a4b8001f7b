Imports QSSSystem.DataAccess
Imports QSSSystem.GUI.Controls
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.DBAccess
Imports QSSSystem.AppRoutines
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.CoreRoutines

''' <summary>
''' Report form for the stores issue report. The controls only collect input: GetData turns them
''' into a BI1101RequestParms, ValidateData checks it, and SaveData sends it through ReportLauncher.
''' </summary>
Public Class frmBI1101
    Inherits VirtualReportForm


    Friend ReadOnly Property CurrPresets() As ReportPresets.BI1101Presets
        Get
            Return _currPresets
        End Get
    End Property

    ''' <summary>
    ''' Status of last report request
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse

    ''' <summary>
    ''' Get/Set property for the current sort order
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrSortBy() As String

    ''' <summary>
    ''' Get/Set property for the current state of object for warehouse
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrWarehouse() As String

    ''' <summary>
    ''' Current fiscal year
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrFY() As String

    ''' <summary>
    ''' Report title
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrReportTitle() As String = Nothing

    ''' <summary>
    ''' Ending date
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrEndDate() As Date = QSSDateTimePicker.ZERO_DATE

    ''' <summary>
    ''' Starting date
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Order number (from)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrOrderNoFrom() As String

    ''' <summary>
    ''' Order number (to)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrOrderNoTo() As String

    ''' <summary>
    ''' Report type (date or issue number)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrReportType() As String

    ''' <summary>
    ''' Form from which this form was called
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Reference to StatusStrip manager object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SSManager() As QSSSystem.QSSNetBase.QSSStatusStripManager

    ''' <summary>
    ''' Current report request parameters
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrReportReqParms() As BI1101RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As BI1101RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#Region "Class-level Objects"

    Dim _caller As Object
    Private _currReportReqParms As BI1101RequestParms
    Private _currStartDate As Date = QSSDateTimePicker.ZERO_DATE
    ''' <summary>
    ''' ReadOnly only stops this field from being reassigned; the object it holds is the one kept in
    ''' ReportPresets.DefaultWarrantPresets.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.BI1101Presets = ReportPresets.DefaultWarrantPresets.BI1101

#End Region

    ''' <summary>
    ''' Overloaded construcutor
    ''' </summary>
    ''' <param name="caller"></param>
    ''' <param name="referenceNode"></param>
    ''' <param name="reportReq"></param>
    ''' <remarks></remarks>
    '''
    Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)

        MyBase.New(caller, referenceNode, reportReq)
        ' The controls must exist before the startup chores touch them, so InitializeComponent
        ' runs between the base constructor and PeformStartupChores.
        Me.InitializeComponent()
        Me.PeformStartupChores()

    End Sub

    Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)

        MyBase.New(caller, reportReq)
        Me.InitializeComponent()
        Me.PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Performs form startup chores
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PeformStartupChores()

        'Set up the toolbar and menus
        SetupToolbarAndMenus()

        '  Set up the status strip manager for the form
        Me._SSManager = New QSSSystem.QSSNetBase.QSSStatusStripManager(Me)
        Call ChangeDatePickerStyle(Me, QSSDatePickerStyle.Style2DigitsDropdown)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, _
                                        QSSStatusStripMode.Standard, DATA_FORM_MODE.MODIFY_MODE)

        ClearDatesOnForm(Me)

        ' The combos are filled before ClearForm because ClearForm sets SelectedIndex to 0, which
        ' a ComboBox rejects while it has no items, and ClearForm's empty Catch would hide that.
        ' Presets are loaded last so saved values override these defaults.
        PopulateReportTypes()
        PopulateSortBy()
        Call Me.ClearForm()

        'load preset data
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If

    End Sub

    Private Sub PopulateReportTypes()

        With cmbReportType
            .Clear()
            ' GetData, ValidateData and the request record compare against the tags "1" and "2".
            ' The report type change handler and the presets go by position instead, so keep each
            ' item's text, tag and position together.
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue number", "2")
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub PopulateSortBy()

        With cmbSortBy
            .Clear()
            ' Saved presets store SelectedIndex rather than the tag, so reordering these items
            ' changes what existing presets mean.
            .AddItem("1 - By date", "1")
            .AddItem("2 - By issue number", "2")
            .SelectedIndex = 0
        End With


    End Sub

    Private Sub LoadPresets()

        ' Any step that fails, such as CInt on a non-numeric saved index, is skipped and loading
        ' carries on with the next line.
        On Error Resume Next
        'load the previously saved bulk tags
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1101", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            'process the bulk tags loading data on the form
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The report type must be set before the range values. Its SelectedIndexChanged
            ' handler clears the issue numbers and dates, so anything loaded earlier would be
            ' wiped.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            ' Only the range for the saved report type is restored; the other pair keeps whatever
            ' the handler left.
            If cmbReportType.SelectedIndex = 1 Then
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                Dim d As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(d) Then
                    ' When the saved date is today, the picker is first set to tomorrow, so the
                    ' following assignment always differs from the value just set.
                    If d = Date.Today Then qdtStartDate.Value = GetTomorrow()
                    qdtStartDate.Value = d
                End If
                d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(d) Then
                    If d = Date.Today Then qdtEndDate.Value = GetTomorrow()
                    qdtEndDate.Value = d
                End If
            End If

            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            'set the focus to the first field
            txtReportTitle.Focus()
        End If

    End Sub

    Private Sub SavePresets()
        ' The tag names, the "BI1101" key, UserDiNo and "0001" must match those read in
        ' LoadPresets. Both ranges are saved whatever the report type, but LoadPresets restores
        ' only the pair for the saved type.
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)

        __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1101", UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()

    End Sub

    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Disabling the button blocks a second submit while SaveData runs on this thread.
        ' CentralEnabledChangedHandler copies the state to the Submit job menu item. The button is
        ' enabled again whether or not the request succeeded.
        tsbSubmitJob.Enabled = False

        DisplayStatus("Submitting report. Please wait...")

        Call SaveData()

        tsbSubmitJob.Enabled = True

    End Sub


    ''' <summary>
    ''' Setup the toolbar and menus with proper icons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupToolbarAndMenus()

        Me.tsbSaveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        Me.tsbRetrieveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        Me.tsbPrintScreen.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"

        Me.tsbUndoChanges.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        Me.tsbReset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        Me.tsbSubmitJob.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap

        Me.tsmRetrieveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap

        Me.tsmPrintScreen.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap

        Me.tsmUndoChanges.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap

        Me.tsmReset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap

        Me.tsmSubmitJob.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap

    End Sub


    ''' <summary>
    ''' Clear form controls for a new data entry
    ''' </summary>
    ''' <remarks>
    ''' This implementation resets all the controls to their defaults
    ''' </remarks>
    Public Overrides Sub ClearForm()
        Try

            'Clear fields

            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()

            qdtStartDate.Value = Today
            qdtEndDate.Value = Today
            ClearDatesOnForm(Me)

            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()

            ' Setting index 0 puts the panel back on the date fields if it was showing issue
            ' numbers.
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub CloseForm()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the form with caller information
    ''' </summary>
    ''' <param name="caller"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Deletes data in the form
    ''' </summary>
    ''' <remarks>
    ''' This implementation does nothing
    ''' </remarks>
    Public Overrides Function DeleteData() As Boolean


    End Function

    ''' <summary>
    ''' Overloaded stub
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Public Overrides Function DeleteData(ByVal data As Object) As Boolean


    End Function

    ''' <summary>
    ''' Displays form data
    ''' </summary>
    ''' <remarks>
    ''' This implementation does nothing
    ''' </remarks>
    Public Overrides Sub DisplayData()

    End Sub

    ''' <summary>
    ''' Overlaoded stub
    ''' </summary>
    ''' <param name="data">Data to be passed in</param>
    ''' <remarks>This implementation does nothing</remarks>
    Public Overrides Sub DisplayData(ByVal data As Object)

    End Sub

    ''' <summary>
    ''' Overlaoded stub
    ''' </summary>
    ''' <param name="data">Data to be passed in</param>
    ''' <param name="mode">Mode to operate the form</param>
    ''' <remarks>This implementation does nothing</remarks>
    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Displays status information about data operations
    ''' </summary>
    ''' <param name="msg">Message to be displayed on the screen</param>
    ''' <remarks>The status information should be displayed on the statusbar of the status strip</remarks>
    Public Overrides Sub DisplayStatus(ByVal msg As String)

        Me.SSManager.setStatusMessage(msg)

    End Sub

    ''' <summary>
    ''' Get data from form for all controls on the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub GetData()

        Me.CurrWarehouse = Me.txtWarehouse.Text

        Me.CurrFY = Me.txtFY.Text

        Me.CurrReportTitle = Me.txtReportTitle.Text

        Me.CurrReportType = CStr(GetSelectedListItemTag(Me.cmbReportType))

        ' Only the range for the selected type is kept, and the other pair is set to Nothing. So
        ' the request never carries values left over in the hidden controls.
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

        Me.CurrSortBy = CStr(GetSelectedListItemTag(Me.cmbSortBy))

        ' A new parms object is built on every call, so the request always matches the controls as
        ' they were at the last GetData.
        CurrReportReqParms = New BI1101RequestParms( _
        UserDiNo, CurrWarehouse, CurrFY, Me.CurrReportTitle, CurrStartDate, CurrEndDate, _
        CurrOrderNoFrom, CurrOrderNoTo, CurrReportType, CurrSortBy)

        With CurrReportReqParms

        End With


    End Sub

    ''' <summary>
    ''' Gets data from form for controls flagged with an ID set through a dictionary
    ''' </summary>
    ''' <param name="parms">Dictionary containing key/value pairs of information</param>
    ''' <remarks>The key id is expressed as an enumeration to be form specific</remarks>
    Public Overloads Overrides Sub GetData(ByVal parms As Object)

        GetData()

    End Sub

    ''' <summary>
    ''' Hatch color for the form
    ''' </summary>
    ''' <value>Color to set the background to for hatching</value>
    ''' <returns>Current color used to hatch the background</returns>
    ''' <remarks>Hatch color is set at the form level. Individual controls may be able to 
    ''' override the hatch color based on need. The alternate color is used to increase performance
    ''' as the form now does not need to rely on a flag to set the color, since the default hatch color
    ''' is always applied at the form level rather than at the control level for controls
    ''' where hatching has been enabled course. This is evident from Windows taking up more memory
    ''' when large number of controls are present on the screen. Setting the backcolor to a different
    ''' color causes the memory usage to drop drastically when hatch colors are toggled (alternate color
    ''' defaults to white if not explicitly set). Should be called before individual controls alternate
    ''' color is set to override the alternate control color </remarks>
    Public Overrides Property HatchColor() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)

        End Set
        Get

        End Get
    End Property

    ''' <summary>
    ''' Save data to database
    ''' </summary>
    ''' <returns>True if save was successful, false otherwise</returns>
    ''' <remarks></remarks>
    Public Overrides Function SaveData() As Boolean

        ' ValidateData calls GetData, so the request sent below is the one just checked. On
        ' failure no request is made and False is returned.
        If Not Me.ValidateData() Then

            Return False
        End If

        Me.CurrReportRequestResponse = _
        ReportLauncher.RequestReport(_MySocketProxy, _
        Me.CurrReportReqParms)

        'Display the status of the request in the status bar
        Me.DisplayStatus(Me.CurrReportRequestResponse.ToString)

        Return Me.CurrReportRequestResponse.IsOK
    End Function


    ''' <summary>
    ''' Overloaded stub
    ''' </summary>
    ''' <param name="data">Data object to pass around</param>
    ''' <returns>True if save operation was successful, false otherwise</returns>
    ''' <remarks>This implementation calls SaveData</remarks>
    Public Overloads Overrides Function SaveData(ByVal data As Object) As Boolean

        Return Me.SaveData()

    End Function

    ''' <summary>
    ''' Set form mode
    ''' </summary>
    ''' <remarks>
    ''' This implementation does nothing
    ''' </remarks>
    Public Overrides Sub SetFormMode()


    End Sub

    ''' <summary>
    ''' Overloaded stub
    ''' </summary>
    ''' <param name="mode">mode to set the form to</param>
    ''' <remarks>
    ''' This implementation does nothing
    ''' </remarks>
    Public Overrides Sub SetFormMode(ByVal mode As DATA_FORM_MODE)


    End Sub

    ''' <summary>
    ''' Validate form data
    ''' </summary>
    ''' <returns>True if validation was successful, false otherwise</returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateData() As Boolean

        ' Rebuilds CurrReportReqParms from the controls. The checks then stop at the first
        ' failure, show a message and focus that field.
        Me.GetData()

        With Me.CurrReportReqParms

            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            End If


            If .ReportType = "1" Then
                If isZeroDate(Me.CurrStartDate) Then
                    DisplayStatus("Please enter the 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                ElseIf isZeroDate(Me.CurrEndDate) Then
                    DisplayStatus("Please enter the 'Ending date'")
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                ElseIf Me.CurrEndDate < Me.CurrStartDate Then
                    DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else
                If String.IsNullOrEmpty(Trim(.OrderNoFrom)) Then
                    DisplayStatus("Please enter 'Issue number from'")
                    Me.txtOrderNoFrom.Focus()
                    Return False
                ElseIf String.IsNullOrEmpty(Trim(.OrderNoTo)) Then
                    DisplayStatus("Please enter 'Issue number to'")
                    Me.txtOrderNoTo.Focus()
                    Return False
                ElseIf (Val(.OrderNoTo) < Val(.OrderNoFrom)) Then
                    DisplayStatus("'Issue number from' should be less than 'Issue number to'")
                    Me.txtOrderNoFrom.Focus()
                    Return False
                Else
                End If
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Overloaded stub
    ''' </summary>
    ''' <param name="data">Data object to pass around</param>
    ''' <returns>True if validation was successful, false otherwise</returns>
    ''' <remarks>This implementation calls ValidateData</remarks>
    Public Overloads Overrides Function ValidateData(ByVal data As Object) As Boolean

        Return Me.ValidateData()

    End Function

    ''' <summary>
    ''' Displays report information for the form
    ''' </summary>
    ''' <param name="str"></param>
    ''' <remarks></remarks>
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged


        With Me.cmbReportType
            ' SelectedIndex is -1 while the combo is empty, and that case leaves the controls
            ' unchanged.
            If .SelectedIndex >= 0 Then

                If .SelectedIndex = 0 Then
                    'Changed to Start date/End date
                    Me.txtOrderNoFrom.Clear()

                    ' The date pickers and the issue-number boxes occupy the same positions on the
                    ' panel. So exactly one pair is shown at a time, and Label2 is relabelled to
                    ' suit it.
                    Me.txtOrderNoFrom.Visible = False
                    Me.txtOrderNoTo.Clear()

                    Me.txtOrderNoTo.Visible = False
                    Me.qdtStartDate.Visible = True
                    Me.qdtEndDate.Visible = True
                    Me.qdtStartDate.Style = QSSDatePickerStyle.Style2DigitsDropdown
                    Me.qdtEndDate.Style = QSSDatePickerStyle.Style2DigitsDropdown

                    ClearDatesOnForm(Me)

                    Me.Label2.Text = "Date from:"
                Else
                    'Changed to Issue no from/issue no to
                    Me.txtOrderNoFrom.Clear()
                    Me.txtOrderNoFrom.Visible = True
                    Me.txtOrderNoTo.Clear()
                    Me.txtOrderNoTo.Visible = True

                    ClearDatesOnForm(Me)

                    Me.qdtStartDate.Visible = False
                    Me.qdtEndDate.Visible = False
                    Me.Label2.Text = "Issue no from:"
                End If

            End If

        End With


    End Sub

    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ' The width 2 matches the MaxLength of both boxes and the two-character warehouse and FY
        ' fields in the request record.
        MyBase.ValidateNumericValues(sender, e, 2)

    End Sub

    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ' The width 6 matches the MaxLength of both boxes and the six-character issue-number
        ' fields in the request record.
        MyBase.ValidateNumericValues(sender, e, 6)

    End Sub

    ''' <summary>
    ''' Handle Toolstrip mouse enter event; focus the control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>This is needed to enable mouse whell operation on toolstrip numeric list</remarks>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter

        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Handle the click event of Toolstrip/menu item control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsbSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmSubmitJob.Click

        ' Toolbar buttons and menu items share this handler and are told apart only by name
        ' fragments, tested in this order. A new item whose name contains an earlier fragment,
        ' such as "Submit" or "Status", is caught by that branch. A button and its menu item with
        ' the same suffix run the same branch.
        If sender Is Nothing Then Return
        'Cast sender and test type
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)


        If item Is Nothing Then Return

        Dim name As String = item.Name

        If name.Contains("Submit") Then
            'Submit job
            SubmitJob(sender, e)
        ElseIf name.Contains("Status") Then
            QSSGlobal.ShowStatus("Client server activity")
        ElseIf name.Contains("JobScript") Then
            ' A job script exists only after a submission has returned a response.
            If CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf name.Contains("Retain") Then
            ' Retain parameters and Clear on exit exclude each other: checking one unchecks the
            ' other.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False

        ElseIf name.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
        ElseIf name.Contains("SaveReportPreset") Then
            'Save report preset
            tsmClearOnExit.Checked = False


            ' Saving a preset also unchecks Clear on exit.
            Call SavePresets()
        ElseIf name.Contains("RetrieveReportPreset") Then
            'Retrieve report preset
            LoadPresets()
        ElseIf name.Contains("Print") Then
            'Print screen
            PrintForm(Me)
        ElseIf name.Contains("Undo") Then
            'Undo
            Me.ClearForm()
        ElseIf name.Contains("Reset") Then
            'Reset to defaults
            Me.ClearForm()

        ElseIf name.Contains("Close") Then
            Me.CloseForm(Me)
        End If

    End Sub

    ''' <summary>
    ''' Central control handler to handle Toolstrip/menu item controls being enabled/disabled
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CentralEnabledChangedHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Return
        'Cast sender and test type
        Dim btn As ToolStripButton = CType(sender, ToolStripButton)


        ' The menu item name comes from the button name with the "tsb" prefix swapped for "tsm",
        ' so tsbSubmitJob becomes tsmSubmitJob. A button and its menu item must keep matching
        ' names.
        Dim menuName As String = "tsm" & btn.Name.Substring(3)
        Dim menuItem As ToolStripMenuItem = Nothing

        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try

                ' Every top-level menu is searched. A top-level item that is not a
                ' ToolStripMenuItem fails the cast and is skipped, and the lookup by name gives
                ' Nothing when that menu lacks the item.
                menuItem = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If Not menuItem Is Nothing Then
                menuItem.Enabled = btn.Enabled
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles form load event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            'Hide Undo menu and toolbar items
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Handles form closing event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBI1101_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmBI1101_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Try
            ' Any key press handled here clears the status message, so a validation message
            ' disappears once the user types.
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try

    End Sub

End Class

Partial Public Class frmBI1101

#Region "Request parameters class"

    ''' <summary>
    ''' class to encapsulate BI1101 report parameters
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BI1101RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' The empty constructor is private, so every instance comes through the full constructor.
        ''' </summary>
        Private Sub New()

        End Sub

#Region "Class-level Objects"

        ''' <summary>
        ''' Capacity of the builder in ToString. It equals the sum of the field widths plus the
        ''' filler.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "BI1101ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = QSSDateTimePicker.ZERO_DATE
        Private _endDate As Date = QSSDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _sortBy As String
        ''' <summary>
        ''' Filler that brings the record up to SIZE. Changing any field width in ToString means
        ''' changing this count to match.
        ''' </summary>
        Private _rfu As String = Space(3911)

#End Region

#Region "Constructors"
        ''' <summary>
        ''' overloaded constructor
        ''' </summary>
        ''' <param name="dist">district code</param>
        ''' <param name="wareHouse">Warehouse no </param>
        ''' <param name="fy"></param>
        ''' <param name="startDate"></param>
        ''' <param name="endDate"></param>
        ''' <remarks></remarks>
        Public Sub New( _
        ByVal dist As String, _
        ByVal wareHouse As String, _
        ByVal fy As String, _
        ByVal reptTitle As String, _
        ByVal startDate As Date, _
        ByVal endDate As Date, _
        ByVal orderNoFrom As String, _
        ByVal orderNoTo As String, _
        ByVal reportType As String, _
        ByVal sortBy As String, _
        Optional ByVal siteNumber As String = "0000" _
        )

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
            ' SiteNumber is appended to the record without padding, so a value of other than four
            ' characters shifts every field after it.
            Me.SiteNumber = siteNumber

        End Sub

#End Region

#Region "Methods"
        ''' <summary>
        ''' Structures the request to send to the COM server
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ToString() As String Implements IReportRequestParms.ToString

            ' The request is a fixed-width record, so the order and width of every Append below is
            ' the layout the server reads. Take a four-character full year and six-character
            ' dates. The fields then total 89 characters (3+4+4+30+2+2+30+12+1+1), and the
            ' 3911-space filler brings the record to 4000, the SIZE given to the builder.
            Dim sb As New System.Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))

                ' The full year is written twice: here as returned, and again after the title as
                ' its last two characters. Substring(2, 2) needs it to be at least four characters
                ' long.
                .Append(getFullYear(Me.FY))

                'Site number
                .Append(Me.SiteNumber)

                'Stream file name
                .Append(GetFixedLengthString(Me.StreamFile, 30, " "c, True))


                'Warehouse
                .Append(GetFixedLengthString(Me.WareHouse, 2, " "c, True))

                'FY
                .Append(getFullYear(Me.FY).Substring(2, 2))

                'Report title
                .Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))

                'depending on the report type, either issue number or date is selected
                If Me.ReportType = "1" Then
                    ' Only one pair is written, chosen by report type. Both pairs must keep the
                    ' same total width (12 characters when each date is six) so that the report
                    ' type and sort code stay at the same offsets.
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else
                    ' Issue numbers are padded to six, matching the MaxLength of both boxes and
                    ' the width passed to ValidateNumericValues.
                    .Append(GetFixedLengthString(Me.OrderNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(Me.OrderNoTo, 6, " "c, True))
                End If


                'Report type
                .Append(GetFixedLengthString(Me.ReportType, 1, " "c, True))

                'Sort by
                .Append(GetFixedLengthString(Me.SortBy, 1, " "c, True))

                'rfu
                .Append(Me._rfu)

            End With

            Return sb.ToString


        End Function
#End Region

#Region "Properties"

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

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get
            Set(ByVal Value As String)

                _sortBy = Value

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

        Public Property OrderNoFrom() As String
            Get
                Return _orderNoFrom
            End Get
            Set(ByVal Value As String)

                _orderNoFrom = Value

            End Set
        End Property

        Public Property OrderNoTo() As String
            Get
                Return _orderNoTo
            End Get
            Set(ByVal Value As String)

                _orderNoTo = Value

            End Set
        End Property

        Public Property ReportType() As String
            Get
                Return _reportType
            End Get
            Set(ByVal Value As String)

                _reportType = Value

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

End Class
