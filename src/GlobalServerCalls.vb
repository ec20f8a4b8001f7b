Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.Databases
Imports TELTANORSystem.QSSNETControls
Imports MasterFiles = TELTANORSystem.Databases


''' <summary>
''' All members are shared, so the busy flag, the result fields and the two form references are
''' process-wide state used by every caller.
''' </summary>
Public NotInheritable Class GlobalServerCalls
  ''' <summary>
  ''' Currency pattern applied to overdrawn and balance amounts in budget-check messages; for
  ''' example 1234.5 is shown as "$ 1,234.50".
  ''' </summary>
  Public Const DOLLARFORMAT As String = "$ #,##0.00"
  ''' <summary>
  ''' Two-character codes compared against reply headers. Among statuses, the handlers treat STR_03
  ''' as a complete successful reply and STR_04 as a not-found or error reply, while STR_01 and
  ''' STR_02 mark the opening and continuation packets of the streamed FY and site lists.
  ''' </summary>
  Private Const STR_10 As String = "10"
  Private Const STR_01 As String = "01"
  Private Const STR_02 As String = "02"
  Private Const STR_03 As String = "03"
  Private Const STR_04 As String = "04"
  Private Const STR_05 As String = "05"
  Private Const STR_06 As String = "06"
  Private Const STR_18 As String = "18"
  ''' <summary>
  ''' Busy flag shared by every request here: a caller waits while it is set, sets it before
  ''' sending, and spins until the matching reply handler or HandleTimeout clears it. Because the
  ''' waits run DoEvents on the UI thread, a UI event can start another request inside a wait, which
  ''' is why each request saves and restores its result field.
  ''' </summary>
  Private Shared _IsProcessing As Boolean = False
  ''' <summary>
  ''' One result slot per request kind. The sender seeds the slot, the reply handler overwrites or
  ''' fills it, and the sender reads it after the wait and then writes back the value the slot held
  ''' before the call.
  ''' </summary>
  Private Shared _GetGLDSYSDistrictsDictionaryResult As Dictionary(Of String, GLDSYSDistrict)
  Private Shared _GetGLDSYSDistrictResult As GLDSYSDistrict
  Private Shared _GetAccessibleWarehousesResult() As MasterfileRecordBase
  Private Shared _GetAccessibleFYResult() As MasterFileBroker.FiscalYear
  Private Shared _GetAccessibleSitesResult() As MasterfileRecordBase
  Private Shared _ValidateAccountClassNumberResult As AcctClassValidationInfo
  Private Shared _ValidateGLOffsetObjectResult As GLOffsetObjectValidationInfo
  Private Shared _PerformBudgetCheckResult As BudgetCheckResultInfo
  Private Shared _PerformBudgetCheckConsolidatedResult As BudgetCheckResultInfoConsolidated
  Private Shared _GetAccountBalanceResult As AccountBalanceInfo
  Private Shared _GetBalanceCheckResult As BalanceCheckResultInfo
  Private Shared _GetAdditionalAcctClassValidationInfoResult As AdditionalAcctClassValidationInfo
  Private Shared _ValidateStockSecurityResult As StockSecurityValidationInfo

  ''' <summary>
  ''' One stock tracking window is kept and reused; the launch routines replace it only when it is
  ''' missing or has been disposed.
  ''' </summary>
  Private Shared _stockTrackingForm As frmStockTracking = Nothing
  Public Shared Property StockTrackingForm() As frmStockTracking
      Set(ByVal value As frmStockTracking)
          _stockTrackingForm = value
      End Set
      Get
          Return _stockTrackingForm
      End Get
  End Property

  ''' <summary>
  ''' Same reuse rule as the stock tracking window, applied to the HTML browser window.
  ''' </summary>
  Private Shared _browserForm As frmBrowser = Nothing
  Public Shared Property BrowserForm() As frmBrowser
      Set(ByVal value As frmBrowser)
          _browserForm = value
      End Set
      Get
          Return _browserForm
      End Get
  End Property

  ''' <summary>
  ''' Parsed software-date reply: the two-character FY code as received, the current software date,
  ''' and the fiscal-year start and end dates.
  ''' </summary>
  Public Class SoftwareDateInfo
      Public FY As String
      Public SoftwareDate As Date
      Public FYStartDate As Date
      Public FYEndDate As Date
  End Class
  ''' <summary>
  ''' Process-wide cache for GetSoftwareDate; once a reply has been parsed into it, nothing in this
  ''' class clears it.
  ''' </summary>
  Private Shared _getSoftwareDateResult As SoftwareDateInfo = Nothing
  ''' <summary>
  ''' Asks the FASTINIT task for the software date and fiscal-year bounds and caches the answer.
  ''' After the first successful call the cache is returned at once and no request is sent, so a
  ''' later call with a different FY still gets the first year's dates.
  ''' </summary>
  Friend Shared Function GetSoftwareDate(ByVal FY As String) As SoftwareDateInfo
    If Not _getSoftwareDateResult Is Nothing Then
      Return _getSoftwareDateResult
    End If

    ' Waits for any request already in progress; DoEvents keeps the message loop running so the
    ' other request's reply can arrive and clear the flag.
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    ' Captures what the shared slot held on entry. It is normally Nothing here, but a nested call
    ' started during another wait could have filled it.
    Dim waitingResult As SoftwareDateInfo = _getSoftwareDateResult

    ' Records mode makes _SCB collect the reply packets, and ResetRecords drops anything left from
    ' the previous request so the handler sees only this reply.
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    ' Both handlers go on the shared callback object before the command is sent; the reply handler
    ' removes itself and HandleTimeout once its reply arrives.
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSoftwareDate
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Cleared so that a reply that fails to parse, or a timeout, leaves Nothing, which
    ' InitializeGlobalParameters treats as a fatal start-up error.
    _getSoftwareDateResult = Nothing

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
    ' Command 03, option 05, with the full form of the fiscal year as the message body.
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "03", "05", "00", "Y", GetFullYear(FY)))

    ' Blocks the caller, while still pumping UI messages, until ProcessGetSoftwareDate or
    ' HandleTimeout clears the flag.
    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    ' A request started by a UI event while another waited puts that one's result back before it
    ' returns. Here an empty one is not put back, so the cache keeps this reply.
    Dim result As SoftwareDateInfo = _getSoftwareDateResult
    If waitingResult IsNot Nothing Then _getSoftwareDateResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Receive handler for the software-date request. The callback object is shared, so it ignores
  ''' any reply whose command and option are not 03 and 05.
  ''' </summary>
  Private Shared Sub ProcessGetSoftwareDate(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "03" And MH.strOption = "05" Then
      '  Command = XX, Option = XX
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSoftwareDate
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      ' The flag stays set while the reply is parsed and is cleared only after the cache has been
      ' written, so the waiting caller cannot read a half-built result.
      _IsProcessing = True
      Dim Records As String() = _SCB.Records
      Try
        ' The reply is fixed width and read with 1-based Mid: positions 1-2 hold the FY code, 3-10
        ' the software date, 11-18 the FY start and 19-26 the FY end, each date in CCYYMMDD form.
        Dim FY As String = Mid$(strInfo, 1, 2)
        Dim SoftwareDate As Date = getDateFromCCYYMMDDString(Mid$(strInfo, 3, 8))
        Dim FYStartDate As Date = getDateFromCCYYMMDDString(Mid$(strInfo, 11, 8))
        Dim FYEndDate As Date = getDateFromCCYYMMDDString(Mid$(strInfo, 19, 8))
        _getSoftwareDateResult = New SoftwareDateInfo
        With _getSoftwareDateResult
          .FY = FY
          .SoftwareDate = SoftwareDate
          .FYStartDate = FYStartDate
          .FYEndDate = FYEndDate
        End With
      Catch ex As Exception
        ' do nothing
      End Try
      ' Runs whether or not parsing succeeded. On a parse error the cache stays Nothing, and the
      ' caller gets Nothing.
      _IsProcessing = False
    End If
  End Sub


#Region "APIs Callable throughout the application"
  ''' <summary>
  ''' Opens the stock tracking window on its search control with nothing preselected.
  ''' </summary>
  Public Shared Sub LaunchStockTracking()
    ' A closed form is disposed, so a fresh one is created instead of reusing the dead instance.
    If StockTrackingForm Is Nothing Then
      StockTrackingForm = New frmStockTracking
    ElseIf StockTrackingForm.IsDisposed Then
      StockTrackingForm = New frmStockTracking
    End If
    ' Any error while showing the window is swallowed, so the call returns quietly if the window
    ' cannot be shown.
    Try
      StockTrackingForm.ShowTrackingSearchControl()
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Opens stock tracking for a given stock record. A missing record gets a message box, and
  ''' nothing is opened.
  ''' </summary>
  Public Shared Sub LaunchStockTracking(ByVal stockRec As STOCKRecord)
    If stockRec Is Nothing Then
      MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
      Exit Sub
    End If
    If StockTrackingForm Is Nothing Then
      StockTrackingForm = New frmStockTracking
    ElseIf StockTrackingForm.IsDisposed Then
      StockTrackingForm = New frmStockTracking
    End If
    Try
      StockTrackingForm.ShowTrackingSearchControl(stockRec)
    Catch ex As Exception
    End Try
  End Sub


  ''' <summary>
  ''' Shows raw HTML in the shared browser window, creating or recreating the window first.
  ''' </summary>
  Public Shared Sub LaunchBrowserForm(ByVal html As String)

    If BrowserForm Is Nothing Then
      BrowserForm = New frmBrowser
    ElseIf BrowserForm.IsDisposed Then
      BrowserForm = New frmBrowser
    End If

    Try
      BrowserForm.LoadHTML(html)
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Same as the HTML-only overload, but hands the stock item to the browser window along with the
  ''' markup.
  ''' </summary>
  Public Shared Sub LaunchBrowserForm(ByVal html As String, ByVal stockItem As STOCKRecord)

    If BrowserForm Is Nothing Then
      BrowserForm = New frmBrowser
    ElseIf BrowserForm.IsDisposed Then
      BrowserForm = New frmBrowser
    End If

    Try
      BrowserForm.LoadHTML(stockItem, html)
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Loads a prepared HTML page for a stock item. If loading fails, Show is still called on the
  ''' window; a second failure is swallowed as well.
  ''' </summary>
  Public Shared Sub LaunchBrowserForm(ByVal page As HTMLPage, ByVal stockItem As STOCKRecord)
    If BrowserForm Is Nothing Then
      BrowserForm = New frmBrowser
    ElseIf BrowserForm.IsDisposed Then
      BrowserForm = New frmBrowser
    End If

    Try
      BrowserForm.LoadHTML(stockItem, page)
    Catch ex As Exception
      ' do nothing
      Try
        With BrowserForm
          .Visible = False
          .Show()
        End With
      Catch ex2 As Exception
        ' do nothing
      End Try
    End Try

  End Sub


  ''' <summary>
  ''' Opens stock tracking preset to a warehouse, fiscal year and stock number.
  ''' </summary>
  Public Shared Sub LaunchStockTracking(ByVal wh As String, ByVal fy As String, ByVal skNo As String)
    If StockTrackingForm Is Nothing Then
      StockTrackingForm = New frmStockTracking
    ElseIf StockTrackingForm.IsDisposed Then
      StockTrackingForm = New frmStockTracking
    End If
    Try
      StockTrackingForm.ShowTrackingSearchControl(wh, fy, skNo)
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' The sender form is not used. After its own null check this forwards to the single-record
  ''' overload.
  ''' </summary>
  Public Shared Sub LaunchStockTracking(ByVal sender As System.Windows.Forms.Form, ByVal stockRecord As STOCKRecord)
    If stockRecord Is Nothing Then
      MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
      Exit Sub
    End If
    LaunchStockTracking(stockRecord)
  End Sub
  ''' <summary>
  ''' The sender is ignored here, and the main form is always used as the parent.
  ''' </summary>
  Public Shared Sub LaunchStockInspect(ByVal sender As Object, ByVal stockRecord As STOCKRecord)
    LaunchStockInspect(_mainForm, stockRecord)
  End Sub

  ''' <summary>
  ''' Shows a stock record in its maintenance screen in edit mode, reusing a screen that is already
  ''' open for the same record.
  ''' </summary>
  Public Shared Sub LaunchStockInspect(ByVal sender As System.Windows.Forms.Form, ByVal stockRecord As STOCKRecord)
    If stockRecord Is Nothing Then
      MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
      Exit Sub
    End If
    ' Looks for a maintenance screen already loaded for this record in edit mode, so the same
    ' record does not open in two windows.
    Dim existingForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(stockRecord, DATA_FORM_MODE.EDIT_MODE)
    If Not existingForm Is Nothing Then
      If existingForm.WindowState = FormWindowState.Minimized Then existingForm.WindowState = FormWindowState.Normal
      ' A reused screen is switched to lookup-only, given this record and redrawn before it takes
      ' focus.
      existingForm.LookUpOnly = True
      existingForm.CurrMasterfileRecord = stockRecord
      existingForm.DisplayData()
      existingForm.Focus()
    Else
      ' IIf returns Object, which is converted to Form here. With no sender, the main form becomes
      ' the owner.
      Dim myParent As Form = IIf(sender Is Nothing, _mainForm, sender)
      Dim myForm As New frmStockItemInfo(myParent, CType(stockRecord, MasterfileRecordBase), DATA_FORM_MODE.EDIT_MODE, True)
      myForm.ShowForm(myParent)
    End If
  End Sub


  ''' <summary>
  ''' Asks the FASTAC task whether an unformatted account class is valid for a district and year,
  ''' returning a code that tells which check failed. It shares its result slot with
  ''' ValidateAccountClassPseudoCode.
  ''' </summary>
  Public Shared Function ValidateAccountClassNumber(ByVal dist As String, ByVal year As String, unformattedAcctClassNumber As String) As AcctClassValidationInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As AcctClassValidationInfo = _ValidateAccountClassNumberResult
    ' Seeded as uninitialized so that a timeout or an unreadable reply shows up as
    ' AccountInformationUninitialized rather than as a valid account.
    _ValidateAccountClassNumberResult = New AcctClassValidationInfo(AcctClassValidationInfo.AcctClassValidations.AccountInformationUninitialized)
    _ValidateAccountClassNumberResult.InvalidFieldName = ""

    ' Send message to AcctHost program.
    Dim strMsg As String = dist & year & unformattedAcctClassNumber   ' XX XX XXXXXXXXX
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateAccountClassNumber
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    ' Sent through the shared _MySocketProxy rather than through a socket supplied by the caller.
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, STR_18, "02", "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As AcctClassValidationInfo = _ValidateAccountClassNumberResult
    ' Writes back the slot value saved on entry. The pseudocode request uses the same slot, so
    ' this keeps an outer request of either kind from losing its result to a nested one.
    _ValidateAccountClassNumberResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Reply handler for the account-class check; it acts only on command 18, option 02.
  ''' </summary>
  Private Shared Sub ProcessValidateAccountClassNumber(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    ' Data from Base is sent in
    ' Command = XX, Option = XX
    If MH.strCmd = STR_18 And MH.strOption = "02" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateAccountClassNumber
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Try
        ' The 19th character (index 18) is one digit, and the minus sign turns it into the
        ' negative enum value: "4" becomes -4, AccountNotOnFileNoSuch, and "0" stays 0,
        ' AccountValid. A reply shorter than 19 characters throws here and leaves the seeded
        ' uninitialized code.
        _ValidateAccountClassNumberResult.Parse("-" & strInfo.Substring(18, 1))
        If _ValidateAccountClassNumberResult.Info = AcctClassValidationInfo.AcctClassValidations.AccountNotOnFileNoSuch Then
          ' find out which field is causing the issue
          Dim fldOrdNum As String = strInfo.Substring(0, 9).Trim()
          ' For the not-on-file-no-such case, the first nine characters carry the ordinal of the
          ' account field at fault; a non-numeric value leaves the field name empty.
          If IsNumeric(fldOrdNum) Then
            ' The ordinal indexes _dtM_Field_Master directly, and column 1 is FieldName. Row 0 is
            ' the blank row added by InitializeFieldMasterDataTable, so ordinal 1 lands on the
            ' first real field. An ordinal past the last row throws and is suppressed, leaving the
            ' name empty.
            _ValidateAccountClassNumberResult.InvalidFieldName = _dtM_Field_Master.Rows(CInt(fldOrdNum)).ItemArray(1).ToString()
          End If
        End If
      Catch ex As Exception
        ' suppress error
      Finally
        ' Cleared in Finally so the caller's wait ends even when parsing fails.
        _IsProcessing = False
      End Try
    End If
  End Sub

#Region " Account Pseudocode Resolver "
  ''' <summary>
  ''' Resolves an account pseudocode into a real account class through command 18, option 03. On
  ''' success the result is AccountValid with the class in ResolvedAccountClassFromPseudoCode;
  ''' otherwise the seeded AccountPseudoCodeNotDefined is returned.
  ''' </summary>
  Public Shared Function ValidateAccountClassPseudoCode(ByVal dist As String, ByVal year As String, unformattedAcctClassNumber As String) As AcctClassValidationInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As AcctClassValidationInfo = _ValidateAccountClassNumberResult

    ' Seeded as not defined, which is what the caller sees on a status 04 reply, an empty resolved
    ' value or a timeout.
    _ValidateAccountClassNumberResult = New AcctClassValidationInfo(AcctClassValidationInfo.AcctClassValidations.AccountPseudoCodeNotDefined)
    ' Set to an empty string because the structure constructor leaves this field Nothing.
    _ValidateAccountClassNumberResult.ResolvedAccountClassFromPseudoCode = String.Empty
    ' Send message to AcctHost program.
    Dim strMsg As String = dist & year & unformattedAcctClassNumber   ' XX XX XXXXXXXXX
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateAccountClassPseudoCode
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, STR_18, "03", "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As AcctClassValidationInfo = _ValidateAccountClassNumberResult
    _ValidateAccountClassNumberResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Reply handler for the pseudocode request; it acts only on command 18, option 03.
  ''' </summary>
  Private Shared Sub ProcessValidateAccountClassPseudoCode(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    ' Data from Base is sent in
    ' Command = XX, Option = XX
    If MH.strCmd = STR_18 And MH.strOption = "03" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateAccountClassPseudoCode
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Try
        ' Status 04 means there was no resolution, so the seeded not-defined result is kept.
        If MH.strStatus <> STR_04 Then
          ' Padding to 100 characters keeps the Substring calls below from throwing on a short
          ' reply; a reply with nothing past the offset gives an empty string.
          strInfo = CoreRoutines.GetFixedLengthString(strInfo, 100, " "c, True)
          Dim acctPsuedocode As String = String.Empty
          ' The resolved class starts at index 27 when __IsQDBI is set and at index 24 otherwise,
          ' and runs to the end of the padded reply before trimming.
          If __IsQDBI Then
            acctPsuedocode = Trim(strInfo.Substring(27))
          Else
            acctPsuedocode = Trim(strInfo.Substring(24))
          End If
          If Not String.IsNullOrEmpty(acctPsuedocode) Then
            ' A new structure replaces the seeded one, so the caller gets AccountValid together
            ' with the resolved class.
            _ValidateAccountClassNumberResult = New AcctClassValidationInfo(AcctClassValidationInfo.AcctClassValidations.AccountValid)
            _ValidateAccountClassNumberResult.ResolvedAccountClassFromPseudoCode = acctPsuedocode
          End If
        End If
      Catch ex As Exception
        ' suppress error
      Finally
        _IsProcessing = False
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Ensures that an account class passed for AP/PURCH processing is of the right length
  ''' </summary>
  ''' <param name="acct"></param>
  ''' <returns></returns>
  Public Shared Function IsAccountClassOfRightLength(ByVal acct As String) As Boolean
    ' Compares the untrimmed length with the district's account-class length, so trailing spaces
    ' count. With AcctclassLen 9, "123456789" and "12345678 " both pass and "1234" fails; an empty
    ' or all-blank value fails before the district is read.
    Dim validLen As Boolean = False
    If String.IsNullOrEmpty(Trim(acct)) Then
      Return validLen
    End If
    Dim acctClassLen As Integer = __GlobalDistrict.Value.AcctclassLen
    validLen = (acct.Length = acctClassLen)
    Return validLen
  End Function
#End Region
  'Returns no so much value as errorMessage property of the object
  Friend Shared Function GetAdditionalAcctClassValidationInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As AdditionalAcctClassValidationRequestBuffer) As AdditionalAcctClassValidationInfo
    ' Asks FASTAC (command 10, option 06) for the additional AP/PURCH account-class checks. Status
    ' 03 gives Success True; status 04 gives Success False with the server's text in ErrorMessage;
    ' any other outcome, including a timeout, returns Nothing.
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As AdditionalAcctClassValidationInfo = _GetAdditionalAcctClassValidationInfoResult

    Dim strMsg$ = Spec.ToString()

    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    ' SuppressStatus is switched on here and is not switched back in this routine.
    _SCB.SuppressStatus = True

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAdditionalAcctClassValidationInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Nothing is what the caller gets if the reply carries neither status 03 nor status 04.
    _GetAdditionalAcctClassValidationInfoResult = Nothing

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    ' Sent through the caller's socket, while the handlers still listen on the shared _SCB.
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "10", "06", "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As AdditionalAcctClassValidationInfo = _GetAdditionalAcctClassValidationInfoResult
    _GetAdditionalAcctClassValidationInfoResult = waitingResult
    Return result

  End Function

  ''' <summary>
  ''' Reply handler for the additional account-class check; it acts only on command 10, option 06.
  ''' </summary>
  Private Shared Sub ProcessGetAdditionalAcctClassValidationInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = STR_10 And MH.strOption = "06" Then

      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAdditionalAcctClassValidationInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Try
        Select Case MH.strStatus
          Case STR_03     ' 03
            _GetAdditionalAcctClassValidationInfoResult = New AdditionalAcctClassValidationInfo(Nothing, True)

            ' indicate success
            _GetAdditionalAcctClassValidationInfoResult.Success = True
            _IsProcessing = False
          Case STR_04     ' 04

            ' NULL keeps getting carried over
            If InStr(strInfo, ChrW(0)) > 0 Then
              ' NUL characters are turned into spaces so the message can be trimmed and shown.
              strInfo = Replace(strInfo, ChrW(0), " ")
            End If
            _GetAdditionalAcctClassValidationInfoResult = New AdditionalAcctClassValidationInfo(Trim(strInfo), False)

            ' indicate faillure
            _GetAdditionalAcctClassValidationInfoResult.Success = False
            ' Overwrites the trimmed text given to the constructor with the untrimmed reply, so
            ' ErrorMessage keeps any trailing spaces.
            _GetAdditionalAcctClassValidationInfoResult.ErrorMessage = strInfo

            _IsProcessing = False

        End Select
      Catch ex As Exception
        ' Suppress error
        ' Just pass through.
      Finally
        ' Also clears the flag for statuses other than 03 and 04, for which the slot stays
        ' Nothing.
        _IsProcessing = False
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Sends many budget-check buffers in one multi-packet exchange and gets back one result per
  ''' account class. The Spec has already merged lines that share an account, so each account is
  ''' checked once against its summed amount.
  ''' </summary>
  Public Shared Function PerformBudgetCheckConsolidated(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As BudgetCheckConsolidatedRequestBuffer, Optional ByVal lineNumber As Integer = 0) As BudgetCheckResultInfoConsolidated
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    Dim strMsg$ = Spec.ToString()
    ' This check comes after the wait but before the flag is set: an empty request returns
    ' Nothing, sends nothing and leaves the flag untouched.
    If String.IsNullOrEmpty(Trim(strMsg)) Then
      Return Nothing
    End If

    _IsProcessing = True
    Dim waitingResult As BudgetCheckResultInfoConsolidated = _PerformBudgetCheckConsolidatedResult
    ' Seeded with the hard-or-soft flag so that every per-account result parsed later applies the
    ' same rule to status code SE.
    _PerformBudgetCheckConsolidatedResult = New BudgetCheckResultInfoConsolidated(Spec.HardOrSoftErrorFlag)
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPerformBudgetCheckConsolidated
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    ' The opening packet has status 01, a record size of 0 and a record count of 1, and carries no
    ' message body.
    Dim callInfo As New ServerCommandInfo(taskInfo, "03", "04", "01", "Y", "")
    '  Format: 0000: # of records (4) and RecordSize (4)  ' remember to update the value of recordSize!!!
    Dim nRecordSize As Integer = 0
    ' Both header counts are sent as four-digit numeric strings.
    callInfo.RecordSize = GetFormattedNumericValue(nRecordSize.ToString(), Nothing, 4)
    nRecordSize = 1
    callInfo.NumberOfRecords = GetFormattedNumericValue(nRecordSize.ToString(), Nothing, 4)

    callInfo.Message = String.Empty
    SearchSocket.SendCommand(taskInfo, callInfo)

    ' The request string is cut into pieces of at most 7000 characters, and each piece goes out as
    ' its own status 02 packet.
    Dim vecStrMsgs As String() = SplitStringIntoFixedSizeStringArray(strMsg, 7000)
    nRecordSize = 0
    For Each msg As String In vecStrMsgs
      callInfo.CMD = "03"
      callInfo.OPT = "04"
      callInfo.Status = "02"

      ' Each piece carries its own length as the record size and the number of 82-character
      ' request buffers it spans, rounded up: 246 characters give a size of 246 and 3 records, and
      ' a full 7000-character piece gives 86.
      callInfo.RecordSize = GetFormattedNumericValue(msg.Length, Nothing, 4)
      Try
        callInfo.NumberOfRecords = GetFormattedNumericValue(Math.Ceiling(msg.Length / BudgetCheckRequestBuffer.SIZE), Nothing, 4)
      Catch exNoRecords As Exception
        'Suppress error here
      End Try
      callInfo.Message = msg
      SearchSocket.SendCommand(taskInfo, callInfo)
    Next

    ' A closing status 03 packet with an empty body marks the end of the pieces; only after it
    ' does the wait begin.
    callInfo.CMD = "03"
    callInfo.OPT = "04"
    callInfo.Status = "03"
    callInfo.Message = String.Empty
    SearchSocket.SendCommand(taskInfo, callInfo)
    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop
    Dim result As BudgetCheckResultInfoConsolidated = _PerformBudgetCheckConsolidatedResult
    _PerformBudgetCheckConsolidatedResult = waitingResult
    Return result
  End Function


  ''' <summary>
  ''' Reply handler for the consolidated check; it acts on command 03, option 04.
  ''' </summary>
  Private Shared Sub ProcessPerformBudgetCheckConsolidated(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "03" And MH.strOption = "04" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPerformBudgetCheckConsolidated
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      ' On status 03 the full result set is read from the records _SCB collected, not from the
      ' last packet alone.
      If MH.strStatus = "03" Then
        Dim items As String() = _SCB.Records
        If items IsNot Nothing Then
          Try
            _PerformBudgetCheckConsolidatedResult.ParseMultiple(items, MH.strStatus)
          Catch ex As Exception

          End Try
        End If
      Else
        ' Any other status marks the whole check as failed with the server's text, and AreAllValid
        ' and ToString then report that text instead of per-account results.
        With _PerformBudgetCheckConsolidatedResult
          .CheckErrorOccurred = True
          .CheckErrorMessage = Trim(strInfo)
        End With
      End If
      _IsProcessing = False
    End If
  End Sub


  ''' <summary>
  ''' Checks one budget buffer against the account's budget through command 03, option 01 and
  ''' returns the result parsed from the single reply.
  ''' </summary>
  Public Shared Function PerformBudgetCheck(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As BudgetCheckRequestBuffer, Optional ByVal lineNumber As Integer = 0) As BudgetCheckResultInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As BudgetCheckResultInfo = _PerformBudgetCheckResult
    ' Seeded with the caller's hard-or-soft flag, which Parse later uses for status code SE.
    _PerformBudgetCheckResult = New BudgetCheckResultInfo(Spec.HardOrSoftErrorFlag)
    Dim strMsg$ = Spec.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPerformBudgetCheck
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    Dim svrCmdInfo As New ServerCommandInfo(taskInfo, "03", "01", "00", "Y", strMsg)
    svrCmdInfo.MessParm_4_2 = Format(lineNumber, "00")
    ' Sent through _MySocketProxy; the SearchSocket argument is not used by this routine.
    _MySocketProxy.SendCommand(taskInfo, svrCmdInfo)

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As BudgetCheckResultInfo = _PerformBudgetCheckResult
    _PerformBudgetCheckResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the single budget check; it acts only on command 03, option 01.
  ''' </summary>
  Private Shared Sub ProcessPerformBudgetCheck(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "03" And MH.strOption = "01" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPerformBudgetCheck
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case strInfo
        Case Else
          ' The Select Case has only Case Else, so this always runs. Padding to the 159-character
          ' result size lets the fixed Mid offsets in Parse find every field.
          strInfo = CoreRoutines.GetFixedLengthString(strInfo, BudgetCheckResultInfo.SIZE, " "c, True)
          Try
            _PerformBudgetCheckResult.Parse(strInfo, MH.strStatus)
          Catch ex As Exception

          End Try
      End Select
      _IsProcessing = False
    End If
  End Sub


  ''' <summary>
  ''' Fetches an account's balance through command 03, option 02, reusing the budget-check buffer as
  ''' the request. A timeout returns the seeded object with a Nothing class and a zero balance.
  ''' </summary>
  Public Shared Function GetAccountBalance(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As BudgetCheckRequestBuffer) As AccountBalanceInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As AccountBalanceInfo = _GetAccountBalanceResult

    _GetAccountBalanceResult = New AccountBalanceInfo

    Dim strMsg$ = Spec.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()


    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAccountBalance
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    ' This request goes out with status 03 in its header, where most requests here use 00.
    Dim callInfo As New ServerCommandInfo(taskInfo, "03", "02", "03", "Y", strMsg)

    _MySocketProxy.SendCommand(taskInfo, callInfo)
    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop
    Dim result As AccountBalanceInfo = _GetAccountBalanceResult
    _GetAccountBalanceResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the balance request; it acts only on command 03, option 02.
  ''' </summary>
  Private Shared Sub ProcessGetAccountBalance(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "03" And MH.strOption = "02" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAccountBalance
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

      Select Case strInfo
        Case Else
          ' Padding to 62 characters lets Parse accept any non-blank reply and read the
          ' 50-character class and the 12-character amount.
          strInfo = CoreRoutines.GetFixedLengthString(strInfo, AccountBalanceInfo.SIZE, " "c, True)
          Try
            _GetAccountBalanceResult.Parse(strInfo)
          Catch ex As Exception

          End Try
      End Select
      _IsProcessing = False
    End If
  End Sub

  ''' <summary>
  ''' Asks the server to work out a new running total and balance after a payment, through command
  ''' 03, option 03. A timeout returns the seeded object with both amounts zero, which reads as not
  ''' overdrawn.
  ''' </summary>
  Public Shared Function GetBalanceCheckResult(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As BalanceCheckRequestBuffer) As BalanceCheckResultInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As BalanceCheckResultInfo = _GetBalanceCheckResult

    _GetBalanceCheckResult = New BalanceCheckResultInfo

    Dim strMsg$ = Spec.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()


    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBalanceCheckResult
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    Dim callInfo As New ServerCommandInfo(taskInfo, "03", "03", "00", "Y", strMsg)

    _MySocketProxy.SendCommand(taskInfo, callInfo)
    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop
    Dim result As BalanceCheckResultInfo = _GetBalanceCheckResult
    _GetBalanceCheckResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the balance check; it acts only on command 03, option 03.
  ''' </summary>
  Private Shared Sub ProcessGetBalanceCheckResult(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "03" And MH.strOption = "03" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBalanceCheckResult
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

      Select Case strInfo
        Case Else
          ' Padding to 24 characters means any non-blank reply meets the length test in Parse.
          strInfo = CoreRoutines.GetFixedLengthString(strInfo, BalanceCheckResultInfo.SIZE, " "c, True)
          Try
            _GetBalanceCheckResult.Parse(strInfo)
          Catch ex As Exception

          End Try
      End Select
      _IsProcessing = False
    End If
  End Sub

  ''' <summary>
  ''' Checks, without calling the server, that the object part of an account class falls within one
  ''' of the three object ranges on a warehouse-site record. Returns True when some range holds it
  ''' or no range is set; otherwise writes a message to opErrMessage and returns False.
  ''' </summary>
  Public Shared Function ValidateAccountClassObjectRange(ByVal distRec As MasterFiles.GLDSYS.DISTRICT, ByVal whSiteRec As MasterfileBroker.WHOUSE_SITERecord, ByVal accountClass As String, ByRef opErrMessage As String) As Boolean


    ' The object part is cut out using the passed district record, while its position, length and
    ' type below come from the global district.
    Dim acctObj As String = GetObjectPartOfAccountClass(accountClass, distRec)
    Dim wSRec As STRSYS.WHOUSE_SITE = whSiteRec.Value
    Dim wsPassed As Boolean = True
    Dim whSiteRecObjectActive As Boolean = False


    ' ObjectLoc is 1-based, hence the minus one when indexing the field length and type arrays.
    Dim objLoc As Integer = __GlobalDistrict.Value.ObjectLoc
    Dim objLen As Integer = __GlobalDistrict.Value.AcFieldLen(objLoc - 1)
    ' Type "A" means the object is compared as text; any other type is compared as an integer.
    Dim isObjAlpha As Boolean = (__GlobalDistrict.Value.AcFieldType(objLoc - 1) = "A")
    Try
      ' Three from/to slots are tried in turn, and the first one that holds the object ends the
      ' check with True.
      For i As Integer = 0 To 2
        ' Each bound is brought to eight characters and then its rightmost objLen characters are
        ' kept, so it has the same width as the object part.
        Dim acctFr As String = Right(CoreRoutines.GetFixedLengthString(wSRec.FrObject(i), 8, " "c, Not isObjAlpha), objLen)
        Dim lastNumAcctFr As Integer = 0
        Dim acctTo As String = Right(CoreRoutines.GetFixedLengthString(wSRec.ToObject(i), 8, " "c, Not isObjAlpha), objLen)
        Dim lastNumAcctTo As Integer = 0
        ' A slot with a blank From is unused and skipped.
        If Not String.IsNullOrEmpty(Trim(acctFr)) Then
          ' A blank To turns the slot into a single value; From "4500" alone allows only 4500.
          If String.IsNullOrEmpty(Trim(acctTo)) Then
            acctTo = acctFr
          End If
          ' Set for every slot with a From value, and decides whether failing every slot counts as
          ' an error.
          whSiteRecObjectActive = True
          If isObjAlpha Then
            ' Ordinal text comparison: with From "AB" and To "AZ", object "AM" passes and "BA"
            ' fails.
            wsPassed = (String.Compare(acctFr, acctObj) <= 0 AndAlso String.Compare(acctTo, acctObj) >= 0)
          Else
            Dim lastNumAcct As Integer = 0
            ' Values that are not numbers stay 0 after TryParse.
            Integer.TryParse(acctObj, lastNumAcct)
            Integer.TryParse(Trim(acctFr), lastNumAcctFr)
            Integer.TryParse(Trim(acctTo), lastNumAcctTo)
            ' A slot whose bounds both come out as 0 is skipped rather than treated as the range 0
            ' to 0.
            If lastNumAcctFr = 0 AndAlso lastNumAcctTo = 0 Then
              Continue For
            End If
            ' With ranges 1000-1999 and 4000-4999 and object 4520, the first slot fails, the
            ' second passes and the method returns True.
            wsPassed = IsIntegerInRange(lastNumAcctFr, lastNumAcctTo, lastNumAcct)
          End If
          If wsPassed Then
            Return wsPassed
          End If
        End If
      Next
    Catch ex As Exception
      ' do nothing
    End Try
    ' Reached when no slot held the object, or when an exception ended the loop early; the message
    ' is set only if at least one slot was in use.
    If whSiteRecObjectActive Then
      opErrMessage = "The object component of the account (" & acctObj & ") is beyond the permitted ranges specified in warehouse-site record" : Return False
    End If

    ' No ranges set on the warehouse-site record means no object restriction.
    Return True
  End Function

  ''' <summary>
  ''' Checks a GL offset object and subobject for a district and year through FASTAC command 02,
  ''' option 01. Status 03 gives IsValid True; status 04 gives False with the server's text; any
  ''' other outcome, including a timeout, returns the seeded invalid result with no description.
  ''' </summary>
  Public Shared Function ValidateGLOffsetObject(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As ValidateGLOffsetRequestBuffer) As GLOffsetObjectValidationInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As GLOffsetObjectValidationInfo = _ValidateGLOffsetObjectResult
    _ValidateGLOffsetObjectResult = New GLOffsetObjectValidationInfo(False, Nothing)
    Dim strMsg$ = Spec.ToString()

    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateGLOffsetObject
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTAC", "GENERAL")
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "02", "01", "00", "Y", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As GLOffsetObjectValidationInfo = _ValidateGLOffsetObjectResult
    _ValidateGLOffsetObjectResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Reply handler for the GL offset check; it acts only on command 02, option 01.
  ''' </summary>
  Private Shared Sub ProcessValidateGLOffsetObject(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "02" And MH.strOption = "01" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateGLOffsetObject
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus

        Case STR_03     ' Found
          _ValidateGLOffsetObjectResult = New GLOffsetObjectValidationInfo(True, Nothing)

        Case STR_04     ' Not Found
          ' The server's text is trimmed before it is stored as the description.
          _ValidateGLOffsetObjectResult = New GLOffsetObjectValidationInfo(False, Trim(strInfo))

      End Select
      _IsProcessing = False
    End If
  End Sub


  ''' <summary>
  ''' Asks the FASTSTK task (command 04, option 12) whether the user may work with a stock item in a
  ''' warehouse, year and site. The result is valid only when the server answers status 03 with
  ''' exactly "Y".
  ''' </summary>
  Public Shared Function ValidateStockSecurity(ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As ValidateStockSecurityRequestBuffer) As StockSecurityValidationInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As StockSecurityValidationInfo = _ValidateStockSecurityResult
    _ValidateStockSecurityResult = New StockSecurityValidationInfo(False, Nothing)
    Dim strMsg$ = Spec.ToString()

    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateStockSecurity
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTSTK", "GENERAL")
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "04", "12", "00", "Y", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As StockSecurityValidationInfo = _ValidateStockSecurityResult
    _ValidateStockSecurityResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Reply handler for the stock security check; it acts only on command 04, option 12.
  ''' </summary>
  Private Shared Sub ProcessValidateStockSecurity(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "04" And MH.strOption = "12" Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateStockSecurity
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus

        Case STR_03     ' Found
          ' Exact comparison: "Y" passes, while "N", "y" or a padded "Y " does not.
          Dim found As Boolean = strInfo = "Y"
          _ValidateStockSecurityResult = New StockSecurityValidationInfo(found, Nothing)

        Case STR_04     ' Not Found
          _ValidateStockSecurityResult = New StockSecurityValidationInfo(False, Trim(strInfo))

      End Select
      _IsProcessing = False
    End If
  End Sub
  ''' <summary>
  ''' Fetches every district record from the GLD WARR task (command 10, option 05) and returns them
  ''' keyed by district number followed by fiscal year. A not-found reply, an empty reply or a
  ''' timeout returns an empty dictionary, not Nothing.
  ''' </summary>
  Public Shared Function GetGLDSYSDistrictsDictionary(ByRef SearchSocket As TELTANORSocketProxy) As Dictionary(Of String, GLDSYSDistrict)
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As Dictionary(Of String, GLDSYSDistrict) = _GetGLDSYSDistrictsDictionaryResult

    Dim strMsg$ = ""
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Seeded empty so every failure path still hands the caller a usable dictionary.
    _GetGLDSYSDistrictsDictionaryResult = New Dictionary(Of String, GLDSYSDistrict)

    Dim taskInfo As New ServerTaskInfo("GLD", "WARR", "GENERAL")
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "10", "05", "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As Dictionary(Of String, GLDSYSDistrict) = _GetGLDSYSDistrictsDictionaryResult
    _GetGLDSYSDistrictsDictionaryResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the district list; it acts only on command 10, option 05.
  ''' </summary>
  Private Shared Sub ProcessGetGLDSYSDistrictsDictionary(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "10" And MH.strOption = "05" Then
      Try
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Select Case MH.strStatus
          Case STR_03
            Dim nRecsReceived As Integer = 0
            Dim records As String() = _SCB.Records
            ' No records, or a first record that is Nothing, ends the handler and leaves the empty
            ' dictionary; Finally still runs on Exit Sub.
            If records Is Nothing Then
              _IsProcessing = False
              Exit Sub
            ElseIf records(LBound(records)) Is Nothing Then
              _IsProcessing = False
              Exit Sub
            Else
              nRecsReceived = records.Length
            End If

            ' The collected packets are cut into records of GLDSYSDistrict.SIZE: a three-character
            ' district, a four-character FY, then the district record itself.
            Dim splitRecords() As String = EntryPoint.SplitRecords(records, GLDSYSDistrict.SIZE)

            _GetGLDSYSDistrictsDictionaryResult = New Dictionary(Of String, GLDSYSDistrict)
            For ctr As Integer = 0 To splitRecords.Length - 1
              Dim distrRwInfo As GLDSYSDistrict = GLDSYSDistrict.Parse(splitRecords(ctr))
              ' The key is the two fields joined, so district 001 with year CCYY is stored under
              ' "001CCYY".
              Dim key As String = distrRwInfo.DistNo & distrRwInfo.FY
              ' A repeated key makes Add throw; the error is suppressed, and the dictionary keeps
              ' the records added before it.
              _GetGLDSYSDistrictsDictionaryResult.Add(key, distrRwInfo)
            Next
            _IsProcessing = False

          Case STR_04

            _IsProcessing = False

        End Select
      Catch ex As Exception
        ' Suppress error
        ' Just pass through.
      Finally
        _IsProcessing = False
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Fetches one district record for a district number and fiscal year through FASTCM command 05,
  ''' option 01. A not-found reply returns Nothing; an empty reply or a timeout returns an object
  ''' that holds only the requested number and year with a default record value.
  ''' </summary>
  Public Shared Function GetGLDSYSDistrict(ByRef SearchSocket As TELTANORSocketProxy, distNo As String, fy As String) As GLDSYSDistrict
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As GLDSYSDistrict = _GetGLDSYSDistrictResult

    Dim strMsg$ = distNo & fy
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Filled with the request keys in advance, because the reply below supplies only the record
    ' body.
    _GetGLDSYSDistrictResult = New GLDSYSDistrict
    With _GetGLDSYSDistrictResult
      .DistNo = distNo
      .FY = fy
    End With

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTCM", "GENERAL")
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "05", "01", "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As GLDSYSDistrict = _GetGLDSYSDistrictResult
    _GetGLDSYSDistrictResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the single district; it acts only on command 05, option 01.
  ''' </summary>
  Private Shared Sub ProcessGetGLDSYSDistrict(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = "05" And MH.strOption = "01" Then
      Try
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Select Case MH.strStatus
          Case STR_03
            Dim nRecsReceived As Integer = 0
            Dim records As String() = _SCB.Records
            If records Is Nothing Then
              _IsProcessing = False
              Exit Sub
            ElseIf records(LBound(records)) Is Nothing Then
              _IsProcessing = False
              Exit Sub
            Else
              nRecsReceived = records.Length
            End If

            ' Unlike the list reply, this one has no district and year prefix, so it is cut by
            ' DLLRECSIZE and only the first record is used.
            Dim splitRecords() As String = EntryPoint.SplitRecords(records, GLDSYSDistrict.DLLRECSIZE)

            With _GetGLDSYSDistrictResult
              ' The record body is decoded according to the proxy's server data type.
              .Value = .Value.FromString(splitRecords(0), _MySocketProxy.ServerDataType)
            End With
            _IsProcessing = False

          Case STR_04

            ' Nothing here is what InitializeGlobalDistrict reports as a failure.
            _GetGLDSYSDistrictResult = Nothing
            _IsProcessing = False

        End Select
      Catch ex As Exception
        ' Suppress error
        ' Just pass through.
      Finally
        _IsProcessing = False
      End Try

    End If
  End Sub
#End Region

#Region " Functions to initialize Global Data "
  ''' <summary>
  ''' Loads the user's district record into __GlobalDistrict and, when it exists, builds the
  ''' field-master table used to name the field at fault in account checks.
  ''' </summary>
  Public Shared Function InitializeGlobalDistrict() As Boolean
    ' The district number is formatted to three digits and the year to its full form before the
    ' request.
    __GlobalDistrict = GetGLDSYSDistrict(_MySocketProxy, GetFormattedNumericValue(UserDiNo, Nothing, 3), GetFullYear(UserYear))
    Dim bOK As Boolean = (Not __GlobalDistrict Is Nothing)
    If bOK Then
      InitializeFieldMasterDataTable()
    End If
    Return bOK
  End Function
  ''' <summary>
  ''' Builds _dtM_Field_Master, whose row order has to match the field ordinals returned by the
  ''' account-class check.
  ''' </summary>
  Private Shared Sub InitializeFieldMasterDataTable()
    ' The field master list comes from the XDS for the user's district.
    Dim fieldMaster As MasterfileRecords = MasterfileBroker.GetMasterfileFromXDS(MasterfileBroker.MasterfileNames.M_FIELD_MASTER, String.Empty, TELTANORClass.UserDiNo)
    Try
      Dim dtFieldMaster As DataTable = _dtM_Field_Master
      dtFieldMaster.Clear()
      dtFieldMaster.Columns.Add("FieldMnemonic", Type.GetType("System.String"))
      dtFieldMaster.Columns.Add("FieldName", Type.GetType("System.String"))
      dtFieldMaster.Columns.Add("Description", Type.GetType("System.String"))
      ' Row 0 is a blank placeholder so that a 1-based field ordinal from the server can index the
      ' rows directly.
      Dim dr As DataRow = dtFieldMaster.NewRow()
      dr("FieldMnemonic") = ""
      dr("FieldName") = ""
      dr("Description") = ""
      dtFieldMaster.Rows.Add(dr)

      If fieldMaster.ContainsStuff Then
        With __GlobalDistrict.Value
          Dim currFieldMaster As TELTANORSystem.Databases.GLDSYS.M_FIELD_MASTER = Nothing
          ' The district defines sixteen account field slots. Each slot with a field id adds one
          ' row, in slot order, for the first field-master entry whose id matches after trimming;
          ' slots with a blank id or no match add no row.
          For ctrfields As Integer = 0 To 15
            If Not String.IsNullOrEmpty(Trim(.AcFieldId(ctrfields))) Then
              For Each fieldEntry As KeyValuePair(Of String, IMasterfileRetriever) In fieldMaster.ContentDictionary
                currFieldMaster = fieldEntry.Value
                If .AcFieldId(ctrfields).Trim() = currFieldMaster.FieldId.Trim() Then
                  dr = dtFieldMaster.NewRow()
                  dr("FieldMnemonic") = currFieldMaster.FieldMnemonic
                  dr("FieldName") = currFieldMaster.FieldName
                  dr("Description") = currFieldMaster.FieldMnemonic & " - " & currFieldMaster.FieldName
                  dtFieldMaster.Rows.Add(dr)
                  ' Stops at the first match, so a field id listed twice in the field master adds
                  ' only one row.
                  Exit For
                End If
              Next
            End If
          Next
        End With
      End If
      ' Only drops the local reference; the shared table keeps its data.
      dtFieldMaster = Nothing
    Catch ex As Exception
      'Do NOTHING>>
    End Try
  End Sub
  ''' <summary>
  ''' Runs the start-up lookups in a fixed order and stops at the first required one that fails,
  ''' after showing a message. Order matters: the site lookup reads the warehouse and FY chosen
  ''' before it.
  ''' </summary>
  Public Shared Function InitializeGlobalParameters(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
#Region " Initialize Warehouse "
    If Not InitializeDefaultWarehouse() Then
      MsgBox("Could not obtain default Warehouse information." & vbCrLf & "The application will now abort", MsgBoxStyle.Critical, "Failed to resolve default warehouse") : Return False
    End If
#End Region

#Region " Initialize FY "
    If Not InitializeDefaultFY() Then
      MsgBox("Could not obtain default FY information." & vbCrLf & "The application will now abort", MsgBoxStyle.Critical, "Failed to resolve default warehouse") : Return False
    End If
#End Region

#Region " Initialize Default Site "
    ' Tell us we will be using SITE.NO = USERSITE
    InitializeDefaultSite()
#End Region

#Region "Initialize GLDSYS.DISTRICT master"
    ' The district loads after the access lists, and a failure here aborts start-up.
    If Not InitializeGlobalDistrict() Then
      MsgBox("Could not obtain GLDSYS.DISTRCT information." & vbCrLf & "The application will now abort", MsgBoxStyle.Critical, "Failed to resolve default warehouse") : Return False
    End If
#End Region

#Region "Initialize Global Software date"
    ' A Nothing software date aborts start-up; otherwise the second call below returns the cached
    ' value without another request.
    If GetSoftwareDate(UserYear) Is Nothing Then
      MsgBox("Could not obtain Global Software Date." & vbCrLf & "The application will now abort", MsgBoxStyle.Critical, "Failed to resolve default warehouse") : Return False
    End If
    __GlobalSoftwareDate = GetSoftwareDate(UserYear).SoftwareDate
#End Region

    Return True
  End Function
  ''' <summary>
  ''' Loads the warehouses the user's district may access into
  ''' __GlobalAccessibleWarehousesDictionary and makes the first one returned the default. Returns
  ''' False when the server returns none.
  ''' </summary>
  Public Shared Function InitializeDefaultWarehouse() As Boolean
    Dim allWarehouses As MasterfileRecordBase() = GetAccessibleWarehouses(_MySocketProxy, New MasterFileBroker.AccessibleWarehouseSiteListRequestParms(UserDiNo), New STRSYS.WAREHOUSE(Nothing))
    ' Cleared first so a repeated call replaces the list instead of adding to it.
    __GlobalAccessibleWarehousesDictionary.Clear()
    If allWarehouses IsNot Nothing AndAlso allWarehouses(0) IsNot Nothing Then
      For Each mRec As MasterfileRecordBase In allWarehouses
        Dim whRecord As New WAREHOUSERecord(mRec.Value)
        ' Duplicate keys are skipped, so the first record for a key wins.
        If Not __GlobalAccessibleWarehousesDictionary.ContainsKey(whRecord.Key) Then
          __GlobalAccessibleWarehousesDictionary.Add(whRecord.Key, whRecord)
        End If
      Next
      ' The first record becomes the default warehouse.
      __GlobalWarehouse = New WAREHOUSERecord(allWarehouses(0).Value)
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Loads accessible fiscal years into __GlobalAccessibleFYDictionary and sets __GlobalFY. It
  ''' always returns True: when the server returns nothing, the user's year becomes the default and
  ''' the dictionary is not touched.
  ''' </summary>
  Public Shared Function InitializeDefaultFY() As Boolean
    Dim allFYs As FiscalYear() = GetAccessibleFY(_MySocketProxy)
    Dim defaultFY As String = UserYear
    If allFYs Is Nothing Then
      __GlobalFY = New FiscalYear(GetFullYear(defaultFY))
      Return True
    End If

    If allFYs(0) Is Nothing Then
      __GlobalFY = New FiscalYear(GetFullYear(defaultFY))
      Return True
    End If
    ' Element 0 is the default year delivered in the status 01 packet, and the other years follow
    ' it.
    __GlobalFY = allFYs(0)
    If allFYs.Length > 0 Then
      For Each fyObject As FiscalYear In allFYs
        Dim fy As String = fyObject.FY
        ' Years already present are kept; unlike the warehouse and site dictionaries, this one is
        ' not cleared first.
        If Not __GlobalAccessibleFYDictionary.ContainsKey(fy) Then
          __GlobalAccessibleFYDictionary.Add(fy, fyObject)
        End If
      Next
    End If
    Return True
  End Function

  ''' <summary>
  ''' Loads accessible sites into __GlobalAccessibleSitesDictionary and picks the default site,
  ''' preferring the user's own site when it can be found. Returns False when no site list comes
  ''' back, a result InitializeGlobalParameters does not check.
  ''' </summary>
  Public Shared Function InitializeDefaultSite() As Boolean
    Dim allSites As MasterfileRecordBase() = GetAccessibleSites(_MySocketProxy, New MasterFileBroker.AccessibleWarehouseSiteListRequestParms(UserDiNo), New STRSYS.SITE(Nothing))
    __GlobalAccessibleSitesDictionary.Clear()
    If allSites IsNot Nothing AndAlso allSites(0) IsNot Nothing Then
      For Each siteMRec As MasterfileRecordBase In allSites
        Dim siteRecord As New SITERecord(siteMRec.Value)
        If Not __GlobalAccessibleSitesDictionary.ContainsKey(siteRecord.Key) Then
          __GlobalAccessibleSitesDictionary.Add(siteRecord.Key, siteRecord)
        End If
      Next
      ' Element 0 is the default site from the status 01 packet.
      __GlobalSite = New SITERecord(allSites(0).Value)

      Try
        Dim normalizedGlobalSiteNo As String = __GlobalSite.No.PadLeft(4, "0")  ' find out if the first one happens to be '****'
        ' Both numbers are left-padded with "0" to four characters before the comparison, so user
        ' site "12" matches "0012"; "****" is already four characters and stays as it is.
        Dim normalizedDBSite As String = UserSite.PadLeft(4, "0")
        If normalizedGlobalSiteNo <> normalizedDBSite Then
          ' When the default differs from the user's site, that site is looked up for the default
          ' warehouse and FY and replaces the default if found; any error keeps the first site.
          Dim siteRec As SITERecord = GetSiteRecord(__GlobalWarehouse.Key, __GlobalFY.FY, normalizedDBSite)
          If Not siteRec Is Nothing Then __GlobalSite = siteRec
        End If
      Catch ex As Exception
        'Do NOTHING>>
      End Try
      Return True
    End If
    Return False

  End Function

#End Region

#Region " Functions to initialize dictionaries for accessible fiscal years/warehouses/sites "
  '''<summary>Client side call to get a list of all accessible warehouses for the specific accessKey</summary>
  '''<param name="SearchSocket">The socket reference through which the call is made</param>
  '''<param name="searchParms">searchParms for which the XDS needs to be run on the server</param>
  Public Shared Function GetAccessibleWarehouses(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As IDataRequestParms, ByVal sampleObjectInstance As IMasterfileRetriever) As MasterfileRecordBase()
    ' Fetches the warehouse records an access key can reach through FASTINIT command 03, option
    ' 01. Returns Nothing when the server sends no records or status 04.
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As MasterfileRecordBase() = _GetAccessibleWarehousesResult

    ' Construct the input argument.
    Dim strMsg$ = searchParms.ToString()

    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAccessibleWarehouses
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' A one-element array built around the caller's sample instance; the handler uses that element
    ' to parse the reply records.
    _GetAccessibleWarehousesResult = New MasterfileRecordBase() {New MasterfileRecordBase(sampleObjectInstance)}

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, STR_03, STR_01, "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As MasterfileRecordBase() = _GetAccessibleWarehousesResult
    _GetAccessibleWarehousesResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the warehouse list; it acts only on command 03, option 01.
  ''' </summary>
  Private Shared Sub ProcessGetAccessibleWarehouses(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = STR_03 And MH.strOption = STR_01 Then
      Try
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAccessibleWarehouses
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Select Case MH.strStatus
          Case STR_03
            Dim nRecsReceived As Integer = 0
            Dim records As String() = _SCB.Records
            ' No records, or a Nothing first record, yields Nothing.
            If records Is Nothing Then
              _GetAccessibleWarehousesResult = Nothing
              _IsProcessing = False
              Exit Sub
            ElseIf records(LBound(records)) Is Nothing Then
              _GetAccessibleWarehousesResult = Nothing
              _IsProcessing = False
              Exit Sub
            Else
              nRecsReceived = records.Length
            End If

            ' The sample element parses all collected packets, and the array it returns replaces
            ' the seed.
            _GetAccessibleWarehousesResult = _GetAccessibleWarehousesResult(0).ParseMultiple(records)

            _IsProcessing = False

          Case STR_04

            _GetAccessibleWarehousesResult = Nothing
            _IsProcessing = False

        End Select
      Catch ex As Exception
        ' Suppress error
        ' Just pass through.
      Finally
        _IsProcessing = False
      End Try
    End If

  End Sub
  '''<summary>Gets a list of all accessible FY, in one go</summary>
  Public Shared Function GetAccessibleFY(ByRef SearchSocket As TELTANORSocketProxy) As FiscalYear()
    ' Fetches the fiscal years the user can access, streamed over several packets, with the user's
    ' full year as the message. Element 0 is the default year; a status 04 reply, or a timeout
    ' before any packet, returns Nothing.
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As MasterFileBroker.FiscalYear() = _GetAccessibleFYResult

    Dim strMsg$ = GetFullYear(UserYear)
    ' Caching is off and the handler hooks NotifyProcessCommand instead of NotifyReceiveComplete,
    ' so it sees each packet as it arrives and builds the array itself.
    _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetGetAccessibleFY
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Starts empty; the status 01 packet creates element 0.
    _GetAccessibleFYResult = Nothing
    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, STR_03, STR_02, "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As MasterFileBroker.FiscalYear() = _GetAccessibleFYResult
    _GetAccessibleFYResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Status 01 carries the default FY and starts a one-element array. Status 02 carries the rest
  ''' as back-to-back 4-character years. Status 03 ends the list, and 04 ends it with Nothing. The
  ''' handlers stay attached through 01 and 02 and are removed on any other status.
  ''' </summary>
  Private Shared Sub ProcessGetGetAccessibleFY(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    If MH.strCmd = STR_03 And MH.strOption = STR_02 Then
      Try
        Select Case MH.strStatus
          Case STR_01
            ' ReDim Preserve to one element creates the array if needed and keeps only the default
            ' slot.
            ReDim Preserve _GetAccessibleFYResult(0)
            _GetAccessibleFYResult(0) = New FiscalYear(strInfo)
          Case STR_02
            Try
              ' A blank year list becomes the single year "0000", which IsFYAccessible treats as
              ' access to every year.
              If String.IsNullOrEmpty(Trim(strInfo)) Then
                strInfo = "0000"
              End If
              ' The body is cut into 4-character years.
              Dim fyRecs() As String = EntryPoint.SplitRecords(New String() {strInfo}, 4)
              Dim CtrFyrecs As Integer = fyRecs.Length
              ' Each status 02 packet stores its years from index 1, after the default.
              Dim currIdx As Integer = 1
              For ctr As Integer = 0 To CtrFyrecs - 1
                If Not String.IsNullOrEmpty(Trim(fyRecs(ctr))) Then
                  Dim fyObj As New FiscalYear(fyRecs(ctr))
                  Try
                    ' A year equal to the default is skipped so it is not listed twice; if the
                    ' comparison throws, for example when no default arrived, the year is kept. A
                    ' body of three years, one of them the default, gives the default followed by
                    ' the other two in body order.
                    If _GetAccessibleFYResult(0) = fyObj Then Continue For
                  Catch ex As Exception
                    ' suppress error
                  End Try
                  ' The array grows by one slot for each kept year.
                  ReDim Preserve _GetAccessibleFYResult(currIdx)
                  _GetAccessibleFYResult(currIdx) = New FiscalYear(fyRecs(ctr))
                  currIdx += 1
                End If
              Next
            Catch ex As Exception
              ' suppress error
            End Try
          Case STR_03
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetGetAccessibleFY
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
          Case STR_04
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetGetAccessibleFY
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _GetAccessibleFYResult = Nothing
            _IsProcessing = False
          Case Else
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetGetAccessibleFY
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
        End Select
      Catch ex As Exception
        ' Suppress error
        ' Just pass through.
      End Try
    End If
  End Sub

  '''<summary>Client side call to get a list of all accessible sites for the specific accessKey</summary>
  '''<param name="SearchSocket">The socket reference through which the call is made</param>
  '''<param name="searchParms">searchParms for which the XDS needs to be run on the server</param>
  Public Shared Function GetAccessibleSites(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As IDataRequestParms, ByVal sampleObjectInstance As IMasterfileRetriever) As MasterfileRecordBase()
    ' Fetches the sites an access key can reach through FASTINIT command 03, option 03, streamed
    ' over several packets. Element 0 is the default site, and the rest follow it.
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As MasterfileRecordBase() = _GetAccessibleSitesResult
    ' Construct the input argument.
    Dim strMsg$ = searchParms.ToString()

    ' As with fiscal years, caching is off and the handler hooks NotifyProcessCommand to assemble
    ' the array packet by packet.
    _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True

    AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Seeded with one element built from the sample instance, which the handler uses to parse each
    ' packet.
    _GetAccessibleSitesResult = New MasterfileRecordBase() {New MasterfileRecordBase(sampleObjectInstance)}

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
    SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, STR_03, STR_03, "00", "N", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As MasterfileRecordBase() = _GetAccessibleSitesResult
    _GetAccessibleSitesResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Attached to NotifyProcessCommand with caching off, so it runs for every packet as it arrives
  ''' until a status other than 01 or 02 detaches it. It tests only the status. Status 01 replaces
  ''' element 0 with the parsed default site. Status 02 parses the packet body and stores its
  ''' records from index 1 on, after the default. Status 03 ends the list, and 04 ends it with
  ''' Nothing.
  ''' </summary>
  Private Shared Sub ProcessGetAccessibleSites(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try

      Select Case MH.strStatus
        Case STR_01
          ReDim Preserve _GetAccessibleSitesResult(0)
          _GetAccessibleSitesResult(0) = _GetAccessibleSitesResult(0).Parse(strInfo)
        Case STR_02
          Try
            Dim records() As String = New String() {strInfo}
            ' Each status 02 packet is parsed on its own, with element 0 as the parser.
            Dim parsedRecords() As MasterfileRecordBase = _GetAccessibleSitesResult(0).ParseMultiple(records)
            ' A Nothing parse detaches the handlers and clears the flag; the index into it just
            ' below then throws, and the inner catch ends the packet.
            If parsedRecords Is Nothing Then
              Try
                RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                _IsProcessing = False
              Catch ex As Exception
                ' suppress error
              End Try
            End If
            If parsedRecords(0) Is Nothing Then
              Try
                RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                _IsProcessing = False
              Catch ex As Exception
                ' suppress error
              End Try
            End If

            Dim currIndex As Integer = 0

            ' Resized to hold the default plus this packet's records: three parsed records give
            ' four elements, with indices 1 to 3 receiving them.
            ReDim Preserve _GetAccessibleSitesResult(parsedRecords.Length)

            currIndex = 0
            For Each pr As MasterfileRecordBase In parsedRecords
              currIndex += 1
              _GetAccessibleSitesResult(currIndex) = pr
            Next

          Catch ex As Exception
            ' suppress error
          End Try
        Case STR_03 ' like a master record terminator
          If _GetAccessibleSitesResult IsNot Nothing Then
            ' If the list ended with only the default, a synthetic site "****" is appended;
            ' InitializeDefaultSite puts it in the dictionary, where IsSiteAccessible reads "****"
            ' as access to every site.
            If _GetAccessibleSitesResult.Length = 1 Then
              ReDim Preserve _GetAccessibleSitesResult(1)
              Dim siteRec As New STRSYS.SITE(String.Empty)
              siteRec.No = "****"
              _GetAccessibleSitesResult(1) = New MasterfileRecordBase(siteRec)
            End If
          End If
          Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
          Catch ex As Exception
            ' suppress error
          End Try
        Case STR_04
          Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
          Catch ex As Exception
            ' suppress error
          End Try
          ' Status 04 discards whatever was collected, so the caller gets Nothing.
          _GetAccessibleSitesResult = Nothing
          _IsProcessing = False
        Case Else
          RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessGetAccessibleSites
          RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
          _IsProcessing = False
      End Select


    Catch ex As Exception
      ' Suppress error
      ' Just pass through.
    End Try
  End Sub

  ''' <summary>
  ''' True when the number is a key in the accessible-warehouse dictionary, or when the dictionary
  ''' holds "00", which grants every warehouse. The lookup is exact, so "5" does not match a key
  ''' stored as "05".
  ''' </summary>
  Public Shared Function IsWarehouseAccessible(ByVal warehouseNumber As String) As Boolean
    If String.IsNullOrEmpty(warehouseNumber) Then
      Return False
    End If

    If __GlobalAccessibleWarehousesDictionary.ContainsKey("00") Then
      Return True
    End If

    Return __GlobalAccessibleWarehousesDictionary.ContainsKey(warehouseNumber)
  End Function

  ''' <summary>
  ''' True for any year when "0000" is in the dictionary; otherwise the year is brought to full form
  ''' with GetFullYear before the lookup.
  ''' </summary>
  Public Shared Function IsFYAccessible(ByVal fy As String) As Boolean
    If String.IsNullOrEmpty(fy) Then
      Return False
    End If

    If __GlobalAccessibleFYDictionary.ContainsKey("0000") Then
      Return True
    End If

    Return __GlobalAccessibleFYDictionary.ContainsKey(GetFullYear(fy))
  End Function

  ''' <summary>
  ''' False whenever "0000" grants every year; otherwise True for zero or one entry, so an empty
  ''' dictionary counts as a single year.
  ''' </summary>
  Public Shared Function IsJustOneFYAccessible() As Boolean
    If __GlobalAccessibleFYDictionary.ContainsKey("0000") Then
      Return False
    End If
    Return (__GlobalAccessibleFYDictionary.Count <= 1)
  End Function

  ''' <summary>
  ''' Same rule as for warehouses, with "****" as the entry that grants every site.
  ''' </summary>
  Public Shared Function IsSiteAccessible(ByVal siteNumber As String) As Boolean
    If String.IsNullOrEmpty(siteNumber) Then
      Return False
    End If

    If __GlobalAccessibleSitesDictionary.ContainsKey("****") Then
      Return True
    End If

    Return __GlobalAccessibleSitesDictionary.ContainsKey(siteNumber)
  End Function

  ''' <summary>
  ''' Checks warehouses against the access list and reports the inaccessible ones through the
  ''' delegate. With both bounds numeric it returns True unless every warehouse in the range is
  ''' inaccessible; with one bound it returns whether that warehouse is accessible; with neither it
  ''' returns True.
  ''' </summary>
  Public Shared Function ValidateWarehouseRange(fromVal As String, ToVal As String, ByVal functionPointer As OutputMessage) As Boolean
    Dim fromWarehouseNumber As Long = -1
    Dim toWarehouseNumber As Long = -1
    ' Both conversions share one Try: if fromVal does not convert, toVal is never converted and
    ' both stay -1, so "x" to "07" skips the check, while "03" to "x" checks warehouse 03 alone.
    Try
      fromWarehouseNumber = CLng(fromVal)
      toWarehouseNumber = CLng(ToVal)
    Catch ex As Exception
      'suppress error
    End Try

    If fromWarehouseNumber = -1 AndAlso toWarehouseNumber = -1 Then
      Return True
    End If

    Dim sb As StringBuilder = New StringBuilder()
    Dim badWarehouseExists As Boolean = False
    sb.Append("You do not have access to warehouse(s): ")
    If fromWarehouseNumber >= 0 AndAlso toWarehouseNumber >= 0 Then
      Dim foundAGoodWarehouse As Boolean = False
      ' Inclusive loop over warehouse numbers, each formatted to two digits before the lookup; a
      ' From above To runs no iterations and returns True.
      For j As Long = fromWarehouseNumber To toWarehouseNumber
        Dim warehouseNumber As String = GetFormattedNumericValue(j.ToString(), Nothing, 2)
        Dim bFound As Boolean = IsWarehouseAccessible(warehouseNumber)
        If bFound = False Then
          ' Builds a comma-separated list, for example "01, 04" when warehouses 01 and 04 are
          ' inaccessible.
          If badWarehouseExists = False Then sb.Append(warehouseNumber) Else sb.Append(", " & warehouseNumber)
          badWarehouseExists = True
        Else
          foundAGoodWarehouse = True
        End If
      Next
      If badWarehouseExists Then
        If Not functionPointer Is Nothing Then
          functionPointer(sb.ToString())
        End If
        ' A partly accessible range reports its bad warehouses but still returns True: for 01 to
        ' 03 with only 02 inaccessible, the delegate gets the text ending in "02" and the result
        ' is True.
        Return foundAGoodWarehouse
      Else
        Return True
      End If
    End If

    Dim warehouse As String = Nothing
    ' Single-bound case: the From value is used when it is positive, otherwise the To value.
    If fromWarehouseNumber > 0 Then
      warehouse = GetFormattedNumericValue(fromWarehouseNumber.ToString(), Nothing, 2)
    Else
      warehouse = GetFormattedNumericValue(toWarehouseNumber.ToString(), Nothing, 2)
    End If

    If Not IsWarehouseAccessible(warehouse) Then
      sb.Append(warehouse)
      If Not functionPointer Is Nothing Then
        functionPointer(sb.ToString())
      End If
      Return False
    Else
      Return True
    End If

  End Function

  ''' <summary>
  ''' Same checks as the delegate overload, but the message comes back through msg, which is written
  ''' only when some warehouse is inaccessible.
  ''' </summary>
  Public Shared Function ValidateWarehouseRange(fromVal As String, ToVal As String, ByRef msg As String) As Boolean
    ' When neither bound is numeric there is nothing to check.
    If Not IsNumeric(fromVal) AndAlso Not IsNumeric(ToVal) Then
      Return True
    End If
    Dim fromWarehouseNumber As Long = -1
    Dim toWarehouseNumber As Long = -1
    Try
      ' TryParse writes 0 when a value does not parse, so a non-numeric bound is set back to
      ' -1. For example, "05" to "" checks warehouse 05 alone.
      If Not Long.TryParse(fromVal, fromWarehouseNumber) Then fromWarehouseNumber = -1
      If Not Long.TryParse(ToVal, toWarehouseNumber) Then toWarehouseNumber = -1
    Catch ex As Exception
      'suppress error
    End Try

    If fromWarehouseNumber = -1 AndAlso toWarehouseNumber = -1 Then
      Return True
    End If

    Dim sb As StringBuilder = New StringBuilder()
    Dim badWarehouseExists As Boolean = False
    sb.Append("You do not have access to warehouse(s): ")
    If fromWarehouseNumber >= 0 AndAlso toWarehouseNumber >= 0 Then
      Dim foundAGoodWarehouse As Boolean = False
      For j As Long = fromWarehouseNumber To toWarehouseNumber
        Dim warehouseNumber As String = GetFormattedNumericValue(j.ToString(), Nothing, 2)
        Dim bFound As Boolean = IsWarehouseAccessible(warehouseNumber)
        If bFound = False Then
          If badWarehouseExists = False Then sb.Append(warehouseNumber) Else sb.Append(", " & warehouseNumber)
          badWarehouseExists = True
        Else
          foundAGoodWarehouse = True
        End If
      Next
      If badWarehouseExists Then
        msg = sb.ToString()
        Return foundAGoodWarehouse
      Else
        Return True
      End If
    End If

    Dim warehouse As String = Nothing
    If fromWarehouseNumber > 0 Then
      warehouse = GetFormattedNumericValue(fromWarehouseNumber.ToString(), Nothing, 2)
    Else
      warehouse = GetFormattedNumericValue(toWarehouseNumber.ToString(), Nothing, 2)
    End If

    If Not IsWarehouseAccessible(warehouse) Then
      sb.Append(warehouse)
      msg = sb.ToString()
      Return False
    Else
      Return True
    End If

  End Function
#End Region

  ''' <summary>
  ''' Returns its argument unchanged.
  ''' </summary>
  Public Shared Function EchoString(ByVal str As String) As String
    Return str
  End Function

#Region " SCB Callback "
  ''' <summary>
  ''' Timeout handler shared by every request in this class; it detaches the receive handlers of the
  ''' GL offset and both district requests, and itself.
  ''' </summary>
  Private Shared Sub HandleTimeout(ByVal sender As Object)
    '-------------------------------------------------------
    ' Purpose: When there is a timeout, no response back from server.
    '          It is likely that the server has crashed.
    '-------------------------------------------------------

    Try
      ' Each removal has its own Try, so one failure does not stop the others.
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateGLOffsetObject
    Catch ex As Exception
      ' do nothing
    End Try
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
    Catch ex As Exception
      ' do nothing
    End Try
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
    Catch ex As Exception
      ' do nothing
    End Try
    Try
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Catch ex As Exception
      ' do nothing
    End Try
    ' Clearing the flag ends the wait of whichever request is pending, which then returns its slot
    ' as seeded or as last written.
    _IsProcessing = False
  End Sub
#End Region

#Region " User Security Validation "
  Private Shared usersecvalidationInfoDictionary As New Dictionary(Of String, UsersecValidationInfo)()
  Private Shared _getUsersecValidationInfoResult As UsersecValidationInfo
  ''' <summary>
  ''' Checks the user's security setup for a district, warehouse and year through FASTINIT command
  ''' 03, option 04, and returns thirteen pass/fail flags. Anything but a status 03 reply, including
  ''' a timeout, returns Nothing.
  ''' </summary>
  Public Shared Function GetUsersecValidationInfo(parms As UsersecValidationRequestParms) As UsersecValidationInfo
    While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
    _IsProcessing = True
    Dim waitingResult As UsersecValidationInfo = _getUsersecValidationInfoResult
    Dim strMsg As String = parms.ToString()

    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()

    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetUsersecValidationInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

    _getUsersecValidationInfoResult = Nothing

    Dim taskInfo As New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
    ' The message is the zero-filled district and warehouse followed by the full year, built by
    ' UsersecValidationRequestParms.
    _MySocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "03", "04", "00", "Y", strMsg))

    Do While _IsProcessing
      System.Windows.Forms.Application.DoEvents()
    Loop

    Dim result As UsersecValidationInfo = _getUsersecValidationInfoResult
    _getUsersecValidationInfoResult = waitingResult
    Return result

  End Function
  ''' <summary>
  ''' Reply handler for the security check; it acts only on command 03, option 04.
  ''' </summary>
  Private Shared Sub ProcessGetUsersecValidationInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

    If MH.strCmd = STR_03 And MH.strOption = STR_04 Then
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetUsersecValidationInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

      Try
        Select Case MH.strStatus
          Case STR_03     ' Found
            Dim flags As String = strInfo
            _getUsersecValidationInfoResult = New UsersecValidationInfo
            ' Character i of the reply is the flag for Items(i), read through HPYesNoToBoolean,
            ' and only the first 13 characters are used. A shorter reply throws part way through,
            ' leaving the remaining items False.
            For ctr As Integer = 0 To 12
              _getUsersecValidationInfoResult.Items(ctr).ErrorOccurred = HPYesNoToBoolean(flags.Substring(ctr, 1))
            Next
        End Select
      Catch ex As Exception

      Finally
        ' Cleared in Finally so the caller's wait ends even when reading the flags throws.
        _IsProcessing = False
      End Try
    End If
  End Sub

#Region " Validation dataset "
  ''' <summary>
  ''' Request body for the security check: district zero-filled to 3 characters, warehouse to 2,
  ''' then the full fiscal year. SIZE only sets the builder's starting capacity.
  ''' </summary>
  Public Class UsersecValidationRequestParms
    Private Const SIZE As Integer = 9
    Public Dist As String
    Public WH As String
    Public FY As String
    Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String)
      Me.Dist = dist
      Me.WH = wh
      Me.FY = fy
    End Sub
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(SIZE)
      sb.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(WH, 2, "0"c, False))
      sb.Append(GetFullYear(FY))
      Return sb.ToString()
    End Function
  End Class
  ''' <summary>
  ''' One security check: whether it failed, the update area it belongs to, a short title and a
  ''' description.
  ''' </summary>
  Public Class UsersecValidationInfoItem
    Public ErrorOccurred As Boolean
    Public ValidationArea As String
    Public Title As String
    Public Description As String
    Public Sub New(ByVal errOccurred As Boolean)
      ErrorOccurred = errOccurred
    End Sub
    Public Sub New(ByVal errOccurred As Boolean, validationArea As String, title As String, desc As String)
      ErrorOccurred = errOccurred
      Me.ValidationArea = validationArea
      Me.Title = title
      Description = desc
    End Sub
    Public Overrides Function ToString() As String
      Return ValidationArea & " - " & Title & " - " & Description
    End Function
  End Class
  ''' <summary>
  ''' Holds the thirteen security checks in the fixed order of the server's flag string, so
  ''' reordering InitItems changes which flag each item receives.
  ''' </summary>
  Public Class UsersecValidationInfo
    Public Items() As UsersecValidationInfoItem
    Public Shared ReadOnly ITEMCOUNT As Integer = 13
    Public Sub New()
      ReDim Items(ITEMCOUNT - 1)
      InitItems()
    End Sub
    Private Sub InitItems()
      Items(0) = New UsersecValidationInfoItem(False, "ISUPDT", "Missing Values", "An FT record was found but no FV, F#, or FX records were found.")
      Items(1) = New UsersecValidationInfoItem(False, "ISUPDT", "Missing Values", "FV, F#, or FX records were found but no FT record was found.")
      Items(2) = New UsersecValidationInfoItem(False, "ISUPDT", "Conflicting Values", "Both inclusion (FV/F#) and exclusion (FX) usersecs exist.")
      Items(3) = New UsersecValidationInfoItem(False, "ISUPDT", "No Restrictions", "Restricted Acct Check is on (ISUPDT.19) but no restriction usersecs found.")
      Items(4) = New UsersecValidationInfoItem(False, "IAUPDT", "Missing Values", "An FT record was found but no FV, F#, or FX records were found.")
      Items(5) = New UsersecValidationInfoItem(False, "IAUPDT", "Missing Values", "FV, F#, or FX records were found but no FT record was found.")
      Items(6) = New UsersecValidationInfoItem(False, "IAUPDT", "Conflicting Values", "Both inclusion (FV/F#) and exclusion (FX) usersecs exist.")
      Items(7) = New UsersecValidationInfoItem(False, "IAUPDT", "No Restrictions", "Restricted Acct Check is on (ISUPDT.09) but no restriction usersecs found.")
      Items(8) = New UsersecValidationInfoItem(False, "ISUPBK", "Missing Values", "An FT record was found but no FV, F#, or FX records were found.")
      Items(9) = New UsersecValidationInfoItem(False, "ISUPBK", "Missing Values", "FV, F#, or FX records were found but no FT record was found.")
      Items(10) = New UsersecValidationInfoItem(False, "ISUPBK", "No Restrictions", "Restricted Acct Check is on (ISUPDT.20) but no restriction usersecs found.")
      Items(11) = New UsersecValidationInfoItem(False, "ISUPDT", "Auto-Appr Restricted", "Auto-Approval (ISUPDT.13) is turned on for the restricted account level.")
      Items(12) = New UsersecValidationInfoItem(False, "ISUPDT", "Neg Appr Restricted", "Auto-Approval for negative balance/qty is set for the restricted acct level.")
    End Sub
    ''' <summary>
    ''' Returns an empty string when nothing failed; otherwise a header line followed by one
    ''' numbered line per failed item, in the form "1) description(area/title)".
    ''' </summary>
    Public Function GetErrorInfoString() As String
      Dim errInfo As New StringBuilder()
      errInfo.AppendLine("The following validation errors were detected: ")
      Dim usCtr As Integer = 0
      Dim errInfoStr As String = String.Empty
      For ctr As Integer = 0 To Items.Length - 1
        If Items(ctr).ErrorOccurred Then
          usCtr += 1
          errInfo.AppendLine(usCtr.ToString() & ") " & Items(ctr).Description & "(" & Items(ctr).ValidationArea & "/" & Items(ctr).Title & ")")
        End If
      Next
      If usCtr > 0 Then
        errInfoStr = errInfo.ToString()
      End If
      Return errInfoStr
    End Function
    ''' <summary>
    ''' Stops at the first failed item; ErrorsOccurred is simply its negation.
    ''' </summary>
    Public Function IsAllOK() As Boolean
      Dim allOK As Boolean = True
      For ctr As Integer = 0 To Items.Length - 1
        If Items(ctr).ErrorOccurred Then
          allOK = False
          Exit For
        End If
      Next
      Return allOK
    End Function
    Public Function ErrorsOccurred() As Boolean
      Return Not IsAllOK()
    End Function
  End Class
#End Region

#End Region

#Region " Request buffers and result types "
  ''' <summary>
  ''' Value type carrying an account-check outcome. Because it is a structure, the handlers update
  ''' the shared field in place, and each caller gets its own copy when the result is returned.
  ''' </summary>
  Public Structure AcctClassValidationInfo
    Private _InvalidFieldName As String
    Private _info As AcctClassValidations
    Private _resolvedAccountClassFromPseudoCode As String

    ''' <summary>
    ''' Zero means valid and each failure is a negative code; the account-class handler builds the
    ''' code from a single digit of the reply.
    ''' </summary>
    Public Enum AcctClassValidations As Integer
      AccountValid = 0
      AccountNotOnFile = -1
      AccountNotOpen = -2
      AccountPseudoCodeNotDefined = -3
      AccountNotOnFileNoSuch = -4
      AccountRestrictedFieldValueMapping = -5
      AccountErrorGettingAccountDataset = -6
      AccountUnknownError = -7
      AccountInformationUninitialized = -8
    End Enum

    ''' <summary>
    ''' Leaves the resolved-class field Nothing; callers that need it set it afterwards.
    ''' </summary>
    Public Sub New(ByVal ipInfo As AcctClassValidations)
      _info = ipInfo
      _InvalidFieldName = ""
    End Sub

    ''' <summary>
    ''' Parses a signed integer into the code, falling back to AccountUnknownError if the conversion
    ''' throws.
    ''' </summary>
    Public Sub Parse(ByVal str As String)
      Dim infoValue As Integer = 0
      _info = AcctClassValidations.AccountInformationUninitialized
      Integer.TryParse(str, infoValue)
      Try
        _info = CType(infoValue, AcctClassValidations)
      Catch ex As Exception
        _info = AcctClassValidations.AccountUnknownError
      End Try
    End Sub

    Public ReadOnly Property IsValidAccount() As Boolean
      Get
        Return _info = AcctClassValidations.AccountValid
      End Get
    End Property

    Public Property InvalidFieldName() As String
      Get
        Return _InvalidFieldName
      End Get
      Set(ByVal value As String)
        _InvalidFieldName = value
      End Set
    End Property

    Public Property Info() As AcctClassValidations
      Get
        Return _info
      End Get
      Set(ByVal value As AcctClassValidations)
        _info = value
      End Set
    End Property

    ''' <summary>
    ''' Display text for the code; values outside the enum read as an unknown error, and the
    ''' not-on-file-no-such case names the field when the handler found one.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim msg As String = "Unknown error in account validation"
      Select Case _info
        Case AcctClassValidations.AccountValid
          msg = "Account is Valid"
        Case AcctClassValidations.AccountErrorGettingAccountDataset
          msg = "Error getting Account Dataset"
        Case AcctClassValidations.AccountInformationUninitialized
          msg = "Information uninitialized"
        Case AcctClassValidations.AccountNotOnFile
          msg = "Account not on file"
        Case AcctClassValidations.AccountNotOnFileNoSuch
          If _InvalidFieldName = "" Then
            msg = "Account not on file"
          Else
            msg = "Account not on file: no such " & _InvalidFieldName
          End If
        Case AcctClassValidations.AccountNotOpen
          msg = "Account not open"
        Case AcctClassValidations.AccountPseudoCodeNotDefined
          msg = "Account pseudocode not defined"
        Case AcctClassValidations.AccountRestrictedFieldValueMapping
          msg = "Account has restricted field value mapping"
        Case AcctClassValidations.AccountUnknownError
          msg = "Unknown error in account validation"
        Case Else
          msg = "Unknown error in account validation"
      End Select
      Return msg
    End Function

    Public Property ResolvedAccountClassFromPseudoCode() As String
      Get
        Return _resolvedAccountClassFromPseudoCode
      End Get
      Set(ByVal value As String)
        _resolvedAccountClassFromPseudoCode = value
      End Set
    End Property
  End Structure

  ''' <summary>
  ''' Outcome of the additional account-class check: Success and, on failure, the server's message.
  ''' </summary>
  Public Class AdditionalAcctClassValidationInfo
    Private _errorMessage As String = Nothing
    Private _success As Boolean = False

    Private Sub New()
    End Sub

    Public Sub New(ByVal errMsg As String, ByVal ok As Boolean)
      _errorMessage = errMsg
      _success = ok
    End Sub

    Public Property ErrorMessage() As String
      Get
        Return _errorMessage
      End Get
      Set(ByVal value As String)
        _errorMessage = value
      End Set
    End Property

    Public Property Success() As Boolean
      Get
        Return _success
      End Get
      Set(ByVal value As Boolean)
        _success = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Request for the additional account-class check; it can only be built with all four values.
  ''' </summary>
  Public Class AdditionalAcctClassValidationRequestBuffer
    Private _district As String
    Private _year As String
    Private _APRecordType As String
    Private _UnformattedAcctClassNumber As String
    Public Shared ReadOnly SIZE As Integer = 56

    Private Sub New()
    End Sub

    Public Sub New(ByVal dist As String, ByVal ipYear As String, ByVal _recordType As String, ByVal unformattedAcctNo As String)
      _district = dist
      _year = ipYear
      _APRecordType = _recordType
      _UnformattedAcctClassNumber = unformattedAcctNo
    End Sub

    ''' <summary>
    ''' Layout: district and year zero-filled to 2 characters each, record type space-filled to 2,
    ''' account class to 50, then "A" when the record type is "EP" and a space otherwise, 57
    ''' characters in all. SIZE only sets the builder's starting capacity.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(SIZE)
      With sb
        .Append(CoreRoutines.GetFixedLengthString(District, 2, "0"c, False))
        .Append(CoreRoutines.GetFixedLengthString(Year, 2, "0"c, False))
        .Append(CoreRoutines.GetFixedLengthString(APRecordType, 2, " "c, True))
        .Append(CoreRoutines.GetFixedLengthString(UnformattedAcctClassNumber, 50, " "c, True))
        If APRecordType = "EP" Then
          .Append("A")
        Else
          .Append(" ")
        End If
      End With
      Return sb.ToString()
    End Function

    Public ReadOnly Property APRecordType() As String
      Get
        Return _APRecordType
      End Get
    End Property

    Public ReadOnly Property District() As String
      Get
        Return _district
      End Get
    End Property

    Public ReadOnly Property UnformattedAcctClassNumber() As String
      Get
        Return _UnformattedAcctClassNumber
      End Get
    End Property

    Public ReadOnly Property Year() As String
      Get
        Return _year
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Collects budget-check buffers for a consolidated request, one per trimmed account number, and
  ''' remembers which entry lines fed each account.
  ''' </summary>
  Public Class BudgetCheckConsolidatedRequestBuffer
    Public Property Info As Dictionary(Of String, BudgetCheckRequestBuffer)
    Private Property AccountsLineNumbersMappingDic As Dictionary(Of String, String)
    Public Property HardOrSoftErrorFlag As String

    Public ReadOnly Property Count() As Integer
      Get
        Return Info.Count
      End Get
    End Property

    Public Sub Clear()
      Info.Clear()
    End Sub

    Public Function Add(ByVal lineNo As String, ByVal item As BudgetCheckRequestBuffer) As Boolean
      Dim added As Boolean = False
      Try
        Dim acctKey As String = Trim(item.UnformattedAcctNumber)
        If Not Info.ContainsKey(acctKey) Then
          Info.Add(acctKey, item)
          AccountsLineNumbersMappingDic.Add(acctKey, lineNo)
          added = True
        Else
          ' This changes PaymentAmount on the buffer object that was first passed in for the
          ' account.
          Info(acctKey).PaymentAmount += item.PaymentAmount
          Dim lineNumbers As String = AccountsLineNumbersMappingDic(acctKey)
          lineNumbers = lineNumbers & ", " & lineNo
          AccountsLineNumbersMappingDic(acctKey) = lineNumbers
        End If
      Catch ex As Exception
      End Try
      Return added
    End Function

    ''' <summary>
    ''' Removes the whole account entry and its line list, along with any amounts merged into it.
    ''' </summary>
    Public Function Remove(ByVal item As BudgetCheckRequestBuffer) As Boolean
      Dim removed As Boolean = False
      Try
        Dim acctKey As String = Trim(item.UnformattedAcctNumber)
        If Info.ContainsKey(acctKey) Then
          Info.Remove(acctKey)
          AccountsLineNumbersMappingDic.Remove(acctKey)
          removed = True
        End If
      Catch ex As Exception
      End Try
      Return removed
    End Function

    ''' <summary>
    ''' Joins the fixed-width form of every stored buffer in dictionary order. An empty or missing
    ''' dictionary gives an empty string, which PerformBudgetCheckConsolidated treats as nothing to
    ''' send.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim result As String = String.Empty
      Try
        If Info Is Nothing Then
          Return result
        End If
        If Info.Count <= 0 Then
          Return result
        End If
        For Each kvp As KeyValuePair(Of String, BudgetCheckRequestBuffer) In Info
          result &= kvp.Value.ToString()
        Next
      Catch ex As Exception
      End Try
      Return result
    End Function

    Public Sub New(ByVal hardOrSoftErrorFlag As String)
      Info = New Dictionary(Of String, BudgetCheckRequestBuffer)
      AccountsLineNumbersMappingDic = New Dictionary(Of String, String)
      Me.HardOrSoftErrorFlag = hardOrSoftErrorFlag
    End Sub

    ''' <summary>
    ''' The key has to be the trimmed account number; unknown accounts give an empty string.
    ''' </summary>
    Public Function GetLineNumbersStringForAccount(ByVal acctClass As String) As String
      Dim lineNumbers As String = String.Empty
      Try
        If AccountsLineNumbersMappingDic.ContainsKey(acctClass) Then
          lineNumbers = AccountsLineNumbersMappingDic(acctClass)
        End If
      Catch ex As Exception
      End Try
      Return lineNumbers
    End Function
  End Class

  ''' <summary>
  ''' Per-account results of a consolidated budget check, keyed by trimmed account class, with an
  ''' overall failure flag and message.
  ''' </summary>
  Public Class BudgetCheckResultInfoConsolidated
    Public Property HardOrSoftErrorFlag As String
    Public Info As Dictionary(Of String, BudgetCheckResultInfo)
    Public Property CheckErrorOccurred As Boolean
    Public Property CheckErrorMessage As String

    Public ReadOnly Property Count() As Integer
      Get
        Return Info.Count
      End Get
    End Property

    Public Sub Clear()
      Info.Clear()
    End Sub

    ''' <summary>
    ''' Returns False and keeps the existing result when the account is already present.
    ''' </summary>
    Public Function Add(ByVal item As BudgetCheckResultInfo) As Boolean
      Dim added As Boolean = False
      Try
        Dim acctKey As String = Trim(item.AcctClass)
        If Not Info.ContainsKey(acctKey) Then
          Info.Add(acctKey, item)
          added = True
        End If
      Catch ex As Exception
      End Try
      Return added
    End Function

    Public Function Remove(ByVal item As BudgetCheckResultInfo) As Boolean
      Dim removed As Boolean = False
      Try
        Dim acctKey As String = Trim(item.AcctClass)
        If Info.ContainsKey(acctKey) Then
          Info.Remove(acctKey)
          removed = True
        End If
      Catch ex As Exception
      End Try
      Return removed
    End Function

    ''' <summary>
    ''' Returns False at once on an overall check failure, without touching errMsg. Otherwise each
    ''' result that is not AllOK, warnings included, appends its message to errMsg and sets
    ''' hardErrorOccurred when it is a hard error; both ByRef values are only added to, never reset.
    ''' </summary>
    Public Function AreAllValid(ByRef errMsg As String, ByRef hardErrorOccurred As Boolean) As Boolean
      If CheckErrorOccurred Then
        Return False
      End If
      If Info Is Nothing Then
        Return True
      End If
      If Info.Count <= 0 Then
        Return True
      End If
      Dim allValid As Boolean = True
      For Each kvp As KeyValuePair(Of String, BudgetCheckResultInfo) In Info
        Dim resultInfo As BudgetCheckResultInfo = kvp.Value
        If Not resultInfo.AllOK Then
          allValid = False
          If resultInfo.IsHardError Then
            hardErrorOccurred = True
          End If
          errMsg = errMsg & resultInfo.StatusMessage & vbCrLf
        End If
      Next
      Return allValid
    End Function

    Public Sub New(ByVal hardOrSoftErrorFlag As String)
      Info = New Dictionary(Of String, BudgetCheckResultInfo)
      Me.HardOrSoftErrorFlag = hardOrSoftErrorFlag
    End Sub

    ''' <summary>
    ''' Rebuilds the results from the collected reply packets: clears the dictionary, cuts the
    ''' packets into 159-character records and parses each one with the reply status. An exception
    ''' ends the loop quietly, keeping the results parsed so far.
    ''' </summary>
    Public Sub ParseMultiple(ByVal str() As String, ByVal status As String)
      Try
        Clear()
        If str Is Nothing Then
          Exit Sub
        End If
        Dim records As String() = EntryPoint.SplitRecords(str, BudgetCheckResultInfo.SIZE)
        If records Is Nothing Then
          Exit Sub
        End If
        For Each record As String In records
          Dim resultInfo As New BudgetCheckResultInfo(HardOrSoftErrorFlag)
          resultInfo.Parse(record, status)
          Add(resultInfo)
        Next
      Catch ex As Exception
      End Try
    End Sub

    ''' <summary>
    ''' Numbered list of failing accounts in the form "1) class - message"; an overall failure
    ''' returns only its message.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim result As String = String.Empty
      Try
        If CheckErrorOccurred Then
          result = CheckErrorMessage
          Return result
        End If
        If Info Is Nothing Then
          Return result
        End If
        If Info.Count <= 0 Then
          Return result
        End If
        Dim errCtr As Integer = 0
        For Each kvp As KeyValuePair(Of String, BudgetCheckResultInfo) In Info
          If Not kvp.Value.AllOK Then
            errCtr += 1
            result = result & errCtr.ToString() & ") " & Trim(kvp.Value.AcctClass) & " - " & kvp.Value.ToString() & vbCrLf
          End If
        Next
      Catch ex As Exception
      End Try
      Return result
    End Function

    ''' <summary>
    ''' Same list without numbers but with each account's entry lines from the request buffer, in
    ''' the form "class - message - Line No(s): 3, 7".
    ''' </summary>
    Public Overloads Function ToString(ByVal callParms As BudgetCheckConsolidatedRequestBuffer) As String
      Dim result As String = String.Empty
      Try
        If CheckErrorOccurred Then
          result = CheckErrorMessage
          Return result
        End If
        If Info Is Nothing Then
          Return result
        End If
        If Info.Count <= 0 Then
          Return result
        End If
        Dim errCtr As Integer = 0
        For Each kvp As KeyValuePair(Of String, BudgetCheckResultInfo) In Info
          If Not kvp.Value.AllOK Then
            errCtr += 1
            Dim lineInfo As String = "Line No(s): " & callParms.GetLineNumbersStringForAccount(Trim(kvp.Value.AcctClass))
            result = result & Trim(kvp.Value.AcctClass) & " - " & kvp.Value.ToString() & " - " & lineInfo & vbCrLf
          End If
        Next
      Catch ex As Exception
      End Try
      Return result
    End Function
  End Class

  ''' <summary>
  ''' One budget-check request for an account and amount.
  ''' </summary>
  Public Class BudgetCheckRequestBuffer
    Private _dist As String = Nothing
    Private _year As String = Nothing
    Private _unformattedAcctNumber As String = Nothing
    Public Property PaymentAmount As Double = 0
    Private _budgetTypeFlag As String = Nothing
    Private _programName As String = Nothing
    Private _hardOrSoftErrorFlag As String
    Public Shared ReadOnly SIZE As Integer = 82

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A non-numeric year falls back to the user's year; the account is padded to 50 characters,
    ''' the budget type to 1 and the program name to 8.
    ''' </summary>
    Public Sub New(ByVal ip2digitYear As String, ByVal ip2charDist As String, ByVal ipUnformattedAcctNumber As String, ByVal ipPaymentAmount As Double, ByVal ipBudgetTypeFlag As String, ByVal ipProgramName As String, ByVal hardOrSoftErrorFlag As String)
      Dim distNumber As Integer = 0
      If Not IsNumeric(ip2digitYear) Then
        ip2digitYear = UserYear
      End If
      _year = GetFullYear(ip2digitYear)
      ' TryParse leaves 0 on failure, which Format turns into "000"; "7" becomes "007".
      Integer.TryParse(ip2charDist, distNumber)
      _dist = Format(distNumber, "000")
      _unformattedAcctNumber = CoreRoutines.GetFixedLengthString(ipUnformattedAcctNumber, 50, " "c, True)
      PaymentAmount = ipPaymentAmount
      _budgetTypeFlag = CoreRoutines.GetFixedLengthString(ipBudgetTypeFlag, 1, " "c, True)
      _programName = CoreRoutines.GetFixedLengthString(ipProgramName, 8, " "c, True)
      Me.HardOrSoftErrorFlag = hardOrSoftErrorFlag
    End Sub

    Public Property HardOrSoftErrorFlag() As String
      Get
        Return _hardOrSoftErrorFlag
      End Get
      Set(ByVal value As String)
        _hardOrSoftErrorFlag = value
      End Set
    End Property

    ''' <summary>
    ''' Layout: 3-digit district, full year, 50-character account, signed amount with 2 decimals,
    ''' 1-character budget type and 8-character program name. SIZE, 82, is also what the
    ''' consolidated sender divides by to count records per packet.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(SIZE)
      sb.Append(CoreRoutines.GetFixedLengthString(_dist, 3, "0"c, False))
      sb.Append(GetFullYear(_year))
      sb.Append(CoreRoutines.GetFixedLengthString(UnformattedAcctNumber, 50, " "c, True))
      sb.Append(QSSHPNET.VarToQDBISignedNum(PaymentAmount, 13, 2))
      sb.Append(CoreRoutines.GetFixedLengthString(_budgetTypeFlag, 1, " "c, True))
      sb.Append(CoreRoutines.GetFixedLengthString(_programName, 8, " "c, True))
      Return sb.ToString()
    End Function

    Public ReadOnly Property UnformattedAcctNumber() As String
      Get
        Return _unformattedAcctNumber
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Result of a budget check for one account, parsed from a 159-character record, with flags
  ''' telling whether it is a hard error, a warning or clean.
  ''' </summary>
  Public Class BudgetCheckResultInfo
    Private _acctClass As String = Nothing
    Private _amount As Double = 0
    Private _budgetType As String = Nothing
    Private _statusCode As String = Nothing
    Private _overdrawnAmount As Double = 0
    Private _balanceAmount As Double = 0
    Private _projectName As String = Nothing
    Private _RFU As String = Space(50)
    Private _isWarning As Boolean
    Private _isHardError As Boolean
    Private _statusMessage As String = Nothing
    Private _hardOrSoftErrorFlag As String
    Public Property CheckErrorOccurred As Boolean
    Public Property CheckErrorMessage As String
    Public Shared ReadOnly SIZE As Integer = 159

    ''' <summary>
    ''' Clears the parsed fields before each parse; the hard-or-soft flag and the CheckError
    ''' properties are kept.
    ''' </summary>
    Private Sub ResetMe()
      _acctClass = Nothing
      _amount = 0
      _budgetType = Nothing
      _statusCode = Nothing
      _overdrawnAmount = 0
      _balanceAmount = 0
      _projectName = Nothing
      _RFU = Space(50)
      _isWarning = False
      _isHardError = False
      _statusMessage = Nothing
    End Sub

    Public Sub Parse(ByVal str As String, ByVal status As String)
      ResetMe()
      ' A blank record leaves everything reset, with neither error flag set.
      If String.IsNullOrEmpty(Trim(str)) Then
        Exit Sub
      End If
      Dim msg As String = ""
      Dim overdrawnStr As String = ""
      Dim balanceStr As String = ""
      ' Statuses "04" and "05" are both found in the string "0405", so their text is taken as a
      ' hard-error message instead of a record.
      If Not "0405".Contains(status) Then
        ' Fixed 1-based layout: 1-50 account class, 51-66 amount, 67 budget type, 68-69 status
        ' code, 70-85 overdrawn amount, 86-101 balance, 102-109 project name; the last 50 of the
        ' 159 characters are not read.
        _acctClass = Mid(str, 1, 50)
        ' Amounts carry two implied decimals, so "0000000000012345" becomes 123.45; text that does
        ' not parse gives 0.
        Double.TryParse(Mid(str, 51, 16), _amount)
        _amount /= 100
        Format(_amount, DOLLARFORMAT)
        _budgetType = Mid(str, 67, 1)
        _statusCode = Mid(str, 68, 2)
        Double.TryParse(Mid(str, 70, 16), _overdrawnAmount)
        _overdrawnAmount /= 100
        overdrawnStr = Format(_overdrawnAmount, DOLLARFORMAT)
        Double.TryParse(Mid(str, 86, 16), _balanceAmount)
        _balanceAmount /= 100
        balanceStr = Format(_balanceAmount, DOLLARFORMAT)
        _projectName = Mid(str, 102, 8)
        ' Maps the two-letter status code to the flags and message: OK is clean; BW and OW are
        ' warnings; BE, LE, CL, XX and any unknown code are hard errors; NA warns only when there
        ' is an overdrawn amount; SE follows the caller's flag.
        Select Case StatusCode
          Case "OK"
            _isHardError = False
            _isWarning = False
            msg = "Your remaining balance is " & balanceStr
          Case "BW"
            _isHardError = False
            _isWarning = True
            msg = "Warning: insufficient funds on BB summary record. You are overdrawn by " & overdrawnStr & "."
          Case "OW"
            _isHardError = False
            _isWarning = True
            msg = "Warning: Amount exceeds account summary limit; override exists to allow posting. You are overdrawn by " & overdrawnStr & "."
          Case "BE"
            _isHardError = True
            _isWarning = False
            msg = "Error: insufficient funds on BB summary record. You are overdrawn by " & overdrawnStr & "."
          Case "SE"
            ' For SE, "H" makes a hard error, "S" a warning, and any other value neither, though a
            ' message is still set.
            If HardOrSoftErrorFlag = "H" Then
              _isHardError = True
              _isWarning = False
            ElseIf HardOrSoftErrorFlag = "S" Then
              _isHardError = False
              _isWarning = True
            Else
              _isHardError = False
              _isWarning = False
            End If
            If _isHardError Then
              msg = "Error: Insufficient funds on standard ACCOUNT record. You are overdrawn by " & overdrawnStr & "."
            ElseIf _isWarning Then
              msg = "Warning: insufficient funds on standard ACCOUNT record. You are overdrawn by " & overdrawnStr & "."
            Else
              msg = "Insufficient funds on standard ACCOUNT record. You are overdrawn by " & overdrawnStr & "."
            End If
          Case "LE"
            _isHardError = True
            _isWarning = False
            msg = "Lockout found for account class - cannot post"
          Case "CL"
            _isHardError = True
            _isWarning = False
            msg = "This account is closed - cannot post"
          Case "NA"
            _isHardError = False
            _isWarning = (_overdrawnAmount > 0)
            msg = "Budget blocking not installed/active for this district " & UserDiNo & ", and year " & UserYear
          Case "XX"
            _isHardError = True
            _isWarning = False
            msg = "Invalid account class"
          Case Else
            _isHardError = True
            _isWarning = False
            msg = "Unknown error occurred in performing budget check"
        End Select
        _statusMessage = msg
      Else
        _isHardError = True
        _isWarning = False
        _statusMessage = Trim(str)
      End If
    End Sub

    Public Overrides Function ToString() As String
      Return StatusMessage
    End Function

    Public ReadOnly Property AcctClass() As String
      Get
        Return _acctClass
      End Get
    End Property

    Public ReadOnly Property Amount() As Double
      Get
        Return _amount
      End Get
    End Property

    Public ReadOnly Property BalanceAmount() As Double
      Get
        Return _balanceAmount
      End Get
    End Property

    Public ReadOnly Property BudgetType() As String
      Get
        Return _budgetType
      End Get
    End Property

    Public Property HardOrSoftErrorFlag() As String
      Get
        Return _hardOrSoftErrorFlag
      End Get
      Set(ByVal value As String)
        _hardOrSoftErrorFlag = value
      End Set
    End Property

    Public ReadOnly Property IsHardError() As Boolean
      Get
        Return _isHardError
      End Get
    End Property

    Public ReadOnly Property IsWarning() As Boolean
      Get
        Return _isWarning
      End Get
    End Property

    Public ReadOnly Property OverdrawnAmount() As Double
      Get
        Return _overdrawnAmount
      End Get
    End Property

    Public ReadOnly Property ProjectName() As String
      Get
        Return _projectName
      End Get
    End Property

    Public ReadOnly Property StatusCode() As String
      Get
        Return _statusCode
      End Get
    End Property

    Public ReadOnly Property StatusMessage() As String
      Get
        Return _statusMessage
      End Get
    End Property

    ''' <summary>
    ''' True only with no overall check error, no hard error and no warning, so a warning alone
    ''' makes the account not OK.
    ''' </summary>
    Public ReadOnly Property AllOK() As Boolean
      Get
        If CheckErrorOccurred Then
          Return False
        End If
        Return Not IsHardError AndAlso Not IsWarning
      End Get
    End Property

    Public Sub New(ByVal hardOrSoftErrorFlag As String)
      Me.HardOrSoftErrorFlag = hardOrSoftErrorFlag
    End Sub
  End Class

  ''' <summary>
  ''' Account class and balance parsed from a 62-character balance reply.
  ''' </summary>
  Public Class AccountBalanceInfo
    Private _acctClass As String = Nothing
    Private _balanceAmount As Double = 0
    Public Shared ReadOnly SIZE As Integer = 62

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parses only when the reply is non-blank and at least 62 characters long: 50 characters of
    ''' account class, then a 12-character signed amount with 2 decimals. Otherwise both fields keep
    ''' their earlier values.
    ''' </summary>
    Public Sub Parse(ByVal str As String)
      If Not String.IsNullOrEmpty(Trim(str)) AndAlso str.Length >= SIZE Then
        AcctClass = str.Substring(0, 50)
        BalanceAmount = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(50, 12), 2))
      End If
    End Sub

    Public Property AcctClass() As String
      Get
        Return _acctClass
      End Get
      Set(ByVal value As String)
        _acctClass = value
      End Set
    End Property

    Public Property BalanceAmount() As Double
      Get
        Return _balanceAmount
      End Get
      Set(ByVal value As Double)
        _balanceAmount = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Request for a running-balance check, made of three signed amounts with 2 decimals: current
  ''' total, payment and current balance.
  ''' </summary>
  Public Class BalanceCheckRequestBuffer
    Private _currTotalAmount As Double = 0
    Private _paymentAmount As Double = 0
    Private _currBalance As Double = 0
    Public Shared ReadOnly SIZE As Integer = 36

    Private Sub New()
    End Sub

    Public Sub New(ByVal currTotal As Double, ByVal paymentAmt As Double, ByVal currBalance As Double)
      CurrTotalAmount = currTotal
      PaymentAmount = paymentAmt
      Me.CurrBalance = currBalance
    End Sub

    ''' <summary>
    ''' The builder capacity comes from BudgetCheckRequestBuffer.SIZE; it does not limit the length
    ''' of the result.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(BudgetCheckRequestBuffer.SIZE)
      sb.Append(QSSHPNET.VarToQDBISignedNum(CurrTotalAmount, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(PaymentAmount, 9, 2))
      sb.Append(QSSHPNET.VarToQDBISignedNum(CurrBalance, 9, 2))
      Return sb.ToString()
    End Function

    Public Property CurrBalance() As Double
      Get
        Return _currBalance
      End Get
      Set(ByVal value As Double)
        _currBalance = value
      End Set
    End Property

    Public Property CurrTotalAmount() As Double
      Get
        Return _currTotalAmount
      End Get
      Set(ByVal value As Double)
        _currTotalAmount = value
      End Set
    End Property

    Public Property PaymentAmount() As Double
      Get
        Return _paymentAmount
      End Get
      Set(ByVal value As Double)
        _paymentAmount = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Parsed balance-check reply, with helpers that describe an overdraw.
  ''' </summary>
  Public Class BalanceCheckResultInfo
    Private _newRunningTotalAmount As Double = 0
    Private _balanceAmount As Double = 0
    Public Shared ReadOnly SIZE As Integer = 24

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Two 12-character signed amounts with 2 decimals, the new running total and then the balance;
    ''' a blank or short reply leaves both unchanged.
    ''' </summary>
    Public Sub Parse(ByVal str As String)
      If Not String.IsNullOrEmpty(Trim(str)) AndAlso str.Length >= SIZE Then
        NewRunningTotalAmount = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(0, 12), 2))
        BalanceAmount = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(12, 12), 2))
      End If
    End Sub

    Public ReadOnly Property IsOverdrawn() As Boolean
      Get
        Return BalanceAmount < 0
      End Get
    End Property

    ''' <summary>
    ''' Positive size of the overdraw: a balance of -42.10 gives 42.10, and any balance of zero or
    ''' more gives 0.
    ''' </summary>
    Public ReadOnly Property OverdrawnAmount() As Double
      Get
        Return CDbl(IIf(IsOverdrawn, -1 * BalanceAmount, 0))
      End Get
    End Property

    ''' <summary>
    ''' Nothing when the account is not overdrawn, so callers can test for Nothing before showing a
    ''' warning.
    ''' </summary>
    Public ReadOnly Property GetOverdrawWarningString() As String
      Get
        If IsOverdrawn Then
          Return "WARNING: Account will be overdrawn by " & FormatNumericString(OverdrawnAmount, "#,##0.00")
        Else
          Return Nothing
        End If
      End Get
    End Property

    Public ReadOnly Property GetOverdrawErrorString() As String
      Get
        If IsOverdrawn Then
          Return "ERROR: Account will be overdrawn by " & FormatNumericString(OverdrawnAmount, "#,##0.00") & " Can't post issue item."
        Else
          Return Nothing
        End If
      End Get
    End Property

    Public Property BalanceAmount() As Double
      Get
        Return _balanceAmount
      End Get
      Set(ByVal value As Double)
        _balanceAmount = value
      End Set
    End Property

    Public Property NewRunningTotalAmount() As Double
      Get
        Return _newRunningTotalAmount
      End Get
      Set(ByVal value As Double)
        _newRunningTotalAmount = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Request for the GL offset check.
  ''' </summary>
  Public Class ValidateGLOffsetRequestBuffer
    Private Const SIZE As Integer = 23
    Private _district As String
    Private _year As String
    Private _GLOffsetObject As String
    Private _GLOffsetSubObject As String

    Public Sub New(ByVal dist As String, ByVal year As String, ByVal glOffset As String, ByVal subobject As String)
      District = dist
      Me.Year = year
      GLOffsetObject = glOffset
      GLOffsetSubObject = subobject
    End Sub

    ''' <summary>
    ''' Layout: 3-digit district, full year, object filled with "*" to 8 characters and subobject
    ''' filled with "0" to 8.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(SIZE)
      sb.Append(CoreRoutines.GetFixedLengthString(District, 3, "0"c, False))
      sb.Append(GetFullYear(Year))
      sb.Append(CoreRoutines.GetFixedLengthString(GLOffsetObject, 8, "*"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(GLOffsetSubObject, 8, "0"c, False))
      Return sb.ToString()
    End Function

    Public Property District() As String
      Get
        Return _district
      End Get
      Set(ByVal value As String)
        _district = value
      End Set
    End Property

    Public Property GLOffsetObject() As String
      Get
        Return _GLOffsetObject
      End Get
      Set(ByVal value As String)
        _GLOffsetObject = value
      End Set
    End Property

    Public Property GLOffsetSubObject() As String
      Get
        Return _GLOffsetSubObject
      End Get
      Set(ByVal value As String)
        _GLOffsetSubObject = value
      End Set
    End Property

    Public Property Year() As String
      Get
        Return _year
      End Get
      Set(ByVal value As String)
        _year = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Outcome of the GL offset check, with the server's text when the offset is invalid.
  ''' </summary>
  Public Class GLOffsetObjectValidationInfo
    Private _isValid As Boolean = False
    Private _errDescription As String = Nothing

    Public Sub New(ByVal valid As Boolean, ByVal errDesc As String)
      IsValid = valid
      ErrDescription = errDesc
    End Sub

    Public Property ErrDescription() As String
      Get
        Return _errDescription
      End Get
      Set(ByVal value As String)
        _errDescription = value
      End Set
    End Property

    Public Property IsValid() As Boolean
      Get
        Return _isValid
      End Get
      Set(ByVal value As Boolean)
        _isValid = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Request for the stock security check.
  ''' </summary>
  Public Class ValidateStockSecurityRequestBuffer
    Private Const SIZE As Integer = 23
    Public Property District As String
    Public Property WH As String
    Public Property Year As String
    Public Property SkNo As String
    Public Property SiteNo As String
    Public Property CallingContext As String

    Public Sub New(ByVal dist As String, ByVal wh As String, ByVal year As String, ByVal skNo As String, ByVal siteNo As String, ByVal callingContext As String)
      District = dist
      Me.WH = wh
      ' The year is stored in full form here and passed through GetFullYear again when the string
      ' is built.
      Me.Year = GetFullYear(year)
      Me.SkNo = skNo
      Me.SiteNo = siteNo
      Me.CallingContext = callingContext
    End Sub

    ''' <summary>
    ''' Layout: district 3, warehouse 2, full year, stock number 6 and site 4, each filled with "0",
    ''' then a 2-character calling context filled with spaces.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New StringBuilder(SIZE)
      sb.Append(CoreRoutines.GetFixedLengthString(District, 3, "0"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(WH, 2, "0"c, False))
      sb.Append(GetFullYear(Year))
      sb.Append(CoreRoutines.GetFixedLengthString(SkNo, 6, "0"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(SiteNo, 4, "0"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(CallingContext, 2, " "c, True))
      Return sb.ToString()
    End Function
  End Class

  ''' <summary>
  ''' Outcome of the stock security check, with the server's text on a not-found reply.
  ''' </summary>
  Public Class StockSecurityValidationInfo
    Private _isValid As Boolean = False
    Private _errDescription As String = Nothing

    Public Sub New(ByVal valid As Boolean, ByVal errDesc As String)
      IsValid = valid
      ErrDescription = errDesc
    End Sub

    Public Property ErrDescription() As String
      Get
        Return _errDescription
      End Get
      Set(ByVal value As String)
        _errDescription = value
      End Set
    End Property

    Public Property IsValid() As Boolean
      Get
        Return _isValid
      End Get
      Set(ByVal value As Boolean)
        _isValid = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' One district record together with its district number and fiscal year.
  ''' </summary>
  Public Class GLDSYSDistrict
    Implements ICloneable

    Private _distNo As String = Nothing
    Private _FY As String = Nothing
    Private _value As GLDSYS.DISTRICT = New GLDSYS.DISTRICT(Nothing)
    ''' <summary>
    ''' Computed once, on first use of this class, from the proxy's server data type, so
    ''' _MySocketProxy has to exist before the class is first touched.
    ''' </summary>
    Public Shared ReadOnly DLLRECSIZE As Integer = GLDSYS.DISTRICT.GetSize(_MySocketProxy.ServerDataType)
    ''' <summary>
    ''' A list record adds a 3-character district and a 4-character FY in front of the record body.
    ''' </summary>
    Public Shared ReadOnly SIZE As Integer = DLLRECSIZE + 7

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds a district from a list record; any error, such as a short string, returns the object
    ''' filled only as far as parsing got.
    ''' </summary>
    Public Shared Function Parse(ByVal theString As String) As GLDSYSDistrict
      Dim district As New GLDSYSDistrict()
      Try
        district.DistNo = theString.Substring(0, 3)
        district.FY = theString.Substring(3, 4)
        With district
          .Value = .Value.FromString(theString.Substring(7, DLLRECSIZE), _MySocketProxy.ServerDataType)
        End With
      Catch ex As Exception
      End Try
      Return district
    End Function

    Public Property DistNo() As String
      Get
        Return _distNo
      End Get
      Set(ByVal value As String)
        _distNo = value
      End Set
    End Property

    Public Property FY() As String
      Get
        Return _FY
      End Get
      Set(ByVal value As String)
        _FY = value
      End Set
    End Property

    Public Property Value() As GLDSYS.DISTRICT
      Get
        Return _value
      End Get
      Set(ByVal value As GLDSYS.DISTRICT)
        _value = value
      End Set
    End Property

    Public ReadOnly Property DisplayDesc() As String
      Get
        With Value
          Return .No & " - " & .Name
        End With
      End Get
    End Property

    ''' <summary>
    ''' MemberwiseClone copies the field values only and runs no constructor.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Return MemberwiseClone()
    End Function
  End Class

  ''' <summary>
  ''' Callback that ValidateWarehouseRange uses to report inaccessible warehouses.
  ''' </summary>
  Public Delegate Sub OutputMessage(ByVal msg As String)
#End Region

End Class
