' Sets up and fills a form for recording receipts against an order line, built on the shared
' masterfile maintenance base form. The constructor formats the quantity boxes, then runs the
' startup chores. ClearForm resets the header labels and the receipt date. DisplayData shows the
' current order header and item. Each override calls its base version first. Most steps run inside
' Try blocks whose Catch does nothing, so a failing step is skipped and the rest of the form still
' loads.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects

Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Controls "
#End Region

#Region " Class-level variables "
    Private _currDist As String = UserDiNo
    ''' <summary>
    ''' Each row pairs the text shown for a CUP choice with its code, "1" to "3".
    ''' </summary>
    Private _cupDropdownEntries As String(,) = {{"Use ""before"" CUP value", "1"},
        {"Auto-calculate ""after"" CUP value", "2"},
        {"Manually enter ""after"" CUP value", "3"}}
    Private _instaOrderMode As Boolean = False
    Private _currCumulativeOrderTotal As Double = 0.0R
    Private firstTime As Boolean = True
#End Region

#Region " Constructors "
    Sub New(callingForm As Form, mfr As MasterfileRecordBase, mode As DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'create a different behavior for txtQuantities when dealing with money and real numbers. For money, only two decimal points are allowed and is rounded up.
        'For real numbers, the actual number must be displayed (no rounding).
        Try
            ' With the flag set, the quantity boxes take money-style values rounded to two
            ' decimals, for example 2.345 shows as 2.35. Otherwise they accept whole numbers only.
            If __IsQDBI Then
                With txtQtyRcvd
                    .ContentSpec = TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtRatioUOO
                    .ContentSpec = TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtToUOI
                    .ContentSpec = TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyDmgd
                    .ContentSpec = TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyBOrdered
                    .ContentSpec = TELTANORTextSpec.Money
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With txtQtyRcvd
                    .ContentSpec = TELTANORTextSpec.WholeNos
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtRatioUOO
                    .ContentSpec = TELTANORTextSpec.WholeNos
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtToUOI
                    .ContentSpec = TELTANORTextSpec.WholeNos
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyDmgd
                    .ContentSpec = TELTANORTextSpec.WholeNos
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyBOrdered
                    .ContentSpec = TELTANORTextSpec.WholeNos
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If
        Catch ex As Exception
        End Try
        ' This must follow InitializeComponent, because PeformStartupChores works on controls that
        ' InitializeComponent creates.
        _CurrAttachmentDocType = AttachmentDocType.PurchaseOrders
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The constructor chain ends in the three-argument constructor, so every overload gets the
    ''' same control setup.
    ''' </summary>
    Sub New(callingForm As Form, mfr As MasterfileRecordBase)
        'defaults to insert mode
        Me.New(callingForm, mfr, DATA_FORM_MODE.INSERT_MODE)
    End Sub

    ''' <summary>
    ''' The form opens with no calling form.
    ''' </summary>
    Sub New(mfr As MasterfileRecordBase)
        'defaults to insert mode
        Me.New(Nothing, mfr, DATA_FORM_MODE.INSERT_MODE)
    End Sub
#End Region

    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        ' On Error Resume Next lets any failing assignment be skipped, so partial launch info is
        ' still returned.
        On Error Resume Next

        ' With no record loaded, the function returns its default value unchanged.
        If CurrMFRecord IsNot Nothing Then
            ' The With block sets fields on the function's own return value. The attachment is
            ' keyed by the user's district, the record's fiscal year and its order number.
            With GetAttachmentLaunchInfo
                .Dist = UserDiNo
                .FY = CurrMFRecord.YrNo
                .Code = CurrMFRecord.OrderNo
            End With
        End If
    End Function

#Region " Primary methods - Form startup/Data display/Processing routines"
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()

        Try
            RemoveLabelBorders()
            ' The order total starts at -1 rather than 0 after the base startup runs.
            CurrCumulativeOrderTotal = -1.0R
            ' The inspect and track stock items appear in both the menu and the toolbar, each with
            ' its own separator, so all six are shown.
            tss1.Visible = True
            tsmInspectStock.Visible = True
            tsmTrackStock.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub ClearForm()
        MyBase.ClearForm()

        Try
            ' Each header label keeps its blank or default caption in Tag, and clearing copies
            ' that caption back into Text.
            lblFY.Text = CStr(lblFY.Tag)
            lblWH.Text = CStr(lblWH.Tag)
            lblOrderNo.Text = CStr(lblOrderNo.Tag)
            With lblOrderDescription
                .Text = CStr(.Tag)
            End With
            lblOrderDate.Text = CStr(lblOrderDate.Tag)
            lblPONo.Text = CStr(lblPONo.Tag)
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)

            qdtRctDate.ClearDate()
            qdtRctDate.Value = GetTomorrow()
            Try
                ' The server's software date for the user's year is preferred. If the call throws,
                ' the local date is used instead.
                qdtRctDate.Value = GlobalServerCalls.GetSoftwareDate(UserYear).SoftwareDate
            Catch ex As Exception
                qdtRctDate.Value = Date.Today
            End Try

            ' Both the "Y" and "C" settings turn the GL option on; any other value leaves it off.
            chkAffectGL.Checked = (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y" OrElse UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C")
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        ' This Static local keeps its value across calls on the same form. Because it hides the
        ' field of the same name, the status message below is shown only on the first display with
        ' an order item.
        Static firstTime As Boolean = True
        Dim statusMessage As String

        ' Both records are needed to show the header and line, so without either of them nothing
        ' past the base display is shown.
        If CurrMasterfileRecord Is Nothing OrElse CurrOrderRecord Is Nothing Then Exit Sub

        DisplayCurrOrderHeaderRecord(CurrOrderRecord)
        ' The CUP list is filled only while nothing is selected, so a choice the user already made
        ' survives a redisplay.
        If cmbCalcCUP.SelectedIndex < 0 Then
            UpdateCUPDropdown(CurrWHParmRecord)
        End If

        'display the order item record
        If CurrOrderItemRecord IsNot Nothing Then
            ' The stock record is fetched again on each display, keyed by district, warehouse,
            ' year and stock number, so the line shows current stock data.
            CurrOrderItemRecord.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrOrderItemRecord.WhNo, CurrOrderItemRecord.YrNo, CurrOrderItemRecord.SkNo))
            DisplayCurrOrderItemRecord(CurrOrderItemRecord)
            CurrStockItem = CurrOrderItemRecord.TheStockRecord
            UpdateLineNo()
            UpdateExtPriceNetValueAndQtyRcvdToIssue(True, False, True, Not InstaOrderMode, True, Not InstaOrderMode)
            If CurrStockItem Is Nothing Then
                ' If no stock record was found, focus goes to the stock number so the user can
                ' enter one. Otherwise it goes straight to the quantity received.
                txtStockNo.Focus()
            Else
                txtQtyRcvd.Focus()
            End If

            statusMessage = String.Empty

            If firstTime Then
                If Mode = DATA_FORM_MODE.CORRECT_MODE AndAlso UserSecurityManager.USERSEC_SRUPDT.AutoPostBackIssues Then
                    statusMessage = "Back Issue resolution active. Any pending back issues for a stock item will be resolved if quantities permit."
                End If

                ' On the first display this call runs even when the message is empty, replacing
                ' whatever status was shown before.
                DisplayStatus(statusMessage)
                firstTime = False
            End If

            ' In insta-order mode the navigation buttons are disabled.
            EnableDisableNavigationButtons(Not InstaOrderMode)
            ' Change tracking is switched on only after every field above has been filled.
            TrackDataChange = True
        End If
    End Sub
#End Region

End Class
