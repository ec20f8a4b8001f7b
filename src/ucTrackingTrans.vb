Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls


''' =========================================================================
''' <summary>
''' A User control that implements a debtor transaction: issue, credit,
''' receipt, backorder, backissue etc.... invoices transactions. Could also
''' represent a From/To range of invoices (of the same type of course)
''' </summary>
''' =========================================================================
Public Class ucTrackingTrans

#Region "nested structures"

    ''' ==========================================================================
    ''' <summary>
    ''' A structure that contains all the information that is allowed to be typed
    ''' within the confines of this user control
    ''' </summary>
    ''' ==========================================================================
    Public Structure TransactionInfoDef

#Region "CONSTANT"

        ''' <summary>
        ''' Record layout, 30 characters: TransCode at 0 (2 wide), FromNo at 2 (6), ToNo at 8 (6),
        ''' FromDate at 14 (8), ToDate at 22 (8); 2 + 6 + 6 + 8 + 8 = 30. A change to any width
        ''' means changing the Substring offsets in New(str) and the widths in ToString together.
        ''' </summary>
        Public Const BUFFERSIZE As Integer = 30   ' NOTE: The length of a row within npm_paycpy on the mainframe

#End Region

#Region "fields"

        Public TransCode As String
        ''' <summary>
        ''' ReadOnly, so only the three constructors fill it, always from TransCode. A structure
        ''' built with an object initializer, as the TransactionInfo property does, leaves it
        ''' Nothing.
        ''' </summary>
        Public ReadOnly TransName As String
        Public FromNo As String
        Public ToNo As String
        Public FromDate As DateTime
        Public ToDate As DateTime
        Private Shared ReadOnly ZERODATE As DateTime = TELTANORDateTimePicker.ZERO_DATE

#End Region

#Region "construction"

        ''' ==========================================
        ''' <summary>
        ''' Constructor from the individual values
        ''' </summary>
        ''' <param name="transCode">The code for a transaction</param>
        ''' <param name="fromNo">The first transaction  number</param>
        ''' <param name="toNo">The last transaction number</param>
        ''' <param name="fromDt">The first transaction date</param>
        ''' <param name="toDt">The last transaction date</param>
        ''' ==========================================
        Public Sub New(transCode As String, fromNo As String, toNo As String, fromDt As Date, toDt As Date)
            Me.TransCode = transCode
            Me.TransName = GetTransactionNameFromCode(Me.TransCode)
            Me.FromNo = fromNo
            Me.ToNo = toNo
            Me.FromDate = fromDt
            Me.ToDate = toDt
        End Sub

        ''' =================================================================================================================================================
        ''' <summary>
        ''' Deep copy constructor. Creates an instance of TransactionInfoDef from another instance using deep copy strategy:
        ''' all fields get copied from the original. Any properties and methods of the original that access fields work in an identical fashion
        ''' with the copy created with this constructor
        ''' </summary>
        ''' <param name="info">The structure to deep copy from</param>
        ''' =================================================================================================================================================
        Public Sub New(info As TransactionInfoDef)
            Me.TransCode = info.TransCode
            ' Recomputed from the code rather than copied, so it matches TransCode even when info
            ' came from an object initializer.
            Me.TransName = GetTransactionNameFromCode(Me.TransCode)
            Me.FromNo = info.FromNo
            Me.ToNo = info.ToNo
            Me.FromDate = info.FromDate
            Me.ToDate = info.ToDate
        End Sub

        ''' ====================================================================================================
        ''' <summary>
        ''' Constructs from a string that represents the
        ''' serialization of properties as returned from ToString()
        ''' </summary>
        ''' <param name="str">A string that should be at least 30 characters long</param>
        ''' ====================================================================================================
        Public Sub New(str As String)
            ' The Substring calls below read up to offset 30, so they rely on this returning
            ' BUFFERSIZE characters for any input, including a short one such as "IS".
            str = CoreRoutines.GetFixedLengthString(str, BUFFERSIZE, " "c, True)
            ' Trim turns all-blank fields into empty strings, so a blank code gives IsNull = True
            ' and TransName "[None]".
            TransCode = Trim(str.Substring(0, 2))
            TransName = GetTransactionNameFromCode(Me.TransCode)
            FromNo = Trim(str.Substring(2, 6))
            ToNo = Trim(str.Substring(8, 6))
            Dim dateString As String = Trim(str.Substring(14, 8))
            ' Eight blanks mean no date and map back to ZERODATE, the mirror of what ToString
            ' writes for a zero date.
            If Not String.IsNullOrEmpty(dateString) Then
                FromDate = getDateFromCCYYMMDDString(dateString)
            Else
                FromDate = ZERODATE
            End If
            dateString = Trim(str.Substring(22, 8))
            If Not String.IsNullOrEmpty(dateString) Then
                ToDate = getDateFromCCYYMMDDString(dateString)
            Else
                ToDate = ZERODATE
            End If
        End Sub

#End Region

#Region "properties"

        Public ReadOnly Property IsNull As Boolean
            Get
                ' Trim returns an empty string for Nothing, so a code of Nothing, "" or spaces all
                ' count as null.
                Return String.IsNullOrEmpty(Trim(TransCode))
            End Get
        End Property

#End Region

#Region "overridden methods"

        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(BUFFERSIZE)
            ' The code and the two numbers pass opposite values for the last argument of
            ' GetFixedLengthString; keep them so the fields line up with what New(str) reads back.
            ' Example: code "IS", numbers "000120" and "000150" and two zero dates give
            ' "IS000120000150" followed by 16 spaces.
            sb.Append(CoreRoutines.GetFixedLengthString(TransCode, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(FromNo, 6, " "c, False))
            sb.Append(CoreRoutines.GetFixedLengthString(ToNo, 6, " "c, False))
            ' A zero date is written as eight spaces rather than formatted, so New(str) reads it
            ' back as ZERODATE.
            If isZeroDate(FromDate) Then
                sb.Append(Space(8))
            Else
                sb.Append(getCCYYMMDDStringFromDate(FromDate))
            End If
            If isZeroDate(ToDate) Then
                sb.Append(Space(8))
            Else
                sb.Append(getCCYYMMDDStringFromDate(ToDate))
            End If

            Return sb.ToString
        End Function

#End Region

#Region "SHARED Methods"

        Public Shared Function Parse(str As String) As TransactionInfoDef
            Return New TransactionInfoDef(str)
        End Function

#End Region

    End Structure

#End Region

#Region "Events"
    ''' ==================================================================================
    ''' <summary>
    ''' Raised when the Transaction code is changed and the change is accepted by this UC
    ''' </summary>
    ''' <param name="sender">This UC</param>
    ''' <param name="e">The transaction information of this UC</param>
    ''' ==================================================================================
    Public Event TransactionTypeChanged(sender As Object, e As TransactionInfoDef)

    ''' ===============================================================================================
    ''' <summary>
    ''' Raised when any parameter on this UC changes so that subscribers needing this info can re-query
    ''' the information
    ''' </summary>
    ''' <param name="sender">This UC</param>
    ''' <param name="e">The transaction information of this UC</param>
    ''' ===============================================================================================
    Public Event ParameterValueChanged(sender As Object, e As TransactionInfoDef)

    ''' ==================================================================================
    ''' <summary>
    ''' Raised when the usercontrol goes from a NULL state (no transaction selected) to a
    ''' state where a transaction was selected for editing. Need to subscribe to this event
    ''' for when we are subscribing to a range of these UserControls, since the subscriber
    ''' will want to activate the panel
    ''' </summary>
    ''' <param name="sender">This UC</param>
    ''' <param name="e">The transaction information of this UC</param>
    ''' ==================================================================================
    Public Event PanelActivated(sender As Object, e As TransactionInfoDef)

    ''' ==================================================================================
    ''' <summary>
    ''' Raised when the usercontrol goes from a state where a transaction type is selected
    ''' back to a null state
    ''' </summary>
    ''' <param name="sender">This UC</param>
    ''' <param name="e">The transaction information of this UC</param>
    ''' ==================================================================================
    Public Event PanelDeactivated(sender As Object, e As TransactionInfoDef)

    ''' ==================================================================================
    ''' <summary>
    ''' Raised when the user presses the navigation keys on this control. If not handled,
    ''' This directive is used to notify the parent to change focus
    ''' </summary>
    ''' <param name="sender">This UC</param>
    ''' <param name="e">reference to the event argument, so that we can mark it as handled</param>
    ''' ==================================================================================
    Public Event NavigationKeyPressed(sender As Object, e As KeyEventArgs)

#End Region

#Region "CONSTANTS"
    Private Const STR_None As String = "[None]"
#End Region

#Region "SHARED Variables"
    Private Shared ReadOnly TransactionCodesDictionary As New Dictionary(Of String, String)
    Private Shared ReadOnly TransactionKeyStrokeMappingDictionary As New Dictionary(Of Keys, String)
#End Region

#Region "STATIC READONLY Variables"

    ''' <summary>
    ''' Loaded once for the type and shared by the menu items of every instance, so no instance
    ''' should dispose them.
    ''' </summary>
    Private Shared ReadOnly _moveTopImage As Image = TELTANORGlobal.GetTELTANORIcon("icoORDERDS16").ToBitmap
    Private Shared ReadOnly _moveUpImage As Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWUP16").ToBitmap
    Private Shared ReadOnly _moveDownImage As Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWDOWN16").ToBitmap
    Private Shared ReadOnly _moveBottomImage As Image = TELTANORGlobal.GetTELTANORIcon("icoNETWORKDOWNLOAD216").ToBitmap
    Private Shared ReadOnly _clearTransactionImage As Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
    Private Shared ReadOnly _optionsImage As Image = TELTANORGlobal.GetTELTANORIcon("icoTOOLS16").ToBitmap
    Private Shared ReadOnly _transTypesImage As Image = TELTANORGlobal.GetTELTANORIcon("icoQSSACCOUNTSRECEIVABLE16").ToBitmap
    Private Shared ReadOnly _transItemImage As Image = TELTANORGlobal.GetTELTANORIcon("icoQSSCHKBOX16").ToBitmap

#End Region

#Region "Shared  Variables"
    Private Shared _normalBackColor As Color = Color.LightSteelBlue
    Private Shared _highlightColor As Color = Color.MediumAquamarine
#End Region

#Region "instance variables"
    Private _editable As Boolean
    Private _positionIndex As Integer
    Private _owningContainer As ucTrackingTransContainer = Nothing
#End Region

#Region "SHARED constructor"
    Shared Sub New()
        ' Dictionary.Add throws on a duplicate key. Here that would fail the type's initialization
        ' and with it every later use of ucTrackingTrans.
        InitializeTransactionCodesDictionary()
        InitializeTransactionKeyStrokeMappingDictionary()
    End Sub
#End Region

#Region "constructors"

    ''' ================================
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' ================================
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Any exception from startup is discarded; the control is still constructed.
            PerformStartupChores()
        Catch ex As Exception

        End Try
    End Sub

    ''' ==========================================================================================================
    ''' <summary>
    ''' Overloaded constructor. Takes an initial value in the serialized string format
    ''' </summary>
    ''' <param name="str">The serialized transaction information</param>
    ''' ==========================================================================================================
    Public Sub New(str As String)
        ' The default constructor must run first so the child controls exist before
        ' TransactionInfo writes to them.
        MyClass.New()
        TransactionInfo = New ucTrackingTrans.TransactionInfoDef(str)
    End Sub
#End Region

#Region "methods"

    ''' ==================================================================
    ''' <summary>
    ''' A method that goes through the important fields and checks to see
    ''' that they are all filled.
    ''' </summary>
    ''' <param name="deleg">
    ''' Reference to the delegate that will display the error messages
    ''' </param>
    ''' <returns>
    ''' True or False depending on whether the code is , in our estimation, correct
    ''' </returns>
    ''' ==================================================================
    Public Function ValidateData(deleg As MasterfileBroker.MessageDisplayer) As Boolean
        ' A panel without a transaction always passes, whatever is left in its fields.
        If IsNull Then Return True
        ' Applies the same formatting as leaving each box, so the checks below and the saved
        ' record see the reformatted text. This also raises ParameterValueChanged for each
        ' non-blank box.
        txtFromNo_Validating(txtFromNo, New System.ComponentModel.CancelEventArgs())
        txtFromNo_Validating(txtToNo, New System.ComponentModel.CancelEventArgs())
        ' The numbers must be given both or neither.
        If Not String.IsNullOrEmpty(Trim(txtFromNo.Text)) OrElse
                Not String.IsNullOrEmpty(Trim(txtToNo.Text)) Then
            If String.IsNullOrEmpty(Trim(txtFromNo.Text)) Then
                If deleg IsNot Nothing Then deleg.Invoke("Please enter the 'From No'")
                txtFromNo.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(txtToNo.Text)) Then
                If deleg IsNot Nothing Then deleg.Invoke("Please enter the 'To No'")
                txtToNo.Focus()
                Return False
            End If
        End If

        ' Ensure 'To/From range is right (From no is smaller or equal to To No)
        Dim fromNo As Integer = 0
        Dim toNo As Integer = 0

        ' Blank or unparsable text leaves 0, so two blank boxes pass as 0 <= 0. Example: From
        ' "000120" and To "000050" fail because 120 > 50.
        Integer.TryParse(txtFromNo.Text, fromNo)
        Integer.TryParse(txtToNo.Text, toNo)
        If fromNo > toNo Then
            If deleg IsNot Nothing Then deleg.Invoke("'From No' can't be greater than 'To No'")
            txtFromNo.Focus()
            Return False
        End If

        ' Ensure date range (From date is smaller or equal to To date)
        If Not (isZeroDate(qdtFromDate.DateOnScreen) AndAlso isZeroDate(qdtToDate.DateOnScreen)) Then
            If isZeroDate(qdtFromDate.DateOnScreen) Then
                If deleg IsNot Nothing Then deleg.Invoke("Please enter the 'From Date'")
                qdtFromDate.Focus()
                Return False
            ElseIf isZeroDate(qdtToDate.DateOnScreen) Then
                If deleg IsNot Nothing Then deleg.Invoke("Please enter the 'To Date'")
                qdtToDate.Focus()
                Return False
            End If
        End If

        If qdtFromDate.DateOnScreen > qdtToDate.DateOnScreen Then
            If deleg IsNot Nothing Then deleg.Invoke("'From Date' can't be later than 'To Date'")
            qdtFromDate.Focus()
            Return False
        End If

        Return True
    End Function


    ''' ========================================================================
    ''' <summary>
    ''' A helper method used by the constructors to performs initializations
    ''' </summary>
    ''' ========================================================================
    Private Sub PerformStartupChores()
        ' Ends in ClearEverything, which puts a new control in the null state: label "[None]",
        ' fields not editable and moving disabled. This replaces the label text and Tag set in the
        ' designer.
        Try
            LoadMenuImages()
            ' Replaces the Classic style set in the designer.
            qdtFromDate.Style = TELTANORDatePickerStyle.qdtspcDropDown
            qdtToDate.Style = TELTANORDatePickerStyle.qdtspcDropDown
            Try
                ' Handle an Alt key for the From and To Date controls
                With qdtFromDate.MaskedTB
                    ' Removing before adding keeps a second run from attaching the handler twice.
                    ' The date pickers are hooked through their MaskedTB member rather than the
                    ' picker itself.
                    RemoveHandler .KeyDown, AddressOf HandleKeyDownOnControls
                    AddHandler .KeyDown, AddressOf HandleKeyDownOnControls
                End With

                With qdtToDate.MaskedTB
                    RemoveHandler .KeyDown, AddressOf HandleKeyDownOnControls
                    AddHandler .KeyDown, AddressOf HandleKeyDownOnControls
                End With

                With txtFromNo
                    RemoveHandler .KeyDown, AddressOf HandleKeyDownOnControls
                    AddHandler .KeyDown, AddressOf HandleKeyDownOnControls
                End With

                With txtToNo
                    RemoveHandler .KeyDown, AddressOf HandleKeyDownOnControls
                    AddHandler .KeyDown, AddressOf HandleKeyDownOnControls
                End With
            Catch ex As Exception

            End Try

            ' Call the method to clear everything
            ClearEverything()
        Catch ex As Exception

        End Try
    End Sub

    ''' ===================================================================
    ''' <summary>
    ''' Helper method that loads the images on the fly
    ''' </summary>
    ''' ===================================================================
    Private Sub LoadMenuImages()
        tsbTransaction.Image = _optionsImage

        tsmTransactionType.Image = _transTypesImage

        tsmMoveToTop.Image = _moveTopImage
        tsmMoveUp.Image = _moveUpImage
        tsmMoveDown.Image = _moveDownImage
        tsmMoveToBottom.Image = _moveBottomImage

        tsmNone.Image = _clearTransactionImage

        tsmIssues.Image = _transItemImage
        tsmCredits.Image = _transItemImage
        tsmBackIssues.Image = _transItemImage
        tsmCancelledIssues.Image = _transItemImage
        tsmStoresOrders.Image = _transItemImage
        tsmBackorders.Image = _transItemImage
        tsmStoresReceipts.Image = _transItemImage
        tsmAdjustments.Image = _transItemImage
    End Sub

    ''' =============================================================================
    ''' <summary>
    ''' Helper method to enable/disable all shuffle/swapping of transactions
    ''' </summary>
    ''' <param name="enable">True/False indicating whether to enable/disable</param>
    ''' =============================================================================
    Private Sub EnableDisableShuffling(enable As Boolean)
        tsmMoveToTop.Enabled = enable
        tsmMoveUp.Enabled = enable
        tsmMoveDown.Enabled = enable
        tsmMoveToBottom.Enabled = enable
    End Sub

    ''' =====================================================================
    ''' <summary>
    ''' A method to clear all the parameter items and the transaction code
    ''' </summary>
    ''' =====================================================================
    Public Sub ClearEverything()
        Try

            ' Clears the fields first. Setting the code to Nothing then deactivates the panel if
            ' it was active, which clears them once more before PanelDeactivated.
            ClearParameterValues()

            ' Reset the transaction code to null!
            TransactionCode = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' =====================================================================
    ''' <summary>
    ''' A method to clear all the parameter items on this transaction
    ''' </summary>
    ''' =====================================================================
    Public Sub ClearParameterValues()
        Try
            txtFromNo.Clear()
            txtToNo.Clear()
            ClearDatesOnControl(Me)
        Catch ex As Exception

        End Try
    End Sub

    ''' ====================================================================================
    ''' <summary>
    ''' Overridden ToString() returns a string that contains the transaction
    ''' information in a format readable by the mainframe
    ''' </summary>
    ''' ====================================================================================
    Public Overrides Function ToString() As String
        Return TransactionInfo.ToString
    End Function

    ''' =======================================================
    ''' <summary>
    ''' Initializes the translation dictionary
    ''' </summary>
    ''' =======================================================
    Private Shared Sub InitializeTransactionCodesDictionary()
        With TransactionCodesDictionary
            ' Each name carries an ampersand before the letter mapped in
            ' TransactionKeyStrokeMappingDictionary (I, C, B, L, O, K, R, A), so the label's
            ' mnemonic and the typed key agree. GetTransactionCodeFromName matches these strings
            ' exactly, ampersand included.
            .Add("IS", "&Issues")
            .Add("CR", "&Credits")
            .Add("BI", "&Back issues")
            .Add("CA", "Cance&led issues")
            .Add("OR", "Stores &orders")
            .Add("BO", "Bac&k orders")
            .Add("RE", "Stores &receipts")
            .Add("AD", "&Adjustments")
        End With
    End Sub

    ''' =======================================================
    ''' <summary>
    ''' Initializes the keystroke mapping dictionary
    ''' </summary>
    ''' =======================================================
    Private Shared Sub InitializeTransactionKeyStrokeMappingDictionary()
        With TransactionKeyStrokeMappingDictionary
            .Add(Keys.I, "IS")
            .Add(Keys.C, "CR")
            .Add(Keys.B, "BI")
            .Add(Keys.L, "CA")
            .Add(Keys.O, "OR")
            .Add(Keys.K, "BO")
            .Add(Keys.R, "RE")
            .Add(Keys.A, "AD")
        End With
    End Sub
#End Region

#Region "Shared methods"
    ''' ==============================================================================================
    ''' <summary>
    ''' A shared method that gets the transaction name corresponding to a given transaction code
    ''' </summary>
    ''' <param name="code">string The transaction code for which we desire to find the type</param>
    ''' <returns>A string. Returns STR_None if input is null</returns>
    ''' ==============================================================================================
    Public Shared Function GetTransactionNameFromCode(code As String) As String
        If String.IsNullOrEmpty(Trim(code)) Then
            Return STR_None
        Else
            With TransactionCodesDictionary
                ' The lookup uses code untrimmed and is case-sensitive, so " IS" or "is" give
                ' "[None]". The blank check above also keeps Nothing away from ContainsKey, which
                ' throws on a null key.
                If .ContainsKey(code) Then
                    Return .Item(code)
                Else
                    Return STR_None
                End If
            End With
        End If
    End Function

    ''' ==============================================================================================
    ''' <summary>
    ''' A shared method that gets the transaction code corresponding to a given transaction name
    ''' </summary>
    ''' <param name="theName">string The transaction name for which we desire to get the code</param>
    ''' <returns>A string. Returns null if input is null</returns>
    ''' ==============================================================================================
    Public Shared Function GetTransactionCodeFromName(theName As String) As String
        ' Unlike GetTransactionCodeFromKeyStroke, a miss here returns Nothing rather than
        ' "[None]".
        Dim result As String = Nothing
        If String.IsNullOrEmpty(Trim(theName)) Then
            Return result
        Else
            For Each pair As KeyValuePair(Of String, String) In TransactionCodesDictionary
                ' Compared exactly against the stored names, so "&Issues" finds "IS" but "Issues"
                ' or the label text "&Issues :" return Nothing.
                If pair.Value = theName Then
                    result = pair.Key
                    Exit For
                End If
            Next

            Return result
        End If
    End Function

    ''' ==============================================================================================
    ''' <summary>
    ''' A shared method that gets the transaction code corresponding to a given keystroke
    ''' </summary>
    ''' <param name="theKey">Keys value The keystroke for which we desire to find the transaction code</param>
    ''' <returns>A string. Returns STR_None if input is not found in the transaction key dictionary</returns>
    ''' ==============================================================================================
    Public Shared Function GetTransactionCodeFromKeyStroke(theKey As Keys) As String
        With TransactionKeyStrokeMappingDictionary
            If .ContainsKey(theKey) Then
                Return .Item(theKey)
            Else
                Return STR_None
            End If
        End With
    End Function

    ''' ================================================================================================================================
    ''' <summary>
    ''' Swaps the properties of one panel with that of another. Both panels MUST be valid; otherwise the method
    ''' will not do anything
    ''' </summary>
    ''' <param name="panel1">reference to one of the panels to swap</param>
    ''' <param name="panel2">reference to the other of the panels to swap</param>
    ''' ================================================================================================================================
    Public Shared Sub SwapTransactionPanels(panel1 As ucTrackingTrans, panel2 As ucTrackingTrans)
        If panel1 IsNot Nothing AndAlso panel2 IsNot Nothing Then
            Dim temp As TransactionInfoDef = panel1.TransactionInfo
            panel1.TransactionInfo = panel2.TransactionInfo
            ' Swapping with an empty panel hands a blank code to the other one. That panel then
            ' deactivates and clears its numbers and dates instead of taking over the blank
            ' values.
            panel2.TransactionInfo = temp
        End If
    End Sub

    ''' ============================================================================================
    ''' <summary>
    ''' Constructs an instance from a serialized string of Tracking Transaction information
    ''' </summary>
    ''' <param name="str">The string containing translated Tracking Transaction information</param>
    ''' <returns>A new instance initialized from the string</returns>
    ''' ============================================================================================
    Public Shared Function Parse(str As String) As ucTrackingTrans
        Return New ucTrackingTrans(str)
    End Function
#End Region

#Region "Properties"

    ''' =====================================================================================================
    ''' <summary>
    ''' A Shared (global) property that enables the user to set or retrieve the current
    ''' highlight color used by all instances of the usercontrol, In essence, this property will
    ''' be used to set the highlight color for ALL/ANY objects of this type
    ''' </summary>
    ''' =====================================================================================================
    Public Shared Property HighlightColor() As Color
        Get
            Return _highlightColor
        End Get
        Set(ByVal value As Color)
            _highlightColor = value
        End Set
    End Property

    ''' =====================================================================================================
    ''' <summary>
    ''' A Shared (global) property that enables the user to retrieve or set the normal/default back color
    ''' used by all instances of this usercontrol when they lose focus
    ''' </summary>
    ''' =====================================================================================================
    Public Shared Property NormalBackColor() As Color
        Get
            Return _normalBackColor
        End Get
        Set(ByVal value As Color)
            _normalBackColor = value
        End Set
    End Property

    ''' ========================================================================================
    ''' <summary>
    ''' A Read/write property that gets or sets the owning Tracking Transaction container instance
    ''' </summary>
    ''' ========================================================================================
    Public Property OwningContainer() As ucTrackingTransContainer
        Get
            Return _owningContainer
        End Get
        Set(ByVal value As ucTrackingTransContainer)
            _owningContainer = value
        End Set
    End Property

    ''' =============================================================================
    ''' <summary>
    ''' A read/Write property that gets or sets the position index of this instance
    ''' </summary>
    ''' =============================================================================
    Public Property PositionIndex() As Integer
        Get
            Return _positionIndex
        End Get
        Set(ByVal value As Integer)
            _positionIndex = value
        End Set
    End Property

    ''' ===========================================================
    ''' <summary>
    ''' Property for retrieving and setting the type of transaction
    ''' </summary>
    ''' ===========================================================
    Public Property TransactionCode As String
        Get
            ' CStr of a Nothing Tag returns Nothing, which is how a cleared panel reports its
            ' code.
            Return CStr(lblTrans.Tag)
        End Get
        Set(ByVal value As String)
            ' wasActive holds Not IsNull, which is whether a transaction was set before
            ' this call. It must be read before lblTrans.Tag changes below. IsNull is computed
            ' from the Tag through TransactionInfo, so reading it later would compare the new
            ' state with itself and no panel event would fire.
            Dim wasActive As Boolean = Not IsNull
            Dim transName As String = GetTransactionNameFromCode(value)
            ' An unknown code such as "ZZ" shows "[None]" on the label, yet the Tag keeps "ZZ" and
            ' the panel becomes active and editable. Editable and IsNull only look at whether the
            ' value is blank.
            Dim labelText As String = If(transName = STR_None, transName, transName & " :")
            lblTrans.Text = labelText
            lblTrans.Tag = value
            Editable = Not String.IsNullOrEmpty(Trim(value))
            ' Necessary STATE change check
            Dim nowActive As Boolean = Not IsNull
            ' Raise the required Panel events
            If wasActive <> nowActive Then
                If nowActive Then    ' Raise a PanelActivated
                    RaiseEvent PanelActivated(Me, TransactionInfo)
                Else ' Clear! THEN raise a PanelDeactivated
                    ' Clearing comes before PanelDeactivated so that the TransactionInfo handed to
                    ' subscribers already carries empty numbers and dates.
                    ClearParameterValues()
                    RaiseEvent PanelDeactivated(Me, TransactionInfo)
                End If
            End If
            ' Raised on every assignment, including when the code is unchanged, and after any
            ' PanelActivated or PanelDeactivated.
            RaiseEvent TransactionTypeChanged(Me, TransactionInfo)
        End Set
    End Property

    ''' ===============================================================================
    ''' <summary>
    ''' Returns the name of the transaction from the value of
    ''' the TransactionCode property
    ''' </summary>
    ''' ===============================================================================
    Public ReadOnly Property TransactionName As String
        Get
            ' corresponding value
            Return GetTransactionNameFromCode(TransactionCode)
        End Get
    End Property

    ''' ===========================================================================
    ''' <summary>
    ''' A Read/Write property to Get/Set the From Number from the screen
    ''' </summary>
    ''' ===========================================================================
    Public Property FromNumber() As String
        Get
            Return txtFromNo.Text
        End Get
        Set(ByVal value As String)
            txtFromNo.Text = value
            RaiseEvent ParameterValueChanged(Me, TransactionInfo)
        End Set
    End Property

    ''' ===========================================================================
    ''' <summary>
    ''' A Read/Write property to Get/Set the To Number from the screen
    ''' </summary>
    ''' ===========================================================================
    Public Property ToNumber() As String
        Get
            Return txtToNo.Text
        End Get
        Set(ByVal value As String)
            txtToNo.Text = value
            RaiseEvent ParameterValueChanged(Me, TransactionInfo)
        End Set
    End Property

    ''' ===========================================================================
    ''' <summary>
    ''' A Read/Write property to Get/Set the From Date from the screen
    ''' </summary>
    ''' ===========================================================================
    Public Property FromDate() As Date
        Get
            Return qdtFromDate.DateOnScreen
        End Get
        Set(ByVal value As Date)
            ' The picker always passes through GetTomorrow() before value is applied, so anything
            ' watching the picker may briefly see that date. A zero date clears the picker instead
            ' of being stored.
            qdtFromDate.Value = GetTomorrow()
            If isZeroDate(value) Then
                qdtFromDate.ClearDate()
            Else
                qdtFromDate.Value = value
            End If
            ' Raised here whatever the picker does; qdtFromDate_ValueChanged may raise it again
            ' for the same assignment.
            RaiseEvent ParameterValueChanged(Me, TransactionInfo)
        End Set
    End Property

    ''' ===========================================================================
    ''' <summary>
    ''' A Read/Write property to Get/Set the To Date from the screen
    ''' </summary>
    ''' ===========================================================================
    Public Property ToDate() As Date
        Get
            Return qdtToDate.DateOnScreen
        End Get
        Set(ByVal value As Date)
            qdtToDate.Value = GetTomorrow()
            If isZeroDate(value) Then
                qdtToDate.ClearDate()
            Else
                qdtToDate.Value = value
            End If
            RaiseEvent ParameterValueChanged(Me, TransactionInfo)
        End Set
    End Property

    ''' ================================================================================================================================
    ''' <summary>
    ''' A Read/Write property that Gets/Sets all tracking transaction information for this control
    ''' </summary>
    ''' ================================================================================================================================
    Public Property TransactionInfo As TransactionInfoDef
        Get
            ' Built fresh from the controls on every read; TransName is not set here and stays
            ' Nothing. IsNull, ToString and every raised event go through this.
            Return New TransactionInfoDef With
                   {.FromNo = FromNumber,
                    .ToNo = ToNumber,
                    .FromDate = FromDate,
                    .ToDate = ToDate,
                    .TransCode = TransactionCode}
        End Get
        Set
            Try
                ' Numbers and dates are written only for a non-blank code, and the code is written
                ' last. That way PanelActivated and TransactionTypeChanged see the new values
                ' already on screen. Each of the four assignments raises its own
                ' ParameterValueChanged while TransactionCode still holds the old code. With a
                ' blank code the old values stay until the TransactionCode setter clears them on
                ' deactivation; if the panel was already null they are left as they are.
                If Not String.IsNullOrEmpty(Trim(Value.TransCode)) Then
                    FromNumber = Value.FromNo
                    ToNumber = Value.ToNo
                    FromDate = Value.FromDate
                    ToDate = Value.ToDate
                End If
                TransactionCode = Value.TransCode
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' =========================================================================================
    ''' <summary>
    ''' Gets/Sets whether the contents of this context are "editable" or not
    ''' If editable is true, then we enable controls
    ''' </summary>
    ''' =========================================================================================
    Public Property Editable As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
            ' Turning editing off also disables the four move items, so only a panel with a
            ' transaction can be moved from the menu.
            txtFromNo.Editable = value
            txtToNo.Editable = value
            qdtFromDate.Editable = value
            qdtToDate.Editable = value
            ' Enable/disable ('DIM') moving/shuffling capabilities
            EnableDisableShuffling(value)
        End Set
    End Property
    ''' ==========================================
    ''' <summary>
    ''' If the transaction type is null, say true
    ''' </summary>
    ''' ==========================================
    Public ReadOnly Property IsNull As Boolean
        Get
            ' Reads all four fields plus the code from the controls on each call, though only the
            ' code decides the result.
            Return TransactionInfo.IsNull
        End Get
    End Property


#End Region
#Region "event handlers"

    ''' ================================================================================================================================
    ''' <summary>
    ''' Event handler for the menu item clicked in order to assign a transaction type
    ''' </summary>
    ''' <param name="sender">Typically a ToolStripMenuItem</param>
    ''' <param name="e">ignored, defaulted to eventargs.empty</param>
    ''' ================================================================================================================================
    Private Sub tsmNone_Click(sender As Object, e As EventArgs) Handles tsmNone.Click,
                                                                        tsmIssues.Click, tsmCredits.Click, tsmBackIssues.Click, tsmCancelledIssues.Click,
                                                                        tsmStoresOrders.Click, tsmBackorders.Click, tsmStoresReceipts.Click, tsmAdjustments.Click
        If sender IsNot Nothing Then
            ' tsmNone has no Tag, so CStr gives Nothing and the panel is cleared; the other items'
            ' Tags are the keys of TransactionCodesDictionary. CType throws if the sender is
            ' anything but a ToolStripMenuItem.
            Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            TransactionCode = CStr(item.Tag) ' No need to raise the event, the setter will raise it
            ' Set focus on the From No control
            Try
                txtFromNo.Focus()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' =================================================================================================================================================
    ''' <summary>
    ''' Handles the event raised when the various move menu items are clicked
    ''' </summary>
    ''' <param name="sender">Typically the ToolStripMenuItem</param>
    ''' <param name="e">Ignored</param>
    ''' =================================================================================================================================================
    Private Sub tsmMoveToTop_Click(sender As Object, e As EventArgs) Handles tsmMoveToTop.Click, tsmMoveUp.Click, tsmMoveDown.Click, tsmMoveToBottom.Click
        If sender IsNot Nothing AndAlso OwningContainer IsNot Nothing Then
            ' Tags from the designer: "--" top, "-" up, "+" down, "++" bottom. Any other tag
            ' leaves indexToSet at the current PositionIndex.
            Dim moveTag As String = CStr(CType(sender, ToolStripMenuItem).Tag)
            Dim indexToSet As Integer = PositionIndex
            Select Case moveTag
                Case "--"
                    ' Top is position 1. No bounds are checked here: moving up from position 1
                    ' requests 0, and moving down requests PositionIndex + 1 whatever the number
                    ' of rows.
                    indexToSet = 1
                Case "-"
                    indexToSet = indexToSet - 1
                Case "+"
                    indexToSet = indexToSet + 1
                Case "++"
                    indexToSet = ucTrackingTransContainer.PANELCOUNT
            End Select
            OwningContainer.RequestPositionChange(Me, indexToSet)
        End If
    End Sub

    ''' =================================================================================================================================================
    ''' <summary>
    ''' Validates that the value typed in is right and of the appropriate format.
    ''' If so, it "formats to the mainframe's format"
    ''' NOTE: This Private Sub handles Validating events from BOTH the From and To No    
    ''' </summary>
    ''' <remarks>This handles a number of things. The most important being that the values
    ''' are formatted to fit back into the mainframe's format</remarks>
    ''' =================================================================================================================================================
    Private Sub txtFromNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFromNo.Validating, txtToNo.Validating
        Try

            Dim tmpControl = DirectCast(sender, Control)
            Dim tmpValue As String = tmpControl.Text
            ' A blank box is left blank and raises nothing.
            If String.IsNullOrEmpty(Trim(tmpValue)) Then Return
            ' The 6 matches the six-character FromNo and ToNo fields of the record and the boxes'
            ' MaxLength.
            tmpControl.Text = GetFormattedNumericValue(tmpValue, 0, 6, False)

            ' sender here is the text box, not this control, and qdtFromDate_ValueChanged likewise
            ' passes the picker. Subscribers should not assume sender is the ucTrackingTrans.
            ' e.Cancel is never set, so focus can always leave the box.
            RaiseEvent ParameterValueChanged(sender, TransactionInfo)
        Catch ex As Exception

        End Try
    End Sub

    ''' ============================================================================================================================================
    ''' <summary>
    ''' Handles the qdtFromDate.ValueChanged and qdtToDate.ValueChanged events. The long way of re-raising the ValueChanged event to subscribers
    ''' </summary>
    ''' <param name="sender">Typically qdtFromDate, qdtToDate</param>
    ''' <param name="e">Ignored, defaulted to eventargs.empty</param>
    ''' ============================================================================================================================================
    Private Sub qdtFromDate_ValueChanged(sender As Object, e As EventArgs) Handles qdtFromDate.ValueChanged, qdtToDate.ValueChanged
        RaiseEvent ParameterValueChanged(sender, TransactionInfo)
    End Sub

    ''' ================================================================================================
    ''' <summary>
    ''' A Handler for the KeyDown event received by the number boxes and the MaskedTextBoxes of the TELTANORDateTimePickers
    ''' </summary>
    ''' <param name="sender">The control receiving the key</param>
    ''' <param name="e">reference to the Keyeventargs event parameters</param>
    ''' ================================================================================================
    Private Sub HandleKeyDownOnControls(sender As Object, e As KeyEventArgs)

        Dim arrows() As Keys = {Keys.Up, Keys.Down, Keys.Delete}
        Dim directions() As Keys = {Keys.Up, Keys.Down}
        ' This list repeats the keys of TransactionKeyStrokeMappingDictionary. A key listed here
        ' but missing there is swallowed without effect, and one added only to the dictionary is
        ' never reached from the keyboard.
        Dim transactions() As Keys = {Keys.I, Keys.C, Keys.B, Keys.L, Keys.O, Keys.K, Keys.R, Keys.A}

        ' Ctrl+C, X, V, A and Z leave here without setting e.Handled, so the box keeps copy, cut,
        ' paste, select-all and undo. This check has to come before the transaction branch,
        ' because C and A are transaction keys there and its Finally marks every such key handled,
        ' even with Ctrl held.
        If Array.IndexOf({Keys.C, Keys.X, Keys.V, Keys.A, Keys.Z}, e.KeyCode) >= 0 AndAlso
            e.Control Then
            Exit Sub
        End If

        ' First handle the Ctrl+ Delete, Ctrl+ Down, Ctrl+Up on this case,
        ' We notify the container to change the focus to an adjacent control
        If Array.IndexOf(arrows, e.KeyCode) >= 0 AndAlso
            e.KeyCode <> Keys.Delete Then
            ' Alt+Up/Down moves one place and Ctrl+Shift+Up/Down moves to the top or bottom,
            ' matching the shortcut strings shown on the menu items; Alt wins when combined with
            ' Ctrl+Shift. Any other Up or Down, plain or with only Ctrl or Shift, goes to
            ' NavigationKeyPressed unhandled so the parent can act on it.
            If (e.Control And e.Shift) OrElse e.Alt Then
                If Array.IndexOf(directions, e.KeyCode) >= 0 Then
                    If e.Alt Then
                        If e.KeyCode = Keys.Up Then
                            ' Calling the click handler directly skips the Enabled state that
                            ' EnableDisableShuffling sets on the menu items; tsmMoveToTop_Click
                            ' checks only OwningContainer.
                            tsmMoveToTop_Click(tsmMoveUp, EventArgs.Empty)
                        Else
                            tsmMoveToTop_Click(tsmMoveDown, EventArgs.Empty)
                        End If
                    Else
                        If e.KeyCode = Keys.Up Then
                            tsmMoveToTop_Click(tsmMoveToTop, EventArgs.Empty)
                        Else
                            tsmMoveToTop_Click(tsmMoveToBottom, EventArgs.Empty)
                        End If
                    End If
                    e.Handled = True

                    Exit Sub
                End If
            End If
            ' bubble this event up to the higher-level controls, which in theory, should
            ' notify the subscriber something like a general container object
            RaiseEvent NavigationKeyPressed(Me, e)
        ElseIf e.KeyCode = Keys.Delete AndAlso e.Control Then   ' clear everything
            ' This means they have pressed Ctrl+Del 
            TransactionCode = Nothing
            Try
                ' Exit Sub inside Try still runs Finally, so Ctrl+Del is always marked handled
                ' after the code is cleared.
                Exit Sub
            Finally
                e.Handled = True
            End Try
        ElseIf Array.IndexOf(transactions, e.KeyCode) >= 0 Then   ' activate screen for transactions
            'This means that the user HAS pressed a Transaction key....
            Try
                ' Any listed letter, with or without Shift or Alt, switches the transaction type.
                ' The Finally marks it handled in every case, so these letters never reach a
                ' number box or date mask. With Ctrl held nothing changes, but the key is still
                ' swallowed.
                Dim x As Keys = e.KeyCode
                If e.Control Then
                    Exit Sub
                End If
                Dim tmpValue As String = GetTransactionCodeFromKeyStroke(x)
                ' GetTransactionCodeFromKeyStroke returns "[None]", not Nothing, for an unmapped
                ' key, so the comparison must be against STR_None.
                If tmpValue = STR_None Then
                    Exit Sub
                Else
                    'Ok, valid transaction key stroke ==>
                    TransactionCode = tmpValue
                    Exit Sub
                End If
            Catch ex As Exception

            Finally
                e.Handled = True
            End Try
        End If
    End Sub

    ''' ============================================================================================================================
    ''' <summary>
    ''' Event handler for when the usercontrol acquires focus.
    ''' It highlights this UC
    ''' </summary>
    ''' <param name="sender">This usercontrol</param>
    ''' <param name="e">Ignored,defaulted to EventArgs.empty</param>
    ''' ============================================================================================================================
    Private Sub ucTrackingTrans_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        With Me.pnlContainer
            ' HighlightColor and NormalBackColor are shared. A change takes effect on each
            ' instance's next Enter or Leave, not on a panel already painted.
            .BackColor = HighlightColor  ' highlight color for focused controls
            .Invalidate()
        End With
    End Sub

    ''' ============================================================================================================================
    ''' <summary>
    ''' Event handler for when the usercontrol loses focus. Restores the normal back color
    ''' </summary>
    ''' <param name="sender">This usercontrol</param>
    ''' <param name="e">Ignored,defaulted to EventArgs.empty</param>
    ''' ============================================================================================================================
    Private Sub ucTrackingTrans_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        With Me.pnlContainer
            .BackColor = NormalBackColor  ' Back to the original color
            .Invalidate()
        End With
    End Sub

#End Region

End Class
