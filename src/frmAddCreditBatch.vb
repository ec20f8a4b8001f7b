Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmAddCreditBatch.vb
'  Namespace:		  TalveVo
'  Class:			      frmAddCreditBatch
'  Purpose:          Enables the user to credit several items of one issue at once: every line
'                    of the issue that can still be credited is listed, the user types the
'                    quantity to credit on the lines concerned, and the credits are sent to the
'                    server as one batch (MasterfileBroker.AddChangeCreditBatchRecord).


Public Class frmAddCreditBatch
#Region "Form Initialization Code"

    ''' <summary>
    ''' Grid column of the quantity the user types; the others are read-only.
    ''' </summary>
    Private Const COL_QTY_TO_CREDIT As Integer = 8
    Private Const COL_AVAILABLE As Integer = 7

    ''' <summary>
    ''' The date window credits are added in.
    ''' </summary>
    Private Const CREDITS_DATE_RANGE As Integer = MasterfileBroker.FY_CONTROLRecord.TransactionType.CREDITS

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
        ' Credits are only ever added from this screen.
        Me.New(callingForm, mfr, DATA_FORM_MODE.DATA_ADD)
    End Sub
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.DATA_ADD)
    End Sub
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        ' The caption labels keep their caption in Tag; the value is appended on display.
        For Each lbl As Label In New Label() {lblWH, lblFY, lblIssueNo, lblIssueDate, lblSite}
            lbl.Tag = lbl.Text
        Next
    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.CREDITRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.CREDITRecord)
        End Get
    End Property

    Private _currIssueRecord As MasterfileBroker.ISSUERecord = Nothing
    ''' <summary>
    ''' The issue whose lines are credited, read fresh from the server with its items.
    ''' </summary>
    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currIssueRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUERecord)
            _currIssueRecord = value
        End Set
    End Property

    Private _currFYControlRecord As MasterfileBroker.FY_CONTROLRecord = Nothing
    Public Property CurrFYControlRecord() As MasterfileBroker.FY_CONTROLRecord
        Get
            Return _currFYControlRecord
        End Get
        Set(ByVal value As MasterfileBroker.FY_CONTROLRecord)
            _currFYControlRecord = value
        End Set
    End Property

#End Region

#Region "Form framework Code"

    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
        ' The base constructor sets the mode (and so clears the form) before the controls exist.
        If chkCreditSC Is Nothing Then Return
        Try
            qdtCreditDate.Value = DateTime.Today
        Catch ex As Exception
        End Try
        chkCreditSC.Checked = False
        For i As Integer = 1 To 3
            DescriptionBox(i).Clear()
        Next
        For Each row As DataGridViewRow In grdCreditItems.Rows
            row.Cells(COL_QTY_TO_CREDIT).Value = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Reads the issue of the credit record handed in (its issue item names the issue) with all
    ''' its lines, and lists the lines that can still be credited.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()
        ' As on the single credit screen, restocking is charged unless the user unticks it.
        chkChargeRestocking.Checked = UserSecurityManager.USERSEC_CRUPDT.RestockingFee

        grdCreditItems.Rows.Clear()
        CurrIssueRecord = Nothing
        If CurrMFRecord Is Nothing OrElse CurrMFRecord.TheIssueItemRecord Is Nothing Then Return

        Dim item As MasterfileBroker.ISSUE_ITEMRecord = CurrMFRecord.TheIssueItemRecord
        Dim getParms As New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(item.DiNo, item.WhNo, item.YrNo, item.IssueNo)
        Dim issueRecs As MasterfileBroker.ISSUERecord() = MasterfileBroker.GetIssueHeaderRecords(EntryPoint._MySocketProxy, getParms)
        If issueRecs Is Nothing OrElse issueRecs.Length = 0 OrElse issueRecs(0) Is Nothing Then
            DisplayStatus("Issue No not on file")
            Return
        End If
        CurrIssueRecord = issueRecs(0)
        CurrIssueRecord.ItemRecords = MasterfileBroker.GetIssueItemRecords(EntryPoint._MySocketProxy, getParms)
        CurrFYControlRecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(item.DiNo, item.WhNo, getFullYear(item.YrNo)))

        Dim issueInfo As ISSUE = DirectCast(CurrIssueRecord.Value, ISSUE)
        lblWH.Text = CStr(lblWH.Tag) & item.WhNo
        lblFY.Text = CStr(lblFY.Tag) & item.YrNo
        lblIssueNo.Text = CStr(lblIssueNo.Tag) & CurrIssueRecord.IssueNo
        lblIssueDate.Text = CStr(lblIssueDate.Tag) & If(isZeroDate(CurrIssueRecord.DateStamp), Nothing, GetDateInStandardTELTANORFomat(CurrIssueRecord.DateStamp))
        Dim siteName As String = Nothing
        Try
            Dim siteRec As MasterfileBroker.SITERecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(CurrIssueRecord.DiNo, CurrIssueRecord.SiteNo))
            If siteRec IsNot Nothing Then siteName = " - " & Trim(CType(siteRec.Value, SITE).Name)
        Catch ex As Exception
        End Try
        lblSite.Text = CStr(lblSite.Tag) & CurrIssueRecord.SiteNo & siteName
        lblIssueDescription.Text = Trim(issueInfo.Desc)

        Dim numPrecision As Integer = IIf(__IsQDBI, 2, 0)
        If CurrIssueRecord.ItemRecords IsNot Nothing Then
            For Each issueItem As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords
                If issueItem Is Nothing OrElse Not issueItem.CreditsAllowed OrElse issueItem.QtyAvailableForCredit <= 0 Then Continue For
                Dim idx As Integer = grdCreditItems.Rows.Add()
                With grdCreditItems.Rows(idx)
                    .Cells(0).Value = issueItem.LineNo
                    .Cells(1).Value = issueItem.SkNo
                    .Cells(2).Value = Trim(issueItem.StockShortDesc)
                    .Cells(3).Value = issueItem.SiteNo
                    .Cells(4).Value = FormatNumericString(issueItem.UnitPrice, "#0.0000")
                    .Cells(5).Value = GetFormattedNumericValue(issueItem.NetQtyIssued, numPrecision, 9, True)
                    .Cells(6).Value = GetFormattedNumericValue(issueItem.CreditAmt, numPrecision, 9, True)
                    .Cells(COL_AVAILABLE).Value = GetFormattedNumericValue(issueItem.QtyAvailableForCredit, numPrecision, 9, True)
                    ' The line's issue item travels with the row.
                    .Tag = issueItem
                End With
                ' The line the batch was opened from starts selected.
                If issueItem.LineNo = item.LineNo Then grdCreditItems.CurrentCell = grdCreditItems.Rows(idx).Cells(COL_QTY_TO_CREDIT)
            Next
        End If
        If grdCreditItems.Rows.Count = 0 Then
            DisplayStatus("All items for this issue have been fully credited")
        End If
        TrackDataChange = True
    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            qdtCreditDate.Editable = UserSecurityManager.USERSEC_CRUPDT.AllowInputDate
            chkCreditSC.Editable = UserSecurityManager.USERSEC_CRUPDT.Surcharge
            colQtyToCredit.ReadOnly = (theMode = DATA_FORM_MODE.DATA_INSPECT)
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            grdCreditItems.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function ValidateData() As Boolean
        grdCreditItems.EndEdit()

        If Not UserSecurityManager.USERSEC_CRUPDT.AllowAdd Then
            DisplayStatus("Your security settings do not allow adding credits")
            Return False
        End If
        If CurrIssueRecord Is Nothing Then
            DisplayStatus("Issue No not on file")
            Return False
        End If

        Dim creditDate As Date = qdtCreditDate.DateOnScreen
        If isZeroDate(creditDate) Then
            DisplayStatus("Please specify the credit date")
            qdtCreditDate.Focus()
            Return False
        End If
        If Not UserSecurityManager.USERSEC_CRUPDT.OverrideFY Then
            If CurrFYControlRecord Is Nothing Then
                DisplayStatus("Could not resolve FY control information. Can't validate date.")
                Return False
            End If
            If Not CurrFYControlRecord.ValidateDateForTransaction(Date.Today, CREDITS_DATE_RANGE) Then
                DisplayStatus("Credit records must be added within the transaction date range defined in the FY control record. (" & _
                              CurrFYControlRecord.GetDateRangeStringForTransaction(CREDITS_DATE_RANGE) & ")")
                qdtCreditDate.Focus()
                Return False
            End If
        End If

        Dim linesToCredit As Integer = 0
        For Each row As DataGridViewRow In grdCreditItems.Rows
            Dim qtyText As String = Trim(CStr(row.Cells(COL_QTY_TO_CREDIT).Value))
            If String.IsNullOrEmpty(qtyText) Then Continue For
            Dim qty As Double = 0
            Dim issueItem As MasterfileBroker.ISSUE_ITEMRecord = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            If Not Double.TryParse(qtyText, qty) OrElse qty < 0 Then
                DisplayStatus("Line " & CStr(row.Cells(0).Value) & ": please enter a positive quantity to credit")
                grdCreditItems.CurrentCell = row.Cells(COL_QTY_TO_CREDIT)
                Return False
            End If
            If Not __IsQDBI AndAlso qty <> Math.Floor(qty) Then
                DisplayStatus("Line " & CStr(row.Cells(0).Value) & ": the quantity to credit must be a whole number")
                grdCreditItems.CurrentCell = row.Cells(COL_QTY_TO_CREDIT)
                Return False
            End If
            If issueItem IsNot Nothing AndAlso qty > issueItem.QtyAvailableForCredit Then
                DisplayStatus("Line " & CStr(row.Cells(0).Value) & ": the quantity to credit exceeds the quantity available (" & CStr(row.Cells(COL_AVAILABLE).Value).Trim & ")")
                grdCreditItems.CurrentCell = row.Cells(COL_QTY_TO_CREDIT)
                Return False
            End If
            If qty > 0 Then linesToCredit += 1
        Next
        If linesToCredit = 0 Then
            DisplayStatus("Please enter the quantity to credit on at least one line")
            grdCreditItems.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Builds one credit per line with a quantity and sends them as one batch. On success the
    ''' lines are read again, so the quantities available show the credits just added.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False

        Dim credits As MasterfileBroker.CREDITRecord() = BuildCreditRecords()
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _
            MasterfileBroker.AddChangeCreditBatchRecord(EntryPoint._MySocketProxy, credits, _
                New MasterfileBroker.CREDITRecord(New CREDIT), MasterfileBroker.MasterfileCommitOperation.Add)

        ' As on the single credit screen, the saved record gives way to a fresh credit of the same
        ' line, so the screen stays on the issue for more credits.
        If result IsNot Nothing AndAlso result.IsSuccessful Then result.UpdatedOrAddedOrDeletedRecord = frmCreditsInfo.GenerateNewCreditItem(CurrMFRecord.TheIssueItemRecord)
        Dim saved As Boolean = TakePostAddChangeDeleteAction(Me, MasterfileBroker.MasterfileCommitOperation.Add, result)
        If result IsNot Nothing AndAlso result.IsSuccessful Then
            ClearDirtyFlag()
            ' DisplayData clears the status line, so the confirmation is shown again after it.
            Dim said As String = GetStatus()
            If Not IsDisposed Then DisplayData()
            DisplayStatus(said)
        End If
        Return saved
    End Function

    Public Overrides Function DeleteData() As Boolean
        ' Credits are not deleted from this screen.
        Return False
    End Function

    Public Overrides Sub GetData()
        CurrMasterfileRecord = CurrMFRecord
    End Sub

#End Region

#Region "Helpers"

    Private Function DescriptionBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Return CType(pnlSearchParms.Controls("txtCreditDescription_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
    End Function

    ''' <summary>
    ''' One new credit (frmCreditsInfo.GenerateNewCreditItem) per line with a quantity to credit,
    ''' all with the date, surcharge and restocking choices and description of the screen; a
    ''' charged line carries its restocking fee as the single credit screen gets it.
    ''' </summary>
    Private Function BuildCreditRecords() As MasterfileBroker.CREDITRecord()
        Dim credits As New List(Of MasterfileBroker.CREDITRecord)
        Dim desc(2) As String
        For i As Integer = 1 To 3
            desc(i - 1) = Trim(DescriptionBox(i).Text)
        Next
        For Each row As DataGridViewRow In grdCreditItems.Rows
            Dim qty As Double = 0
            If Not Double.TryParse(Trim(CStr(row.Cells(COL_QTY_TO_CREDIT).Value)), qty) OrElse qty <= 0 Then Continue For
            Dim issueItem As MasterfileBroker.ISSUE_ITEMRecord = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            If issueItem Is Nothing Then Continue For
            Dim credit As MasterfileBroker.CREDITRecord = frmCreditsInfo.GenerateNewCreditItem(issueItem)
            With credit
                .QtyOrdered = qty
                .CreditDate = qdtCreditDate.DateOnScreen
                .SurchargeFlag = chkCreditSC.Checked
                .RestockingFlag = chkChargeRestocking.Checked
                .RestockingFee = If(chkChargeRestocking.Checked, RestockingFeeOf(issueItem, qty), 0)
                .Description = CType(desc.Clone, String())
            End With
            credits.Add(credit)
        Next
        Return credits.ToArray
    End Function

    ''' <summary>
    ''' The server's total restocking fee for crediting qty of an issue line (0 when it has none).
    ''' </summary>
    Private Shared Function RestockingFeeOf(ByVal issueItem As MasterfileBroker.ISSUE_ITEMRecord, ByVal qty As Double) As Double
        With issueItem
            Dim getParms As New MasterfileBroker.CreditRestockingFeeGetParms(.DiNo, .WhNo, .YrNo, .IssueNo, .LineNo, .SkNo, .SiteNo, qty)
            Dim feeInfo As MasterfileBroker.CreditRestockingFeeInfo = MasterfileBroker.GetCreditRestockingFeeInfo(EntryPoint._MySocketProxy, getParms)
            If feeInfo Is Nothing Then Return 0
            Return feeInfo.TotalRestockingFee
        End With
    End Function

#End Region

#Region " Form Controls' event handlers"

    Private Sub grdCreditItems_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles grdCreditItems.CellValidating
        If e.ColumnIndex <> COL_QTY_TO_CREDIT Then Return
        Dim text As String = Trim(CStr(e.FormattedValue))
        If String.IsNullOrEmpty(text) Then Return
        Dim qty As Double = 0
        If Not Double.TryParse(text, qty) OrElse qty < 0 Then
            DisplayStatus("Please enter a positive quantity to credit")
            e.Cancel = True
        End If
    End Sub

    Private Sub grdCreditItems_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdCreditItems.CellValueChanged
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = COL_QTY_TO_CREDIT Then
            IsDirty = If(Mode = DATA_FORM_MODE.DATA_INSPECT, False, TrackDataChange)
        End If
    End Sub

#End Region

End Class
