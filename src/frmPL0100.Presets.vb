' Sets up a report request form's parameter controls and keeps them in step with a per-user preset
' store. Both constructors run the base constructor, the designer's InitializeComponent and then
' PeformStartupChores. That routine fills the selection, subtotal and sort lists with fixed items,
' clears the form and, when global saving is on, reloads the last saved values. LoadPresets and
' SavePresets share one set of tag names under the same "PL0100", user and "0001" key, storing
' lists as their selected index and check boxes as Y/N. SubmitJob holds its toolbar button
' disabled while SaveData runs.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.CodeTable
Imports TELTANORSystem.ConstantsAndStructures.CodeTable.CodeTable
Imports TELTANORSystem.DataProvider
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETDatabase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Partial Public Class frmPL0100
    Inherits VirtualReportForm

    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The lists are filled before ClearForm and LoadPresets because the indexes those steps select
    ''' refer to the items added here. ClearForm runs before LoadPresets, so saved values overwrite
    ''' the cleared ones and any tag that fails to load leaves the cleared value.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' Field Date styles
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.StandardClickableOneShot)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.ProcessingMode, TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE)

        PopulateSelectionSwitches()
        PopulateSummarySubtotalsBy()
        PopulateSortBy()
        ClearForm()

        ' Both menu checks come from the same global flag, so exactly one of them starts checked.
        tsmRetainParameters.Checked = ReportPresets.DefaultWarrantPresets.GlobalSaveActivated
        tsmClearOnExit.Checked = Not ReportPresets.DefaultWarrantPresets.GlobalSaveActivated

        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    Private Sub PopulateSummarySubtotalsBy()
        With cmbSummarySubtotalsBy
            .Clear()
            .AddItem("1 - Route", "1")
            .AddItem("2 - Site", "2")
            .AddItem("3 - None", "3")
            ' Index 1 is "2 - Site", which matches the "1" fallback LoadPresets uses for the
            ' "cmbssb" tag.
            .SelectedIndex = 1
        End With
    End Sub

    Private Sub PopulateSortBy()
        With cmbSSSortBy
            .Clear()
            .AddItem("1 - Stock No", "1")
            .AddItem("2 - WH locator, Stock No", "2")
            ' With the flag off the list has only two items, so a saved index of 2 only names an
            ' item when the flag is on.
            If __IsOBRILOR Then
                .AddItem("3 - Route, Stop, Site", "3")
            End If
            .SelectedIndex = 0
        End With

        With cmbIISortBy
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue No", "2")
            .AddItem("3 - Site, date", "3")
            .AddItem("4 - Site, issue", "4")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateSelectionSwitches()
        With cmbSCSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            ' Index 2 is "A - All", the same default LoadPresets falls back to for "cmbsc" and
            ' "cmbsite".
            .SelectedIndex = 2
        End With

        With cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 2
        End With
    End Sub

    Private Sub LoadPresets()
        ' A failing statement, such as CInt on a non-numeric index tag, is skipped and loading
        ' goes on, so one bad tag leaves only its own control at the cleared value.
        On Error Resume Next

        ' When GetBulkTags reports no saved set, the method stops here and every control keeps the
        ' value ClearForm gave it.
        If Not __globalPreset.GetBulkTags(__globalPresetSystem, "PL0100", UserDiNo, "0001") Then Exit Sub

        ' The warehouse validation handler is called directly, as if the field had been validated,
        ' so anything that depends on the warehouse reacts before the remaining fields are filled.
        txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
        HandleWarehouseValidation(Me, System.EventArgs.Empty)
        txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
        txtIssueNumberFrom.Text = __globalPreset.BulkTagsValue("issfrom", "")
        txtIssueNumberTo.Text = __globalPreset.BulkTagsValue("issto", "")
        ' Dates are stored as CCYYMMDD strings. The control is cleared first and only set when the
        ' stored value parses to a nonzero date, so a date that was never saved leaves the field
        ' blank.
        Dim tmpDate As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
        qdtStartDate.ClearDate()
        If Not isZeroDate(tmpDate) Then
            If tmpDate = Date.Today Then qdtStartDate.Value = GetTomorrow()
            qdtStartDate.Value = tmpDate
        End If

        tmpDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
        qdtEndDate.ClearDate()
        If Not isZeroDate(tmpDate) Then
            If tmpDate = Date.Today Then qdtEndDate.Value = GetTomorrow()
            qdtEndDate.Value = tmpDate
        End If

        Dim tmpField As TELTANORTextBox
        ' Each pass builds names such as "txtRoute_3" and looks them up in their group box,
        ' skipping any name the box doesn't hold. The tag is the control name without its first
        ' three characters, so txtSite_4 is stored as "Site_4", and SavePresets builds the same
        ' names.
        For jj As Integer = 1 To 10
            'route
            Dim txtBoxKey As String = "txtRoute_"
            tmpField = CType(grpRoute.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                tmpField.Text = __globalPreset.BulkTagsValue(tmpField.Name.Substring(3), "")
            End If

            'sc
            txtBoxKey = "txtSC_"
            tmpField = CType(grpSC.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                tmpField.Text = __globalPreset.BulkTagsValue(tmpField.Name.Substring(3), "")
            End If

            'stock
            txtBoxKey = "txtStock_"
            tmpField = CType(grpStock.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                tmpField.Text = __globalPreset.BulkTagsValue(tmpField.Name.Substring(3), "")
            End If

            'site
            txtBoxKey = "txtSite_"
            tmpField = CType(grpSites.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                tmpField.Text = __globalPreset.BulkTagsValue(tmpField.Name.Substring(3), "")
            End If

        Next jj
        ' Each fallback index matches the default its Populate method selects: 2, 2, 0, 1 and 0.
        ' The two sort tags come from the control names with "cmb" dropped, so cmbSSSortBy becomes
        ' "SSSortBy".
        cmbSCSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsc", "2"))
        cmbSiteSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsite", "2"))
        cmbSSSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue(cmbSSSortBy.Name.Substring(3), "0"))
        cmbSummarySubtotalsBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbssb", "1"))
        cmbIISortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue(cmbIISortBy.Name.Substring(3), "0"))
        chkPrintStockSummaryPickList.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("ssprint", "Y"))
        chkSSPrintAddtlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw1print", "N"))
        chkPrintIssueItemList.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("iiprint", "Y"))
        chkModifiedPickListItemsOnly.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkmplio", "N"))
        chkPrintIssuesInStockNumberOrder.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpiiso", "Y"))
        chkIIPrintAddtlWHLocators.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("aw2print", "N"))
        chkFillImmediately.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkfill", "N"))
        txtReportTitle.Text = __globalPreset.BulkTagsValue("title", "")

        ' Focus goes to the pick list number when it can be edited, and otherwise to the start
        ' date's text box.
        If txtPickListNumber.Editable Then
            txtPickListNumber.Focus()
        Else
            qdtStartDate.MaskedTB.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Every value is collected as a tag first and written only once, by SaveBulkTags at the end.
    ''' Only the "wh" tag is added with True as its third argument.
    ''' </summary>
    Private Sub SavePresets()

        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("issfrom", txtIssueNumberFrom.Text, False)
        __globalPreset.AddBulkTagValue("issto", txtIssueNumberTo.Text, False)
        ' DateOnScreen is written as CCYYMMDD so that getDateFromCCYYMMDDString in LoadPresets can
        ' read it back.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsc", cmbSCSelection.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbsite", cmbSiteSelection.SelectedIndex.ToString, False)

        Dim tmpField As TELTANORTextBox
        ' Walks the same ten suffixes and the same group boxes as LoadPresets, so every text box
        ' that can be loaded is also saved under the same tag.
        For jj As Integer = 1 To 10
            'route
            Dim txtBoxKey As String = "txtRoute_"
            tmpField = CType(grpRoute.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                __globalPreset.AddBulkTagValue(tmpField.Name.Substring(3), tmpField.Text, False)
            End If

            'sc
            txtBoxKey = "txtSC_"
            tmpField = CType(grpSC.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                __globalPreset.AddBulkTagValue(tmpField.Name.Substring(3), tmpField.Text, False)
            End If

            'stock
            txtBoxKey = "txtStock_"
            tmpField = CType(grpStock.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                __globalPreset.AddBulkTagValue(tmpField.Name.Substring(3), tmpField.Text, False)
            End If

            'site
            txtBoxKey = "txtSite_"
            tmpField = CType(grpSites.Controls(txtBoxKey & jj.ToString), TELTANORTextBox)
            If tmpField IsNot Nothing Then
                __globalPreset.AddBulkTagValue(tmpField.Name.Substring(3), tmpField.Text, False)
            End If

        Next jj

        ' These tags come from the control names, so renaming either combo changes its tag, and
        ' values saved under the old name are no longer read.
        __globalPreset.AddBulkTagValue(cmbSSSortBy.Name.Substring(3), cmbSSSortBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbssb", cmbSummarySubtotalsBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue(cmbIISortBy.Name.Substring(3), cmbIISortBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("ssprint", BooleanToHPYesNo(chkPrintStockSummaryPickList.Checked, False), False)
        __globalPreset.AddBulkTagValue("aw1print", BooleanToHPYesNo(chkSSPrintAddtlWHLocators.Checked, False), False)
        __globalPreset.AddBulkTagValue("iiprint", BooleanToHPYesNo(chkPrintIssueItemList.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkmplio", BooleanToHPYesNo(chkModifiedPickListItemsOnly.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkpiiso", BooleanToHPYesNo(chkPrintIssuesInStockNumberOrder.Checked, False), False)
        __globalPreset.AddBulkTagValue("aw2print", BooleanToHPYesNo(chkIIPrintAddtlWHLocators.Checked, False), False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("chkfill", BooleanToHPYesNo(chkFillImmediately.Checked, False), False)

        ' The key parts must match the GetBulkTags call in LoadPresets, or the saved set is never
        ' found again.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "PL0100", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The button stays disabled while SaveData runs, so it can't be clicked again during the save.
    ''' IsDirty is cleared only when SaveData reports success, and the button is enabled again in
    ''' either case.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting request. Please wait...")
        If SaveData() Then
            IsDirty = False
        End If

        tsbSubmitJob.Enabled = True
    End Sub

End Class
