' Drives a form that posts one stock adjustment or replacement against a warehouse stock item.
' Validation cascades from warehouse to stock. HandleWarehouseValidation ends in
' HandleStockValidation, which loads the stock record and its quantities into the "before" labels
' and then calls UpdateAdjQuantity. That method chains into UpdateAUPorVal, UpdateCUPSurcharge and
' UpdateValueAdjustment. Each asks a MasterfileBroker server call for "after" figures and writes
' them into labels that the next step parses. Control Tag properties carry the validated warehouse
' and stock records between steps, and SaveData runs ValidateData, builds the request in GetData
' from those labels and sends it as an add.
#Region " Imports "

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects
Imports System.Runtime.InteropServices

#End Region

''' <summary>
''' Shared globals (__GlobalDistrict, __GlobalWarehouse, __GlobalFY, __IsQDBI,
''' __SettingsAdjustMentReplacementDropdownIdx) set defaults and number formats here; the last one
''' is also written back when the form closes, so the next instance can reuse it.
''' </summary>
Public Class frmAdjustmentInfo

#Region " Constructors "

    ''' <summary>
    ''' Configures the toolbar and the quantity box, then runs startup chores; if the district
    ''' global is missing, the form closes before PeformStartupChores runs, so the dropdowns are
    ''' never filled.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

        MyBase.New(callingForm, mfr, mode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ''Inspect stock toolsrip and menu setting
        Me.tss1.Visible = True
        Me.tsmInspectStock.Visible = True
        Me.tsmTrackStock.Visible = True
        Me.tss2.Visible = True
        Me.tsbInspectStock.Visible = True
        Me.tsbTrackStock.Visible = True
        ' Inspect and track stay disabled until HandleStockValidation finds a stock record,
        ' because both read the record from txtDescription.Tag.
        Me.tsbInspectStock.Enabled = False
        Me.tsbTrackStock.Enabled = False
        ''end

        ''''START on Apr 3, 2013
        Try
            ' __IsQDBI decides whether quantities carry two decimals or none; MoneyPrecision set
            ' here is reused by txtAdjSoS_Validating, so with it off an entry such as 3.456 is
            ' reformatted with zero decimals instead of two.
            If (__IsQDBI) Then
                With txtAdjSoS
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Decimal
                    .MoneyPrecision = 2
                    .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                End With
            Else
                With txtAdjSoS
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Integer
                    .MoneyPrecision = 0
                    .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                End With
            End If
        Catch ex As Exception
        End Try
        ''''end

        'Set default Attachment Document Type
        MyClass._CurrAttachmentDocType = AttachmentDocType.Adjustments

        ' Without the district number, every warehouse, stock and class lookup below would fail,
        ' so the form stops here.
        If __GlobalDistrict Is Nothing Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Me.CloseForm()
            Return
        End If

        'Perform startup chores
        Me.PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Passes the mode value 0 through to the main constructor; the one-argument overload does the
    ''' same with no calling form.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)

        Me.New(callingForm, mfr, 0)

    End Sub

    Public Sub New(ByVal mfr As MasterfileRecordBase)

        Me.New(Nothing, mfr, 0)

    End Sub

#End Region

#Region " Overrides "

    ''' <summary>
    ''' Assigning to the function name sets the return value, so a fresh, empty launch info is
    ''' returned when no adjustment record is loaded.
    ''' </summary>
    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo

        'Clear the view parameters in case there is no current masterfile record
        GetAttachmentLaunchInfo = New AttachmentsManager.AttachmentLaunchInfo

        ' Any failing assignment below is skipped, leaving that field at its default instead of
        ' raising.
        On Error Resume Next

        If Not Me.CurrMFRecord Is Nothing Then

            GetAttachmentLaunchInfo.Dist = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
            GetAttachmentLaunchInfo.FY = Me.CurrMFRecord.YrNo
            GetAttachmentLaunchInfo.Code = Me.CurrMFRecord.SkNo

        End If

    End Function

    ''' <summary>
    ''' Fills the Adjustment/Replacement combo, builds the CUP dropdown with no warehouse record (so
    ''' its options come from the user's security settings), and makes the form's date pickers
    ''' nullable and empty.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()

        ''set dropdown values and select default value 
        With Me.cmbAdjRep
            .Clear()
            ' The tags "A" and "R" are what UpdateAdjQuantity sends to the server as the
            ' adjustment type.
            .AddItem("Adjustment  (A)", "A")
            .AddItem("Replacement (R)", "R")
            .SelectedIndex = 0
        End With

        'Set up CUP calculation dropdown
        UpdateCUPDropdown(Nothing)
        '  use the method here to change the date picker style
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Nullable)
        '  Me is Form object
        ClearDatesOnForm(Me)

    End Sub

    ''' <summary>
    ''' Resets the form for a new entry: warehouse and FY are filled only when empty, so the user's
    ''' last values survive a reset, while stock fields and computed labels are cleared.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()

        Try
            'Select warehouse from user profile
            'Set warehouse default to global default
            If String.IsNullOrEmpty(Me.txtWH.Text) Then Me.txtWH.Text = __GlobalWarehouse.Key

            ' Keeps two characters starting at index 2 of the global FY, so a four-character value
            ' keeps its last two.
            If String.IsNullOrEmpty(Me.txtFY.Text) Then Me.txtFY.Text = __GlobalFY.FY.Substring(2, 2)

            Me.qdtAdjDate.Value = GlobalServerCalls.GetSoftwareDate(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear).SoftwareDate
            ' If the server gives back a zero date, the picker falls back to the local date.
            If isZeroDate(Me.qdtAdjDate.DateOnScreen) Then
                Me.qdtAdjDate.ClearDate()
                Me.qdtAdjDate.Value = Date.Today
            End If

            Me.cmbCalcCUP.SelectedIndex = 0
            ' Default Adjustment/Replacement choice comes from security settings: index 0, index
            ' 1, or the index saved by FormClosing for "last used"; any failure falls back to
            ' index 0.
            Try
                'Select "Adjustment" as default in dropdown combo-box
                If ((UserSecurityManager.USERSEC_SAUPDT.AdjustmentReplacementDefaultValue = UserSecurityManager.AdjustmentReplacementLastUsedFlag.Adjustment)) Then
                    Me.cmbAdjRep.SelectedIndex = 0
                ElseIf UserSecurityManager.USERSEC_SAUPDT.AdjustmentReplacementDefaultValue = UserSecurityManager.AdjustmentReplacementLastUsedFlag.Replacement Then
                    Me.cmbAdjRep.SelectedIndex = 1

                    'Allows user selection to be persistent from run to run
                ElseIf UserSecurityManager.USERSEC_SAUPDT.AdjustmentReplacementDefaultValue = UserSecurityManager.AdjustmentReplacementLastUsedFlag.LastUsed Then
                    Me.cmbAdjRep.SelectedIndex = __SettingsAdjustMentReplacementDropdownIdx
                End If
            Catch ex As Exception
                Me.cmbAdjRep.SelectedIndex = 0
            End Try

            ' Before-values are cleared here; the warehouse validation that follows then runs
            ' stock validation with an empty stock number, which marks the stock as not defined
            ' and clears the computed values too.
            Me.txtStockNo.Clear()
            Me.txtSCNo.Clear()
            Me.txtUnitOrderDesc.Clear()
            Me.txtUnitIssueDesc.Clear()
            Me.txtRatioUOO.Clear()
            Me.txtToUOI.Clear()
            Me.lblSkAUP.Text = Nothing
            Me.lblSkCUP.Text = Nothing
            Me.lblSkSoS.Text = Nothing
            Me.lblSkValue.Text = Nothing
            Me.txtAdjDescription.Clear()
            ' The GL update checkbox starts from the user's security default each time the form is
            ' cleared.
            Me.chkAffectGL.Checked = UserSecurityManager.USERSEC_SAUPDT.AffectGL
            Me.lblAdjQty.Text = Nothing
            Me.lblAdjValue.Text = Nothing


            'Execute the warehouse validation procedures
            Me.HandleWarehouseValidation(Me.txtWH, New EventArgs)

            ' Status is cleared last, because the stock validation just run posts "Stock item is
            ' not defined".
            Me.DisplayStatus(Nothing)
            Me.txtStockNo.Focus()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Any loaded record only triggers a full reset; the adjustment form never shows the saved
    ''' record's fields, and change tracking is switched on afterward so the reset itself does not
    ''' mark the form dirty.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        If Not Me.CurrMasterfileRecord Is Nothing Then

            Me.ClearForm()

            'Permit the screen UI to track data changes
            Me.TrackDataChange = True

        End If

    End Sub

    ''' <summary>
    ''' Applies control enabling, and in add mode swaps in an empty adjustment record, which through
    ''' DisplayData clears the form.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)

        Try

            Me.DoCustomEnablingDisablingOfControls()

            If theMode = TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE Then
                Me.CurrMasterfileRecord = New MasterfileBroker.ADJUSTMENTRecord
                Me.DisplayData()
            End If

        Catch ex As Exception
        End Try

        ' Set attachment access
        Try

            ' Attachment rights come from the "SA" module; the buttons are shown but enabled only
            ' with access and outside add mode, since a record being added has nothing to attach
            ' to yet.
            MyClass._CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("SA")

            Me.tsbAttachments.Visible = True
            Me.tsmAttachments.Visible = True

            Me.tsbAttachments.Enabled = MyClass._CurrAttachmentAccess.HasAccess AndAlso _
                                                 theMode <> TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE
            Me.tsmAttachments.Enabled = MyClass._CurrAttachmentAccess.HasAccess AndAlso _
                                                 theMode <> TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' In add mode a blank warehouse is filled from the global default and focus goes to the
    ''' adjustment date; change mode does nothing extra.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        MyBase.BringFocusToControlAccordingToMode()

        Try

            If Mode = TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE Then

                If String.IsNullOrEmpty(Trim(Me.txtWH.Text)) Then Me.txtWH.Text = __GlobalWarehouse.Key
                Me.qdtAdjDate.Focus()

            ElseIf Mode = TELTANOREnumerations.DATA_FORM_MODE.DFM_CHANGE_MODE Then

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs the numeric checks and quantity recompute first, re-runs the FY/stock lookup, then
    ''' checks warehouse, date, fiscal year, stock item, quantity and description in that order,
    ''' stopping at the first failure with a status message and usually focusing the offending
    ''' control.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        Dim val As String

        ' Normalises the three key fields before anything reads them.
        VirtualReportForm.ValidateNumericValues(Me.txtWH, New EventArgs)
        VirtualReportForm.ValidateNumericValues(Me.txtFY, New EventArgs)
        VirtualReportForm.ValidateNumericValues(Me.txtStockNo, New EventArgs)

        ' Passing Me as sender makes UpdateAdjQuantity show its max-on-hand and negative-shelf
        ' message boxes; it returns False when no stock is loaded or the user rejects the
        ' adjustment.
        If Not UpdateAdjQuantity(Me, EventArgs.Empty) Then Return False

        'Force validating event to trigger on other controls
        Me.HandleFYValidation(Me.txtFY, New EventArgs)

        'Make sure warehouse is not empty
        val = Trim(Me.txtWH.Text)
        ' The warehouse label's Tag is set only by a successful HandleWarehouseValidation, so an
        ' empty Tag means the number did not resolve.
        If String.IsNullOrEmpty(val) Then
            Me.DisplayStatus("Please enter the warehouse number")
            Me.txtWH.Focus()
            Return False
        End If

        'Make sure warehouse exists
        If Me.lblWHName.Tag Is Nothing Then
            Me.DisplayStatus("This warehouse is not defined.")
            Me.txtWH.Focus()
            Return False
        End If

        'Make sure user is authorized to work with this WH
        If Not GlobalServerCalls.IsWarehouseAccessible(val) Then
            Me.DisplayStatus("You do not have access to WH: " & val)
            Me.txtWH.Focus()
            Return False
        End If

        'Make sure date is not zero
        If isZeroDate(Me.qdtAdjDate.DateOnScreen) Then
            Me.DisplayStatus("Please specify the adjustment date")
            Return False
        End If

        'Validate date
        Dim fy As MasterfileBroker.FiscalYear = New MasterfileBroker.FiscalYear(Me.txtWH.Text, Me.txtFY.Text)
        ' The date must fall inside the chosen FY and the FY must be open; unless the user's
        ' OverrideFY flag is set, the FY control's allowed range for stores transactions must also
        ' accept the date.
        If Not fy Is Nothing Then

            'Make sure that date is in the fy specified
            If Not IsDateInFiscalYear(fy.FY, Me.qdtAdjDate.DateOnScreen) Then
                Me.DisplayStatus("Adjustment date must be within the current FY")
                Me.qdtAdjDate.Focus()
                Return False
            End If

            'Validate FY
            If Not fy.Open Then
                Me.DisplayStatus("FY is not open")
                Me.txtFY.Focus()
                Return False
            End If

            'apply checking here start at 19 okt 08
            If Not (UserSecurityManager.USERSEC_SAUPDT.OverrideFY) AndAlso Not fy.ValidateNewItemDateRange(Me.qdtAdjDate.DateOnScreen, MasterfileBroker.FY_CONTROLRecord.TransactionType.STORES) Then
                Me.DisplayStatus("Your security settings do not allow adding an adjustment record on this date")
                Me.qdtAdjDate.Focus()
                Return False
            End If

        Else
            Me.DisplayStatus("The FY control record could not be obtained. Can't validate adjustment date")
            Me.txtFY.Focus()
            Return False
        End If

        ' CurrStockItem was just reset and reloaded by the HandleFYValidation call above, so this
        ' reflects the current warehouse, FY and stock number.
        If Me.CurrStockItem Is Nothing Then
            Me.DisplayStatus("Stock item not defined")
            Return False
        End If

        If Me.CurrStockItem.Deactivated Then
            Me.DisplayStatus("Stock item deactivated")
            Return False
        End If

        'Make sure there is something in Adjustmen/Stock On shelf
        val = Trim(Me.txtAdjSoS.Text)
        ' Only emptiness is checked here; numeric content was already enforced by
        ' txtAdjSoS_Validating.
        If String.IsNullOrEmpty(val) Then
            Me.DisplayStatus("Enter a value in the Stock on shelf/Adjustment field")
            Me.txtAdjSoS.Focus()
            Return False
        End If

        ' The description is mandatory only when the user's security settings demand it.
        If UserSecurityManager.USERSEC_SAUPDT.RequireDescriptionForNewAdjustment AndAlso String.IsNullOrEmpty(Trim(Me.txtAdjDescription.Text)) Then
            Me.DisplayStatus("Please enter the adjustment description")
            Me.txtAdjDescription.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Every save is an add: validation, request building, server call, then the shared post-commit
    ''' handling decides what the form shows next based on the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If Not Me.ValidateData Then Return False

        Me.GetData()

        Dim operation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Add
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult

        'Set result as the result of the add change delete call
        result = MasterfileBroker.AddAdjustmentRecord(_MySocketProxy, Me.CurrAdjustmentAddRequestParms, New MasterfileBroker.ADJUSTMENTRecord)
        ' The form's record is replaced with an empty one whatever the result, so the next
        ' DisplayData starts clean.
        Me.CurrMasterfileRecord = New MasterfileBroker.ADJUSTMENTRecord

        Return frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, operation, result)

    End Function

    Public Overrides Function DeleteData() As Boolean

    End Function

    ''' <summary>
    ''' Builds the add request from the validated stock item's keys and the computed labels; it
    ''' relies on ValidateData having ensured CurrStockItem is not Nothing.
    ''' </summary>
    Public Overrides Sub GetData()

        Dim stk As MasterfileBroker.STOCKRecord

        stk = Me.CurrStockItem
        Me.CurrAdjustmentAddRequestParms = New MasterfileBroker.ADJUSTMENTAddRequestParms(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, stk.WhNo, stk.YrNo, stk.SkNo)
        With Me.CurrAdjustmentAddRequestParms
            .AdjustmentDate = Me.qdtAdjDate.DateOnScreen
            .XferWH = Nothing
            ' Every request uses type "AD"; the Adjustment/Replacement choice reaches the server
            ' only through the quantities computed from it.
            .AdjustmentType = "AD" 'Hard coded!!!
            .GLUpdateFlag = Me.chkAffectGL.Checked
            Dim tmpAdjQty As Double = 0
            ' Labels that are empty or unparsable send 0, for example a cleared lblAdjQty gives
            ' AdjustedQty 0.
            Double.TryParse(Me.lblAdjQty.Text, tmpAdjQty)

            Dim tmpAdjVal As Double = 0
            Double.TryParse(Me.lblAdjValue.Text, tmpAdjVal)

            Dim tmpAfterAUP As Double = 0
            Double.TryParse(Me.lblAfterAUP.Text, tmpAfterAUP)

            Dim tmpAfterCUP As Double = 0
            Double.TryParse(Me.txtAfterCUP.Text, tmpAfterCUP)

            .AdjustedQty = tmpAdjQty
            .AdjustedValue = tmpAdjVal
            .AdjustedAUP = tmpAfterAUP
            .AdjustedCUP = tmpAfterCUP

        End With

        ' Runs after the numeric fields so the description array is attached to the same request
        ' object.
        Me.PopulateAdjustmentDescriptionEx()

    End Sub

    ''' <summary>
    ''' Stores at most three description lines; the array always has three slots, and an empty or
    ''' blank description leaves all three as Nothing.
    ''' </summary>
    Private Sub PopulateAdjustmentDescriptionEx()
        Dim InputString As String
        Dim stringArray As String()
        Dim idx As Integer

        ' New String(2) {} creates slots 0 to 2.
        Me.CurrAdjustmentAddRequestParms.AdjustmentDescription = New String(2) {}

        InputString = RTrim(Me.txtAdjDescription.Text)
        If Not String.IsNullOrEmpty(InputString) Then
            stringArray = SplitMultilineText()
            idx = 0
            If stringArray Is Nothing = False Then
                For Each line As String In stringArray
                    ' Lines after the third are dropped, so with five wrapped lines only the first
                    ' three are sent.
                    If idx > 2 Then Exit For
                    Me.CurrAdjustmentAddRequestParms.AdjustmentDescription(idx) = line
                    idx += 1
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Standard edit-control messages: line count, copy one line, length of a line, and character
    ''' index where a line starts.
    ''' </summary>
    Private Const EM_GETLINECOUNT As Integer = &HBA
    Private Const EM_GETLINE As Integer = &HC4
    Private Const EM_LINELENGTH As Integer = &HC1
    Private Const EM_LINEINDEX As Integer = &HBB

    ''' <summary>
    ''' Splits the description as the edit control has wrapped it, one string per displayed line,
    ''' using a native buffer per line.
    ''' </summary>
    Private Function SplitMultilineText() As String()

        Dim retArray As String()
        Dim lineCount As Integer
        Dim idx As Integer
        Dim offset As Integer
        Dim length As Integer
        Dim lBuf As String
        Dim lpBuf As IntPtr

        ' When the control reports zero lines, the TextBox's own Lines array is returned instead,
        ' which splits only at hard line breaks.
        lineCount = SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINECOUNT, 0, IntPtr.Zero)
        ' Where the edit control does not answer its messages (Mono), the box's own lines stand in.
        If lineCount = 0 Then Return Me.txtAdjDescription.Lines
        idx = 0
        offset = 0
        length = 0
        lBuf = ""

        ' One slot per displayed line, so a three-line box gives indices 0 to 2.
        ReDim retArray(lineCount - 1)

        For idx = 0 To lineCount - 1


            ' EM_LINELENGTH takes a character index, not a line number, so the line's start offset
            ' is looked up first.
            offset = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINEINDEX, idx, IntPtr.Zero)
            length = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINELENGTH, offset, IntPtr.Zero)

            ' EM_GETLINE reads the buffer's first two bytes as the maximum characters to copy; for
            ' a 300-character line the bytes are 300 And 255 = 44 and 300 \ 256 = 1.
            lBuf = New String("0"c, length + 2)
            Mid(lBuf, 1, 1) = Chr(length And 255)
            Mid(lBuf, 2, 1) = Chr(length \ 256)

            'Allocate the buffer
            lpBuf = Marshal.StringToHGlobalAnsi(lBuf)

            SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINE, idx, lpBuf)

            ' The copied text overwrites the start of the buffer but is not null-terminated, so
            ' the filler characters remain after it and are cut off by taking only length
            ' characters; an empty line gives "".
            lBuf = Marshal.PtrToStringAnsi(lpBuf)
            lBuf = lBuf.Substring(0, length)

            retArray(idx) = lBuf

            ' The native buffer is freed on each pass, so one allocation exists at a time.
            Marshal.FreeHGlobal(lpBuf)
            lpBuf = IntPtr.Zero

        Next

        Return retArray
    End Function

    ''' <summary>
    ''' Declares the ANSI SendMessage entry point with an integer wParam and pointer lParam,
    ''' matching how the line messages above are sent.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function SendMessageINT(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As IntPtr) As Integer
    End Function

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Opens the stock item held in txtDescription.Tag; an already loaded maintenance screen is
    ''' restored, set to lookup only and refreshed, otherwise a new stock form is opened from this
    ''' form.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim stock As MasterfileBroker.STOCKRecord
            Dim popup As frmMasterfileMaintenanceFormBase

            ' The Tag is set only when HandleStockValidation found the item, so Nothing here means
            ' no valid stock item.
            stock = Me.txtDescription.Tag
            If Not stock Is Nothing Then

                'Get maintenance screen loaded for the stock item
                popup = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(stock, TELTANOREnumerations.DATA_FORM_MODE.DFM_NORMAL_MODE)

                If Not popup Is Nothing Then
                    If popup.WindowState = System.Windows.Forms.FormWindowState.Minimized Then popup.WindowState = System.Windows.Forms.FormWindowState.Normal
                    popup.LookUpOnly = True
                    popup.CurrMasterfileRecord = stock
                    popup.DisplayData()
                    popup.Focus()

                Else

                    'Show the stock item form if no instance is already loaded
                    Dim d As New frmStockItemInfo(Me.FindForm, stock, 0, True)
                    d.ShowForm(Me.FindForm)

                End If
            Else
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Passes the validated stock record from txtDescription.Tag to stock tracking; any exception
    ''' is ignored.
    ''' </summary>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)

        Try

            LaunchStockTracking(CType(txtDescription.Tag, MasterfileBroker.STOCKRecord))

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Set only by GetData, so it holds the request from the most recent save attempt.
    ''' </summary>
    Public Property CurrAdjustmentAddRequestParms() As MasterfileBroker.ADJUSTMENTAddRequestParms
        Get
            Return _currAdjustmentAddRequestParms
        End Get
        Private Set(ByVal value As MasterfileBroker.ADJUSTMENTAddRequestParms)
            _currAdjustmentAddRequestParms = value
        End Set
    End Property
    Private _currAdjustmentAddRequestParms As MasterfileBroker.ADJUSTMENTAddRequestParms = Nothing

    ''' <summary>
    ''' Set to Nothing at the start of every stock validation and filled only when the lookup
    ''' succeeds.
    ''' </summary>
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Private Set(ByVal value As MasterfileBroker.STOCKRecord)
            _currStockItem = value
        End Set
    End Property
    Private _currStockItem As MasterfileBroker.STOCKRecord = Nothing

    ''' <summary>
    ''' Setting this rebuilds the CUP dropdown, so each warehouse validation also resets the CUP
    ''' choice.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return Me._currWHParmRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)
            Me._currWHParmRecord = value
            Me.UpdateCUPDropdown(value)
        End Set
    End Property
    Private _currWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord = Nothing

    ''' <summary>
    ''' Fills cmbCalcCUP from the entries table: a surcharged warehouse gets only "use before CUP",
    ''' otherwise the rows named in the user's CUPDropdownOptions are added in the order given.
    ''' </summary>
    Private Sub UpdateCUPDropdown(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)

        'Dropdown listbox values: 
        ' 1. Use "before" CUP value
        ' 2. Auto-calculate "after" CUP value
        ' 3. Manually enter "after" CUP value
        ' These entries will appear depending on the selected param for the warehouse
        With Me.cmbCalcCUP
            .Clear()

            'Dropdown options depend on the surcharge param of the subject warehouse
            '1. Surcharge set: only Use "before" CUP value is added to the combo.
            '2. Otherwise: the options from the user security settings are added.
            Dim isSurchargeSet As Boolean = (value IsNot Nothing AndAlso "F".Contains(value.WHSurchargeFlag))

            ' isSurchargeSet tests the record's flag with "F".Contains and is False when no record
            ' is given, as at startup.
            If (isSurchargeSet) Then
                .AddItem(Me._cupDropdownEntries(0, 0), Me._cupDropdownEntries(0, 1))
                .SelectedIndex = 0
            Else
                ' Each option string is a one-based row number: "2" selects row 1, auto-calculate;
                ' "0" or an unparsable string stays 0 and selects row 0.
                Dim _cupDropdownOptions() As String = UserSecurityManager.USERSEC_SAUPDT.CUPDropdownOptions
                For Each itm As String In _cupDropdownOptions
                    Dim col2 As Integer = 0
                    Integer.TryParse(itm, col2)
                    If (col2 > 0) Then
                        col2 -= 1
                    End If
                    .AddItem(Me._cupDropdownEntries(col2, 0), Me._cupDropdownEntries(col2, 1))
                Next
                ' With two or more options the second is preselected, otherwise the first.
                .SelectedIndex = IIf(.ListCount > 1, 1, 0)

            End If

        End With

    End Sub
    ''' <summary>
    ''' Three rows of display text and tag; the tags "1", "2" and "3" are what the CUP handlers
    ''' compare against.
    ''' </summary>
    Private _cupDropdownEntries(,) As String = {{"Use ""before"" CUP value", "1"}, {"Auto-calculate ""after"" CUP value", "2"}, {"Manually enter ""after"" CUP value", "3"}}

    ''' <summary>
    ''' TryCast gives Nothing when the current record is not an adjustment record.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.ADJUSTMENTRecord
        Get
            Return TryCast(Me.CurrMasterfileRecord, MasterfileBroker.ADJUSTMENTRecord)
        End Get
    End Property


#End Region

#Region " Class Members "

    ''' <summary>
    ''' Shared TextChanged handler: marks the form dirty outside add mode, and keeps the adjustment
    ''' AUP and value boxes mutually exclusive.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAfterCUP.TextChanged, _
            txtWH.TextChanged, _
            txtStockNo.TextChanged, _
            txtFY.TextChanged, _
            txtAdjAUP.TextChanged, _
            txtAdjDescription.TextChanged, _
            txtAdjValue.TextChanged, _
            txtAdjSoS.TextChanged

        ' Dirty is never set in add mode, and only while TrackDataChange is on.
        Me.IsDirty = Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE AndAlso TrackDataChange

        ' Clearing one box below raises TextChanged for the other; this flag stops that nested
        ' call from undoing the first box's state.
        If _textSynchOn Then Exit Sub

        ' Typing an AUP clears and locks the value box, and emptying the AUP unlocks it; the value
        ' box does the same to the AUP box, but only when the user may make adjustments.
        If sender Is txtAdjAUP Then

            If UserSecurityManager.USERSEC_SAUPDT.AllowAdjustments Then
                _textSynchOn = True

                Dim val As String = Me.txtAdjAUP.Text

                With Me.txtAdjValue
                    'Editable when AUP text is not empty
                    If String.IsNullOrEmpty(Trim(val)) Then
                        .Editable = True
                        .TabStop = True
                    Else
                        .Clear()
                        .Editable = False
                        .TabStop = False
                    End If

                End With

                _textSynchOn = False
            End If

        ElseIf sender Is txtAdjValue Then

            If UserSecurityManager.USERSEC_SAUPDT.AllowAdjustments Then
                _textSynchOn = True

                Dim val As String = Me.txtAdjValue.Text

                With Me.txtAdjAUP
                    'Editable when val text is not empty
                    If String.IsNullOrEmpty(Trim(val)) Then
                        .Editable = True
                        .TabStop = True
                    Else
                        .Clear()
                        .Editable = False
                        .TabStop = False
                    End If

                End With

                _textSynchOn = False
            End If

        End If

    End Sub
    Private _textSynchOn As Boolean = False

    ''' <summary>
    ''' A changed FY only matters because the stock lookup is keyed by it, so stock validation is
    ''' re-run.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated

        'Do the stock scan prod/fy validation
        Me.HandleStockValidation(Me.txtStockNo, e)

    End Sub

    ''' <summary>
    ''' Resolves the warehouse, stores the record in lblWHName.Tag and loads its parameter record,
    ''' then re-runs stock validation so the stock fields match the warehouse.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.Validated

        Dim wh As String
        Dim wr As MasterfileBroker.WAREHOUSERecord
        Dim clr1 As Color = Color.Blue
        Dim clr2 As Color = Color.Maroon
        Dim valResult As MasterfileBroker.ValidateWHParmsResult

        wh = Me.txtWH.Text

        If Not String.IsNullOrEmpty(wh) Then

            'Validate warehouse parameters
            valResult = MasterfileBroker.GetWHParmsValidationResult(sender, e, wh)

            ' Parameter validation runs before the record fetch; only if it passes is the
            ' warehouse record looked up by district and number.
            If Not valResult Is Nothing AndAlso valResult.IsAllValid Then

                'Cache WH retrieval
                wr = MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, wh))

                If Not wr Is Nothing Then
                    With Me.lblWHName
                        .ForeColor = clr1
                        .Text = Trim(CType(wr.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).Name)
                        .Tag = wr
                    End With
                    Try

                        ' Setting CurrWHParmRecord also rebuilds the CUP dropdown for this
                        ' warehouse.
                        Me.CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(Me.txtWH.Text)

                    Catch ex As Exception
                    End Try
                Else
                    With Me.lblWHName
                        .ForeColor = clr2
                        .Text = "<WAREHOUSE NOT DEFINED>"
                        .Tag = Nothing
                    End With
                    Try
                        Me.CurrWHParmRecord = Nothing
                    Catch ex As Exception
                    End Try
                End If

            Else
                ' On failed parameter validation the dialog is shown; if the entry was not already
                ' the global warehouse, the field is reset to it and validation runs again, which
                ' ends the recursion after one level.
                MasterfileBroker.ShowWHParmsValidationDialog(sender, e, valResult)
                ' This falls back to the global warehouse and validates again. When the global
                ' warehouse itself fails, the warehouse is marked as not defined instead.
                If wh <> __GlobalWarehouse.WhNo Then
                    ' The recursive call already ran stock validation, so this path returns before
                    ' the call at the end.
                    Me.txtWH.Text = __GlobalWarehouse.WhNo
                    HandleWarehouseValidation(sender, e)
                    Return
                End If
                ' Reached when the global warehouse itself fails; CurrWHParmRecord is left as it
                ' was on this path.
                With Me.lblWHName
                    .ForeColor = clr2
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If

        Else
            ' An empty warehouse clears its Tag, which downstream validations treat as no
            ' warehouse.
            With Me.lblWHName
                .ForeColor = clr2
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
            End With
            Try
                Me.CurrWHParmRecord = Nothing
            Catch ex As Exception
            End Try
        End If

        'Execute the stock validation procedures
        Me.HandleStockValidation(Me.txtStockNo, e)

    End Sub

    ''' <summary>
    ''' Looks up the stock class for the current warehouse and shows its name; without a validated
    ''' warehouse, an empty class number or a failed lookup it shows "not defined" and clears the
    ''' Tag.
    ''' </summary>
    Private Sub HandleStockClassValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSCNo.Validated

        Dim clr1 As Color = Color.Blue
        Dim clr2 As Color = Color.Maroon

        'Make sure a warehouse is defined
        If Me.lblWHName.Tag Is Nothing Then
            ' Without a resolved warehouse the class lookup cannot be keyed, so it is marked
            ' undefined without a server call.
            With Me.lblStockClassName
                .ForeColor = clr2
                .Text = "<STOCK CLASS NOT DEFINED>"
                .Tag = Nothing
            End With
            Exit Sub
        End If

        'Variables
        Dim wh, sc As String
        Dim screc As MasterfileBroker.STOCK_CLASSRecord
        Dim defstockclass As New TELTANORSystem.Databases.STRSYS.STOCK_CLASS

        wh = Me.txtWH.Text
        sc = Me.txtSCNo.Text

        ' The class number is filled by HandleStockValidation from the stock record, so it
        ' normally follows the stock item.
        If Not String.IsNullOrEmpty(sc) Then

            'Fetch the stock class from cache 
            screc = MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo, wh, sc))

            If Not screc Is Nothing Then

                defstockclass = screc.Value

                'Check to see if we retrieved the stock class for the warehouse we want
                With Me.lblStockClassName
                    .ForeColor = clr1
                    .Text = Trim(defstockclass.Name)
                    .Tag = screc
                End With
            Else

                'Invalid stock class
                With Me.lblStockClassName
                    .ForeColor = clr2
                    .Text = "<STOCK CLASS NOT DEFINED>"
                    .Tag = Nothing
                End With

            End If

        Else

            'Invalid stock class
            With Me.lblStockClassName
                .ForeColor = clr2
                .Text = "<STOCK CLASS NOT DEFINED>"
                .Tag = Nothing
            End With

        End If

    End Sub

    ''' <summary>
    ''' Fetches the stock item for warehouse, FY and stock number, loads its on-shelf quantity and
    ''' value, fills the "before" fields, then revalidates the class and recomputes the adjustment;
    ''' each failure path resets the same fields and clears computed values.
    ''' </summary>
    Private Sub HandleStockValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated

        Dim wh, fy, sk As String

        Dim stkrec As MasterfileBroker.STOCKRecord

        Dim clr1 As Color = Color.Blue
        Dim clr2 As Color = Color.Maroon

        ' Resetting first means any failure path leaves no stale stock item and disabled
        ' inspect/track buttons.
        Me.CurrStockItem = Nothing
        Me.tsbInspectStock.Enabled = False
        Me.tsbTrackStock.Enabled = False

        ' lblWHName.Tag is the marker of a validated warehouse set by HandleWarehouseValidation.
        If Me.lblWHName.Tag Is Nothing Then
            With Me.txtDescription
                .ForeColor = clr2
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
            With Me.txtShortDesc
                .ForeColor = clr2
                .Text = "<STOCK ITEM NOT DEFINED>"
            End With
            Me.DisplayStatus("Stock item is not defined")
            Me.txtSCNo.Clear()
            Me.txtUnitOrderDesc.Clear()
            Me.txtUnitIssueDesc.Clear()
            Me.txtRatioUOO.Clear()
            Me.txtToUOI.Clear()
            Me.lblSkAUP.Text = Nothing
            Me.lblSkCUP.Text = Nothing
            Me.lblSkSoS.Text = Nothing
            Me.lblSkValue.Text = Nothing
            Me.ClearComputedValues()
            Me.HandleStockClassValidation(Me.txtSCNo, e)
            Exit Sub

        End If

        ' The lookup needs both a FY and a stock number; the text values are used as typed.
        wh = Me.txtWH.Text
        fy = Me.txtFY.Text
        sk = Me.txtStockNo.Text

        'Fetch the stock item if the fy fetch up a valid item
        If Not String.IsNullOrEmpty(fy) Then

            If Not String.IsNullOrEmpty(sk) Then

                'Fetch the stock item
                stkrec = MasterfileBroker.GetStockRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, wh, fy, sk))

                ' Quantity data is fetched separately and attached to the record, since lblSkSoS,
                ' lblSkValue and UpdateAdjQuantity read it from StockQuantityInfo.
                If Not stkrec Is Nothing Then

                    ' 5 Nov 2008: getting qty info from cache
                    Dim qtyParms As New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, stkrec.WhNo, stkrec.SkNo, getFullYear(stkrec.YrNo), "0000", True)
                    stkrec.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(_MySocketProxy, qtyParms)

                    ' The record goes both into CurrStockItem and into txtDescription.Tag, which
                    ' inspect, track and the CUP surcharge read.
                    Me.CurrStockItem = stkrec
                    Dim stocksysrec As TELTANORSystem.Databases.STRSYS.STOCK = stkrec.Value
                    With Me.txtDescription
                        .ForeColor = clr1
                        .Text = Trim(stocksysrec.Desc)
                        .Tag = stkrec
                    End With
                    With Me.txtShortDesc
                        .ForeColor = clr1
                        .Text = Trim(stocksysrec.DescShort)
                    End With

                    Me.tsbInspectStock.Enabled = True
                    Me.tsbTrackStock.Enabled = True

                    ' These fields are display only, as DoCustomEnablingDisablingOfControls makes
                    ' them non-editable.
                    Me.txtSCNo.Text = stocksysrec.ScNo
                    Me.txtUnitOrderDesc.Text = stocksysrec.UnitOrder
                    Me.txtUnitIssueDesc.Text = stocksysrec.UnitIssue

                    ' Ratios are formatted with no decimals and limited to each box's MaxLength.
                    Me.txtRatioUOO.Text = GetFormattedNumericValue(stocksysrec.RatioUoo, 0, Me.txtRatioUOO.MaxLength, True)
                    Me.txtToUOI.Text = GetFormattedNumericValue(stocksysrec.RatioUoi, 0, Me.txtToUOI.MaxLength, True)

                    ' Before AUP and CUP keep four decimals in a 12-character field;
                    ' UpdateAUPorVal parses lblSkAUP back when no adjustment price or value is
                    ' entered.
                    Me.lblSkAUP.Text = GetFormattedNumericValue(stocksysrec.AvgUnitPrice, 4, 12, False)
                    Me.lblSkCUP.Text = GetFormattedNumericValue(stocksysrec.ChgUnitPrice, 4, 12, False)

                    ''this part autopopulates the after CUP when the dropdown is selected = 1
                    If CStr(GetSelectedListItemTag(Me.cmbCalcCUP)) = "1" Then
                        ' With "use before CUP" selected (tag "1"), the after CUP simply repeats
                        ' the stock item's CUP.
                        Me.txtAfterCUP.Text = Me.lblSkCUP.Text

                    End If

                    ''START on Apr 3, 2013
                    Dim formatLen As Integer = IIf(__IsQDBI, 2, 0)
                    ' On-shelf uses the same decimal rule as the quantity box, so both sides of
                    ' the calculation match.
                    Me.lblSkSoS.Text = GetFormattedNumericValue(stkrec.StockQuantityInfo.StockOnShelf, formatLen, 9, True)
                    ''end

                    Me.lblSkValue.Text = FormatNumericString(stkrec.StockQuantityInfo.CurrentValue, "#0.00")


                    'Validate/setup class number field
                    Me.HandleStockClassValidation(Me.txtSCNo, e)

                    ' The adjustment is recomputed for the new stock item; the sender passed on
                    ' decides whether UpdateAdjQuantity shows its warning dialogs.
                    Me.UpdateAdjQuantity(sender, e)

                Else

                    'Invalid stock 
                    With Me.txtDescription
                        .ForeColor = clr2
                        .Text = "<STOCK ITEM NOT DEFINED>"
                        .Tag = Nothing
                    End With
                    With Me.txtShortDesc
                        .ForeColor = clr2
                        .Text = "<STOCK ITEM NOT DEFINED>"
                    End With
                    ' Same reset as the no-warehouse path; the class validation after it marks the
                    ' class undefined because txtSCNo was cleared.
                    Me.DisplayStatus("Stock item is not defined")
                    Me.txtSCNo.Clear()
                    Me.txtUnitOrderDesc.Clear()
                    Me.txtUnitIssueDesc.Clear()
                    Me.txtRatioUOO.Clear()
                    Me.txtToUOI.Clear()
                    Me.lblSkAUP.Text = Nothing
                    Me.lblSkCUP.Text = Nothing
                    Me.lblSkSoS.Text = Nothing
                    Me.lblSkValue.Text = Nothing
                    Me.ClearComputedValues()

                    Me.HandleStockClassValidation(Me.txtSCNo, e)

                End If

            Else

                'Invalid stock
                With Me.txtDescription
                    .ForeColor = clr2
                    .Text = "<STOCK ITEM NOT DEFINED>"
                    .Tag = Nothing
                End With
                With Me.txtShortDesc
                    .ForeColor = clr2
                    .Text = "<STOCK ITEM NOT DEFINED>"
                End With
                ' An empty stock number gives the same reset without a server call.
                Me.DisplayStatus("Stock item is not defined")
                Me.txtSCNo.Clear()
                Me.txtUnitOrderDesc.Clear()
                Me.txtUnitIssueDesc.Clear()
                Me.txtRatioUOO.Clear()
                Me.txtToUOI.Clear()
                Me.lblSkAUP.Text = Nothing
                Me.lblSkCUP.Text = Nothing
                Me.lblSkSoS.Text = Nothing
                Me.lblSkValue.Text = Nothing
                Me.ClearComputedValues()

                Me.HandleStockClassValidation(Me.txtSCNo, e)

            End If

        Else

            'FY is invalid -- cant lookup stock item
            'Invalid stock item
            With Me.txtDescription
                .ForeColor = clr2
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
            With Me.txtShortDesc
                .ForeColor = clr2
                .Text = "<STOCK ITEM NOT DEFINED>"
            End With
            ' With no FY the stock item cannot be looked up, so the same reset applies.
            Me.DisplayStatus("Stock item is not defined")
            Me.txtSCNo.Clear()
            Me.txtUnitOrderDesc.Clear()
            Me.txtUnitIssueDesc.Clear()
            Me.txtRatioUOO.Clear()
            Me.txtToUOI.Clear()
            Me.lblSkAUP.Text = Nothing
            Me.lblSkCUP.Text = Nothing
            Me.lblSkSoS.Text = Nothing
            Me.lblSkValue.Text = Nothing
            Me.ClearComputedValues()

            Me.HandleStockClassValidation(Me.txtSCNo, e)

        End If

    End Sub

    ''' <summary>
    ''' Clears the after CUP, then sets it by tag: "3" lets the user type it, "1" copies the before
    ''' CUP, and any other tag computes it through UpdateCUPSurcharge.
    ''' </summary>
    Private Sub cmbCalcCUP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalcCUP.SelectedIndexChanged
        Try
            Me.IsDirty = Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.DFM_ADD_MODE AndAlso TrackDataChange

            With Me.txtAfterCUP

                .Clear()

                'Make txtAfterCup editable?
                If CStr(GetSelectedListItemTag(Me.cmbCalcCUP)) = "3" Then    ' Manually enter "after" CUP value. Before 28 May 2011 
                    'it was =1
                    .Editable = True
                    .TabStop = True
                Else
                    .Editable = False
                    .TabStop = False

                    ' The after CUP box stays read-only for both computed choices.
                    If GetSelectedListItemTag(Me.cmbCalcCUP) = "1" Then
                        .Text = Me.lblSkCUP.Text

                    Else
                        ' UpdateCUPSurcharge only acts when the tag is "2", so this leaves the box
                        ' empty for any other tag.
                        Me.UpdateCUPSurcharge()
                    End If
                End If

            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' After the quantity is accepted, the whole chain from quantity to value adjustment is
    ''' recomputed, with warning dialogs, because the sender is txtAdjSoS.
    ''' </summary>
    Private Sub txtAdjSoS_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdjSoS.Validated
        Me.UpdateAdjQuantity(sender, e)
    End Sub

    Private Sub cmbAdjRep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAdjRep.SelectedIndexChanged
        ' Index -1 occurs while the combo is cleared, before items exist; recomputing then would
        ' read no adjustment type.
        If Me.cmbAdjRep.SelectedIndex >= 0 Then 'Modified 3/31/2009
            Me.UpdateAdjQuantity(sender, e)
        End If
    End Sub

    Private Sub txtAdjValue_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdjValue.Validated, txtAdjAUP.Validated
        ' Only the box the user is allowed to type in triggers a recompute; the locked partner box
        ' is ignored.
        If TypeOf sender Is TELTANORTextBox AndAlso DirectCast(sender, TELTANORTextBox).Editable Then Me.UpdateAUPorVal()
    End Sub

    ''' <summary>
    ''' Empty input passes; non-numeric input is cleared and Cancel keeps focus in the box; numeric
    ''' input is reformatted to the box's precision.
    ''' </summary>
    Private Sub txtAdjSoS_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAdjSoS.Validating
        Dim txt As String
        Try
            txt = Me.txtAdjSoS.Text
            Me.DisplayStatus(Nothing)
            If String.IsNullOrEmpty(Trim(txt)) Then Exit Sub
            If Not IsNumeric(txt) Then
                Me.txtAdjSoS.Clear()
                Me.DisplayStatus("Please enter a numeric amount")
                e.Cancel = True
                Exit Sub
            End If

            'formatted output value
            Me.txtAdjSoS.Text = GetFormattedNumericValue(Me.txtAdjSoS.Text, Me.txtAdjSoS.MoneyPrecision, Me.txtAdjSoS.MaxLength, True)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Limits the description to two hard line breaks and lets MaxLength grow by two characters per
    ''' CR/LF pair, so the text limit stays 180 characters excluding breaks.
    ''' </summary>
    Private Sub txtAdjDescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdjDescription.KeyDown

        ' Static keeps the count between keystrokes on this form instance; the check below uses
        ' the count stored by the previous KeyDown.
        Static lineBreaks As Integer = 0

        Dim txt As String
        Dim counter As Integer
        Dim currChar As String
        Dim nextChar As String
        Dim maxLen As Integer


        'Do not permit another CR/LF once the text holds 2 line breaks
        If lineBreaks >= 2 Then
            ' Only the Enter key is suppressed; other keys still go through once two breaks exist.
            If e.KeyValue = Keys.Enter Then
                e.SuppressKeyPress = True
            End If
        End If


        'Find out and change max length if crlf's are more than 2
        'This strategy allows for support of multi-line data entry
        'but breaks the lineseparation of the text so that the words
        'are not sepoarated

        '2 bytes form crlf
        'this .key property scan may not be reliable
        '.keyascii property may need to be used to make sure
        'all multiple codes are caught
        Dim counter1 As Integer = 0

        txt = Me.txtAdjDescription.Text
        If Not String.IsNullOrEmpty(txt) AndAlso txt.Length >= 2 Then

            ' Padding an odd length with a space adds one more pass to the loop without changing
            ' which pairs are found.
            If txt.Length Mod 2 <> 0 Then txt = txt & Space(1)

            For counter = 0 To txt.Length - 2
                currChar = txt.Substring(counter)
                nextChar = txt.Substring(counter + 1)
                ' Asc reads the first character of each substring, so this compares the character
                ' at counter with the one after it.
                If Asc(currChar) = 13 AndAlso Asc(nextChar) = 10 Then
                    counter1 += 1
                End If
            Next
            lineBreaks = counter1
            ' For example, text with two CR/LF pairs gets MaxLength 180 + 4 = 184.
            maxLen = 180 + (lineBreaks * 2)
            Me.txtAdjDescription.MaxLength = maxLen
        Else
            lineBreaks = 0
        End If
    End Sub

#Region " Others "

    ''' <summary>
    ''' Adjustment AUP and value are editable and tab stops only when the user may make adjustments;
    ''' the descriptive stock fields are always read-only.
    ''' </summary>
    Private Sub DoCustomEnablingDisablingOfControls()

        Try

            'Disable editing of adjustments if user does not have the right
            Me.txtAdjValue.Editable = UserSecurityManager.USERSEC_SAUPDT.AllowAdjustments
            Me.txtAdjAUP.Editable = UserSecurityManager.USERSEC_SAUPDT.AllowAdjustments
            Me.txtAdjValue.TabStop = Me.txtAdjValue.Editable
            Me.txtAdjAUP.TabStop = Me.txtAdjAUP.Editable

            'Disable all other controls
            Me.txtSCNo.Editable = False
            Me.txtDescription.Editable = False
            Me.txtShortDesc.Editable = False
            Me.txtRatioUOO.Editable = False
            Me.txtToUOI.Editable = False
            Me.txtUnitIssueDesc.Editable = False
            Me.txtUnitOrderDesc.Editable = False

        Catch ex As Exception
        End Try

    End Sub

    'Returns False if there was an error in adj value, clears computed values on screen
    Private Function UpdateAdjQuantity(ByVal sender As Object, ByVal e As EventArgs) As Boolean

        ' Computes the after on-shelf quantity and adjustment quantity from the server, checks
        ' max-on-hand and negative on-shelf limits, then continues through UpdateAUPorVal; without
        ' a loaded stock item it clears the computed values and returns False.
        If String.IsNullOrEmpty(Me.lblSkSoS.Text) Then

            Me.ClearComputedValues()
            Return False
        End If

        Dim skSoS As Double = 0.0
        Dim adjQty As Double = 0.0

        ' Unparsable text counts as 0, so an empty quantity box computes as a zero adjustment.
        Double.TryParse(Me.lblSkSoS.Text, skSoS)

        Double.TryParse(Me.txtAdjSoS.Text, adjQty)

        Dim adjusmentType As String

        ' The tag "A" or "R" of the selected item is sent as the adjustment type, for example
        ' shelf 12, entry 3 and "A".
        adjusmentType = GetSelectedListItemTag(Me.cmbAdjRep)

        Dim qtyParms As New MasterfileBroker.AdjustedQuantityGetParms(skSoS, adjQty, adjusmentType)
        Dim qtyInfo As MasterfileBroker.AdjustedQuantityInfo

        ' The result of this first call is what the form displays; the two calls below only feed
        ' the warnings.
        qtyInfo = MasterfileBroker.GetAdjustedQuantityInfo(_MySocketProxy, qtyParms)

        If Not qtyInfo Is Nothing Then

            ' A non-Nothing result implies the stock lookup succeeded, since lblSkSoS is filled
            ' only then, so CurrStockItem is set here.
            Dim val As TELTANORSystem.Databases.STRSYS.STOCK = Me.CurrStockItem.Value

            Dim sku_soh As Double = CurrStockItem.StockQuantityInfo.StockOnHand 'Stock on hand
            Dim sku_soh_qty As Double = CurrStockItem.StockQuantityInfo.StockOnShelf ' Stock on shelf qty
            Dim sku_max_on_hand As Double = val.MaxOnhand 'Maximum on hand

            ' Get the sota for after the requested adjustment has been applied
            Dim soh_evalParms As MasterfileBroker.AdjustedQuantityGetParms
            Dim soh_evalInfo As MasterfileBroker.AdjustedQuantityInfo
            ' The same adjustment applied to stock on hand is compared against the item's maximum
            ' on hand.
            soh_evalParms = New MasterfileBroker.AdjustedQuantityGetParms(sku_soh, adjQty, adjusmentType)
            soh_evalInfo = MasterfileBroker.GetAdjustedQuantityInfo(_MySocketProxy, soh_evalParms)

            Dim soh_evalParms_soh_qty As MasterfileBroker.AdjustedQuantityGetParms
            Dim soh_evalInfo_soh_qty As MasterfileBroker.AdjustedQuantityInfo
            ' The same adjustment applied to the record's on-shelf quantity is tested for going
            ' below zero.
            soh_evalParms_soh_qty = New MasterfileBroker.AdjustedQuantityGetParms(sku_soh_qty, adjQty, adjusmentType)
            soh_evalInfo_soh_qty = MasterfileBroker.GetAdjustedQuantityInfo(_MySocketProxy, soh_evalParms_soh_qty)

            Dim warn_max_on_hand As Boolean = False
            Dim warn_negative_oh As Boolean = False

            ' A missing server answer leaves the corresponding warning off.
            If Not soh_evalInfo Is Nothing Then
                warn_max_on_hand = soh_evalInfo.EndingQty > sku_max_on_hand
            End If

            If Not soh_evalInfo_soh_qty Is Nothing Then
                warn_negative_oh = soh_evalInfo_soh_qty.EndingQty < 0
            End If

            '  Now check for the max on-hand based on security maintenance
            If warn_max_on_hand Then

                ' Max-on-hand is checked first; the negative check runs only when max-on-hand is
                ' not exceeded.
                If UserSecurityManager.USERSEC_SAUPDT.HardErrorOnMaxOHErrors Then

                    ' Dialogs appear only for the form itself, the quantity box and the type
                    ' combo, so a recompute started by a stock lookup blocks silently.
                    If sender Is Me OrElse sender Is Me.txtAdjSoS OrElse sender Is Me.cmbAdjRep Then
                        MsgBox("'After on-hand quantity' exceeds max-on-hand set for this stock item. This adjustment can't be posted", MsgBoxStyle.Critical, "Max-On-Hand exceeded")
                    End If

                    'soh blocked
                    If Not String.IsNullOrEmpty(Trim(Me.txtAdjSoS.Text)) Then
                        ' Clearing the entry and recursing recomputes with a zero adjustment, so
                        ' the after labels return to the before values; the call still returns
                        ' False.
                        Me.txtAdjSoS.Clear()
                        Me.UpdateAdjQuantity(sender, e)
                        Me.txtAdjSoS.Focus()
                        Return False
                    Else
                        Me.ClearComputedValues()
                        Me.txtAdjSoS.Focus()
                        Return False
                    End If

                Else
                    ' For the soft limit the user may accept; on Yes, or when no dialog is shown,
                    ' processing continues to the display below.
                    If sender Is Me OrElse sender Is Me.txtAdjSoS OrElse sender Is Me.cmbAdjRep Then
                        'soh error
                        Dim warnRet As MsgBoxResult = MsgBox("'After on-hand quantity' exceeds max-on-hand set for this stock item. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Max-On-Hand exceeded warning")
                        If warnRet = MsgBoxResult.No Then
                            If Not String.IsNullOrEmpty(Trim(Me.txtAdjSoS.Text)) Then
                                Me.txtAdjSoS.Clear()
                                Me.UpdateAdjQuantity(sender, e)
                                Me.txtAdjSoS.Focus()
                                Return False
                            Else
                                Me.ClearComputedValues()
                                Me.txtAdjSoS.Focus()
                                Return False
                            End If
                        End If
                    End If
                End If

            ElseIf warn_negative_oh Then
                'Now check for the negative on-shelf based on security maintenance
                If UserSecurityManager.USERSEC_SAUPDT.HardErrorOnNegOHErrors Then
                    ' A hard negative-shelf limit clears the entry and returns False whether or
                    ' not the message was shown.
                    If sender Is Me OrElse sender Is Me.txtAdjSoS OrElse sender Is Me.cmbAdjRep Then
                        'soh blocked
                        MsgBox("This adjustment will cause the 'After on-shelf quantity' for this stock item to be negative. This adjustment can't be posted", MsgBoxStyle.Critical, "On-Shelf Qty negative")
                    End If
                    If Not String.IsNullOrEmpty(Trim(Me.txtAdjSoS.Text)) Then
                        Me.txtAdjSoS.Clear()
                        Me.UpdateAdjQuantity(sender, e)
                        Me.txtAdjSoS.Focus()
                        Return False
                    Else
                        Me.ClearComputedValues()
                        Me.txtAdjSoS.Focus()
                        Return False
                    End If

                Else
                    ' Listed senders get the Yes/No prompt here; any other sender gets the same
                    ' prompt in the Else branch below, so a negative result is always prompted
                    ' for.
                    If sender Is Me OrElse sender Is Me.txtAdjSoS OrElse sender Is Me.cmbAdjRep Then
                        'soh error
                        Dim warnRet2 As MsgBoxResult = MsgBox("This adjustment will cause the 'After on-shelf quantity' for this stock item to be negative. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "On-Shelf Qty negative warning")
                        If warnRet2 = MsgBoxResult.No Then
                            If Not String.IsNullOrEmpty(Trim(Me.txtAdjSoS.Text)) Then
                                Me.txtAdjSoS.Clear()
                                Me.UpdateAdjQuantity(sender, e)
                                Me.txtAdjSoS.Focus()
                                Return False
                            Else
                                Me.ClearComputedValues()
                                Me.txtAdjSoS.Focus()
                                Return False
                            End If
                        End If

                    Else
                        ' Anything but Yes, including closing the dialog, rejects the adjustment.
                        Dim warnRet3 As MsgBoxResult = MsgBox("This adjustment will cause the 'After on-shelf quantity' for this stock item to be negative. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "On-Shelf Qty negative warning")
                        If warnRet3 <> MsgBoxResult.Yes Then
                            If Not String.IsNullOrEmpty(Trim(Me.txtAdjSoS.Text)) Then
                                Me.txtAdjSoS.Clear()
                                Me.UpdateAdjQuantity(sender, e)
                                Me.txtAdjSoS.Focus()
                                Return False
                            Else
                                Me.ClearComputedValues()
                                Me.txtAdjSoS.Focus()
                                Return False
                            End If
                        End If

                    End If

                End If

            End If

            ' Quantities use two decimals when __IsQDBI is set and none otherwise, matching
            ' lblSkSoS.
            Dim formatLen As Integer = IIf(__IsQDBI, 2, 0)

            Me.lblAfterSoS.Text = GetFormattedNumericValue(qtyInfo.EndingQty, formatLen, 9, True)
            Me.lblAdjQty.Text = GetFormattedNumericValue(qtyInfo.AdjustmentQty, formatLen, 9, True)

        Else
            ' Without a server result the quantity labels are emptied, yet the chain continues and
            ' True is returned.
            Me.lblAfterSoS.Text = Nothing
            Me.lblAdjQty.Text = Nothing
        End If

        ' The after on-shelf quantity just shown is an input to the value and AUP step.
        Me.UpdateAUPorVal()

        Return True

    End Function

    ''' <summary>
    ''' Chooses how the after value and AUP are derived, asks the server, shows both, then refreshes
    ''' the CUP surcharge and the value adjustment, which read those labels.
    ''' </summary>
    Private Sub UpdateAUPorVal()

        If String.IsNullOrEmpty(Me.lblSkSoS.Text) Then
            Me.ClearComputedValues()
            Exit Sub
        End If

        Dim newQty As Double = 0.0
        Dim newVal As Double = 0.0
        Dim newAUP As Double = 0.0

        ' "V" means a new unit price drives the value, "A" means a new total value drives the AUP.
        Dim parm As String = "V"

        If String.IsNullOrEmpty(Trim(Me.txtAdjAUP.Text)) AndAlso String.IsNullOrEmpty(Trim(Me.txtAdjValue.Text)) Then
            'remove saved behaviour
            Double.TryParse(Me.lblSkAUP.Text, newAUP)
        ElseIf Me.txtAdjAUP.Editable Then
            ' With no entries, the before AUP is sent under "V", so the value is recomputed at the
            ' old price for the new quantity.
            parm = "V" 'Adjusting value by providing a new unit price

            Double.TryParse(Me.txtAdjAUP.Text, newAUP)
        Else
            ' This branch is reached when the AUP box is locked, which the TextChanged handler
            ' does once a value is typed.
            parm = "A" 'Adjusting AUP by providing a new value
            Double.TryParse(Me.txtAdjValue.Text, newVal)
        End If

        ' Unparsable or empty after quantity is sent as 0.
        Double.TryParse(Me.lblAfterSoS.Text, newQty)

        Dim aupParms As New MasterfileBroker.AdjustedAUPorValueGetParms(newQty, newVal, newAUP, parm)
        Dim aupInfo As MasterfileBroker.AdjustedAUPorValueInfo
        aupInfo = MasterfileBroker.GetAdjustedAUPorValueInfo(_MySocketProxy, aupParms)

        ' AUP keeps four decimals and value two, the same formats as the before labels.
        If Not aupInfo Is Nothing Then
            Me.lblAfterValue.Text = FormatNumericString(aupInfo.NewCurrVal, "#0.00")
            Me.lblAfterAUP.Text = FormatNumericString(aupInfo.NewAUP, "#0.0000")

        Else
            Me.lblAfterValue.Text = Nothing
            Me.lblAfterAUP.Text = Nothing
        End If

        ' Order matters: the surcharge reads lblAfterAUP and the value adjustment reads
        ' lblAfterValue, both set just above.
        Me.UpdateCUPSurcharge()

        Me.UpdateValueAdjustment()

    End Sub

    ''' <summary>
    ''' Recomputes the after CUP from the after AUP only when the CUP choice is auto-calculate (tag
    ''' "2"); other choices leave txtAfterCUP as set by the dropdown handler.
    ''' </summary>
    Private Sub UpdateCUPSurcharge()

        If String.IsNullOrEmpty(Me.lblSkSoS.Text) Then
            Me.ClearComputedValues()
            Exit Sub
        End If

        'Only update cup surcharge if the cup is "auto-calculate"
        If CStr(GetSelectedListItemTag(Me.cmbCalcCUP)) <> "2" Then Exit Sub

        'Validated stock is set in the tag property of the desc textbox
        Dim stkrec As MasterfileBroker.STOCKRecord
        Dim avgUnitPrice As Double

        ' The validated stock record is taken from the description Tag, where
        ' HandleStockValidation stores it.
        stkrec = TryCast(Me.txtDescription.Tag, MasterfileBroker.STOCKRecord)

        If stkrec Is Nothing Then
            Me.lblAfterAUP.Text = Nothing
            Exit Sub
        End If

        avgUnitPrice = 0.0
        ' An empty or unparsable after AUP is sent as 0.
        Double.TryParse(Me.lblAfterAUP.Text, avgUnitPrice)

        ' The server call is keyed by the user's district and the stock item's warehouse, year and
        ' stock number.
        Dim cupParms As New MasterfileBroker.AdjustedCUPSurchargesGetParms(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, stkrec.WhNo, stkrec.YrNo, stkrec.SkNo, avgUnitPrice)
        Dim cupInfo As MasterfileBroker.AdjustedCUPSurchargesInfo

        cupInfo = MasterfileBroker.GetAdjustedCUPSurchargesInfo(_MySocketProxy, cupParms)

        If Not cupInfo Is Nothing Then

            ' The computed CUP is shown with four decimals; no result empties the box.
            Me.txtAfterCUP.Text = FormatNumericString(cupInfo.CUP, "#0.0000")

        Else

            Me.txtAfterCUP.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Sends the before value and after value to the server and shows the returned value
    ''' adjustment, which GetData later sends as AdjustedValue; unparsable labels are sent as 0.
    ''' </summary>
    Private Sub UpdateValueAdjustment()

        If String.IsNullOrEmpty(Me.lblSkSoS.Text) Then
            Me.ClearComputedValues()
            Exit Sub
        End If

        Dim oldVal As Double = 0.0
        Dim newVal As Double = 0.0

        Double.TryParse(Me.lblSkValue.Text, oldVal)
        Double.TryParse(Me.lblAfterValue.Text, newVal)

        Dim qdParms As New MasterfileBroker.AdjustedValueGetParms(oldVal, newVal)

        Dim qdInfo As MasterfileBroker.AdjustedValueInfo

        qdInfo = MasterfileBroker.GetAdjustedValueInfo(_MySocketProxy, qdParms)

        If Not qdInfo Is Nothing Then
            ' Two decimals, matching the value labels it was derived from.
            Me.lblAdjValue.Text = FormatNumericString(qdInfo.ValueAdjustment, "#0.00")
        Else
            Me.lblAdjValue.Text = Nothing
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears only derived "after" and adjustment figures; the before labels from the stock item
    ''' stay, so a later recompute can start over.
    ''' </summary>
    Private Sub ClearComputedValues()

        Try
            Me.lblAfterSoS.Text = Nothing
            Me.lblAfterValue.Text = Nothing
            Me.lblAfterAUP.Text = Nothing
            Me.txtAfterCUP.Clear()

            Me.lblAdjValue.Text = Nothing
            Me.lblAdjQty.Text = Nothing


        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying()

        Try
            ' Detaches the generic numeric Validating handler from the quantity box, leaving
            ' txtAdjSoS_Validating to check and format it with its own precision.
            RemoveHandler Me.txtAdjSoS.Validating, AddressOf Me.HandleNumericFieldsValidating

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves the Adjustment/Replacement index for the "last used" default in ClearForm; -1, when
    ''' nothing is selected, is stored as 0 so the restored index is always valid.
    ''' </summary>
    Private Sub frmAdjustmentInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            __SettingsAdjustMentReplacementDropdownIdx = Me.cmbAdjRep.SelectedIndex

            If (__SettingsAdjustMentReplacementDropdownIdx < 0) Then
                __SettingsAdjustMentReplacementDropdownIdx = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

End Class
