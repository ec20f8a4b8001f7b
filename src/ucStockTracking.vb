' Hosts the stock-tracking search panel: it collects a fiscal year, warehouse, stock number, sort
' order, FY mode, page size and up to ten site codes, then asks the server for an HTML page and
' shows it in a browser form. Validation events on the warehouse, FY and stock boxes run server
' lookups that fill the name labels and keep each found record in the label's Tag. CurrStockItem
' holds the found stock record. ValidateSearchParms and PerformSearch rely on that shared state
' and refresh it before searching. At startup the combo lists must be filled before ClearAll and
' LoadSettings set their indexes. The saved settings come from the global settings values and from
' uctlTrackingContainer.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Public Class ucStockTracking

#Region "Declarations"
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
    ''' <summary>
    ''' Within this file only LaunchAddScreen assigns this, always to a new empty record that it
    ''' hands to the maintenance screen.
    ''' </summary>
    Private _currRecord As MasterfileBroker.STOCK_SITERecord
    ''' <summary>
    ''' Nothing means no valid stock item is selected. HandleStockValidation resets it to Nothing
    ''' before each lookup and sets it only when the lookup finds a record, so a failed lookup never
    ''' leaves an older item in place.
    ''' </summary>
    Private _currStockItem As MasterfileBroker.STOCKRecord = Nothing
    Private _ImageAccess As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private _ImageNoAccess As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
    Private _ImageToBeLoaded() As Image = Nothing
    Private _browserForm As New TalveVo.frmBrowser
    Private _IsOnStandAloneLookup As Boolean
    ''' <summary>
    ''' Set by txtStockNo_PreviewKeyDown. Reset to False by HandleStockValidation whenever that
    ''' handler gets past its sender check.
    ''' </summary>
    Private TabPressedOnStockNo As Boolean
#End Region
#Region "Initialization"
    ''' <summary>
    ''' Each step has its own Try, so a failure while docking does not stop the startup chores. Any
    ''' exception is swallowed, and the control then opens with whatever had been set up before the
    ''' failure.
    ''' </summary>
    Public Sub New()
        '
        '   Initialize the controls & components on the user control
        '
        InitializeComponent()
        '
        Try
            Me.Dock = DockStyle.Fill
            '
        Catch ex As Exception

        End Try
        '
        Try
            PerformStartupChores()
        Catch ex As Exception

        End Try
        '
    End Sub
    ''' <summary>
    ''' Returns the same box that gets focus at the end of startup and of ClearSearchPanel, so a
    ''' host that focuses StartUpControl lands where the user types first.
    ''' </summary>
    Public Overloads ReadOnly Property StartUpControl As Control
        Get
            Return txtStockNo
        End Get
    End Property
#End Region
#Region "Public Properties"
    ''' <summary>
    ''' ValidateSearchParms compares this item's SkNo with the current text of txtStockNo to detect
    ''' a stale lookup. GetSearchParms and GetDefaultHTMLContent read it as the item to report on.
    ''' </summary>
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        '
        '   Current Stock item for which the transactions are being displayed
        '
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As MasterfileBroker.STOCKRecord)
            '
            _currStockItem = value
        End Set
    End Property
    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property
    Public Property IsOnStandAloneLookup() As Boolean
        Get
            Return _IsOnStandAloneLookup
        End Get
        Set(ByVal value As Boolean)
            _IsOnStandAloneLookup = value
        End Set
    End Property
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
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
    Public Property CurrRecord() As MasterfileBroker.STOCK_SITERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_SITERecord)
            _currRecord = value
        End Set
    End Property
#End Region

#Region "Private Helper Functions"
    ''' <summary>
    ''' The order matters. FormatNumericFields runs first because it calls the Validating handlers
    ''' directly, and those refresh lblWHName.Tag, which the warehouse checks below read. The site
    ''' codes are then shuffled before the duplicate test. Each failing check posts one message to
    ''' the main form's status and returns False at once, so the user sees only the first problem
    ''' found.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        '
        '   Validate the search parameters
        '
        FormatNumericFields()
        '
        VirtualReportForm.ShuffleCodes(grpSiteSelection, txtSite_1, 10)
        '
        If VirtualReportForm.CheckDuplicateCodes(grpSiteSelection, txtSite_1, 10) Then
            DisplayStatusInMainForm("Duplicate Site codes found")
            Return False
        ElseIf cmbSiteSelection.SelectedIndex > 0 AndAlso String.IsNullOrEmpty(Trim(txtSite_1.Text)) Then
            DisplayStatusInMainForm("At least one site number must be specified")
            Return False
        Else
            ' Passing Me as the sender skips the Tab guard in HandleStockValidation, so the lookup
            ' always runs. For example, if the last lookup found SkNo "1234" and the box now reads
            ' "5678", the item is looked up again before any check uses CurrStockItem.
            If CurrStockItem Is Nothing Then
                HandleStockValidation(Me, System.EventArgs.Empty)
            ElseIf CurrStockItem.SkNo <> txtStockNo.Text Then
                HandleStockValidation(Me, System.EventArgs.Empty)
            End If
            '
            If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
                DisplayStatusInMainForm("Please enter the FY")
                txtFY.Focus()
                Return False
            Else
                '
                Dim myFY As String = Trim(txtFY.Text)
                '
                If Not GlobalServerCalls.IsFYAccessible(myFY) Then
                    DisplayStatusInMainForm("You do not have access to FY: " & myFY)
                    txtFY.Focus()
                    Return False
                Else
                    If String.IsNullOrEmpty(Trim(txtWH.Text)) Then
                        DisplayStatusInMainForm("Please enter the warehouse number")
                        txtWH.Focus()
                        Return False
                    ElseIf lblWHName.Tag Is Nothing Then
                        DisplayStatusInMainForm("This warehouse is not defined.")
                        Return False
                    ElseIf Not GlobalServerCalls.IsWarehouseAccessible(txtWH.Text) Then
                        '
                        DisplayStatusInMainForm("You do not have access to WH: " & txtWH.Text)
                        txtWH.Focus()
                        Return False
                        '
                    ElseIf CurrStockItem Is Nothing Then
                        DisplayStatusInMainForm("Please specify a valid stock item")
                        txtStockNo.Focus()
                        Return False
                    Else
                        '
                        Dim msgDeleg As New TalveVo.MasterfileBroker.MessageDisplayer(AddressOf Me.DisplayStatusInMainForm)
                        '
                        If Not uctlTrackingContainer.ValidateData(msgDeleg) Then
                            uctlTrackingContainer.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            '
        End If
        '
        Return True
    End Function
    ''' <summary>
    ''' PerformSearch calls this with Nothing before validating, ahead of any new message.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub
    ''' <summary>
    ''' The four Populate calls must come first, because ClearAll and LoadSettings set SelectedIndex
    ''' on those combos, and an index beyond the item count would throw. SaveSettings runs straight
    ''' after LoadSettings, so the container's settings are written back as soon as they are loaded.
    ''' The inner Catch swallows failures in clearing or loading, and the outer one ends startup
    ''' quietly.
    ''' </summary>
    Private Sub PerformStartupChores()
        Try
            '
            '   Set the initial warehouse
            '
            CurrWH = __GlobalWarehouse.Key
            CurrDist = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo

            PopulateFYProcessing()
            PopulateSortBy()
            PopulateSiteSelection()
            PopulatePageSize()
            '
            Try
                ClearAll()
                LoadSettings()
                SaveSettings()
                '
                txtStockNo.Focus()
                '
            Catch ex As Exception

            End Try
            '
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    Private Sub EnableDisableDistFYChange()
    End Sub
    ''' <summary>
    ''' GetSearchParms sends the tag ("1" or "2"), not the text. Index 1 makes "Process any open FY"
    ''' the default, the same as ClearSearchPanel.
    ''' </summary>
    Private Sub PopulateFYProcessing()
        With cmbFYProcessing
            .Clear()
            .AddItem("Process selected FY only", "1")
            .AddItem("Process any open FY", "2")
            .SelectedIndex = 1
        End With
    End Sub
    ''' <summary>
    ''' The list holds the integers 0 to 9999, so SelectedIndex equals the number shown.
    ''' GetSearchParms sends SelectedIndex as the page size; for example, index 50 sends 50. Any
    ''' failure leaves the list as it was at the point of failure, with no message.
    ''' </summary>
    Private Sub PopulatePageSize()
        Try
            With cmbPageSize
                .Clear()
                Dim items(9999) As Object
                For index As Integer = 0 To 9999
                    items(index) = index
                Next
                .Items.AddRange(items)
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The one-letter tags are the sort codes passed to the server through GetSearchParms. Index 0
    ''' makes "Transaction date" (tag "D") the default.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("Transaction date", "D")
            .AddItem("Reference No.", "R")
            .AddItem("Site No., Transaction date", "S")
            .AddItem("Site No., Reference No.", "N")
            .AddItem("AD/OR/IS Trx Grps by Trx Number", "T")
            .AddItem("AD/OR/IS Trx Grps by Date", "A")
            .AddItem("AD/OR/IS Trx Grps by Type/Date", "Y")
            .SelectedIndex = 0

        End With
    End Sub
    ''' <summary>
    ''' Index 0 ("All") makes cmbSiteSelection_SelectedIndexChanged lock and clear the ten site
    ''' boxes. Include and Exclude unlock them, and ValidateSearchParms then requires a first site.
    ''' </summary>
    Private Sub PopulateSiteSelection()
        With cmbSiteSelection
            .Clear()
            .AddItem("All", "A")
            .AddItem("Include", "I")
            .AddItem("Exclude", "E")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Joins the text of all ten site boxes with "/", keeping empty boxes as empty fields. Sites 12
    ''' and 34 in the first two boxes give "12/34" followed by eight more slashes, ten fields in
    ''' all. LoadSettings splits a saved string on the same "/". If any box is missing, the result
    ''' stays an empty string.
    ''' </summary>
    Public Function GetSitesString() As String
        Dim retVal As String = String.Empty
        Try
            Dim sitenos(9) As String
            '
            For i As Integer = 1 To 10
                sitenos(i - 1) = grpSiteSelection.Controls("txtSite_" & i.ToString).Text
            Next
            '
            retVal = Join(sitenos, "/")
            '
        Catch ex As Exception
            '
        End Try
        '
        Return retVal
        '
    End Function
    ''' <summary>
    ''' The combos contribute their tags through GetSelectedListItemTag, not their display text. The
    ''' FY set by the constructor is replaced by getFullYear of itself. Site boxes 1 to 10 fill
    ''' SiteNumbers indexes 0 to 9 in order, empty boxes included.
    ''' </summary>
    Private Function GetSearchParms() As MasterfileBroker.StockTrackingSearchParms
        '
        '   Create the Search parms class w/ Actual Codes of the fields instead of the words
        '
        Dim stockItem As MasterfileBroker.STOCKRecord = Me.CurrStockItem
        Dim retval As MasterfileBroker.StockTrackingSearchParms

        Dim fyProcessing As String = GetSelectedListItemTag(cmbFYProcessing)
        Dim sortType As String = GetSelectedListItemTag(cmbSortBy)
        Dim sitesType As String = GetSelectedListItemTag(cmbSiteSelection)
        '
        retval = New MasterfileBroker.StockTrackingSearchParms(stockItem, fyProcessing, sortType, sitesType, uctlTrackingContainer.ToString)
        '
        retval.FY = getFullYear(retval.FY)
        For siteNo As Integer = 1 To 10
            retval.SiteNumbers(siteNo - 1) = grpSiteSelection.Controls("txtSite_" & siteNo.ToString).Text
        Next
        '
        retval.PageSize = cmbPageSize.SelectedIndex
        '
        Return retval
        '
    End Function
#End Region
#Region "Public Functions"
    ''' <summary>
    ''' Does nothing unless the tracking container holds focus within this control. Any error from
    ''' the container is swallowed.
    ''' </summary>
    Public Sub DeleteCurrentlyActiveTransactionPanel()
        Try
            If Not Me.ActiveControl Is uctlTrackingContainer Then Exit Sub
            uctlTrackingContainer.DeleteCurrentlyActiveTransactionPanel()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same focus rule as DeleteCurrentlyActiveTransactionPanel, and errors are swallowed
    ''' in the same way.
    ''' </summary>
    Public Sub ClearCurrentlyActiveTransactionParms()
        Try
            If Not Me.ActiveControl Is uctlTrackingContainer Then Exit Sub
            uctlTrackingContainer.ClearCurrentlyActiveTransactionParms()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ExpandCollapseSearchPanel()
        '
    End Sub
    ''' <summary>
    ''' The handlers are called directly with fresh argument objects, so numeric formatting and the
    ''' warehouse lookup run even if the user never left those boxes. Any Cancel they set is
    ''' ignored. Each of the ten site calls also reshuffles the site group.
    ''' </summary>
    Public Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtWH, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtStockNo, New System.ComponentModel.CancelEventArgs)
        '
        For SiteNo As Integer = 1 To 10
            HandleSiteNoValidated(grpSiteSelection.Controls("txtSite_" & SiteNo.ToString), New System.EventArgs)
        Next
    End Sub
    Public Sub OutputGrid()
        '
    End Sub
    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
    End Sub
    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
    End Sub
    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        '
    End Sub
    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        '
    End Sub
    ''' <summary>
    ''' If a maintenance screen is already loaded for this record in CREATE_NEW mode, it is reused:
    ''' restored if minimized, given the new record, redisplayed and focused. Otherwise a new
    ''' frmStockSiteInfo is opened, owned by the form that contains this control.
    ''' </summary>
    Public Sub LaunchAddScreen()
        '
        '   Load the maintenance screen in CREATE_NEW mode
        '
        CurrRecord = New MasterfileBroker.STOCK_SITERecord
        '
        Dim frmMaint As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrRecord, DATA_FORM_MODE.CREATE_NEW)

        If Not frmMaint Is Nothing Then
            '
            If frmMaint.WindowState = FormWindowState.Minimized Then frmMaint.WindowState = FormWindowState.Normal
            '
            frmMaint.CurrMasterfileRecord = CurrRecord
            frmMaint.DisplayData()
            '
            frmMaint.Focus()
            '
        Else
            Dim myForm As New frmStockSiteInfo(Me.FindForm, CurrRecord)
            '
            myForm.ShowForm(Me.FindForm, DATA_FORM_MODE.CREATE_NEW)
            '
        End If
        '
    End Sub
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE)
        '
    End Sub
    ''' <summary>
    ''' The flow is: clear the status, validate (which may re-look up the stock item), build the
    ''' parameters, fetch the page from the server and show it. Invalid input stops the method
    ''' before anything is sent to the server.
    ''' </summary>
    Public Sub PerformSearch()
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then Exit Sub
        '
        Try
            '   Created 2/21/2011
            '   Summary: since the search time can take up to 1-2 minutes, this is to display a
            '   sort-of "instant-feedback" kind of ui behavior
            '   Assumption: once a search is performed, the web browser instance is already
            '   on the background/minimized, so the wait form will not hide the previously minimized form
            If GlobalServerCalls.BrowserForm Is Nothing OrElse Not GlobalServerCalls.BrowserForm.Visible Then
                frmWait.WaitMessage = "Launching the web browser, please wait..."
                If Not frmWait.Visible Then frmWait.Show()
                '
                Application.DoEvents()
            End If

        Catch ex As Exception
        End Try
        '
        Dim searchParms As MasterfileBroker.StockTrackingSearchParms = GetSearchParms()

        ' The template is found by the trx code "STKTRK" and sent to the server with the search
        ' parameters.
        Dim myTRX As HTMLTemplate = HTMLTemplate.GetHTMLTemplateFromHyperlinkTRXCode("STKTRK")

        Dim hTmlPg As HTMLPage = TalveVo.MasterfileBroker.GetStockTrackingInfo(EntryPoint._MySocketProxy, searchParms, myTRX)
        ' A blank page from the server is replaced with the local summary of CurrStockItem, so the
        ' browser always has something to show.
        If hTmlPg.IsBlankPage Then
            hTmlPg.Html = GetDefaultHTMLContent()
        End If
        '
        Try
            ' A failure to launch the browser is swallowed. The wait form shown above is not
            ' hidden by this method.
            GlobalServerCalls.LaunchBrowserForm(hTmlPg, CurrStockItem)
        Catch ex As Exception

        End Try
    End Sub
    Public Function GetDefaultHTMLContent() As String
        Return GetDefaultHTMLContent(CurrStockItem)
    End Function
    ''' <summary>
    ''' A non-Nothing item gives a "Stock Tracking Info" page listing SkNo, ShortDesc, Key and
    ''' DisplayDesc, with the stock number linked to "inspect". Nothing gives an "unsupported" page
    ''' with a link to "back". Both branches build a complete html/head/body document.
    ''' </summary>
    Public Shared Function GetDefaultHTMLContent(ByVal skItem As MasterfileBroker.STOCKRecord) As String
        Dim sb As New System.Text.StringBuilder
        With sb
            .AppendLine("<html>")
            .AppendLine("<head>")
            .AppendLine("<title>")
            If skItem IsNot Nothing Then
                .AppendLine("Stock Tracking Info")
            Else
                .AppendLine("Unsupported transaction request")
            End If
            .AppendLine("</title>")
            .AppendLine("</head>")
            .AppendLine("<body>")
            If skItem IsNot Nothing Then
                .AppendLine("<h2>Stock Item Info:</h2><br>")

                .AppendLine("<b>No: </b><a href=" & """" & "inspect" & """" & ">" & skItem.SkNo & "</a><hr>")
                .AppendLine("<b>Description: </b> " & skItem.ShortDesc & "<br>")
                .AppendLine("<b>ID: </b> " & skItem.Key & "<br>")
                .AppendLine("<b>Internal Desc: </b> " & skItem.DisplayDesc & "<br><hr>")
            Else
                .AppendLine("<h2>Requested resource unavailable or not supported yet.</h2><br>")

                .AppendLine("<h4><a href=" & """" & "back" & """" & ">" & " Please go back " & "</a></h4><hr>")
            End If
            .AppendLine("</body>")
            .AppendLine("</html>")
        End With
        Return sb.ToString
    End Function
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

    End Sub
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
        '
    End Sub
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
        '
    End Sub
    ''' <summary>
    ''' The empty STOCK_SITERecord only selects which kind of masterfile record the search returns.
    ''' </summary>
    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.STOCK_SITERecord)
    End Function
    ''' <summary>
    ''' The FY box gets characters 3 and 4 of __GlobalFY.FY; for example, "2011" gives "11". A
    ''' shorter FY throws, and the Catch then skips the rest of the reset. FormatNumericFields runs
    ''' after the warehouse is set, so lblWHName is refreshed. HandleStockValidation runs after
    ''' txtStockNo is cleared, so the stock labels show "not defined" and CurrStockItem becomes
    ''' Nothing.
    ''' </summary>
    Friend Sub ClearSearchPanel()
        Try
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtWH.Text = __GlobalWarehouse.Key
            FormatNumericFields()
            txtStockNo.Clear()
            cmbFYProcessing.SelectedIndex = 1
            cmbSortBy.SelectedIndex = 0
            cmbSiteSelection.SelectedIndex = 0
            cmbPageSize.SelectedIndex = 0
            '
            For i As Integer = 1 To 10
                grpSiteSelection.Controls("txtSite_" & i.ToString).Text = Nothing
            Next
            '
            HandleStockValidation(Me, System.EventArgs.Empty)
            txtStockNo.Focus()
            '
        Catch ex As Exception
            '
        End Try
    End Sub
    ''' <summary>
    ''' The reset panels are saved at once, so they survive the next LoadSettings.
    ''' </summary>
    Public Sub ResetTransactionPanels()

        uctlTrackingContainer.ResetToDefaultTransactionPanels()
        '
        SaveSettings()
    End Sub
    ''' <summary>
    ''' Clears only the container's parameter values. The search panel is left alone.
    ''' </summary>
    Friend Sub ClearResultsGrid()
        uctlTrackingContainer.ClearAllParmValues()
        '
    End Sub
    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub
    ''' <summary>
    ''' The container loads first, then the combos take their saved indexes. An out-of-range index
    ''' throws, and the Catch then skips every later setting. Site selection is applied before the
    ''' site texts because switching to "All" clears all boxes. A saved site string with fewer than
    ''' ten "/" fields fails partway through, and the boxes after that point keep their text.
    ''' </summary>
    Public Sub LoadSettings()
        Try
            uctlTrackingContainer.LoadSettings()
            '
            cmbSiteSelection.SelectedIndex = __SettingsOnlineTrackingSiteSelection
            cmbFYProcessing.SelectedIndex = __SettingsOnlineTrackingFYProcessing
            cmbSortBy.SelectedIndex = __SettingsOnlineTrackingSorting
            cmbPageSize.SelectedIndex = __SettingsOnlineTrackingPageSize

            If Not String.IsNullOrEmpty(__SettingsOnlineTrackingSitesString) Then
                Dim sFields() As String = Split(__SettingsOnlineTrackingSitesString, "/")
                If Not sFields Is Nothing Then
                    For i As Integer = 1 To 10
                        grpSiteSelection.Controls("txtSite_" & i.ToString).Text = sFields(i - 1)
                    Next
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only the container's settings are written here. The combo and site values are not saved by
    ''' this method.
    ''' </summary>
    Public Sub SaveSettings()
        Try
            uctlTrackingContainer.SaveSettings()
            '
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "Other Event Handlers"
    ''' <summary>
    ''' Numeric validation runs for all three boxes. For txtWH it also looks the warehouse up under
    ''' __GlobalDistrict.DistNo. On success the label shows the trimmed NameAbbr in blue and the
    ''' record goes into Tag; an empty or unknown number gives the maroon "not defined" text and a
    ''' Nothing Tag. Leaving txtWH therefore runs this lookup and then the same one again in
    ''' HandleWarehouseValidation.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFY.Validating, txtStockNo.Validating, txtWH.Validating
        If sender Is Nothing Then Exit Sub
        '
        VirtualReportForm.ValidateNumericValues(sender, e)
        '
        If sender Is txtWH Then
            Dim normalColor As Color = Color.Blue
            Dim errorColor As Color = Color.Maroon
            Dim whKey As String = txtWH.Text
            If Not String.IsNullOrEmpty(whKey) Then
                Dim whRec As MasterfileBroker.WAREHOUSERecord = CType(TalveVo.MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, _
                        New TalveVo.MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whKey)), MasterfileBroker.WAREHOUSERecord)

                If whRec IsNot Nothing Then
                    With lblWHName
                        .ForeColor = normalColor
                        .Text = Trim(CType(whRec.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = whRec
                    End With
                Else
                    With lblWHName
                        .ForeColor = errorColor
                        .Text = "<WH NOT DEFINED>"
                        .Tag = Nothing
                    End With
                End If

            Else
                With lblWHName
                    .ForeColor = errorColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With

            End If
            '
        End If
    End Sub
    ''' <summary>
    ''' The stock lookup is keyed by FY as well as warehouse and number, so changing the FY repeats
    ''' it.
    ''' </summary>
    Private Sub HandleFYValidation(sender As Object, e As EventArgs) Handles txtFY.Validated
        HandleStockValidation(sender, e)
    End Sub
    ''' <summary>
    ''' Refreshes the warehouse label in the same way as the Validating handler, then repeats the
    ''' stock lookup, because the stock key includes the warehouse. If the warehouse is unknown,
    ''' that stock lookup just marks the item as not defined.
    ''' </summary>
    Private Sub HandleWarehouseValidation(sender As Object, e As EventArgs) Handles txtWH.Validated
        '
        Dim whNo As String = txtWH.Text
        Dim normalColor As Color = Color.Blue
        Dim errorColor As Color = Color.Maroon
        If Not String.IsNullOrEmpty(whNo) Then
            Dim myWH As MasterfileBroker.WAREHOUSERecord = CType(TalveVo.MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, _
                        New TalveVo.MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)), MasterfileBroker.WAREHOUSERecord)

            If myWH IsNot Nothing Then
                With lblWHName
                    .ForeColor = normalColor
                    .Text = Trim(CType(myWH.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                    .Tag = myWH
                End With
            Else

                With lblWHName
                    .ForeColor = errorColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            With lblWHName
                .ForeColor = errorColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
        End If

        HandleStockValidation(sender, e)

    End Sub
    ''' <summary>
    ''' Needs both a defined warehouse and a current stock item. The class is looked up by district,
    ''' the warehouse text and the item's SkClass. For example, SkClass "A1" with the name " Widgets
    ''' " shows "A1 - Widgets" in blue, and the record is kept in Tag. Every failure path shows the
    ''' same maroon "not defined" text and clears Tag.
    ''' </summary>
    Private Sub HandleStockClassValidation(sender As Object, e As EventArgs)
        '
        Dim normalColor As Color = Color.Blue
        Dim errorColor As Color = Color.Maroon

        If lblWHName.Tag Is Nothing Then
            With lblStockClassName
                .ForeColor = errorColor
                .Text = "<STOCK CLASS NOT DEFINED>"
                .Tag = Nothing
            End With

        ElseIf CurrStockItem Is Nothing Then
            With lblStockClassName
                .ForeColor = errorColor
                .Text = "<STOCK CLASS NOT DEFINED>"
                .Tag = Nothing
            End With
        Else
            Dim whNo As String = txtWH.Text
            Dim stockClass As String = CurrStockItem.SkClass
            If Not String.IsNullOrEmpty(stockClass) Then
                Dim [myClass] As MasterfileBroker.STOCK_CLASSRecord = CType(TalveVo.MasterfileBroker.GetMasterfileRecord _
                    (EntryPoint._MySocketProxy, New TalveVo.MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, whNo, stockClass)), MasterfileBroker.STOCK_CLASSRecord)
                '
                Dim skClass As TELTANORSystem.Databases.STRSYS.STOCK_CLASS = Nothing
                If [myClass] IsNot Nothing Then
                    skClass = CType([myClass].Value, TELTANORSystem.Databases.STRSYS.STOCK_CLASS)
                    With lblStockClassName
                        .ForeColor = normalColor
                        .Text = stockClass & " - " & Trim(skClass.Name)
                        .Tag = [myClass]
                    End With
                Else
                    With lblStockClassName
                        .ForeColor = errorColor
                        .Text = "<STOCK CLASS NOT DEFINED>"
                        .Tag = Nothing
                    End With
                End If

            Else
                With lblStockClassName
                    .ForeColor = errorColor
                    .Text = "<STOCK CLASS NOT DEFINED>"
                    .Tag = Nothing
                End With

            End If

        End If

    End Sub

    Public Sub HandleStockValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated
        Try
            ' Tab in the stock number box is seen only by PreviewKeyDown, which sets
            ' TabPressedOnStockNo. So when txtStockNo raises Validated, the server lookup runs
            ' only if the user tabbed out; leaving by mouse or shortcut skips it. Any other sender
            ' (Me, txtFY, txtWH) always gets the lookup.
            If sender Is txtStockNo AndAlso Not TabPressedOnStockNo Then
                Exit Sub
            End If
            TabPressedOnStockNo = False
            '
        Catch ex As Exception

        End Try
        '
        Dim normalColor As Color = Color.Blue
        Dim errorColor As Color = Color.Maroon

        ' Cleared before any check, so every early exit or failed lookup below leaves no current
        ' item.
        CurrStockItem = Nothing
        '
        If lblWHName.Tag Is Nothing Then
            With lblStockDescription
                .ForeColor = errorColor
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
            HandleStockClassValidation(lblStockClassName, e)
            Exit Sub
        End If
        '
        Dim whNo As String = txtWH.Text
        Dim fy As String = txtFY.Text
        Dim stockNo As String = txtStockNo.Text

        ' Only an empty FY is rejected here; its format and access are checked later, in
        ' ValidateSearchParms.
        If String.IsNullOrEmpty(fy) Then
            With lblStockDescription
                .ForeColor = errorColor
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
            HandleStockClassValidation(lblStockClassName, e)
            Exit Sub
        End If
        '
        If Not String.IsNullOrEmpty(stockNo) Then
            Dim myStock As MasterfileBroker.STOCKRecord = TalveVo.MasterfileBroker.GetStockRecord _
                (EntryPoint._MySocketProxy, _
                 New TalveVo.MasterfileBroker.MasterfileGetParms.STOCKGetParms _
                    (__GlobalDistrict.DistNo, whNo, fy, stockNo))
            '
            If myStock IsNot Nothing Then
                '
                Dim q As MasterfileBroker.StockQuantityGetParms = _
                    New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, myStock.WhNo, myStock.SkNo, getFullYear(myStock.YrNo), "0000", True)
                myStock.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, q)
                CurrStockItem = myStock

                Dim skItem As TELTANORSystem.Databases.STRSYS.STOCK = CType(myStock.Value, TELTANORSystem.Databases.STRSYS.STOCK)
                With lblStockDescription
                    .ForeColor = normalColor
                    .Text = Trim(skItem.Desc)
                    .Tag = myStock
                End With
            Else
                With lblStockDescription
                    .ForeColor = errorColor
                    .Text = "<STOCK ITEM NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            With lblStockDescription
                .ForeColor = errorColor
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
        End If

        ' Every path through this method ends by refreshing the stock class label, so it never
        ' describes an older item.
        HandleStockClassValidation(lblStockClassName, e)

    End Sub
    ''' <summary>
    ''' Any site box losing focus formats its value and then reshuffles all ten boxes.
    ''' </summary>
    Private Sub HandleSiteNoValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSite_9.Validated, txtSite_8.Validated, _
            txtSite_7.Validated, txtSite_6.Validated, txtSite_5.Validated, txtSite_4.Validated, txtSite_3.Validated, _
            txtSite_2.Validated, txtSite_10.Validated, txtSite_1.Validated

        VirtualReportForm.ValidateNumericValues(sender, e)
        '
        VirtualReportForm.ShuffleCodes(grpSiteSelection, txtSite_1, 10)
    End Sub
    ''' <summary>
    ''' The list is rebuilt on every change. Clearing it first means Nothing or an empty array
    ''' leaves it empty. The "&amp;" characters are removed from each name before display; for
    ''' example, code 05 with the name "&amp;Receipts" is listed as "05 - Receipts".
    ''' </summary>
    Private Sub uctlTrackingContainer_ExcludedTransactionsListChanged(ByVal sender As Object, ByVal ett() As ucTrackingTrans.TransactionInfoDef) Handles uctlTrackingContainer.ExcludedTransactionsListChanged
        '
        Try
            lstExcluded.Items.Clear()
            '
            If ett Is Nothing Then Exit Sub
            If ett.Length <= 0 Then Exit Sub
            '
            For Each tit As ucTrackingTrans.TransactionInfoDef In ett
                Dim name As String = ucTrackingTrans.GetTransactionNameFromCode(tit.TransCode)
                name = name.Replace("&", "")
                name = tit.TransCode & " - " & name

                lstExcluded.Items.Add(name)
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moving up from the container's first line returns focus to the stock number box.
    ''' </summary>
    Private Sub uctlTrackingContainer_UpArrowPressedOnFirstLine(ByVal sender As Object, ByVal e As System.EventArgs) Handles uctlTrackingContainer.UpArrowPressedOnFirstLine

        Try
            txtStockNo.Focus()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Down from any search field jumps into the tracking container. Handled stops the field
    ''' from also acting on the key.
    ''' </summary>
    Private Sub txtFY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFY.KeyDown, _
        txtSite_9.KeyDown, txtSite_8.KeyDown, _
            txtSite_7.KeyDown, txtSite_6.KeyDown, txtSite_5.KeyDown, txtSite_4.KeyDown, txtSite_3.KeyDown, _
            txtSite_2.KeyDown, txtSite_10.KeyDown, txtSite_1.KeyDown, cmbSortBy.KeyDown, cmbFYProcessing.KeyDown, _
        cmbSiteSelection.KeyDown, txtWH.KeyDown, txtStockNo.KeyDown

        If sender Is Nothing Then Exit Sub
        '
        Try
            If e.KeyCode = Keys.Down AndAlso e.Control Then
                uctlTrackingContainer.Focus()
                e.Handled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Index 0 ("All") makes every site box read-only, removes it from the tab order and clears it.
    ''' Any other index makes all ten boxes editable again.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim bEnabled As Boolean
            '
            If cmbSiteSelection.SelectedIndex > 0 Then bEnabled = True
            '
            For i As Integer = 1 To 10
                Dim tbx As TELTANORTextBox = CType(grpSiteSelection.Controls("txtSite_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                '
                tbx.Editable = bEnabled
                tbx.TabStop = bEnabled
                If Not tbx.Editable Then
                    tbx.Clear()
                End If
                '
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter starts a search without leaving the box, so Validated has not run.
    ''' ValidateSearchParms makes up for this by looking the stock up again when the text no longer
    ''' matches CurrStockItem.SkNo.
    ''' </summary>
    Private Sub txtStockNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStockNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Enter Then
                PerformSearch()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbFYProcessing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFYProcessing.SelectedIndexChanged, cmbSortBy.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' KeyData must equal Keys.Tab exactly, so Shift+Tab does not set the flag, and leaving the box
    ''' that way skips the stock lookup.
    ''' </summary>
    Private Sub txtStockNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtStockNo.PreviewKeyDown
        Try
            If e.KeyData = Keys.Tab Then TabPressedOnStockNo = True
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
