' Drives a stock report request form. At startup it fills the option combos, resets the form to
' defaults and, when the global preset flag is on, overlays saved presets. On submit, SaveData
' calls ValidateData. ValidateData normalises and checks the codes, calls GetData to rebuild
' CurrReportReqParms from the controls, checks the warehouse and FY with the server, and SaveData
' then sends the request and keeps the response for the job script viewer. The stock class combos
' depend on the warehouse, so every path that changes the warehouse refills those combos before
' any class is chosen.
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase

Partial Public Class frmSK1205
    Inherits VirtualReportForm

    ''' <summary>
    ''' The order matters here. The status strip manager must exist before anything calls
    ''' DisplayStatus, and the combos must hold their items before ClearForm sets their
    ''' SelectedIndex values. Presets load last so that they override the defaults ClearForm has
    ''' just set.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        modGlobal.ChangeDatePickerStyle(Me, QSSEnumerations.QSSDatePickerStyle.Standard)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, QSSEnumerations.QSSStatusStripMode.Standard, QSSEnumerations.DATA_FORM_MODE.VIEW_MODE)
        PopulateFYProcessing()
        PopulateReportType()
        PopulateExtractType()
        PopulateReportSort()
        PopulateReportFormat()
        PopulateStockClassSelection()
        PopulateStockItemsSelection()
        ' ClearForm also fills the eight stock class combos for the global warehouse through
        ' FilterStockClassesByWH, so they are only usable after this call.
        Me.ClearForm()
        ' Presets are restored automatically only when the global save flag is set; otherwise the
        ' form opens with ClearForm's defaults.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub

    '*****************************************************************************************************************
    ' PopulateFYProcessing populates the FYProcessing combo
    '*****************************************************************************************************************
    Private Sub PopulateFYProcessing()
        With Me.cmbFYProcessing
            .Clear()
            ' The display text and the tag are separate. GetData sends the tag ("1" or "2"), but
            ' presets store the SelectedIndex, so reordering these items would change what a saved
            ' preset selects.
            .AddItem("1 - This year only", "1")
            .AddItem("2 - All open years", "2")
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateReportType populates the ReportType combo
    '*****************************************************************************************************************
    Private Sub PopulateReportType()
        With Me.cmbReportType
            .Clear()
            .AddItem("1 - Include active stock items only", "1")
            .AddItem("2 - Include deleted stock items only", "2")
            .AddItem("3 - Include both active and deleted stock", "3")
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateExtractType populates the ExtractType combo
    '*****************************************************************************************************************
    Private Sub PopulateExtractType()
        With Me.cmbExtractType
            .Clear()
            .AddItem("1 - Select only stock items that need to be re-ordered", "1")
            .AddItem("2 - Select only stock items that have exceeded the Max On-hand amount", "2")
            .AddItem("3 - Select all stock items", "3")
            ' Index 2 is the third item, "Select all stock items". ClearForm also uses 2, and
            ' LoadPresets uses "2" as its fallback, so the three defaults agree.
            .SelectedIndex = 2
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateReportSort populates the ReportSort combo
    '*****************************************************************************************************************
    Private Sub PopulateReportSort()
        With Me.cmbReportSort
            .Clear()
            .AddItem("1 - Sort by stock class, then by stock number", "1")
            .AddItem("2 - Sort by stock class, then by stock name", "2")
            ' When the flag is false the combo holds only two items, so indexes 2 and 3 do not
            ' exist. A preset holding either index cannot be applied to this combo.
            If modGlobal.__IsQDBI Then
                .AddItem("3 - Sort by stock number only", "3")
                .AddItem("4 - Sort by stock name only", "4")
            End If
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateReportFormat populates the ReportFormat combo
    '*****************************************************************************************************************
    Private Sub PopulateReportFormat()
        With Me.cmbReportFormat
            .Clear()
            .AddItem("1 - Print stock quantities on the report", "1")
            .AddItem("2 - Do not print stock quantities on the report", "2")
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateStockClassSelection populates the StockClassSelection combo
    '*****************************************************************************************************************
    Private Sub PopulateStockClassSelection()
        With Me.cmbStockClassSelection
            .Clear()
            ' These single-letter tags, not the indexes, become StockClassSelection in GetData. R
            ' is the only option offered here and not in the stock items combo.
            .AddItem("A - Select All stock class codes", "A")
            .AddItem("I - Include the stock class codes selected", "I")
            .AddItem("X - Exclude the stock class codes selected", "X")
            .AddItem("R - Select a range of stock class codes", "R")
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' PopulateStockItemsSelection populates the StockItemsSelection combo
    '*****************************************************************************************************************
    Private Sub PopulateStockItemsSelection()
        With Me.cmbStockItemsSelection
            .Clear()
            .AddItem("A - Select All stock items", "A")
            .AddItem("I - Include the stock items selected", "I")
            .AddItem("X - Exclude the stock items selected", "X")
            .SelectedIndex = 0
        End With
    End Sub

    '*****************************************************************************************************************
    ' LoadPresets loads form parameter presets
    '*****************************************************************************************************************
    Private Sub LoadPresets()
        ' Restores the form from the bulk tags stored under the same system, report key, user and
        ' "0001" that SavePresets writes. Each BulkTagsValue call supplies a fallback for a tag
        ' that was never saved.
        Dim idx As Integer
        Dim lBaseCtlName As String
        Dim lCtlName As String
        Dim cmb As QSSComboBox
        Dim key As String
        Dim txt As QSSTextBox

        ' With On Error Resume Next, any failing statement below is skipped and the rest still
        ' run. A stored index out of range for its combo, or a failed CInt, leaves that one
        ' control as it was.
        On Error Resume Next

        ' Err is checked straight after the fetch, so a failed lookup stops here with a status
        ' message. If no preset is found, the form is left untouched.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SK1205", QSSClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then

            ' The warehouse is restored first because the stock class lists below are rebuilt for
            ' it. Selecting classes before refiltering would pick from the previous warehouse's
            ' list.
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            ' Re-filter the stock classes drop downs for the preset's warehouse before restoring them
            FilterStockClassesByWH(Me.txtWarehouse.Text)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", QSSClass.UserYear)

            ' Combos are restored by position. For example, a stored "1" selects "2 - All open
            ' years" no matter what tag that item carries.
            Me.cmbFYProcessing.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbfyp", "0"))
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            Me.cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            Me.cmbExtractType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbet", "2"))
            Me.cmbReportSort.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            Me.cmbReportFormat.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrf", "0"))
            Me.chkPrintWHLocs.Checked = modGlobal.HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpwl", "Y"))

            Me.cmbStockClassSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbscs", "0"))
            ' The eight class combos are found by name (cmbStockClass_1 to cmbStockClass_8) inside
            ' grpStockClass, and a missing one is skipped. Selection is by stored tag rather than
            ' by index, because the refiltered list's order depends on the warehouse.
            For idx = 1 To 8
                lBaseCtlName = "cmbStockClass_"
                lCtlName = lBaseCtlName & idx.ToString
                cmb = DirectCast(grpStockClass.Controls(lCtlName), QSSComboBox)
                If cmb IsNot Nothing Then
                    key = __globalPreset.BulkTagsValue("sc_" & idx.ToString, "")
                    SelectItemByTag(cmb, key)
                End If
            Next

            Me.cmbStockItemsSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsis", "0"))
            ' The thirty stock item boxes are filled the same way. A box with no saved tag gets an
            ' empty string, which clears any earlier text.
            For idx = 1 To 30
                lBaseCtlName = "txtStockItem_"
                lCtlName = lBaseCtlName & idx.ToString
                txt = DirectCast(grpStockItems.Controls(lCtlName), QSSTextBox)
                If txt IsNot Nothing Then
                    txt.Text = __globalPreset.BulkTagsValue("sk_" & idx.ToString, "")
                End If
            Next

            Me.cmbFYProcessing.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Writes the same tag names that LoadPresets reads. Combos are saved as SelectedIndex, except
    ''' the stock class combos, which are saved as their selected item's tag so they survive a
    ''' reordered list.
    ''' </summary>
    Private Sub SavePresets()
        Dim idx As Integer
        Dim lBaseCtlName As String
        Dim lCtlName As String
        Dim cmb As QSSComboBox
        Dim key As String
        Dim txt As QSSTextBox

        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)

        __globalPreset.AddBulkTagValue("cmbfyp", Me.cmbFYProcessing.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", Me.cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbet", Me.cmbExtractType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbsb", Me.cmbReportSort.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbrf", Me.cmbReportFormat.SelectedIndex.ToString, False)
        ' The check box is stored as a Yes/No string. LoadPresets falls back to "Y" (checked) when
        ' the tag is missing, while ClearForm leaves it unchecked.
        __globalPreset.AddBulkTagValue("chkpwl", modGlobal.BooleanToHPYesNo(Me.chkPrintWHLocs.Checked, False), False)
        __globalPreset.AddBulkTagValue("cmbscs", Me.cmbStockClassSelection.SelectedIndex.ToString, False)

        ' Only combos found by name in grpStockClass are saved; a missing control simply produces
        ' no sc_ tag.
        For idx = 1 To 8
            lBaseCtlName = "cmbStockClass_"
            lCtlName = lBaseCtlName & idx.ToString
            cmb = DirectCast(grpStockClass.Controls(lCtlName), QSSComboBox)
            If cmb IsNot Nothing Then
                key = CStr(GetSelectedListItemTag(cmb))
                __globalPreset.AddBulkTagValue("sc_" & idx.ToString, key, False)
            End If
        Next

        __globalPreset.AddBulkTagValue("cmbsis", Me.cmbStockItemsSelection.SelectedIndex.ToString, False)
        For idx = 1 To 30
            lBaseCtlName = "txtStockItem_"
            lCtlName = lBaseCtlName & idx.ToString
            txt = DirectCast(grpStockItems.Controls(lCtlName), QSSTextBox)
            If txt IsNot Nothing Then
                __globalPreset.AddBulkTagValue("sk_" & idx.ToString, txt.Text, False)
            End If
        Next

        ' The system, report key, user and "0001" arguments match those in LoadPresets'
        ' GetBulkTags call, so a later load reads back exactly this set.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SK1205", QSSClass.UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()

    End Sub

    '*****************************************************************************************************************
    ' SubmitJob submits the report request
    '*****************************************************************************************************************
    Private Sub SubmitJob(sender As Object, e As System.EventArgs)

        ' The toolbar button is disabled for the duration of the call so it cannot be clicked
        ' again while SaveData runs. SaveData runs on this thread, so the button is re-enabled as
        ' soon as it returns.
        tsbSubmitJob.Enabled = False

        DisplayStatus("Submitting report. Please wait...")

        ' The Boolean result is not used here. SaveData and ValidateData report success or the
        ' first failure through the status strip.
        SaveData()

        tsbSubmitJob.Enabled = True

    End Sub

    '*****************************************************************************************************************
    ' SetupToolbarAndMenus sets up menu items
    '*****************************************************************************************************************
    Private Sub SetupToolbarAndMenus()

        ' The toolbar buttons and their menu counterparts are given the same icons, so each action
        ' looks the same in both places. The shortcut keys appear only in the tooltip text.
        tsbSaveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        tsbReset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        ' File

        tsmSaveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap

        tsmRetrieveReportPreset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap

        tsmPrintScreen.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap

        ' Edit

        tsmUndoChanges.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap

        tsmReset.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap

        ' Tools

        tsmSubmitJob.Image = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap


    End Sub

#Region " Properties "

    ''' <summary>
    ''' Stays Nothing until the first submit reaches the server. The JobScript menu handler checks
    ''' for Nothing before opening the viewer.
    ''' </summary>
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    ''' <summary>
    ''' CurrWarehouse, CurrFY and CurrReportTitle are snapshots of the text boxes, taken by each
    ''' GetData call just before the request parameters are built.
    ''' </summary>
    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(value As String)
            _currReportTitle = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so only this class can assign the caller.
    ''' </summary>
    Public Property Caller() As Object
        Get
            Return Me._caller
        End Get
        Private Set(value As Object)
            Me._caller = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the manager created in PeformStartupChores. DisplayStatus goes through it, so it
    ''' must be set before any status message is shown.
    ''' </summary>
    Public Overloads ReadOnly Property SSManager As QSSStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced with a new object on every GetData call. ValidateData's checks and SaveData's
    ''' request both read the one built during that validation pass.
    ''' </summary>
    Public Property CurrReportReqParms As SK1205RequestParms
        Get
            Return Me._currReportReqParms
        End Get
        Private Set(value As SK1205RequestParms)
            Me._currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Overridden functions and subs"

    ''' <summary>
    ''' Restores every control to its default. Any exception is swallowed by the Try block, and
    ''' everything after the failing statement is then left unreset. For example, if a named stock
    ''' control is not found, DirectCast yields Nothing and the next line throws.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = modGlobal.__GlobalWarehouse.Key
            ' Re-filter the stock classes drop downs in case the FIFO status of the new warehouse is different
            FilterStockClassesByWH(modGlobal.__GlobalWarehouse.Key)
            Me.txtFY.Text = QSSClass.UserYear

            Me.txtReportTitle.Clear()
            modGlobal.ClearDatesOnForm(Me)

            Me.cmbFYProcessing.SelectedIndex = 0
            Me.cmbReportType.SelectedIndex = 0
            ' Index 2 is the third extract option, matching PopulateExtractType's default.
            Me.cmbExtractType.SelectedIndex = 2
            Me.cmbReportSort.SelectedIndex = 0
            Me.cmbReportFormat.SelectedIndex = 0

            ' Unchecked here, although a preset with no chkpwl tag restores it as checked.
            Me.chkPrintWHLocs.Checked = False

            Me.cmbStockClassSelection.SelectedIndex = 0
            Me.cmbStockItemsSelection.SelectedIndex = 0

            For idx As Integer = 1 To 8
                Dim lBaseCtlName As String = "cmbStockClass_"
                Dim lCtlName As String = lBaseCtlName & idx.ToString
                Dim cmb As QSSComboBox = DirectCast(Me.grpStockClass.Controls(lCtlName), QSSComboBox)
                ' Every class combo goes back to its first entry, whatever FilterStockClassesByWH
                ' placed there.
                cmb.SelectedIndex = 0
            Next

            For idx As Integer = 1 To 30
                Dim lBaseCtlName As String = "txtStockItem_"
                Dim lCtlName As String = lBaseCtlName & idx.ToString
                Dim txt As QSSTextBox = DirectCast(Me.grpStockItems.Controls(lCtlName), QSSTextBox)
                txt.Clear()
            Next

            Me.txtReportTitle.Focus()

        Catch ex As Exception
            ' ugh!
        End Try
    End Sub

    ''' <summary>
    ''' Both CloseForm overloads just close the form; the caller argument is not used.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' With no body, both DeleteData overloads return the default Boolean value, False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean

    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As QSSEnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Sub DisplayStatus(msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Builds a fresh request object from the controls. Each combo contributes its selected tag,
    ''' not its index, so the server receives codes such as "3" or "X".
    ''' </summary>
    Public Overrides Sub GetData()

        Me.CurrWarehouse = txtWarehouse.Text
        Me.CurrFY = txtFY.Text
        Me.CurrReportTitle = txtReportTitle.Text

        ' Form the request parameters
        Me.CurrReportReqParms = New SK1205RequestParms(QSSClass.UserDiNo, Me.CurrWarehouse, Me.CurrFY, Me.CurrReportTitle, "0000")
        With Me.CurrReportReqParms
            .FyProcessing = modGlobal.GetSelectedListItemTag(Me.cmbFYProcessing)
            .ReportType = modGlobal.GetSelectedListItemTag(Me.cmbReportType)
            .ExtractType = modGlobal.GetSelectedListItemTag(Me.cmbExtractType)
            .ReportSort = modGlobal.GetSelectedListItemTag(Me.cmbReportSort)
            .ReportFormat = modGlobal.GetSelectedListItemTag(Me.cmbReportFormat)
            .PrintWHLocs = Me.chkPrintWHLocs.Checked
            .StockClassSelection = modGlobal.GetSelectedListItemTag(Me.cmbStockClassSelection)

            For idx As Integer = 1 To 8
                Dim cmb As QSSComboBox = DirectCast(Me.grpStockClass.Controls("cmbStockClass_" & idx.ToString), QSSComboBox)
                ' The controls are numbered from 1 and the arrays from 0, so cmbStockClass_1 fills
                ' StockClasses(0). The arrays must therefore hold 8 and 30 entries.
                .StockClasses(idx - 1) = modGlobal.GetSelectedListItemTag(cmb)
            Next

            .StockItemsSelection = modGlobal.GetSelectedListItemTag(Me.cmbStockItemsSelection)

            For idx As Integer = 1 To 30
                Dim txt As QSSTextBox = DirectCast(Me.grpStockItems.Controls("txtStockItem_" & idx.ToString), QSSTextBox)
                ' Stock item text is copied as it is, blanks included. Normalisation and
                ' compaction happen earlier, in ValidateData.
                .StockItems(idx - 1) = txt.Text
            Next
        End With

    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As System.Drawing.Color

    ''' <summary>
    ''' ValidateData also calls GetData, so a successful validation leaves CurrReportReqParms
    ''' current for this request. The response is kept for the job script viewer, its text goes to
    ''' the status strip, and IsOK becomes the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If ValidateData() Then

            ' Launch the report request
            Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)

            Me.DisplayStatus(Me.CurrReportRequestResponse.ToString)

            Return Me.CurrReportRequestResponse.IsOK

        Else
            Return False
        End If
    End Function

    Public Overloads Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As QSSEnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Works in a fixed order: normalise the numeric fields, compact the stock item codes, reject
    ''' duplicates, rebuild the request with GetData, then check the warehouse and FY. At the first
    ''' failure it shows a message, focuses the relevant field where there is one, and returns
    ''' False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        ' edit numeric values
        Me.ValidateNumericValues(Me.txtWarehouse, New EventArgs(), 2)
        Me.ValidateNumericValues(Me.txtFY, New EventArgs(), 2)

        For idx As Integer = 1 To 30
            Me.ValidateNumericValues(DirectCast(Me.grpStockItems.Controls("txtStockItem_" & idx.ToString), QSSTextBox), New EventArgs(), 6)
        Next

        ' shuffle codes
        Me.ShuffleCodes(Me.grpStockItems, Me.txtStockItem_1, 30)

        ' check for duplicate stock item codes
        If CheckDuplicateCodes(Me.grpStockItems, Me.txtStockItem_1, 30) Then
            Me.DisplayStatus("Duplicate Stock item codes found")
            Return False
        End If

        ' GetData runs only after the text has been normalised, so the request carries the edited
        ' values.
        Me.GetData()

        With Me.CurrReportReqParms

            ' Trim makes a warehouse made only of spaces count as empty. The three warehouse
            ' checks run from cheapest to server access: entered, exists, accessible.
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                Me.DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            End If

            If Not MasterfileBroker.ValidateWHNumber(Trim(.WareHouse)) Then
                Me.DisplayStatus("The warehouse you selected does not exist")
                Me.txtWarehouse.Focus()
                Return False
            End If

            If Not GlobalServerCalls.IsWarehouseAccessible(Trim(.WareHouse)) Then
                Me.DisplayStatus("You do not have access to this warehouse")
                Me.txtWarehouse.Focus()
                Return False
            End If

            ' The FY is checked only after the warehouse has passed. An FY error is therefore not
            ' reported while the warehouse is still wrong.
            If String.IsNullOrEmpty(Trim(.FY)) Then
                Me.DisplayStatus("Please enter the FY")
                Me.txtFY.Focus()
                Return False
            End If

            If Not GlobalServerCalls.IsFYAccessible(Trim(.FY)) Then
                Me.DisplayStatus("You do not have access to this FY")
                Me.txtFY.Focus()
                Return False
            End If
        End With

        Return True

    End Function

    Public Overloads Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    ''' <summary>
    ''' Report information is shown in the label, separately from the status strip messages.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(str As String)
        Me.lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Empties all eight class combos. Exceptions are swallowed, so a failure part-way leaves the
    ''' later combos unchanged.
    ''' </summary>
    Private Sub ClearAllStockClassDropDowns()
        Try
            For idx As Integer = 1 To 8
                Dim cmb As QSSComboBox = DirectCast(Me.grpStockClass.Controls("cmbStockClass_" & idx.ToString), QSSComboBox)
                cmb.Clear()
            Next

        Catch ex As Exception
            ' ugh!
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds each of the eight class combos for the given warehouse and current user. Any
    ''' exception stops the loop silently, leaving later combos with their old lists.
    ''' </summary>
    Private Sub FilterStockClassesByWH(wh As String)
        Try
            For idx As Integer = 1 To 8
                Dim cmb As QSSComboBox = DirectCast(Me.grpStockClass.Controls("cmbStockClass_" & idx.ToString), QSSComboBox)
                MasterfileBroker.PopulateStockClassesInCombo(cmb, QSSClass.UserDiNo, True, False, wh)
            Next

        Catch ex As Exception
            ' ugh!
        End Try
    End Sub

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Shared by the warehouse and FY boxes. For a warehouse, the class combos are emptied before
    ''' validation and refilled only if the warehouse both exists and is accessible, so an invalid
    ''' or inaccessible warehouse leaves no stale classes to choose. The Validated event fires after
    ''' focus has moved, so these checks only set a status message and never hold the user in the
    ''' field.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        Me.ValidateNumericValues(sender, e, 2)
        Try
            If sender Is txtWarehouse Then
                Me.ClearAllStockClassDropDowns()
                Dim wh As String = txtWarehouse.Text
                If Not MasterfileBroker.ValidateWHNumber(wh) Then
                    Me.DisplayStatus("The warehouse you selected does not exist")
                    Return
                End If
                If Not GlobalServerCalls.IsWarehouseAccessible(wh) Then
                    Me.DisplayStatus("You do not have access to this warehouse")
                    Return
                End If
                Me.FilterStockClassesByWH(txtWarehouse.Text)

            ElseIf sender Is txtFY Then
                If Not GlobalServerCalls.IsFYAccessible(txtFY.Text) Then
                    Me.DisplayStatus("You do not have access to this FY")
                End If

            End If
        Catch ex As Exception
            ' ugh!
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all thirty item boxes. Each edit normalises its own box, then the whole
    ''' list is compacted at once.
    ''' </summary>
    Private Sub txtStockItem_30_Validated(sender As Object, e As EventArgs) Handles txtStockItem_30.Validated, txtStockItem_29.Validated, txtStockItem_28.Validated, txtStockItem_27.Validated, txtStockItem_26.Validated, txtStockItem_25.Validated, txtStockItem_24.Validated, txtStockItem_23.Validated, txtStockItem_22.Validated, txtStockItem_21.Validated, txtStockItem_20.Validated, txtStockItem_19.Validated, txtStockItem_18.Validated, txtStockItem_17.Validated, txtStockItem_16.Validated, txtStockItem_15.Validated, txtStockItem_14.Validated, txtStockItem_13.Validated, txtStockItem_12.Validated, txtStockItem_11.Validated, txtStockItem_10.Validated, txtStockItem_9.Validated, txtStockItem_8.Validated, txtStockItem_7.Validated, txtStockItem_6.Validated, txtStockItem_5.Validated, txtStockItem_4.Validated, txtStockItem_3.Validated, txtStockItem_2.Validated, txtStockItem_1.Validated
        Me.ValidateNumericValues(sender, e, 6)
        Me.ShuffleCodes(Me.grpStockItems, Me.txtStockItem_1, 30)
    End Sub

    ''' <summary>
    ''' Moves focus to the tool strip when the mouse enters it; any error is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
            ' carry on
        End Try
    End Sub

    ''' <summary>
    ''' Routes every toolbar button and menu item by a substring of its name, and the first match
    ''' wins. For example, "tsmClearOnExit" stops at "ClearOnExit" before reaching the "Close" test.
    ''' A new item's name must not contain a keyword tested earlier, or it will be routed to that
    ''' action.
    ''' </summary>
    Private Sub CentralClickHandler(sender As System.Object, e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbUndoChanges.Click, tsbReset.Click, tsbPrintScreen.Click, tsbSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmUndoChanges.Click, tsmReset.Click, tsmPrintScreen.Click, tsmSubmitJob.Click
        If sender Is Nothing Then Return
        Dim tsItem As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsItem Is Nothing Then Return
        Dim tsName As String = tsItem.Name

        If tsName.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf tsName.Contains("Status") Then
            QSSGlobal.ShowStatus("Client server activity")
        ElseIf tsName.Contains("JobScript") Then
            ' CurrReportRequestResponse is Nothing until a submit has returned, so the viewer
            ' needs a job first.
            If (Me.CurrReportRequestResponse IsNot Nothing) Then
                My.Forms.frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf tsName.Contains("Retain") Then
            ' Retain Parameters and Clear On Exit exclude each other: checking either one unchecks
            ' the other, while unchecking leaves the other alone.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then
                tsmClearOnExit.Checked = False
            End If
        ElseIf tsName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then
                tsmRetainParameters.Checked = False
            End If
        ElseIf tsName.Contains("SaveReportPreset") Then
            ' Saving a preset also turns off Clear On Exit before the values are written.
            tsmClearOnExit.Checked = False
            Me.SavePresets()
        ElseIf tsName.Contains("RetrieveReportPreset") Then
            Me.LoadPresets()
        ElseIf tsName.Contains("Print") Then
            QSSFormPrinter.PrintForm(Me, True, True)
        ElseIf tsName.Contains("Undo") Then
            ' Undo and Reset both fall back to ClearForm, so each restores the defaults rather
            ' than earlier values.
            Me.ClearForm()
        ElseIf tsName.Contains("Reset") Then
            Me.ClearForm()
        ElseIf tsName.Contains("Close") Then
            Me.CloseForm(Me)
        End If
    End Sub

#End Region

End Class
