' Loads per-user security records and turns them into typed Shared settings for the stores,
' issues, receipts, orders, fiscal-year and site screens. Each nested class is tied to one or more
' record IDs. Its Shared Sub New asks ProcessRequestForUSERSEC for the record text once, on the
' first use of any of its shared members, and hands it to a private Parse that reads fixed
' single-character positions. A blank record leaves every property at its initializer. A record
' too short for a later position stops Parse at that slice, so properties read before the failure
' keep the record's values and the rest keep their initializers. Most add, change and update
' rights are ANDed with GlobalWriteAccess, and a few classes add lookups over the loaded data for
' fiscal years, level passwords, sites, restricted account values and attachments.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
''' <summary>
''' Serves as a container for the nested sections, which are separate types. Running this class's
''' Shared Sub New does not load any of them; each nested class loads itself on its own first use.
''' </summary>
Public NotInheritable Class UserSecurityManager

#Region "private selectively exposed storage and constants"
    'Volatile (selectively exposed) text
    Friend Shared _SecuritySettings As New Dictionary(Of String, String)
#End Region

#Region "basic constants"
    ''' <summary>
    ''' Each constant's text equals its own name. Several nested classes below pass these to
    ''' ProcessRequestForUSERSEC as the record ID, so changing a value changes which record those
    ''' classes read.
    ''' </summary>
    Friend Const CHGDIS0 As String = "CHGDIS0"
    Friend Const CHGDIS1 As String = "CHGDIS1"
    Friend Const CHGDIS As String = "CHGDIS"
    Friend Const EMPMASK As String = "EMPMASK"
    Friend Const GUIEMPID As String = "GUIEMPID"
    Friend Const GETEMX As String = "GETEMX"
    'Stores Update without Order
    Friend Const SXUPDT As String = "SXUPDT"
    Friend Const SKUPDT As String = "SKUPDT"
    Friend Const SSUPDT As String = "SSUPDT"
    Friend Const WSUPDT As String = "WSUPDT"
    Friend Const SCUPDT As String = "SCUPDT"
    Friend Const FCUPDT As String = "FCUPDT"
    Friend Const KSUPDT As String = "KSUPDT"

#End Region

#Region "universal error classification"
    ''' <summary>
    ''' HardError is pinned to 1, so SoftError is 2 and NoError is 3. Parse methods assign record
    ''' digits straight into properties of this type, so a digit 2 in a record becomes SoftError.
    ''' </summary>
    Public Enum ErrorProcessing
        HardError = 1 '/* Special handling required For specific flag (yes) */
        SoftError '/* Invoke hard mode yes/no box */
        NoError '/* don't do anything (no) */
    End Enum

    ''' <summary>
    ''' No explicit values are given, so Adjustment is 0, Replacement is 1 and LastUsed is 2. A
    ''' property of this type that nothing has assigned therefore reads as Adjustment.
    ''' </summary>
    Public Enum AdjustmentReplacementLastUsedFlag
        Adjustment
        Replacement
        LastUsed
    End Enum
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Runs once, before the first access to a shared member of UserSecurityManager itself. It does
    ''' not trigger any nested class's Shared Sub New.
    ''' </summary>
    Shared Sub New()
        GetBaseUsersecs()
    End Sub

    Private Shared Sub GetBaseUsersecs()
        Dim settings As Dictionary(Of String, String) = SecuritySettings
    End Sub

    ''' <summary>
    ''' The setter swaps in a whole new dictionary. A reference taken from the getter earlier keeps
    ''' pointing at the old instance and does not see entries added to the new one.
    ''' </summary>
    Public Shared Property SecuritySettings() As Dictionary(Of String, String)
        Get
            Return _SecuritySettings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            _SecuritySettings = value
        End Set
    End Property

#End Region

#Region "SXUPDT Restricted User Access for Stores Transactions without Orders"
    ''' <summary>
    ''' Loads the SXUPDT record and interprets only position 0, as AllowAccess. Callers that need
    ''' other positions read the raw text from Buffer.
    ''' </summary>
    Public NotInheritable Class USERSEC_SXUPDT
        Private Const ID As String = "SXUPDT"
        Private Sub New()
        End Sub
        ''' <summary>
        ''' A Shared Sub New runs once, on the first touch of any shared member of this class. The
        ''' record is therefore read a single time, and later edits to the stored record are not
        ''' picked up by this running program.
        ''' </summary>
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(SXUPDT, 1, 70))
        End Sub
        ''' <summary>
        ''' VB's Trim returns an empty string for Nothing. A missing or all-space record therefore
        ''' skips the Try entirely, leaving Buffer as Nothing and AllowAccess as True.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' A nonblank string has at least one character, so this slice stays in range.
                    ' Only the conversion itself could reach the Catch.
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        ''' <summary>
        ''' Holds the raw record text exactly as received, without padding, so callers slicing it
        ''' must check its length. The private setter leaves Parse as the only writer.
        ''' </summary>
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        ''' <summary>
        ''' Starts True, so when no record exists the user keeps access.
        ''' </summary>
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
    End Class
#End Region

#Region "WSUPUDT User Access for Store Warranties"
    ''' <summary>
    ''' Has the same shape as USERSEC_SXUPDT, but for the WSUPDT record. Position 0 feeds
    ''' AllowAccess and the whole string is kept in Buffer.
    ''' </summary>
    Public NotInheritable Class USERSEC_WSUPDT
        Private Const ID As String = WSUPDT
        Private Sub New()
        End Sub
        Shared Sub New()
            ' ID is the outer WSUPDT constant, so the record requested is the one named WSUPDT.
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))

        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Only position 0 is interpreted. Any further characters are available only
                    ' through Buffer.
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)

                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
    End Class
#End Region

#Region "SCUPDT User Access for Store Catalog"
    ''' <summary>
    ''' Loads the SCUPDT record with the same single-flag layout. Position 0 decides AllowAccess,
    ''' and nothing else is parsed.
    ''' </summary>
    Public NotInheritable Class USERSEC_SCUPDT
        Private Const ID As String = SCUPDT
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Unlike the neighbouring sections, the Catch here has no comment, but it
                    ' behaves the same way: an exception leaves the remaining values untouched.
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                Catch ex As Exception
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
    End Class
#End Region

#Region "SSUPDT Restricted User Access for Stores Discrepancy Warehouse"
    ''' <summary>
    ''' Reads the SSUPDT record in the same single-flag way. AllowAccess stays True if the record is
    ''' blank.
    ''' </summary>
    Public NotInheritable Class USERSEC_SSUPDT
        Private Const ID As String = SSUPDT
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
    End Class
#End Region

#Region "SKUPDT Restricted User Access for Stores Catalog Update"
    ''' <summary>
    ''' Reads up to fourteen single-character positions of the SKUPDT record, 0 through 13.
    ''' Positions 10 and 11 are kept as Byte11 and Byte12, with no further meaning given to them
    ''' here.
    ''' </summary>
    Public NotInheritable Class USERSEC_SKUPDT
        Private Const ID As String = SKUPDT
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        ''' <summary>
        ''' The assignments run in position order inside one Try. For example, a record of six
        ''' characters sets the flags through position 5, then the slice at position 6 throws.
        ''' AllowChangeToPriorFY and everything after it keep their initial values.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Position 1 is a graded code: 1 blocks adding, and 1 or 2 blocks change and
                    ' delete. With code 2 and GlobalWriteAccess True, AllowAdd is True and
                    ' AllowChangeOrDelete is False. Any other character, a space included, grants
                    ' both.
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChangeOrDelete = (Not "12".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    ' AffectGL and OverrideFY are not gated by GlobalWriteAccess, unlike the add,
                    ' change and price flags around them.
                    AffectGL = HPYesNoToBoolean(str.Substring(2, 1), False)
                    OverrideFY = HPYesNoToBoolean(str.Substring(3, 1), False)
                    ' From here through position 8, every flag is ANDed with GlobalWriteAccess, so
                    ' a user without write access gets False even when the record grants the flag.
                    AllowChangeToLastPriceFields = (HPYesNoToBoolean(str.Substring(4, 1), False) AndAlso GlobalWriteAccess)
                    AutoUpdateOtherFY = (HPYesNoToBoolean(str.Substring(5, 1), True) AndAlso GlobalWriteAccess)
                    AllowChangeToPriorFY = (HPYesNoToBoolean(str.Substring(6, 1), True) AndAlso GlobalWriteAccess)
                    UpdateTheOtherOpenFY = (HPYesNoToBoolean(str.Substring(7, 1), True) AndAlso GlobalWriteAccess)
                    CopyCUPtoAUPWhenManual = (HPYesNoToBoolean(str.Substring(8, 1), False) AndAlso GlobalWriteAccess)

                    'Byte 10
                    'Byte 11 - We named one field EnforceCatFlagForTransactions which covers all issues from SO, SR, SI, IA but we treat orders as a separate entity
                    ' because you need full input access to any one of the above issues programs to use the field Catalog Flag 
                    EnforceCatFlagForIssues = HPYesNoToBoolean(str.Substring(9, 1), False)
                    'We keep byte 11 & 12 for future use
                    Byte11 = HPYesNoToBoolean(str.Substring(10, 1), False)
                    Byte12 = HPYesNoToBoolean(str.Substring(11, 1), False)
                    ' Positions 12 and 13, like position 9, are read without the GlobalWriteAccess
                    ' gate.
                    EnforceCatFlagForOrders = HPYesNoToBoolean(str.Substring(12, 1), False)
                    EnforceCatFlagForSKUPDT = HPYesNoToBoolean(str.Substring(13, 1), False)

                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property

        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True and stays True when the record is blank, because the GlobalWriteAccess gate
        ''' is applied only inside Parse.
        ''' </summary>
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChangeOrDelete As Boolean = True
        Public Shared Property AllowChangeOrDelete() As Boolean
            Get
                Return _allowChangeOrDelete
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOrDelete = Value
            End Set
        End Property
        Private Shared _affectGL As Boolean = False
        Public Shared Property AffectGL() As Boolean
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As Boolean)
                _affectGL = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _allowChangeToLastPriceFields As Boolean = False
        Public Shared Property AllowChangeToLastPriceFields() As Boolean
            Get
                Return _allowChangeToLastPriceFields
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeToLastPriceFields = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True. Once a record of at least six characters is parsed, it becomes the position
        ''' 5 flag ANDed with GlobalWriteAccess.
        ''' </summary>
        Private Shared _autoUpdateOtherFY As Boolean = True
        Public Shared Property AutoUpdateOtherFY() As Boolean
            Get
                Return _autoUpdateOtherFY
            End Get
            Private Set(ByVal Value As Boolean)
                _autoUpdateOtherFY = Value
            End Set
        End Property
        ''' <summary>
        ''' This setter and the two after it are public, so code outside Parse can overwrite the
        ''' loaded value after the constructor has run.
        ''' </summary>
        Private Shared _allowChangeToPriorFY As Boolean = False
        Public Shared Property AllowChangeToPriorFY() As Boolean
            Get
                Return _allowChangeToPriorFY
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToPriorFY = Value
            End Set
        End Property
        Private Shared _updateTheOtherOpenFY As Boolean = False
        Public Shared Property UpdateTheOtherOpenFY() As Boolean
            Get
                Return _updateTheOtherOpenFY
            End Get
            Set(ByVal Value As Boolean)
                _updateTheOtherOpenFY = Value
            End Set
        End Property
        Private Shared _copyCUPtoAUPWhenManual As Boolean = False
        Public Shared Property CopyCUPtoAUPWhenManual() As Boolean
            Get
                Return _copyCUPtoAUPWhenManual
            End Get
            Set(ByVal Value As Boolean)
                _copyCUPtoAUPWhenManual = Value
            End Set
        End Property
        ''' <summary>
        ''' These auto-implemented properties start False and have public setters. A record too
        ''' short to reach their position leaves them False.
        ''' </summary>
        Public Shared Property EnforceCatFlagForIssues As Boolean
        Public Shared Property Byte11 As Boolean
        Public Shared Property Byte12 As Boolean

        Public Shared Property EnforceCatFlagForOrders As Boolean
        Public Shared Property EnforceCatFlagForSKUPDT As Boolean
    End Class
#End Region

#Region "USERSEC_SAUPDT - Stores Adjustments"
    ''' <summary>
    ''' Reads the SAUPDT record, positions 0 through 10. Besides the usual access, add and change
    ''' rights, it yields a dropdown option list in CUPDropdownOptions and a three-way mode in
    ''' AdjustmentReplacementDefaultValue.
    ''' </summary>
    Public NotInheritable Class USERSEC_SAUPDT
        Private Const ID As String = "SAUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Uses the same graded code at position 1 as SKUPDT: 1 blocks add, and 1 or 2
                    ' blocks change and delete. Both rights also need GlobalWriteAccess.
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChangeOrDelete = (Not "12".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AffectGL = HPYesNoToBoolean(str.Substring(2, 1), False)
                    OverrideFY = HPYesNoToBoolean(str.Substring(3, 1), False)
                    ' Of the later flags, only AllowAdjustments is gated by GlobalWriteAccess. The
                    ' error and auto-update flags below are not.
                    AllowAdjustments = (HPYesNoToBoolean(str.Substring(4, 1), False) AndAlso GlobalWriteAccess)
                    ' Position 5 picks the CUPDropdownOptions list. A 4 expands to all three
                    ' choices, 1, 2 and 3. Any other digit gives a one-element list holding that
                    ' digit, so 3 gives {"3"}. A non-numeric character leaves the default {"2"} in
                    ' place.
                    Dim cupDefaultDropdownCode As String = str.Substring(5, 1)
                    If Not String.IsNullOrEmpty(cupDefaultDropdownCode) Then
                        If cupDefaultDropdownCode = "4" Then
                            CUPDropdownOptions = {"1", "2", "3"}
                        ElseIf IsNumeric(cupDefaultDropdownCode) Then
                            CUPDropdownOptions = {cupDefaultDropdownCode}
                        End If
                    End If
                    ' "1".Contains on a single character is true only for 1. Any other character,
                    ' a space included, leaves these two flags False.
                    HardErrorOnMaxOHErrors = "1".Contains(str.Substring(6, 1))
                    HardErrorOnNegOHErrors = "1".Contains(str.Substring(7, 1))
                    ' Unlike the two flags above, this one goes through HPYesNoToBoolean, with
                    ' True passed alongside the character.
                    AutoUpdateAUPCUP = HPYesNoToBoolean(str.Substring(8, 1), True)
                    RequireDescriptionForNewAdjustment = HPYesNoToBoolean(str.Substring(9, 1), False)

                    ' Position 10 is trimmed and upper-cased. So r or R selects Replacement, and l
                    ' or L selects LastUsed. A space or any other letter leaves the property as it
                    ' was, which is Adjustment when nothing has set it.
                    Dim replacementDefaultState As String = str.Substring(10, 1)
                    If Not String.IsNullOrEmpty(Trim(replacementDefaultState)) Then
                        replacementDefaultState = replacementDefaultState.ToUpper
                        If replacementDefaultState = "R" Then
                            AdjustmentReplacementDefaultValue = AdjustmentReplacementLastUsedFlag.Replacement
                        ElseIf replacementDefaultState = "L" Then
                            AdjustmentReplacementDefaultValue = AdjustmentReplacementLastUsedFlag.LastUsed
                        End If
                    End If
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True and keeps that value when no record is parsed, since the GlobalWriteAccess
        ''' gate is applied only in Parse.
        ''' </summary>
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChangeOrDelete As Boolean = True
        Public Shared Property AllowChangeOrDelete() As Boolean
            Get
                Return _allowChangeOrDelete
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOrDelete = Value
            End Set
        End Property
        Private Shared _affectGL As Boolean = False
        Public Shared Property AffectGL() As Boolean
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As Boolean)
                _affectGL = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts False, so without a record of at least five characters no adjustments are
        ''' allowed.
        ''' </summary>
        Private Shared _allowAdjustments As Boolean = False
        Public Shared Property AllowAdjustments() As Boolean
            Get
                Return _allowAdjustments
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdjustments = Value
            End Set
        End Property
        ''' <summary>
        ''' The default list is {"2"}. It is replaced only when position 5 holds a digit, and the
        ''' public setter lets callers change it later.
        ''' </summary>
        Public Shared Property CUPDropdownOptions() As String() = {"2"}
        Private Shared _hardErrorOnMaxOHErrors As Boolean = False
        Public Shared Property HardErrorOnMaxOHErrors() As Boolean
            Get
                Return _hardErrorOnMaxOHErrors
            End Get
            Set(ByVal Value As Boolean)
                _hardErrorOnMaxOHErrors = Value
            End Set
        End Property
        Private Shared _hardErrorOnNegOHErrors As Boolean = False
        Public Shared Property HardErrorOnNegOHErrors() As Boolean
            Get
                Return _hardErrorOnNegOHErrors
            End Get
            Set(ByVal Value As Boolean)
                _hardErrorOnNegOHErrors = Value
            End Set
        End Property
        Private Shared _autoUpdateAUPCUP As Boolean = False
        Public Shared Property AutoUpdateAUPCUP() As Boolean
            Get
                Return _autoUpdateAUPCUP
            End Get
            Set(ByVal Value As Boolean)
                _autoUpdateAUPCUP = Value
            End Set
        End Property

        Private Shared _requireDescriptionForNewAdjustment As Boolean = False
        Public Shared Property RequireDescriptionForNewAdjustment() As Boolean
            Get
                Return _requireDescriptionForNewAdjustment
            End Get
            Set(ByVal Value As Boolean)
                _requireDescriptionForNewAdjustment = Value
            End Set
        End Property

        ''' <summary>
        ''' An auto-property of the enum type starts at 0, which is Adjustment.
        ''' </summary>
        Public Shared Property AdjustmentReplacementDefaultValue() As AdjustmentReplacementLastUsedFlag


    End Class
#End Region

#Region "SKTFRS Restricted User Access for Stores Stock Transfers"
    ''' <summary>
    ''' Reads the SKTFRS record, positions 0 through 5. Only AllowNewStockTransfer is gated by
    ''' GlobalWriteAccess.
    ''' </summary>
    Public NotInheritable Class USERSEC_SKTFRS
        Private Const ID As String = "SKTFRS"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    AllowNewStockTransfer = (HPYesNoToBoolean(str.Substring(1, 1), True) AndAlso GlobalWriteAccess)
                    AffectGL = HPYesNoToBoolean(str.Substring(2, 1), False)
                    AutoUpdateAUPCUP = HPYesNoToBoolean(str.Substring(3, 1), False)
                    OverrideFY = HPYesNoToBoolean(str.Substring(4, 1), False)
                    ' Only the character 1 at position 5 turns SetAUPToCUP on. A space or any
                    ' other character turns it off.
                    SetAUPToCUP = "1".Contains(str.Substring(5, 1))
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True. Once a record of at least two characters is parsed, it becomes the position
        ''' 1 flag ANDed with GlobalWriteAccess.
        ''' </summary>
        Private Shared _allowNewStockTransfer As Boolean = True
        Public Shared Property AllowNewStockTransfer() As Boolean
            Get
                Return _allowNewStockTransfer
            End Get
            Set(ByVal Value As Boolean)
                _allowNewStockTransfer = Value
            End Set
        End Property
        Private Shared _affectGL As Boolean = False
        Public Shared Property AffectGL() As Boolean
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As Boolean)
                _affectGL = Value
            End Set
        End Property
        Private Shared _autoUpdateAUPCUP As Boolean = False
        Public Shared Property AutoUpdateAUPCUP() As Boolean
            Get
                Return _autoUpdateAUPCUP
            End Get
            Set(ByVal Value As Boolean)
                _autoUpdateAUPCUP = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True. After a record long enough to reach position 5 is parsed, it is True only
        ''' for the character 1.
        ''' </summary>
        Private Shared _setAUPToCUP As Boolean = True
        Public Shared Property SetAUPToCUP() As Boolean
            Get
                Return _setAUPToCUP
            End Get
            Set(ByVal Value As Boolean)
                _setAUPToCUP = Value
            End Set
        End Property
    End Class
#End Region

#Region "SCATLG F Restricted User Access for Stores sub-categories"
    ''' <summary>
    ''' Loads the FCUPDT record. Unlike the other add and change sections, position 1 is tested only
    ''' against 1, and the change and delete right simply copies the add right.
    ''' </summary>
    Public NotInheritable Class USERSEC_FCUPDT
        Private Const ID As String = "FCUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    ' Because this copies AllowAdd, a 2 at position 1 grants both add and
                    ' change/delete here, whereas SKUPDT would deny change/delete for the same
                    ' character.
                    AllowChangeOrDelete = AllowAdd
                Catch ex As Exception
                    ' Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChangeOrDelete As Boolean = True
        Public Shared Property AllowChangeOrDelete() As Boolean
            Get
                Return _allowChangeOrDelete
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOrDelete = Value
            End Set
        End Property
    End Class

#End Region

#Region "KSUPDT - Stores Kits"
    ''' <summary>
    ''' Reads the KSUPDT record: access at position 0, the graded add/change code at position 1 and
    ''' the fiscal-year override at position 2.
    ''' </summary>
    Public NotInheritable Class USERSEC_KSUPDT
        Private Const ID As String = KSUPDT
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(KSUPDT, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Code 1 blocks both rights, and code 2 blocks only change and delete. A
                    ' missing GlobalWriteAccess blocks both.
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChangeOrDelete = (Not "12".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    ' OverrideFY is not gated by GlobalWriteAccess.
                    OverrideFY = HPYesNoToBoolean(str.Substring(2, 1), False)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChangeOrDelete As Boolean = True
        Public Shared Property AllowChangeOrDelete() As Boolean
            Get
                Return _allowChangeOrDelete
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOrDelete = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
    End Class
#End Region

#Region "USERSEC_CHGFY - Change Fiscal Year"
    ''' <summary>
    ''' Decides which fiscal years the user may pick. It reads whether change is allowed at all,
    ''' whether the range is restricted, and the low and high years from two two-character fields.
    ''' GetValidYears turns these settings into a list of year strings.
    ''' </summary>
    Public NotInheritable Class USERSEC_CHGFY
        Private Sub New()
        End Sub
        Shared Sub New()
            ' The record ID is passed as a literal here, because this class declares no ID
            ' constant.
            Parse(ProcessRequestForUSERSEC("CHGFY", 1, 70))
        End Sub
        ''' <summary>
        ''' Parse writes the backing fields directly because the properties are ReadOnly. VB runs
        ''' the shared field initializers before this body, so _loYear and _hiYear already hold the
        ''' logon year and keep it when the year fields are blank.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    ' Change permission also needs GlobalWriteAccess, so GetValidYears holds a
                    ' user without write access to the logon year alone.
                    _allowChange = (HPYesNoToBoolean(str.Substring(0, 1), False) AndAlso GlobalWriteAccess)
                    _restrictedRange = HPYesNoToBoolean(str.Substring(1, 1), True)
                    ' Positions 2 and 3 hold the low year. A blank field returns at once, skipping
                    ' the high year too, so both bounds keep the logon year.
                    Dim thestring As String = Trim(str.Substring(2, 2))
                    If String.IsNullOrEmpty(thestring) Then Return
                    ' A non-numeric low year leaves the logon year in place.
                    Dim parsedYear As Integer
                    If Integer.TryParse(getFullYear(thestring), parsedYear) Then _loYear = parsedYear
                    ' Positions 4 and 5 hold the high year. A blank field keeps the logon year as
                    ' the upper bound.
                    thestring = Trim(str.Substring(4, 2))
                    If String.IsNullOrEmpty(thestring) Then Return
                    ' Integer.TryParse writes 0 when the text does not parse, so a value that does
                    ' not parse sets HiYear to 0.
                    Integer.TryParse(getFullYear(thestring), _hiYear)
                Catch ex As Exception
                    ' Continue On error
                End Try
            End If
        End Sub
        Private Shared _allowChange As Boolean = False
        ''' <summary>
        ''' This and the other ReadOnly properties below can change only through Parse, which
        ''' assigns their backing fields.
        ''' </summary>
        Public Shared ReadOnly Property AllowChange() As Boolean
            Get
                Return _allowChange
            End Get
        End Property
        Private Shared _restrictedRange As Boolean = True
        Public Shared ReadOnly Property RestrictedRange() As Boolean
            Get
                Return _restrictedRange
            End Get
        End Property
        ''' <summary>
        ''' Computed once from UserYear through getFullYear, and CInt needs numeric text here. An
        ''' exception in a shared initializer surfaces as a TypeInitializationException on every
        ''' later use of this class.
        ''' </summary>
        Private Shared ReadOnly _logonYear As Integer = CInt(getFullYear(UserYear))
        Public Shared ReadOnly Property LogonYear() As Integer
            Get
                Return _logonYear
            End Get
        End Property
        ''' <summary>
        ''' Shared initializers run in textual order. These two fields copy the computed logon year
        ''' only because they follow _logonYear; moving them above it would copy 0.
        ''' </summary>
        Private Shared _loYear As Integer = _logonYear
        Public Shared ReadOnly Property LoYear() As Integer
            Get
                Return _loYear
            End Get
        End Property
        Private Shared _hiYear As Integer = _logonYear
        Public Shared ReadOnly Property HiYear() As Integer
            Get
                Return _hiYear
            End Get
        End Property
        ''' <summary>
        ''' Builds the list of year strings the user may choose from AllowChange, RestrictedRange,
        ''' LoYear and HiYear. Every branch returns at least one entry.
        ''' </summary>
        Public Shared Function GetValidYears() As String()
            If Not AllowChange Then
                'return the user's logon year only
                Dim retArr(0) As String
                ' The single entry is the logon year, whatever the record's indexes 2-3 hold.
                retArr(0) = LogonYear.ToString()
                Return retArr
            Else
                ' Unrestricted change offers 100 entries, one for each two-digit text from 00 to
                ' 99, each passed through getFullYear. The logon year is not added separately.
                If Not RestrictedRange Then
                    'return the full range of years '00 - '99
                    Dim retArr(99) As String
                    For i As Integer = 0 To 99
                        retArr(i) = getFullYear(Format(i, "00"))
                    Next
                    Return retArr
                Else
                    ' As a traced example, take LoYear 19, HiYear 21 and logon year 23. The loop
                    ' yields 19, 20 and 21, then 23 is appended and the array sorted, giving four
                    ' entries.
                    If LoYear <= HiYear Then
                        'return the valid range of years
                        Dim ctr As Integer = 0
                        Dim retArr(0) As String
                        retArr(0) = LoYear.ToString()
                        ' ReDim Preserve grows the array by one slot per year, so N years end as N
                        ' entries. Index 0 is rewritten with the same LoYear text.
                        For i As Integer = LoYear To HiYear
                            ReDim Preserve retArr(ctr)
                            retArr(ctr) = i.ToString()
                            ctr += 1
                        Next
                        Try
                            ' The logon year is always offered, even when it lies outside LoYear
                            ' to HiYear. Array.Sort orders the strings as text, which matches
                            ' numeric order only while all entries have the same number of digits.
                            If Array.IndexOf(retArr, _logonYear.ToString()) < 0 Then
                                ReDim Preserve retArr(retArr.Length)
                                retArr(retArr.Length - 1) = _logonYear.ToString()
                                Array.Sort(retArr)
                            End If
                        Catch ex As Exception
                            'do nothing; return the array as is
                        End Try
                        Return retArr
                    Else
                        'for some reason LoYear > HiYear
                        'But allow change
                        'Prevent a crash and return the logon year
                        Dim retArr(0) As String
                        ' When LoYear is greater than HiYear the range is empty, so only the logon
                        ' year is returned.
                        retArr(0) = LogonYear.ToString()
                        Return retArr
                    End If
                End If
            End If
        End Function
    End Class
#End Region

#Region "USERSEC_SRUPDT - Stores Receipts"
    ''' <summary>
    ''' Reads up to 28 positions of the SRUPDT record. A group whose names end in Batch, at
    ''' positions 18 through 25, mirrors position 5 and positions 10 through 16. Positions 26 and 27
    ''' close the record.
    ''' </summary>
    Public NotInheritable Class USERSEC_SRUPDT
        Private Const ID As String = "SRUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        ''' <summary>
        ''' All 28 slices share one Try, so a record shorter than 28 characters stops at the first
        ''' missing position. Every property from there on keeps its initializer.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Uses the graded code at position 1: 1 blocks add, and 1 or 2 blocks change
                    ' and delete, both also needing GlobalWriteAccess. None of the flags after
                    ' position 1 are gated.
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChangeOrDelete = (Not "12".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    OverrideFY = HPYesNoToBoolean(str.Substring(2, 1), False)
                    AutoNumbering = HPYesNoToBoolean(str.Substring(3, 1), False)
                    AutoGenerationOfOrders = HPYesNoToBoolean(str.Substring(4, 1), False)
                    ' Follows the same option rule as SAUPDT: 4 gives {"1","2","3"}, another digit
                    ' gives a one-element list, and a non-digit keeps {"2"}.
                    Dim cupDefaultDropdownCode As String = str.Substring(5, 1)
                    If Not String.IsNullOrEmpty(cupDefaultDropdownCode) Then
                        If cupDefaultDropdownCode = "4" Then
                            CUPDropdownOptions = {"1", "2", "3"}
                        ElseIf IsNumeric(cupDefaultDropdownCode) Then
                            CUPDropdownOptions = {cupDefaultDropdownCode}
                        End If
                    End If
                    HardErrorOnMaxOHErrors = "1".Contains(str.Substring(6, 1))
                    HardErrorOnNegOHErrors = "1".Contains(str.Substring(7, 1))
                    ' Position 8 passes True alongside the character, whereas the auto-post and
                    ' back-order flags after it pass False.
                    AutoUpdateAUPCUP = HPYesNoToBoolean(str.Substring(8, 1), True)
                    ' Kept as the raw one-character string rather than a Boolean. Callers compare
                    ' it against the letters noted alongside.
                    AffectGL = str.Substring(9, 1)  'String.Empty when not 'Y' = No, 'B' = Both, 'T' = Type 1

                    AutoPostBackIssues = HPYesNoToBoolean(str.Substring(10, 1), False)
                    AutoCalculateBackOrderAmounts = HPYesNoToBoolean(str.Substring(11, 1), False)
                    AllowChangeToUnitPrices = HPYesNoToBoolean(str.Substring(12, 1), True)
                    AllowChangeToHandlingCharges = HPYesNoToBoolean(str.Substring(13, 1), True)
                    AllowChangeToSalesTax = HPYesNoToBoolean(str.Substring(14, 1), True)
                    AllowChangeToDamagedQty = HPYesNoToBoolean(str.Substring(15, 1), True)
                    AllowChangeToBackOrderQty = HPYesNoToBoolean(str.Substring(16, 1), True)
                    AllowAutomaticReceiptOfAnEntireOrder = HPYesNoToBoolean(str.Substring(17, 1), False)

                    ' The local is reused for position 18, which drives CUPDropdownOptionsBatch by
                    ' the same rule, independently of position 5.
                    cupDefaultDropdownCode = str.Substring(18, 1)
                    If Not String.IsNullOrEmpty(cupDefaultDropdownCode) Then
                        If cupDefaultDropdownCode = "4" Then
                            CUPDropdownOptionsBatch = {"1", "2", "3"}
                        ElseIf IsNumeric(cupDefaultDropdownCode) Then
                            CUPDropdownOptionsBatch = {cupDefaultDropdownCode}
                        End If
                    End If
                    ' The Batch flags repeat the single-entry flags at positions 10 through 16 in
                    ' the same order, so position 19 mirrors 10 and position 25 mirrors 16.
                    AutoPostBackIssuesBatch = HPYesNoToBoolean(str.Substring(19, 1), False)
                    AutoCalculateBackOrderAmountsBatch = HPYesNoToBoolean(str.Substring(20, 1), False)
                    AllowChangeToUnitPricesBatch = HPYesNoToBoolean(str.Substring(21, 1), True)
                    AllowChangeToHandlingChargesBatch = HPYesNoToBoolean(str.Substring(22, 1), True)
                    AllowChangeToSalesTaxBatch = HPYesNoToBoolean(str.Substring(23, 1), True)
                    AllowChangeToDamagedQtyBatch = HPYesNoToBoolean(str.Substring(24, 1), True)
                    AllowChangeToBackOrderQtyBatch = HPYesNoToBoolean(str.Substring(25, 1), True)

                    ' Position 26 stands alone between the batch group and the final flag.
                    AllowChangeToUOOUOI = HPYesNoToBoolean(str.Substring(26, 1), True)

                    ' Receipts also get a 28th indicator that sets whether we are
                    ' tracking individually received items as inventory in the stores
                    ' purchase warehouse(s).
                    PostReceiptsToPurchasing = HPYesNoToBoolean(str.Substring(27, 1), False)

                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChangeOrDelete As Boolean = True
        Public Shared Property AllowChangeOrDelete() As Boolean
            Get
                Return _allowChangeOrDelete
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOrDelete = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _autoNumbering As Boolean = False
        Public Shared Property AutoNumbering() As Boolean
            Get
                Return _autoNumbering
            End Get
            Set(ByVal Value As Boolean)
                _autoNumbering = Value
            End Set
        End Property
        Private Shared _autoGenerationOfOrders As Boolean = False
        Public Shared Property AutoGenerationOfOrders() As Boolean
            Get
                Return _autoGenerationOfOrders
            End Get
            Set(ByVal Value As Boolean)
                _autoGenerationOfOrders = Value
            End Set
        End Property

        ''' <summary>
        ''' The default is {"2"}, replaced only when position 5 holds a digit.
        ''' </summary>
        Public Shared Property CUPDropdownOptions() As String() = {"2"}

        Private Shared _hardErrorOnMaxOHErrors As Boolean = False
        Public Shared Property HardErrorOnMaxOHErrors() As Boolean
            Get
                Return _hardErrorOnMaxOHErrors
            End Get
            Set(ByVal Value As Boolean)
                _hardErrorOnMaxOHErrors = Value
            End Set
        End Property
        Private Shared _hardErrorOnNegOHErrors As Boolean = False
        Public Shared Property HardErrorOnNegOHErrors() As Boolean
            Get
                Return _hardErrorOnNegOHErrors
            End Get
            Set(ByVal Value As Boolean)
                _hardErrorOnNegOHErrors = Value
            End Set
        End Property
        Private Shared _autoUpdateAUPCUP As Boolean = False
        Public Shared Property AutoUpdateAUPCUP() As Boolean
            Get
                Return _autoUpdateAUPCUP
            End Get
            Set(ByVal Value As Boolean)
                _autoUpdateAUPCUP = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts as String.Empty and becomes a one-character string once position 9 is read. A
        ''' record shorter than ten characters leaves it empty.
        ''' </summary>
        Private Shared _affectGL As String = String.Empty
        Public Shared Property AffectGL() As String
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As String)
                _affectGL = Value
            End Set
        End Property
        Private Shared _autoPostBackIssues As Boolean = False
        Public Shared Property AutoPostBackIssues() As Boolean
            Get
                Return _autoPostBackIssues
            End Get
            Set(ByVal Value As Boolean)
                _autoPostBackIssues = Value
            End Set
        End Property
        Private Shared _autoCalculateBackOrderAmounts As Boolean = False
        Public Shared Property AutoCalculateBackOrderAmounts() As Boolean
            Get
                Return _autoCalculateBackOrderAmounts
            End Get
            Set(ByVal Value As Boolean)
                _autoCalculateBackOrderAmounts = Value
            End Set
        End Property
        Private Shared _allowChangeToUnitPrices As Boolean = True
        Public Shared Property AllowChangeToUnitPrices() As Boolean
            Get
                Return _allowChangeToUnitPrices
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToUnitPrices = Value
            End Set
        End Property
        Private Shared _allowChangeToHandlingCharges As Boolean = True
        Public Shared Property AllowChangeToHandlingCharges() As Boolean
            Get
                Return _allowChangeToHandlingCharges
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToHandlingCharges = Value
            End Set
        End Property
        Private Shared _allowChangeToSalesTax As Boolean = True
        Public Shared Property AllowChangeToSalesTax() As Boolean
            Get
                Return _allowChangeToSalesTax
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToSalesTax = Value
            End Set
        End Property
        Private Shared _allowChangeToDamagedQty As Boolean = True
        Public Shared Property AllowChangeToDamagedQty() As Boolean
            Get
                Return _allowChangeToDamagedQty
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToDamagedQty = Value
            End Set
        End Property
        Private Shared _allowChangeToBackOrderQty As Boolean = True
        Public Shared Property AllowChangeToBackOrderQty() As Boolean
            Get
                Return _allowChangeToBackOrderQty
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToBackOrderQty = Value
            End Set
        End Property
        Private Shared _allowAutomaticReceiptOfAnEntireOrder As Boolean = False
        Public Shared Property AllowAutomaticReceiptOfAnEntireOrder() As Boolean
            Get
                Return _allowAutomaticReceiptOfAnEntireOrder
            End Get
            Set(ByVal Value As Boolean)
                _allowAutomaticReceiptOfAnEntireOrder = Value
            End Set
        End Property
        ''' <summary>
        ''' The batch options start as {"2"}, the same default as CUPDropdownOptions, and are set
        ''' only from position 18.
        ''' </summary>
        Public Shared Property CUPDropdownOptionsBatch() As String() = {"2"}
        Private Shared _autoPostBackIssuesBatch As Boolean = False
        Public Shared Property AutoPostBackIssuesBatch() As Boolean
            Get
                Return _autoPostBackIssuesBatch
            End Get
            Set(ByVal Value As Boolean)
                _autoPostBackIssuesBatch = Value
            End Set
        End Property
        Private Shared _autoCalculateBackOrderAmountsBatch As Boolean = False
        Public Shared Property AutoCalculateBackOrderAmountsBatch() As Boolean
            Get
                Return _autoCalculateBackOrderAmountsBatch
            End Get
            Set(ByVal Value As Boolean)
                _autoCalculateBackOrderAmountsBatch = Value
            End Set
        End Property
        Private Shared _allowChangeToUnitPricesBatch As Boolean = True
        Public Shared Property AllowChangeToUnitPricesBatch() As Boolean
            Get
                Return _allowChangeToUnitPricesBatch
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToUnitPricesBatch = Value
            End Set
        End Property
        Private Shared _allowChangeToHandlingChargesBatch As Boolean = True
        Public Shared Property AllowChangeToHandlingChargesBatch() As Boolean
            Get
                Return _allowChangeToHandlingChargesBatch
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToHandlingChargesBatch = Value
            End Set
        End Property
        Private Shared _allowChangeToSalesTaxBatch As Boolean = True
        Public Shared Property AllowChangeToSalesTaxBatch() As Boolean
            Get
                Return _allowChangeToSalesTaxBatch
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToSalesTaxBatch = Value
            End Set
        End Property
        Private Shared _allowChangeToDamagedQtyBatch As Boolean = True
        Public Shared Property AllowChangeToDamagedQtyBatch() As Boolean
            Get
                Return _allowChangeToDamagedQtyBatch
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToDamagedQtyBatch = Value
            End Set
        End Property
        Private Shared _allowChangeToBackOrderQtyBatch As Boolean = True
        Public Shared Property AllowChangeToBackOrderQtyBatch() As Boolean
            Get
                Return _allowChangeToBackOrderQtyBatch
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToBackOrderQtyBatch = Value
            End Set
        End Property
        ''' <summary>
        ''' These auto-properties have initializers, so a record shorter than 27 or 28 characters
        ''' leaves them at True and False.
        ''' </summary>
        Public Shared Property AllowChangeToUOOUOI() As Boolean = True
        Public Shared Property PostReceiptsToPurchasing() As Boolean = False
    End Class
#End Region

#Region "USERSEC_ISUPDT - Issues"
    ''' <summary>
    ''' Reads the ISUPDT record. It holds a graded rights code, cancel, extend and delete modes that
    ''' depend on change rights, error-handling levels, approval settings and GL options, at
    ''' positions 0 through 20.
    ''' </summary>
    Public NotInheritable Class USERSEC_ISUPDT
        Private Const ID As String = "ISUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        ''' <summary>
        ''' Order matters here. AllowChange is set at position 1 before the cancel, extend and
        ''' delete modes, which are forced to their Disallow values when it is False.
        ''' BackIssuesAllowed is read before the two settings that depend on it.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' This code works in the opposite sense to other sections: it must grant
                    ' rather than block. A 2 or 3 allows adding, only a 3 allows changes, and 1, a
                    ' space or anything else allows neither. Both rights need GlobalWriteAccess.
                    AllowAdd = ("23".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChange = ("3".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    ' Position 2 picks the cancel mode. Y, y or a space give AllowCancel, A or a
                    ' give DisallowCancelIfApproved, and any other character gives DisallowCancel.
                    Dim yna As String = str.Substring(2, 1)
                    If "Yy ".Contains(yna) Then
                        AllowCancel = CancelOptions.AllowCancel
                    ElseIf "Aa".Contains(yna) Then
                        AllowCancel = CancelOptions.DisallowCancelIfApproved
                    Else
                        AllowCancel = CancelOptions.DisallowCancel
                    End If
                    ' This runs after the character test, so missing change rights always win. For
                    ' example, code 2 at position 1 with Y at position 2 still ends as
                    ' DisallowCancel.
                    If Not AllowChange Then
                        AllowCancel = CancelOptions.DisallowCancel
                    End If
                    ' Position 3 follows the same three-way rule for extending, with P or p
                    ' selecting DisallowExtendIfPicked. The AllowChange override is applied
                    ' afterwards.
                    yna = str.Substring(3, 1)
                    If "Yy ".Contains(yna) Then
                        AllowExtend = ExtendOptions.AllowExtend
                    ElseIf "Pp".Contains(yna) Then
                        AllowExtend = ExtendOptions.DisallowExtendIfPicked
                    Else
                        AllowExtend = ExtendOptions.DisallowExtend
                    End If
                    If Not AllowChange Then
                        AllowExtend = ExtendOptions.DisallowExtend
                    End If
                    OverrideFY = HPYesNoToBoolean(str.Substring(4, 1), False)
                    ' TryParse writes 0 on failure, so reusing tmp cannot carry a previous digit
                    ' forward, and only 1 through 9 replace the HardError default. Digits 1, 2 and
                    ' 3 correspond to HardError, SoftError and NoError, and larger digits are
                    ' stored as their number.
                    Dim tmp As Integer = 0
                    Integer.TryParse(str.Substring(5, 1), tmp)
                    If tmp > 0 Then NegativeOnHandErrorProcessing = tmp
                    AutoNumbering = HPYesNoToBoolean(str.Substring(6, 1), False)
                    ' Position 7 sets AccountFundChecking by the same digit rule, so a space or 0
                    ' keeps HardError.
                    Integer.TryParse(str.Substring(7, 1), tmp)
                    If tmp > 0 Then AccountFundChecking = tmp
                    CrossFundType2Accounting = HPYesNoToBoolean(str.Substring(8, 1), False)
                    ' Stored raw as a one-character string.
                    GL_StoresDistrict = str.Substring(9, 1)
                    GLPosting = HPYesNoToBoolean(str.Substring(10, 1), False)
                    ' Only the character 1 enables back issues. Doing so forces
                    ' NegativeOnHandErrorProcessing to HardError, overriding whatever position 5
                    ' set.
                    BackIssuesAllowed = (str.Substring(11, 1) = "1")
                    If BackIssuesAllowed Then NegativeOnHandErrorProcessing = ErrorProcessing.HardError
                    Integer.TryParse(str.Substring(12, 1), tmp)
                    ' The accepted range, 1 to 5, matches the five Approval members. A 0, a 6 to 9
                    ' or a non-digit keeps DoNotSetApprovalFlagsImmediatelyOnUpdate, whose value
                    ' is 2.
                    If (tmp > 0 AndAlso tmp <= 5) Then ApprovalFlags = tmp
                    ' Needs both a 1 at position 13 and BackIssuesAllowed, so it can be True only
                    ' when position 11 is also 1.
                    AutoCalculateBackIssueAmounts = ((str.Substring(13, 1) = "1") AndAlso BackIssuesAllowed)
                    DescriptionCarryover = HPYesNoToBoolean(str.Substring(14, 1), False)
                    UseSoftwareDateForPostingGL = HPYesNoToBoolean(str.Substring(15, 1), False)
                    ' Position 16 picks the delete mode. Y, y or a space allow it, N or n disallow
                    ' it, A or a give DisallowIfApproved, and anything else disallows. The
                    ' AllowChange override then applies, as for cancel and extend.
                    yna = str.Substring(16, 1)
                    If "Yy ".Contains(yna) Then
                        AllowDelete = DeleteOptions.Allow
                    ElseIf "Nn".Contains(yna) Then
                        AllowDelete = DeleteOptions.Disallow
                    ElseIf "Aa".Contains(yna) Then
                        AllowDelete = DeleteOptions.DisallowIfApproved
                    Else
                        AllowDelete = DeleteOptions.Disallow
                    End If
                    If Not AllowChange Then
                        AllowDelete = DeleteOptions.Disallow
                    End If
                    ' Position 17 uses the same 1 to 5 range as ApprovalFlags. This TryParse
                    ' resets tmp, so an earlier digit does not leak in.
                    Integer.TryParse(str.Substring(17, 1), tmp)
                    If (tmp > 0 AndAlso tmp <= 5) Then ApprovalFlagsWhenSOHIsNegative = tmp
                    ' Both account checks are switched on only by the character 2. A 1, a space or
                    ' anything else leaves them False.
                    CheckApprovalForRestrictedAccounts = (str.Substring(18, 1) = "2")
                    CheckApprovalForBlockedAccounts = (str.Substring(19, 1) = "2")
                    ' Also requires AllowChange, which was computed from position 1.
                    ExtendAfterApproval = (HPYesNoToBoolean(str.Substring(20, 1), False) AndAlso AllowChange)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Enums
        Public Enum CancelOptions
            ''' <summary>
            ''' The cancel, extend and delete enums start at 1, so 0 is not one of their members.
            ''' Their backing fields start at a Disallow value.
            ''' </summary>
            AllowCancel = 1
            DisallowCancel
            DisallowCancelIfApproved
        End Enum

        Public Enum ExtendOptions
            AllowExtend = 1
            DisallowExtend
            DisallowExtendIfPicked
        End Enum

        ''' <summary>
        ''' The members are numbered 1 to 5 in this order. Parse assigns record digits directly, so
        ''' a digit 3 means ApproveLevel1ImmediatelyOnUpdate.
        ''' </summary>
        Public Enum Approval
            ApproveLevels123ImmediatelyOnUpdate = 1
            DoNotSetApprovalFlagsImmediatelyOnUpdate '/* value = ' ' */
            ApproveLevel1ImmediatelyOnUpdate
            ApproveLevel2ImmediatelyOnUpdate
            ApproveLevel3ImmediatelyOnUpdate
        End Enum

        Public Enum DeleteOptions
            Allow = 1
            Disallow
            DisallowIfApproved
        End Enum

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts False, unlike most AllowAdd fields, so without a record no adds are permitted in
        ''' this section.
        ''' </summary>
        Private Shared _allowAdd As Boolean = False
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChange As Boolean = False
        Public Shared Property AllowChange() As Boolean
            Get
                Return _allowChange
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChange = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts at DisallowCancel. A parsed record of at least three characters replaces it by
        ''' the position 2 rule.
        ''' </summary>
        Private Shared _allowCancel As CancelOptions = CancelOptions.DisallowCancel
        Public Shared Property AllowCancel() As CancelOptions
            Get
                Return _allowCancel
            End Get
            Set(ByVal Value As CancelOptions)
                _allowCancel = Value
            End Set
        End Property
        Private Shared _allowExtend As ExtendOptions = ExtendOptions.DisallowExtend
        Public Shared Property AllowExtend() As ExtendOptions
            Get
                Return _allowExtend
            End Get
            Set(ByVal Value As ExtendOptions)
                _allowExtend = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts at HardError, the same value that a record with back issues enabled forces.
        ''' </summary>
        Private Shared _negativeOnHandErrorProcessing As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property NegativeOnHandErrorProcessing() As ErrorProcessing
            Get
                Return _negativeOnHandErrorProcessing
            End Get
            Set(ByVal Value As ErrorProcessing)
                _negativeOnHandErrorProcessing = Value
            End Set
        End Property

        Private Shared _autoNumbering As Boolean = False
        Public Shared Property AutoNumbering() As Boolean
            Get
                Return _autoNumbering
            End Get
            Set(ByVal Value As Boolean)
                _autoNumbering = Value
            End Set
        End Property
        Private Shared _accountFundChecking As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property AccountFundChecking() As ErrorProcessing
            Get
                Return _accountFundChecking
            End Get
            Set(ByVal Value As ErrorProcessing)
                _accountFundChecking = Value
            End Set
        End Property
        Private Shared _crossFundType2Accounting As Boolean = True
        Public Shared Property CrossFundType2Accounting() As Boolean
            Get
                Return _crossFundType2Accounting
            End Get
            Set(ByVal Value As Boolean)
                _crossFundType2Accounting = Value
            End Set
        End Property
        Private Shared _gL_StoresDistrict As String
        Public Shared Property GL_StoresDistrict() As String
            Get
                Return _gL_StoresDistrict
            End Get
            Set(ByVal Value As String)
                _gL_StoresDistrict = Value
            End Set
        End Property
        Private Shared _gLPosting As Boolean = False
        Public Shared Property GLPosting() As Boolean
            Get
                Return _gLPosting
            End Get
            Set(ByVal Value As Boolean)
                _gLPosting = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True before parsing. A record of at least twelve characters sets it True only for
        ''' the character 1.
        ''' </summary>
        Private Shared _backIssuesAllowed As Boolean = True
        Public Shared Property BackIssuesAllowed() As Boolean
            Get
                Return _backIssuesAllowed
            End Get
            Set(ByVal Value As Boolean)
                _backIssuesAllowed = Value
            End Set
        End Property
        ''' <summary>
        ''' The default is the value 2, the same value a digit 2 at position 12 would give.
        ''' </summary>
        Private Shared _approvalFlags As Approval = Approval.DoNotSetApprovalFlagsImmediatelyOnUpdate
        Public Shared Property ApprovalFlags() As Approval
            Get
                Return _approvalFlags
            End Get
            Set(ByVal Value As Approval)
                '/* value = ' ' */
                _approvalFlags = Value
            End Set
        End Property
        Private Shared _autoCalculateBackIssueAmounts As Boolean = False
        Public Shared Property AutoCalculateBackIssueAmounts() As Boolean
            Get
                Return _autoCalculateBackIssueAmounts
            End Get
            Set(ByVal Value As Boolean)
                _autoCalculateBackIssueAmounts = Value
            End Set
        End Property
        Private Shared _descriptionCarryover As Boolean = True
        Public Shared Property DescriptionCarryover() As Boolean
            Get
                Return _descriptionCarryover
            End Get
            Set(ByVal Value As Boolean)
                _descriptionCarryover = Value
            End Set
        End Property
        Private Shared _useSoftwareDateForPostingGL As Boolean = True
        Public Shared Property UseSoftwareDateForPostingGL() As Boolean
            Get
                Return _useSoftwareDateForPostingGL
            End Get
            Set(ByVal Value As Boolean)
                _useSoftwareDateForPostingGL = Value
            End Set
        End Property
        Private Shared _allowDelete As DeleteOptions = DeleteOptions.Disallow
        Public Shared Property AllowDelete() As DeleteOptions
            Get
                Return _allowDelete
            End Get
            Set(ByVal Value As DeleteOptions)
                _allowDelete = Value
            End Set
        End Property
        Private Shared _approvalFlagsWhenSOHIsNegative As Approval = Approval.DoNotSetApprovalFlagsImmediatelyOnUpdate
        Public Shared Property ApprovalFlagsWhenSOHIsNegative() As Approval
            Get
                Return _approvalFlagsWhenSOHIsNegative
            End Get
            Set(ByVal Value As Approval)
                _approvalFlagsWhenSOHIsNegative = Value '/* value = ' ' */
            End Set
        End Property
        Private Shared _checkApprovalForRestrictedAccounts As Boolean = False
        Public Shared Property CheckApprovalForRestrictedAccounts() As Boolean
            Get
                Return _checkApprovalForRestrictedAccounts '/* value = '2' */
            End Get
            Set(ByVal Value As Boolean)
                _checkApprovalForRestrictedAccounts = Value
            End Set
        End Property
        Private Shared _checkApprovalForBlockedAccounts As Boolean = False
        Public Shared Property CheckApprovalForBlockedAccounts() As Boolean
            Get
                Return _checkApprovalForBlockedAccounts '/* value = '2' */
            End Get
            Set(ByVal Value As Boolean)
                _checkApprovalForBlockedAccounts = Value
            End Set
        End Property
        Private Shared _extendAfterApproval As Boolean = False
        Public Shared Property ExtendAfterApproval() As Boolean
            Get
                Return _extendAfterApproval '/* value = 'Y', 'y', or ' ' */
            End Get
            Set(ByVal Value As Boolean)
                _extendAfterApproval = Value
            End Set
        End Property
    End Class
#End Region

#Region "USERSEC_CRUPDT - Batch Receipts"
    ''' <summary>
    ''' Reads the CRUPDT record at positions 0 through 6 and 8 through 10; position 7 is not read.
    ''' </summary>
    Public NotInheritable Class USERSEC_CRUPDT
        Private Const ID As String = "CRUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Only the character 1 at position 1 blocks adding, and this section has no
                    ' separate change right.
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    GL_StoresDistrict = str.Substring(2, 1)
                    OverrideFY = HPYesNoToBoolean(str.Substring(3, 1), False)
                    ' AffectGL is True only for a 2, and AllowInputDate only for a 1. Every other
                    ' character, a space included, gives False.
                    AffectGL = "2".Contains(str.Substring(4, 1))
                    AllowInputDate = "1".Contains(str.Substring(5, 1))
                    AutoPostBackIssues = HPYesNoToBoolean(str.Substring(6, 1), False)
                    'Byte 7/8
                    Surcharge = HPYesNoToBoolean(str.Substring(8, 1), False)
                    RestockingFee = HPYesNoToBoolean(str.Substring(9, 1), False)
                    ShowFullyReceivedLines = HPYesNoToBoolean(str.Substring(10, 1), False)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Has a public setter, unlike AllowAdd in most sections, so callers may change it after
        ''' loading.
        ''' </summary>
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _gL_StoresDistrict As String
        Public Shared Property GL_StoresDistrict() As String
            Get
                Return _gL_StoresDistrict
            End Get
            Set(ByVal Value As String)
                _gL_StoresDistrict = Value
            End Set
        End Property
        Private Shared _affectGL As Boolean = False
        Public Shared Property AffectGL() As Boolean
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As Boolean)
                _affectGL = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True, but once position 5 is read it is True only for the character 1.
        ''' </summary>
        Private Shared _allowInputDate As Boolean = True
        Public Shared Property AllowInputDate() As Boolean
            Get
                Return _allowInputDate
            End Get
            Set(ByVal Value As Boolean)
                _allowInputDate = Value
            End Set
        End Property
        Private Shared _autoPostBackIssues As Boolean = False
        Public Shared Property AutoPostBackIssues() As Boolean
            Get
                Return _autoPostBackIssues
            End Get
            Set(ByVal Value As Boolean)
                _autoPostBackIssues = Value
            End Set
        End Property

        Private Shared _surcharge As Boolean = False
        Public Shared Property Surcharge() As Boolean
            Get
                Return _surcharge
            End Get
            Set(value As Boolean)
                _surcharge = value
            End Set
        End Property
        Private Shared _restockingFee As Boolean = False
        Public Shared Property RestockingFee() As Boolean
            Get
                Return _restockingFee
            End Get
            Set(value As Boolean)
                _restockingFee = value
            End Set
        End Property
        Private Shared _showFullyReceivedLines As Boolean = False
        Public Shared Property ShowFullyReceivedLines() As Boolean
            Get
                Return _showFullyReceivedLines
            End Get
            Set(value As Boolean)
                _showFullyReceivedLines = value
            End Set
        End Property

    End Class
#End Region

#Region "USERSEC_CRUPBT - Purchase Batches"
    ''' <summary>
    ''' Reads the CRUPBT record. Positions 0 through 5 follow the CRUPDT layout, then come a
    ''' select-all flag at 6, two fee flags at 9 and 10 and an auto-post flag at 11. Positions 7 and
    ''' 8 are not read.
    ''' </summary>
    Public NotInheritable Class USERSEC_CRUPBT
        Private Const ID As String = "CRUPBT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    GL_StoresDistrict = str.Substring(2, 1)
                    OverrideFY = HPYesNoToBoolean(str.Substring(3, 1), False)
                    AffectGL = "2".Contains(str.Substring(4, 1))
                    AllowInputDate = "1".Contains(str.Substring(5, 1))
                    SelectAllByDefault = HPYesNoToBoolean(str.Substring(6, 1), True)
                    ' Surcharge and RestockingFee are combined with SelectAllByDefault using And.
                    ' Either can be True only when position 6 also yields True, so turning
                    ' position 6 off makes positions 9 and 10 irrelevant.
                    Surcharge = SelectAllByDefault And HPYesNoToBoolean(str.Substring(9, 1), False)
                    RestockingFee = SelectAllByDefault And HPYesNoToBoolean(str.Substring(10, 1), False)
                    AutoPostBackIssues = HPYesNoToBoolean(str.Substring(11, 1), False)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _gL_StoresDistrict As String
        Public Shared Property GL_StoresDistrict() As String
            Get
                Return _gL_StoresDistrict
            End Get
            Set(ByVal Value As String)
                _gL_StoresDistrict = Value
            End Set
        End Property
        Private Shared _affectGL As Boolean = False
        Public Shared Property AffectGL() As Boolean
            Get
                Return _affectGL
            End Get
            Private Set(ByVal Value As Boolean)
                _affectGL = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _allowInputDate As Boolean = True
        Public Shared Property AllowInputDate() As Boolean
            Get
                Return _allowInputDate
            End Get
            Set(ByVal Value As Boolean)
                _allowInputDate = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True, and it gates the two fee flags that Parse derives from it.
        ''' </summary>
        Private Shared _selectAllByDefault As Boolean = True
        Public Shared Property SelectAllByDefault() As Boolean
            Get
                Return _selectAllByDefault
            End Get
            Set(ByVal Value As Boolean)
                _selectAllByDefault = Value
            End Set
        End Property

        Private Shared _surcharge As Boolean = False
        Public Shared Property Surcharge() As Boolean
            Get
                Return _surcharge
            End Get
            Set(value As Boolean)
                _surcharge = value
            End Set
        End Property
        Private Shared _restockingFee As Boolean = False
        Public Shared Property RestockingFee() As Boolean
            Get
                Return _restockingFee
            End Get
            Set(value As Boolean)
                _restockingFee = value
            End Set
        End Property
        Private Shared _autoPostBackIssues As Boolean = False
        Public Shared Property AutoPostBackIssues() As Boolean
            Get
                Return _autoPostBackIssues
            End Get
            Set(ByVal Value As Boolean)
                _autoPostBackIssues = Value
            End Set
        End Property

    End Class
#End Region

#Region "USERSEC_SOUPDT - Orders"
    ''' <summary>
    ''' Reads the SOUPDT record. The graded code at position 1 drives add, change, cancel and
    ''' delete, followed by the fiscal-year override, a max on-hand error level, numbering and a
    ''' flag at position 5.
    ''' </summary>
    Public NotInheritable Class USERSEC_SOUPDT
        Private Const ID As String = "SOUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    AllowAdd = (Not "1".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    AllowChange = (Not "12".Contains(str.Substring(1, 1)) AndAlso GlobalWriteAccess)
                    ' Cancel and delete copy AllowChange, so a 1 or 2 at position 1, or a missing
                    ' GlobalWriteAccess, removes all three rights together.
                    AllowCancel = AllowChange
                    AllowDelete = AllowChange
                    OverrideFY = HPYesNoToBoolean(str.Substring(2, 1), False)
                    Dim tmp As Integer = 0
                    ' Any digit from 1 to 9 replaces the HardError default, with 1, 2 and 3
                    ' matching HardError, SoftError and NoError. A space or a non-digit leaves it
                    ' unchanged.
                    Integer.TryParse(str.Substring(3, 1), tmp)
                    If tmp > 0 Then MaxOnHandErrorProcessing = tmp
                    AutoNumbering = HPYesNoToBoolean(str.Substring(4, 1), False)
                    ' True only for the character 2 at position 5.
                    AllowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels = (str.Substring(5, 1) = "2")
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = True
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        Private Shared _allowChange As Boolean = True
        Public Shared Property AllowChange() As Boolean
            Get
                Return _allowChange
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChange = Value
            End Set
        End Property
        Private Shared _allowCancel As Boolean = True
        Public Shared Property AllowCancel() As Boolean
            Get
                Return _allowCancel
            End Get
            Set(ByVal Value As Boolean)
                _allowCancel = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _maxOnHandErrorProcessing As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property MaxOnHandErrorProcessing() As ErrorProcessing
            Get
                Return _maxOnHandErrorProcessing
            End Get
            Set(ByVal Value As ErrorProcessing)
                _maxOnHandErrorProcessing = Value
            End Set
        End Property
        Private Shared _autoNumbering As Boolean = False
        Public Shared Property AutoNumbering() As Boolean
            Get
                Return _autoNumbering
            End Get
            Set(ByVal Value As Boolean)
                _autoNumbering = Value
            End Set
        End Property
        Private Shared _allowDelete As Boolean = True
        Public Shared Property AllowDelete() As Boolean
            Get
                Return _allowDelete
            End Get
            Set(ByVal Value As Boolean)
                _allowDelete = Value
            End Set
        End Property
        Private Shared _allowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels As Boolean = False
        Public Shared Property AllowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels() As Boolean
            Get
                Return _allowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels
            End Get
            Set(ByVal Value As Boolean)
                _allowChangeToUnreceivedOrderItemsEvenIfThereAreBackOrdersOrCancels = Value
            End Set
        End Property
    End Class
#End Region

#Region "USERSEC_PLUPDT - Orders List"
    ''' <summary>
    ''' Reads the PLUPDT record, positions 0 through 10. Only AllowAdd is gated by
    ''' GlobalWriteAccess.
    ''' </summary>
    Public NotInheritable Class USERSEC_PLUPDT
        Private Const ID As String = "PLUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    ' Passes False alongside the character, and AllowAdd starts False as well.
                    AllowAdd = (HPYesNoToBoolean(str.Substring(1, 1), False) AndAlso GlobalWriteAccess)
                    AllowPrintList = HPYesNoToBoolean(str.Substring(2, 1), False)
                    AllowOnlineView = HPYesNoToBoolean(str.Substring(3, 1), False)
                    AllowAutoFill = HPYesNoToBoolean(str.Substring(4, 1), False)

                    OverrideFY = HPYesNoToBoolean(str.Substring(5, 1), False)
                    AutoNumbering = HPYesNoToBoolean(str.Substring(6, 1), False)
                    ' Only the character 1 enables back issues.
                    AllowBackIssues = (str.Substring(7, 1) = "1")

                    ' Keeps the raw character from position 8, and is Nothing while no record has
                    ' been parsed.
                    GLStores = str.Substring(8, 1)
                    AllowDistributionReports = HPYesNoToBoolean(str.Substring(9, 1), False)
                    AllowFillImmediately = HPYesNoToBoolean(str.Substring(10, 1), False)

                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _allowAdd As Boolean = False
        Public Shared Property AllowAdd() As Boolean
            Get
                Return _allowAdd
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAdd = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts True, but once position 2 is read it follows the record.
        ''' </summary>
        Private Shared _allowPrintList As Boolean = True
        Public Shared Property AllowPrintList() As Boolean
            Get
                Return _allowPrintList
            End Get
            Private Set(ByVal Value As Boolean)
                _allowPrintList = Value
            End Set
        End Property
        Private Shared _allowOnlineView As Boolean = True
        Public Shared Property AllowOnlineView() As Boolean
            Get
                Return _allowOnlineView
            End Get
            Set(ByVal Value As Boolean)
                _allowOnlineView = Value
            End Set
        End Property
        Private Shared _allowAutoFill As Boolean = False
        Public Shared Property AllowAutoFill() As Boolean
            Get
                Return _allowAutoFill
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAutoFill = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _autoNumbering As Boolean = False
        Public Shared Property AutoNumbering() As Boolean
            Get
                Return _autoNumbering
            End Get
            Set(ByVal Value As Boolean)
                _autoNumbering = Value
            End Set
        End Property
        Private Shared _allowBackIssues As Boolean = False
        Public Shared Property AllowBackIssues() As Boolean
            Get
                Return _allowBackIssues
            End Get
            Set(ByVal Value As Boolean)
                _allowBackIssues = Value
            End Set
        End Property
        Private Shared _gLStores As String = Nothing
        Public Shared Property GLStores() As String
            Get
                Return _gLStores
            End Get
            Set(ByVal Value As String)
                _gLStores = Value
            End Set
        End Property
        Private Shared _allowDistributionReports As Boolean = False
        Public Shared Property AllowDistributionReports() As Boolean
            Get
                Return _allowDistributionReports
            End Get
            Set(ByVal Value As Boolean)
                _allowDistributionReports = Value
            End Set
        End Property
        Private Shared _allowFillImmediately As Boolean = False
        Public Shared Property AllowFillImmediately() As Boolean
            Get
                Return _allowFillImmediately
            End Get
            Set(ByVal Value As Boolean)
                _allowFillImmediately = Value
            End Set
        End Property
    End Class
#End Region

#Region "USERSEC_STRYRE - Turn to New Fiscal Year"
    ''' <summary>
    ''' Reads the STRYRE record using On Error Resume Next instead of a Try block, so each statement
    ''' still runs when an earlier slice fails on a short record.
    ''' </summary>
    Public NotInheritable Class USERSEC_STRYRE
        Private Const ID As String = "STRYRE"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            ' A blank record returns here, leaving Buffer as Nothing and every property at its
            ' initializer.
            If String.IsNullOrEmpty(Trim(str)) Then
                Return
            End If

            ' Buffer is padded on the right to at least six characters. The slices below still
            ' read the unpadded str.
            _buffer = str.PadRight(6)

            '/* 891122 begin :  Replace pre-S23 code to return error...checking buffer for
            '                   all-space displays error msg and doesn't setok flag */
            On Error Resume Next
            ' With Resume Next active, a nonblank record of three characters still sets the first
            ' three flags. The later slices raise and are skipped, leaving PostDate, EOYOnly and
            ' UpdateMode at their initializers.
            AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
            AllowUserToEnterFY = HPYesNoToBoolean(str.Substring(1, 1), True)
            FY1300Access = HPYesNoToBoolean(str.Substring(2, 1), False)
            'Replaces the GLACCT,GLREF,RETAINED_EARNINGS_ACCOUNT in StoresSiteDirectory APPS parameters sometime in 2013
            Dim p As String = str.Substring(3, 1)
            ' Only 1, 2 or 3 are accepted, and they map to EarliestEncumbranceDate,
            ' LatestEncumbranceDate and UserSpecifiedDate. Any other character leaves PostDate at
            ' Unspecified.
            If "123".Contains(p) Then '/* value = '1', '2', or '3' */
                PostDate = Integer.Parse(str.Substring(3, 1))
            End If
            EOYOnly = HPYesNoToBoolean(str.Substring(4, 1), True) 'Previous default value was True
            p = str.Substring(5, 1)
            ' A 1 selects ReportModeOnly and a 2 selects UpdateOrReport. Any other character
            ' leaves the ReportModeOnly default.
            If "12".Contains(p) Then '/* value = '1' or '2' */
                UpdateMode = Integer.Parse(str.Substring(5, 1))
            End If
        End Sub

        ''' <summary>
        ''' NoDateRuleSet is an alias of Unspecified, both 0, so the following members take 1, 2 and
        ''' 3. These match the digits Parse accepts.
        ''' </summary>
        Public Enum FY1300PostDate
            Unspecified
            NoDateRuleSet = Unspecified
            EarliestEncumbranceDate
            LatestEncumbranceDate
            UserSpecifiedDate
        End Enum

        ''' <summary>
        ''' Unspecified is 0, ReportModeOnly is 1 and UpdateOrReport is 2, again equal to the record
        ''' digits.
        ''' </summary>
        Public Enum FY1300UpdateMode
            Unspecified
            ReportModeOnly
            UpdateOrReport
        End Enum

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        ''' <summary>
        ''' Has a public setter, so code outside Parse may change it after loading.
        ''' </summary>
        Private Shared _allowUserToEnterFY As Boolean = False
        Public Shared Property AllowUserToEnterFY() As Boolean
            Get
                Return _allowUserToEnterFY
            End Get
            Set(ByVal Value As Boolean)
                _allowUserToEnterFY = Value
            End Set
        End Property
        Public Shared Property FY1300Access() As Boolean = False
        Public Shared Property PostDate() As FY1300PostDate = FY1300PostDate.Unspecified
        Public Shared Property EOYOnly() As Boolean = True
        Public Shared Property UpdateMode() As FY1300UpdateMode = FY1300UpdateMode.ReportModeOnly
    End Class
#End Region

#Region "USERSEC_BIUPDT - Back Issues"
    ''' <summary>
    ''' Reads the BIUPDT record. It holds access and the fiscal-year override, three pairs of error
    ''' levels for the online, autopost and receipts cases, accounting options and the default
    ''' search filter.
    ''' </summary>
    Public NotInheritable Class USERSEC_BIUPDT
        Private Const ID As String = "BIUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                ' The record is passed through GetFixedLengthString with width 60 before any
                ' slicing, and that result is what Buffer stores.
                str = GetFixedLengthString(str, 60, " "c, True)
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    OverrideFY = HPYesNoToBoolean(str.Substring(1, 1), False)
                    Dim temp As Integer = 0 'receives In32 value
                    ' TryParse leaves temp at 0 when the character is not a digit. Each setting
                    ' therefore keeps HardError unless its own position holds a digit from 1 to 9,
                    ' where 1, 2 and 3 mean HardError, SoftError and NoError.
                    Int32.TryParse(str.Substring(2, 1), temp) 'Int32
                    If temp > 0 Then NegativeOnHandErrorProcessing_Online = temp
                    Int32.TryParse(str.Substring(3, 1), temp)
                    If temp > 0 Then AccountFundChecking_Online = temp
                    Int32.TryParse(str.Substring(4, 1), temp) 'Int32
                    If temp > 0 Then NegativeOnHandErrorProcessing_Autopost = temp
                    Int32.TryParse(str.Substring(5, 1), temp)
                    If temp > 0 Then AccountFundChecking_Autopost = temp
                    Int32.TryParse(str.Substring(6, 1), temp) 'Int32
                    If temp > 0 Then NegativeOnHandErrorProcessing_Receipts = temp
                    Int32.TryParse(str.Substring(7, 1), temp)
                    If temp > 0 Then AccountFundChecking_Receipts = temp
                    CrossFundType2Accounting = HPYesNoToBoolean(str.Substring(8, 1), False)
                    ' Stored as the raw character at position 9.
                    GL_StoresDistrict = str.Substring(9, 1)
                    ' Position 10 chooses the filter. A 1 gives ShowAllBackIssues, and a space or
                    ' any other character gives ShowSelectedbackIssues.
                    Dim defValue As BISearchFilter = BISearchFilter.ShowSelectedbackIssues
                    Dim value As String = Trim(str.Substring(10, 1))
                    If Not String.IsNullOrEmpty(value) Then
                        If value = "1" Then
                            defValue = BISearchFilter.ShowAllBackIssues
                        Else
                            defValue = BISearchFilter.ShowSelectedbackIssues
                        End If
                    End If
                    SearchFilter = defValue
                Catch ex As Exception
                    'Continue on error
                End Try
            End If
        End Sub

        'Enums
        Public Enum Approval
            ApproveLevels123ImmediatelyOnUpdate = 1
            DoNotSetApprovalFlagsImmediatelyOnUpdate '/* value = ' ' */
            ApproveLevel1ImmediatelyOnUpdate
            ApproveLevel2ImmediatelyOnUpdate
            ApproveLevel3ImmediatelyOnUpdate
        End Enum

        ''' <summary>
        ''' Numbering starts at 1, so Parse can set only the values 1 and 2.
        ''' </summary>
        Public Enum BISearchFilter
            ShowSelectedbackIssues = 1
            ShowAllBackIssues
        End Enum

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property

        Private Shared _overrideFY As Boolean = False
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Private Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        ''' <summary>
        ''' All six error-level fields start at HardError. Each is replaced only by a nonzero digit
        ''' at its own position.
        ''' </summary>
        Private Shared _negativeOnHandErrorProcessing_Online As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property NegativeOnHandErrorProcessing_Online() As ErrorProcessing
            Get
                Return _negativeOnHandErrorProcessing_Online
            End Get
            Set(ByVal Value As ErrorProcessing)
                _negativeOnHandErrorProcessing_Online = Value
            End Set
        End Property
        Private Shared _accountFundChecking_Online As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property AccountFundChecking_Online() As ErrorProcessing
            Get
                Return _accountFundChecking_Online
            End Get
            Set(ByVal Value As ErrorProcessing)
                _accountFundChecking_Online = Value
            End Set
        End Property
        Private Shared _negativeOnHandErrorProcessing_Autopost As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property NegativeOnHandErrorProcessing_Autopost() As ErrorProcessing
            Get
                Return _negativeOnHandErrorProcessing_Autopost
            End Get
            Set(ByVal Value As ErrorProcessing)
                _negativeOnHandErrorProcessing_Autopost = Value
            End Set
        End Property
        Private Shared _accountFundChecking_Autopost As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property AccountFundChecking_Autopost() As ErrorProcessing
            Get
                Return _accountFundChecking_Autopost
            End Get
            Set(ByVal Value As ErrorProcessing)
                _accountFundChecking_Autopost = Value
            End Set
        End Property
        Private Shared _negativeOnHandErrorProcessing_Receipts As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property NegativeOnHandErrorProcessing_Receipts() As ErrorProcessing
            Get
                Return _negativeOnHandErrorProcessing_Receipts
            End Get
            Set(ByVal Value As ErrorProcessing)
                _negativeOnHandErrorProcessing_Receipts = Value
            End Set
        End Property
        Private Shared _accountFundChecking_Receipts As ErrorProcessing = ErrorProcessing.HardError
        Public Shared Property AccountFundChecking_Receipts() As ErrorProcessing
            Get
                Return _accountFundChecking_Receipts
            End Get
            Set(ByVal Value As ErrorProcessing)
                _accountFundChecking_Receipts = Value
            End Set
        End Property
        Private Shared _crossFundType2Accounting As Boolean = True
        Public Shared Property CrossFundType2Accounting() As Boolean
            Get
                Return _crossFundType2Accounting
            End Get
            Set(ByVal Value As Boolean)
                _crossFundType2Accounting = Value
            End Set
        End Property
        Private Shared _gL_StoresDistrict As String
        Public Shared Property GL_StoresDistrict() As String
            Get
                Return _gL_StoresDistrict
            End Get
            Set(ByVal Value As String)
                _gL_StoresDistrict = Value
            End Set
        End Property
        Private Shared _searchFilter As BISearchFilter
        Public Shared Property SearchFilter() As BISearchFilter
            Get
                Return _searchFilter
            End Get
            Private Set(ByVal Value As BISearchFilter)
                _searchFilter = Value
            End Set
        End Property
    End Class
#End Region

#Region "Issues Autoposting Updates"

#Region "IAUPDT - Automatic Posting of Issues"
    ''' <summary>
    ''' Reads the IAUPDT record, positions 0 through 9. Three processing rights are first read from
    ''' the record and then all cleared when GlobalWriteAccess is False.
    ''' </summary>
    Public NotInheritable Class USERSEC_IAUPDT
        Private Const ID As String = "IAUPDT"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    AllowAccess = HPYesNoToBoolean(str.Substring(0, 1), True)
                    AccessOnlineProcessing = HPYesNoToBoolean(str.Substring(1, 1), True)
                    AllowAutoPostProcessing = HPYesNoToBoolean(str.Substring(2, 1), True)
                    AllowGlobalDeleteProcessing = HPYesNoToBoolean(str.Substring(3, 1), True)
                    ' This check must stay after the three reads above. Placed earlier, those
                    ' reads would overwrite the cleared values for a user without write access.
                    If Not GlobalWriteAccess Then
                        AccessOnlineProcessing = False
                        AllowAutoPostProcessing = False
                        AllowGlobalDeleteProcessing = False
                    End If
                    ' Unlike in other sections, OverrideFY here starts True, passes True alongside
                    ' the character, and has a public setter.
                    OverrideFY = HPYesNoToBoolean(str.Substring(4, 1), True)
                    CheckIssueHighEdits = HPYesNoToBoolean(str.Substring(5, 1), True)
                    CheckIssueLowEdits = HPYesNoToBoolean(str.Substring(6, 1), True)
                    CheckMaxIssueLimits = HPYesNoToBoolean(str.Substring(7, 1), True)
                    ' Kept as the raw character at position 8.
                    RestrictedAcctCheckFlag = str.Substring(8, 1)
                    AllowDeletesOfIssuesFromIAUPDT = HPYesNoToBoolean(str.Substring(9, 1), False)

                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property
        Private Shared _allowAccess As Boolean = True
        Public Shared Property AllowAccess() As Boolean
            Get
                Return _allowAccess
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAccess = Value
            End Set
        End Property
        Private Shared _accessOnlineProcessing As Boolean = True
        Public Shared Property AccessOnlineProcessing() As Boolean
            Get
                Return _accessOnlineProcessing
            End Get
            Set(ByVal Value As Boolean)
                _accessOnlineProcessing = Value
            End Set
        End Property
        Private Shared _allowAutoPostProcessing As Boolean = True
        Public Shared Property AllowAutoPostProcessing() As Boolean
            Get
                Return _allowAutoPostProcessing
            End Get
            Set(ByVal Value As Boolean)
                _allowAutoPostProcessing = Value
            End Set
        End Property
        Private Shared _allowGlobalDeleteProcessing As Boolean = True
        Public Shared Property AllowGlobalDeleteProcessing() As Boolean
            Get
                Return _allowGlobalDeleteProcessing
            End Get
            Set(ByVal Value As Boolean)
                _allowGlobalDeleteProcessing = Value
            End Set
        End Property
        Private Shared _overrideFY As Boolean = True
        Public Shared Property OverrideFY() As Boolean
            Get
                Return _overrideFY
            End Get
            Set(ByVal Value As Boolean)
                _overrideFY = Value
            End Set
        End Property
        Private Shared _checkIssueHighEdits As Boolean = True
        Public Shared Property CheckIssueHighEdits() As Boolean
            Get
                Return _checkIssueHighEdits
            End Get
            Set(ByVal Value As Boolean)
                _checkIssueHighEdits = Value
            End Set
        End Property
        Private Shared _checkIssueLowEdits As Boolean = True
        Public Shared Property CheckIssueLowEdits() As Boolean
            Get
                Return _checkIssueLowEdits
            End Get
            Set(ByVal Value As Boolean)
                _checkIssueLowEdits = Value
            End Set
        End Property
        Private Shared _checkMaxIssueLimits As Boolean = True
        Public Shared Property CheckMaxIssueLimits() As Boolean
            Get
                Return _checkMaxIssueLimits
            End Get
            Set(ByVal Value As Boolean)
                _checkMaxIssueLimits = Value
            End Set
        End Property
        Private Shared _restrictedAcctCheckFlag As String = Nothing
        Public Shared Property RestrictedAcctCheckFlag() As String
            Get
                Return _restrictedAcctCheckFlag
            End Get
            Set(ByVal Value As String)
                _restrictedAcctCheckFlag = Value
            End Set
        End Property
        Private Shared _allowDeletesOfIssuesFromIAUPDT As Boolean = False
        Public Shared Property AllowDeletesOfIssuesFromIAUPDT() As Boolean
            Get
                Return _allowDeletesOfIssuesFromIAUPDT
            End Get
            Set(ByVal Value As Boolean)
                _allowDeletesOfIssuesFromIAUPDT = Value
            End Set
        End Property

    End Class
#End Region

#End Region

#Region "STRLVLPW - Special Level 1, 2, 3 Password Table"
    ''' <summary>
    ''' Holds three level passwords, eight characters each, at positions 0-7, 8-15 and 16-23 of the
    ''' STRLVLPW record. It also checks entered text against them.
    ''' </summary>
    Public NotInheritable Class USERSEC_STRLVLPW
        Private Const ID As String = "STRLVLPW"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' A record shorter than 24 characters stops at the first slice that does not
                    ' fit. For example, twelve characters set only Level1Pwd, and PwdArray keeps
                    ' Nothing in all three slots because its assignments come after the slices.
                    Level1Pwd = str.Substring(0, 8)
                    Level2Pwd = str.Substring(8, 8)
                    Level3Pwd = str.Substring(16, 8)
                    ' PwdArray mirrors the three properties so that the lookup methods can index
                    ' it by level minus one.
                    PwdArray(0) = Level1Pwd
                    PwdArray(1) = Level2Pwd
                    PwdArray(2) = Level3Pwd
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Returns True only when a record was loaded, the level is 1 to 3, that level's stored
        ''' text is nonblank, and the entered text matches it once both are trimmed. For example, a
        ''' stored ABC followed by spaces matches an entry of ABC with surrounding spaces.
        ''' </summary>
        Public Shared Function ValidatePassword(ByVal level As Integer, ByVal pwd As String) As Boolean
            If String.IsNullOrEmpty(Trim(Buffer)) Then Return False
            If level < 1 OrElse level > 3 Then Return False
            ' A blank stored slot refuses every entry, so no text can satisfy a level that has no
            ' password.
            If String.IsNullOrEmpty(Trim(PwdArray(level - 1))) Then Return False
            If String.IsNullOrWhiteSpace(pwd) Then Return False
            Return Trim(pwd) = Trim(PwdArray(level - 1))
        End Function

        ''' <summary>
        ''' Returns Nothing when no record was loaded or the level is outside 1 to 3. Otherwise it
        ''' returns the trimmed stored text, and an unset slot yields an empty string because VB's
        ''' Trim turns Nothing into one.
        ''' </summary>
        Public Shared Function GetPasswordForLevel(ByVal level As Integer) As String
            If String.IsNullOrEmpty(Trim(Buffer)) Then Return Nothing
            If level < 1 OrElse level > 3 Then Return Nothing
            Return Trim(PwdArray(level - 1))
        End Function

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property

        Private Shared _level1Pwd As String = Nothing
        Public Shared Property Level1Pwd() As String
            Get
                Return _level1Pwd
            End Get
            Set(ByVal value As String)
                _level1Pwd = value
            End Set
        End Property

        Private Shared _level2Pwd As String = Nothing
        Public Shared Property Level2Pwd() As String
            Get
                Return _level2Pwd
            End Get
            Set(ByVal value As String)
                _level2Pwd = value
            End Set
        End Property

        Private Shared _level3Pwd As String = Nothing
        Public Shared Property Level3Pwd() As String
            Get
                Return _level3Pwd
            End Get
            Set(ByVal value As String)
                _level3Pwd = value
            End Set
        End Property

        ''' <summary>
        ''' Three slots, indexes 0 to 2. The public setter replaces the whole array that both lookup
        ''' methods read.
        ''' </summary>
        Private Shared _pwdArray(2) As String
        Public Shared Property PwdArray() As String()
            Get
                Return _pwdArray
            End Get
            Set(ByVal value As String())
                _pwdArray = value
            End Set
        End Property
    End Class
#End Region

#Region "STRCWACC - Stores Settings Indicators"
    ''' <summary>
    ''' Reads only position 0 of the STRCWACC record.
    ''' </summary>
    Public NotInheritable Class USERSEC_STRCWACC

        Private Const ID As String = "STRCWACC"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Passes False alongside the character and starts False, so the right is off
                    ' unless the record grants it.
                    AllowChangeOfDefaultWH = HPYesNoToBoolean(str.Substring(0, 1), False)
                Catch ex As Exception
                    'Continue On error
                End Try
            End If
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property

        Private Shared _allowChangeOfDefaultWH As Boolean = False
        Public Shared Property AllowChangeOfDefaultWH() As Boolean
            Get
                Return _allowChangeOfDefaultWH
            End Get
            Private Set(ByVal Value As Boolean)
                _allowChangeOfDefaultWH = Value
            End Set
        End Property

    End Class
#End Region

#Region "STRSIAPP - Site ID Security Settings"
    ''' <summary>
    ''' Builds the set of site numbers the user may work with from up to three records, or from a
    ''' wildcard that allows every site.
    ''' </summary>
    Public NotInheritable Class USERSEC_STRSIAPP
        'Site ID settings from /STMSYS/STSIAPP with 3 userdefault.sidf records
        Private Const ID As String = "STRSIAPP"
        Private Const ID2 As String = "STRSIAP2"
        Private Const ID3 As String = "STRSIAP3"
        Private Sub New()
        End Sub
        ''' <summary>
        ''' The order of these calls matters. The first record sets AllowAllSites and the starting
        ''' list, and the other two only append to it.
        ''' </summary>
        Shared Sub New()
            ParseSTRSIAPP(ProcessRequestForUSERSEC(ID, 1, 70))
            ParseSTRSIAPx(ProcessRequestForUSERSEC(ID2, 1, 70))
            ParseSTRSIAPx(ProcessRequestForUSERSEC(ID3, 1, 70))
        End Sub

        Private Shared Sub ParseSTRSIAPP(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then
                ' With no first record, the list falls back to UserSite as its only entry, and the
                ' later records may still add to it.
                ValidSites = New String(0) {}
                ValidSites(0) = UserSite
                Return
            End If

            Try
                ' Four asterisks anywhere in the record grant every site. The list is then left
                ' unset and the other two records are ignored.
                AllowAllSites = (str.Contains("****"))
                If AllowAllSites Then
                    Return
                End If

                ' PadRight only extends, so a record of 60 or more characters is read as it is.
                ' Exactly fifteen four-character slots, at offsets 0, 4 and on to 56, are
                ' examined.
                str = str.PadRight(60, " "c)
                Dim ctr As Integer = 0
                For i As Integer = 0 To 14
                    Dim theSite As String = Trim(str.Substring(4 * i, 4))
                    If Not String.IsNullOrEmpty(theSite) Then
                        ' Each nonblank slot is trimmed and zero-padded on the left, so " 12 "
                        ' becomes "0012". This is the same form IsSiteAllowed builds before
                        ' searching.
                        theSite = theSite.PadLeft(4, "0"c)
                        ' ReDim Preserve on a Nothing array creates it, so the first hit makes a
                        ' one-element list.
                        ReDim Preserve ValidSites(ctr)
                        ValidSites(ctr) = theSite
                        ctr += 1
                    End If
                Next

            Catch ex As Exception
                'Continue On error
            End Try

        End Sub

        Private Shared Sub ParseSTRSIAPx(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            ' Once the first record has granted all sites, the extra records add nothing.
            If AllowAllSites Then Return
            Try
                str = str.PadRight(60, " "c)
                ' Appending starts after the entries already present, so sites from all records
                ' accumulate and duplicates are kept.
                Dim ctr As Integer = ValidSites.Length
                For i As Integer = 0 To 14
                    Dim theSite As String = Trim(str.Substring(4 * i, 4))
                    If Not String.IsNullOrEmpty(theSite) Then
                        theSite = theSite.PadLeft(4, "0"c)
                        ReDim Preserve ValidSites(ctr)
                        ValidSites(ctr) = theSite
                        ctr += 1
                    End If
                Next
            Catch ex As Exception
                'Continue On error
            End Try

        End Sub

        'Properties
        Private Shared _allowAllSites As Boolean
        ''' <summary>
        ''' Starts False and is set only from the first record.
        ''' </summary>
        Public Shared Property AllowAllSites() As Boolean
            Get
                Return _allowAllSites
            End Get
            Private Set(ByVal Value As Boolean)
                _allowAllSites = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns False for Nothing or empty input, and True for any site when AllowAllSites is
        ''' set. Otherwise it searches ValidSites for the zero-padded number, so "7" is looked up as
        ''' "0007". If ValidSites was never set, Array.IndexOf raises and the result stays False.
        ''' </summary>
        Public Shared Function IsSiteAllowed(ByVal siteNo As String) As Boolean

            If String.IsNullOrEmpty(siteNo) Then Return False
            Dim allowed As Boolean = AllowAllSites
            If allowed Then Return allowed
            ' PadLeft never shortens, so input longer than four characters is compared as given.
            siteNo = siteNo.PadLeft(4, "0"c)
            Try
                allowed = Array.IndexOf(ValidSites, siteNo) >= 0
            Catch ex As Exception
                'Continue on error
            End Try

            Return allowed

        End Function

        ' Site numbers that the current user can work with.
        Private Shared _validSites As String()
        ''' <summary>
        ''' Filled only by the two parse routines, so callers outside this class can read it but not
        ''' replace it.
        ''' </summary>
        Public Shared Property ValidSites() As String()
            Get
                Return _validSites
            End Get
            Private Set(ByVal value As String())
                _validSites = value
            End Set
        End Property

    End Class
#End Region

#Region "USERSEC_ISUPBKFX - Used to determine restricted object access to accounts"
    ''' <summary>
    ''' Loads a table of restricted account-field values and checks unformatted account strings
    ''' against it. Keys are 1-based account field numbers, and each key maps to the list of values
    ''' blocked for that field.
    ''' </summary>
    Public NotInheritable Class USERSEC_ISUPBKFX
        ''' <summary>
        ''' A public, mutable dictionary shared by the constructor, NewOld and the validation
        ''' method. An empty dictionary means nothing is restricted.
        ''' </summary>
        Public Shared RestrictedInfoDic As New Dictionary(Of Integer, String())

        ''' <summary>
        ''' Reads the same records as the shared constructor but groups the values per record into
        ''' rows. Calling it runs the shared constructor first, so keys that constructor already
        ''' added are skipped here, and if all were skipped the method returns at the ctr1 check.
        ''' When it does go on, each key ends up with the values of the last nonempty row.
        ''' </summary>
        Public Shared Sub NewOld()
            'Test Procedure - for performance testing
            'Next three segments read in values from userdefault.sidf records into RestrictedInfoDic
            Dim baseUsersectIndc As String = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKFT", 1, 70), 14, " "c, True)
            If String.IsNullOrEmpty(Trim(baseUsersectIndc)) Then Return
            'baseUsersectIndc identifies the object types that are restricted - "XX" indicates rejection
            'A user is prohibited from accessing ONLY those Costed Reimbursable projects (or other accounting objects) 
            'specified within the Object Type sections of usersec records if Field 2 = XX.
            Dim row As Integer = 0
            Dim ctr1 As Integer = 0 'First 7 bytes is used to determine which objects have a specific list of acct objects that are restricted
            Dim accountIdIdxes As Integer() = Nothing
            For i As Integer = 0 To 6
                Dim value As String = Trim(baseUsersectIndc.Substring(2 * i, 2))
                If String.IsNullOrEmpty(value) Then Exit For
                Dim intVal As Integer = 0
                If Not Integer.TryParse(value, intVal) OrElse intVal <= 0 Then Exit For
                If Not RestrictedInfoDic.ContainsKey(intVal) Then
                    Dim listOfRestrictedObjects(10) As String
                    RestrictedInfoDic.Add(intVal, listOfRestrictedObjects)
                    ReDim Preserve accountIdIdxes(ctr1)
                    accountIdIdxes(ctr1) = intVal
                    ctr1 += 1
                End If
            Next
            If ctr1 <= 0 Then Return

            'Second part reads in individual restricted objects
            Dim allRestrictedObjects(10)() As String 'An array of array of strings which represent 10 restricted acounting 
            row = 0
            Dim baseUsersectValues As String = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKFV", 1, 70), 56, " "c, True)
            If String.IsNullOrEmpty(Trim(baseUsersectValues)) Then Return
            Dim valuesArr() As String = SplitStringIntoFixedSizeStringArray(baseUsersectValues, 8)
            'valuesAra() is an array of 7 strings each with 7 accounting objects
            If valuesArr Is Nothing Then Return
            For i As Integer = 0 To valuesArr.Length - 1
                baseUsersectValues = Trim(valuesArr(i))
                If String.IsNullOrEmpty(baseUsersectValues) Then Exit For
                ReDim Preserve allRestrictedObjects(row)(i)
                allRestrictedObjects(row)(i) = baseUsersectValues
            Next
            row += 1 ' allRestrictedObjects Rows

            'Third part (Additonal Sections)
            For additionalRows As Integer = 0 To 9
                baseUsersectValues = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKF" & additionalRows.ToString(), 1, 70), 56, " "c, True)
                If String.IsNullOrEmpty(Trim(baseUsersectValues)) Then Exit For
                valuesArr = SplitStringIntoFixedSizeStringArray(baseUsersectValues, 8)
                If valuesArr Is Nothing Then Exit For
                For i As Integer = 0 To valuesArr.Length - 1
                    baseUsersectValues = Trim(valuesArr(i))
                    If String.IsNullOrEmpty(baseUsersectValues) Then Exit For
                    ReDim Preserve allRestrictedObjects(row)(i)
                    allRestrictedObjects(row)(i) = baseUsersectValues
                Next
                row += 1
            Next

            For Each key As Integer In accountIdIdxes
                Dim length As Integer = UBound(allRestrictedObjects, 1)
                For row = 0 To length
                    Dim isZero As Boolean = (allRestrictedObjects(row) Is Nothing)
                    If isZero Then Exit For
                    Dim length2 As Integer = UBound(allRestrictedObjects(row), 1)
                    Dim columns() As String = Nothing
                    For j As Integer = 0 To length2
                        Dim isZero2 As Boolean = String.IsNullOrEmpty(allRestrictedObjects(row)(j))
                        If isZero2 Then Exit For
                        If columns Is Nothing Then
                            ReDim Preserve columns(0)
                        Else
                            ReDim Preserve columns(columns.Length)
                        End If
                        columns(columns.Length - 1) = allRestrictedObjects(row)(j)
                    Next
                    RestrictedInfoDic(key) = columns
                Next
            Next
        End Sub

        ''' <summary>
        ''' Works in three stages, each needing the one before: ISUPBKFT names the restricted
        ''' fields, ISUPBKFV gives the first values, and ISUPBKF0 to ISUPBKF9 add more. A blank
        ''' ISUPBKFT leaves the dictionary with no keys, and a blank ISUPBKFV leaves keys with
        ''' placeholder arrays.
        ''' </summary>
        Shared Sub New()
            'Next three segments read in values from userdefault.sidf records into RestrictedInfoDic
            Dim baseUsersectIndc As String = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKFT", 1, 70), 14, " "c, True)
            If String.IsNullOrEmpty(Trim(baseUsersectIndc)) Then Return
            'baseUsersectIndc identifies the object types that are restricted - "XX" indicates rejection
            'A user is prohibited from accessing ONLY those Costed Reimbursable projects (or other accounting objects) 
            'specified within the Object Type sections of usersec records if Field 2 = XX.
            Dim ctr As Integer = 0 '# of restricted account objects read
            Dim ctr1 As Integer = 0 'First 7 bytes is used to determine which objects have a specific list of acct objects that are restricted
            Dim accountIdIdxes As Integer() = Nothing
            ' Seven two-character slots give field numbers, and the scan stops at the first blank,
            ' non-numeric or non-positive slot. For example, a record starting 0104 followed by
            ' spaces produces keys 1 and 4. A repeated number is added once.
            For i As Integer = 0 To 6
                Dim value As String = Trim(baseUsersectIndc.Substring(2 * i, 2))
                If String.IsNullOrEmpty(value) Then Exit For
                Dim intVal As Integer = 0
                If Not Integer.TryParse(value, intVal) OrElse intVal <= 0 Then Exit For
                If Not RestrictedInfoDic.ContainsKey(intVal) Then
                    ' A placeholder of eleven Nothing entries, replaced at the end when any values
                    ' were read.
                    Dim listOfRestrictedObjects(10) As String
                    RestrictedInfoDic.Add(intVal, listOfRestrictedObjects)
                    ReDim Preserve accountIdIdxes(ctr1)
                    accountIdIdxes(ctr1) = intVal
                    ctr1 += 1
                End If
            Next
            If ctr1 <= 0 Then Return

            'Second part reads in individual restricted objects
            Dim allRestrictedObjects() As String = Nothing 'All restricted accounting objects in the order they were read
            ctr = 0
            Dim baseUsersectValues As String = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKFV", 1, 70), 56, " "c, True)
            If String.IsNullOrEmpty(Trim(baseUsersectValues)) Then Return
            ' The record is split into 8-character pieces, so a 56-character result gives seven of
            ' them. Values are taken in order up to the first blank piece.
            Dim valuesArr() As String = SplitStringIntoFixedSizeStringArray(baseUsersectValues, 8)
            'valuesAra() is an array of 7 strings each with 7 accounting objects
            If valuesArr Is Nothing Then Return
            For i As Integer = 0 To valuesArr.Length - 1
                baseUsersectValues = Trim(valuesArr(i))
                If String.IsNullOrEmpty(baseUsersectValues) Then Exit For
                ReDim Preserve allRestrictedObjects(ctr)
                allRestrictedObjects(ctr) = baseUsersectValues
                ctr += 1
            Next

            'Third part (Additonal Sections)
            For additionalRows As Integer = 0 To 9
                ' Records ISUPBKF0 through ISUPBKF9 are read in order, and reading stops at the
                ' first blank one, so a gap ends the list.
                baseUsersectValues = GetFixedLengthString(ProcessRequestForUSERSEC("ISUPBKF" & additionalRows.ToString(), 1, 70), 56, " "c, True)
                If String.IsNullOrEmpty(Trim(baseUsersectValues)) Then Exit For
                valuesArr = SplitStringIntoFixedSizeStringArray(baseUsersectValues, 8)
                If valuesArr Is Nothing Then Exit For
                For i As Integer = 0 To valuesArr.Length - 1
                    baseUsersectValues = Trim(valuesArr(i))
                    If String.IsNullOrEmpty(baseUsersectValues) Then Exit For
                    ReDim Preserve allRestrictedObjects(ctr)
                    allRestrictedObjects(ctr) = baseUsersectValues
                    ctr += 1
                Next
            Next

            ' Every restricted field gets the same array instance holding all the values read. A
            ' value listed once is therefore blocked for each field named in ISUPBKFT.
            If allRestrictedObjects IsNot Nothing Then
                For Each key As Integer In accountIdIdxes
                    RestrictedInfoDic(key) = allRestrictedObjects
                Next
            End If
        End Sub

        'Returns false if the unformatted object does not pass restricted account criteria and the op warning message is set
        Public Shared Function ValidateRestrictedAccountObjects(ByVal unformattedAcctClass As String, ByRef opErrInfo As String) As Boolean
            ' Returns True at once when no restrictions were loaded.
            If IsAllAllowed Then Return True
            Dim strArray() As String = Nothing
            Dim tmp As Integer = 0
            With modGlobal.__GlobalDistrict.Value
                Try
                    ' Splits the account into its fields using the district layout. AcFieldStart
                    ' values are 1-based offsets, and AcFieldLen gives the length at the same
                    ' index; the loop stops at the first non-positive start.
                    For Each fieldStart As Integer In .AcFieldStart
                        If fieldStart <= 0 Then Exit For
                        ReDim Preserve strArray(tmp)
                        strArray(tmp) = unformattedAcctClass.Substring(fieldStart - 1, .AcFieldLen(tmp))
                        tmp += 1
                    Next
                    If RestrictedInfoDic.Count > 0 Then
                        For Each pairAry As KeyValuePair(Of Integer, String()) In RestrictedInfoDic
                            ' Keys are 1-based field numbers, so key 2 checks the second field.
                            Dim findVal As String = strArray(pairAry.Key - 1)
                            Dim len As Integer = findVal.Length
                            For Each trimmedVal As String In pairAry.Value
                                ' Each stored value is cut to the field's length, trimmed, then
                                ' used as a VB Like pattern, so *, ? and # in a stored value act
                                ' as wildcards. A field text of 1234 matches a stored 12*. A
                                ' stored 12345678 is cut to 1234 and matches exactly.
                                Dim topVal As String = Trim(Left(trimmedVal, len))
                                If findVal Like topVal Then
                                    ' On the first match, the message names the value, the field's
                                    ' label from AcFieldId and the formatted account, and the
                                    ' search stops with False.
                                    opErrInfo = findVal & " is a blocked value for the " & Trim(.AcFieldId(pairAry.Key - 1)) & " of account: " & _mainForm.CtrlIssuesSearch.acctDummy.FormatAcct(unformattedAcctClass)
                                    Return False
                                End If
                            Next
                        Next
                    End If
                Catch ex As Exception
                    ' Any exception is also a failure: its message goes into opErrInfo. Examples
                    ' are a field start beyond the account's length or a key with no matching
                    ' field.
                    opErrInfo = ex.Message
                    Return False
                End Try
            End With
            ' The check ends here with True only when nothing matched.
            Return True
        End Function

        Public Shared ReadOnly Property IsAllAllowed() As Boolean
            Get
                ' This becomes True only when the dictionary is empty, which is the case when
                ' ISUPBKFT was blank or named no valid field.
                Return (RestrictedInfoDic.Count <= 0)
            End Get
        End Property

    End Class
#End Region

#Region "USERSEC_ISYRXX - To determine if selected FY mode is live or not"
    ''' <summary>
    ''' Tells whether a fiscal year is flagged as non-live by requesting a record whose ID is ISYR
    ''' followed by the last part of the year text.
    ''' </summary>
    Public NotInheritable Class USERSEC_ISYRXX
        Private Const ID As String = "ISYR"
        ''' <summary>
        ''' Nothing is cached, so each call requests the record again.
        ''' </summary>
        Public Shared Function IsNonLiveMode(ByVal fy As String) As Boolean
            Dim isNonLive As Boolean = False
            Try
                If String.IsNullOrEmpty(fy) Then Return isNonLive
                ' Substring(2) drops the first two characters of getFullYear's result, so a
                ' four-character result keeps its last two.
                fy = getFullYear(fy).Substring(2)
                ' True only when the record's first character is N or n. A blank record, a failed
                ' request or text too short for a slice raises inside the Try and gives False.
                isNonLive = (ProcessRequestForUSERSEC(ID & fy, 1, 70).Substring(0, 1).ToUpper() = "N")
            Catch ex As Exception
            End Try
            Return isNonLive
        End Function
    End Class
#End Region

#Region "USERSEC_ACSBB - BEAUTY - Used to determine if Account Summarization is used"
    ''' <summary>
    ''' Keeps the ACSBB record text exactly as returned, including Nothing, without the blank check
    ''' other sections apply.
    ''' </summary>
    Public NotInheritable Class USERSEC_ACSBB
        Private Const ID As String = "ACSBB"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            _buffer = str 'only the buffer is set, nothing else
        End Sub

        'Properties
        Private Shared _buffer As String = Nothing
        Public Shared ReadOnly Property IsAccountSummarizationOnForISUPDT() As Boolean
            Get
                Try
                    Dim summarizationOn As Boolean = _buffer.Substring(0, 1).ToUpper() <> "Y" AndAlso _buffer.Substring(6, 1).ToUpper() <> "Y"
                Catch ex As Exception
                End Try
            End Get
        End Property
    End Class
#End Region

#Region "USERSEC_STRSLCTL - To determine if Controlled Entry is set"
    ''' <summary>
    ''' Reads two controlled-entry flags from positions 0 and 1 of the STRSLCTL record.
    ''' </summary>
    Public NotInheritable Class USERSEC_STRSLCTL
        Private Const ID As String = "STRSLCTL"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Only an upper-case Y counts, so y, N or a space give False.
                    ControlledEntryInISUPDT = str.Substring(0, 1) = "Y"
                    ControlledEntryInSOUPDT = str.Substring(1, 1) = "Y"
                Catch ex As Exception
                End Try
            End If
        End Sub

        'Properties
        Public Shared Property ControlledEntryInISUPDT() As Boolean
        Public Shared Property ControlledEntryInSOUPDT() As Boolean
        Public Shared Property Buffer() As String
    End Class
#End Region

#Region "USERSEC_RC1100"
    ''' <summary>
    ''' Reads the RC1100 record, interpreting only position 1.
    ''' </summary>
    Public NotInheritable Class USERSEC_RC1100
        Private Const ID As String = "RC1100"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Any character other than an upper-case N, including n or a space, allows the
                    ' override. A one-character record fails this slice and keeps the True
                    ' default.
                    CanOverrideDateRange = str.Substring(1, 1) <> "N"
                Catch ex As Exception
                End Try
            End If
        End Sub

        'Properties
        Public Shared Property CanOverrideDateRange() As Boolean = True
        Public Shared Property Buffer() As String
    End Class
#End Region

#Region "USERSEC_SO1200 -"
    ''' <summary>
    ''' Reads the SO1200 record, interpreting only position 0.
    ''' </summary>
    Public NotInheritable Class USERSEC_SO1200
        Private Const ID As String = "SO1200"
        Private Sub New()
        End Sub
        Shared Sub New()
            Parse(ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub
        Private Shared Sub Parse(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    Buffer = str
                    ' Only an upper-case Y enables sorting by vendor, and the default is False.
                    CanSortByVendor = str.Substring(0, 1) = "Y"
                Catch ex As Exception
                End Try
            End If
        End Sub

        'Properties
        Public Shared Property CanSortByVendor() As Boolean = False
        Public Shared Property Buffer() As String
    End Class
#End Region

    'END OF THE ADDITIONAL USERSEC SECTIONS THAT ARE NOT PART OF THE DESIGN DOCUMENT

    Friend Structure USERSEC_ATTACH
#Region "Private"

        ''' <summary>
        ''' _Type and _TypeBuffer are parallel arrays: index i of one names a type, and index i of
        ''' the other holds that type's ATTCH record padded to 72 characters. _CurrentIDIdx is the
        ''' slot chosen by the last Setup call, or -1.
        ''' </summary>
        Private _Type() As String
        Private _TypeBuffer() As String
        Private _CurrentIDIdx As Integer

        ''' <summary>
        ''' Finds or loads the slot for a type, so each type's record is requested once per
        ''' instance. Because this is a Structure, the cache lives in the instance the call is made
        ''' on, and calling through a copy fills only the copy.
        ''' </summary>
        Private Sub Setup(ByVal thetype As String)
            ' Reset first, so if a request fails partway the index stays at -1 and callers see no
            ' slot from an earlier call.
            _CurrentIDIdx = -1
            If _Type Is Nothing Then
                ReDim _Type(0)
                ReDim _TypeBuffer(0)

                ' The record ID is ATTCH followed by the type text. Padding to 72 lets the later
                ' Substring(0, 1) calls succeed even for an empty record.
                Dim thebuffer As String = ProcessRequestForUSERSEC("ATTCH" & thetype, 1, 70).PadRight(72, " "c)
                _Type(_Type.GetUpperBound(0)) = thetype
                _TypeBuffer(_Type.GetUpperBound(0)) = thebuffer
                _CurrentIDIdx = _Type.GetUpperBound(0)
            Else
                'Checks for type
                For t As Integer = 0 To _Type.GetUpperBound(0)
                    ' A linear search by exact match, where the first match wins.
                    If _Type(t) = thetype Then
                        _CurrentIDIdx = t
                        Exit For
                    End If
                Next
                ' Still -1 here means the type has not been loaded yet, so its record is fetched
                ' and appended as a new slot.
                If _CurrentIDIdx = -1 Then
                    'Not found - add it
                    'look for the usersec id
                    Dim thebuffer As String = ProcessRequestForUSERSEC("ATTCH" & thetype, 1, 70).PadRight(72, " "c)

                    ReDim Preserve _Type(_Type.GetUpperBound(0) + 1)
                    ReDim Preserve _TypeBuffer(_Type.GetUpperBound(0) + 1)

                    _Type(_Type.GetUpperBound(0)) = thetype
                    _TypeBuffer(_Type.GetUpperBound(0)) = thebuffer
                    _CurrentIDIdx = _Type.GetUpperBound(0)
                End If
            End If
        End Sub

#End Region 'Private

#Region "Public"

        ''' <summary>
        ''' Returns the padded record for the type, or an empty string if anything fails.
        ''' </summary>
        Friend Function GetUsersec(ByVal thetype As String) As String
            GetUsersec = ""
            Try
                Setup(thetype)
                If _CurrentIDIdx > -1 Then
                    Return Me._TypeBuffer(_CurrentIDIdx)
                End If
            Catch ex As Exception
            End Try
        End Function

        ''' <summary>
        ''' A default property, so an instance can be indexed by type text directly. It is True only
        ''' when the server data type is QDBI and the record's first character is 1 or 2; otherwise,
        ''' or on any exception, it is False.
        ''' </summary>
        Default Friend ReadOnly Property AttachmentsEnabled(ByVal thetype As String) As Boolean
            Get
                Try
                    ' This check comes before Setup, so with another server type no record is
                    ' requested at all.
                    If _MySocketProxy.ServerDataType <> "QDBI" Then
                        Return False
                    End If
                    Me.Setup(thetype)
                    If _CurrentIDIdx > -1 Then

                        ' Or evaluates both comparisons, and either a 1 or a 2 enables
                        ' attachments.
                        Return _TypeBuffer(Me._CurrentIDIdx).Substring(0, 1) = "1" Or _TypeBuffer(Me._CurrentIDIdx).Substring(0, 1) = "2" 'view only

                    End If
                    Return False
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Reads the same first character, without the server-type check. The result is True for
        ''' any character other than 2, False when no slot was chosen, and True when an exception
        ''' occurs.
        ''' </summary>
        Friend ReadOnly Property ViewOnly(ByVal thetype As String) As Boolean
            Get
                Try
                    Me.Setup(thetype)
                    If _CurrentIDIdx > -1 Then
                        Return _TypeBuffer(Me._CurrentIDIdx).Substring(0, 1) <> "2"
                    End If
                    Return False
                Catch ex As Exception
                    Return True
                End Try

            End Get
        End Property

#End Region 'Public

    End Structure

End Class
