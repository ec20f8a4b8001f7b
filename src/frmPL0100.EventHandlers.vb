' Handles the user events of the pick-list report request form and packs the chosen options into a
' fixed-width request string. Whenever a combo box, check box, date or text box changes, the
' handlers set the shared isDirty flag. Validating trims and reformats the numeric boxes, and
' Validated on the warehouse box turns its number into CurrWH and the lblWHName label. CurrWH then
' gates the stock-class lookups and the dropping of stock items. F1, or a right-click followed by
' tsmLookup, stores the box in LookupTarget and opens a site or stock-class lookup with
' DisplayLookupSelection as the callback. The nested PL0100RequestParms class holds the request
' values, and its ToString writes them as fixed-width fields in a fixed order.
#Region " Imports "

Imports System.ComponentModel
Imports System.IO
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports WCFServices = com.teltanor.nss.wcfservices
Imports WCFServicesWrapper = com.teltanor.nss.wcfservices.wrapper

#End Region

#Region " Class frmPL0100 "

Partial Public Class frmPL0100
    Inherits VirtualReportForm

#Region " Event Handlers "

#Region " Combo Boxes "

#Region " cmbSCSelection_SelectedIndexChanged "

    ''' <summary>
    ''' Shared by the site and stock-class selection combos. Index 2 locks every text box in the
    ''' matching group and clears it; any other index unlocks them. For example, picking the third
    ''' entry of cmbSCSelection empties the stock-class boxes in grpSC and drops them from the tab
    ''' order.
    ''' </summary>
    Private Sub cmbSCSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbSiteSelection.SelectedIndexChanged,
                cmbSCSelection.SelectedIndexChanged

        Try
            Dim cmb As TELTANORSystem.GUI.Controls.TELTANORComboBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORComboBox)
            If Not cmb Is Nothing Then
                ' Index 2 is the only value that makes the boxes read-only, so indexes 0 and 1
                ' both give editable = True.
                Dim editable As Boolean = (cmb.SelectedIndex <> 2)

                ' IIf returns Object, so the chosen group is cast back to GroupBox: grpSC for
                ' cmbSCSelection, grpSites for the site combo.
                Dim grp As GroupBox = TryCast(IIf(cmb Is cmbSCSelection, grpSC, grpSites), GroupBox)
                If Not grp Is Nothing Then
                    Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    For Each ctl As Control In grp.Controls
                        ' This compares the exact runtime type, so labels, other controls and any
                        ' control of a type derived from TELTANORTextBox are left untouched.
                        If ctl.[GetType]() Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                            txtBox = DirectCast(ctl, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                            txtBox.Editable = editable
                            ' Tab stops follow editability, so keyboard navigation skips boxes
                            ' that cannot be typed in.
                            txtBox.TabStop = txtBox.Editable
                            If Not txtBox.Editable Then
                                ' Only locked boxes are cleared, so a box that becomes editable
                                ' again keeps nothing from before it was locked only if it was
                                ' locked in between.
                                txtBox.Clear()
                            End If
                            txtBox = Nothing
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Do not display any error encountered here
        End Try
    End Sub

#End Region

#Region " cmbSSSortBy_SelectedIndexChanged "

    ''' <summary>
    ''' A new choice in any of the three sort or subtotal combos only marks the form as changed; no
    ''' other state is touched here.
    ''' </summary>
    Private Sub cmbSSSortBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cmbSSSortBy.SelectedIndexChanged,
                cmbSummarySubtotalsBy.SelectedIndexChanged,
                cmbIISortBy.SelectedIndexChanged

        Try
            isDirty = True
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#Region " Check Boxes "

#Region " chkPrintStockSummaryPickList_CheckedChanged_1 "

    ''' <summary>
    ''' Toggling any of the seven print and fill check boxes only sets isDirty.
    ''' </summary>
    Private Sub chkPrintStockSummaryPickList_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkPrintStockSummaryPickList.CheckedChanged,
                chkPrintIssueItemList.CheckedChanged,
                chkPrintIssuesInStockNumberOrder.CheckedChanged,
                chkFillImmediately.CheckedChanged,
                chkIIPrintAddtlWHLocators.CheckedChanged,
                chkModifiedPickListItemsOnly.CheckedChanged,
                chkSSPrintAddtlWHLocators.CheckedChanged


        Try
            isDirty = True
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#Region " Date Time Pickers "

#Region " DateChanged "

    ''' <summary>
    ''' Has no Handles clause; frmPL0100_Load attaches it to the TextChanged events of the masked
    ''' text boxes inside qdtStartDate and qdtEndDate, so typing in either date marks the form
    ''' dirty.
    ''' </summary>
    Private Sub DateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            isDirty = True
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#Region " Form "

#Region " frmPL0100_Load "

    ''' <summary>
    ''' The form starts in the dirty state, the date handlers are wired, and both undo commands
    ''' (menu item and toolbar button) are hidden.
    ''' </summary>
    Private Sub frmPL0100_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            isDirty = True
            AddHandler qdtStartDate.MaskedTB.TextChanged, AddressOf DateChanged
            AddHandler qdtEndDate.MaskedTB.TextChanged, AddressOf DateChanged
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " frmPL0100_Shown "

    ''' <summary>
    ''' First focus goes to the pick list number when that box can be edited, otherwise to the
    ''' masked text box of the start date.
    ''' </summary>
    Private Sub frmPL0100_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            If txtPickListNumber.Editable Then
                txtPickListNumber.Focus()
            Else
                qdtStartDate.MaskedTB.Focus()

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " frmPL0100_FormClosing "

    Private Sub frmPL0100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        Try
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " frmPL0100_KeyPress "

    ''' <summary>
    ''' Each key press that reaches the form resets the status display by passing Nothing to
    ''' DisplayStatus, so a message such as the warehouse prompt from the stock-class lookup does
    ''' not linger.
    ''' </summary>
    Private Sub frmPL0100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#Region " Master File Lookup Launchers "

#Region " txtSite_1_KeyDown "

    ''' <summary>
    ''' F1 in an editable site box sets LookupTarget to that box, then opens the site lookup with
    ''' DisplayLookupSelection as the callback. Non-editable boxes and other keys do nothing.
    ''' </summary>
    Private Sub txtSite_1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtSite_10.KeyDown, txtSite_9.KeyDown, txtSite_8.KeyDown, txtSite_7.KeyDown, txtSite_6.KeyDown,
                txtSite_5.KeyDown, txtSite_4.KeyDown, txtSite_3.KeyDown, txtSite_2.KeyDown, txtSite_1.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then
                Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If txtBox Is Nothing Then
                    Exit Sub
                End If
                If Not txtBox.Editable Then
                    Exit Sub
                End If
                LookupTarget = txtBox
                Dim siteNo As String = txtBox.Text
                ' Non-blank text is first formatted with width 4 and passed along to the lookup.
                ' Blank or all-space text opens the lookup without a value.
                If Not String.IsNullOrEmpty(Trim(siteNo)) Then
                    siteNo = GetFormattedNumericValue(siteNo, 0, 4, False)
                    MasterfileBroker.LaunchSiteLookup(Me, e, siteNo, AddressOf DisplayLookupSelection)
                Else
                    MasterfileBroker.LaunchSiteLookup(Me, e, AddressOf DisplayLookupSelection)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " txtSC_1_KeyDown "

    ''' <summary>
    ''' F1 for the stock-class boxes. Unlike the site lookup, this one needs a resolved warehouse,
    ''' because CurrWH.WhNo is passed to the lookup.
    ''' </summary>
    Private Sub txtSC_1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtSC_10.KeyDown, txtSC_9.KeyDown, txtSC_8.KeyDown, txtSC_7.KeyDown, txtSC_6.KeyDown,
                txtSC_5.KeyDown, txtSC_4.KeyDown, txtSC_3.KeyDown, txtSC_2.KeyDown, txtSC_1.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then
                Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If txtBox Is Nothing Then
                    Exit Sub
                End If
                If Not txtBox.Editable Then
                    Exit Sub
                End If
                ' CurrWH stays Nothing until HandleWarehouseValidation finds the typed warehouse.
                ' Until then the user is prompted for it and no lookup opens.
                If CurrWH Is Nothing Then
                    DisplayStatus("Please specify the Warehouse No")
                    Exit Sub
                End If
                LookupTarget = txtBox
                Dim scNo As String = txtBox.Text
                If Not String.IsNullOrEmpty(Trim(scNo)) Then
                    ' Stock-class codes are formatted with width 2, where site codes use 4.
                    scNo = GetFormattedNumericValue(scNo, 0, 2, False)
                    MasterfileBroker.LaunchStockClassLookup(Me, e, CurrWH.WhNo, scNo, AddressOf DisplayLookupSelection)
                Else
                    MasterfileBroker.LaunchStockClassLookup(Me, e, CurrWH.WhNo, AddressOf DisplayLookupSelection)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " txtSC_1_MouseDown "

    ''' <summary>
    ''' Shared by all twenty site and stock-class boxes, and prepares for tsmLookup_Click. Every
    ''' mouse press clears LookupTarget, and only a right-click on an editable box sets it again. A
    ''' left click followed by the lookup menu item therefore does nothing.
    ''' </summary>
    Private Sub txtSC_1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txtSite_10.MouseDown, txtSite_9.MouseDown, txtSite_8.MouseDown, txtSite_7.MouseDown, txtSite_6.MouseDown,
                txtSite_5.MouseDown, txtSite_4.MouseDown, txtSite_3.MouseDown, txtSite_2.MouseDown, txtSite_1.MouseDown,
                txtSC_10.MouseDown, txtSC_9.MouseDown, txtSC_8.MouseDown, txtSC_7.MouseDown, txtSC_6.MouseDown,
                txtSC_5.MouseDown, txtSC_4.MouseDown, txtSC_3.MouseDown, txtSC_2.MouseDown, txtSC_1.MouseDown

        Try
            LookupTarget = Nothing
            If e.Button <> MouseButtons.Right Then
                Exit Sub
            End If
            Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            If txtBox Is Nothing Then
                Exit Sub
            End If
            If Not txtBox.Editable Then
                Exit Sub
            End If
            LookupTarget = txtBox
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " tsmLookup_Click "

    ''' <summary>
    ''' Opens the lookup for the box chosen by the last right-click. The kind of lookup is picked by
    ''' control name: a name containing "Site" gets the site lookup with width 4, and any other name
    ''' gets the stock-class lookup with width 2 for CurrWH.WhNo.
    ''' </summary>
    Private Sub tsmLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLookup.Click
        Try
            ' Editability is checked again here because a selection combo can lock the box between
            ' the right-click and the menu choice.
            If LookupTarget IsNot Nothing Then
                If Not LookupTarget.Editable Then
                    Exit Sub
                End If
                Dim code As String = LookupTarget.Text
                If LookupTarget.Name.Contains("Site") Then
                    If Not String.IsNullOrEmpty(Trim(code)) Then
                        code = GetFormattedNumericValue(code, 0, 4, False)
                        MasterfileBroker.LaunchSiteLookup(Me, e, code, AddressOf DisplayLookupSelection)
                    Else
                        MasterfileBroker.LaunchSiteLookup(Me, e, AddressOf DisplayLookupSelection)
                    End If
                ElseIf Not String.IsNullOrEmpty(Trim(code)) Then
                    code = GetFormattedNumericValue(code, 0, 2, False)
                    MasterfileBroker.LaunchStockClassLookup(Me, e, CurrWH.WhNo, code, AddressOf DisplayLookupSelection)
                Else
                    MasterfileBroker.LaunchStockClassLookup(Me, e, CurrWH.WhNo, AddressOf DisplayLookupSelection)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#Region " Text Boxes "

#Region " txtWarehouse_TextChanged "

    ''' <summary>
    ''' Covers the header boxes, the report title and all forty numbered code boxes (ten each of
    ''' stock, site, route and stock class). Any text change, including a change made in code, sets
    ''' isDirty.
    ''' </summary>
    Private Sub txtWarehouse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtFY.TextChanged, txtPickListNumber.TextChanged, txtWarehouse.TextChanged, txtReportTitle.TextChanged,
                txtStock_10.TextChanged, txtStock_9.TextChanged, txtStock_8.TextChanged, txtStock_7.TextChanged,
                txtStock_6.TextChanged, txtStock_5.TextChanged, txtStock_4.TextChanged, txtStock_3.TextChanged,
                txtStock_2.TextChanged, txtStock_1.TextChanged,
                txtSite_10.TextChanged, txtSite_9.TextChanged, txtSite_8.TextChanged, txtSite_7.TextChanged,
                txtSite_6.TextChanged, txtSite_5.TextChanged, txtSite_4.TextChanged, txtSite_3.TextChanged,
                txtSite_2.TextChanged, txtSite_1.TextChanged,
                txtIssueNumberTo.TextChanged, txtIssueNumberFrom.TextChanged,
                txtRoute_10.TextChanged, txtRoute_9.TextChanged, txtRoute_8.TextChanged, txtRoute_7.TextChanged,
                txtRoute_6.TextChanged, txtRoute_5.TextChanged, txtRoute_4.TextChanged, txtRoute_3.TextChanged,
                txtRoute_2.TextChanged, txtRoute_1.TextChanged,
                txtSC_10.TextChanged, txtSC_9.TextChanged, txtSC_8.TextChanged, txtSC_7.TextChanged,
                txtSC_6.TextChanged, txtSC_5.TextChanged, txtSC_4.TextChanged, txtSC_3.TextChanged,
                txtSC_2.TextChanged, txtSC_1.TextChanged

        isDirty = True
    End Sub

#End Region

#Region " txtRoute_1_Validating "

    ''' <summary>
    ''' Normalises a numeric box when it loses focus. Blank or non-numeric text is cleared, and
    ''' numbers are trimmed and reformatted using the box's MaxLength as the length argument. For
    ''' example, "  12 " in txtSC_3 is trimmed to "12" before formatting. txtReportTitle is not in
    ''' the list, so the title is never reformatted.
    ''' </summary>
    Private Sub txtRoute_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtFY.Validating, txtPickListNumber.Validating, txtWarehouse.Validating,
                txtStock_10.Validating, txtStock_9.Validating, txtStock_8.Validating, txtStock_7.Validating,
                txtStock_6.Validating, txtStock_5.Validating, txtStock_4.Validating, txtStock_3.Validating,
                txtStock_2.Validating, txtStock_1.Validating,
                txtSite_10.Validating, txtSite_9.Validating, txtSite_8.Validating, txtSite_7.Validating,
                txtSite_6.Validating, txtSite_5.Validating, txtSite_4.Validating, txtSite_3.Validating,
                txtSite_2.Validating, txtSite_1.Validating,
                txtIssueNumberTo.Validating, txtIssueNumberFrom.Validating,
                txtRoute_10.Validating, txtRoute_9.Validating, txtRoute_8.Validating, txtRoute_7.Validating,
                txtRoute_6.Validating, txtRoute_5.Validating, txtRoute_4.Validating, txtRoute_3.Validating,
                txtRoute_2.Validating, txtRoute_1.Validating,
                txtSC_10.Validating, txtSC_9.Validating, txtSC_8.Validating, txtSC_7.Validating,
                txtSC_6.Validating, txtSC_5.Validating, txtSC_4.Validating, txtSC_3.Validating,
                txtSC_2.Validating, txtSC_1.Validating

        Try
            If sender Is Nothing Then
                Exit Sub
            End If
            ' This is an exact type check. A sender of any other type takes the Else branch, which
            ' runs the same normalisation over every editable numeric box on the form instead of
            ' just the sender.
            If sender.GetType() Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If Not txtBox.Editable Then
                    Exit Sub
                End If
                Dim value As String = Trim(txtBox.Text)
                ' Text that fails IsNumeric after trimming, such as "AB", is wiped rather than
                ' kept.
                If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                    txtBox.Clear()
                Else
                    txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                End If
                ' Only the numbered boxes (txtSite_1, txtRoute_7 and so on) have an underscore in
                ' their name. Each one is passed to ShuffleCodes with its parent GroupBox, its
                ' name, and 10, the number of boxes per group.
                If txtBox.Name.Contains("_") Then
                    ShuffleCodes(TryCast(txtBox.Parent, GroupBox), txtBox.Name, 10)
                End If
            Else
                Dim value As String = Nothing
                Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = Nothing

                ' The same clear-or-format rule as above, repeated for the five single header
                ' boxes, skipping any that are locked.
                txtBox = txtWarehouse
                If txtBox.Editable Then
                    value = Trim(txtBox.Text)
                    If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                        txtBox.Clear()
                    Else
                        txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                    End If
                End If

                txtBox = txtFY
                If txtBox.Editable Then
                    value = Trim(txtBox.Text)
                    If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                        txtBox.Clear()
                    Else
                        txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                    End If
                End If

                txtBox = txtPickListNumber
                If txtBox.Editable Then
                    value = Trim(txtBox.Text)
                    If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                        txtBox.Clear()
                    Else
                        txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                    End If
                End If

                txtBox = txtIssueNumberFrom
                If txtBox.Editable Then
                    value = Trim(txtBox.Text)
                    If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                        txtBox.Clear()
                    Else
                        txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                    End If
                End If

                txtBox = txtIssueNumberTo
                If txtBox.Editable Then
                    value = Trim(txtBox.Text)
                    If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                        txtBox.Clear()
                    Else
                        txtBox.Text = GetFormattedNumericValue(value, 0, txtBox.MaxLength, False)
                    End If
                End If

                ' idx runs from 1 to 10 to match the name suffixes. Each box is found by name
                ' inside its own group, so a box that is renamed or moved to another group is not
                ' found.
                For idx As Integer = 1 To 10
                    Dim codeBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(grpRoute.Controls("txtRoute_" & idx.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If codeBox.Editable Then
                        value = Trim(codeBox.Text)
                        If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                            codeBox.Clear()
                        Else
                            codeBox.Text = GetFormattedNumericValue(value, 0, codeBox.MaxLength, False)
                        End If
                    End If

                    codeBox = CType(grpSC.Controls("txtSC_" & idx.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If codeBox.Editable Then
                        value = Trim(codeBox.Text)
                        If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                            codeBox.Clear()
                        Else
                            codeBox.Text = GetFormattedNumericValue(value, 0, codeBox.MaxLength, False)
                        End If
                    End If

                    codeBox = CType(grpStock.Controls("txtStock_" & idx.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If codeBox.Editable Then
                        value = Trim(codeBox.Text)
                        If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                            codeBox.Clear()
                        Else
                            codeBox.Text = GetFormattedNumericValue(value, 0, codeBox.MaxLength, False)
                        End If
                    End If

                    codeBox = CType(grpSites.Controls("txtSite_" & idx.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If codeBox.Editable Then
                        value = Trim(codeBox.Text)
                        If String.IsNullOrEmpty(value) OrElse Not IsNumeric(value) Then
                            codeBox.Clear()
                        Else
                            codeBox.Text = GetFormattedNumericValue(value, 0, codeBox.MaxLength, False)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " HandleWarehouseValidation "

    ''' <summary>
    ''' Runs after Validating has reformatted the warehouse number and resolves it into CurrWH and
    ''' lblWHName. Blue text with the abbreviated name means found and accessible. Maroon
    ''' "&lt;INACCESSIBLE&gt;" still sets CurrWH. Maroon "&lt;WH NOT DEFINED&gt;" clears CurrWH when
    ''' the number is blank or unknown.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated
        Dim whNo As String = txtWarehouse.Text
        Dim goodColor As Color = Color.Blue
        Dim badColor As Color = Color.Maroon

        If Not String.IsNullOrEmpty(whNo) Then
            Dim whRecord As MasterfileBroker.WAREHOUSERecord = Nothing
            ' Validating the same number again skips the masterfile request and leaves CurrWH and
            ' the label as they are.
            If CurrWH IsNot Nothing AndAlso CurrWH.WhNo = whNo Then
                Exit Sub
            End If
            ' Asks for the warehouse record of the global district with the typed number. A
            ' Nothing result means no such warehouse, which takes the "<WH NOT DEFINED>" branch.
            whRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)), MasterfileBroker.WAREHOUSERecord)
            If whRecord IsNot Nothing Then
                ' Only an accessible warehouse gets IsAccessible set to True. The inaccessible
                ' branch still stores the record in CurrWH and in the label's Tag, so stock-class
                ' lookups and stock drops still see a warehouse.
                If GlobalServerCalls.IsWarehouseAccessible(whRecord.WhNo) Then
                    whRecord.IsAccessible = True
                    CurrWH = whRecord
                    With lblWHName
                        .ForeColor = goodColor
                        ' The label shows the trimmed NameAbbr of the STRSYS.WAREHOUSE object held
                        ' in the record's Value.
                        .Text = Trim(CType(whRecord.Value, STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = whRecord
                    End With
                Else
                    CurrWH = whRecord
                    With lblWHName
                        .ForeColor = badColor
                        .Text = "<INACCESSIBLE>"
                        .Tag = whRecord
                    End With
                End If
            Else
                With lblWHName
                    .ForeColor = badColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
                CurrWH = Nothing
            End If
        Else
            With lblWHName
                .ForeColor = badColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            CurrWH = Nothing
        End If
    End Sub

#End Region

#Region " txtStock_1_DragEnter "

    ''' <summary>
    ''' For editable stock boxes the copy effect is set as soon as a drag enters, before the data is
    ''' inspected. When the dragged data holds a MasterfileBroker.STOCKRecord, that record is passed
    ''' to ChangeCursor.
    ''' </summary>
    Private Sub txtStock_1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles txtStock_10.DragEnter, txtStock_9.DragEnter, txtStock_8.DragEnter, txtStock_7.DragEnter, txtStock_6.DragEnter,
                txtStock_5.DragEnter, txtStock_4.DragEnter, txtStock_3.DragEnter, txtStock_2.DragEnter, txtStock_1.DragEnter

        Try
            If sender Is Nothing Then
                Exit Sub
            End If
            ' CType is used here rather than TryCast, so a sender that is not a TELTANORTextBox
            ' throws at this point. The exception is caught and the drag effect is left as it was.
            If Not CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox).Editable Then
                Exit Sub
            End If
            e.Effect = DragDropEffects.Copy
            Dim data As IDataObject = e.Data
            If data Is Nothing Then
                Exit Sub
            End If
            If Not data.GetDataPresent(GetType(MasterfileBroker.STOCKRecord)) Then
                Exit Sub
            End If
            Dim stockRecord As MasterfileBroker.STOCKRecord = CType(e.Data.GetData(GetType(MasterfileBroker.STOCKRecord)), MasterfileBroker.STOCKRecord)
            If stockRecord IsNot Nothing Then
                ChangeCursor(stockRecord)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " txtStock_1_DragDrop "

    ''' <summary>
    ''' A dropped stock record writes its SkNo into an editable stock box and focuses that box, but
    ''' only if the item's warehouse equals CurrWH.WhNo. Drops of any other data type are ignored.
    ''' </summary>
    Private Sub txtStock_1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles txtStock_10.DragDrop, txtStock_9.DragDrop, txtStock_8.DragDrop, txtStock_7.DragDrop, txtStock_6.DragDrop,
                txtStock_5.DragDrop, txtStock_4.DragDrop, txtStock_3.DragDrop, txtStock_2.DragDrop, txtStock_1.DragDrop

        Try
            If sender Is Nothing Then
                Exit Sub
            End If
            Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            If Not txtBox.Editable Then
                Exit Sub
            End If
            Dim data As IDataObject = e.Data
            If data Is Nothing Then
                Exit Sub
            End If
            If Not data.GetDataPresent(GetType(MasterfileBroker.STOCKRecord)) Then
                Exit Sub
            End If
            Dim stockRecord As MasterfileBroker.STOCKRecord = CType(e.Data.GetData(GetType(MasterfileBroker.STOCKRecord)), MasterfileBroker.STOCKRecord)
            If stockRecord IsNot Nothing Then
                ' When the warehouses differ, a message box explains why and the box keeps its old
                ' text.
                If CurrWH.WhNo <> stockRecord.WhNo Then
                    MsgBox("This stock item belongs to a different warehouse", MsgBoxStyle.Exclamation, "Stock item - Order header WH mismatch")
                    Exit Sub
                End If
                ' Deactivated and active records take the same steps here: SkNo is copied and the
                ' box gets focus. Setting Text raises TextChanged, which marks the form dirty.
                If stockRecord.Deactivated Then
                    txtBox.Text = stockRecord.SkNo
                    txtBox.Focus()
                Else
                    txtBox.Text = stockRecord.SkNo
                    txtBox.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " txtIssueNumberFrom_KeyDown "

    ''' <summary>
    ''' Pressing Enter in the From box copies its text into the To box when To is blank, and an
    ''' existing To value is kept. For example, From "000123" with To empty leaves To as "000123".
    ''' </summary>
    Private Sub txtIssueNumberFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtIssueNumberFrom.KeyDown

        Try
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                If String.IsNullOrEmpty(Trim(txtIssueNumberTo.Text)) Then
                    ' Focus moves before the copy. Leaving the From box lets its Validating
                    ' handler reformat the text first, so the copied value is already normalised.
                    txtIssueNumberTo.Focus()
                    txtIssueNumberTo.Text = txtIssueNumberFrom.Text
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region " Worker classes to consume and encapsulate application-level and business logic "

#Region " Nested Class PL0100RequestParms "

#Region " PL0100RequestParms - Properties "

    Partial Public Class PL0100RequestParms
        Implements IReportRequestParms

#Region " Fields "

        ''' <summary>
        ''' The request values held as strings are the ones ToString pads to fixed widths. The two
        ''' Date fields are written as date text instead.
        ''' </summary>
        Private _dist As String = Nothing
        Private _WH As String = Nothing
        Private _FY As String = Nothing
        Private _PLNo As String = Nothing
        Private _PLTemplate As String = Nothing
        Private _startDate As Date
        Private _endDate As Date
        Private _begIssueNo As String
        Private _endIssueNo As String
        ''' <summary>
        ''' New String(9) creates ten slots, indexes 0 to 9, which match the ten route, stock-class,
        ''' stock and site boxes and the 0 To 9 loops in ToString. Slots never set stay Nothing.
        ''' </summary>
        Private _routeNumbers As String() = New String(9) {}
        Private _classFlag As String
        Private _stockClasses As String() = New String(9) {}
        Private _stockNumbers As String() = New String(9) {}
        Private _siteFlag As String
        Private _siteNumbers As String() = New String(9) {}
        ''' <summary>
        ''' Boolean flags are never written directly; ToString passes each one through
        ''' BooleanToHPYesNo.
        ''' </summary>
        Private _stockSummaryPrintFlag As Boolean
        Private _stockSummarySortOrder As String
        Private _stockSummarySubtotalFlag As String
        Private _stockSummaryWHLocatorFlag As Boolean
        Private _printIssueItemListFlag As Boolean
        Private _modifiedPickListItemsFlag As Boolean
        Private _issueItemListSortFlag As String
        Private _issueItemListStockFlag As Boolean
        Private _issueItemListWHLocatorFlag As Boolean
        Private _reportTitle As String
        Private _fillNowFlag As Boolean
        Private _fillNowSortFlag As String

#End Region

#Region " Properties "

        ''' <summary>
        ''' The properties are plain pass-throughs with no checks. All padding and conversion
        ''' happens only in ToString.
        ''' </summary>
        Public Property BegIssueNo As String
            Get
                Return _begIssueNo
            End Get
            Set(ByVal value As String)
                _begIssueNo = value
            End Set
        End Property

        Public Property ClassFlag As String
            Get
                Return _classFlag
            End Get
            Set(ByVal value As String)
                _classFlag = value
            End Set
        End Property

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        ''' <summary>
        ''' An EndDate that is never set keeps Date's default value, and ToString still writes it.
        ''' </summary>
        Public Property EndDate As Date
            Get
                Return _endDate
            End Get
            Set(ByVal value As Date)
                _endDate = value
            End Set
        End Property

        Public Property EndIssueNo As String
            Get
                Return _endIssueNo
            End Get
            Set(ByVal value As String)
                _endIssueNo = value
            End Set
        End Property

        Public Property FillNowFlag As Boolean
            Get
                Return _fillNowFlag
            End Get
            Set(ByVal value As Boolean)
                _fillNowFlag = value
            End Set
        End Property

        Public Property FillNowSortFlag As String
            Get
                Return _fillNowSortFlag
            End Get
            Set(ByVal value As String)
                _fillNowSortFlag = value
            End Set
        End Property

        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property IssueItemListSortFlag As String
            Get
                Return _issueItemListSortFlag
            End Get
            Set(ByVal value As String)
                _issueItemListSortFlag = value
            End Set
        End Property

#End Region

    End Class

#End Region

#Region " PL0100RequestParms - Constructors "

    Partial Public Class PL0100RequestParms

#Region " Private Constructors "

        'DO NOT REMOVE: Prevents the use of the parameterless constructor
        Private Sub New()

        End Sub

#End Region

#Region " Public Constructors "

        ''' <summary>
        ''' The only public constructor fills in district, warehouse, fiscal year and report title.
        ''' Every other value keeps its field default until set, for example the four code arrays
        ''' each start with ten Nothing entries.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String)
            Me.Dist = dist
            Me.WH = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
        End Sub

#End Region

    End Class

#End Region

#Region " PL0100RequestParms - ToString: Exports fixed length string - STRSO1JS "

    Partial Public Class PL0100RequestParms
        ''' <summary>
        ''' SIZE is a shared value of 4000. ToString builds its string without referring to it.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

#Region " Public Functions "

        ''' <summary>
        ''' Builds the export by appending fields in a fixed order with fixed widths, so adding,
        ''' removing or reordering an Append shifts every later field. The four code arrays alone
        ''' take 10×4 + 10×2 + 10×6 + 10×4 = 160 characters.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString

            'Create the string builder
            Dim sb As New System.Text.StringBuilder

            ' District (3) and warehouse (2) are filled with "0". The text fields that follow are
            ' filled with spaces.
            sb.Append(GetFixedLengthString(Dist, 3, "0"c, False))
            sb.Append(GetFixedLengthString(WH, 2, "0"c, False))
            ' FY goes through getFullYear rather than GetFixedLengthString, so its width comes
            ' from that helper.
            sb.Append(getFullYear(FY))
            sb.Append(GetFixedLengthString(PLNo, 6, " "c, False))
            sb.Append(GetFixedLengthString(PLTemplate, 2, " "c, False))
            ' Start date and then end date are converted by getCCYYMMDDStringFromDate, in that
            ' order.
            sb.Append(getCCYYMMDDStringFromDate(StartDate))
            sb.Append(getCCYYMMDDStringFromDate(EndDate))
            sb.Append(GetFixedLengthString(BegIssueNo, 6, " "c, False))
            sb.Append(GetFixedLengthString(EndIssueNo, 6, " "c, False))
            ' Ten route slots of width 4 each, 40 characters in all, written from index 0 up.
            For idx As Integer = 0 To 9
                sb.Append(GetFixedLengthString(RouteNumbers(idx), 4, " "c, False))
            Next
            ' The one-character flags and the report title pass True as the last argument to
            ' GetFixedLengthString, while the numeric codes pass False.
            sb.Append(GetFixedLengthString(ClassFlag, 1, " "c, True))
            For idx As Integer = 0 To 9
                sb.Append(GetFixedLengthString(StockClasses(idx), 2, " "c, False))
            Next
            For idx As Integer = 0 To 9
                sb.Append(GetFixedLengthString(StockNumbers(idx), 6, " "c, False))
            Next
            sb.Append(GetFixedLengthString(SiteFlag, 1, " "c, True))
            For idx As Integer = 0 To 9
                sb.Append(GetFixedLengthString(SiteNumbers(idx), 4, " "c, False))
            Next
            ' The print and fill switches are interleaved with the one-character sort and subtotal
            ' codes, and this order is part of the layout.
            sb.Append(BooleanToHPYesNo(StockSummaryPrintFlag, False))
            sb.Append(GetFixedLengthString(StockSummarySortOrder, 1, " "c, True))
            sb.Append(GetFixedLengthString(StockSummarySubtotalFlag, 1, " "c, True))
            sb.Append(BooleanToHPYesNo(StockSummaryWHLocatorFlag, False))
            sb.Append(BooleanToHPYesNo(PrintIssueItemListFlag, False))
            sb.Append(BooleanToHPYesNo(ModifiedPickListItemsFlag, False))
            sb.Append(GetFixedLengthString(IssueItemListSortFlag, 1, " "c, True))
            sb.Append(BooleanToHPYesNo(IssueItemListStockFlag, False))
            sb.Append(BooleanToHPYesNo(IssueItemListWHLocatorFlag, False))
            ' The report title takes a fixed 30-character slot, filled with spaces.
            sb.Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
            sb.Append(BooleanToHPYesNo(FillNowFlag, False))
            sb.Append(GetFixedLengthString(FillNowSortFlag, 1, " "c, True))

            Return sb.ToString
        End Function

#End Region

    End Class

#End Region

#End Region

#End Region

End Class

#End Region
