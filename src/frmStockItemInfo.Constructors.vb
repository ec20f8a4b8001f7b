Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports TELTANORNetDatabases.Databases
Imports TalveVo.MasterfileBroker
Imports TalveVo.StoresSystem
Imports TELTANORNetWCFServicesWrapper.Wrappers
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.WCFServices.Wrappers
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects


Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase


    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE)

        ' lookUpOnly defaults to False.
        Me.New(callingForm, mfr, mode, False)

    End Sub


    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE, ByVal lookUpOnly As Boolean)
        MyBase.New(callingForm, mfr, mode, lookUpOnly)

        InitializeComponent()

        ' Any failure while formatting is swallowed, and the remaining controls keep their
        ' designer settings.
        Try

            ' With __IsQDBI set, the quantity fields use money format with two decimals; otherwise
            ' they hold whole numbers. Both branches set the same fifteen controls, so a field
            ' added to one list needs adding to the other.
            If __IsQDBI Then

                With Me.txtBegInventory
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With


                With Me.txtRatioUOO
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtToUOI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxOnHand
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtReorderPoint
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxBackOrdered
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtIssueEditLow
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtIssueEditHigh
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxBackIssued
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxIssues
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_1
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_2
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_3
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_4
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_5
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With

            Else

                With Me.txtBegInventory
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With


                With Me.txtRatioUOO
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtToUOI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxOnHand
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtReorderPoint
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxBackOrdered
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtIssueEditLow
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtIssueEditHigh
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxBackIssued
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtMaxIssues
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_1
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_2
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_3
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_4
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

                With Me.txtPriorFY_5
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TELTANORNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With

            End If

        Catch ex As Exception
        End Try

        _CurrAttachmentDocType = AttachmentDocType.STKIT

        ' The district object supplies DistNo for the description rows and the surcharge lookup,
        ' so the form is closed when it is missing.
        If __GlobalDistrict Is Nothing Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            CloseForm()
        End If

        PeformStartupChores()
        ' Filling the combo boxes fires their change handlers (frmStockItemInfo.FieldEvents.vb); start-up
        ' leaves the screen unchanged.
        ClearDirtyFlag()

    End Sub


    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase)

        ' Without a mode the form opens in NO_CHANGE_MODE, where UpdateBegValuesCUPAndCurrValue
        ' does nothing.
        Me.New(callingForm, mfr, DATA_FORM_MODE.NO_CHANGE_MODE)

    End Sub


    Public Sub New(ByVal mfr As MasterfileRecordBase)

        Me.New(Nothing, mfr, DATA_FORM_MODE.NO_CHANGE_MODE)

    End Sub

    Private Sub ValidateAllWHLocators()
        ' ******************************* ValidateAllWHLocators ************************************
        '
        ' Description: This method is normally called from validating so validation event handlers
        '	will not fire, we force validation here to populate the CurrMFRecord from the GUI
        '
        ' Parameters: - 
        '
        ' **********************************************************************************************
        Dim i As Integer
        Dim whLocCtlName As String
        Dim WHLocatorCtl As System.Windows.Forms.Control


        ' Each of the 40 locator boxes is run through its Validating handler directly, so its
        ' value reaches CurrMFRecord even though Validating did not fire. The Cancel flag of the
        ' new event args is never read, so an invalid entry does not stop the loop.
        For i = 1 To 40  '1-based control arrays
            whLocCtlName = "txtAWL_" & i.ToString
            WHLocatorCtl = Me.tlpAWL.Controls(whLocCtlName)

            HandleAddtlWHLocValidating(WHLocatorCtl, New System.ComponentModel.CancelEventArgs)
        Next

    End Sub

    Private Sub ShowHideWHLocatorLables(ByVal shown As Boolean)
        ' ******************************** ShowHideWHLocatorLables *******************************
        '
        ' Description: Hide the Warehouse Locator labels if the corresponding warehouse locator
        '   is not populated so we don't have a bunch of Warehouse Locator's listed for no reason.
        '
        ' Parameters:  shown - A boolean value indicating whether or not the label should be
        '       shown or hidden.
        '
        ' ****************************************************************************************

        Dim i As Integer
        Dim lblName As String

        Try
            'first two are statically on the form and always shown
            Me.lblPrimaryWHLoc_1.Visible = shown
            Me.lblPrimaryWHLoc_2.Visible = shown

            ' The loop toggles the txtAWL_ boxes themselves. A name missing from tlpAWL raises an
            ' exception that is caught, and the remaining boxes keep their visibility.
            For i = 1 To 40 '1-based
                lblName = "txtAWL_" & i.ToString
                Me.tlpAWL.Controls(lblName).Visible = shown
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub PopulateStockDescRecord()
        ' ***************************** PopulateStockDescRecord ********************************
        '
        ' Description: This routine populates the STOCK_DESC table based on what is entered into
        '   the expanded item description.  
        '
        ' **************************************************************************************

        Dim localExpandedDesc As String

        ' RTrim removes trailing spaces only, so a trailing line break still produces a final
        ' blank row.
        localExpandedDesc = RTrim(Me.txtExpandedDesc.Text)

        If String.IsNullOrEmpty(localExpandedDesc) Then
            Me.CurrClonedStockDescRecords = New MasterfileBroker.STOCK_DESCRecords
            Exit Sub
        End If

        Dim descRows() As String = Nothing
        Dim realIndex As Integer = 0

        Dim descArray As String() = Split(localExpandedDesc, vbCrLf)
        If descArray Is Nothing Then
            Me.CurrClonedStockDescRecords = New MasterfileBroker.STOCK_DESCRecords
            Exit Sub
        End If

        Dim splitString As String

        ' Each CrLf-separated line becomes at least one 30-character row. An empty line still
        ' yields one row of blanks, so blank lines inside the description are kept.
        For Each descString As String In descArray
            ' has not CrLf but might be > 30 characters
            If descString.Length < 30 Then
                ReDim Preserve descRows(realIndex)
                descRows(realIndex) = GetFixedLengthString(descString, 30, " "c, True)
                realIndex += 1
            Else
                ' Lines of 30 or more characters are cut into 30-character pieces, and the last
                ' piece is padded to 30. A 65-character line gives pieces of 30, 30 and 5. A line
                ' of exactly 30 characters takes this path and yields one piece.
                For Each splitString In SplitRecords(New String() {descString}, 30)
                    ReDim Preserve descRows(realIndex)
                    descRows(realIndex) = GetFixedLengthString(splitString, 30, " "c, True)
                    realIndex += 1
                Next
            End If

        Next
        If descRows Is Nothing Then
            Me.CurrClonedStockDescRecords = New MasterfileBroker.STOCK_DESCRecords
            Exit Sub
        End If
        Dim recordEntries(descRows.Length - 1) As MasterfileBroker.STOCK_DESCRecord

        Dim descRecord As STOCK_DESC

        realIndex = 0
        Dim distNo As Integer = 0
        Dim formattedDistNo As String

        ' If DistNo is not numeric, TryParse leaves distNo at 0 and that value is formatted
        ' instead.
        Integer.TryParse(__GlobalDistrict.DistNo, distNo)
        formattedDistNo = GetFormattedNumericValue(distNo, 0, 2, False)

        For Each descStr As String In descRows
            descRecord = New STOCK_DESC(Nothing)
            descRecord.DiNo = formattedDistNo
            descRecord.WhNo = Trim(Me.txtWH.Text)
            descRecord.SkNo = Trim(Me.txtStockNo.Text)
            descRecord.Desc = descStr
            ' SeqNo is 1-based and follows the order of the rows in descRows.
            descRecord.SeqNo = realIndex + 1
            recordEntries(realIndex) = New MasterfileBroker.STOCK_DESCRecord(descRecord)
            realIndex += 1
        Next

        Me.CurrClonedStockDescRecords = New MasterfileBroker.STOCK_DESCRecords(recordEntries)

    End Sub

    Private Sub PopulateStockDescRecordEx()
        '************************ PopulateStockDescRecordEx *****************************
        ' Description: This routine populates the STOCK_DESC table based on what is entered into the expanded item desc
        '********************************************************************************

        Dim localExpandedDesc As String

        ' Get all text from the Expanded Item Description
        localExpandedDesc = RTrim(Me.txtExpandedDesc.Text)
        If String.IsNullOrEmpty(localExpandedDesc) Then
            Me.CurrClonedStockDescRecords = New STOCK_DESCRecords
            Exit Sub
        End If

        ' Setup the Stock_Desc array with the text from Expanded Item Description
        Dim descRecords As String() = SplitMultilineText()
        Dim descRows As Integer = 0
        If descRecords Is Nothing Then
            Me.CurrClonedStockDescRecords = New STOCK_DESCRecords
            Exit Sub
        End If
        Dim recordEntries(descRecords.Length - 1) As MasterfileBroker.STOCK_DESCRecord
        'Populate the Stock_Desc ojbect from each row of our array
        Dim descRecord As STOCK_DESC
        Dim distNo As Integer = 0
        Dim formattedDistNo As String

        Integer.TryParse(__GlobalDistrict.DistNo, distNo)
        formattedDistNo = GetFormattedNumericValue(distNo, 0, 2, False)
        For Each descStr As String In descRecords
            ' Only allow 96 rows, exit when we get more than that
            If descRows > 95 Then
                ReDim Preserve recordEntries(95)
                Exit For
            End If
            descRecord = New STOCK_DESC(Nothing)
            descRecord.DiNo = formattedDistNo
            descRecord.WhNo = Trim(Me.txtWH.Text)
            descRecord.SkNo = Trim(Me.txtStockNo.Text)
            descRecord.Desc = descStr
            descRecord.SeqNo = descRows + 1
            recordEntries(descRows) = New MasterfileBroker.STOCK_DESCRecord(descRecord)
            descRows += 1
        Next

        Me.CurrClonedStockDescRecords = New STOCK_DESCRecords(recordEntries)

    End Sub

    Private Function SplitMultilineText() As String()
        ' ************************************* SplitMultilineText *************************************
        ' Description: This program reads each line of a multiline textbox and puts each one
        ' in an array element
        '
        ' Returns:    string array
        '
        ' **********************************************************************************************

        Dim lineCount As Integer = SendMessageINT(Me.txtExpandedDesc.Handle, EM_GETLINECOUNT, 0&, IntPtr.Zero)
        ' Where the edit control does not answer its messages (Mono), the box's own lines stand in.
        If lineCount = 0 Then Return Me.txtExpandedDesc.Lines
        Dim i As Integer = 0
        Dim lineIndex As Integer = 0
        Dim lineLength As Integer = 0
        Dim Temp As String = ""
        Dim TempPtr As IntPtr

        ' Get each row of text from the Expanded Item Description text field
        Dim descArray(lineCount - 1) As String
        For i = 0 To lineCount - 1
            ' EM_LINELENGTH takes a character index, not a line number, so the index of the first
            ' character of line i is fetched first and passed on.
            lineIndex = SendMessageINT(Me.txtExpandedDesc.Handle, EM_LINEINDEX, i, IntPtr.Zero)
            lineLength = SendMessageINT(Me.txtExpandedDesc.Handle, EM_LINELENGTH, lineIndex, IntPtr.Zero)

            ' EM_GETLINE reads the buffer size from the first word of the buffer, so the low byte
            ' goes in the first character and the high byte in the second. The two extra
            ' characters keep room for that word when a line is shorter than two characters. For a
            ' 300-character line the prefix is Chr(44) then Chr(1), since 300 = 1 * 256 + 44.
            Temp = New String("0"c, lineLength + 2)
            Mid(Temp, 1, 1) = Chr(lineLength And 255)
            Mid(Temp, 2, 1) = Chr(lineLength \ 256)

            TempPtr = Marshal.StringToHGlobalAnsi(Temp)
            SendMessageINT(Me.txtExpandedDesc.Handle, EM_GETLINE, i, TempPtr)
            Temp = Marshal.PtrToStringAnsi(TempPtr)
            ' EM_GETLINE writes no terminating null, so the string read back still carries the
            ' leftover filler characters; cutting to lineLength keeps only the copied text.
            Temp = Temp.Substring(0, lineLength)
            descArray(i) = Temp

            ' The unmanaged buffer is allocated once per line, so it has to be freed on every
            ' pass.
            Marshal.FreeHGlobal(TempPtr)
            TempPtr = IntPtr.Zero
        Next

        Return descArray
    End Function

    Private Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()
        ' **************************** SplitRecords *********************************
        '
        ' Description: Splits an array of longer text strings into an array or shorter
        '   text strings and returns them in a new array.  The new array is a sequential
        '   list in the order that the input text was broken up.
        '
        ' ****************************************************************

        Dim recCount As Integer
        Dim partialBuffers() As String = Nothing
        Dim i As Integer
        Dim loopFrom As Integer
        Dim Char_Start As Integer
        Dim partialBufIndex As Integer
        partialBufIndex = 0

        ' don't allow 0 or less length lines
        If RecordLen <= 0 Then
            'only when routine is incorrectly used
            Return Nothing
        End If

        loopFrom = LBound(RecordBuffers)
        For recCount = loopFrom To UBound(RecordBuffers)
            Char_Start = 1
            ' The number of pieces is the length divided by RecordLen, rounded up. With RecordLen
            ' 30, a 61-character string gives 3 pieces and an empty string gives none.
            For i = 0 To CInt(Math.Ceiling(RecordBuffers(recCount).Length / RecordLen)) - 1
                partialBufIndex = partialBufIndex + 1
                ReDim Preserve partialBuffers(partialBufIndex - 1)
                ' Mid is 1-based and returns fewer characters when it runs past the end, so only
                ' the last piece of a string can be short.
                partialBuffers(partialBufIndex - 1) = Mid(RecordBuffers(recCount), Char_Start, RecordLen)
                Char_Start = Char_Start + RecordLen
            Next
        Next

        ' Nothing comes back when RecordLen is zero or less, or when every input string is empty.
        Return partialBuffers

    End Function

    Private Sub UpdateBegValuesCUPAndCurrValue(Optional ByVal begFieldFlag As String = Nothing)
        ' ************************************ UpdateBegValuesCUPAndCurrValue ****************************
        '
        ' ****************************************************************************************

        If Mode <> DATA_FORM_MODE.NO_CHANGE_MODE AndAlso TrackDataChange Then
            ' Blank keys are replaced by blanks of fixed width: 2 for the warehouse, 6 for the
            ' stock number, 2 for the year and 2 for the SC. Non-blank values are passed
            ' untrimmed.
            Dim whNo As String = IIf(String.IsNullOrEmpty(Trim(txtWH.Text)), Space(2), txtWH.Text)
            Dim stockNo As String = IIf(String.IsNullOrEmpty(Trim(txtStockNo.Text)), Space(6), txtStockNo.Text)
            Dim fyNo As String = IIf(String.IsNullOrEmpty(Trim(txtFY.Text)), Space(2), txtFY.Text)
            Dim scNo As String = IIf(String.IsNullOrEmpty(Trim(txtSCNo.Text)), Space(2), txtSCNo.Text)

            ' begInv values are only for new items, population uses these values
            Dim begInvValue As Double = 0
            Dim begAUPValue As Double = 0
            Dim begInvAmtValue As Double = 0

            ' Only pass beg values for a new add process
            If Not String.IsNullOrEmpty(begFieldFlag) Then
                Double.TryParse(txtBegInventory.Text, begInvValue)
                Double.TryParse(txtBegAUP.Text, begAUPValue)
                Double.TryParse(txtBegValue.Text, begInvAmtValue)
            End If

            Dim AUP As Double = 0
            Double.TryParse(txtAUP.Text, AUP)

            Dim surchargePct As Double = 0
            Double.TryParse(txtStockSurchargePct.Text, surchargePct)

            'Logic: if the item is not currently on a WSC and the WSC checkbox is checked then
            '   we are not on the WSC yet and will forever dance around as a penniless
            '   vagabond in the wilderness and we do not use the WSC inventory, loss,
            '   or qty info. The question though is if we want to calculate the next CUP
            '   taking into account the qty adjustments from this WSC assignment. So if
            '   the user decides to assign this item to the WSC and is inclined to do
            '   so (using the WSC checkbox) then the question when attempting to get the
            '   next CUP is this: does the user want to still use a former (special) WSC
            '   CUP? This will be an infrequent or rare option, but useful.

            'Init to object defaults, handles initialization before the controls
            'have been created and set. Adds to the mess that we have to handle
            'below.
            Dim useTempWSCLoss As Boolean = CBool(lblWHSetting.Tag)
            Dim useTempSCSCLoss As Boolean = CBool(lblSCSetting.Tag)
            Dim isSIChecked As Boolean = chkAddSISC.Checked

            ' if on WSC is true and CheckBox is checked, want not to use WSC loss qty in inventory
            ' if WSC and CB checked false then on WSC and CB on WSC is NOT checked so
            ' don't NOT use temp loss.  (Boy this is getting confusing!).
            If useTempWSCLoss AndAlso chkAddWHSC.Checked Then
                useTempWSCLoss = False
            End If

            If useTempSCSCLoss AndAlso chkAddSCSC.Checked Then
                useTempSCSCLoss = False
            End If

            Dim surchargeParms As StockSurchargeGetParms = New StockSurchargeGetParms(Mode = DATA_FORM_MODE.ADD_MODE, __GlobalDistrict.DistNo, whNo, stockNo, fyNo, scNo, AUP, useTempWSCLoss,
                                                                        useTempSCSCLoss, isSIChecked, surchargePct, begFieldFlag, begInvValue, begAUPValue, begInvAmtValue)
            CurrStockSurchargeInfo = GetStockSurchargeInfo(EntryPoint._MySocketProxy, surchargeParms)

            If CurrStockSurchargeInfo IsNot Nothing Then
                ' Only the first calculation choice lets the returned CUP overwrite txtCUP; any
                ' other choice keeps the value the user typed. The same rule governs clearing it
                ' when no info comes back.
                If cmbCalcCUP.SelectedIndex = 0 Then
                    txtCUP.Text = FormatNumericString(CurrStockSurchargeInfo.CUP, "#0.0000")
                End If

                ' users can change the beg field if adding and want to recalc CUP, need to push the beg value back
                ' to GUI otherwise when an additional WSC is checked via addtl WSC the current beg value is
                ' set back to original beg value in if add mode logic in handlers in this form and screwing
                ' up beg values.
                If Not String.IsNullOrEmpty(begFieldFlag) Then
                    ' "I" pushes back the beginning inventory, "A" the beginning AUP, and any
                    ' other non-empty flag the beginning value.
                    Select Case begFieldFlag
                        Case "I"
                            ' The decimal count follows the same __IsQDBI switch the constructor
                            ' applies to txtBegInventory: 2 places when set, otherwise whole
                            ' numbers.
                            txtBegInventory.Text = GetFormattedNumericValue(CurrStockSurchargeInfo.BegInv, IIf(__IsQDBI, 2, 0), 9, True)
                        Case "A"
                            txtBegAUP.Text = FormatNumericString(CurrStockSurchargeInfo.BegAUP, "#0.0000")
                        Case Else
                            txtBegValue.Text = FormatNumericString(CurrStockSurchargeInfo.BegValue, "#0.00")
                    End Select
                End If
            Else
                If cmbCalcCUP.SelectedIndex = 0 Then
                    txtCUP.Clear()
                End If
            End If

        End If

    End Sub

    Private Sub LaunchAccountLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Delegate Sub UpdateAcctClassClipText(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
    Private Sub UpdateAccountClass(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
        ' BeginInvoke posts UpdateClipText to the UI thread's message queue, and DoEvents pumps
        ' that queue so the formatted text and focus can be applied before this method returns.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), acctClass, clipText)
        Application.DoEvents()
    End Sub

    Private Sub UpdateClipText(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
        Try
            ' Failures in formatting or focusing are swallowed, so a clipboard value that cannot
            ' be formatted leaves the field as it was.
            acctClass.FormattedText = acctClass.FormatAcct(clipText)
            acctClass.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo

        GetAttachmentLaunchInfo = New AttachmentsManager.AttachmentLaunchInfo

        ' Under On Error Resume Next a failing assignment is skipped and the rest still run. The
        ' info is always returned, with any unset fields left at their defaults.
        On Error Resume Next

        If Me.CurrMFRecord IsNot Nothing Then
            ' The district comes from TELTANORClass.UserDiNo rather than from the record; the year
            ' and stock number come from the current record.
            GetAttachmentLaunchInfo.Dist = TELTANORClass.UserDiNo
            GetAttachmentLaunchInfo.FY = CurrMFRecord.YrNo
            GetAttachmentLaunchInfo.Code = CurrMFRecord.SkNo

        End If

    End Function

End Class
