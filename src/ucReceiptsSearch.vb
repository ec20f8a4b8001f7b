' Loads one stores order, keyed by FY, warehouse and order number, and lets the user act on its
' lines for receiving. Leaving the key boxes fires validation handlers. The warehouse lookup
' stores its record in lblWHName.Tag, and HandleOrderNoValidation reads the order header and lines
' into CurrOrderRecord for DisplayCurrOrderRecord to show. That method fills the header labels and
' adds one grid row per line, with the line record in the row's Tag. PerformSearch wraps that
' load, keeps the current row when the same order is read again, and may open the receipts
' summary. The launchers and context-menu handlers take the line from the current row, attach
' CurrOrderRecord to it and open or reuse a maintenance screen, while label Tags hold caption
' prefixes that ClearResultsGrid restores and DisplayCurrOrderRecord appends values to.
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase

Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.GLDSYS

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports System.ComponentModel
Imports System.Drawing.Font
Imports TalveVo.MasterfileBroker


''' <summary>
''' Looks up one stores order by FY, warehouse and order number for receiving. Shows its header,
''' vendor, totals and lines, and launches from the lines the receipt screens: receive a line,
''' the receipts summary of a line, batch receipts, InstaOrder and receipt deletion.
''' CurrOrderRecord holds the loaded order, and CurrRecord holds the line last acted on.
''' </summary>
Public Class ucReceiptsSearch

    ''' <summary>
    ''' Shared, so each menu icon is turned into a bitmap once and used by every instance of the
    ''' control; the constructor assigns them to the context-menu items.
    ''' </summary>
    Private Shared _imageInspectStock As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoBINOCULRGO124).ToBitmap
    Private Shared _imageTrackStock As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDOCRIGHTGREEN24).ToBitmap
    Private Shared _imageReceive As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoQUICKADD24).ToBitmap
    Private Shared _imageSummary As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoUP24).ToBitmap
    Private Shared _imageDelete As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDELETE24).ToBitmap

    ''' <summary>
    ''' Start from the global warehouse, the user's district and the user's year;
    ''' PerformStartupChores sets warehouse and district again but leaves the FY as initialised
    ''' here.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = QSSClass.UserDiNo
    Private _currFY As String = QSSClass.UserYear
    ''' <summary>
    ''' _currRecord is the order line last acted on by a launcher or by ShowSelectedRecord;
    ''' _currOrderRecord is the loaded order, which every run of HandleOrderNoValidation sets to
    ''' Nothing before reloading.
    ''' </summary>
    Private _currRecord As STORES_ORDR_ITEMRecord
    Private _currOrderRecord As STORES_ORDERRecord
    Private _currStockItem As STOCKRecord = Nothing

    Private _callingNode As LinkNode

    ''' <summary>
    ''' Set by txtOrderNo_PreviewKeyDown when Tab is pressed in the order box and cleared by
    ''' HandleOrderNoValidation, which runs a lookup for txtOrderNo's own Validated event only while
    ''' this is True.
    ''' </summary>
    Private TabPressedOnOrderNo As Boolean

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            Me.Dock = DockStyle.Fill
        Catch ex As Exception
            '-- catch the form being child of some controls where it can't be docked
        End Try
        tsmInspectStock.Image = _imageInspectStock
        tsmTrackStock.Image = _imageTrackStock
        tsmReceiveItem.Image = _imageReceive
        tsmReceiptsSummary.Image = _imageSummary
        tsmDeleteReceipts.Image = _imageDelete

        ' Runs after the menu images are set, so ClearAll and the first order-number lookup happen
        ' on a fully built control.
        PerformStartupChores()

    End Sub

    ''' <summary>
    ''' The control the host should focus first: the order number box, since ClearSearchPanel
    ''' prefills FY and warehouse.
    ''' </summary>
    Public ReadOnly Property StartUpControl As Control
        Get
            Return txtOrderNo
        End Get
    End Property

    ''' <summary>
    ''' The node that opened this control; grdSearchResults_MouseUp reads its Writable flag to
    ''' decide whether the context menu appears, and new receipts summary screens receive it as
    ''' their calling node.
    ''' </summary>
    Public Property CallingNode As LinkNode
        Get
            Return _callingNode
        End Get
        Set(value As LinkNode)

            _callingNode = value

            Try
                If value IsNot Nothing Then
                    ' The caption follows the node's text; a Nothing value is stored but leaves
                    ' the caption as it was.
                    lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception

            End Try

        End Set
    End Property

    Public Property CurrOrderRecord As STORES_ORDERRecord
        Get
            Return _currOrderRecord
        End Get
        Set(ByVal value As STORES_ORDERRecord)
            _currOrderRecord = value
        End Set
    End Property

    Public Property CurrStockItem As STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As STOCKRecord)
            _currStockItem = value
        End Set
    End Property

    Public Property CurrWH As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    Public Property CurrDist As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrRecord As STORES_ORDR_ITEMRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As STORES_ORDR_ITEMRecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Checks FY, then warehouse, then order number, and stops at the first failure with a status
    ''' message. Focus moves to the failing box, except for an undefined warehouse. The order check
    ''' is more than a format test, because it loads the order from the server.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean

        '-- remove any separator code from numeric fields
        FormatNumericFields()

        '-- validate FY
        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        Else
            Dim selectedFY As String = Trim(txtFY.Text)
            '-- check for FY access here
            If Not GlobalServerCalls.IsFYAccessible(selectedFY) Then
                DisplayStatusInMainForm("You do not have access to FY: " & selectedFY)
                txtFY.Focus()
                Return False
            End If
        End If

        '-- validate WH
        If String.IsNullOrEmpty(Trim(txtWH.Text)) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        ElseIf lblWHName.Tag Is Nothing Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        ElseIf Not GlobalServerCalls.IsWarehouseAccessible(txtWH.Text) Then
            DisplayStatusInMainForm("You do not have access to WH: " & txtWH.Text)
            txtWH.Focus()
            Return False

        End If

        '-- finally validate order no
        If String.IsNullOrEmpty(Trim(txtOrderNo.Text)) Then
            DisplayStatusInMainForm("Please enter the Order No")
            txtOrderNo.Focus()
            Return False
        Else

            '-- validate order number
            HandleOrderNoValidation(Me, EventArgs.Empty)
            If CurrOrderRecord Is Nothing Then
                DisplayStatusInMainForm("Please specify a valid Order No")
                txtOrderNo.Focus()
                Return False
            End If

        End If

        '-- made it through the validations

        Return True

    End Function

    ''' <summary>
    ''' All validation messages go through the main form's status line; PerformSearch passes Nothing
    ''' to clear it.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Resets the control to an empty search. It reloads warehouse and district from the globals
    ''' and sets the two address captions, then calls ClearAll, which prefills FY and warehouse and
    ''' runs an order lookup on the empty order number.
    ''' </summary>
    Public Sub PerformStartupChores()


        Try

            '-- set to Global WH and dist if not set via Class Properties  
            CurrWH = __GlobalWarehouse.Key
            CurrDist = QSSClass.UserDiNo

            ' These Tags are caption prefixes; the two trailing line breaks put the address below
            ' the caption when DisplayCurrOrderRecord appends it.
            lblVendorAddress.Tag = "Vendor address:" & ControlChars.NewLine & ControlChars.NewLine
            lblRemitAddress.Tag = "Remit address:" & ControlChars.NewLine & ControlChars.NewLine

            Try
                ClearAll()
                txtOrderNo.Focus()
            Catch ex As Exception
                '-- do nothing
            End Try

        Catch ex As Exception

            '-- nothing

        End Try

    End Sub

    Public Sub ExpandCollapseSearchPanel()
        Return
    End Sub

    ''' <summary>
    ''' Fresh CancelEventArgs are passed, so any Cancel set by the check is ignored; the calls run
    ''' for the handler's side effects, including the warehouse lookup done for txtWH.
    ''' </summary>
    Public Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtWH, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtOrderNo, New System.ComponentModel.CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Columns 0 to 7 repeat the order header on every row. They are made visible only around
    ''' grdSearchResults.OutputGrid, so the output includes them, and are hidden again afterwards.
    ''' </summary>
    Public Sub OutputGrid()

        grdSearchResults.Columns(0).Visible = True
        grdSearchResults.Columns(1).Visible = True
        grdSearchResults.Columns(2).Visible = True
        grdSearchResults.Columns(3).Visible = True
        grdSearchResults.Columns(4).Visible = True
        grdSearchResults.Columns(5).Visible = True
        grdSearchResults.Columns(6).Visible = True
        grdSearchResults.Columns(7).Visible = True

        grdSearchResults.OutputGrid()

        grdSearchResults.Columns(0).Visible = False
        grdSearchResults.Columns(1).Visible = False
        grdSearchResults.Columns(2).Visible = False
        grdSearchResults.Columns(3).Visible = False
        grdSearchResults.Columns(4).Visible = False
        grdSearchResults.Columns(5).Visible = False
        grdSearchResults.Columns(6).Visible = False
        grdSearchResults.Columns(7).Visible = False

    End Sub

    Public Sub ShowFirst(ByVal mode As DATA_FORM_MODE)
        ' In these navigation methods the statement after the colon belongs to the single-line If,
        ' so ShowSelectedRecord runs only when the grid actually moves.
        If grdSearchResults.RowCount > 0 Then grdSearchResults.GoToRow(0) : ShowSelectedRecord(mode, False)
    End Sub

    Public Sub ShowPrevious(ByVal mode As DATA_FORM_MODE)
        If grdSearchResults.CurrentRow Is Nothing OrElse grdSearchResults.CurrentRow.Index <= 0 Then Return
        grdSearchResults.GoToRow(grdSearchResults.CurrentRow.Index - 1) : ShowSelectedRecord(mode, False)
    End Sub

    Public Sub ShowNext(ByVal mode As DATA_FORM_MODE)
        ' With 5 rows, a current index of 4 equals RowCount - 1, so the method returns without
        ' moving; ShowPrevious stops the same way at index 0.
        If grdSearchResults.CurrentRow Is Nothing OrElse grdSearchResults.CurrentRow.Index >= grdSearchResults.RowCount - 1 Then Return
        grdSearchResults.GoToRow(grdSearchResults.CurrentRow.Index + 1) : ShowSelectedRecord(mode, False)
    End Sub

    Public Sub ShowLast(ByVal mode As DATA_FORM_MODE)
        If grdSearchResults.RowCount > 0 Then grdSearchResults.GoToRow(grdSearchResults.RowCount - 1) : ShowSelectedRecord(mode, False)
    End Sub

    ''' <summary>
    ''' Searches again when no order is loaded or the order number typed differs from the loaded
    ''' one, so an action always works on the order shown. Returns False when no order is loaded.
    ''' </summary>
    Private Function EnsureCurrentOrder(ByVal actionName As String) As Boolean
        ' The loaded order is stale when the typed number differs from its OrderNo, for example
        ' when the box was edited but no lookup has run since. An empty box never triggers a
        ' search.
        If CurrOrderRecord Is Nothing OrElse CurrOrderRecord.OrderNo <> txtOrderNo.Text Then
            If Not String.IsNullOrEmpty(txtOrderNo.Text) Then
                PerformSearch()
            End If
        End If
        ' Nothing here covers both an empty order box and a search that found no order. actionName
        ' completes the message, e.g. "Please select an order to receive".
        If CurrOrderRecord Is Nothing Then
            DisplayStatusInMainForm("Please select an order " & actionName)
            Try
                txtOrderNo.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The order line on the current grid row, with its order attached; Nothing when no row is
    ''' current.
    ''' </summary>
    Private Function GetSelectedOrderItem() As STORES_ORDR_ITEMRecord
        Dim item As STORES_ORDR_ITEMRecord = Nothing
        Try
            If grdSearchResults.CurrentRow IsNot Nothing Then
                item = TryCast(grdSearchResults.CurrentRow.Tag, STORES_ORDR_ITEMRecord)
            End If
        Catch ex As Exception
        End Try
        ' Attaching the loaded order lets the receipt screens reach the header from the line. The
        ' line object in the row Tag is changed in place, so the link stays on it.
        If item IsNot Nothing Then item.TheOrderRecord = CurrOrderRecord
        Return item
    End Function

    ''' <summary>
    ''' Opens the add-receipt screen for the order line on the current row.
    ''' </summary>
    Public Sub LaunchAddScreen()

        ' The checks run in this order: a loaded order, a selected line, inspect access, then an
        ' open balance. Each failure only shows a status message.
        If Not EnsureCurrentOrder("to receive") Then Exit Sub

        CurrRecord = GetSelectedOrderItem()
        If CurrRecord Is Nothing Then
            DisplayStatusInMainForm("Please select the order line to receive")
            Exit Sub
        End If
        If Not CurrRecord.Access.InspectAccess Then
            DisplayStatusInMainForm("You do not have access to this record")
            Exit Sub
        End If
        ' A line with BalanceOnOrder of 0 or below has nothing left to receive, so no receipt
        ' screen opens.
        If CurrRecord.BalanceOnOrder <= 0 Then
            DisplayStatusInMainForm("This order line has been received in full")
            Exit Sub
        End If

        ' The new receipt is tied to the order line, so the receipt screen opens against it.
        Dim newReceipt As New MasterfileBroker.STORES_RECEIPTRecord
        newReceipt.TheOrderItemRecord = CurrRecord

        ' The lookup returns the maintenance screen loaded for receipt records in add mode, if
        ' there is one. That screen is restored, given the new receipt and redisplayed instead of
        ' a second screen being opened.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(newReceipt, DATA_FORM_MODE.ADD_MODE)
        If frm IsNot Nothing Then
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.CurrMasterfileRecord = newReceipt
            frm.DisplayData()
            frm.Focus()
        Else
            Dim frmReceipt As New frmReceiptsInfo(Me.FindForm, newReceipt)
            frmReceipt.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_MODE)
        End If

    End Sub

    ''' <summary>
    ''' Opens the batch screen that receives several lines of the loaded order at once.
    ''' </summary>
    Public Sub LaunchBatchAddScreen()

        If Not EnsureCurrentOrder("to receive") Then Exit Sub

        ' An order with no lines gets a message box rather than a status line, and no batch screen
        ' opens.
        If CurrOrderRecord.ItemRecords Is Nothing OrElse CurrOrderRecord.ItemRecords.Length = 0 Then
            MsgBox("This order doesn't contain any items to be received", MsgBoxStyle.Exclamation, "Order items not found")
            Exit Sub
        End If

        ' The lookup for order-line records in add mode can return other screens too, so only an
        ' open frmAddReceiptsBatch blocks a second batch.
        Dim openAddScreen As Form = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New STORES_ORDR_ITEMRecord, DATA_FORM_MODE.ADD_MODE)
        If openAddScreen IsNot Nothing AndAlso TypeOf openAddScreen Is frmAddReceiptsBatch Then
            MsgBox("You are already in the process of adding batch receipts.", MsgBoxStyle.Exclamation, "Batch receipts in progress")
            Exit Sub
        End If

        ' The batch screen works from any line of the order: it lists all of them.
        Dim item As STORES_ORDR_ITEMRecord = GetSelectedOrderItem()
        If item Is Nothing Then
            ' With no current row, the first line of the order stands in, attached to the order
            ' the same way GetSelectedOrderItem does it.
            item = CurrOrderRecord.ItemRecords(0)
            item.TheOrderRecord = CurrOrderRecord
        End If
        CurrRecord = item

        Dim frmBatch As New frmAddReceiptsBatch(Me.FindForm, item, DATA_FORM_MODE.ADD_MODE)
        frmBatch.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_MODE)

    End Sub

    ''' <summary>
    ''' Opens the order header screen in InstaOrder mode: an order is added and its items are
    ''' received as they are entered.
    ''' </summary>
    Public Sub LaunchInstaOrderScreen(ByVal sender As Object, ByVal e As EventArgs)

        ' Any add-mode order-line screen blocks InstaOrder, whatever its type, matching the
        ' message shown.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, DATA_FORM_MODE.ADD_MODE)
        If frm IsNot Nothing Then
            MsgBox("You are already in the process of adding order items." & ControlChars.NewLine & _
                   "Please complete that operation before launching InstaOrder", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Return
        End If

        Dim newOrder As New STORES_ORDERRecord
        ' An add-mode order screen that is already loaded is reused with the fresh record;
        ' otherwise a new frmAddOrderHeader is opened for it.
        frm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(newOrder, DATA_FORM_MODE.ADD_MODE)
        If frm IsNot Nothing Then
            If frm.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
                frm.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If
            frm.CurrMasterfileRecord = newOrder
            frm.DisplayData()
            frm.Focus()
        Else
            Dim frmOrder As New frmAddOrderHeader(Me.FindForm, newOrder, DATA_FORM_MODE.ADD_MODE, True)
            frmOrder.ShowForm(Me.FindForm, DATA_FORM_MODE.ADD_MODE)
        End If

    End Sub

    ''' <summary>
    ''' Opens the screen that deletes receipts posted to the order line on the current row.
    ''' </summary>
    Public Sub LaunchDeleteScreen(ByVal sender As Object, ByVal e As EventArgs)

        ' Same order of checks as LaunchAddScreen, except that the last one needs posted receipts
        ' instead of an open balance.
        If Not EnsureCurrentOrder("to delete receipts from") Then Exit Sub

        CurrRecord = GetSelectedOrderItem()
        If CurrRecord Is Nothing Then
            DisplayStatusInMainForm("Please select the order line whose receipts are to be deleted")
            Exit Sub
        End If
        If Not CurrRecord.Access.InspectAccess Then
            DisplayStatusInMainForm("You do not have access to this record")
            Exit Sub
        End If
        ' QtyReceived of 0 or below means nothing is posted to the line, so there is nothing to
        ' delete.
        If CurrRecord.QtyReceived <= 0 Then
            DisplayStatusInMainForm("No receipts have been posted to this order line")
            Exit Sub
        End If

        ' The delete screen lists the receipts of the line (GetReceiptDetails) and shows its key.
        CurrRecord.ReceiptDetails = GetReceiptDetails(EntryPoint._MySocketProxy, New ReceiptDetailsGetParms(__GlobalDistrict.DistNo, CurrRecord.WhNo, CurrRecord.YrNo, CurrRecord.OrderNo, CurrRecord.LineNo))
        Dim receiptInfo As New MasterfileBroker.ReceiptDetailsInfo
        With receiptInfo
            .TheOrderItemRecord = CurrRecord
            .Dist = __GlobalDistrict.DistNo
            .WhNo = CurrRecord.WhNo
            ' The line record keeps YrNo as stored, while the delete screen's FY gets the value
            ' produced by getFullYear.
            .FY = getFullYear(CurrRecord.YrNo)
            .OrderNo = CurrRecord.OrderNo
            .LineNo = CurrRecord.LineNo
            .StockNo = CurrRecord.SkNo
            .SkDescription = CurrRecord.StockLongDescription
        End With

        ' DATA_CHANGE mode makes the reuse lookup find a screen opened for receipt details in
        ' change mode, not one left by the inspect or add launchers.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(receiptInfo, DATA_FORM_MODE.DATA_CHANGE)
        If frm IsNot Nothing Then
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.CurrMasterfileRecord = receiptInfo
            frm.DisplayData()
            frm.Focus()
        Else
            Dim frmDelete As New frmDeleteReceipts(Me.FindForm, receiptInfo, DATA_FORM_MODE.DATA_CHANGE)
            frmDelete.ShowForm(Me.FindForm, DATA_FORM_MODE.DATA_CHANGE)
        End If

    End Sub

    ''' <summary>
    ''' Opens (or, when showOnlyIfSummaryFormIsAlreadyVisible, only refreshes an open) receipts
    ''' summary screen for the order line on the current row.
    ''' </summary>
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE, ByVal showOnlyIfSummaryFormIsAlreadyVisible As Boolean)

        ' Returns quietly when no row is current, because this also runs on refreshes where no
        ' line may be selected.
        CurrRecord = GetSelectedOrderItem()
        If CurrRecord Is Nothing Then Return
        If Not CurrRecord.Access.InspectAccess Then
            DisplayStatusInMainForm("You do not have access to this record")
            Return
        End If

        ' Any summary screen open in inspect mode shows one order line at a time and is reused.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, DATA_FORM_MODE.INSPECT_MODE)
        ' Only a frmReceiptsSummary is reused, because the same lookup can find other inspect-mode
        ' order-line screens.
        If frm IsNot Nothing AndAlso TypeOf frm Is frmReceiptsSummary Then
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.CurrMasterfileRecord = CurrRecord
            frm.DisplayData()
            ' On a refresh the open summary is updated without taking focus, so the window the
            ' user is in keeps it.
            If Not showOnlyIfSummaryFormIsAlreadyVisible Then frm.Focus()
        ElseIf Not showOnlyIfSummaryFormIsAlreadyVisible Then
            Dim summary As New frmReceiptsSummary(Me.FindForm, CurrRecord, DATA_FORM_MODE.INSPECT_MODE)
            summary.CurrCallingNode = CallingNode
            summary.ShowForm(Me.FindForm, DATA_FORM_MODE.INSPECT_MODE)
        End If

    End Sub

    ''' <summary>
    ''' Backing flag for Searching; only PerformSearch sets it.
    ''' </summary>
    Private _searching As Boolean = False
    ''' <summary>
    ''' True while PerformSearch is reading the order from the server.
    ''' </summary>
    Public ReadOnly Property Searching As Boolean
        Get
            Return _searching
        End Get
    End Property

    ''' <summary>
    ''' Set to have the next PerformSearch treat the order as a new search even when it is the one
    ''' shown (after its receipts were deleted elsewhere): the grid starts on its first line and the
    ''' receipts summary is launched as for a new order. PerformSearch clears it.
    ''' </summary>
    Public Property ForceNewSearch As Boolean = False

    ''' <summary>
    ''' Reads the order typed from the server and shows it. When the same order is read again (a
    ''' refresh after a save), the current line is kept and an open summary screen is refreshed;
    ''' a new order launches the receipts summary when the AUTOLAUNCHRECEIPT setting is on.
    ''' </summary>
    Public Sub PerformSearch()
        ' A call made while a search is running returns at once. The Finally block clears this
        ' flag and ForceNewSearch on every exit, including the early Return after failed
        ' validation.
        If _searching Then Return
        _searching = True
        Try
            DisplayStatusInMainForm(Nothing)
            Dim previousKey As String = Nothing
            ' Key and row are captured before validation, because HandleOrderNoValidation clears
            ' the grid and sets CurrOrderRecord to Nothing before it reloads.
            Dim previousRow As Integer = -1
            If CurrOrderRecord IsNot Nothing Then
                ' The bar separator keeps the parts distinct: warehouse 12 with year 3 gives
                ' "12|3|…", while warehouse 1 with year 23 gives "1|23|…".
                previousKey = CurrOrderRecord.WhNo & "|" & CurrOrderRecord.YrNo & "|" & CurrOrderRecord.OrderNo
                If grdSearchResults.CurrentRow IsNot Nothing Then previousRow = grdSearchResults.CurrentRow.Index
            End If

            ' ValidateSearchParms reads the order and its lines from the server and shows them.
            If Not ValidateSearchParms() Then Return

            ' Counts as the same order only when the search is not forced, an order was loaded
            ' before, and the key built from the newly loaded order matches the earlier one.
            Dim sameOrder As Boolean = Not ForceNewSearch AndAlso previousKey IsNot Nothing AndAlso _
                previousKey = CurrOrderRecord.WhNo & "|" & CurrOrderRecord.YrNo & "|" & CurrOrderRecord.OrderNo
            If sameOrder Then
                ' The reload left the grid on row 0. The earlier row is restored only if it still
                ' exists, so previousRow 4 with 3 rows now stays on row 0.
                If previousRow >= 0 AndAlso previousRow < grdSearchResults.RowCount Then grdSearchResults.GoToRow(previousRow)
                ShowSelectedRecord(DATA_FORM_MODE.INSPECT_MODE, True)
            ElseIf __SettingsAutoLaunchReceiptSummaryScreen AndAlso grdSearchResults.RowCount > 0 Then
                ShowSelectedRecord(DATA_FORM_MODE.INSPECT_MODE, False)
            End If
        Finally
            ForceNewSearch = False
            _searching = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows CurrOrderRecord (set by the receipt screens after a save) again in the panels and the
    ''' grid, without reading the server, and refreshes an open summary screen.
    ''' </summary>
    Public Sub RefreshDisplay(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer = -1
        Try
            ' Captured before ClearResultsGrid empties the grid. That call leaves CurrOrderRecord
            ' alone, so the saved data can be redrawn.
            If grdSearchResults.CurrentRow IsNot Nothing Then rowIndex = grdSearchResults.CurrentRow.Index
        Catch ex As Exception
        End Try
        ClearResultsGrid()
        If CurrOrderRecord Is Nothing Then Return
        ' Fills the warehouse record, which the totals need, from the last warehouse lookup when
        ' the record that was set here lacks it.
        If CurrOrderRecord.TheWHRecord Is Nothing Then CurrOrderRecord.TheWHRecord = TryCast(lblWHName.Tag, WAREHOUSERecord)
        DisplayCurrOrderRecord()
        If rowIndex >= 0 AndAlso rowIndex < grdSearchResults.RowCount Then grdSearchResults.GoToRow(rowIndex)
        ' Refresh-only: an open summary shows the restored line, and no new summary is opened.
        ShowSelectedRecord(DATA_FORM_MODE.INSPECT_MODE, True)
    End Sub


    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

    End Sub

    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    Friend Sub ClearSearchPanel()
        Try

            '-- clear the search and total panels
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtWH.Text = __GlobalWarehouse.Key

            FormatNumericFields()

            txtOrderNo.Clear()
            ' The lookup on the now empty order number marks the order as not on file and closes
            ' any open summary screen.
            HandleOrderNoValidation(Me, EventArgs.Empty)

            txtOrderNo.Focus()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empties the grid and resets the header labels: those whose Tag holds a caption show only the
    ''' caption, and the amount labels go blank. CurrOrderRecord is left as it is.
    ''' </summary>
    Friend Sub ClearResultsGrid()

        grdSearchResults.ClearGrid()

        lblOrderDate.Text = lblOrderDate.Tag
        lblPONo.Text = lblPONo.Tag
        lblVendorNo.Text = lblVendorNo.Tag
        lblVendorName.Text = lblVendorName.Tag
        lblVendorAddress.Text = lblVendorAddress.Tag
        lblRemitAddress.Text = lblRemitAddress.Tag
        lblTotalAddtlCost.Text = Nothing
        lblTotalOrdered.Text = Nothing
        lblTotalReceived.Text = Nothing
        lblOrderTax.Text = Nothing
        lblOrderTotal.Text = Nothing
        lblHandlingCharges.Text = Nothing
        lblOrderCost.Text = Nothing
        lblAddedBy.Text = lblAddedBy.Tag
        lblLastChangedBy.Text = lblLastChangedBy.Tag

    End Sub

    Public Sub ClearAll()

        '-- clear search panel
        ClearSearchPanel()

        ClearResultsGrid()

    End Sub

    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)

        '-- get selected grid row
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try
        ' Uses the line on the current row without attaching the order. The stock record is read
        ' from the server only the first time and then kept on the line, so later track or inspect
        ' calls reuse it.
        If currRow IsNot Nothing Then
            Dim item As STORES_ORDR_ITEMRecord = Nothing
            Try
                item = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception

            End Try
            If item IsNot Nothing Then
                If item.TheStockRecord Is Nothing Then
                    item.TheStockRecord = GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo))
                End If
                GlobalServerCalls.LaunchStockTracking(item.TheStockRecord)
            End If

        End If
    End Sub

    Public Sub InspectStockItem(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-- get selected grid row
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try
        ' Same row handling and stock-record caching as TrackStockItem, but opens the stock
        ' inspect screen and passes this control along.
        If currRow IsNot Nothing Then
            Dim item As STORES_ORDR_ITEMRecord = Nothing
            Try
                item = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception

            End Try
            If item IsNot Nothing Then
                If item.TheStockRecord Is Nothing Then
                    item.TheStockRecord = GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo))
                End If
                GlobalServerCalls.LaunchStockInspect(Me, item.TheStockRecord)
            End If

        End If

    End Sub

    Public Sub ResizeSearchResultsPanel(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The panel only ever shrinks, and only when its bottom comes within 100 pixels of the
        ' status strip's top; it is then set to leave 84 pixels. Example: with strip top 700 and
        ' panel top 100 the limit is 700 - 100 - 100 = 500, so a height of 520 becomes 700 - 100 -
        ' 84 = 516, while 480 is left alone.
        Dim heightToLeaveDefault As Integer = 84
        Dim heightToLeaveDefaultForExcessResultsPanelHeight As Integer = 100

        Try

            If pnlSearchResults.Height > _mainForm.SSManager.LowerStatusStrip.Top -
                pnlSearchResults.Top - heightToLeaveDefaultForExcessResultsPanelHeight Then
                '-- default leave 84 pixels from the top of the status strip
                pnlSearchResults.Height = _mainForm.SSManager.LowerStatusStrip.Top - pnlSearchResults.Top - heightToLeaveDefault
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    Private Sub tsmReceiveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmReceiveItem.Click
        LaunchAddScreen()
    End Sub

    Private Sub tsmReceiptsSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmReceiptsSummary.Click
        ShowSelectedRecord(DATA_FORM_MODE.INSPECT_MODE, False)
    End Sub

    Private Sub tsmDeleteReceipts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDeleteReceipts.Click
        LaunchDeleteScreen(sender, e)
    End Sub

    Private Sub tsmBatchReceipts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBatchReceipts.Click
        LaunchBatchAddScreen()
    End Sub

    Private Sub tsmInstaOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInstaOrder.Click
        LaunchInstaOrderScreen(sender, e)
    End Sub

    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyDown

        ' Enter on a row acts as a double-click on the current cell and opens the receipts
        ' summary; an empty grid or no current row does nothing.
        If e.KeyCode = Keys.Enter Then
            Try
                '-- goto row and focus grid
                If grdSearchResults.RowCount <= 0 Then
                    Exit Sub
                End If
                If grdSearchResults.GetCurrentRow < 0 Then
                    Exit Sub
                End If
                grdSearchResults_CellDoubleClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(grdSearchResults.GetCurrentColumn, grdSearchResults.GetCurrentRow))
                e.Handled = True
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp

        ' If CallingNode is Nothing, reading Writable throws and the Catch lets the menu show as
        ' it would for a writable node.
        Try

            '-- do not show context menu strip in read mode
            If Not CallingNode.Writable Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hitTestInfo As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            ' The menu opens only over a data cell; clicks on a header (row index -1) or on empty
            ' space show nothing.
            If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If

    End Sub

    ''' <summary>
    ''' MouseDown moves the current row to the row under the right click before MouseUp opens the
    ''' menu. The menu items read CurrentRow, so without this step they would act on the
    ''' previously selected line.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        '-- go to the row clicked on to track it, so that context menu items work properly
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hitTestInfo As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                Try
                    grdSearchResults.GoToRow(hitTestInfo.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' RowIndex -1 is the column header row, so a double-click there opens nothing.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ShowSelectedRecord(DATA_FORM_MODE.INSPECT_MODE, False)
    End Sub

    ''' <summary>
    ''' Handles Validating for all three key boxes, and FormatNumericFields also calls it directly.
    ''' After the shared numeric check, the warehouse box triggers a server lookup. The record found
    ''' goes into lblWHName.Tag; an empty box or an unknown warehouse puts Nothing there and shows
    ''' an error caption.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtWH.Validating,
                                                                                                          txtFY.Validating,
                                                                                                          txtOrderNo.Validating
        If sender Is Nothing Then
            Exit Sub
        End If

        VirtualReportForm.ValidateNumericValues(sender, e)

        '-- display other field info if applicable
        If sender Is txtWH Then

            Dim foreGroundCol As System.Drawing.Color = Color.Blue
            Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon
            Dim WHval As String = txtWH.Text
            If Not String.IsNullOrEmpty(WHval) Then
                Dim whRec As WAREHOUSERecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                           New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WHval))
                If whRec IsNot Nothing Then
                    With lblWHName
                        .ForeColor = foreGroundCol
                        .Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
                        .Tag = whRec
                    End With
                Else
                    With lblWHName
                        .ForeColor = errorForeGroundCol
                        .Text = "<WH NOT DEFINED>"
                        .Tag = Nothing
                    End With

                End If

            Else
                With lblWHName
                    .ForeColor = errorForeGroundCol
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        End If

    End Sub

    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtFY.Validated
        ' The sender here is txtFY, not txtOrderNo, so the Tab guard is skipped and leaving the FY
        ' box reloads the order for the new FY.
        HandleOrderNoValidation(sender, e)
    End Sub

    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtWH.Validated

        ' Repeats the warehouse lookup of the Validating handler once the box is accepted, then
        ' reloads the order, whose key includes the warehouse.
        Dim WHval As String = txtWH.Text
        Dim foreGroundCol As System.Drawing.Color = Color.Blue
        Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon

        If Not String.IsNullOrEmpty(WHval) Then
            Dim whRec As WAREHOUSERecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                       New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WHval))
            If whRec IsNot Nothing Then
                With lblWHName
                    .ForeColor = foreGroundCol
                    .Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
                    .Tag = whRec
                End With
            Else
                With lblWHName
                    .ForeColor = errorForeGroundCol
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With

            End If

        Else
            With lblWHName
                .ForeColor = errorForeGroundCol
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
        End If

        HandleOrderNoValidation(sender, e)

    End Sub

    Private Sub CloseReceiptsSummaryFormIfOpen(ByVal sender As Object, ByVal e As EventArgs)

        ' Closes whatever inspect-mode order-line screen the lookup finds, which covers the
        ' receipts summary, so it does not keep showing a line of an order that is no longer
        ' loaded.
        Dim form As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, DATA_FORM_MODE.INSPECT_MODE)
        If form IsNot Nothing Then
            Try
                form.CloseForm(sender)
            Catch ex As Exception

            End Try

        End If

    End Sub

    Public Sub HandleOrderNoValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderNo.Validated

        ' Reloads the order from the three key boxes. For txtOrderNo's own Validated event it runs
        ' only after a Tab, while calls from other code and from the FY and warehouse handlers
        ' always run. Each run clears the grid and CurrOrderRecord first, so a failed lookup
        ' leaves no order loaded.
        Try
            '-- check if tab was actually pressed before invoking validation
            '-- since most times doing a SearchDialog() the tabkey gets invoked by the underlying .dll. We don't want this.
            '-- only invoke when Tab is pressed
            If sender Is txtOrderNo AndAlso Not TabPressedOnOrderNo Then
                Exit Sub
            Else
                ' The flag is consumed here, so the next Validated from the order box needs
                ' another Tab.
                TabPressedOnOrderNo = False
            End If

        Catch ex As Exception
            '-- for processing when coming from SetLookupColumnAndCorrespondingControlPairs() of QSSGrid
            '-- continue
        End Try

        Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon
        Dim WHval As String
        Dim fyVal As String
        Dim orderNoVal As String

        ClearResultsGrid()
        CurrOrderRecord = Nothing

        ' With no warehouse record from the last lookup no order can be keyed, so the order is
        ' marked not on file and the summary closes.
        If lblWHName.Tag Is Nothing Then
            '-- WH not defined.
            With lblOrderDescription
                .ForeColor = errorForeGroundCol
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ORDER NOT ON FILE>"
                .Tag = Nothing

            End With
            CloseReceiptsSummaryFormIfOpen(Me, e)
            Exit Sub

        End If

        WHval = txtWH.Text
        fyVal = txtFY.Text
        orderNoVal = txtOrderNo.Text

        '-- check if FY is present
        If String.IsNullOrEmpty(fyVal) Then
            '-- FY not defined.
            With lblOrderDescription
                .ForeColor = errorForeGroundCol
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ORDER NOT ON FILE>"
                .Tag = Nothing

            End With
            CloseReceiptsSummaryFormIfOpen(Me, e)
            Exit Sub
        End If

        If Not String.IsNullOrEmpty(orderNoVal) Then

            ' The same parameters fetch the header first and then its lines.
            Dim getParms As New MasterfileGetParms.OrderHeaderAndDetailGetParms(__GlobalDistrict.DistNo, WHval, fyVal, orderNoVal)
            Dim storesOrders As MasterfileBroker.STORES_ORDERRecord() = GetOrderHeaderRecords(EntryPoint._MySocketProxy, getParms)

            If storesOrders IsNot Nothing Then

                ' Only the first header returned is used; a Nothing there gives just a status
                ' message, and the summary screen stays open.
                CurrOrderRecord = storesOrders(0)
                If CurrOrderRecord Is Nothing Then
                    DisplayStatusInMainForm("Order No not on file")
                    Exit Sub
                End If
                '-- set warehouse record so that the Total addtl cost and order cost amts can be displayed
                CurrOrderRecord.TheWHRecord = TryCast(lblWHName.Tag, WAREHOUSERecord)

                ' Lines are attached before display, because DisplayCurrOrderRecord builds the
                ' grid from ItemRecords.
                CurrOrderRecord.ItemRecords = MasterfileBroker.GetOrderItemRecords(EntryPoint._MySocketProxy, getParms)

                DisplayCurrOrderRecord()

            Else
                '-- Not on file
                With lblOrderDescription
                    .ForeColor = errorForeGroundCol
                    .Font = New Font(.Font, FontStyle.Bold)
                    .Text = "<ORDER NOT ON FILE>"
                    .Tag = Nothing
                End With

                DisplayStatusInMainForm("Order No not on file")
                CloseReceiptsSummaryFormIfOpen(Me, e)

            End If

        Else
            '-- Not on file
            With lblOrderDescription
                .ForeColor = errorForeGroundCol
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ORDER NOT ON FILE>"
                .Tag = Nothing
            End With
            DisplayStatusInMainForm("Order No not on file")
            CloseReceiptsSummaryFormIfOpen(Me, e)

        End If

    End Sub

    ''' <summary>
    ''' Fills the header panels and the line grid from CurrOrderRecord and its ItemRecords.
    ''' </summary>
    Private Sub DisplayCurrOrderRecord()

        Dim foreGroundCol As System.Drawing.Color = Color.Black
        If CurrOrderRecord Is Nothing Then Return

        ' Header values come from the record's Value; vendorRec stays Nothing when the order
        ' carries no vendor record.
        Dim orderRec As STORES_ORDER = CType(CurrOrderRecord.Value, STORES_ORDER)
        Dim vendorRec As VENDOR = Nothing
        If CurrOrderRecord.TheVendorRecord IsNot Nothing Then
            vendorRec = CType(CurrOrderRecord.TheVendorRecord.Value, VENDOR)
        End If

        '-- show order information
        With orderRec
            Dim tmp As String

            With lblOrderDescription
                .ForeColor = foreGroundCol
                .Font = New Font(.Font, FontStyle.Regular)

                '-- text
                .Text = Trim(orderRec.Desc)

                '-- tag
                .Tag = CurrOrderRecord
            End With

            ' Each label shows its caption Tag followed by the value.
            lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardQSSFomat(.DateStamp)

            Dim poNo As Integer = 0
            ' A PO number that does not parse or parses to 0 shows only the caption; "0042" parses
            ' to 42 and is shown as typed.
            Integer.TryParse(.PoNo, poNo)
            If poNo > 0 Then
                lblPONo.Text = CStr(lblPONo.Tag) & .PoNo
            Else
                lblPONo.Text = lblPONo.Tag
            End If

            Dim vendNo As Double = 0
            ' The vendor number is tested the same way, and vendNo is reused below to decide the
            ' vendor cells of every grid row.
            Double.TryParse(vendorRec.No, vendNo)
            If vendNo > 0 Then
                lblVendorNo.Text = CStr(lblVendorNo.Tag) & vendorRec.No
                lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(vendorRec.Name)

                lblVendorAddress.Text = CStr(lblVendorAddress.Tag) & "" & VENDORRecord.ExtractAddressFromVendorRec(vendorRec, False)
                lblRemitAddress.Text = CStr(lblRemitAddress.Tag) & "" & VENDORRecord.ExtractAddressFromVendorRec(vendorRec, True)
            Else
                lblVendorNo.Text = lblVendorNo.Tag
                lblVendorName.Text = lblVendorName.Tag
                lblVendorAddress.Text = lblVendorAddress.Tag
                lblRemitAddress.Text = lblRemitAddress.Tag
            End If

            tmp = Nothing

            ' Quantities get 2 decimals when __IsQDBI is set and none otherwise; money amounts use
            ' two decimals and the tax rate four.
            Dim numPrecision As Integer = IIf(__IsQDBI, 2, 0)
            tmp = GetFormattedNumericValue(.OrderAmt, numPrecision, 9, True)
            lblTotalOrdered.Text = tmp

            tmp = GetFormattedNumericValue(.OrderRcv, numPrecision, 9, True)
            lblTotalReceived.Text = tmp

            tmp = FormatNumericString(.HndCharge, "#,##0.00")
            lblHandlingCharges.Text = tmp

            tmp = FormatNumericString(.Cost, "#,##0.00")
            lblOrderCost.Text = tmp

            tmp = FormatNumericString(.Taxp, "#0.0000")
            ' The tax label shows the total tax followed by the rate with four decimals and a
            ' percent sign in brackets.
            lblOrderTax.Text = FormatNumericString(CurrOrderRecord.TotalTax, "#,##0.00") & " (" & tmp & "%" & ")"

            tmp = FormatNumericString(CurrOrderRecord.TotalAddtlCost, "#,##0.00")
            lblTotalAddtlCost.Text = tmp
            tmp = FormatNumericString(CurrOrderRecord.TotalOrderCost, "#,##0.00")
            lblOrderTotal.Text = tmp

            '-- declare date-added/changed variables up-front
            Dim DateAdded, _
                DateChanged As Date

            Dim dateAddedStr, _
                dateChangedStr, _
                timeStampStr, _
                addedBy, _
                changedBy As String

            '-- init
            DateAdded = Nothing
            DateChanged = Nothing
            dateAddedStr = Nothing
            dateChangedStr = Nothing
            timeStampStr = Nothing
            addedBy = Nothing
            changedBy = Nothing


            '-- get userid of record
            addedBy = Trim(.OprIdAdd)
            changedBy = Trim(.OprIdChg)

            '-- get date added
            DateAdded = .DateAdded
            DateChanged = .DateChged
            ' A zero date from the record shows as "??/??/????" instead of being formatted.
            dateAddedStr = IIf(isZeroDate(DateAdded), "??/??/????", GetDateInStandardQSSFomat(DateAdded))
            dateChangedStr = IIf(isZeroDate(DateChanged), "??/??/????", GetDateInStandardQSSFomat(DateChanged))

            ' There is one time stamp. It goes on the changed-by line when the record has a change
            ' date; otherwise it goes on the added-by line and the changed-by line is blank.
            timeStampStr = MakeTime(.TimeStamp)
            '-- check if record was changed
            If Not isZeroDate(DateChanged) Then

                lblAddedBy.Text = "Added by: " & addedBy & " on: " & dateAddedStr
                lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & dateChangedStr & " at: " & timeStampStr

            Else

                lblAddedBy.Text = "Added by: " & addedBy & " on: " & dateAddedStr & " at: " & timeStampStr
                lblLastChangedBy.Text = Nothing

            End If

            '-- populate order item grid
            If CurrOrderRecord.ItemRecords IsNot Nothing Then
                ' ctr is the index of the row just added, in insertion order; each row repeats the
                ' header fields in columns 0 to 7.
                Dim ctr As Integer = 0
                With grdSearchResults
                    For Each item As STORES_ORDR_ITEMRecord In CurrOrderRecord.ItemRecords

                        .AddRow()

                        .SetCellValue(0, ctr, orderRec.WhNo)
                        .SetCellValue(1, ctr, orderRec.YrNo)
                        .SetCellValue(2, ctr, orderRec.No)

                        Dim d As Date = orderRec.DateStamp
                        If Not isZeroDate(d) Then
                            .SetCellValue(3, ctr, GetDateInStandardQSSFomat(d))
                        End If

                        poNo = 0
                        Integer.TryParse(orderRec.PoNo, poNo)
                        If poNo > 0 Then
                            .SetCellValue(4, ctr, orderRec.PoNo)
                        End If

                        If vendNo > 0 Then
                            .SetCellValue(5, ctr, vendorRec.No)
                            .SetCellValue(6, ctr, Trim(vendorRec.Name))
                        End If

                        .SetCellValue(7, ctr, Trim(orderRec.Desc))

                        .SetCellValue(8, ctr, item.LineNo)
                        .SetCellValue(9, ctr, item.SkNo)

                        .SetCellValue(10, ctr, item.StockShortDescription)

                        .SetCellValue(11, ctr, FormatNumericString(item.UnitPrice, "#0.0000"))

                        .SetCellValue(12, ctr, GetFormattedNumericValue(item.TotalOrdered2, numPrecision, 9, True))
                        .SetCellValue(13, ctr, FormatNumericString(item.OrderItemCost, "#,##0.00"))
                        .SetCellValue(14, ctr, GetFormattedNumericValue(item.TotalCancelled, numPrecision, 9, True))
                        .SetCellValue(15, ctr, GetFormattedNumericValue(item.QtyReceived, numPrecision, 9, True))
                        .SetCellValue(16, ctr, GetFormattedNumericValue(item.BalanceOnOrder, numPrecision, 9, True))
                        .SetCellValue(17, ctr, GetFormattedNumericValue(item.QtyBackOrdered, numPrecision, 9, True))
                        .SetCellValue(18, ctr, GetFormattedNumericValue(item.BackOrderedReceived, numPrecision, 9, True))
                        .SetCellValue(19, ctr, GetFormattedNumericValue(item.TotalBackOrdered, numPrecision, 9, True))

                        .SetCellValue(20, ctr, Trim(item.AddedBy))
                        d = item.DateAdded
                        If Not isZeroDate(d) Then
                            .SetCellValue(21, ctr, GetDateInStandardQSSFomat(d))
                        End If

                        .SetCellValue(22, ctr, Trim(item.ChangedBy))
                        d = item.DateChanged
                        If Not isZeroDate(d) Then
                            .SetCellValue(23, ctr, GetDateInStandardQSSFomat(d))
                        End If

                        .SetCellValue(24, ctr, MakeTime(item.TimeStamp))

                        '-- tag each grid row/column combination with object during population stage
                        '-- this simplifies subsequent actions
                        .Rows(ctr).Tag = item

                        ctr += 1
                    Next

                    If .RowCount > 1 Then
                        ' Rows are sorted by line number only after all rows are filled and
                        ' tagged, because ctr addresses rows in insertion order; each row takes
                        ' its Tag along when it moves.
                        .Sort(.Columns(8), System.ComponentModel.ListSortDirection.Ascending)
                    End If

                    If .RowCount > 0 Then
                        Try
                            If CurrOrderRecord IsNot Nothing Then
                                grdSearchResults.Focus()
                            End If
                        Catch ex As Exception

                        End Try

                        ' After sorting, the first row becomes current; PerformSearch and
                        ' RefreshDisplay may then move to another one.
                        .GoToRow(0)
                    End If
                End With

            End If

        End With

    End Sub

    Private Sub txtOrderNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderNo.KeyDown
        ' Enter runs the full PerformSearch, with validation, row restore and auto-launch, not
        ' just the lookup that a Tab triggers.
        Try
            '-- perform the search when Enter is pressed
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                PerformSearch()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub grdSearchResults_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseEnter
        Try

            ' Tooltips appear only over header cells (row index -1); over data rows any tooltip is
            ' cleared.
            If e.RowIndex <> -1 Then

                ToolTip1.SetToolTip(grdSearchResults, "")
                ToolTip1.Hide(grdSearchResults)
                Exit Sub

            End If

            ' Columns 12 and 13 hold the original quantity and the net cost, and their headers
            ' explain how those values are defined.
            If e.ColumnIndex = 12 OrElse e.ColumnIndex = -12 Then

                ToolTip1.SetToolTip(grdSearchResults, "Original order quantity prior to any cancelled quantity")

            ElseIf e.ColumnIndex = 13 OrElse e.ColumnIndex = -13 Then

                ToolTip1.SetToolTip(grdSearchResults, "Net order cost = (Original order Qty - Cancelled Qty) * Order_unit_price")

            Else

                ToolTip1.SetToolTip(grdSearchResults, "")
                ToolTip1.Hide(grdSearchResults)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub grdSearchResults_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseLeave
        Try
            ' Clears the tooltip whenever the mouse leaves a cell, so a header tooltip does not
            ' linger over the grid.
            ToolTip1.SetToolTip(grdSearchResults, "")
            ToolTip1.Hide(grdSearchResults)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtOrderNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtOrderNo.PreviewKeyDown
        ' PreviewKeyDown sees the Tab before focus leaves the box, so the flag is already set when
        ' HandleOrderNoValidation handles the Validated event.
        If e.KeyData = Keys.Tab Then
            TabPressedOnOrderNo = True
        End If
    End Sub


End Class
