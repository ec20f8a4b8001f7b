' Looks up an existing issue by fiscal year and six-digit issue number, lets the user keep all or
' only some of its line items, and passes the result back through shared globals to be copied.
' Process (mnuProcess_Click to GetIssue) loads the header, site and item records into
' _currIssueRecord and, in Select mode, fills the grid with one row per item. Save (tsbSave_Click)
' builds the __CopyItemsSelected flags, writes edited quantities back into the items, sets
' __MakeACopy and __CopyIssueRecord, and closes the form. An optional replacement account comes
' from an external account lookup, polled on a background worker and applied to every item at
' save. Save and Change Account stay disabled until a Process call finds records.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports QSSGUI = TELTANORSystem.GUI.Controls

Public Class frmCopyIssue

    Private _dtFY As New DataTable
    Private _dtItems As New DataTable
    ''' <summary>
    ''' Reset to False at the start of each GetIssue and set True only when the lookup returns
    ''' records; EnableDisableFields reads it to enable Save and Change Account.
    ''' </summary>
    Private _haveRecords As Boolean = False
    ''' <summary>
    ''' Holds the issue between Process and Save: the first header record found, plus its site
    ''' record and item records; tsbSave_Click edits its NetQtyIssued values and hands it out as
    ''' __CopyIssueRecord.
    ''' </summary>
    Private _currIssueRecord As MasterfileBroker.ISSUERecord
    ''' <summary>
    ''' FormatMainGrid adds this as column 0, so every reference to column index 0 (select all,
    ''' unselect all, validation, save) reads these checkboxes.
    ''' </summary>
    Private _CheckCol As New DataGridViewCheckBoxColumn  '  checkbox column for grid
    Private _booRQAutoNumbered As Boolean = False
    Private _booPOAutoNumbered As Boolean = False
    Private Shared _SearchSocket As TELTANORNetBase.TELTANORSocketProxy
    Private _booNoVendor As Boolean = False
    Private internalAcctControl As New QSSGUI.TELTANORAccountClass
    Private CurrStockQuantityInfo As MasterfileBroker.StockQuantityInfo

    ''' <summary>
    ''' Signature used with BeginInvoke so the account text found by the background worker is
    ''' applied on the UI thread.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(acctClass As QSSGUI.TELTANORAccountClass, clipText As String)
    ''' <summary>
    ''' Opens in the compact 702x189 layout with the grid and account-override controls hidden;
    ''' GetIssue (Select mode) or Change Account shows them later. Errors while setting up the
    ''' account class are ignored so the form still opens.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Size = New System.Drawing.Size(702, 189)
        grdMain.Visible = False
        tsGrid.Visible = False
        lblAcctClassHeader.Visible = False
        btnIACLU.Visible = False
        acctIAC.Visible = False
        FormatMainGrid()

        Try
            InitialLoadOfAccountClass(acctIAC)

            SetUpAccountClass(acctIAC, __GlobalDistrict.Value)
            acctIAC.ClipText = ""
            lblAcctClassHeader.Text = __GlobalDistrict.Value.AcctTitle.Trim

        Catch ex As Exception
        End Try

        OnFormResized(Me, "Stores", sender, e)

        ' Sets the order of the menu and toolbar among the form's controls, which decides how
        ' docked controls are laid out.
        Controls.SetChildIndex(mnuMain, 4)
        Controls.SetChildIndex(tsMain, 3)

        SetupToolbar()
        SetupMenuIcons()
        LoadDropDowns()
        EnableDisableFields()

        ' The account control's own lookup button is hidden; lookups go through btnIACLU, and
        ' VisibleChanged hides it again.
        acctIAC.RLUButton.Visible = False

    End Sub

    Private Sub frmCopyIssue_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press or mouse movement over the form clears the status message.
    ''' </summary>
    Private Sub frmCopyIssue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        DisplayStatus("")
    End Sub

    Private Sub frmCopyIssue_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        DisplayStatus("")
    End Sub

    ''' <summary>
    ''' Focus moves off the grid first so any cell being edited ends its edit before the checkboxes
    ''' are overwritten; focus returns to the grid afterwards.
    ''' </summary>
    Private Sub TsbSelectAll_Click(sender As Object, e As EventArgs) Handles tsbSelectAll.Click
        Dim returnToGrid As Boolean = False
        If grdMain Is Me.ActiveControl Then
            returnToGrid = True
            txtCopyIssueNum.Focus()
        End If
        For row As Integer = 0 To grdMain.RowCount - 1
            grdMain.Item(0, row).Value = True
        Next

        If returnToGrid Then
            grdMain.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same as TsbSelectAll_Click, but clears every checkbox in column 0.
    ''' </summary>
    Private Sub TsbUnselectAll_Click(sender As Object, e As EventArgs) Handles tsbUnselectAll.Click
        Dim returnToGrid As Boolean = False
        If grdMain Is Me.ActiveControl Then
            returnToGrid = True
            txtCopyIssueNum.Focus()
        End If


        For row As Integer = 0 To grdMain.RowCount - 1
            grdMain.Item(0, row).Value = False
        Next

        If returnToGrid Then
            grdMain.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless validItemsSelected passes; the form closes only after the quantities
    ''' check and after the shared copy values are set.
    ''' </summary>
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click, mnuSave.Click

        If validItemsSelected() Then


            ' __CopyItemsSelected gets one flag per item. In All mode every item record is flagged
            ' True; in Select mode each flag follows its grid row's checkbox, e.g. three rows with
            ' rows 0 and 2 ticked give {True, False, True}.
            Dim copyIndicator As Integer = -1
            If cboItems.SelectedValue.ToString <> "S" Then
                If _currIssueRecord.ItemRecords IsNot Nothing Then
                For Each IssueItemRecord As MasterfileBroker.ISSUE_ITEMRecord In _currIssueRecord.ItemRecords
                    copyIndicator += 1
                    ' copyIndicator starts at -1, so the first pass sizes the array to index 0,
                    ' and each later pass grows it by one while keeping earlier flags.
                    ReDim Preserve __CopyItemsSelected(copyIndicator)
                    __CopyItemsSelected(copyIndicator) = True
                Next
                End If
            Else

                For indx As Integer = 0 To grdMain.RowCount - 1
                    copyIndicator += 1
                    ReDim Preserve __CopyItemsSelected(copyIndicator)
                    If CBool(grdMain.GetCellValue(0, indx)) = True Then
                        __CopyItemsSelected(copyIndicator) = True
                    Else
                        __CopyItemsSelected(copyIndicator) = False

                    End If
                Next
            End If

            ' Column 5 is the editable Requisition Qty. A non-blank value replaces the matching
            ' item's NetQtyIssued; a blank one is allowed only on unticked rows, otherwise save
            ' stops with a status message and the form stays open. When GetIssue ran in All mode
            ' it cleared the grid, so this loop has no rows.
            For intRow As Integer = 0 To grdMain.RowCount - 1
                'to prevent falling to "cint" blank when setting update/insert parms
                If Me.grdMain.Item(5, intRow).Value IsNot Nothing _
                AndAlso Me.grdMain.Item(5, intRow).Value.ToString <> "" Then
                    ' Grid row N maps to ItemRecords(N) because LoadGrid adds one row per item in
                    ' order; text such as "12.50" becomes 12.5.
                    _currIssueRecord.ItemRecords(intRow).NetQtyIssued = CDbl(Me.grdMain.Item(5, intRow).Value.ToString)
                Else
                    If __CopyItemsSelected(intRow) = True Then
                        DisplayStatus("Requisition Qty is required for selected lines.")
                        Exit Sub
                    End If
                End If
            Next

            ' The copy request leaves the form only through these shared values, which are set
            ' after all quantities have passed the check.
            __MakeACopy = True
            __CopyIssueRecord = _currIssueRecord

            'if an account is selected, replace the account that came from the source issue record
            If acctIAC.Visible Then
                ' Every item's AcctClass is replaced only when the Change Account controls are
                ' showing and hold a non-blank account.
                If acctIAC.ClipText.Trim <> "" AndAlso __CopyIssueRecord.ItemRecords IsNot Nothing Then
                    For Each updItem As MasterfileBroker.ISSUE_ITEMRecord In __CopyIssueRecord.ItemRecords
                        updItem.AcctClass = acctIAC.ClipText
                    Next
                End If
            End If

            Close()
        End If
    End Sub
    Private _gettingIssue As Boolean    ' the boolean value "_gettingIssue" will be true for the duration of the GetIssue Subroutine

    Private Sub mnuProcess_Click(sender As Object, e As EventArgs) Handles mnuProcess.Click, tsbProcess.Click

        'Re-entrancy guard
        Me.Enabled = False
        ' _gettingIssue stays True while GetIssue runs, so a second Process request is ignored until
        ' the first finishes.
        If Not _gettingIssue Then
            _gettingIssue = True
            ' Finally clears the flag and re-enables the form even when GetIssue throws.
            Try
                GetIssue()
            Finally
                _gettingIssue = False
                Me.Enabled = True
            End Try
        End If

    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click, tsbClose.Click
        Close()
    End Sub

    Private Sub txtCopyIssueNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCopyIssueNum.Validating

        ' Pads to six digits, e.g. "42" becomes "000042", the same padding GetIssue applies to the
        ' lookup key; blank input stays blank so ValidFields can reject it.
        If txtCopyIssueNum.Text.Trim <> "" Then
            txtCopyIssueNum.Text = txtCopyIssueNum.Text.PadLeft(6, "0")
        End If

    End Sub

    ''' <summary>
    ''' In All mode any found issue passes. In Select mode at least one ticked row is required;
    ''' focus moves to the issue number box first so a pending checkbox edit is committed before the
    ''' cells are read.
    ''' </summary>
    Private Function validItemsSelected() As Boolean

        If cboItems.SelectedValue.ToString <> "S" Then
            Return True
        Else
            Try
                txtCopyIssueNum.Focus()
            Catch ex As Exception

            End Try
            'check to see if at least one line item has been marked 
            Dim booSelected As Boolean = False
            For intRow As Integer = 0 To grdMain.RowCount - 1
                If CBool(grdMain.GetCellValue(0, intRow)) = True Then
                    booSelected = True
                End If
            Next

            If booSelected = False Then
                MsgBox("You must select at least one line item.", , "Requisition Entry")
                Return False
            Else
                Return True
            End If
        End If

    End Function
    Private Sub DisplayStatus(ByVal msg As String)
        tslStatus.Text = msg
    End Sub

    ''' <summary>
    ''' Looks up by district, warehouse, selected fiscal year and padded issue number. Only the
    ''' first header returned is used, and its site record and item records are then loaded, the
    ''' items with the same parameters.
    ''' </summary>
    Private Sub GetIssue()
        _haveRecords = False

        'Field Validations
        If ValidFields() Then

            Dim spIssue As New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo, __GlobalWarehouse.Key, cboFY.SelectedValue.ToString, txtCopyIssueNum.Text.ToString.PadLeft(6, "0"))

            Dim arrIssueRecords() As MasterfileBroker.ISSUERecord = MasterfileBroker.GetIssueHeaderRecords(EntryPoint._MySocketProxy, spIssue)


            If arrIssueRecords Is Nothing = False Then

                'since records were found, set _haveRecords = true 
                _haveRecords = True

                _currIssueRecord = arrIssueRecords(0)

                _currIssueRecord.TheSiteRecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(_currIssueRecord.DiNo, _currIssueRecord.SiteNo))

                _currIssueRecord.ItemRecords = MasterfileBroker.GetIssueItemRecords(EntryPoint._MySocketProxy, spIssue)

                DisplayStatus("Issue " & _currIssueRecord.IssueNo & " has been found.")

                ' Select mode enlarges the form to 702x450 and fills the grid; All mode shrinks it
                ' back and clears the rows so nothing stale remains for tsbSave_Click.
                If cboItems.SelectedValue.ToString = "S" Then

                    Me.Size = New System.Drawing.Size(702, 450)
                    grdMain.Visible = True
                    tsGrid.Visible = True
                    LoadGrid()
                Else
                    Me.Size = New System.Drawing.Size(702, 189)
                    tsGrid.Visible = False
                    grdMain.Visible = False
                    grdMain.Rows.Clear()
                End If
            Else

                'when no records are found, give the user a message
                MsgBox("No records were found for the entered Issue Number.", , "Issue Copy")
                'size original form
                Me.Size = New System.Drawing.Size(702, 189)
                tsGrid.Visible = False
                grdMain.Visible = False


            End If
            ' Runs after both the found and not-found outcomes so the Save and Change Account
            ' buttons follow the new _haveRecords value.
            EnableDisableFields()
        End If

    End Sub

    Private Function ValidFields() As Boolean
        If txtCopyIssueNum.Text.ToString = "" Then
            MsgBox("Please enter the Source Issue No.", , "Issue Copy")
            txtCopyIssueNum.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each row starts ticked. Every item is wrapped in its own Try, so a failure on one item,
    ''' including its stock-quantity lookup, does not stop the rest from loading.
    ''' </summary>
    Private Sub LoadGrid()
        Dim lineCntr As Integer = -1

        'add rows 
        grdMain.Rows.Clear()

        Try
            ' Order quantities show two decimal places when __IsQDBI is set, otherwise none.
            Dim intOrderDecPlaces As Integer = IIf(__IsQDBI, 2, 0)

            If IsNothing(_currIssueRecord.ItemRecords) = False Then

                For Each _ItemRecord As MasterfileBroker.ISSUE_ITEMRecord In _currIssueRecord.ItemRecords

                    Try
                        grdMain.AddRow()
                        lineCntr += 1

                        grdMain.SetCellValue(0, lineCntr, True)
                        grdMain.SetCellValue(0, lineCntr, True)

                        grdMain.SetCellValue(1, lineCntr, _ItemRecord.LineNo)
                        grdMain.SetCellValue(2, lineCntr, _ItemRecord.SkNo)
                        grdMain.SetCellValue(3, lineCntr, _ItemRecord.StockLongDescription)
                        grdMain.SetCellValue(4, lineCntr, FormatNumericString(_ItemRecord.UnitPrice, "#0.0000"))
                        grdMain.SetCellValue(5, lineCntr, GetFormattedNumericValue(_ItemRecord.OrderAmt, intOrderDecPlaces, 9, True))
                        grdMain.SetCellValue(6, lineCntr, FormatNumericString(_ItemRecord.TotalCost, "#,##0.00"))
                        grdMain.SetCellValue(7, lineCntr, _ItemRecord.UnitOfIssue)

                        Dim stkqparms As New MasterfileBroker.StockQuantityGetParms _
                            (__GlobalDistrict.DistNo, _ItemRecord.WhNo, _ItemRecord.SkNo, TELTANORNetBase.TELTANORClass.UserYear, "0000", False)

                        ' One stock-quantity lookup per item for the user's year; the StockOnShelf
                        ' value from the result goes into column 8.
                        CurrStockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, stkqparms)

                        grdMain.SetCellValue(8, lineCntr, CurrStockQuantityInfo.StockOnShelf)
                    Catch ex As Exception

                    End Try

                Next
            End If
            grdMain.Width = 662
            grdMain.Height = 210

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The order in which columns are added fixes the indexes used elsewhere: 0 Select, 1 Line, 2
    ''' StockNo, 3 StockDesc, 4 UnitPrice, 5 RequisitionQty, 6 TotalCost, 7 UOI, 8 StockOnShelf.
    ''' Only Select, RequisitionQty and StockOnShelf are left editable.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))


            .Editable = True
            .ReadOnly = False

            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .Columns.Add(_CheckCol)  'add checkbox column (sets to checkbox-the Selected-column cell type)

            .Columns(0).Name = "Select"
            .Columns(0).HeaderText = "Sel"
            .Columns("Select").Width = 35
            .Columns("Select").ReadOnly = False
            .Columns("Select").Visible = True
            .Columns("Select").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add("Line", "Line")
            .Columns("Line").HeaderText = "Line"
            .Columns("Line").Width = 40
            .Columns("Line").ReadOnly = True
            .Columns("Line").Visible = True
            .Columns("Line").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Line").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("StockNo", "StockNo")
            .Columns("StockNo").HeaderText = "Stock No"
            .Columns("StockNo").Width = 60
            .Columns("StockNo").ReadOnly = True
            .Columns("StockNo").Visible = True
            .Columns("StockNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("StockNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("StockDesc", "StockDesc")
            .Columns("StockDesc").HeaderText = "Stock Desc"
            .Columns("StockDesc").Width = 260
            .Columns("StockDesc").ReadOnly = True
            .Columns("StockDesc").Visible = True
            .Columns("StockDesc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("StockDesc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("UnitPrice", "UnitPrice")
            .Columns("UnitPrice").HeaderText = "Unit Price"
            .Columns("UnitPrice").Width = 100
            .Columns("UnitPrice").ReadOnly = True
            .Columns("UnitPrice").Visible = True
            .Columns("UnitPrice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("UnitPrice").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("RequisitionQty", "RequisitionQty")
            .Columns("RequisitionQty").HeaderText = "Requisition Qty"
            .Columns("RequisitionQty").Width = 100
            .Columns("RequisitionQty").ReadOnly = False
            .Columns("RequisitionQty").Visible = True
            .Columns("RequisitionQty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("RequisitionQty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("TotalCost", "TotalCost")
            .Columns("TotalCost").HeaderText = "Total Cost"
            .Columns("TotalCost").Width = 100
            .Columns("TotalCost").ReadOnly = True
            .Columns("TotalCost").Visible = True
            .Columns("TotalCost").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("TotalCost").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("UOI", "UOI")
            .Columns("UOI").HeaderText = "UOI"
            .Columns("UOI").Width = 100
            .Columns("UOI").ReadOnly = True
            .Columns("UOI").Visible = True
            .Columns("UOI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("UOI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("StockOnShelf", "StockOnShelf")
            .Columns("StockOnShelf").HeaderText = "SOS"
            .Columns("StockOnShelf").Width = 100
            .Columns("StockOnShelf").ReadOnly = False
            .Columns("StockOnShelf").Visible = True
            .Columns("StockOnShelf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("StockOnShelf").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With


    End Sub
    ''' <summary>
    ''' Records found enable Save and Change Account; a security flag of "R" then disables Save
    ''' again, while Change Account keeps the state set from _haveRecords.
    ''' </summary>
    Private Sub EnableDisableFields()

        If _haveRecords Then
            mnuSave.Enabled = True
            tsbSave.Enabled = True
            mnuChangeAccount.Enabled = True
            tsbChangeAccount.Enabled = True
        Else
            mnuSave.Enabled = False
            tsbSave.Enabled = False
            mnuChangeAccount.Enabled = False
            tsbChangeAccount.Enabled = False
        End If

        If __GlobalSecurityFlag = "R" Then
            mnuSave.Enabled = False
            tsbSave.Enabled = False
        End If


    End Sub

    Private Sub LoadDropDowns()


        'FY
        Dim dt As DataTable = _dtFY
        With dt
            .Clear()
            .Columns.Add("Key", Type.[GetType]("System.String"))
            .Columns.Add("Description", Type.[GetType]("System.String"))
        End With

        Dim dr As DataRow

        ' Builds 100 two-digit years that wrap past 99: interval starts at 94 and is incremented
        ' before use, so the rows run 95, 96 ... 99, 00, 01 ... 94.
        Dim interval As Integer = 94
        For indx As Integer = 0 To 99

            interval += 1
            If interval = 100 Then
                interval = 0
            End If

            dr = dt.NewRow()
            dr("Key") = interval.ToString.PadLeft(2, "0")
            dr("Description") = interval.ToString.PadLeft(2, "0")
            dt.Rows.Add(dr)
        Next

        ' Clears only the local variable; _dtFY still holds the table bound to cboFY.
        dt = Nothing

        'load fy combo
        With cboFY
            .Clear()
            .DataSource = _dtFY
            .ValueMember = "Key"
            .DisplayMember = "Description"

            'set the current FY
            Try
                ' Preselects the user's year, padded to two digits; any error here is ignored.
                .SelectedValue = TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0")
            Catch ex As Exception

            End Try
        End With


        'Items
        dt = _dtItems
        With dt
            .Clear()
            .Columns.Add("Key", Type.[GetType]("System.String"))
            .Columns.Add("Description", Type.[GetType]("System.String"))
        End With

        ' The "A" (All) and "S" (Select) keys are the values GetIssue, validItemsSelected and
        ' tsbSave_Click test.
        dr = dt.NewRow()
        dr("Key") = "A"
        dr("Description") = "All"
        dt.Rows.Add(dr)

        dr = dt.NewRow()
        dr("Key") = "S"
        dr("Description") = "Select"
        dt.Rows.Add(dr)


        'load combo
        With cboItems
            .Clear()
            .DataSource = _dtItems
            .ValueMember = "Key"
            .DisplayMember = "Description"

        End With

    End Sub


    ''' <summary>
    ''' Sets tooltip texts and toolbar images from named icons; the key names appear only in the
    ''' tooltip text.
    ''' </summary>
    Private Sub SetupToolbar()
        tsbProcess.ToolTipText = "Process [F2]"
        tsbProcess.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbUnselectAll.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbSelectAll.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap

        tsbChangeAccount.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap


    End Sub

    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGLAPPLICATION24")

        mnuProcess.ToolTipText = "Process [F2]"
        mnuProcess.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoWORKSTATIONDOWNLOAD24").ToBitmap

        mnuSave.ToolTipText = "Save"
        mnuSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuChangeAccount.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap

    End Sub


    ''' <summary>
    ''' Shows the account-override controls. The form grows to 702x300 only when the grid is hidden;
    ''' with the grid showing, the size is left unchanged.
    ''' </summary>
    Private Sub tsbChangeAccount_Click(sender As Object, e As EventArgs) Handles tsbChangeAccount.Click, mnuChangeAccount.Click
        lblAcctClassHeader.Visible = True
        btnIACLU.Visible = True
        acctIAC.Visible = True
        If Not grdMain.Visible Then
            Me.Size = New System.Drawing.Size(702, 300)
        Else
            Return
        End If

    End Sub

    Private Sub btnIACLU_Click(sender As Object, e As EventArgs) Handles btnIACLU.Click


        LaunchAccountLookup(sender, e)
    End Sub


    ''' <summary>
    ''' Polls the shared AccountReturned value every 100 ms until it is non-blank, then passes it to
    ''' UpdateAccountClass. The loop has no other exit, so the worker stays busy until the lookup
    ''' supplies an account.
    ''' </summary>
    Private Sub bwAcctIAC_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwAcctIAC.DoWork
        Dim tmpAcct As String = ""

        Do While tmpAcct.Trim.Length() <= 0
            tmpAcct = TELTANORNetBase.GLLookupWrapper.AccountReturned
            System.Threading.Thread.Sleep(100)
        Loop

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        UpdateAccountClass(acctIAC, tmpAcct)

    End Sub
    Private Sub UpdateAccountClass(acctClass As QSSGUI.TELTANORAccountClass, clipText As String)

        ' BeginInvoke queues UpdateClipText on the UI thread, because the worker thread must not
        ' touch the control directly.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), New Object() {acctClass, clipText})
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Formats the returned account into the control and focuses it; only a non-empty ClipText is
    ''' added to the account-class list. Any exception is ignored.
    ''' </summary>
    Private Sub UpdateClipText(acctClass As QSSGUI.TELTANORAccountClass, clipText As String)
        Try
            acctClass.FormattedText = acctClass.FormatAcct(clipText)

            acctClass.Focus()
            If String.IsNullOrEmpty(acctClass.ClipText) Then
                Exit Sub
            End If
            AddAccountToAccountClassCombo(acctIAC, acctClass.Text, __GlobalDistrict.Value)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Passes session, district, year and site to the lookup. District and year are padded to two
    ''' digits, e.g. district 3 and year 24 give "03", "24" and a data name of AccountEntryList0324.
    ''' </summary>
    Private Sub LaunchAccountLookup(sender As Object, e As EventArgs)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        DisplayStatus("Loading account lookup")
        Application.DoEvents()

        '  'Internal Lookup Control )
        TELTANORNetBase.GLLookupWrapper.DontReturnAcct = False
        TELTANORNetBase.GLLookupWrapper.SessionID = TELTANORNetBase.TELTANORClass.SessionID
        TELTANORNetBase.GLLookupWrapper.UserDI = String.Format("{0:00}", CInt(TELTANORNetBase.TELTANORClass.UserDiNo))
        TELTANORNetBase.GLLookupWrapper.UserYR = String.Format("{0:00}", CInt(TELTANORNetBase.TELTANORClass.UserYear))
        TELTANORNetBase.GLLookupWrapper.UserSite = TELTANORNetBase.TELTANORClass.UserSite
        TELTANORNetBase.GLLookupWrapper.DATAName = "AccountEntryList" & String.Format("{0:00}", CInt(TELTANORNetBase.TELTANORClass.UserDiNo)) & String.Format("{0:00}", CInt(TELTANORNetBase.TELTANORClass.UserYear))
        Dim retCode As Integer
        Try
            retCode = TELTANORNetBase.GLLookupWrapper.InitLookup()
        Catch ex As Exception
            ' An exception from InitLookup is shown to the user and the lookup is not started.
            MsgBox("Account lookup could not be started: " & ex.Message)
            DisplayStatus(Nothing)
            Exit Sub
        End Try
        ' A return code of 12321 is reported as a cancelled lookup, and any other non-zero code as
        ' the lookup already being open; in both cases the method ends without showing the lookup.
        If retCode = 12321 Then
            DisplayStatus("Account Lookup cancelled")
            DisplayStatus(Nothing)
            Exit Sub
        ElseIf retCode <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen", , Nothing)
            DisplayStatus(Nothing)
            Exit Sub
        End If
        DisplayStatus(Nothing)
        ' Opens the lookup on the account currently in the control, then starts the polling worker
        ' that waits for the chosen account.
        TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctIAC.FormattedText)

        ' Starts a new worker only when none is running, so a second lookup launch does not start
        ' a second polling loop.
        If bwAcctIAC.IsBusy = False Then bwAcctIAC.RunWorkerAsync()



        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs on every visibility change, so the control's own lookup button stays hidden and its
    ''' built-in lookup stays off.
    ''' </summary>
    Private Sub frmCopyIssue_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        acctIAC.RLUButton.Visible = False
        acctIAC.AllowLookUp = False
    End Sub


End Class
