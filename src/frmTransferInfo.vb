Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmTransferInfo.vb
'  Namespace:		  TalveVo
'  Class:			      frmTransferInfo
'  Purpose:          Enables the user to move a quantity of a stock item from one warehouse to
'                    another. The transfer is posted as an adjustment of type TF: the quantity and
'                    its value leave the "from" warehouse, and the server posts them to the "to"
'                    warehouse (creating the stock item there when the user may do so).


Public Class frmTransferInfo
#Region "Form Initialization Code"

    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase, _
                    ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase)
        ' A transfer is only ever added.
        Me.New(callingForm, mfr, DATA_FORM_MODE.DATA_ADD)
    End Sub
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.DATA_ADD)
    End Sub
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        Try
            ' The stock buttons of the base toolbar are used on this screen.
            Me.tss1.Visible = True
            Me.tsmInspectStock.Visible = True
            Me.tsmTrackStock.Visible = True
            Me.tsbInspectStock.Visible = True
            Me.tsbTrackStock.Visible = True
            ' The quantity takes two decimals when __IsQDBI is set, whole numbers otherwise, as
            ' the issue screen's quantities do.
            If __IsQDBI Then
                txtQty.ContentSpec = TELTANORTextSpec.TDouble
                txtQty.MoneyPrecision = 2
            Else
                txtQty.ContentSpec = TELTANORTextSpec.TNumeric
                txtQty.MoneyPrecision = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Properties"

    Private _currStockItem As MasterfileBroker.STOCKRecord = Nothing
    ''' <summary>
    ''' The stock item of the "from" warehouse, with its quantities; Nothing while none is valid.
    ''' </summary>
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As MasterfileBroker.STOCKRecord)
            _currStockItem = value
        End Set
    End Property

    Private _currAdjustmentAddRequestParms As MasterfileBroker.ADJUSTMENTAddRequestParms = Nothing
    Public Property CurrAdjustmentAddRequestParms() As MasterfileBroker.ADJUSTMENTAddRequestParms
        Get
            Return _currAdjustmentAddRequestParms
        End Get
        Set(ByVal value As MasterfileBroker.ADJUSTMENTAddRequestParms)
            _currAdjustmentAddRequestParms = value
        End Set
    End Property

#End Region

#Region "Form framework Code"
    ''' <summary>
    ''' Resets the screen for a new transfer. The "from" warehouse and FY come from the user's
    ''' global settings. The date is the server's software date, or today when that call fails or
    ''' returns a zero date. Affect GL starts from the security default. The method ends with
    ''' ShowStockItem, which clears the stock labels, the current item and the transfer value when
    ''' the stock number is blank.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
        ' The base constructor sets the mode, and so clears the form, before InitializeComponent has built the controls.
        If txtStockNo Is Nothing Then Exit Sub
        ' If reading the global warehouse or FY throws, the two boxes keep their text and the
        ' clear goes on.
        Try
            txtWH.Text = __GlobalWarehouse.Key
            ' Only the last two characters of the FY are shown, so a four-character FY keeps just
            ' its final two.
            txtFY.Text = Strings.Right(__GlobalFY.FY, 2)
        Catch ex As Exception
        End Try
        txtStockNo.Clear()
        txtXferWH.Clear()
        txtQty.Clear()
        For i As Integer = 1 To 3
            DescriptionBox(i).Clear()
        Next
        Try
            qdtXferDate.Value = GlobalServerCalls.GetSoftwareDate(TELTANORClass.UserYear).SoftwareDate
        Catch ex As Exception
        End Try
        If isZeroDate(qdtXferDate.DateOnScreen) Then qdtXferDate.Value = Date.Today
        ' The box starts from the user's security default; SetFormMode decides whether the user
        ' may change it.
        chkAffectGL.Checked = UserSecurityManager.USERSEC_SKTFRS.AffectGL
        ShowWarehouseName(txtWH, lblWHName)
        lblXferWHName.Text = Nothing
        ShowStockItem()
    End Sub

    ''' <summary>
    ''' TrackDataChange is turned on only after the cleared values are in place. AnyField_Changed
    ''' therefore marks the form dirty only for edits the user makes afterwards.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()
        ' A new transfer shows the cleared screen; the record carries nothing to show.
        TrackDataChange = True
    End Sub

    ''' <summary>
    ''' Any error while setting the editable state is ignored, so the base form's mode settings stay
    ''' in force.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            ' The "Affect GL" choice is the user's only when the security allows it.
            chkAffectGL.Editable = (theMode = DATA_FORM_MODE.DATA_ADD) AndAlso UserSecurityManager.USERSEC_SKTFRS.AffectGL
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only add mode moves the focus, because the stock number is the first field a transfer needs.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.DATA_ADD Then txtStockNo.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in screen order and stop at the first failure, which is reported in the status
    ''' bar and given the focus. True means GetData can build the request. The number boxes first go
    ''' through ValidateNumericValues, as their Validated handlers do, so they get the same
    ''' treatment as when the focus leaves them.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        VirtualReportForm.ValidateNumericValues(txtWH, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtFY, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtStockNo, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtXferWH, New EventArgs)

        If Not UserSecurityManager.USERSEC_SKTFRS.AllowAccess Then
            DisplayStatus("Your security settings do not allow stock transfers")
            Return False
        End If

        Dim val As String = Trim(txtWH.Text)
        If String.IsNullOrEmpty(val) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If
        ' ShowWarehouseName also refreshes lblWHName, so a failed lookup shows <WH NOT DEFINED>
        ' beside the box.
        If ShowWarehouseName(txtWH, lblWHName) Is Nothing Then
            DisplayStatus("This warehouse is not defined.")
            txtWH.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsWarehouseAccessible(val) Then
            DisplayStatus("You do not have access to WH: " & val)
            txtWH.Focus()
            Return False
        End If

        If isZeroDate(qdtXferDate.DateOnScreen) Then
            DisplayStatus("Please specify the transfer date")
            qdtXferDate.Focus()
            Return False
        End If

        ' The fiscal year is built from the "from" warehouse and the FY box. Its control record
        ' must exist before the date range and the open state can be checked.
        Dim fy As MasterfileBroker.FiscalYear = New MasterfileBroker.FiscalYear(txtWH.Text, txtFY.Text)
        If fy Is Nothing OrElse fy.CurrFYControlRecord Is Nothing Then
            DisplayStatus("The FY control record could not be obtained. Can't validate transfer date")
            txtFY.Focus()
            Return False
        End If
        If Not IsDateInFiscalYear(fy.FY, qdtXferDate.DateOnScreen) Then
            DisplayStatus("Transfer date must be within the current FY")
            qdtXferDate.Focus()
            Return False
        End If
        If Not fy.Open Then
            DisplayStatus("FY is not open")
            txtFY.Focus()
            Return False
        End If
        ' Users with OverrideFY skip the FY control's date range for transfers; all other users
        ' must pass ValidateNewItemDateRange for the TRANSFERS type.
        If Not UserSecurityManager.USERSEC_SKTFRS.OverrideFY AndAlso _
           Not fy.ValidateNewItemDateRange(Date.Today, MasterfileBroker.FY_CONTROLRecord.TransactionType.TRANSFERS) Then
            DisplayStatus("Your security settings do not allow adding a transfer on this date")
            qdtXferDate.Focus()
            Return False
        End If

        ' CurrStockItem is Nothing when the stock box is blank or the item is not on file for the
        ' "from" warehouse and FY. ShowStockItem sets it only after a successful load.
        If CurrStockItem Is Nothing Then
            DisplayStatus("Stock item not defined")
            txtStockNo.Focus()
            Return False
        End If
        If CurrStockItem.Deactivated Then
            DisplayStatus("Stock item deactivated")
            txtStockNo.Focus()
            Return False
        End If

        Dim toWH As String = Trim(txtXferWH.Text)
        If String.IsNullOrEmpty(toWH) Then
            DisplayStatus("Please enter the warehouse to transfer to")
            txtXferWH.Focus()
            Return False
        End If
        ' The comparison is exact and case-sensitive on the trimmed text of both boxes.
        If String.Compare(toWH, Trim(txtWH.Text)) = 0 Then
            DisplayStatus("Stock can't be transferred to the warehouse it is in")
            txtXferWH.Focus()
            Return False
        End If
        If ShowWarehouseName(txtXferWH, lblXferWHName) Is Nothing Then
            DisplayStatus("The warehouse to transfer to is not defined.")
            txtXferWH.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsWarehouseAccessible(toWH) Then
            DisplayStatus("You do not have access to WH: " & toWH)
            txtXferWH.Focus()
            Return False
        End If
        ' A stock item missing in the "to" warehouse is created there by the transfer, which
        ' needs its own right.
        Dim toStock As MasterfileBroker.STOCKRecord = Nothing
        Try
            ' A lookup that throws leaves toStock as Nothing, so it is treated as the item being
            ' absent and then needs AllowNewStockTransfer.
            toStock = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(TELTANORClass.UserDiNo, toWH, txtFY.Text, CurrStockItem.SkNo))
        Catch ex As Exception
        End Try
        If toStock Is Nothing AndAlso Not UserSecurityManager.USERSEC_SKTFRS.AllowNewStockTransfer Then
            DisplayStatus("Stock item " & CurrStockItem.SkNo & " is not on file in WH " & toWH & " and your security settings do not allow transferring it as a new item")
            txtXferWH.Focus()
            Return False
        End If

        Dim qty As Double = 0
        ' A blank, non-numeric, zero or negative quantity is refused. The user always enters a
        ' positive amount, and GetData negates it because the stock leaves the "from" warehouse.
        If String.IsNullOrEmpty(Trim(txtQty.Text)) OrElse Not Double.TryParse(txtQty.Text, qty) OrElse qty <= 0 Then
            DisplayStatus("Please enter a quantity to transfer greater than zero")
            txtQty.Focus()
            Return False
        End If
        ' The limit is the shelf quantity loaded with the item; with 10 on shelf, 10 passes and
        ' 10.5 fails. StockOnShelf gives 0 when no quantity info was loaded, and then every
        ' quantity fails.
        If qty > StockOnShelf() Then
            DisplayStatus("The quantity to transfer exceeds the stock on shelf (" & lblSkSoS.Text.Trim & ")")
            txtQty.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Validates, builds the add request from the screen, and posts it. The current record is then
    ''' reset to a new empty one, as for an adjustment.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If Not Me.ValidateData Then Return False

        ' GetData must follow a passing ValidateData, since it reads CurrStockItem and its Value
        ' directly.
        Me.GetData()

        Dim operation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Add
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult
        ' The request carries the "from" keys, the negative quantity and value, and the "to"
        ' warehouse. Whatever the result is, it goes to TakePostAddChangeDeleteAction.
        result = MasterfileBroker.AddAdjustmentRecord(EntryPoint._MySocketProxy, Me.CurrAdjustmentAddRequestParms, New MasterfileBroker.ADJUSTMENTRecord)
        Me.CurrMasterfileRecord = New MasterfileBroker.ADJUSTMENTRecord

        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, operation, result)

    End Function

    Public Overrides Function DeleteData() As Boolean
        ' A posted transfer is reversed by another transfer, never deleted.
        Return False
    End Function

    ''' <summary>
    ''' Builds the add request from the screen and the loaded stock item. A quantity that does not
    ''' parse is left at 0.
    ''' </summary>
    Public Overrides Sub GetData()

        Dim stk As MasterfileBroker.STOCKRecord = Me.CurrStockItem
        Dim qty As Double = 0
        Double.TryParse(txtQty.Text, qty)
        Dim stockRec As STOCK = stk.Value

        ' The keys come from the loaded stock item, not from the text boxes.
        Me.CurrAdjustmentAddRequestParms = New MasterfileBroker.ADJUSTMENTAddRequestParms(TELTANORClass.UserDiNo, stk.WhNo, stk.YrNo, stk.SkNo)
        With Me.CurrAdjustmentAddRequestParms
            .AdjustmentDate = qdtXferDate.DateOnScreen
            .XferWH = Trim(txtXferWH.Text)
            .AdjustmentType = "TF"
            .GLUpdateFlag = chkAffectGL.Checked
            ' The quantity and its value at the average unit price leave the "from" warehouse;
            ' the unit prices go with them.
            .AdjustedQty = -qty
            ' For example, 3 units at an average unit price of 12.3456 give 37.0368, which rounds
            ' to 37.04. AdjustedQty is then -3 and AdjustedValue is -37.04.
            .AdjustedValue = -Math.Round(qty * stockRec.AvgUnitPrice, 2)
            .AdjustedAUP = stockRec.AvgUnitPrice
            .AdjustedCUP = stockRec.ChgUnitPrice
            ' desc has slots 0 to 2, filled from boxes 1 to 3; a blank box gives an empty string.
            Dim desc(2) As String
            For i As Integer = 1 To 3
                desc(i - 1) = Trim(DescriptionBox(i).Text)
            Next
            .AdjustmentDescription = desc
        End With

    End Sub
#End Region

#Region "Helpers"

    ''' <summary>
    ''' Finds txtAdjDescription_1 to _3 by name inside pnlSearchParms. An index outside 1 to 3
    ''' matches no control, so the result is Nothing.
    ''' </summary>
    Private Function DescriptionBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Return CType(pnlSearchParms.Controls("txtAdjDescription_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
    End Function

    ''' <summary>
    ''' Returns zero when no item or no quantity info is loaded.
    ''' </summary>
    Private Function StockOnShelf() As Double
        If CurrStockItem Is Nothing OrElse CurrStockItem.StockQuantityInfo Is Nothing Then Return 0
        Return CurrStockItem.StockQuantityInfo.StockOnShelf
    End Function

    ''' <summary>
    ''' Looks the warehouse in box up and shows its name in nameLabel. Returns the record, or
    ''' Nothing when the warehouse is not on file.
    ''' </summary>
    Private Function ShowWarehouseName(ByVal box As TELTANORSystem.GUI.Controls.TELTANORTextBox, ByVal nameLabel As Label) As MasterfileBroker.WAREHOUSERecord
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim whNo As String = Trim(box.Text)
        ' Used for both the "from" and "to" warehouse boxes. A blank box makes no server call and
        ' blanks the label; an unknown number shows <WH NOT DEFINED> in maroon.
        If Not String.IsNullOrEmpty(whNo) Then
            whRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(TELTANORClass.UserDiNo, whNo))
        End If
        If whRec IsNot Nothing Then
            nameLabel.ForeColor = Color.Blue
            nameLabel.Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
        Else
            nameLabel.ForeColor = Color.Maroon
            nameLabel.Text = If(String.IsNullOrEmpty(whNo), Nothing, "<WH NOT DEFINED>")
        End If
        Return whRec
    End Function

    ''' <summary>
    ''' Loads the stock item of the "from" warehouse with its quantities and shows its description,
    ''' stock on shelf and average unit price.
    ''' </summary>
    Private Sub ShowStockItem()
        ' Everything tied to the previous item is cleared first, so a blank or failed lookup
        ' leaves no stale item, price or enabled stock buttons.
        CurrStockItem = Nothing
        tsbInspectStock.Enabled = False
        tsbTrackStock.Enabled = False
        lblSkSoS.Text = Nothing
        lblSkAUP.Text = Nothing
        Dim skNo As String = Trim(txtStockNo.Text)
        Dim wh As String = Trim(txtWH.Text)
        Dim fy As String = Trim(txtFY.Text)
        ' The lookup needs all three of stock number, warehouse and FY; without them nothing is
        ' fetched and only the description and value labels are blanked.
        If String.IsNullOrEmpty(skNo) OrElse String.IsNullOrEmpty(wh) OrElse String.IsNullOrEmpty(fy) Then
            lblStockDesc.Text = Nothing
            UpdateTransferValue()
            Return
        End If
        Dim stkrec As MasterfileBroker.STOCKRecord = Nothing
        ' A lookup that throws is treated as the item not being on file.
        Try
            stkrec = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(TELTANORClass.UserDiNo, wh, fy, skNo))
        Catch ex As Exception
        End Try
        If stkrec Is Nothing Then
            lblStockDesc.ForeColor = Color.Maroon
            lblStockDesc.Text = "<STOCK ITEM NOT DEFINED>"
            UpdateTransferValue()
            Return
        End If
        ' Quantities are fetched for the item's own warehouse, stock number and year, the year
        ' expanded by getFullYear. They are kept on the record, where StockOnShelf reads them.
        Dim qtyParms As New MasterfileBroker.StockQuantityGetParms(TELTANORClass.UserDiNo, stkrec.WhNo, stkrec.SkNo, getFullYear(stkrec.YrNo), "0000", True)
        stkrec.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, qtyParms)
        CurrStockItem = stkrec
        Dim stockRec As STOCK = stkrec.Value
        lblStockDesc.ForeColor = Color.Blue
        lblStockDesc.Text = Trim(stockRec.Desc)
        ' The shelf quantity shows two decimals under __IsQDBI and none otherwise, matching
        ' txtQty. The average price always shows four decimals.
        Dim formatLen As Integer = IIf(__IsQDBI, 2, 0)
        lblSkSoS.Text = GetFormattedNumericValue(StockOnShelf(), formatLen, 9, True)
        lblSkAUP.Text = GetFormattedNumericValue(stockRec.AvgUnitPrice, 4, 12, False)
        tsbInspectStock.Enabled = True
        tsbTrackStock.Enabled = True
        UpdateTransferValue()
    End Sub

    ''' <summary>
    ''' Shows the quantity times the average unit price, rounded to cents with grouping; 2 units at
    ''' 1234.5 show as 2,469.00. The label is blank when no item is loaded or the quantity does not
    ''' parse.
    ''' </summary>
    Private Sub UpdateTransferValue()
        Dim qty As Double = 0
        If CurrStockItem Is Nothing OrElse Not Double.TryParse(txtQty.Text, qty) Then
            lblXferValue.Text = Nothing
            Return
        End If
        Dim stockRec As STOCK = CurrStockItem.Value
        lblXferValue.Text = FormatNumericString(Math.Round(qty * stockRec.AvgUnitPrice, 2), "#,##0.00")
    End Sub

    ''' <summary>
    ''' The stock buttons do nothing until an item is loaded, and ShowStockItem enables them only
    ''' then.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurrStockItem IsNot Nothing Then GlobalServerCalls.LaunchStockInspect(Me, CurrStockItem)
    End Sub

    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)
        If CurrStockItem IsNot Nothing Then GlobalServerCalls.LaunchStockTracking(CurrStockItem)
    End Sub

#End Region

#Region " Form Controls' event handlers"

    ''' <summary>
    ''' Changing the "from" warehouse or the FY changes which stock record applies, so the item is
    ''' looked up again.
    ''' </summary>
    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated, txtFY.Validated
        VirtualReportForm.ValidateNumericValues(sender, e)
        ShowWarehouseName(txtWH, lblWHName)
        ShowStockItem()
    End Sub

    Private Sub txtStockNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated
        VirtualReportForm.ValidateNumericValues(txtStockNo, e)
        ShowStockItem()
    End Sub

    ''' <summary>
    ''' Only the name is refreshed here; the stock and the user's access for the "to" warehouse are
    ''' checked in ValidateData.
    ''' </summary>
    Private Sub txtXferWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXferWH.Validated
        VirtualReportForm.ValidateNumericValues(txtXferWH, e)
        ShowWarehouseName(txtXferWH, lblXferWHName)
    End Sub

    ''' <summary>
    ''' The transfer value follows the quantity once the user leaves the box.
    ''' </summary>
    Private Sub txtQty_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Validated
        UpdateTransferValue()
    End Sub

    ''' <summary>
    ''' Inspect mode never marks the form dirty. In the other modes, edits count only once
    ''' TrackDataChange is on, which DisplayData sets.
    ''' </summary>
    Private Sub AnyField_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.TextChanged, txtFY.TextChanged, txtStockNo.TextChanged, _
        txtXferWH.TextChanged, txtQty.TextChanged, txtAdjDescription_1.TextChanged, txtAdjDescription_2.TextChanged, txtAdjDescription_3.TextChanged
        IsDirty = If(Mode = DATA_FORM_MODE.DATA_INSPECT, False, TrackDataChange)
    End Sub

#End Region

End Class
