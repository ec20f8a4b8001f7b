' Looks up one stores order by fiscal year, warehouse and order number, shows its header, vendor,
' totals and audit details in labels, and lists its order items in a grid. Pressing Enter in the
' order number field calls PerformSearch, which runs ValidateSearchParms and then
' HandleOrderNoValidation; the Validated events of the three fields also lead to
' HandleOrderNoValidation, which fetches the order and fills the screen. The loaded order lives in
' CurrOrderRecord, where Nothing means no valid order. The warehouse record sits in lblWHName.Tag,
' and the lookup refuses to run without it. Context-menu actions read the item stored in a grid
' row's Tag, check access and the FY control date range, show a dialog, post to the server and
' then search again to refresh. The Launch methods for the header, extend and delete first search
' again when the typed order number differs from the loaded one, and refuse while an order item
' maintenance screen is already open.
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.QSSGlobalResources

Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.GLDSYS

Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations

Imports System.ComponentModel
Imports System.Drawing.Font
Imports TalveVo.MasterfileBroker


''' <summary>
''' A docked search panel. The host reads StartUpControl and CallingNode, and calls PerformSearch,
''' ClearAll and the Launch methods.
''' </summary>
Public Class ucOrdersSearch

    ''' <summary>
    ''' Upper limit on item lines per order. LaunchExtendScreen refuses to extend once
    ''' ItemRecords.Length reaches this value: an order with 500 items is blocked, while one with
    ''' 499 may still be extended.
    ''' </summary>
    Public Const MAX_ITEMS As Integer = 500

    ''' <summary>
    ''' The shared icon bitmaps are built once for the type from the QSS icon set. The constructor
    ''' assigns them to the context-menu items, so every instance shows the same images.
    ''' </summary>
    Private Shared _imageInspectStock As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoBINOCULRGO124).ToBitmap
    Private Shared _imageTrackStock As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDOCRIGHTGREEN24).ToBitmap
    Private Shared _imageModify As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoUP24).ToBitmap
    Private Shared _imageExtend As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoQUICKADD24).ToBitmap
    Private Shared _imageCancel As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDELETE24).ToBitmap
    Private Shared _imageChange As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoUP24).ToBitmap
    Private Shared _imageBackOrderAdjustment As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDOWN24).ToBitmap

    ''' <summary>
    ''' The warehouse, district and FY defaults come from the global warehouse and the user's
    ''' settings when the control is created. PerformStartupChores later resets the warehouse and
    ''' district again but leaves the FY as it is.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = QSSClass.UserDiNo
    Private _currFY As String = QSSClass.UserYear
    ''' <summary>
    ''' The order item that the last context-menu action worked on. The cancel, change and backorder
    ''' actions take it from the current grid row's Tag; the extend and delete actions replace it
    ''' with a newly generated item.
    ''' </summary>
    Private _currRecord As STORES_ORDR_ITEMRecord
    ''' <summary>
    ''' The order shown on screen. HandleOrderNoValidation sets it to Nothing before each lookup and
    ''' fills it only when the server returns an order, so ValidateSearchParms and the Launch
    ''' methods treat Nothing as "no order loaded".
    ''' </summary>
    Private _currOrderRecord As STORES_ORDERRecord
    ''' <summary>
    ''' Read by GetDefaultHTMLContent, which needs it to be set before it is called.
    ''' </summary>
    Private _currStockItem As STOCKRecord = Nothing

    ''' <summary>
    ''' Supplies the caption text and, through Writable, decides whether the grid's context menu may
    ''' be shown.
    ''' </summary>
    Private _callingNode As LinkNode

    Private _ImageAccess As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDOCOPTIONS24).ToBitmap
    Private _ImageNoAccess As Image = QSSGlobal.GetQSSIcon(QSSIconConstants.icoDOCNOACCESS24).ToBitmap

    Private _ImageToBeLoaded As Image() = Nothing

    Private _browserForm As New frmBrowser

    ''' <summary>
    ''' Set by txtOrderNo_PreviewKeyDown when Tab is pressed in the order number field.
    ''' HandleOrderNoValidation reads and clears it, so a Validated event from txtOrderNo is ignored
    ''' unless a Tab press came first.
    ''' </summary>
    Private TabPressedOnOrderNo As Boolean

    ''' <summary>
    ''' Applies the shared icons to the context-menu items and then runs the startup clearing, which
    ''' already fills the FY and warehouse fields and refreshes the warehouse label.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            Me.Dock = DockStyle.Fill
        Catch ex As Exception
            '-- catch the form being child of some controls where it can't be docked
        End Try
        ' Only the five menu items in the designer get images here; each one reuses the shared
        ' bitmap rather than building a new one.
        tsmInspectStock.Image = _imageInspectStock
        tsmTrackStock.Image = _imageTrackStock
        tsmChangeOrderItem.Image = _imageChange
        tsmCancelItem.Image = _imageCancel
        tsmBackorderAdjustment.Image = _imageBackOrderAdjustment

        ' Runs after InitializeComponent because it writes to the text boxes, labels and grid
        ' created there.
        PerformStartupChores()

    End Sub

    ''' <summary>
    ''' The control the host should focus first, which is the order number field.
    ''' </summary>
    Public ReadOnly Property StartUpControl As Control
        Get
            Return txtOrderNo
        End Get
    End Property

    ''' <summary>
    ''' The setter stores the node and copies its trimmed Text into the caption label. When the
    ''' value is Nothing, the caption keeps its previous text.
    ''' </summary>
    Public Property CallingNode As LinkNode
        Get
            Return _callingNode
        End Get
        Set(value As LinkNode)

            _callingNode = value

            ' Any failure reading the node's text is swallowed, so assigning the node never throws
            ' from here.
            Try
                If value IsNot Nothing Then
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
    ''' Checks the search fields in a fixed order: FY, then warehouse, then order number. At the
    ''' first failure it shows a status message, usually focuses the offending field, and returns
    ''' False. When every check passes, the order has already been loaded as a side effect of
    ''' HandleOrderNoValidation.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean

        '-- remove any separator code from numeric fields
        FormatNumericFields()

        '-- validate FY
        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            ' A blank FY or one made only of spaces fails here, before any server access check.
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        Else
            ' The trimmed FY is what the access check receives and what the message shows.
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
            ' An empty warehouse field is reported before the definition check, which relies on
            ' lblWHName.Tag.
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        ElseIf lblWHName.Tag Is Nothing Then
            ' lblWHName.Tag holds a WAREHOUSERecord only after a successful warehouse lookup in
            ' the Validating or Validated handlers. Nothing there means the typed number was not
            ' found or was blank. Unlike the other branches, this one leaves the focus where it
            ' is.
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        ElseIf Not GlobalServerCalls.IsWarehouseAccessible(txtWH.Text) Then
            DisplayStatusInMainForm("You do not have access to WH: " & txtWH.Text)
            txtWH.Focus()
            Return False

        End If

        '-- finally validate order no
        If String.IsNullOrEmpty(Trim(txtOrderNo.Text)) Then
            ' A blank order number stops the search before any server lookup.
            DisplayStatusInMainForm("Please enter the Order No")
            txtOrderNo.Focus()
            Return False
        Else

            '-- validate order number
            HandleOrderNoValidation(Me, EventArgs.Empty)
            ' HandleOrderNoValidation runs here with Me as the sender, so the Tab guard does not
            ' apply. Because it clears CurrOrderRecord first, a Nothing value afterwards means the
            ' order was not found or could not be looked up.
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
    ''' Every status and validation message in this control goes through this single call to the
    ''' main form's status display.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Resets the warehouse and district from the globals, overwriting any values set earlier
    ''' through the properties. It then sets the address labels' caption prefixes and clears the
    ''' whole panel. Failures at either level are swallowed, so construction continues even if
    ''' clearing throws.
    ''' </summary>
    Public Sub PerformStartupChores()


        Try

            '-- set to Global WH and dist if not set via Class Properties  
            CurrWH = __GlobalWarehouse.Key
            ' CurrFY is not reset here; it keeps the user year assigned when the field was
            ' initialized.
            CurrDist = QSSClass.UserDiNo

            ' The address labels keep their heading in Tag. ClearResultsGrid restores that
            ' heading, and HandleOrderNoValidation appends the vendor or remit address after the
            ' blank line.
            lblVendorAddress.Tag = "Vendor address:" & ControlChars.NewLine & ControlChars.NewLine
            lblRemitAddress.Tag = "Remit address:" & ControlChars.NewLine & ControlChars.NewLine

            ' The inner Try keeps a failure in ClearAll or Focus, for example before the control
            ' is shown, from skipping anything else in the outer block.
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
    ''' Runs the shared Validating handler on each search field with a fresh CancelEventArgs, so
    ''' numeric normalisation and the warehouse name lookup happen without moving focus. Any Cancel
    ''' set by the handler is ignored here.
    ''' </summary>
    Public Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtWH, New System.ComponentModel.CancelEventArgs)
        HandleNumericFieldsValidating(txtOrderNo, New System.ComponentModel.CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Grid columns 0 to 7 repeat the order-level values (warehouse, FY, order number, date, PO,
    ''' vendor number, vendor name and description) on every row. They are made visible only for the
    ''' grid's own output call and are hidden again afterwards, so the output includes them while
    ''' the screen does not.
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

        ' Between the two visibility blocks, so the output sees all order-level columns.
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

    Public Sub ShowFirst(ByVal mode As QSSEnumerations.DATA_FORM_MODE)
        Return
    End Sub

    Public Sub ShowPrevious(ByVal mode As QSSEnumerations.DATA_FORM_MODE)
        Return
    End Sub

    Public Sub ShowNext(ByVal mode As QSSEnumerations.DATA_FORM_MODE)
        Return
    End Sub

    Public Sub ShowLast(ByVal mode As QSSEnumerations.DATA_FORM_MODE)
        Return
    End Sub

    ''' <summary>
    ''' Refuses to start while an order item add screen is open. Otherwise it replaces
    ''' CurrOrderRecord with a new blank order and reuses an existing add-mode header screen if one
    ''' is open, or opens a new header form owned by the parent form.
    ''' </summary>
    Public Sub LaunchAddScreen()

        ' A new empty order item record with Add mode is used as the lookup key. The message
        ' treats a hit as order items already being added.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Add)
        If frm IsNot Nothing Then
            MsgBox("You are already in the process of adding order items." & ControlChars.NewLine & _
                   "Please complete that operation before launching InstaOrder", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Return
        End If

        ' The loaded order is discarded. A later Launch call compares this blank record's OrderNo
        ' with the text box and searches again.
        CurrOrderRecord = New STORES_ORDERRecord

        '-- check if a maint screen is loaded for this record for change
        frm = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrOrderRecord, DATA_FORM_MODE.Add)

        '-- if already loaded, simply show it, else create a new form
        If frm IsNot Nothing Then
            ' A reused form is restored from minimized, given the new blank order and redrawn,
            ' rather than a second add screen being created.
            If frm.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
                frm.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If
            frm.CurrMasterfileRecord = CurrOrderRecord
            frm.DisplayData()
            frm.Focus()
        Else
            ' The new header form gets the blank order and is owned by the form that hosts this
            ' control.
            Dim frmOrder As New frmAddOrderHeader(Me.FindForm, CurrOrderRecord)
            frmOrder.ShowForm(Me.FindForm, DATA_FORM_MODE.Add)
        End If

    End Sub

    ''' <summary>
    ''' Prepares an extension of the loaded order. It searches again if needed, then refuses when no
    ''' order is loaded, when a loaded item list shows the order amount at or below zero or already
    ''' holds MAX_ITEMS lines, or when any order item add or change screen is open. It then builds a
    ''' new item linked back to the order and opens frmOrdersInfo in Change mode.
    ''' </summary>
    Public Sub LaunchExtendScreen(ByVal sender As Object, ByVal e As EventArgs)

        ' With no order loaded and a blank order number, no search runs and the Nothing check
        ' below reports the problem.
        If CurrOrderRecord Is Nothing Then
            '-- always perform a search when clicking the context menu item so that we always track off the current item in screen
            '-- if txtOrderNo is blank then do not perform search
            If Not String.IsNullOrEmpty(txtOrderNo.Text) Then
                PerformSearch()
            End If
        Else
            ' This is an exact string comparison, so any textual difference between the stored
            ' number and the typed text, including padding, triggers a fresh search.
            If CurrOrderRecord.OrderNo <> txtOrderNo.Text Then
                PerformSearch()
            End If
        End If

        ' Still Nothing here means the search failed validation or found no order; the status
        ' message from the search is replaced by this one.
        If CurrOrderRecord Is Nothing Then
            DisplayStatusInMainForm("Please select an order to extend")
            Try
                txtOrderNo.Focus()
            Catch ex As Exception

            End Try
            Exit Sub
        Else
            ' When the order's item list was not loaded, both the fully-received check and the
            ' item-count check are skipped.
            If CurrOrderRecord.ItemRecords IsNot Nothing Then
                ' An OrderAmt of zero or less is reported as the order having been received in
                ' full.
                If CurrOrderRecord.OrderAmt <= 0 Then
                    DisplayStatusInMainForm("This order has been received in full. Can't extend.")
                    Try
                        txtOrderNo.Focus()
                    Catch ex As Exception

                    End Try
                    Exit Sub
                End If
                ' Uses >=, so the count check also stops orders that already hold more than
                ' MAX_ITEMS lines.
                If CurrOrderRecord.ItemRecords.Length >= MAX_ITEMS Then
                    DisplayStatusInMainForm("No more order items can be added to this order.")
                    Try
                        txtOrderNo.Focus()
                    Catch ex As Exception

                    End Try
                    Exit Sub
                End If
            End If
        End If

        '-- check if already in the process of extending an order item
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Add)
        ' Any open add-mode order item screen blocks the extension, whichever order it belongs to.
        If frm IsNot Nothing Then
            MsgBox("You are already in the process of adding order items" & ControlChars.NewLine & _
                   "Please complete that operation before launching InstaOrder", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Exit Sub
        End If

        '-- check if already in the process of extending same or different order item
        If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Change) Then
            ' Reached when a change-mode order item screen is open, keyed by an empty record as in
            ' the add check above.
            MsgBox("You are already in the process of extending an order" & ControlChars.NewLine & _
                   "Please complete that operation before launching InstaOrder", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Exit Sub
        End If

        '-- create new order item to extend with
        CurrRecord = frmReceiptsInfo.GenerateNewOrderItem(CurrOrderRecord, Nothing, False)
        '-- set back reference of order record
        CurrRecord.TheOrderRecord = CurrOrderRecord

        '-- check if a maint screen is loaded for this record for change
        If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(CurrRecord, QSSEnumerations.DATA_FORM_MODE.Change) Then
            ' A second check against the newly generated item itself, made after its back
            ' reference to the order is set.
            MsgBox("You are already in the process of extending an order", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Exit Sub
        Else

            ' Although this is an extension, the item form opens in Change mode with the main form
            ' as owner.
            Dim frmOrder As New frmOrdersInfo(_mainForm, CurrRecord)
            frmOrder.ShowForm(_mainForm, DATA_FORM_MODE.Change)

        End If

    End Sub

    ''' <summary>
    ''' Follows the same refresh, not-loaded and open-screen checks as LaunchExtendScreen but skips
    ''' the amount and item-count limits. It then opens frmOrdersInfo in Change mode and switches it
    ''' into delete mode, passing on the caller's sender and event args.
    ''' </summary>
    Public Sub LaunchDeleteScreen(ByVal sender As Object, ByVal e As EventArgs)

        ' The same rule as the extend path: a blank order number with no loaded order means no
        ' search is run.
        If CurrOrderRecord Is Nothing Then
            '-- always perform a search when clicking the context menu item so that we always track off the current item in screen
            '-- if txtOrderNo is blank then do not perform search
            If Not String.IsNullOrEmpty(txtOrderNo.Text) Then
                PerformSearch()
            End If
        Else
            If CurrOrderRecord.OrderNo <> txtOrderNo.Text Then
                PerformSearch()
            End If
        End If

        ' With nothing loaded after the optional search, the user is told to pick an order and
        ' focus returns to the number field.
        If CurrOrderRecord Is Nothing Then
            DisplayStatusInMainForm("Please select an order to delete")
            Try
                txtOrderNo.Focus()
            Catch ex As Exception

            End Try
            Exit Sub
        End If

        '-- check if already in the process of extending an order item - can't delete at the same time
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Add)
        ' Deleting is refused while any order item add screen is open.
        If frm IsNot Nothing Then
            MsgBox("You are in the process of adding order items" & ControlChars.NewLine & _
                   "Please complete that operation first", MsgBoxStyle.Exclamation, "Add Order items in progress")
            Exit Sub
        End If

        '-- check if already in the process of extending same or different order item
        If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Change) Then
            MsgBox("You are in the process of changing an order" & ControlChars.NewLine & _
                   "Please complete that operation first", MsgBoxStyle.Exclamation, "Change in progress")
            Exit Sub
        End If

        '-- create new order item to extend with
        CurrRecord = frmReceiptsInfo.GenerateNewOrderItem(CurrOrderRecord, Nothing, False)
        '-- set back reference of order record
        CurrRecord.TheOrderRecord = CurrOrderRecord

        '-- check if a maint screen is loaded for this record for change
        If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(CurrRecord, QSSEnumerations.DATA_FORM_MODE.Change) Then
            MsgBox("You are in the process of changing an order" & ControlChars.NewLine & _
                   "Please complete that operation first", MsgBoxStyle.Exclamation, "Change in progress")
            Exit Sub
        Else

            ' As with extend, the form is given a generated item whose TheOrderRecord points at
            ' the loaded order.
            Dim frmOrder As New frmOrdersInfo(_mainForm, CurrRecord)
            frmOrder.ShowForm(_mainForm, DATA_FORM_MODE.Change)
            ' Delete mode is enforced only after ShowForm returns, on the same form instance.
            frmOrder.EnforceDeleteMode(sender, e)

        End If

    End Sub

    ''' <summary>
    ''' Opens the header change form for the loaded order after refreshing it. It refuses when
    ''' receipts exist on the order (OrderRecvd above zero) or when a change-mode screen is already
    ''' open for this same order record.
    ''' </summary>
    Public Sub LaunchModifyOrderHeaderScreen(ByVal sender As Object, ByVal e As EventArgs)

        If CurrOrderRecord Is Nothing Then
            '-- always perform a search when clicking the context menu item so that we always track off the current item in screen
            '-- if txtOrderNo is blank then do not perform search
            If Not String.IsNullOrEmpty(txtOrderNo.Text) Then
                PerformSearch()
            End If
        Else
            If CurrOrderRecord.OrderNo <> txtOrderNo.Text Then
                PerformSearch()
            End If
        End If

        ' Nothing after the refresh means no valid order. The user is sent back to the order
        ' number field.
        If CurrOrderRecord Is Nothing Then
            DisplayStatusInMainForm("Please select an order to extend")
            Try
                txtOrderNo.Focus()
            Catch ex As Exception

            End Try
            Exit Sub
        Else

            ' Any posted receipt, even a fractional one, blocks header changes; the focus is not
            ' moved on this path.
            If CurrOrderRecord.OrderRecvd > 0 Then
                DisplayStatusInMainForm("Receipts have been posted to this order. Can't modify.")
                Exit Sub
            End If

        End If

        ' The key here is the loaded order itself, not an empty record, so only a change screen
        ' for this order blocks the action.
        Dim frm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrOrderRecord, QSSEnumerations.DATA_FORM_MODE.Change)

        '-- if already loaded, warn and exit, else create a new form
        If frm IsNot Nothing Then
            MsgBox("You are already in the process of changing this order", MsgBoxStyle.Exclamation, "Add Order items in progress")
        Else
            ' The new header form is owned by the main form, unlike the add path, which uses the
            ' parent form.
            Dim frmOrder As New frmAddOrderHeader(_mainForm, CurrOrderRecord)
            frmOrder.ShowForm(_mainForm, DATA_FORM_MODE.Change)
        End If

    End Sub

    ''' <summary>
    ''' Cancels part of an order item line. It takes the item from the grid's current row, requires
    ''' inspect access, a positive balance on order and, unless the user may override the FY, a date
    ''' range check in the FY control record. It then shows Dialog2 and posts the quantity the user
    ''' entered. A successful post is followed by a fresh search so the grid shows the reduced
    ''' balance.
    ''' </summary>
    Public Sub LaunchCancelOrderItemDialog(ByVal sender As Object, ByVal e As EventArgs)

        '-- first try to get context menu item
        Try
            ' Any failure here, such as no current row, an invalid index or a Tag of another type,
            ' ends the action silently. A Tag of Nothing leaves CurrRecord as Nothing, and nothing
            ' further happens.
            CurrRecord = DirectCast(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, STORES_ORDR_ITEMRecord)
        Catch ex As Exception
            '-- context menu item not available
            Return
        End Try

        ' The item object comes straight from the grid row, so it carries the values from the most
        ' recent search.
        If CurrRecord IsNot Nothing Then
            ' Inspect access is the only permission checked on the record before offering the
            ' cancel.
            If Not CurrRecord.Access.InspectAccess Then
                DisplayStatusInMainForm("You do not have access to this record")
                Return
            Else
                '-- check balance on order
                If CurrRecord.BalanceOnOrder <= 0 Then
                    ' A balance on order of zero or less means nothing is left to cancel on the
                    ' line.
                    DisplayStatusInMainForm("There are no items to cancel for this order item line.")
                    Return
                Else
                    ' Users whose security allows FY override skip both the FY control lookup and
                    ' the date range check.
                    If Not UserSecurityManager.USERSEC_SOUPDT.OverrideFY Then
                        ' The FY control record is fetched for the item's own district, warehouse
                        ' and year.
                        Dim getFyControlParms As New MasterfileGetParms.FY_CONTROLGetParms(CurrRecord.DiNo, CurrRecord.WhNo, CurrRecord.YrNo)
                        Dim fyCtlRec As FY_CONTROLRecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                         getFyControlParms)
                        ' Without an FY control record the date cannot be checked, so the cancel
                        ' is refused with a critical message.
                        If fyCtlRec Is Nothing Then
                            MsgBox("The FY control record for this FY was not found. Can't validate date.",
                                   MsgBoxStyle.Critical, "FY Control Check")
                            Exit Sub
                        End If
                        ' Today's date must fall inside the cancel range defined in the FY control
                        ' record; the message includes that range as text.
                        If Not fyCtlRec.ValidateDateForTransaction(Date.Today, FY_CONTROLRecord.DateRangeForTransactionType.Order_Item_Cancel) Then
                            Dim dateRangeString As String = fyCtlRec.GetDateRangeStringForTransaction(FY_CONTROLRecord.
                                                                                                          DateRangeForTransactionType.
                                                                                                          Order_Item_Cancel)
                            MsgBox(
                                "Order Cancellations can't be posted beyond the transaction date range defined in the FY control record. (" & dateRangeString & ")",
                                MsgBoxStyle.Critical, "FY Control Check")

                            Exit Sub
                        End If
                    End If
                    '-- show cancel dialog
                    With Dialog2
                        ' Dialog2 is loaded with the line before being shown modally, and its
                        ' DialogResult decides whether anything is posted.
                        .DisplayOrderItem(CurrRecord)
                        .ShowDialog()
                        If .DialogResult = DialogResult.OK Then
                            ' The quantity to cancel and the backorder adjustment flag are read
                            ' from the dialog after it closes.
                            Dim cancelledQty As Double = .CancelledQty
                            Try
                                ' The district comes from the global setting, while the warehouse,
                                ' year, order number, line, stock number and unit price come from
                                ' the item and its parent order.
                                Dim cancelParms As New CancelOrderItemRequestParms(__GlobalDistrict.DistNo, CurrRecord.WhNo, CurrRecord.YrNo, CurrRecord.TheOrderRecord.OrderNo, CurrRecord.LineNo,
                                CurrRecord.SkNo, cancelledQty, CurrRecord.UnitPrice, .AdjustBackOrders)
                                ' A Nothing result or an exception from this call reports that the
                                ' cancel could not be completed. An unsuccessful result also
                                ' reports the server text.
                                Dim result As MasterfileAddChangeDeleteResult = CancelOrderItemRecord(EntryPoint._MySocketProxy, cancelParms)
                                ' The success status is sent after PerformSearch on purpose:
                                ' PerformSearch begins by sending Nothing to the status display,
                                ' which would replace any message sent before it.
                                If result IsNot Nothing Then
                                    If result.IsSuccessful Then


                                        '-- search record again to show remaining order item info
                                        PerformSearch()
                                        DisplayStatusInMainForm("The cancel request has been processed successfully")

                                    Else
                                        DisplayStatusInMainForm("The cancel request could not be completed. Msg from server: " &
                                                      Trim(result.ServerMessage))
                                    End If
                                Else
                                    DisplayStatusInMainForm("The cancel request could not be completed.")
                                End If
                            Catch ex As Exception
                                DisplayStatusInMainForm("The cancel request could not be completed. " & ex.Message)
                            End Try
                        End If
                    End With
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Changes an unreceived order item. It uses the grid's CurrentRow, requires inspect access, no
    ''' quantity received and, unless the user's security allows it, no backorders, backorder
    ''' receipts or cancels. It then applies the same FY date check as the cancel path, this time
    ''' for the change range, shows Dialog3, commits the edited item and searches again on success.
    ''' </summary>
    Public Sub LaunchChangeOrderItemDialog(ByVal sender As Object, ByVal e As EventArgs)

        '-- first try to get context menu item
        Try

            ' No current row means no item to change, and the method returns silently.
            If grdSearchResults.CurrentRow Is Nothing Then
                Return
            End If

            ' Unlike the cancel and backorder paths, this reads CurrentRow directly instead of
            ' indexing Rows by GetCurrentRow.
            CurrRecord = DirectCast(grdSearchResults.CurrentRow.Tag, STORES_ORDR_ITEMRecord)
        Catch ex As Exception
            '-- context menu item not available
            Return
        End Try

        ' A Tag of Nothing ends the action without a message.
        If CurrRecord IsNot Nothing Then
            If Not CurrRecord.Access.InspectAccess Then
                DisplayStatusInMainForm("You do not have access to this record")
                Return
            Else

                '-- shouldn't change order item if there are live receipts on this item
                If CurrRecord.QtyReceived > 0 Then
                    ' Any received quantity blocks the change, even when the user has the
                    ' backorder and cancel override.
                    DisplayStatusInMainForm("Can't change this order line since receipts have been posted.")
                    Return
                End If

                '-- shouldn't change order item if there are active backorders and cancels on this item

                '-- unless the user's security allows it (some sites encounter 2 contracts with the same item at different
                '-- unit prices. The PO will have MOST of its quantities backorderd against contract A, at a different, more
                '-- expensive unit price with likely a small quantity ordered against contract B. When the qty on contract A is 
                '-- run out, a backorder adjustment will take the quantities from contract A at the expensive price and add it
                '-- to B. The user will now want to change the unit price on B to that of A
                If Not UserSecurityManager.USERSEC_SOUPDT.AllowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels Then
                    ' Any nonzero value among the three totals blocks the change. For example, a
                    ' line with nothing received but 5 cancelled is refused, while a line with all
                    ' three at zero passes.
                    With CurrRecord
                        If .TotalBackOrdered <> 0 OrElse .BackOrderedReceived <> 0 OrElse .TotalCancelled <> 0 Then
                            '-- error
                            DisplayStatusInMainForm("Can't change this order line since there has been backorders or cancels on this item")

                            Return
                        End If
                    End With
                End If
                ' The same FY override rule as the cancel path, checked against the
                ' Order_Item_Change date range.
                If Not UserSecurityManager.USERSEC_SOUPDT.OverrideFY Then
                    Dim getFyControlParms As New MasterfileGetParms.FY_CONTROLGetParms(CurrRecord.DiNo, CurrRecord.WhNo, CurrRecord.YrNo)
                    Dim fyCtlRec As FY_CONTROLRecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                     getFyControlParms)
                    If fyCtlRec Is Nothing Then
                        MsgBox("The FY control record for this FY was not found. Can't validate date.",
                               MsgBoxStyle.Critical, "FY Control Check")
                        Exit Sub
                    End If
                    If Not fyCtlRec.ValidateDateForTransaction(Date.Today,
                                                        FY_CONTROLRecord.DateRangeForTransactionType.Order_Item_Change) Then
                        Dim dateRangeString As String = fyCtlRec.GetDateRangeStringForTransaction(FY_CONTROLRecord.
                                                                                                      DateRangeForTransactionType.
                                                                                                      Order_Item_Change)
                        MsgBox(
                            "Changes to this Order can't be posted beyond the transaction date range defined in the FY control record. (" &
                                dateRangeString & ")", MsgBoxStyle.Critical, "FY Control Check")

                        Exit Sub
                    End If
                End If
                '-- show change order item dialog
                With Dialog3
                    ' Dialog3 receives the line and, on OK, exposes the edited item as
                    ' CurrOrderItem.
                    .DisplayOrderItem(CurrRecord)
                    .ShowDialog()
                    If .DialogResult = DialogResult.OK Then

                        ' The edited item from the dialog, not CurrRecord, is what gets committed
                        ' as a Change.
                        Dim changedOrderItem As STORES_ORDR_ITEMRecord = .CurrOrderItem
                        Dim result As MasterfileAddChangeDeleteResult = AddChangeOrderItemRecord(EntryPoint._MySocketProxy,
                                                                                                 changedOrderItem,
                                                                                                 MasterfileCommitOperation.Change)
                        ' On success the confirmation box is shown first, and the grid is
                        ' refreshed after the user closes it.
                        If result.IsSuccessful Then
                            MsgBox("Order item changed successfully", MsgBoxStyle.Information, "Order item changed")

                            PerformSearch()

                        Else

                            ' The server message is added only when it is not blank after
                            ' trimming.
                            Dim errorMsg As String = "Failed to change order item record" & ControlChars.NewLine
                            If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                                errorMsg &= "Msg from server: " & Trim(result.ServerMessage)
                            End If

                            MsgBox(errorMsg, MsgBoxStyle.Critical, "Update failed")

                        End If

                    End If
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Posts a backorder adjustment for the current grid row. It needs inspect access and, unless
    ''' the user may override the FY, today's date inside the backorder adjustment range. Dialog4
    ''' builds the request parameters itself, and a successful post is followed by a fresh search.
    ''' </summary>
    Public Sub LaunchBackorderAdjustmentDialog(ByVal sender As Object, ByVal e As EventArgs)

        '-- first try to get context menu item
        Try
            ' As in the cancel path, any failure reading the current row's Tag ends the action
            ' silently.
            CurrRecord = DirectCast(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, STORES_ORDR_ITEMRecord)
        Catch ex As Exception
            '-- context menu item not available
            Return
        End Try

        ' No balance or receipt check is made here; only the access and FY checks apply.
        If CurrRecord IsNot Nothing Then
            If Not CurrRecord.Access.InspectAccess Then
                DisplayStatusInMainForm("You do not have access to this record")
                Return
            Else
                ' The same FY control lookup as the other item actions, checked against the
                ' Order_Item_BackOrderAdjustment date range.
                If Not UserSecurityManager.USERSEC_SOUPDT.OverrideFY Then
                    Dim getFyControlParms As New MasterfileGetParms.FY_CONTROLGetParms(CurrRecord.DiNo, CurrRecord.WhNo, CurrRecord.YrNo)
                    Dim fyCtlRec As FY_CONTROLRecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                     getFyControlParms)
                    If fyCtlRec Is Nothing Then
                        MsgBox("The FY control record for this FY was not found. Can't validate date.",
                               MsgBoxStyle.Critical, "FY Control Check")
                        Exit Sub
                    End If
                    If Not fyCtlRec.ValidateDateForTransaction(Date.Today,
                                                        FY_CONTROLRecord.DateRangeForTransactionType.Order_Item_BackOrderAdjustment) Then
                        Dim dateRangeString As String = fyCtlRec.GetDateRangeStringForTransaction(FY_CONTROLRecord.
                                                                                                      DateRangeForTransactionType.
                                                                                                      Order_Item_BackOrderAdjustment)
                        MsgBox(
                            "Backorders adjustments to this Order can't be posted beyond the transaction date range defined in the FY control record. (" &
                                dateRangeString & ")", MsgBoxStyle.Critical, "FY Control Check")

                        Exit Sub
                    End If
                End If
                '-- show back order adjustment dialog
                With Dialog4
                    ' The request parameters come entirely from Dialog4, so this method adds no
                    ' item values of its own to the request.
                    .DisplayOrderItem(CurrRecord)
                    .ShowDialog()
                    If .DialogResult = DialogResult.OK Then
                        Dim parms As AdjustOrderItemBackOrderRequestParms = .CurrBackOrderAdjParms
                        Dim result As MasterfileAddChangeDeleteResult = AdjustOrderItemBackOrderRecord(EntryPoint._MySocketProxy,
                                                                                                       parms)
                        ' On success, a confirmation box is shown and the order is searched again
                        ' so the grid reflects the new backorder figures.
                        If result.IsSuccessful Then
                            MsgBox("Backorder adjustment for order item changed successfully", MsgBoxStyle.Information,
                                   "Backorder adjustment")

                            PerformSearch()

                        Else

                            ' As in the change path, the server text is appended only when it is
                            ' not blank.
                            Dim errorMsg As String = "Failed to make backorder adjustment for thiis order item" & ControlChars.NewLine
                            If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                                errorMsg &= "Msg from server: " & Trim(result.ServerMessage)
                            End If

                            MsgBox(errorMsg, MsgBoxStyle.Critical, "Update failed")

                        End If
                    End If
                End With

            End If
        End If

    End Sub

    Public Sub ShowSelectedRecord(ByVal mode As QSSEnumerations.DATA_FORM_MODE, ByVal showOnlyIfSummaryFormIsAlreadyVisible As Boolean)
        Return
    End Sub

    ''' <summary>
    ''' Clears the status display, then validates the fields. ValidateSearchParms has already loaded
    ''' the order on success, so the call below fetches it and rebuilds the grid a second time.
    ''' </summary>
    Public Sub PerformSearch()
        DisplayStatusInMainForm(Nothing)
        If Not ValidateSearchParms() Then
            Return
        Else
            HandleOrderNoValidation(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Builds a small HTML page with the current stock item's number (as an "inspect" link), short
    ''' description, key and display description. It reads CurrStockItem directly, so that property
    ''' must be set before the call.
    ''' </summary>
    Private Function GetDefaultHTMLContent() As String

        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("<html>")
        sb.AppendLine("<head>")
        sb.AppendLine("<title>")
        sb.AppendLine("Stock Tracking Info")
        sb.AppendLine("</title>")
        sb.AppendLine("</head>")
        sb.AppendLine("<body>")
        sb.AppendLine("<h2>Stock Item Info:</h2><br>")
        sb.AppendLine("<b>No: </b><a href=""inspect"">" & CurrStockItem.SkNo & "</a><hr>")
        sb.AppendLine("<b>Description: </b> " & CurrStockItem.ShortDesc & "<br>")
        sb.AppendLine("<b>ID: </b> " & CurrStockItem.Key & "<br>")
        sb.AppendLine("<b>Internal Desc: </b> " & CurrStockItem.DisplayDesc & "<br><hr>")
        sb.AppendLine("</body>")
        sb.AppendLine("</html>")
        Return sb.ToString

    End Function

    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)

    End Sub

    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    ''' <summary>
    ''' Runs a masterfile search with the given parameters, passing a new STOCK_SITERecord as the
    ''' record type.
    ''' </summary>
    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()

        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New STOCK_SITERecord)

    End Function

    ''' <summary>
    ''' Puts the search panel back to its defaults: the FY field gets the two characters after the
    ''' first two of the global FY, for example "2024" becomes "24", and the warehouse field gets
    ''' the global warehouse. Clearing the order number and running the lookup with Me as the sender
    ''' resets the results to "&lt;ORDER NOT ON FILE&gt;" and closes any order item inspect screen.
    ''' </summary>
    Friend Sub ClearSearchPanel()
        Try

            '-- clear the search and total panels
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            ' Formatting runs after both values are set, so the warehouse name label is refreshed
            ' for the default warehouse before the order lookup reads lblWHName.Tag.
            txtWH.Text = __GlobalWarehouse.Key

            FormatNumericFields()

            txtOrderNo.Clear()
            ' With an empty order number, this call clears the grid and CurrOrderRecord and marks
            ' the description as not on file.
            HandleOrderNoValidation(Me, EventArgs.Empty)

            txtOrderNo.Focus()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resets the results area. Labels whose Tag holds a caption prefix go back to that prefix
    ''' alone, and the totals labels are emptied.
    ''' </summary>
    Friend Sub ClearResultsGrid()

        ' The grid is emptied first. HandleOrderNoValidation relies on this, because it numbers
        ' new rows from zero.
        grdSearchResults.ClearGrid()

        lblOrderDate.Text = lblOrderDate.Tag
        lblPONo.Text = lblPONo.Tag
        lblVendorNo.Text = lblVendorNo.Tag
        lblVendorName.Text = lblVendorName.Tag
        lblVendorAddress.Text = lblVendorAddress.Tag
        lblRemitAddress.Text = lblRemitAddress.Tag
        ' The total and cost labels have no caption prefix in Tag, so they are simply emptied.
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

        ' ClearSearchPanel already clears the grid through HandleOrderNoValidation, but
        ' ClearResultsGrid runs again in case that call failed inside its swallowed Try.
        ClearResultsGrid()

    End Sub

    ''' <summary>
    ''' Launches stock tracking for the item in the current grid row. The item's stock record is
    ''' fetched on first use and stored on the item, so later track or inspect actions on the same
    ''' row reuse it until the next search rebuilds the rows.
    ''' </summary>
    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)

        '-- get selected grid row
        Dim currRow As DataGridViewRow = Nothing
        ' Reading CurrentRow is guarded so that any failure leaves currRow as Nothing and the
        ' method does nothing.
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try
        If currRow IsNot Nothing Then
            Dim item As STORES_ORDR_ITEMRecord = Nothing
            Try
                ' TryCast returns Nothing for a Tag of another type, which ends the action
                ' quietly.
                item = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception

            End Try
            If item IsNot Nothing Then
                ' The stock record is fetched with the global district and the item's warehouse,
                ' year and stock number.
                If item.TheStockRecord Is Nothing Then
                    item.TheStockRecord = GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo))
                End If
                ' The record may still be Nothing here if the fetch found nothing; it is passed on
                ' as it is.
                GlobalServerCalls.LaunchStockTracking(item.TheStockRecord)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The same row and lazy stock-record logic as TrackStockItem, but it opens the stock inspect
    ''' view and passes this control to it.
    ''' </summary>
    Public Sub InspectStockItem(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-- get selected grid row
        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try
        If currRow IsNot Nothing Then
            Dim item As STORES_ORDR_ITEMRecord = Nothing
            Try
                item = TryCast(currRow.Tag, STORES_ORDR_ITEMRecord)
            Catch ex As Exception

            End Try
            If item IsNot Nothing Then
                ' The stock record cached on the item is shared with TrackStockItem for as long as
                ' the row exists.
                If item.TheStockRecord Is Nothing Then
                    item.TheStockRecord = GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo))
                End If
                GlobalServerCalls.LaunchStockInspect(Me, item.TheStockRecord)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps the results panel clear of the main form's lower status strip. If the panel's height
    ''' is more than the space from its top to 100 pixels above the strip, it is set to end 84
    ''' pixels above the strip. For example, with the strip at 700 and the panel top at 100, the
    ''' threshold is 500: a height of 550 becomes 516, a height of 505 also becomes 516, and a
    ''' height of 480 is left unchanged.
    ''' </summary>
    Public Sub ResizeSearchResultsPanel(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim heightToLeaveDefault As Integer = 84
        Dim heightToLeaveDefaultForExcessResultsPanelHeight As Integer = 100

        Try

            ' Any failure reaching the main form's status strip is swallowed, and the panel keeps
            ' its size.
            If pnlSearchResults.Height > _mainForm.SSManager.LowerStatusStrip.Top -
                pnlSearchResults.Top - heightToLeaveDefaultForExcessResultsPanelHeight Then
                '-- default leave 84 pixels from the top of the status strip
                pnlSearchResults.Height = _mainForm.SSManager.LowerStatusStrip.Top - pnlSearchResults.Top - heightToLeaveDefault
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each context-menu click handler passes its sender and args straight to the matching public
    ''' method, which holds all the logic.
    ''' </summary>
    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    Private Sub tsmCancelItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCancelItem.Click
        LaunchCancelOrderItemDialog(sender, e)
    End Sub

    Private Sub tsmChangeOrderItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmChangeOrderItem.Click
        LaunchChangeOrderItemDialog(sender, e)
    End Sub

    Private Sub tsmBackorderAdjustment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBackorderAdjustment.Click
        LaunchBackorderAdjustmentDialog(sender, e)
    End Sub

    ''' <summary>
    ''' Makes Enter in the grid behave like a double-click on the current cell.
    ''' </summary>
    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyDown

        If e.KeyCode = Keys.Enter Then
            Try
                '-- goto row and focus grid
                If grdSearchResults.RowCount <= 0 Then
                    Exit Sub
                End If
                ' A negative current row index means no row is selected, so nothing is opened.
                If grdSearchResults.GetCurrentRow < 0 Then
                    Exit Sub
                End If
                ' The synthetic event uses the current column and row, so the double-click
                ' handler's header-row check still applies.
                grdSearchResults_CellDoubleClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(grdSearchResults.GetCurrentColumn, grdSearchResults.GetCurrentRow))
                ' The key is marked handled only after the double-click path has run without
                ' throwing.
                e.Handled = True
            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Shows the context menu on a right-button release over a data cell, but only when the calling
    ''' node is writable.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp

        ' If CallingNode is Nothing, the property access throws inside this Try, the exception is
        ' swallowed, and the menu is still offered.
        Try

            '-- do not show context menu strip in read mode
            If Not CallingNode.Writable Then
                ' A read-only node suppresses the menu, so none of its update actions can be
                ' reached from the grid.
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        ' Only the right button opens the menu, and only over a cell whose row index is zero or
        ' more, which excludes header clicks.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hitTestInfo As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                ' The menu appears at the mouse position within the grid.
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the current row to the right-clicked row. MouseDown fires before MouseUp, so when the
    ''' menu appears, the current row that the menu actions read is already the clicked item.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        '-- go to the row clicked on to track it, so that context menu items work properly
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The same cell and row test as in MouseUp, so the row changes only where the menu can
            ' also appear.
            Dim hitTestInfo As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                Try
                    ' A failure moving to the row is swallowed, and the previous current row stays
                    ' in place.
                    grdSearchResults.GoToRow(hitTestInfo.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the header row (row index -1) is ignored.
    ''' </summary>
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ' Opens the selected record in Inspect mode, without the summary-form-visible restriction.
        ShowSelectedRecord(QSSEnumerations.DATA_FORM_MODE.Inspect, False)
    End Sub

    ''' <summary>
    ''' The shared Validating handler for the three search fields, also called directly by
    ''' FormatNumericFields. It runs the common numeric validation first. For the warehouse field it
    ''' then looks up the warehouse and stores the record in lblWHName.Tag. That Tag is the only
    ''' warehouse validity signal that ValidateSearchParms and HandleOrderNoValidation read.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtWH.Validating,
                                                                                                          txtFY.Validating,
                                                                                                          txtOrderNo.Validating
        ' A Nothing sender has nothing to validate.
        If sender Is Nothing Then
            Exit Sub
        End If

        ' Runs before the warehouse lookup, so the lookup sees the field text as the numeric
        ' validation left it.
        VirtualReportForm.ValidateNumericValues(sender, e)

        '-- display other field info if applicable
        If sender Is txtWH Then

            ' Blue marks a found warehouse and maroon marks a missing one.
            Dim foreGroundCol As System.Drawing.Color = Color.Blue
            Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon
            Dim WHval As String = txtWH.Text
            ' A blank warehouse skips the server lookup and goes straight to the not-defined
            ' state.
            If Not String.IsNullOrEmpty(WHval) Then
                ' The lookup uses the global district together with the typed warehouse number.
                Dim whRec As WAREHOUSERecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                           New MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WHval))
                ' On success the label shows the trimmed abbreviated name and keeps the whole
                ' record in Tag, which is later attached to the loaded order.
                If whRec IsNot Nothing Then
                    With lblWHName
                        .ForeColor = foreGroundCol
                        .Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
                        .Tag = whRec
                    End With
                Else
                    ' A failed lookup clears Tag, which makes later searches stop at the warehouse
                    ' check.
                    With lblWHName
                        .ForeColor = errorForeGroundCol
                        .Text = "<WH NOT DEFINED>"
                        .Tag = Nothing
                    End With

                End If

            Else
                ' The same not-defined state as a failed lookup.
                With lblWHName
                    .ForeColor = errorForeGroundCol
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' When focus leaves the FY field, the order is loaded again. Its sender is txtFY, so the order
    ''' number field's Tab guard does not apply.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtFY.Validated
        HandleOrderNoValidation(sender, e)
    End Sub

    ''' <summary>
    ''' Repeats the warehouse label lookup after the field is validated, then reloads the order so
    ''' the results match the newly chosen warehouse.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtWH.Validated

        Dim WHval As String = txtWH.Text
        Dim foreGroundCol As System.Drawing.Color = Color.Blue
        Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon

        ' The label and Tag rules are the same as in HandleNumericFieldsValidating.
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

        ' Runs after lblWHName.Tag has been updated, so the order lookup sees the warehouse state
        ' just set.
        HandleOrderNoValidation(sender, e)

    End Sub

    ''' <summary>
    ''' Closes an order item form that is open in Inspect mode, if any. It is called on the paths
    ''' where HandleOrderNoValidation ends with no order displayed.
    ''' </summary>
    Private Sub CloseReceiptsSummaryFormIfOpen(ByVal sender As Object, ByVal e As EventArgs)

        ' The key is an empty order item record in Inspect mode, as with the add and change checks
        ' elsewhere.
        Dim form As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.STORES_ORDR_ITEMRecord, QSSEnumerations.DATA_FORM_MODE.Inspect)
        ' Any error while closing is swallowed, so a failed close does not interrupt the lookup
        ' that called this.
        If form IsNot Nothing Then
            Try
                form.CloseForm(sender)
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Loads the order named by the search fields and fills the whole results area. It first clears
    ''' the grid and CurrOrderRecord. It then stops with "&lt;ORDER NOT ON FILE&gt;" when the
    ''' warehouse is undefined, the FY or order number is blank, or the server returns no headers.
    ''' Otherwise it takes the first header, attaches the warehouse record and the item records,
    ''' fills the labels, and builds one grid row per item.
    ''' </summary>
    Public Sub HandleOrderNoValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderNo.Validated

        ' The Try keeps a failure in the guard from skipping the lookup, so the load always
        ' continues past this point.
        Try
            '-- check if tab was actually pressed before invoking validation
            '-- since most times doing a SearchDialog() the tabkey gets invoked by the underlying .dll. We don't want this.
            '-- only invoke when Tab is pressed
            If sender Is txtOrderNo AndAlso Not TabPressedOnOrderNo Then
                ' A Validated event from the order number field without a preceding Tab press ends
                ' here, so focus changes that do not come from Tab do not reload the order.
                Exit Sub
            Else
                ' Clearing the flag means each Tab press allows exactly one reload from the order
                ' number field. Calls from other senders also reset it.
                TabPressedOnOrderNo = False
            End If

        Catch ex As Exception
            '-- for processing when coming from SetLookupColumnAndCorrespondingControlPairs() of QSSGrid
            '-- continue
        End Try

        ' Black is the normal color for the order description, and maroon marks the not-on-file
        ' state.
        Dim foreGroundCol As System.Drawing.Color = Color.Black
        Dim errorForeGroundCol As System.Drawing.Color = Color.Maroon
        Dim WHval As String
        Dim fyVal As String
        Dim orderNoVal As String

        ' Captured but not otherwise used in this method.
        Dim vendorFont As Font = lblVendorNo.Font
        Dim descFont As Font = lblWHName.Font

        ' Cleared before any check, so every failure path below leaves an empty grid and no loaded
        ' order.
        ClearResultsGrid()
        ' ValidateSearchParms and the Launch methods rely on this reset to tell a failed lookup
        ' from a stale one.
        CurrOrderRecord = Nothing

        ' An undefined warehouse is reported as the order not being on file, without any status
        ' message.
        If lblWHName.Tag Is Nothing Then
            '-- WH not defined.
            With lblOrderDescription
                .ForeColor = errorForeGroundCol
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ORDER NOT ON FILE>"
                .Tag = Nothing

            End With
            ' Any open order item inspect screen is closed, because it may belong to an order that
            ' is no longer shown.
            CloseReceiptsSummaryFormIfOpen(Me, e)
            Exit Sub

        End If

        ' The raw field texts are used as they are for the server lookup.
        WHval = txtWH.Text
        fyVal = txtFY.Text
        orderNoVal = txtOrderNo.Text

        '-- check if FY is present
        If String.IsNullOrEmpty(fyVal) Then
            '-- FY not defined.
            With lblOrderDescription
                ' A blank FY also gives the bold not-on-file description and closes the inspect
                ' screen.
                .ForeColor = errorForeGroundCol
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ORDER NOT ON FILE>"
                .Tag = Nothing

            End With
            CloseReceiptsSummaryFormIfOpen(Me, e)
            Exit Sub
        End If

        ' A blank order number skips the server call and goes to the final not-on-file branch.
        If Not String.IsNullOrEmpty(orderNoVal) Then

            ' The same parameters, built with the global district, are used for both the header
            ' fetch and the item fetch.
            Dim getParms As New MasterfileGetParms.OrderHeaderAndDetailGetParms(__GlobalDistrict.DistNo, WHval, fyVal, orderNoVal)
            ' Returns an array of headers; only its first element is used.
            Dim storesOrders As MasterfileBroker.STORES_ORDERRecord() = GetOrderHeaderRecords(EntryPoint._MySocketProxy, getParms)

            ' A Nothing array is reported as the order not being on file.
            If storesOrders IsNot Nothing Then

                ' Only the first returned header becomes the current order.
                CurrOrderRecord = storesOrders(0)
                ' When the first element is Nothing, only the status is set. The description label
                ' and any open inspect screen are left as they were.
                If CurrOrderRecord Is Nothing Then
                    DisplayStatusInMainForm("Order No not on file")
                    Exit Sub
                End If
                '-- set warehouse record so that the Total addtl cost and order cost amts can be displayed
                CurrOrderRecord.TheWHRecord = TryCast(lblWHName.Tag, WAREHOUSERecord)

                ' The items are attached to the order object so the grid, the extend limits and
                ' the cancel request can all reach them through CurrOrderRecord.
                CurrOrderRecord.ItemRecords = MasterfileBroker.GetOrderItemRecords(EntryPoint._MySocketProxy, getParms)

                ' The header fields are read from the underlying STORES_ORDER value, while the
                ' computed totals come from the record wrapper.
                Dim orderRec As STORES_ORDER = CType(CurrOrderRecord.Value, STORES_ORDER)
                Dim vendorRec As VENDOR = Nothing
                ' The vendor record is used only when the order carries one.
                If CurrOrderRecord.TheVendorRecord IsNot Nothing Then
                    vendorRec = CType(CurrOrderRecord.TheVendorRecord.Value, VENDOR)
                End If

                '-- show order information
                With orderRec
                    Dim tmp As String

                    ' A found order switches the description back to regular weight and stores the
                    ' order record in its Tag.
                    With lblOrderDescription
                        .ForeColor = foreGroundCol
                        .Font = New Font(.Font, FontStyle.Regular)

                        '-- text
                        .Text = Trim(orderRec.Desc)

                        '-- tag
                        .Tag = CurrOrderRecord
                    End With

                    ' The date label is its Tag prefix followed by the order date in the standard
                    ' QSS format.
                    lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardQSSFomat(.DateStamp)

                    ' The PO number is shown only when it parses as a positive integer. For
                    ' example, "00123" parses to 123 and is shown as "00123", while "0" or
                    ' non-numeric text leaves only the prefix.
                    Dim poNo As Integer = 0
                    Integer.TryParse(.PoNo, poNo)
                    If poNo > 0 Then
                        lblPONo.Text = CStr(lblPONo.Tag) & .PoNo
                    Else
                        lblPONo.Text = lblPONo.Tag
                    End If

                    ' The vendor number is parsed as a Double. A positive value shows the number,
                    ' the name and both addresses; anything else leaves the four vendor labels at
                    ' their prefixes.
                    Dim vendNo As Double = 0
                    Double.TryParse(vendorRec.No, vendNo)
                    If vendNo > 0 Then
                        lblVendorNo.Text = CStr(lblVendorNo.Tag) & vendorRec.No
                        lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(vendorRec.Name)

                        ' ExtractAddressFromVendorRec is called with False for the vendor address
                        ' and True for the remit address.
                        lblVendorAddress.Text = CStr(lblVendorAddress.Tag) & "" & VENDORRecord.ExtractAddressFromVendorRec(vendorRec, False)
                        lblRemitAddress.Text = CStr(lblRemitAddress.Tag) & "" & VENDORRecord.ExtractAddressFromVendorRec(vendorRec, True)
                    Else
                        lblVendorNo.Text = lblVendorNo.Tag
                        lblVendorName.Text = lblVendorName.Tag
                        lblVendorAddress.Text = lblVendorAddress.Tag
                        lblRemitAddress.Text = lblRemitAddress.Tag
                    End If

                    tmp = Nothing

                    ' Quantity fields use two decimal places when __IsQDBI is set and none
                    ' otherwise. The same precision is reused for every quantity column in the
                    ' grid.
                    Dim numPrecision As Integer = IIf(__IsQDBI, 2, 0)
                    tmp = GetFormattedNumericValue(.OrderAmt, numPrecision, 9, True)
                    lblTotalOrdered.Text = tmp

                    tmp = GetFormattedNumericValue(.OrderRcv, numPrecision, 9, True)
                    lblTotalReceived.Text = tmp

                    ' Handling charges and cost are shown with thousands separators and two
                    ' decimals.
                    tmp = FormatNumericString(.HndCharge, "#,##0.00")
                    lblHandlingCharges.Text = tmp

                    tmp = FormatNumericString(.Cost, "#,##0.00")
                    lblOrderCost.Text = tmp

                    ' The tax label shows the order's total tax as an amount, followed by the tax
                    ' percentage in brackets with four decimals.
                    tmp = FormatNumericString(.Taxp, "#0.0000")
                    lblOrderTax.Text = FormatNumericString(CurrOrderRecord.TotalTax, "#,##0.00") & " (" & tmp & "%" & ")"

                    ' These totals come from the record wrapper, which had TheWHRecord attached
                    ' above.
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
                    ' All audit values are reset before being read from the header.
                    DateChanged = Nothing
                    dateAddedStr = Nothing
                    dateChangedStr = Nothing
                    timeStampStr = Nothing
                    addedBy = Nothing
                    changedBy = Nothing


                    '-- get userid of record
                    addedBy = Trim(.OprIdAdd)
                    ' The operator IDs are trimmed before they are shown.
                    changedBy = Trim(.OprIdChg)

                    '-- get date added
                    DateAdded = .DateAdded
                    ' Zero dates are shown as "??/??/????" rather than passed to the date
                    ' formatter.
                    DateChanged = .DateChged
                    dateAddedStr = IIf(isZeroDate(DateAdded), "??/??/????", GetDateInStandardQSSFomat(DateAdded))
                    dateChangedStr = IIf(isZeroDate(DateChanged), "??/??/????", GetDateInStandardQSSFomat(DateChanged))

                    ' The header has a single timestamp, which is attached to whichever event is
                    ' shown last.
                    timeStampStr = MakeTime(.TimeStamp)
                    '-- check if record was changed
                    If Not isZeroDate(DateChanged) Then

                        ' When the order has a change date, the timestamp goes on the changed line
                        ' and the added line shows only its date.
                        lblAddedBy.Text = "Added by: " & addedBy & " on: " & dateAddedStr
                        lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & dateChangedStr & " at: " & timeStampStr

                    Else

                        ' An order that was never changed shows the timestamp on the added line
                        ' and clears the changed line.
                        lblAddedBy.Text = "Added by: " & addedBy & " on: " & dateAddedStr & " at: " & timeStampStr
                        lblLastChangedBy.Text = Nothing

                    End If

                    '-- populate order item grid
                    If CurrOrderRecord.ItemRecords IsNot Nothing Then
                        ' ctr is the index of the row just added, counted from zero. This works
                        ' because ClearResultsGrid emptied the grid first. Each row's Tag receives
                        ' its item, and the cancel, change, backorder, track and inspect actions
                        ' read the item back from there.
                        Dim ctr As Integer = 0
                        With grdSearchResults
                            For Each item As STORES_ORDR_ITEMRecord In CurrOrderRecord.ItemRecords

                                .AddRow()

                                ' Columns 0 to 7 repeat the order-level values on every row; they
                                ' stay hidden except during OutputGrid.
                                .SetCellValue(0, ctr, orderRec.WhNo)
                                .SetCellValue(1, ctr, orderRec.YrNo)
                                .SetCellValue(2, ctr, orderRec.No)

                                ' A zero order date leaves column 3 empty instead of showing a
                                ' placeholder.
                                Dim d As Date = orderRec.DateStamp
                                If Not isZeroDate(d) Then
                                    .SetCellValue(3, ctr, GetDateInStandardQSSFomat(d))
                                End If

                                ' The PO rule is the same as for the header label, so non-positive
                                ' PO numbers leave column 4 empty.
                                poNo = 0
                                Integer.TryParse(orderRec.PoNo, poNo)
                                If poNo > 0 Then
                                    .SetCellValue(4, ctr, orderRec.PoNo)
                                End If

                                ' The vendor columns are filled only when the vendor number parsed
                                ' as positive above.
                                If vendNo > 0 Then
                                    .SetCellValue(5, ctr, vendorRec.No)
                                    .SetCellValue(6, ctr, Trim(vendorRec.Name))
                                End If

                                .SetCellValue(7, ctr, Trim(orderRec.Desc))

                                ' Columns 8 onward hold the item's values: the line number in 8,
                                ' the stock number in 9 and the description in 10.
                                .SetCellValue(8, ctr, item.LineNo)
                                .SetCellValue(9, ctr, item.SkNo)

                                .SetCellValue(10, ctr, item.StockShortDescription)

                                .SetCellValue(11, ctr, FormatNumericString(item.UnitPrice, "#0.0000"))

                                ' Columns 12 to 19 hold the ordered quantity, cost, cancelled,
                                ' received, balance, backordered, backorder-received and
                                ' total-backordered figures. The header tooltips explain columns
                                ' 12 and 13.
                                .SetCellValue(12, ctr, GetFormattedNumericValue(item.TotalOrdered2, numPrecision, 9, True))
                                .SetCellValue(13, ctr, FormatNumericString(item.OrderItemCost, "#,##0.00"))
                                .SetCellValue(14, ctr, GetFormattedNumericValue(item.TotalCancelled, numPrecision, 9, True))
                                .SetCellValue(15, ctr, GetFormattedNumericValue(item.QtyReceived, numPrecision, 9, True))
                                .SetCellValue(16, ctr, GetFormattedNumericValue(item.BalanceOnOrder, numPrecision, 9, True))
                                .SetCellValue(17, ctr, GetFormattedNumericValue(item.QtyBackOrdered, numPrecision, 9, True))
                                .SetCellValue(18, ctr, GetFormattedNumericValue(item.BackOrderedReceived, numPrecision, 9, True))
                                .SetCellValue(19, ctr, GetFormattedNumericValue(item.TotalBackOrdered, numPrecision, 9, True))

                                ' Columns 20 to 24 hold each item's own audit values, with zero
                                ' dates left blank.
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

                            ' Sorting by line number happens after all Tags are set. The Tags move
                            ' with their rows, so the actions still find the correct item.
                            If .RowCount > 1 Then
                                .Sort(.Columns(8), System.ComponentModel.ListSortDirection.Ascending)
                            End If

                            ' After the sort, the first row, which has the lowest line number,
                            ' becomes the current row that the context-menu actions read.
                            If .RowCount > 0 Then
                                Try
                                    If CurrOrderRecord IsNot Nothing Then
                                        grdSearchResults.Focus()
                                    End If
                                Catch ex As Exception

                                End Try

                                ' Runs even if focusing the grid failed.
                                .GoToRow(0)
                            End If
                        End With

                    End If

                End With

            Else
                '-- Not on file
                With lblOrderDescription
                    ' The server returned no headers: this gives the bold not-on-file description,
                    ' a status message and the inspect screen closed.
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
                ' This branch is reached only when the order number is blank, and it is handled
                ' the same way as an order that is not on file.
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
    ''' Enter in the order number field runs a full search. Keys.Enter and Keys.Return have the same
    ''' value, so both tests match the same key.
    ''' </summary>
    Private Sub txtOrderNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderNo.KeyDown
        Try
            '-- perform the search when Enter is pressed
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                ' Errors from the search are swallowed, so the key press never throws out of the
                ' text box.
                PerformSearch()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows explanatory tooltips only over the header cells of columns 12 and 13. Entering any
    ''' data cell clears the tooltip.
    ''' </summary>
    Private Sub grdSearchResults_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseEnter
        Try

            ' A row index other than -1 is a data row, so the tooltip is cleared and hidden.
            If e.RowIndex <> -1 Then

                ToolTip1.SetToolTip(grdSearchResults, "")
                ToolTip1.Hide(grdSearchResults)
                Exit Sub

            End If

            ' Column 12 holds the ordered quantity before cancellations.
            If e.ColumnIndex = 12 OrElse e.ColumnIndex = -12 Then

                ToolTip1.SetToolTip(grdSearchResults, "Original order quantity prior to any cancelled quantity")

            ElseIf e.ColumnIndex = 13 OrElse e.ColumnIndex = -13 Then

                ' Column 13 holds the net cost, which is (ordered quantity minus cancelled
                ' quantity) times the unit price.
                ToolTip1.SetToolTip(grdSearchResults, "Net order cost = (Original order Qty - Cancelled Qty) * Order_unit_price")

            Else

                ToolTip1.SetToolTip(grdSearchResults, "")
                ToolTip1.Hide(grdSearchResults)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Leaving any cell clears and hides the tooltip, so no header tip stays behind over the data.
    ''' </summary>
    Private Sub grdSearchResults_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseLeave
        Try
            ToolTip1.SetToolTip(grdSearchResults, "")
            ToolTip1.Hide(grdSearchResults)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' PreviewKeyDown fires before focus leaves the field, so the flag is already set when the
    ''' Validated event reaches HandleOrderNoValidation.
    ''' </summary>
    Private Sub txtOrderNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtOrderNo.PreviewKeyDown
        ' KeyData must equal Tab exactly, so Shift+Tab, whose KeyData includes the Shift modifier,
        ' does not set the flag.
        If e.KeyData = Keys.Tab Then
            TabPressedOnOrderNo = True
        End If
    End Sub


End Class
