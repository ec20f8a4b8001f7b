' Holds the search-panel side of a back-issue search user control: startup setup, expanding and
' collapsing the search panel, and checking the search fields before a search runs. The
' constructor runs InitializeComponent, sets the context-menu icons, then PerformStartupChores
' fills the sort and site combos and syncs the main form's expand/collapse button.
' ExpandCollapseSearchPanel flips the layout and keeps the main form's button, menu item and
' LastExpandCollapseImage in step. ValidateSearchParms runs its checks in a fixed order and stops
' at the first failure. Each failure is reported on the main form's status bar and focuses the
' field at fault. Several members reach EntryPoint._mainForm directly, so the main form must exist
' before this control is built.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class ucBackIssueSearch
    Inherits System.Windows.Forms.UserControl

#Region "Class/Module-Level Variables"

#Region "Bitmaps"
    ''' <summary>
    ''' These are Shared, so each icon is loaded once for the class and every instance uses the same
    ''' Bitmap objects; the constructor puts the inspect and track images on the context-menu items.
    ''' </summary>
    Shared _imageStockItem As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDISAPPEAR24").ToBitmap
    Shared _imageInspectStock As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Shared _imageTrackStock As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
#End Region

#Region "Properties (Converted to VB 2005-style)"

    ''' <summary>
    ''' The setter always stores the value, even Nothing, but only changes the caption for a
    ''' non-null node, so setting Nothing leaves the old caption showing.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value

#Region "Set User Control's Caption in Search Panel"
            ' Any exception while setting the caption is swallowed, so the node is still stored.
            Try
                If value IsNot Nothing Then
                    Me.lblCaption.Text = Trim$(value.Text)
                End If
            Catch ex As Exception
            End Try
#End Region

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
    ''' <summary>
    ''' Field initializers run before the constructor body; PerformStartupChores later assigns the
    ''' same user district again.
    ''' </summary>
    Dim _currDist As String = TELTANORClass.UserDiNo

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property
    Dim _currFY As String = TELTANORClass.UserYear

    Public Property CurrRecord() As MasterfileBroker.BACK_ISSUERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.BACK_ISSUERecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' ValidateSearchParms reads this right after calling HandleWarehouseValidation and rejects the
    ''' search when it is Nothing or not accessible.
    ''' </summary>
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    ''' <summary>
    ''' Set to the up image at startup and to whichever image each ExpandCollapseSearchPanel branch
    ''' puts on the main form's button.
    ''' </summary>
    Public Property LastExpandCollapseImage() As Bitmap
        Get
            Return _lastExpandCollapseImage
        End Get
        Set(ByVal value As Bitmap)
            _lastExpandCollapseImage = value
        End Set
    End Property

#End Region

#Region "Container-Game Stuff - expand/collapse search panel"
    ''' <summary>
    ''' Only the Height of these sizes is used; collapsing moves the results panel top from y=251 to
    ''' y=16 and grows it by 226 pixels.
    ''' </summary>
    Dim _upperPanelNormalSize As New Size(756, 220)
    Dim _upperPanelCollapsedSize As New Size(756, 0)
    Dim _lowerPanelRegularLocation As New Point(13, 251)
    Dim _lowerPanelExpandedLocation As New Point(13, 16)
#End Region

#Region "Context Menu-related Variables"
    ''' <summary>
    ''' Unlike the Shared bitmaps above, these are instance fields, so each control instance loads
    ''' its own copies.
    ''' </summary>
    Dim _ImageAccess As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Dim _ImageNoAccess As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
#End Region

#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent must run first, because every later step uses designer-created controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Dock = DockStyle.Fill

        'Set context menu images
        tsmInspect.Image = _imageInspectStock
        tsmTrack.Image = _imageTrackStock

        'Init stuff
        Me.PerformStartupChores()

    End Sub

#End Region

#Region "Procedures to be called from Mainform"

    ''' <summary>
    ''' The branch is chosen by reference equality of the main form button's image with
    ''' frmMain._upImage. Startup sets the up image, so the first call collapses. Any other image,
    ''' including none, takes the expand branch.
    ''' </summary>
    Public Sub ExpandCollapseSearchPanel()

        If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
            'Yes, the panel is expanded
            With EntryPoint._mainForm
                .tsbExpandCollapse.Image = frmMain._downImage
                .tsmExpandCollapse.Image = frmMain._downImage
            End With
            LastExpandCollapseImage = frmMain._downImage

            'Change this tsb menu tooltip and the tsm menu text
            EntryPoint._mainForm.tsmExpandCollapse.Text = "Expand search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"

            'Collapse sarch panel
            pnlSearchParms.Height = _upperPanelCollapsedSize.Height
            pnlSearchResults.Location = _lowerPanelExpandedLocation
            ' The 226 added here is subtracted again when expanding. Keep the two in step or
            ' repeated toggles make the results panel drift in size, e.g. it grows by 226 and then
            ' shrinks by 226.
            pnlSearchResults.Height += 226

            grpStockNo.Visible = False
            lblCaption.Visible = False

            ShowSearchSummaryLabel(True)


        Else
            'No, the panel is collapsed
            With EntryPoint._mainForm
                .tsbExpandCollapse.Image = frmMain._upImage
                .tsmExpandCollapse.Image = frmMain._upImage
            End With
            LastExpandCollapseImage = frmMain._upImage

            'Change this tsb menu tooltip and the tsm menu text
            EntryPoint._mainForm.tsmExpandCollapse.Text = "Collapse search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"

            'Expand search panel
            pnlSearchParms.Height = _upperPanelNormalSize.Height
            ' The height is restored before moving the panel back to y=251, undoing the collapse
            ' branch.
            pnlSearchResults.Height -= 226
            pnlSearchResults.Location = _lowerPanelRegularLocation

            grpStockNo.Visible = True
            lblCaption.Visible = True

            ShowSearchSummaryLabel(False)

        End If

        Try
            ' Brings the results panel in front of the search panel wherever the two overlap after
            ' the move; any exception is ignored.
            pnlSearchResults.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowSearchSummaryLabel(ByVal show As Boolean)
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. The checks run in this order: warehouse, FY,
    ''' FY-control open state, issue numbers, dates, duplicate stock and site codes, then site
    ''' selection.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean

        'Check some numerics and make sure
        'they are within range.
        HandleNumericFieldsValidating(Me, New System.ComponentModel.CancelEventArgs)
        ' The validating handlers are called directly with Me as sender, so numeric fields are
        ' reformatted and the warehouse record is refreshed before the text boxes and CurrWH are
        ' read.
        HandleWarehouseValidation(Me, EventArgs.Empty)

        'Get warehouse & fy
        Dim warehouse As String = Trim(Me.txtWarehouse.Text)
        Dim FY As String = Trim(Me.txtFY.Text)

        'Get & validate warehouse number
        If String.IsNullOrEmpty(warehouse) Then
            'Warehouse is empty
            DisplayStatusInMainForm("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False

        ElseIf Me.CurrWH Is Nothing Then
            DisplayStatusInMainForm("Warehouse not defined")
            Me.txtWarehouse.Focus()
            Return False

        ElseIf Not CurrWH.IsAccessible Then
            DisplayStatusInMainForm("Warehouse not accessible")
            Me.txtWarehouse.Focus()
            Return False

        End If

        'Get & validate FY number
        If String.IsNullOrEmpty(FY) Then
            DisplayStatusInMainForm("Please enter the FY")
            Me.txtFY.Focus()
            Return False

        ElseIf Not GlobalServerCalls.IsFYAccessible(FY) Then
            DisplayStatusInMainForm("You do not have access to FY: " & FY)
            Me.txtFY.Focus()
            Return False

        End If

        'Check the FY_CONTROL file to see if the
        'current warehouse/FY is open.
        Dim getParms As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, warehouse, FY)
        Dim fyControl As MasterfileBroker.FY_CONTROLRecord
        fyControl = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, getParms), MasterfileBroker.FY_CONTROLRecord)
        If fyControl Is Nothing Then
            DisplayStatusInMainForm("Could not resolve FY control information. Can't continue.")
            Me.txtFY.Focus()
            Return False
        ElseIf Not fyControl.IsOpen AndAlso Not UserSecurityManager.USERSEC_BIUPDT.OverrideFY Then
            DisplayStatusInMainForm("Warehouse is closed for this FY. Can't continue.")
            Me.txtFY.Focus()
            Return False

        End If

        'Check dates
        Dim issueNoFrom As String = Trim(Me.txtIssueNoFrom.Text)
        Dim issueNoTo As String = Trim(Me.txtIssueNoTo.Text)
        Dim iIssueNoFrom As Integer = 0
        Dim iIssueNoTo As Integer = 0

        ' TryParse leaves 0 when the text is not a number, so "abc" to "5" compares as 0 > 5 and
        ' passes.
        Int32.TryParse(issueNoFrom, iIssueNoFrom)
        Int32.TryParse(issueNoTo, iIssueNoTo)

        'Check start date
        Dim startingDate As Date = Me.qdtStartDate.DateOnScreen
        Dim endingDate As Date = Me.qdtEndDate.DateOnScreen

        ' When both issue numbers are given, From must not exceed To. If From is empty and both
        ' dates are zero, the search is refused, e.g. From "" and To "20" with no dates fails.
        If Not String.IsNullOrEmpty(Trim(issueNoFrom)) AndAlso _
        Not String.IsNullOrEmpty(Trim(issueNoTo)) Then

            If iIssueNoFrom > iIssueNoTo Then
                DisplayStatusInMainForm("'Issue No From' should not be greater than 'Issue No To'")
                Me.txtIssueNoFrom.Focus()
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(issueNoFrom)) AndAlso _
        modGlobal.isZeroDate(startingDate) AndAlso _
        modGlobal.isZeroDate(endingDate) Then
            DisplayStatusInMainForm("Please enter a valid value for 'Issue No From'")
            Me.txtIssueNoFrom.Focus()
            Return False
        End If

        If Date.Compare(startingDate, endingDate) <> 0 AndAlso _
        Date.Compare(startingDate, endingDate) > 0 Then
            DisplayStatusInMainForm("'Start date' should be earlier than the 'End date'")
            Me.qdtStartDate.MaskedTB.Focus()
            Return False

        ElseIf Not modGlobal.isZeroDate(startingDate) AndAlso _
        Not modGlobal.IsDateInFiscalYear(FY, startingDate) Then
            DisplayStatusInMainForm("'Start date' should be within FY " & FY)
            Me.qdtStartDate.MaskedTB.Focus()
            Return False

        ElseIf Not modGlobal.isZeroDate(endingDate) AndAlso _
        Not modGlobal.IsDateInFiscalYear(FY, endingDate) Then
            DisplayStatusInMainForm("'End date' should be within FY " & FY)
            Me.qdtEndDate.MaskedTB.Focus()
            Return False

        End If

        'Stock codes cannot be duplicated
        If VirtualReportForm.CheckDuplicateCodes(Me.grpStockNo, Me.txtStockNo_1, 10) Then
            DisplayStatusInMainForm("Duplicate Stock codes found")
            Return False
        End If

        'Site codes cannot be duplicated
        If VirtualReportForm.CheckDuplicateCodes(Me.grpSite, Me.txtSite_1, 10) Then
            DisplayStatusInMainForm("Duplicate Site codes found")
            Return False
        End If

        'Do the site selection stuff
        Select Case Me.cmbSiteSelection.SelectedIndex
            ' PopulateSiteSelection puts Include at 0, Exclude at 1 and All at 2. Include, Exclude
            ' and no selection (-1) therefore need at least the first site box filled, while All
            ' skips this block.
            Case Is < 2

                If String.IsNullOrEmpty(Trim(Me.txtSite_1.Text)) Then

                    DisplayStatusInMainForm("Please specify at least one Site number, or select 'All' from the options on the left.")
                    ' A focus failure is ignored so the method still returns False.
                    Try
                        Me.txtSite_1.Focus()
                    Catch ex As Exception

                    End Try
                    Return False

                ElseIf VirtualReportForm.CheckDuplicateCodes(Me.grpSite, Me.txtSite_1, 10) Then
                    DisplayStatusInMainForm("Duplicate Site codes found")
                    Return False
                End If
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Every validation message goes through here to the main form's status bar.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

#End Region

#Region "Class-only Procedures"

    ''' <summary>
    ''' Called from the constructor, before the control has a parent. The Try keeps the date
    ''' picker call from stopping the rest of startup.
    ''' </summary>
    Public Sub PerformStartupChores()

        'Special initialization jazz
        Me.grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        'Set the date picker style to 'enhanced'
        Try
            ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.enhanced)
        Catch ex As Exception

        End Try

        'The default district specified in the config file is the initial district
        Me.CurrDist = TELTANORClass.UserDiNo

        'Set the mainform's expandcollapse image on load
        EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
        ' Aligns the main form's button with this control at startup, so the panel is treated as
        ' expanded.
        Me.LastExpandCollapseImage = frmMain._upImage

        'Set the reports' selection buttons
        Me.PopulateSiteSelection()

        'Populate the report sort combo
        Me.PopulateReportSort()

        'Clear all
        ClearAll()

    End Sub

    ''' <summary>
    ''' Each entry pairs display text with a one-character value "1" to "4"; the default is date
    ''' order.
    ''' </summary>
    Private Sub PopulateReportSort()

        With Me.cmbReportSort

            .Clear()

            .AddItem("1 - Date order", "1")
            .AddItem("2 - Issue number order", "2")
            .AddItem("3 - Site, date order", "3")
            .AddItem("4 - Site, issue number order", "4")

            .SelectedIndex = 0

        End With

    End Sub

    Private Sub PopulateSiteSelection()

        With Me.cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            ' "All" is the default, so a fresh search needs no site codes.
            .SelectedIndex = 2
        End With

    End Sub

    ''' <summary>
    ''' FindForm returns Nothing until the control is placed on a form, and then no dates are
    ''' cleared.
    ''' </summary>
    Private Sub ResetDates()
        'Reset all date pickers
        Dim form As Form = Me.FindForm
        If form IsNot Nothing Then ClearDatesOnForm(form)
    End Sub

    ''' <summary>
    ''' Walks every control on the hosting form, not just this panel. Each editable numeric text box
    ''' gets its validating handler run with a fresh CancelEventArgs, whose Cancel result is
    ''' ignored.
    ''' </summary>
    Private Sub FormatNumericFields()
        'Format any quantity numbers or money amounts
        'in the search panel
        Dim form As Form = Me.FindForm

        If form IsNot Nothing Then

            Dim controls As ArrayList = getAllControlsOnForm(form)
            If controls IsNot Nothing Then
                For Each ctl As Object In controls
                    ' The type must match exactly, so classes derived from TELTANORTextBox are
                    ' skipped.
                    If ctl.GetType Is GetType(TELTANORTextBox) Then

                        With DirectCast(ctl, TELTANORTextBox)

                            ' Read-only boxes are left unformatted.
                            If Not .Editable Then Continue For

                            If .ContentSpec = TELTANORTextSpec.NumericOnly OrElse _
                            .ContentSpec = TELTANORTextSpec.NumericWithDecimals Then

                                'Handle validation
                                HandleNumericFieldsValidating(ctl, New System.ComponentModel.CancelEventArgs)

                            End If
                        End With

                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts the rectangle's location from the control's client coordinates to screen
    ''' coordinates and keeps its size. For example, with the client origin at screen (100,200), the
    ''' rectangle (5,5,10,10) becomes (105,205,10,10).
    ''' </summary>
    Private Function GetRectangleOnScreen(ByVal [Control] As Control, ByVal rect As Rectangle) As Rectangle

        Dim ptUpperLeft As Point = [Control].PointToScreen(rect.Location)
        Return New Rectangle(ptUpperLeft, rect.Size)

    End Function

#End Region

End Class
