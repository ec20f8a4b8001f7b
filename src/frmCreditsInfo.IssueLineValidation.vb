Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.STRSYS
Imports MasterfileBroker
Imports MasterfileBroker.MasterfileGetParms

Imports System.ComponentModel

Partial Public Class frmCreditsInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

#Region "Declarations"
    Private Delegate Sub UpdateAcctClassClipText(acctClass As TELTANORAccountClass, clipText As String)
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Runs after txtIssueNo validates. It loads the issue for the warehouse, fiscal year and issue
    ''' number on the form. It resets every dependent control first, so a failed lookup never leaves
    ''' the previous issue's lines on screen.
    ''' </summary>
    Public Sub HandleIssueNoValidation(sender As Object, e As EventArgs) Handles txtIssueNo.Validated
        Dim issueNoForeColor As Color = Color.Black

        Dim errorForeColor As Color = Color.Maroon
        '
        Dim siteLabelFont As Font = lblSiteNo.Font
        Dim whLabelFont As Font = lblWHName.Font

        Dim whNo As String = txtWH.Text
        Dim yrNo As String = txtFY.Text
        Dim issueNo As String = txtIssueNo.Text
        '
        ' Don't validate issue again if the warehouse, fy and issue's barcode value are the same
        ' as the last value validated unless we are asked to force the validation
        '
        If (CurrIssueRecord IsNot Nothing) AndAlso
            (CurrIssueRecord.IssueNo = issueNo) AndAlso
            (CurrIssueRecord.WhNo = whNo) AndAlso
            (CurrIssueRecord.YrNo = yrNo) Then
            ' issue info already validated
            If Not ForceIssueNoValidation Then
                Exit Sub
            End If
            ForceIssueNoValidation = False
        End If
        '
        ' Clear the issue results grid
        '
        ClearResultsGrid()
        '
        ' Clear all credit controls by calling the ClearCreditInformation
        '
        GroupBox3.Text = GroupBox3.Tag
        ' Cleared before any early exit below. A failed lookup therefore leaves no current issue,
        ' and the next validation cannot short-circuit on stale keys.
        CurrIssueRecord = Nothing
        ClearCreditInformation(sender, e, False)
        '
        ' Clear the line number and stock number textboxes
        '
        txtLineNo.Clear()
        txtStockNo.Clear()
        ' Line and stock boxes stay read-only until an issue loads; txtLineNo_Validating ignores
        ' them while they are not editable.
        txtLineNo.Editable = False
        txtStockNo.Editable = False
        tsbTrackStock.Enabled = False
        tsbInspectStock.Enabled = False
        '
        ' Disable the navigation buttons since we don't display all the issues
        ' associated with this issue number anymore in the grid
        '
        EnableDisableNavigationButtons(False)

        ' Only a direct edit of the issue number drops the selected item. A Nothing item makes the
        ' next line or stock validation run a fresh lookup.
        If (sender Is txtIssueNo) Then
            '
            ' Clear the current issue item record so the grid row enter event doesn't attempt to
            ' update the controls on the form
            '
            CurrIssueItemRecord = Nothing
        End If

        ' Without a warehouse record the issue cannot be resolved, so it is reported as not on
        ' file.
        If (CurrWH Is Nothing) Then
            '
            ' No warehouse...don't have a WH number to validate the stock number with, so
            ' abort the stock number validation
            '
            With lblOrderDescription
                .ForeColor = errorForeColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With

            Exit Sub
        End If
        '
        ' Validate the fiscal year
        '
        If String.IsNullOrEmpty(yrNo) Then
            '
            ' Can't validate order
            '
            With lblOrderDescription
                .ForeColor = errorForeColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With

            Exit Sub
        End If
        '
        ' Validate that an issue number was entered
        '
        If (Not String.IsNullOrEmpty(issueNo)) Then
            Dim issueRecs As ISSUERecord() = Nothing
            Dim getParms = New IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo,
                                                      whNo, yrNo, issueNo)
            issueRecs = GetIssueHeaderRecords(EntryPoint._MySocketProxy, getParms)
            '
            ' See if we found the issue
            '
            If issueRecs IsNot Nothing Then
                ' Only the first returned header is used. A Nothing entry stops here with
                ' CurrIssueRecord still Nothing.
                CurrIssueRecord = issueRecs(0)
                If CurrIssueRecord Is Nothing Then
                    DisplayStatus("Issue No not on file")
                    Exit Sub
                End If
                '
                ' Get the site record and store it in the issue record
                '
                CurrIssueRecord.TheSiteRecord = GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                         New SITEGetParms(CurrIssueRecord.DiNo,
                                                         CurrIssueRecord.SiteNo))
                '
                ' Store the warehouse record in the issue records so the different
                ' classes of the framework can determine the issue status within
                ' the warehouse
                '
                CurrIssueRecord.TheWHRecord = CurrWH
                '
                ' Now get the issue items records and store them in the issue
                ' items by issue result
                '
                CurrIssueRecord.ItemRecords = GetIssueItemRecords(EntryPoint._MySocketProxy, getParms)
                '
                ' Get the issue domain object and place the text in the description
                ' field (Issues don't have a descrption but the lbl is used for that)
                '
                Dim issueInfo As ISSUE = DirectCast(CurrIssueRecord.Value, ISSUE)
                ' A blank SITE keeps siteInfo usable when no site record exists, so the site-name
                ' line below still runs.
                Dim siteInfo As New SITE

                If CurrIssueRecord.TheSiteRecord IsNot Nothing Then
                    siteInfo = DirectCast(CurrIssueRecord.TheSiteRecord.Value, SITE)
                End If
                '
                ' Place the order header information in the appropriate information
                '
                With lblOrderDescription
                    .ForeColor = issueNoForeColor
                    .Font = New Font(.Font, FontStyle.Regular)
                    .Text = Trim(issueInfo.Desc)
                    .Tag = CurrIssueRecord
                End With

                ' Each header label keeps its caption in Tag and the value is appended to it.
                ' ClearResultsGrid restores the bare caption.
                lblOrderDate.Text = lblOrderDate.Tag & GetDateInStandardTELTANORFomat(issueInfo.DateStamp)
                lblGLMode.Text = lblGLMode.Tag & GetGLModeDescription(Trim(issueInfo.GlMode))
                '
                ' Get the account control descrption
                '
                Dim acctCtrl As String = Nothing
                ' Only the first character of AcctControl is used, e.g. "A12" gives "A". An empty
                ' or Nothing value throws; the error is swallowed and acctCtrl stays Nothing.
                Try
                    acctCtrl = issueInfo.AcctControl.Substring(0, 1)
                Catch ex As Exception
                End Try
                lblAcctCtrl.Text = lblAcctCtrl.Tag & GetAcctCtrlDescription(acctCtrl)
                lblSiteNo.Text = lblSiteNo.Tag & issueInfo.SiteNo
                lblSiteName.Text = lblSiteName.Tag & Trim(siteInfo.Name)
                '
                ' Format the order cost to the required number of decimal digits
                '
                Dim orderCostPrecision As Integer = CInt(IIf(__IsQDBI, 2, 0))
                Dim totalAddtCost As Double = CurrIssueRecord.TotalAddtlCost
                Dim totalOrderCost As Double = CurrIssueRecord.TotalOrderCost
                '
                ' Now we can populate the grid using the column map, emptying
                ' the grid entirely if its populated
                '
                PopulateIssueItems(sender, e)
            Else
                With lblOrderDescription
                    .ForeColor = errorForeColor
                    .Font = New Font(.Font, FontStyle.Bold)
                    .Text = "<ISSUE NOT ON FILE>"
                    .Tag = Nothing
                End With

                ' Status messages are posted only when the user edited the issue number, not on
                ' programmatic revalidation.
                If (sender Is txtIssueNo) Then
                    DisplayStatus("Issue No not on file")
                End If
            End If
        Else
            With lblOrderDescription
                .ForeColor = errorForeColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With
            '
            ' The issue no is empty, try setting the focus on it
            '
            If (sender Is txtIssueNo) Then
                DisplayStatus("Please enter the issue number")
                Try
                    txtIssueNo.Focus()
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by the line and stock boxes; the branch is chosen by which box raised the event.
    ''' </summary>
    Private Sub txtLineNo_Validating(sender As Object, e As CancelEventArgs) Handles txtLineNo.Validating, txtStockNo.Validating

        If (sender Is Nothing) Then
            Exit Sub
        End If

        '
        'Return if the textbox is not editable
        '
        Dim txtBox As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
        If (Not txtBox.Editable) Then
            Exit Sub
        End If

        ' With no issue loaded, any typed line or stock number is discarded.
        If (CurrIssueRecord Is Nothing) Then
            txtBox.Clear()
            Exit Sub
        End If
        ' Validate the current issue item record's line or stock number
        Dim lineNo As Integer = 0
        '
        ' if Both the issue record and the issue's item record refer to the same issue then,
        ' validate the line number against the issue number's items  line numbers
        '
        If (txtBox Is txtLineNo) Then
            '
            ' validate the line number against the issue number's issue items, first
            ' trying a match by pos no and then issue item's line no
            '
            Dim _LineNo As String = Trim(txtLineNo.Text)

            If (String.IsNullOrEmpty(_LineNo)) Then
                Exit Sub
            End If
            ' 
            ' Don't validate line number again if the line number value is the same as the last value validated 
            ' the issue record's fy, wh and issue no values are ALL  the same as the the last validated issue record values or
            ' the value validated is never an empty string
            ' 
            If (CurrIssueItemRecord Is Nothing) OrElse
               (_LineNo <> CurrIssueItemRecord.LineNo) OrElse
               (CurrIssueItemRecord.IssueNo <> CurrIssueRecord.IssueNo) Then
                '
                ' See if we need to pad the line number to the full field length
                '
                Dim issueItemRecord As ISSUE_ITEMRecord = Nothing

                ' Short entries are filled with "0" to the box's MaxLength so they can match the
                ' stored fixed-length line numbers.
                If (_LineNo.Length <> txtBox.MaxLength) Then
                    _LineNo = GetFixedLengthString(_LineNo, txtBox.MaxLength, "0"c, False)
                End If

                Integer.TryParse(_LineNo, lineNo)
                '
                ' First check to see if we have a pos no to validate the issue item against
                ' 
                issueItemRecord = CurrIssueRecord.GetIssueItemRecordByLineNo(_LineNo)
                Dim lineNoFound As Boolean = (issueItemRecord IsNot Nothing)

                ' An unmatched line number falls back to the issue's first item. If ItemRecords is
                ' Nothing or empty, the exception is swallowed and the record stays Nothing.
                If (issueItemRecord Is Nothing) Then
                    Try
                        issueItemRecord = CurrIssueRecord.ItemRecords(0)
                    Catch ex As Exception
                    End Try
                End If
                '
                ' Select the item on the grid as long as the issue item record is not nothing
                '
                Try
                    ' If the item cannot be selected on the grid, the first grid row's item is
                    ' used instead, or Nothing when the grid is empty.
                    If (Not lineNoFound) OrElse (Not SelectIssueItemOnGrid(issueItemRecord)) Then
                        MsgBox("Invalid line number!", CType((MsgBoxStyle.OkOnly + MsgBoxStyle.Critical), MsgBoxStyle),
                               "Invalid line number")
                        lineNo = 0

                        If (grdSearchResults.RowCount > 0) Then
                            issueItemRecord = TryCast(grdSearchResults.Rows(0).Tag, ISSUE_ITEMRecord)
                        Else
                            issueItemRecord = Nothing
                        End If
                    End If
                    '
                    ' Set the issue item record
                    '
                    CurrIssueItemRecord = issueItemRecord
                    '
                    ' Set and empty credit record into the credit properties object
                    ' because it would have been lost by the issue 
                    ' retriever/proxy swap
                    '
                    CurrMasterfileRecord = GenerateNewCreditItem(CurrIssueItemRecord)
                    '
                    ' Check to see if the first issue item can be credited 
                    ' (has not been fully credited)
                    '
                    If CurrIssueItemRecord.CreditsAllowed Then
                        ' Writing back the stored line and stock numbers keeps both boxes on the
                        ' same item. The next Validating then matches and skips the lookup.
                        txtLineNo.Text = CurrIssueItemRecord.LineNo
                        txtStockNo.Text = CurrIssueItemRecord.SkNo
                    Else
                        '
                        ' This issue item has been fully credited, set the 
                        ' focus back to the issue item's posno 
                        '
                        txtLineNo.Clear()
                        txtStockNo.Clear()
                        DisplayStatus("This issue item has been fully credited")
                        txtBox.Focus()
                    End If
                Catch ex As Exception
                End Try
            End If
        Else
            '
            ' validate the stock number against the issue number's issue items
            '
            Dim _stkNo As String = Trim(txtStockNo.Text)
            Dim issueItemRecord As ISSUE_ITEMRecord = Nothing

            If (String.IsNullOrEmpty(_stkNo)) Then
                Exit Sub
            End If
            ' 
            ' Don't validate the stock number again if the stock number value is the same as the last value validated 
            ' and the issue item belongs to the current issue
            '
            If (CurrIssueItemRecord Is Nothing) OrElse
               (CurrIssueItemRecord.IssueNo <> CurrIssueRecord.IssueNo) OrElse
               (_stkNo <> CurrIssueItemRecord.SkNo) Then
                '
                ' See if we need to pad the stock number to the full field length
                '
                If (Not String.IsNullOrEmpty(_stkNo)) Then
                    If (_stkNo.Length <> txtBox.MaxLength) Then
                        _stkNo = GetFixedLengthString(_stkNo, txtBox.MaxLength, "0"c, False)
                    End If

                    ' Stock numbers are matched only after the same "0" fill to MaxLength.
                    issueItemRecord = CurrIssueRecord.GetIssueItemRecordBySkNo(_stkNo)
                End If
                Dim stockNoFound As Boolean = (issueItemRecord IsNot Nothing)

                ' Select the item on the grid as long as the issue item record is not nothing

                If (issueItemRecord Is Nothing) Then
                    Try
                        issueItemRecord = CurrIssueRecord.ItemRecords(0)
                    Catch ex As Exception
                    End Try
                End If

                If (Not stockNoFound) OrElse (Not SelectIssueItemOnGrid(issueItemRecord)) Then
                    MsgBox("Invalid stock number!", CType((MsgBoxStyle.OkOnly + MsgBoxStyle.Critical), MsgBoxStyle),
                           "Invalid stock")
                    lineNo = 0

                    If (grdSearchResults.RowCount > 0) Then
                        issueItemRecord = TryCast(grdSearchResults.Rows(0).Tag, ISSUE_ITEMRecord)
                    Else
                        issueItemRecord = Nothing
                    End If
                End If

                Try
                    '
                    ' Set the issue item record
                    '
                    CurrIssueItemRecord = issueItemRecord
                    '
                    ' Set and empty credit record into the credit properties object
                    ' because it would have been lost by the issue 
                    ' retriever/proxy swap
                    '
                    CurrMasterfileRecord = GenerateNewCreditItem(CurrIssueItemRecord)
                    '
                    ' Check to see if the first issue item can be credited 
                    ' (has not been fully credited)
                    '
                    If CurrIssueItemRecord.CreditsAllowed Then
                        txtLineNo.Text = CurrIssueItemRecord.LineNo
                        txtStockNo.Text = CurrIssueItemRecord.SkNo
                    Else
                        '
                        ' This issue item has been fully credited, set the 
                        ' focus back to the issue item's posno 
                        '
                        txtLineNo.Clear()
                        txtStockNo.Clear()
                        DisplayStatus("This issue item has been fully credited")
                        txtBox.Focus()
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    Private Sub csmInspectStock_Click(sender As Object, e As EventArgs) Handles csmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' Selecting a grid row makes that row's item current and prepares a new credit for it.
    ''' </summary>
    Private Sub grdSearchResults_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchResults.RowEnter

        ' RowIndex is -1 for the header row.
        If e.RowIndex = -1 Then
            '
            ' Don't keep processing if there is no row to enter
            '
            Return
        End If

        ' While TrackDataChange is False, the form is resetting its controls. Row changes then
        ' must not overwrite them.
        If Not TrackDataChange Then
            ' Don't keep processing if we are resetting the controls on the form during the validate 
            ' GotFocus event but before the GotFocus from the Control below grdSearchResults receives
            ' focus
            Return
        End If
        '
        ' Reset the groupbox title to its default text
        '
        GroupBox3.Text = GroupBox3.Tag
        '
        ' If there is no issue record or no rows on the grid break out of this function with out
        ' taking any action
        '
        If (CurrIssueRecord Is Nothing) Then
            ClearCreditInformation(sender, e, False)
            Exit Sub
        End If
        '
        If (grdSearchResults.RowCount > 0) Then
            Try
                Dim gridRow As DataGridViewRow = grdSearchResults.Rows(e.RowIndex)

                If (gridRow IsNot Nothing) Then
                    Dim _issueItemRecord As ISSUE_ITEMRecord = TryCast(gridRow.Tag, ISSUE_ITEMRecord)
                    '
                    ' Set the issue item record
                    '
                    CurrIssueItemRecord = _issueItemRecord
                    '
                    ' Set and empty credit record into the credit properties object
                    ' because it would have been lost by the issue 
                    ' retriever/proxy swap
                    '
                    CurrMasterfileRecord = GenerateNewCreditItem(CurrIssueItemRecord)
                    '
                    ' Check to see if the first issue item can be credited 
                    ' (has not been fully credited)
                    '
                    If CurrIssueItemRecord.CreditsAllowed Then
                        txtLineNo.Text = CurrIssueItemRecord.LineNo
                        txtStockNo.Text = CurrIssueItemRecord.SkNo
                        GroupBox3.Text = GroupBox3.Tag & " for Line No: " & CurrIssueItemRecord.LineNo &
                                         " Sk No: " & CurrIssueItemRecord.SkNo
                        ' The credit fields are cleared before the totals are recomputed for the
                        ' newly selected item.
                        ClearCreditInformation(sender, e, True)
                        UpdateTotalCreditsAndAmtAvailableToCredit(sender, e)
                        txtCredit.Focus()
                    Else
                        '
                        ' This issue item has been fully credited, set the 
                        ' focus back to the issue item's posno 
                        '
                        GroupBox3.Text = GroupBox3.Tag
                        ' A fully credited item leaves the credit fields cleared and sends focus
                        ' back to the line number.
                        ClearCreditInformation(sender, e, False)
                        txtLineNo.Clear()
                        txtStockNo.Clear()
                        DisplayStatus("This issue item has been fully credited")
                        txtLineNo.Focus()
                    End If
                End If
            Catch e1 As Exception
            End Try
        End If
    End Sub

    Private Sub csmTrackStock_Click(sender As Object, e As EventArgs) Handles csmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' Formats the credit quantity, then rejects any value above the item's net quantity issued.
    ''' </summary>
    Private Sub ValidateCreditQty(sender As Object, e As EventArgs) Handles txtCredit.Validated

        Try

            Dim creditqty As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

            If (creditqty Is Nothing) OrElse
               (Not creditqty.Editable) OrElse
               (CurrIssueItemRecord Is Nothing) Then
                Exit Sub
            End If
            '
            ' Validate the credit qty amount
            '
            creditqty.Text = GetFormattedNumericValue(creditqty.Text, creditqty.MoneyPrecision, creditqty.MaxLength, True)
            '
            ' Validate that the amount is less orequal to the net qty issued, warn the users and
            ' ask them to change the cost
            '
            Dim creditQtyValue As Double = 0
            ' Unparseable text leaves creditQtyValue at 0, which passes the check below.
            Double.TryParse(creditqty.Text, creditQtyValue)

            ' Equal is allowed. With a net issue of 10, a credit of 10 is kept and 10.5 is
            ' cleared.
            If (creditQtyValue > CurrIssueItemRecord.NetQtyIssued) Then
                DisplayStatus("Credit quantity can't exceed the net quantity issued")
                creditqty.Clear()
                creditqty.Focus()
            End If
            ' Totals are refreshed even after a rejected entry, so they reflect the cleared box.
            UpdateTotalCreditsAndAmtAvailableToCredit(sender, e)
        Catch e1 As Exception

        End Try

    End Sub

    Private Sub chkChargeRestocking_CheckedChanged(sender As Object, e As EventArgs) Handles chkChargeRestocking.CheckedChanged
        Try
            ' Restocking fee totals are recomputed only while the checkbox is editable.
            If Not chkChargeRestocking.Editable Then
                Exit Sub
            End If
            UpdateTotalRestockingFees(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hooked to _maskedTB's Validated event, while the editability check reads qdtCreditDate.
    ''' </summary>
    Private Sub qdtCreditDt_Validated(sender As Object, e As System.EventArgs) Handles _maskedTB.Validated
        Try
            If Not qdtCreditDate.Editable Then
                Exit Sub
            End If
            '
            ' Validate the credit date
            '
            ValidateCreditDate(sender, e, True, False)
        Catch e1 As Exception
        End Try

    End Sub

#End Region

#Region "Methods "
    ''' <summary>
    ''' Nothing yields an empty CREDITRecord. Otherwise the credit copies the item's keys, site,
    ''' unit price and account class, and keeps a reference back to the item.
    ''' </summary>
    Public Shared Function GenerateNewCreditItem(issueItem As ISSUE_ITEMRecord) As CREDITRecord
        Dim result As CREDITRecord
        If issueItem Is Nothing Then
            result = New CREDITRecord
        Else
            Dim _creditItem As New CREDIT()
            result = New CREDITRecord(_creditItem) With {.Dist = issueItem.DiNo,
                                                   .WH = issueItem.WhNo, .FY = issueItem.YrNo,
                                                   .IssueNo = issueItem.IssueNo, .LineNo = issueItem.LineNo,
                                                   .SkNo = issueItem.SkNo,
                                                   .SiteNo = issueItem.SiteNo, .UnitPrice = issueItem.UnitPrice,
                                                   .UnformattedAcctClass = issueItem.UnformattedAcctClass,
                                                   .TheIssueItemRecord = issueItem}
        End If
        Return result
    End Function

    ''' <summary>
    ''' Empties the grid and returns header labels to their Tag captions. The description has no
    ''' caption and is blanked.
    ''' </summary>
    Friend Sub ClearResultsGrid()
        '
        ' Clear the issue results grid and reset the issue header labels
        '
        grdSearchResults.ClearGrid()

        lblOrderDate.Text = lblOrderDate.Tag
        lblGLMode.Text = lblGLMode.Tag
        lblAcctCtrl.Text = lblAcctCtrl.Tag
        lblOrderDescription.Text = Nothing
        lblSiteNo.Text = lblSiteNo.Tag
        lblSiteName.Text = lblSiteName.Tag
        txtLineNo.Clear()
        txtStockNo.Clear()

    End Sub

    Private Sub frmCreditsInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles _
        Me.FormClosing

        Try
            ' Saves the grid column order; any failure is ignored so it cannot block the form from
            ' closing.
            SaveGridDisplayOrder()
        Catch e1 As Exception
        End Try

    End Sub

    Private Sub frmIssuesInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub

#End Region

End Class
