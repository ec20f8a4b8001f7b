' Sets up and runs a report-request form. Both constructors share one startup sequence that
' prepares the toolbar, status strips and date pickers, fills the three combo boxes with fixed
' choices, clears the form and, when global preset saving is on, restores the last saved field
' values. LoadPresets and SavePresets mirror each other, reading and writing the same tag keys
' under report "BI1200", the user's number and "0001". The numbered stock and site text boxes are
' looked up by name in their group boxes. Submitting a job disables the toolbar button while
' SaveData runs.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DatabaseUtility.SQL
Partial Public Class frmBI1200
    Inherits TalveVo.VirtualReportForm

#Region "Local members"

    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
#End Region
#Region "Initialisation"

    ''' <summary>
    ''' InitializeComponent must run before PeformStartupChores, because startup fills and clears
    ''' controls that it creates.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Dates are cleared and combos filled before ClearForm, and LoadPresets comes last so saved
    ''' values override the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        'Set up toolbar and menus
        SetupToolbarAndMenus()
        'Create the SSManager
        _SSManager = New TELTANORStatusStripManager(Me)
        'Set the datepicker style
        modGlobal.ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.TELTANOR_EMPTY_DATE)
        'Set up the status strips
        _SSManager.SetUpStatusStrips(True, True, True, False, False, _
                            False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR_STATUS_DEFAULT, _
                            TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE)

        'Clear all date fields - the correct date will be retrieved when the window opens
        ClearDatesOnForm(Me)
        'Populate site selection
        PopulateSiteSelection()
        ' populate  ReportSort
        PopulateReportSort()
        ' PopulateReportOption
        PopulateReportOption()
        'Clear the form
        ClearForm()
        'Show presets if required
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub
#End Region
#Region "Form field populators"

    ''' <summary>
    ''' Presets store the selected index, not the item value, so reordering these items changes what
    ''' an existing preset selects.
    ''' </summary>
    Private Sub PopulateReportSort()
        With cmbReportSort
            .Clear()

            .AddItem("1 - Date order", "1")
            .AddItem("2 - Issue number order", "2")
            .AddItem("3 - Site, date order", "3")
            .AddItem("4 - Site, issue number order", "4")

            .SelectedIndex = 0
        End With
 
    End Sub

    Private Sub PopulateReportOption()
        With cmbReportOptions
            .Clear()

            .AddItem("1 - Report mode only", "1")
            .AddItem("2 - Update and report", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Index 2 selects "A - All" as the starting choice.
    ''' </summary>
    Private Sub PopulateSiteSelection()
        With cmbSiteSelection
            .Clear()

            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 2
        End With
    End Sub

  
#End Region

#Region "Presets handling"


    ''' <summary>
    ''' With On Error Resume Next, only the error from GetBulkTags is checked and reported; a
    ''' failing statement after it is skipped and the next one runs.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        ' The same report code, user number and "0001" key are used by SavePresets, so a load
        ' finds what the last save wrote.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1200", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)

            ' Dates are kept as CCYYMMDD strings, the format SavePresets writes with
            ' getCCYYMMDDStringFromDate.
            Dim tmpDate As Date = GetDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            qdtStartDate.ClearDate()
            If Not isZeroDate(tmpDate) Then
                If tmpDate = Date.Today Then
                    qdtStartDate.Value = GetTomorrow()
                End If
                qdtStartDate.Value = tmpDate
            End If
            tmpDate = GetDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            qdtEndDate.ClearDate()
            If Not isZeroDate(tmpDate) Then
                If tmpDate = Date.Today Then
                    qdtEndDate.Value = GetTomorrow()
                End If
                qdtEndDate.Value = tmpDate
            End If

            txtIssueNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
            txtIssueNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            txtIssueLineNo.Text = __globalPreset.BulkTagsValue("line", "")
            ' The saved index string is converted to an integer on assignment. With no saved value
            ' the default "0" selects "I - Include", not the "A - All" set when the combo was
            ' filled.
            cmbSiteSelection.SelectedIndex = __globalPreset.BulkTagsValue("cmbss", "0")

            ' Each group holds up to ten numbered boxes; any number with no matching control is
            ' skipped. The tag key drops the "txt" prefix, so "txtSk_3" maps to "Sk_3" and
            ' "txtSite_3" to "Site_3".
            For i As Integer = 1 To 10
                Dim sk As TELTANORTextBox = grpStock.Controls("txtSk_" & i.ToString)
                If sk IsNot Nothing Then
                    sk.Text = __globalPreset.BulkTagsValue(sk.Name.Substring(3), "")
                End If
                Dim ensite As TELTANORTextBox = grpSite.Controls("txtSite_" & i.ToString)
                If ensite IsNot Nothing Then
                    ensite.Text = __globalPreset.BulkTagsValue(ensite.Name.Substring(3), "")
                End If
            Next


            cmbReportSort.SelectedIndex = __globalPreset.BulkTagsValue("cmbsb", "0")
            cmbReportOptions.SelectedIndex = __globalPreset.BulkTagsValue("cmbro", "0")
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title")

            ' The default "Y" leaves the box checked when no value was saved.
            chkPrintOutstanding.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpb", "Y"))
            ' Focus goes to the start date once the fields are filled.
            qdtStartDate.MaskedTB.Focus()
        End If
    End Sub

    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text)
        ' DateOnScreen is converted to CCYYMMDD so LoadPresets can parse it back.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen))
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen))

        __globalPreset.AddBulkTagValue("valfrom", txtIssueNoFrom.Text)
        __globalPreset.AddBulkTagValue("valto", txtIssueNoTo.Text)
        __globalPreset.AddBulkTagValue("line", txtIssueLineNo.Text)

        ' Combo indices are saved as strings and read back as indices, e.g. index 2 is saved as
        ' "2".
        __globalPreset.AddBulkTagValue("cmbss", cmbSiteSelection.SelectedIndex.ToString)

        ' The same names and key rule as in LoadPresets are used, so every stock and site box
        ' round-trips.
        For i As Integer = 1 To 10
            Dim sk As TELTANORTextBox = grpStock.Controls("txtSk_" & i.ToString)

            If sk IsNot Nothing Then
                __globalPreset.AddBulkTagValue(sk.Name.Substring(3), sk.Text)
            End If
            Dim ensite As TELTANORTextBox = grpSite.Controls("txtSite_" & i.ToString)

            If ensite IsNot Nothing Then
                __globalPreset.AddBulkTagValue(ensite.Name.Substring(3), ensite.Text)
            End If
        Next

        __globalPreset.AddBulkTagValue("cmbsb", cmbReportSort.SelectedIndex.ToString)
        __globalPreset.AddBulkTagValue("cmbro", cmbReportOptions.SelectedIndex.ToString)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text)
        __globalPreset.AddBulkTagValue("chkpb", modGlobal.BooleanToHPYesNo(chkPrintOutstanding.Checked))


        'Save the preset
        __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1200", TELTANORClass.UserDiNo, "0001")

    End Sub
    Private Sub ClearPresets()


    End Sub


#End Region

    ''' <summary>
    ''' The button stays disabled until SaveData returns, so the same request cannot be submitted
    ''' twice while it runs.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

End Class
