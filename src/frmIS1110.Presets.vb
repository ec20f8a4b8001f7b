' Sets up the IS1110 report form and saves and restores its settings as presets. Both constructors
' call the base form and InitializeComponent, then PeformStartupChores. That method configures the
' toolbar, status strip and date pickers, fills the selection and sort combos and clears the form.
' It then calls LoadPresets if global preset saving is active. LoadPresets reads tagged values
' from the shared __globalPreset object and SavePresets writes the same tags back, so the two must
' use identical keys and the same key scheme. SubmitJob disables its toolbar button while SaveData
' runs.
Imports System.Data.SqlClient
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmIS1110
    Inherits VirtualReportForm

#Region "field declarations"

#End Region

    ''' <summary>
    ''' The base constructor and InitializeComponent must run first so that the controls exist
    ''' before PeformStartupChores touches them.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same as the other constructor but without a reference node; both share the same startup
    ''' path.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: the combos are filled and the form cleared before presets
    ''' load, because presets restore combo choices by index. Any exception ends the remaining steps
    ''' without a message.
    ''' </summary>
    Private Sub PeformStartupChores()
        Try
            SetupToolbarAndMenus() 'Setup form with standard toolbar and menus

            _SSManager = New TELTANORStatusStripManager(Me)
            ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Today)
            ' Sets up the status strips for add mode; the flags are passed straight to the status
            ' strip manager.
            _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, _
                TELTANORStatusStripMode.ShowAll, DATA_FORM_MODE.FormAddMode)
            ClearDatesOnForm(Me)


            ' These fills must come before LoadPresets, which sets SelectedIndex on these combos.
            PopulateSiteAndRouteSelection()
            PopulateSortBy()

            ClearForm()

            'Check for and load presets
            If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated = True Then LoadPresets()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both combos get the same three items with codes I, E and A, and default to index 2, "A -
    ''' All". Presets store the index, so reordering these items changes what a saved preset
    ''' selects.
    ''' </summary>
    Private Sub PopulateSiteAndRouteSelection()
        With cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 2
        End With

        With cmbRouteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 2
        End With
    End Sub

    ''' <summary>
    ''' The shipping sort defaults to index 3, "4 - Site, issue", and the routing sort to index 0,
    ''' "1 - Stop #, site". Saved presets hold these indexes, so the item order must stay stable.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortByDS
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue", "2")
            .AddItem("3 - Site, date", "3")
            .AddItem("4 - Site, issue", "4")
            .AddItem("5 - Route, stop, site", "5")
            .SelectedIndex = 3
        End With

        With cmbSortByRR
            .Clear()
            .AddItem("1 - Stop #, site", "1")
            .AddItem("2 - Site", "2")
            .SelectedIndex = 0
        End With
    End Sub

#Region "Presets"
    ''' <summary>
    ''' With On Error Resume Next, only the GetBulkTags error is checked. A failing statement later
    ''' in the body is skipped and loading carries on with the next one.
    ''' </summary>
    Private Sub LoadPresets()
        '===================================================================================
        'Code supporting presets
        '===================================================================================

        On Error Resume Next

        ' The preset is identified by system, report code "IS1110", user number and "0001";
        ' SavePresets writes under the same four values.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "IS1110", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        ' When no preset is stored, the controls keep the defaults set during startup and
        ' ClearForm.
        If found = True Then

            ' The second argument is the fallback when a tag is absent; for example, the warehouse
            ' falls back to the current global warehouse number.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            'Preset picklist numbers
            Dim currPLno As Integer
            Dim currPLName As String
            Dim currPLControl As TELTANORTextBox
            ' Finds txtPickList_1 through txtPickList_28 by name inside grpPickList, and skips any
            ' name that has no control. Each box maps to a tag such as "pl_7".
            For currPLno = 1 To 28
                currPLName = "txtPickList_"
                currPLControl = DirectCast(grpPickList.Controls(currPLName & currPLno.ToString), TELTANORTextBox)

                If (currPLControl IsNot Nothing) Then
                    currPLControl.Text = __globalPreset.BulkTagsValue("pl_" & currPLno.ToString, "")
                End If
            Next currPLno

            'Preset site values
            cmbSiteSelection.SelectedIndex = __globalPreset.BulkTagsValue("cmbss", "2")
            ' The stored tag text is converted to the integer index, so the default "2" selects "A
            ' - All".
            cmbRouteSelection.SelectedIndex = __globalPreset.BulkTagsValue("cmbrs", "2")

            'Preset Site values
            For sitenum As Integer = 1 To 10
                Dim currSiteName As String = "txtSite_"
                Dim currSiteControl As TELTANORTextBox = CType(grpSite.Controls(currSiteName & sitenum.ToString), TELTANORTextBox)
                If currSiteControl IsNot Nothing Then
                    ' The tag key is the control name without its first three characters. For
                    ' example, "txtSite_4" gives the key "Site_4". Routes use explicit "rt_n" keys
                    ' instead.
                    currSiteControl.Text = __globalPreset.BulkTagsValue(currSiteControl.Name.Substring(3), "")
                End If

                Dim currRouteName As String = "txtRoute_"
                Dim currRouteControl As TELTANORTextBox = CType(grpRoute.Controls(currRouteName & sitenum.ToString), TELTANORTextBox)
                If currRouteControl IsNot Nothing Then
                    currRouteControl.Text = __globalPreset.BulkTagsValue("rt_" & sitenum.ToString, "")
                End If
            Next

            'Preset 1710 Delivery- Shipping/Routing details
            chkPrintDS.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpds", "Y"))
            ' The stored index is given as text; the default "3" matches the startup default of
            ' PopulateSortBy.
            cmbSortByDS.SelectedIndex = __globalPreset.BulkTagsValue("cmbsbds", "3")

            chkPrintAWHLDS.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw1print", "N"))
            chkPrintAODS.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("paods", "N"))
            chkPrintOSBI.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("posbi", "Y"))
            chkPrintDL.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpdl", "Y"))
            chkPrintUPWHL.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("pupwhl", "N"))
            chkTotalsBySD.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("tbsd", "N"))

            'Preset 1710 Routing Report details
            chkPrintRR.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkprr", "Y"))
            cmbSortByRR.SelectedIndex = __globalPreset.BulkTagsValue("cmbsbrr", "0")
            chkPrintAWHLRR.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw2print", "N"))

            'Preset Bulk Prepare Fill Data
            Dim x As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("filldate", ""))
            ' Clearing first means an empty or unparseable stored date leaves the picker blank
            ' instead of keeping an earlier value.
            qdtFillDate.ClearDate()
            If isZeroDate(x) = False Then
                If x = Date.Today Then qdtFillDate.Value = GetTomorrow()
                qdtFillDate.Value = x
            End If

            ' Puts the cursor on the first picklist box once presets are applied.
            txtPickList_1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Mirrors LoadPresets tag for tag; a key renamed here but not there makes that setting fall
    ''' back to its default on the next load.
    ''' </summary>
    Private Sub SavePresets()

        'Preset warehouse and Financial year
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)

        'Preset Picklist information
        For plnum As Integer = 1 To 28
            Dim currPLName As String = "txtPickList_"

            ' A picklist number with no matching control writes no tag, so loading uses the empty
            ' default for it.
            Dim currPLTextBox As TELTANORTextBox = CType(grpPickList.Controls(currPLName & plnum.ToString), TELTANORTextBox)
            If currPLTextBox IsNot Nothing Then __globalPreset.AddBulkTagValue("pl_" & plnum.ToString, currPLTextBox.Text, False)
        Next

        'Preset site values
        __globalPreset.AddBulkTagValue("cmbss", cmbSiteSelection.SelectedIndex.ToString, False)
        ' Combo choices are stored as index text; LoadPresets converts them back to integers.
        __globalPreset.AddBulkTagValue("cmbrs", cmbRouteSelection.SelectedIndex.ToString, False)

        For sitenum As Integer = 1 To 10
            Dim currSiteName As String = "txtSite_"
            Dim currSiteControl As TELTANORTextBox = CType(grpSite.Controls(currSiteName & sitenum.ToString), TELTANORTextBox)
            If currSiteControl IsNot Nothing Then
                ' Uses the same name-derived key as LoadPresets, e.g. "Site_4" for txtSite_4.
                __globalPreset.AddBulkTagValue(currSiteControl.Name.Substring(3), currSiteControl.Text, False)
            End If

            Dim currRouteName As String = "txtRoute_"
            Dim currRouteControl As TELTANORTextBox = CType(grpRoute.Controls(currRouteName & sitenum.ToString), TELTANORTextBox)
            If currRouteControl IsNot Nothing Then
                __globalPreset.AddBulkTagValue("rt_" & sitenum.ToString, currRouteControl.Text, False)
            End If
        Next

        'Preset 1710 Delivery Shipping/Routing details
        __globalPreset.AddBulkTagValue("chkpds", BooleanToHPYesNo(chkPrintDS.Checked, False), False)
        ' Checkboxes are written through BooleanToHPYesNo so that HPYesNoToBoolean can read them
        ' back on load.
        __globalPreset.AddBulkTagValue("cmbsbds", cmbSortByDS.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("aw1print", BooleanToHPYesNo(chkPrintAWHLDS.Checked, False), False)
        __globalPreset.AddBulkTagValue("paods", BooleanToHPYesNo(chkPrintAODS.Checked, False), False)
        __globalPreset.AddBulkTagValue("posbi", BooleanToHPYesNo(chkPrintOSBI.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkpdl", BooleanToHPYesNo(chkPrintDL.Checked, False), False)
        __globalPreset.AddBulkTagValue("pupwhl", BooleanToHPYesNo(chkPrintUPWHL.Checked, False), False)
        __globalPreset.AddBulkTagValue("tbsd", BooleanToHPYesNo(chkTotalsBySD.Checked, False), False)

        'Preset 1710 Routing Report details
        __globalPreset.AddBulkTagValue("chkprr", BooleanToHPYesNo(chkPrintRR.Checked, False), False)
        __globalPreset.AddBulkTagValue("cmbsbrr", cmbSortByRR.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("aw2print", BooleanToHPYesNo(chkPrintAWHLRR.Checked, False), False)

        'Preset Bulk Prepare Fill Data
        __globalPreset.AddBulkTagValue("filldate", getCCYYMMDDStringFromDate(qdtFillDate.DateOnScreen), False)

        ' Persists every tag added above under the same identifiers that LoadPresets passes to
        ' GetBulkTags.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "IS1110", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
        'Not needed - Presets are simply written over
    End Sub
#End Region

    ''' <summary>
    ''' Turns off the submit button while SaveData runs so the job cannot be started again in the
    ''' meantime, then turns it back on.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")

        SaveData()

        tsbSubmitJob.Enabled = True
    End Sub

End Class
