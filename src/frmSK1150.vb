' Collects the settings for the stock label report and submits it as a single fixed-width request
' string. The settings are warehouse, fiscal year, stock class, description length, unit price
' kind, sort order and up to twenty stock numbers. A constructor runs the startup routine, which
' sets up the toolbar, status strip and combos, resets the form and can load saved presets. On
' submit, SaveData calls ValidateData, which normalises the fields and calls GetData to fill an
' SK1150RequestParms; the request is then sent through ReportLauncher.RequestReport. Every toolbar
' button and menu item goes through one click handler that picks the action from the sender's
' name.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class frmSK1150
    Inherits VirtualReportForm


#Region "Constructors"
    ''' <summary>
    ''' Used when the form is opened with a reference node; both constructors run
    ''' InitializeComponent before the startup routine, because that routine uses the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same startup as the other constructor, without a reference node passed to the base form.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Each item carries a one-character tag ("1" or "2"); GetData sends the tag, not the visible
    ''' text, as the report's description option.
    ''' </summary>
    Private Sub PopulateDescriptions()


        With Me.cmbDescription

            .Clear()
            Call .AddItem("1 - Print the long description (upto 40 chars)", "1")
            Call .AddItem("2 - Print the short description (upto 24 chars)", "2")
            .SelectedIndex = 0

        End With
    End Sub

    ''' <summary>
    ''' The tag of the selected item ("1" for AUP, "2" for CUP) becomes the one-character unit price
    ''' field of the request.
    ''' </summary>
    Private Sub PopulateUnitprice()
        With Me.cmbUnitPrice

            .Clear()
            Call .AddItem("1 - Print the average unit price (AUP) on each label", "1")
            Call .AddItem("2 - Print the chargeable unit price (CUP) on each label", "2")
            .SelectedIndex = 0

        End With
    End Sub
    ''' <summary>
    ''' The tag of the selected item ("1" or "2") becomes the one-character sort field of the
    ''' request.
    ''' </summary>
    Private Sub PopulateSortBy()
        With Me.cmbSortBy

            .Clear()
            Call .AddItem("1 - Sort labels by stock number", "1")
            Call .AddItem("2 - Sort labels in alphabetical order by description", "2")
            .SelectedIndex = 0

        End With
    End Sub

    ''' <summary>
    ''' Order matters: the combos are filled before ClearForm, because ClearForm sets SelectedIndex
    ''' 0 on each combo and would fail on an empty one. Its Try then skips the remaining resets.
    ''' Presets are loaded last, so they overwrite the defaults ClearForm just set.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        ' The status strip manager must exist before anything calls DisplayStatus, which goes
        ' through SSManager.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        Call ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DropDown)
        With Me._SSManager
            Call .SetUpStatusStrips(True, _
                                    True, _
                                    True, _
                                    False, _
                                    False, _
                                    False, _
                                    True, _
                                    True, _
                                    True, _
                                    TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Report, _
                                    TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READY)

            'preventive action in case mutiple copies instantiated.
            'clear all dates
            Call ClearDatesOnForm(Me)
            'populate application specific combos
            PopulateDescriptions()
            PopulateUnitprice()
            PopulateSortBy()

            ' Fills the stock class combo using the user's number padded to two characters with
            ' '0'; ClearForm then refills it for the global warehouse.
            Call MasterfileBroker.PopulateStockClassesInCombo(Me.cmbStockClass, CoreRoutines.GetFixedLengthString(TELTANORClass.UserDiNo, 2, "0"c, False), True, False)

            'clear all the form controls
            'with the exception of combos and other fields
            'on which the reports are based
            Call ClearForm()

            ' Saved presets are applied at startup only when global preset saving is switched on.
            Select Case ReportPresets.DefaultWarrantPresets.GlobalSaveActivated
                Case True

                    Call Me.LoadPresets()
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Reads the bulk tags stored under "SK1150", the user's number and "0001", the same keys
    ''' SavePresets writes, and copies them into the controls. Under On Error Resume Next any
    ''' failing statement is skipped, and the rest still run. A non-numeric tag in CInt or an index
    ''' out of range for its combo leaves that control as it was.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        With __globalPreset
            Select Case .GetBulkTags(__globalPresetSystem, _
                                     "SK1150", _
                                     TELTANORClass.UserDiNo, _
                                     "0001")
                Case True
                    Me.txtWarehouse.Text = .BulkTagsValue("wh", __GlobalWarehouse.WhNo)
                    ' The stock classes are refiltered for the loaded warehouse before the saved
                    ' stock class index is applied, so the index points into the filtered list.
                    Call FilterStockClassesByWH(Me.txtWarehouse.Text)
                    Me.txtFY.Text = .BulkTagsValue("fy", TELTANORClass.UserYear)
                    Me.cmbStockClass.SelectedIndex = CInt(.BulkTagsValue("cmbsc", "0"))
                    Me.cmbDescription.SelectedIndex = CInt(.BulkTagsValue("cmbdesc", "0"))
                    Me.cmbUnitPrice.SelectedIndex = CInt(.BulkTagsValue("cmbup", "0"))
                    Me.cmbSortBy.SelectedIndex = CInt(.BulkTagsValue("cmbsb", "0"))
                    Dim idx As Integer


                    ' Finds each of the twenty stock number boxes by name inside grpStockNo; a box
                    ' that is not found is skipped by the Nothing check.
                    For idx = 1 To 20
                        Dim ctrlName As String = "txtStockNo_"
                        Dim ctrl = DirectCast(grpStockNo.Controls(ctrlName & idx.ToString), TELTANORTextBox)
                        If ctrl IsNot Nothing Then
                            ' The tag key is the control name from position 5 on, e.g.
                            ' "txtStockNo_1" gives "ockNo_1"; SavePresets builds its keys the same
                            ' way, so the two match.
                            ctrl.Text = .BulkTagsValue(ctrl.Name.Substring(5), "")
                        End If
                    Next

                    Me.cmbStockClass.Focus() 'simulate the validated event


                Case Else
                    'do nothing for now
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes every report field as a bulk tag and saves the set under "SK1150", the user's number
    ''' and "0001". Combos are stored by SelectedIndex rather than by tag, so a preset depends on
    ''' the combo lists keeping the same order. Only the first call passes True as its third
    ''' argument.
    ''' </summary>
    Private Sub SavePresets()
        Call __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        Call __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        Call __globalPreset.AddBulkTagValue("cmbsc", Me.cmbStockClass.SelectedIndex.ToString, False)
        Call __globalPreset.AddBulkTagValue("cmbdesc", Me.cmbDescription.SelectedIndex.ToString, False)
        Call __globalPreset.AddBulkTagValue("cmbup", Me.cmbUnitPrice.SelectedIndex.ToString, False)
        Call __globalPreset.AddBulkTagValue("cmbsb", Me.cmbSortBy.SelectedIndex.ToString, False)

        Dim idx As Integer

        For idx = 1 To 20
            Dim ctrlName As String = "txtStockNo_"
            Dim ctrl = DirectCast(grpStockNo.Controls(ctrlName & idx.ToString), TELTANORTextBox)
            If ctrl IsNot Nothing Then
                Call __globalPreset.AddBulkTagValue(ctrl.Name.Substring(5), ctrl.Text, False)
            End If
        Next

        Call __globalPreset.SaveBulkTags(__globalPresetSystem, _
                                        "SK1150", _
                                        TELTANORClass.UserDiNo, _
                                        "0001")

    End Sub

    Private Sub ClearPresets()
    End Sub


    ''' <summary>
    ''' The submit button is disabled for the length of SaveData, and CentralEnabledChangedHandler
    ''' disables the matching menu item too, so a second submit cannot start meanwhile. The button
    ''' is enabled again whether or not the request succeeded.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.tsbSubmitJob.Enabled = False
        Call DisplayStatus("Submitting report. Please wait...")

        Call SaveData()

        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' The icons and tooltips are set in code; each toolbar button and its menu item of the same
    ''' suffix get the same icon.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        Me.tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub
#End Region

#Region "Class Defs"
    ''' <summary>
    ''' Holds one report request and turns it into the fixed-width text the report launcher sends.
    ''' The private parameterless constructor forces callers to give the district, warehouse and
    ''' fiscal year.
    ''' </summary>
    Public Class SK1150RequestParms
        Implements IReportRequestParms

#Region "Constructors"
        Private Sub New() 'disallow use of default ctor

        End Sub

        ''' <summary>
        ''' siteNumber defaults to "0000", four characters, which ToString appends without padding.
        ''' </summary>
        Public Sub New(ByVal dist As String, _
                        ByVal wareHouse As String, _
                       ByVal fy As String, _
                       Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.SiteNumber = siteNumber
        End Sub
#End Region

#Region "Class-level declarations"

        ''' <summary>
        ''' The total length of the request text; ToString's fields add up to exactly this with a
        ''' four-character full year, a four-character site number and twenty stock numbers.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "SK1150ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _stockClass As String
        Private _description As String
        Private _unitPrice As String
        Private _sortBy As String
        ''' <summary>
        ''' Twenty slots, filled by GetData from txtStockNo_1 to txtStockNo_20 (slot = box number
        ''' minus one).
        ''' </summary>
        Private _stockNumbers(0 To 19) As String
        ''' <summary>
        ''' Trailing space filler that brings the record to SIZE: 3 + 4 + 4 + 30 + 2 + 2 + 2 + 1 + 1
        ''' + 1 + 20 × 6 = 170 characters of fields, plus 3830 spaces, gives 4000.
        ''' </summary>
        Private _rfu As String = Space(3830)

#End Region

#Region "Properties"

        ''' <summary>
        ''' Builds the record field by field in a fixed order: district (3, padded with '0'), full
        ''' year, site number, stream file (30), warehouse (2), year (2), stock class (2),
        ''' description, unit price and sort option (1 each), twenty stock numbers (6 each), then
        ''' the filler. Changing any width or order changes the layout the receiver reads.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim result As New System.Text.StringBuilder(SIZE)
            With result
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))
                ' Takes characters 2 and 3 of the full year, so getFullYear must return at least
                ' four characters or Substring throws.
                .Append(getFullYear(FY).Substring(2, 2))
                .Append(CoreRoutines.GetFixedLengthString(StockClass, 2, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Description, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(UnitPrice, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(SortBy, 1, " "c, True))

                Dim idx As Integer
                ' Loops over the array's actual length, so assigning a StockNumbers array of a
                ' different size changes the record length away from SIZE.
                For idx = 0 To StockNumbers.Length - 1
                    .Append(CoreRoutines.GetFixedLengthString(StockNumbers(idx), 6, " "c, True))
                Next
                .Append(_rfu)
            End With

            Return result.ToString()
        End Function

        Public Property Description() As String
            Get
                Return _description
            End Get
            Set(ByVal Value As String)
                _description = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal Value As String)
                _dist = Value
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

        Public Property StockClass() As String
            Get
                Return _stockClass
            End Get
            Set(ByVal Value As String)
                _stockClass = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the array itself, and GetData writes into it element by element; no
        ''' copy is made in this class.
        ''' </summary>
        Public Property StockNumbers() As String()
            Get
                Return _stockNumbers
            End Get
            Set(ByVal Value As String())
                _stockNumbers = Value
            End Set
        End Property

        Public Property UnitPrice() As String
            Get
                Return _unitPrice
            End Get
            Set(ByVal Value As String)
                _unitPrice = Value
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

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal Value As String)
                _FY = Value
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

#Region "Member Variables"
    Private _caller As Object
    ''' <summary>
    ''' Rebuilt by every GetData call; SaveData sends whichever instance ValidateData last built.
    ''' </summary>
    Private _currReportReqParms As SK1150RequestParms
    ''' <summary>
    ''' Stays Nothing until the first request; the job script menu item checks this before opening
    ''' the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
#End Region

#Region "Properties"
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = Value
        End Set
    End Property
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal Value As String)
            _currWarehouse = Value
        End Set
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal Value As Object)
            _caller = Value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property
    Public Property CurrReportReqParms() As SK1150RequestParms
        Get
            Return Me._currReportReqParms
        End Get
        Private Set(ByVal Value As SK1150RequestParms)
            Me._currReportReqParms = Value
        End Set
    End Property

#End Region

#Region "Central Data Exchange Routines - see VirtualReportForm for more"

    ''' <summary>
    ''' Puts the form back to its defaults: global warehouse and its stock classes, the user's year,
    ''' first item in each combo and all twenty stock numbers empty. The whole body shares one Try
    ''' with an empty Catch, so the first failing step silently ends the reset. For example, a
    ''' missing stock number box makes Clear be called on Nothing.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            With Me
                .txtWarehouse.Text = __GlobalWarehouse.Key
                ' Refilters the stock classes for the default warehouse before SelectedIndex 0 is
                ' set below, so index 0 refers to that warehouse's list.
                .FilterStockClassesByWH(__GlobalWarehouse.Key)

                .txtFY.Text = TELTANORClass.UserYear

                ClearDatesOnForm(Me)

                .cmbStockClass.SelectedIndex = 0
                .cmbDescription.SelectedIndex = 0
                .cmbUnitPrice.SelectedIndex = 0
                .cmbSortBy.SelectedIndex = 0
                Dim idx As Integer


                For idx = 1 To 20
                    DirectCast(.grpStockNo.Controls("txtStockNo_" & idx.ToString), TELTANORTextBox).Clear()
                Next

                .cmbStockClass.Focus() 'simulate the validated event
            End With
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Call Me.Close()
    End Sub
    Public Overrides Sub CloseForm(ByVal caller As Object)
        Call Me.Close()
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
    ''' Every status message on this form goes through the status strip manager created at startup;
    ''' calling this before it exists throws.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

#End Region

#Region "Form Data Exchange Rooutines"

    ''' <summary>
    ''' Copies the warehouse and year into CurrWarehouse and CurrFY, builds a new request with the
    ''' user's number as district, and fills the combo tags and stock numbers. ValidateData calls it
    ''' after shuffling, so the request holds the shuffled order of the stock numbers.
    ''' </summary>
    Public Overrides Sub GetData()

        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text

        Me.CurrReportReqParms = New SK1150RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY)

        With Me.CurrReportReqParms
            .StockClass = GetSelectedListItemTag(Me.cmbStockClass)
            .Description = GetSelectedListItemTag(Me.cmbDescription)
            .UnitPrice = GetSelectedListItemTag(Me.cmbUnitPrice)
            .SortBy = GetSelectedListItemTag(Me.cmbSortBy)
            Dim index As Integer


            For index = 1 To 20
                .StockNumbers(index - 1) = DirectCast(Me.grpStockNo.Controls("txtStockNo_" & index.ToString), TELTANORTextBox).Text
            Next

        End With

    End Sub

    ''' <summary>
    ''' The argument is ignored; it does the same as GetData().
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)

        Me.GetData()

    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property

    ''' <summary>
    ''' Returns False without sending anything when validation fails. Otherwise it relies on
    ''' ValidateData having just built CurrReportReqParms through GetData. The response text is
    ''' shown in the status strip and its IsOK decides the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If Not Me.ValidateData() Then
            Return False
        End If
        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)
        Me.DisplayStatus(Me.CurrReportRequestResponse.ToString)
        Return Me.CurrReportRequestResponse.IsOK
    End Function

    ''' <summary>
    ''' The argument is ignored; it does the same as SaveData().
    ''' </summary>
    Public Overrides Function SaveData(ByVal data As Object) As Boolean

        Return Me.SaveData()

    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: digit limits first, then shuffling of the stock numbers and
    ''' the duplicate check, then GetData, and only then the warehouse and fiscal year checks. Those
    ''' checks read CurrWarehouse and CurrFY, which GetData sets, so GetData must come first. Each
    ''' failure shows a message, moves focus to the field where there is one, and returns False at
    ''' once.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean


        'before getting any data validate all numeric type for max digits
        Call ValidateNumericValues(Me.txtWarehouse, New System.EventArgs, 2)
        ' The digit limits of 2 for warehouse and year and 6 for stock numbers match the widths
        ' those fields get in the request record.
        Call ValidateNumericValues(Me.txtFY, New System.EventArgs, 2)
        Dim index As Integer


        For index = 1 To 20
            Call ValidateNumericValues(DirectCast(Me.grpStockNo.Controls("txtStockNo_" & index.ToString), TELTANORTextBox), New System.EventArgs, 6)
        Next

        'this is a report- do shuffling and dupe finding
        ShuffleCodes(Me.grpStockNo, Me.txtStockNo_1, 20)

        ' Runs after ShuffleCodes on the same twenty boxes, so the duplicate check sees the
        ' rearranged values.
        If CheckDuplicateCodes(Me.grpStockNo, Me.txtStockNo_1, 20) = True Then
            Me.DisplayStatus("Duplicate Stock No codes found")
            Return False
        End If
        'at this point get the data from the controls into the variables 
        GetData() 'retrieve the data in the ui into the local variables


        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            Me.DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        End If

        ' Three checks in turn for the warehouse: not blank, known to the master file, and open to
        ' this user.
        If Not MasterfileBroker.ValidateWHNumber(Trim(Me.CurrWarehouse)) Then
            Me.DisplayStatus("The warehouse you selected does not exist")
            Me.txtWarehouse.Focus()
            Return False
        End If

        If Not GlobalServerCalls.IsWarehouseAccessible(Trim(Me.CurrWarehouse)) Then
            Me.DisplayStatus("You do not have access to this warehouse")
            Me.txtWarehouse.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            Me.DisplayStatus("Please enter the Fiscal year")
            Me.txtFY.Focus()
            Return False
        End If

        ' Blank years are caught above, so only a non-empty year reaches the access check.
        If Not GlobalServerCalls.IsFYAccessible(Trim(Me.CurrFY)) Then
            Me.DisplayStatus("You do not have access to this FY")
            Me.txtFY.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The argument is ignored; it does the same as ValidateData().
    ''' </summary>
    Public Overrides Function ValidateData(ByVal data As Object) As Boolean

        Return Me.ValidateData()

    End Function
#End Region

#Region "Display Rooutines"

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' The empty Catch means a failure to clear the combo is ignored.
    ''' </summary>
    Private Sub ClearAllStockClassDropDowns()
        Try
            With Me
                .cmbStockClass.Clear()

            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refills the stock class combo with the classes of the given warehouse for the user's number;
    ''' errors are swallowed, leaving the combo as the failed call left it.
    ''' </summary>
    Private Sub FilterStockClassesByWH(ByVal wh As String)
        Try
            With Me
                Call MasterfileBroker.PopulateStockClassesInCombo(.cmbStockClass, _
                                                                  TELTANORClass.UserDiNo, _
                                                                  True, _
                                                                  False, _
                                                                  wh)

            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' One handler for both the warehouse and fiscal year boxes, told apart by sender. For the
    ''' warehouse, the stock class combo is emptied first and refilled only when the warehouse
    ''' exists and is open to the user. An invalid warehouse therefore leaves the combo empty until
    ''' a valid one is entered.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
        Try
            If sender Is Me.txtWarehouse Then
                'warehouse validation
                Call ClearAllStockClassDropDowns()
                Dim wh As String = Me.txtWarehouse.Text
                If Not MasterfileBroker.ValidateWHNumber(wh) Then
                    DisplayStatus("The warehouse you selected does not exist")
                    Exit Sub
                ElseIf Not GlobalServerCalls.IsWarehouseAccessible(wh) Then
                    DisplayStatus("You do not have access to this warehouse")
                    Exit Sub
                Else
                    Call FilterStockClassesByWH(Me.txtWarehouse.Text)
                End If

            ElseIf sender Is Me.txtFY Then
                'FY validation
                If Not GlobalServerCalls.IsFYAccessible(Me.txtFY.Text) Then
                    DisplayStatus("You do not have access to this FY")
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            'do nothing 

        End Try
    End Sub

    ''' <summary>
    ''' Any of the twenty stock number boxes triggers this. After its value is limited to six
    ''' digits, the whole group is reshuffled, so values can move between boxes while the user
    ''' types.
    ''' </summary>
    Private Sub txtStockNo_Validated(sender As Object, e As EventArgs) Handles txtStockNo_1.Validated, txtStockNo_2.Validated, txtStockNo_3.Validated, txtStockNo_4.Validated, txtStockNo_5.Validated, txtStockNo_6.Validated, txtStockNo_7.Validated, txtStockNo_8.Validated, txtStockNo_9.Validated, txtStockNo_10.Validated, txtStockNo_11.Validated, txtStockNo_12.Validated, txtStockNo_13.Validated, txtStockNo_14.Validated, txtStockNo_15.Validated, txtStockNo_16.Validated, txtStockNo_17.Validated, txtStockNo_18.Validated, txtStockNo_19.Validated, txtStockNo_20.Validated
        ValidateNumericValues(sender, e, 6)
        'change in stock no due to validation
        'here is where we need to shoufle the values in the stock no collection cntrls
        'with the exception of exact dupes
        ShuffleCodes(Me.grpStockNo, Me.txtStockNo_1, 20)

    End Sub

    ''' <summary>
    ''' Moves focus away from the field being edited as soon as the pointer enters the toolbar.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            With Me

                .tsMain.Focus()


            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the action from the first name fragment found in the sender's name, checked in the
    ''' order written, so both the toolbar button and the menu item with the same suffix do the same
    ''' thing. Undo and Reset both call ClearForm. A sender that is not a ToolStripItem is ignored.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbRetrieveReportPreset.Click, _
                                                                              tsmViewJobScript.Click, tsmShowStatus.Click, tsmSubmitJob.Click, _
                                                                              tsbSaveReportPreset.Click, tsbReset.Click, tsbUndoChanges.Click, _
                                                                              tsmClose.Click, tsmReset.Click, tsmUndoChanges.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, _
                                                                              tsbPrintScreen.Click, tsmPrintScreen.Click, _
                                                                              tsbSubmitJob.Click, tsmRetrieveReportPreset.Click, tsmSaveReportPreset.Click


        If sender Is Nothing Then Exit Sub

        Dim item = TryCast(sender, ToolStripItem)

        If item IsNot Nothing Then

            Dim senderName As String = item.Name


            If senderName.Contains("Submit") Then
                Call SubmitJob(sender, e)
                Exit Sub
            End If

            If senderName.Contains("Status") Then
                Call TELTANORGlobal.ShowStatus("Client server activity")
                Exit Sub
            End If

            If senderName.Contains("JobScript") Then

                ' Nothing is available until a request has been sent from this form, so the viewer
                ' is opened only after a submit.
                If Me.CurrReportRequestResponse IsNot Nothing Then
                    Call My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If
                Exit Sub
            End If

            ' Retain parameters and clear on exit exclude each other: checking one unchecks the
            ' other, and both may be unchecked.
            If senderName.Contains("Retain") Then
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then
                    tsmClearOnExit.Checked = False
                End If
                Exit Sub
            End If
            If senderName.Contains("ClearOnExit") Then
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then
                    tsmRetainParameters.Checked = False
                End If
                Exit Sub
            End If
            ' Saving a preset also unchecks clear on exit before writing the tags.
            If senderName.Contains("SaveReportPreset") Then
                tsmClearOnExit.Checked = False
                Call SavePresets()
                Exit Sub
            End If
            If senderName.Contains("RetrieveReportPreset") Then
                Call LoadPresets()
                Exit Sub
            End If


            If senderName.Contains("Print") Then
                Call TELTANORFormPrinter.PrintForm(Me, True, True)
                Exit Sub
            End If

            If senderName.Contains("Undo") Then
                Call Me.ClearForm()
                Exit Sub
            End If
            If senderName.Contains("Reset") Then
                Call Me.ClearForm()
                Exit Sub
            End If

            If senderName.Contains("Close") Then
                Call CloseForm(Me)
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar button. The menu item's name
    ''' is "tsm" plus the button name after its first three characters, e.g. "tsbSubmitJob" gives
    ''' "tsmSubmitJob". Every top-level menu's drop-down is searched for that name; a top-level item
    ''' that is not a ToolStripMenuItem makes the cast throw and is skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbUndoChanges.EnabledChanged, _
                                                                                       tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, _
                                                                                       tsbSaveReportPreset.EnabledChanged, tsbReset.EnabledChanged


        If sender Is Nothing Then Exit Sub
        Dim bs As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim item = "tsm" & bs.Name.Substring(3)
        Dim mi As ToolStripMenuItem = Nothing
        For x As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' DropDownItems looked up by name gives Nothing when the menu has no such item, so
                ' only matching items are changed.
                mi = DirectCast(DirectCast(Me.MenuStrip1.Items(x), ToolStripMenuItem).DropDownItems(item), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If mi IsNot Nothing Then
                mi.Enabled = bs.Enabled
            End If
        Next

    End Sub

    ''' <summary>
    ''' Hides the undo button and menu item on this form; CentralClickHandler still handles them if
    ''' they are shown again.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'especific to forms
        With Me
            Try
                .tsmUndoChanges.Visible = False
                .tsbUndoChanges.Visible = False


            Catch ex As Exception

            End Try
        End With

    End Sub

    Private Sub frmSK1150_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Passes Nothing to the status strip on every key press the form receives, replacing the last
    ''' message; any error doing so is ignored.
    ''' </summary>
    Private Sub frmSK1150_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            Call DisplayStatus(Nothing)

        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
