' Sets up the stores order entry form, switches it between modes and checks an order before it is
' accepted. The constructors format the quantity field according to `__IsQDBI`, tag attachments as
' stores orders, and then run the startup chores that show the stock, issue and item-line toolbar
' commands. `DisplayData` shows the current order header; in edit mode it also loads the order's
' remaining item lines, and it leaves the stock number field ready for the next item.
' `SetFormMode` decides which grid columns and toolbar buttons are available, and `ValidateData`
' returns False for a missing header, a bad tax rate, an empty grid or, in edit mode, a date
' outside the fiscal-year window.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmOrdersInfo

    Inherits frmMasterfileMaintenanceFormBase

    Private _currWH As String = __GlobalWarehouse.Key '   start with the configured warehouse by default
    ''' <summary>
    ''' Field initializers run when the instance is built, before the constructor body, so the
    ''' district and year are taken from the user context at that moment and later changes to it are
    ''' not picked up.
    ''' </summary>
    Private _currDist As String = TELTANORNetBase.TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORNetBase.TELTANORClass.UserYear

    ''' <summary>
    ''' Cumulative order total
    ''' </summary>
    ''' <remarks></remarks>
    Private _currCumulativeOrderTotal As Double = 0

    Private _isDeleteMode As Boolean = False

    ''' <summary>
    ''' Holding the delegate in a field means the stock lookup dialog is always handed the same
    ''' callback instance for this form.
    ''' </summary>
    Private cb As New dlgStockLookup.StockLookupCallback(AddressOf StockItemLookupCallback)

    ''' <summary>
    ''' The base constructor and `InitializeComponent` must run first so the controls exist before
    ''' they are configured, and the startup chores run last, after the attachment document type is
    ''' set.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        ' This call is required by the Windows Form Designer.
        MyBase.New(callingForm, mfr, mode)
        InitializeComponent()

        Try
            ' With `__IsQDBI` the quantity accepts numbers with two decimals; otherwise it uses
            ' the money spec with precision 0, so quantities are whole. Any failure here is
            ' swallowed so the form still opens.
            If __IsQDBI Then
                With txtQtyOrdered
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.NumberSpec
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With txtQtyOrdered
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.MoneySpec
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If
            tsmStockLookup.Visible = True
        Catch ex As Exception

        End Try


        _CurrAttachmentDocType = TELTANORSystem.WCFServices.Wrappers.MarshallerObjects.AttachmentDocType.AdtStoresOrder
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Both shorter overloads open the form in preview mode; the one-argument form also has no
    ''' calling form.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.dmPreview)
    End Sub

    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, TELTANOREnumerations.DATA_FORM_MODE.dmPreview)
    End Sub


    ''' <summary>
    ''' `On Error Resume Next` means a failing step leaves a partly filled object that is still
    ''' returned; with no current record an empty launch info comes back. The district comes from
    ''' the user, while the year and order number come from the record.
    ''' </summary>
    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        GetAttachmentLaunchInfo = New AttachmentsManager.AttachmentLaunchInfo
        On Error Resume Next
        If CurrMFRecord IsNot Nothing Then
            GetAttachmentLaunchInfo.Dist = TELTANORNetBase.TELTANORClass.UserDiNo
            GetAttachmentLaunchInfo.FY = CurrMFRecord.YrNo
            GetAttachmentLaunchInfo.Code = CurrMFRecord.OrderNo
        End If
    End Function


    ''' <summary>
    ''' The base chores run first, then the order-specific toolbar items are shown; an exception
    ''' stops the rest of the list silently, leaving some items in their designer state.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        Try
            RemoveLabelBorders()
            EnableDisableNavigationButtons(False)
            CurrCumulativeOrderTotal = -1 ' force cumulative total reset for clean order entry
            tss1.Visible = True
            tsmInspectStock.Visible = True
            tsmTrackStock.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            tsmIssueItems.Visible = True
            tsmCopyDefaultAcct.Visible = False
            csmInspectStock.Image = _imageInspectStock
            csmTrackStock.Image = _imageTrackStock
            tsbAddItem.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
            tsbClearItem.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
            tsbRemoveIssueOrOrderItemLine.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
            tsbClearUnsavedIssueOrOrderItems.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
            tsbIssueOrOrderItemGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each header label is reset to the caption stored in its `Tag`, so the `Tag` holds the
    ''' label's default text.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
        Try
            lblFY.Text = CStr(lblFY.Tag)
            lblWH.Text = CStr(lblWH.Tag)
            lblOrderNo.Text = CStr(lblOrderNo.Tag)
            lblOrderDescription.Text = CStr(lblOrderDescription.Tag)
            lblOrderDate.Text = CStr(lblOrderDate.Tag)
            lblPONo.Text = CStr(lblPONo.Tag)
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub DisplayData()
        MyBase.DisplayData()


        ' A `Static` local in an instance method lives per form instance, so the status line is
        ' cleared only on this form's first display.
        Static firstTime As Boolean = True

        If CurrMasterfileRecord IsNot Nothing AndAlso CurrOrderRecord IsNot Nothing Then
            ' current record
            DisplayCurrOrderHeaderRecord(CurrOrderRecord)

            ' A new order with no items returns here, before edit-mode loading, focus and
            ' `TrackDataChange` are touched.
            If CurrMFRecord Is Nothing Then Exit Sub  ' no items yet in the order if new

            ' special case for when the form is in EDIT mode
            ' any DB record is for an ORDER
            ' we have already loaded the FIRST CONSTITUENT ITEM
            ' need to load all additional items that reference
            ' the current ORDER
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.dmEdit Then
                PopulateOrderItemsForOrderRecord(CurrOrderRecord)
            End If

            ' reset current item - we should start with nothing
            CurrStockItem = Nothing

            If CurrStockItem Is Nothing Then
                txtStockNo.Focus()
            End If

            If firstTime Then
                DisplayStatus(Nothing)
                firstTime = False
            End If

            ' Change tracking is switched on only after all display work, so loading the header
            ' and item lines is not seen as user edits.
            TrackDataChange = True

        End If


    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)

        Try

            ' `Mode` is read after the base call has applied `theMode`; in add mode columns 15 to
            ' 19 are hidden, and in every other mode they are shown.
            Dim blnMakeGridColumnsVisible As Boolean = (Mode <> TELTANOREnumerations.DATA_FORM_MODE.dmAdd)

            ' The inner `Try` keeps a missing column index from skipping the toolbar lines that
            ' follow.
            Try
                For count As Integer = 15 To 19
                    grdSearchResults.Columns(count).Visible = blnMakeGridColumnsVisible
                Next
            Catch ex As Exception
            End Try

            tsbInspect.Enabled = False
            tsbAdd.Enabled = False
            tsbDelete.Enabled = False

            EnableDisableNavigationButtons(False)

        Catch

        End Try

        Try

            '   initialize attachments
            _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule(CallingContext)
            Me.tsbAttachments.Visible = True
            Me.tsmAttachments.Visible = True
            ' Attachments need access rights and an existing order, so both buttons stay disabled
            ' while adding even when access is granted.
            Me.tsbAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> TELTANOREnumerations.DATA_FORM_MODE.dmAdd
            Me.tsmAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> TELTANOREnumerations.DATA_FORM_MODE.dmAdd

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Left empty so this form does no mode-based focusing; `DisplayData` puts focus on
    ''' `txtStockNo` itself.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

    End Sub


    Public Overrides Function ValidateData() As Boolean
        If CurrOrderRecord Is Nothing Then
            DisplayStatus("Order header is not defined")
            Return False
        End If

        If Mode = TELTANOREnumerations.DATA_FORM_MODE.dmAdd Then
            ' validate data here (CurrOrderRecord and CurrMFRecord are defined)
            Dim TaxPercent As Double = 0
            ' `TryParse` yields 0 when parsing fails, so a blank or non-numeric tax passes as 0%;
            ' "12.5" passes and "150" is rejected.
            Double.TryParse(txtTax.Text, TaxPercent)
            If TaxPercent < 0 OrElse TaxPercent > 100 Then
                DisplayStatus("Tax percentage must be between 0 and 100")
                txtTax.Focus()
                Return False
            End If
            ' Item lines are counted from the grid rows, not from records, so only lines added to
            ' the grid count.
            If grdSearchResults.RowCount < 1 Then
                DisplayStatus("At least one order item line must be added")
                txtStockNo.Focus()
                Return False
            End If
            Return True
        End If

        If Mode = TELTANOREnumerations.DATA_FORM_MODE.dmEdit Then
            ' validate data here (CurrOrderRecord and CurrMFRecord are defined)
            Dim TaxPercent As Double = 0
            Double.TryParse(txtTax.Text, TaxPercent)
            If TaxPercent < 0 OrElse TaxPercent > 100 Then
                DisplayStatus("Tax percentage must be between 0 and 100")
                txtTax.Focus()
                Return False
            End If
            If grdSearchResults.RowCount < 1 Then
                DisplayStatus("At least one order item line must be added")
                txtStockNo.Focus()
                Return False
            End If

            ' Users with the FY override skip the fiscal-year window check entirely.
            If Not UserSecurityManager.USERSEC_SOUPDT.OverrideFY Then
                ' The FY control record is looked up by the order's district, warehouse and year,
                ' and a missing record blocks validation.
                Dim getParms As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(CurrOrderRecord.DiNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo)
                Dim theFYCRecord As MasterfileBroker.FY_CONTROLRecord
                theFYCRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, getParms), MasterfileBroker.FY_CONTROLRecord)
                If theFYCRecord Is Nothing Then
                    DisplayStatus("The FY control record for this FY was not found. Can't validate FY Control constraints.")
                    Return False
                Else
                    ' Today's date, not the order date, is checked against the allowed range for
                    ' order transactions.
                    If Not theFYCRecord.ValidateDateForTransaction(DateTime.Today, MasterfileBroker.FY_CONTROLRecord.TransactionType.ORDERS) Then
                        Dim str As String = theFYCRecord.GetDateRangeStringForTransaction(MasterfileBroker.FY_CONTROLRecord.TransactionType.ORDERS)
                        MsgBox("Orders can't be posted beyond the transaction date range defined in the FY control record. (" & str & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "FY Control Check")
                        Return False
                    End If
                End If
            End If

            Return True
        End If

        ' Modes other than add and edit, such as preview, always fail validation.
        Return False

    End Function

End Class
