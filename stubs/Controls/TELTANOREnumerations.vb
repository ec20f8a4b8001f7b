' Stand-in for the maker's framework: TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations, the enumerations
' of the GUI controls and data forms. Names that mean the same thing share one value, and the QSS twins
' (QSSEnumerations.vb) use the same values, so a QSS value assigned to a TELTANOR property keeps its meaning.

Namespace TELTANORSystem.ConstantsAndStructures

    ''' <summary>
    ''' Enumerations used by the controls and the data forms.
    ''' </summary>
    Public Module TELTANOREnumerations

#Region "Data form mode"
        ''' <summary>
        ''' The mode a data form is in: 0 none yet, 1 adding, 2 changing, 3 looking (inspect/view),
        ''' 4 deleting, 5 cancelling, 6 entering a request/batch, 7 searching, 8 extending.
        ''' </summary>
        Public Enum DATA_FORM_MODE
            NA_MODE = 0
            NO_MODE = 0
            NOT_SET = 0
            UNDEFINED_MODE = 0
            INVALID_MODE = 0
            NoDisplay = 0
            DATA_NOT_USED = 0
            NO_CHANGE_MODE = 0
            AS_IS = 0
            DEFAULT_MODE = 0
            NO_ACTION = 0
            NO_RECORD_LOADED = 0
            READY = 0
            READY_MODE = 0
            OtherMode = 0

            ADD = 1
            ADDMode = 1
            dfmADD_MODE = 1
            _Add = 1
            ADD_DATA_FORM_MODE = 1
            ADD_FORM_MODE = 1
            ADD_MODE = 1
            ADD_RECORD = 1
            ADD_RECORD_MODE = 1
            addModeActive = 1
            AddNew = 1
            addState = 1
            BLANK_NEW_MODE = 1
            CREATE_MODE = 1
            CREATE_NEW = 1
            DATA_ADD = 1
            DATA_ADD_MODE = 1
            DFM_ADD_MODE = 1
            dfmAdd = 1
            dmAdd = 1
            ' The issue screen updates a new issue (adding it) and adds new lines to one on file (extending it).
            EDIT_UPDATE_MODE = 1
            EditAddMode = 1
            ENU_ADD_MODE = 1
            enuAddMode = 1
            FORM_ADD = 1
            FormAddMode = 1
            INSERT_MODE = 1
            MODE_ADD = 1
            NewRecord = 1
            pmsAddMode = 1
            TRANS_ADD_ONLY_MODE = 1

            Change = 2
            NORMAL_MODE = 2
            ChangeMode = 2
            dfmCHANGE_MODE = 2
            EditMode = 2
            CHANGE_MODE = 2
            CORRECT_MODE = 2
            DATA_CHANGE = 2
            DATA_EDIT_MODE = 2
            DFM_CHANGE_MODE = 2
            dfmChange = 2
            dmEdit = 2
            Edit = 2
            EDIT_MODE = 2
            EDIT_RECORD_MODE = 2
            EDIT_NEW_MODE = 2
            EditExisting = 2
            ENABLE_MODE = 2
            enuChangeMode = 2
            FORM_EDIT = 2
            MODIFY_MODE = 2
            TRANS_CHANGE_ONLY_MODE = 2
            UPDATE_FORM_MODE = 2
            UPDATE_RECORD = 2

            Inspect = 3
            _Primary = 3
            DFM_NORMAL_MODE = 3
            InspectMode = 3
            ViewMode = 3
            BrowseMode = 3
            INSPECT_MODE = 3
            BROWSE_MODE = 3
            DATA_INSPECT = 3
            DFM_BROWSE = 3
            DFM_QUERY_ONLY_MODE = 3
            dfmDISPLAY_MODE = 3
            DISPLAY_MODE = 3
            displayState = 3
            dmPreview = 3
            enuViewMode = 3
            FORM_VIEW = 3
            INQUIRE_MODE = 3
            pmsViewMode = 3
            READ_ONLY_MODE = 3
            READ_REC_NO_LOCKING = 3
            ReadOnlyMode = 3
            VIEW = 3
            VIEW_DATA_FORM_MODE = 3
            VIEW_MODE = 3
            VIEW_RECORD = 3
            VIEW_RECORD_MODE = 3
            ViewOnlyMode = 3

            DeleteMode = 4
            dfmDelete = 4
            VIEW_DELETE_MODE = 4

            CANCEL_MODE = 5

            ActiveDiaryMode = 6
            EntryMode = 6
            ENTER_MODE = 6
            ENTRY_MODE = 6
            INPUT_MODE = 6

            FIND_MODE = 7
            LOOKUP_MODE = 7

            Extend = 8
        End Enum
#End Region

#Region "Text box content"
        ''' <summary>
        ''' What a text box takes: 0 any text, 1 digits only, 2 money (digits and a decimal point,
        ''' MoneyPrecision places), 3 decimal number, 4 letters and digits, 5 letters only,
        ''' 6 digits and dashes, 7 whole numbers with a sign, 8 any text in capitals.
        ''' </summary>
        Public Enum TELTANORTextSpec
            Any = 0
            _AnyText = 0
            All = 0
            AllCharacters = 0
            AllCharAllowed = 0
            AnyChar = 0
            AnyText = 0
            AnyTextContent = 0
            AnyTextData = 0
            Anything = 0
            csGeneric = 0
            general = 0
            Generic = 0
            LettersDigitsSpecialChars = 0
            LettersDigitsSpecialCharsDollarMark = 0
            None = 0
            Normal = 0
            Normal_mixed_case = 0
            NormalIntensity = 0
            qtxtANY_ANGLED_BRACKET = 0
            [ReadOnly] = 0
            STNoRestriction = 0
            StringSpecs = 0
            TELTANORTextAnything = 0
            TEXT = 0

            NUMERIC = 1
            Numeric_Only = 1
            NumericOnly = 1
            Numerics = 1
            NumericString = 1
            Numbers = 1
            NumbersOnly = 1
            NumberOnly = 1
            NumberSpec = 1
            Number_Fixed = 1
            [Integer] = 1
            INTEGER_ONLY = 1
            IntegerNumber = 1
            IntegersWithNoSignOnly = 1
            Numbers_Integers_Only = 1
            Numeric_NoDecimalsAllowed = 1
            PositiveIntegersOnly = 1
            STNumericWhole = 1
            TwoDigitInteger = 1
            txtIntegerPositive = 1
            WholeNos = 1
            _WholeNumbers = 1
            TNumeric = 1
            TELTANOR_NUMERIC = 1
            TELTANORNumeric = 1

            CURRENCY = 2
            Money = 2
            MoneySpec = 2
            TELTANORMoney = 2
            DollarAmountSpecs = 2
            DecimalMoney9 = 2
            NUMERIC_MONEY_SYMBOL_ALLOWED = 2
            BLANK = 2

            [Decimal] = 3
            DecimalNumber = 3
            DecimalQuantity9 = 3
            DecimalsOnly = 3
            Numbers_Decimal_Only = 3
            NumericWithDecimals = 3
            RealNumber = 3
            TDouble = 3
            Percent = 3

            AlphaNumeric = 4
            AlphaNumericOnly = 4
            AlphaNumerics = 4
            AlphaNumericsNoSpecialCharactersOnly = 4
            CharactersAndDigits = 4
            NamesAndNumbers = 4
            TextAndNumbers = 4
            qtxtALPHANUMERIC = 4
            TELTANOR_ALPHA_NUMERIC = 4
            teltanorAlphanumeric = 4

            Alpha = 5
            Letters = 5
            TextOnly = 5

            NUMERIC_WITH_DASH = 6

            SignedNumeric = 7
            _NegativeWholeNumbers = 7

            Uppercase = 8
            NormalAllCapsIfAlpha = 8
        End Enum

        ''' <summary>How a text is matched when searching a list.</summary>
        Public Enum TELTANORTextMatchSpec
            MatchExactAndCase = 0
        End Enum
#End Region

#Region "Caption label"
        ''' <summary>
        ''' Where a control's caption label stands: 0 left of it, vertically centred; 1 above it, left
        ''' aligned; 2 above it, centred; 3 above it, right aligned; 4 right of it; 5 no label;
        ''' 6 left of it, top aligned.
        ''' </summary>
        Public Enum TELTANORCaptionlabelPosition
            Left = 0
            _Left = 0
            Before = 0
            BeforeLeft = 0
            CaptionControlLeft = 0
            CaptionLeft = 0
            CenterLeft = 0
            clpLeft = 0
            ControlIsToRightAndCentered = 0
            cptLeftOfControl = 0
            [Default] = 0
            lbl_Leftland = 0
            LeftCenter = 0
            LeftMiddle = 0
            LeftOfControl = 0
            LeftOrAbove = 0
            qcapCaptionLeft = 0
            QSCLPrecedes = 0
            qsspbpLeft = 0
            TELTANOR_CAPTIONLABEL_POSITION_LEFT = 0
            TELTANORCaptionLabelLeft = 0
            teltanorLeft = 0
            TextBoxShowsNode = 0
            ToTheLeft = 0
            Unspecified = 0
            UseNormal = 0

            Top = 1
            Above = 1
            AboveTextboxLeftAlign = 1
            csTopLeft = 1
            enuAbove = 1
            HEADER_TopOfField = 1
            TopLeft = 1

            AboveCenterJustified = 2

            AboveRight = 3
            TopRight = 3

            Right = 4
            NtoTheRight = 4

            None = 5

            LeftTop = 6
        End Enum
#End Region

#Region "Grow to fit"
        ''' <summary>0: the control keeps its size; 1: it widens its list to fit the longest item.</summary>
        Public Enum TELTANORControlGrowToFitSpecs
            None = 0
            _None = 0
            Disabled = 0
            GrowNone = 0
            No = 0
            No_Grow = 0
            NoGrow = 0
            qgrowgtfNONE = 0
            Unspecified = 0

            Normal = 1
            Automatic = 1
            GrowToFitRight = 1
        End Enum
#End Region

#Region "Dates"
        ''' <summary>
        ''' What a date control does with a date it cannot read: 0 blank (zero date); 1 today;
        ''' 2 leave the last good date; 3 the earliest date it shows; 4 the latest; 5 keep the
        ''' last good date and say so.
        ''' </summary>
        Public Enum TELTANORDateOnErrorSpecs
            ZeroDate = 0
            Zero = 0
            Zeros = 0
            qdosZERODATE = 0
            BlankDate = 0
            BlankDateOnError = 0
            ClearDate = 0
            Empty = 0
            ReplaceWithNothing = 0
            SetNull = 0

            CurrentDate = 1
            DateOnErrorCurrent = 1
            DateOnErrorUseCurrentDate = 1
            Today = 1
            TodaysDate = 1
            dteTodayIfErrorOrCleared = 1
            Arrival_Date = 1
            Requested = 1

            LeaveAlone = 2
            NoChange = 2
            NoDateAction = 2
            Undefined = 2
            Unspecified = 2
            [Default] = 2
            None = 2
            enuNoDispChangedDateCursorAtEof = 2

            DateOnError_MinDate = 3
            ResetTo_MinDate = 3
            ShowMinimum = 3

            Max = 4

            _NoticeOfError = 5
            RedErrorIcon = 5
            WithErrorMessage = 5
        End Enum

        ''' <summary>
        ''' How a date control looks: 0 a date box with a calendar drop-down button; 1 a date box only
        ''' (typed); 2 a date box with up/down buttons.
        ''' </summary>
        Public Enum TELTANORDatePickerStyle
            Standard = 0
            _Backdrop = 0
            _XSquare = 0
            Advanced = 0
            AllCapsMonth = 0
            AutoSize = 0
            Basic_TELTANOR_Style = 0
            Calendar = 0
            cboDatePicker = 0
            Collapsed = 0
            Combo = 0
            ComboBox = 0
            Custom = 0
            custStandard = 0
            DateOnly = 0
            DatePickerYearMonthDayStyle = 0
            DateStandard = 0
            DMY_StandardDDMMYY = 0
            Down = 0
            DropDown = 0
            enhanced = 0
            ExpandingCalendar = 0
            FullMonthCalendar = 0
            GotFocus = 0
            Holiday = 0
            Horizontal = 0
            List = 0
            ltlDropDown = 0
            ltlNormal = 0
            Mini = 0
            MonthYear = 0
            Normal = 0
            Nullable = 0
            OneLineDateOnly = 0
            ProperCaseMonth = 0
            qdtsCOMPACT = 0
            qdtspcClassic = 0
            qdtspcDropDown = 0
            qdtsSTANDARD = 0
            Standard_Style = 0
            StandardClickableOneShot = 0
            TELTANOR_EMPTY_DATE = 0
            TELTANOR_Form = 0
            TELTANOR_Search = 0
            TELTANORDatePickerDropDown = 0
            Today = 0
            Universal = 0

            Masked = 1
            MaskedTextBox = 1
            Keyboard_entry = 1
            MMDDYY = 1
            Numeric = 1
            ReadOnly_Format = 1
            Slashed = 1
            TELTANORMaskEdit = 1
            TextBox = 1

            Updown = 2
            MaskedTextBox_UpDown = 2
            Roller = 2
            ShowAllSpins = 2
        End Enum

        ''' <summary>
        ''' How a date control writes its date when Format is not Custom: 0 MM/dd/yyyy; 1 MM/dd/yy;
        ''' 2 dd/MM/yy; 3 month in words; 4 CustomFormat; 5 date and time; 6 yyyyMMdd.
        ''' </summary>
        Public Enum TELTANORDateTimeFormat
            MMDDYYYY = 0
            _ShortDate = 0
            [Date] = 0
            Date_MMDDYYYY = 0
            DateOnly = 0
            DateOnlyAmericanFormat = 0
            dtfSingleSpace = 0
            EditDate8Usa = 0
            enuDate = 0
            FullDateWithLeadingZeros = 0
            MainView = 0
            MM_dd_yyyy = 0
            MM_slash_dd_slash_YYYY = 0
            MonthDayYear = 0
            Normal = 0
            OnlyDate = 0
            qdtfNUMERIC_ORDER = 0
            Standard = 0

            MMDDYY = 1

            DDMMYY = 2

            [Long] = 3
            Alphabetic = 3
            MonthDayInitLowercaseCentury = 3

            dtpCustom = 4

            General_Date = 5

            CCYYMMDD = 6
        End Enum
#End Region

#Region "Status strip"
        ''' <summary>The kind of status strip a form shows.</summary>
        Public Enum TELTANORStatusStripMode
            Standard = 0
            AddOnly
            All
            AllFieldsAreStatic
            Basic
            BothStrips
            ClientServerStatus
            DisplayMessages
            Empty
            Full
            Help
            HiLiteON
            HistoricalMode
            Message_Mode
            MODELESS
            ModelessEnterText
            ModeOne
            Normal
            NotGridded
            NoTimer
            OnSaveReportPrintJob
            ProcessingMode
            Report
            SEARCH
            SHOW_MESSAGE_ONLY
            ShowAll
            SINGLE_USER_CONNECTION_ON_LAN
            STSTRIP_SharedStrip
            TELTANOR_DIRECT_SERVER
            TELTANOR_STATUS_DEFAULT
            TELTANOR_StatusMessages
            teltanorFIXED
            TeltanorMDI
            TipAndSubmitJob
            TraditionalHP
            Visible
        End Enum
#End Region

    End Module

End Namespace
