' Builds and wires up the BI1103 report form. Both constructors pass their arguments to
' VirtualReportForm, create the controls, then run PeformStartupChores. That routine sets up the
' toolbar icons, status strip, date-picker style and the two combos, resets the form, and loads
' the user's saved preset when global presets are on. Presets are stored as tag/value pairs under
' "BI1103", the user's UserDiNo and "0001". SubmitJob wraps SaveData with the submit button
' disabled.
Option Explicit On
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmBI1103
    Inherits VirtualReportForm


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
    ''' Backing fields for CurrStartDate, CurrEndDate and CurrReportTitle; the dates start at
    ''' ZERO_DATE and the title at Nothing until GetData fills them.
    ''' </summary>
    Private _currStartDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, _currEndDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, _currReportTitle As String = Nothing

    ''' <summary>
    ''' Order matters here: the status manager must exist before anything calls DisplayStatus, and
    ''' the combos must be filled before ClearForm sets their SelectedIndex to 0.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        _SSManager = New TELTANORStatusStripManager(Me)


        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.TextBox)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Full, TELTANOREnumerations.DATA_FORM_MODE.ADD)

        ClearDatesOnForm(Me)

        PopulateReportTypes()
        PopulateSortBy()

        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If

    End Sub
    ''' <summary>
    ''' Index 0 carries tag "1" and index 1 tag "2". The type-change handler and LoadPresets test
    ''' the index, while GetData, ValidateData and ToString test the tag, so reordering or inserting
    ''' items would put them out of step.
    ''' </summary>
    Private Sub PopulateReportTypes()

        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue number", "2")
            .SelectedIndex = 0

        End With


    End Sub
    ''' <summary>
    ''' The chosen item's tag becomes CurrSortBy and is written as one character in the request.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - By issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub LoadPresets()

        ' This error mode stays active for the whole routine, and only a failure in GetBulkTags is
        ' reported. Any later failing statement is skipped, and its control keeps its current
        ' value.
        On Error Resume Next

        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1103", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' The report type is restored before the range fields because changing it clears them.
            ' Index 1 then reads the issue numbers and any other index reads the dates, which are
            ' stored as CCYYMMDD text.
            Dim d As Date

            'Warehouse
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)

            'Fiscal year
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)

            'Report title
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            ' 1 - Report type
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))

            ' 2 - Fields to handle by type
            If cmbReportType.SelectedIndex = 1 Then
                ' Fields and corresponding tags:

                ' Order nummber from
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")

                ' Order nummber to
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Fields and corresponding tags:

                ' Date from
                d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                ' Each picker is cleared first, so a preset date that isZeroDate reports as zero
                ' leaves the picker empty.
                qdtStartDate.ClearDate()
                If Not isZeroDate(d) Then
                    If d = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = d
                End If

                ' Date to
                d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(d) Then
                    If d = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = d
                End If
            End If

            ' 3 - Sort by
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Stores every field whatever the report type, so both the dates and the issue numbers
    ''' survive, and LoadPresets reads the pair for the saved type. Both combos are saved by index,
    ''' not tag.
    ''' </summary>
    Private Sub SavePresets()

        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        ' Store here every field related with report values and sort bys


        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)

        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)

        ' Saved under the same report name, user and "0001" key that LoadPresets reads.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1103", TELTANORClass.UserDiNo, "0001")


    End Sub
    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' Disabling the button also disables tsmSubmitJob through CentralEnabledChangedHandler, so
    ''' neither can be clicked while SaveData runs. SaveData's result is not used here because
    ''' SaveData already shows the response in the status bar.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each button and its menu twin get the same icon; the shortcut keys appear only in the button
    ''' tooltips.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
    End Sub

#Region " TELTANORStatusStrip Manager "

    ''' <summary>
    ''' Created in PeformStartupChores and exposed read-only through SSManager.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
#End Region

End Class
