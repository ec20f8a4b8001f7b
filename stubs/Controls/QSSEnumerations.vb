' Stand-in for the maker's framework: QSSSystem.ConstantsAndStructures.QSSEnumerations, the older names of the
' control and data form enumerations. Each value has the number of its TELTANOREnumerations twin.

Namespace QSSSystem.ConstantsAndStructures

    ''' <summary>
    ''' The older enumerations; same values as TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.
    ''' </summary>
    Public Module QSSEnumerations

        ''' <summary>The mode a data form is in (see TELTANOREnumerations.DATA_FORM_MODE).</summary>
        Public Enum DATA_FORM_MODE
            Add = 1
            AddMode = 1
            EditAddMode = 1
            Change = 2
            eChangeMode = 2
            MODIFY_MODE = 2
            MODIFY_RECORD_MODE = 2
            Inspect = 3
            InspectMode = 3
            VIEW_MODE = 3
            ViewMode = 3
            eDeleteMode = 4
        End Enum

        ''' <summary>What a text box takes (see TELTANORTextSpec).</summary>
        Public Enum QSSTextSpec
            Any = 0
            AllCharacters = 0
            Any_ASCII_Character = 0
            Any_Text = 0
            Normal = 0
            Numeric = 1
            IntegerOnly = 1
            IntegerText = 1
            Number = 1
            Number_Only = 1
            Numbers_0thru9Only = 1
            NumericOnly = 1
            Store_Multidigit_INT = 1
            CurrencyText = 2
            AlphaNumeric = 4
        End Enum

        ''' <summary>Where the caption label stands (see TELTANORCaptionlabelPosition).</summary>
        Public Enum QSSCaptionlabelPosition
            Left = 0
            HorizontalBefore = 0
            LeftEdgeOfTextBoxCentered = 0
            QSSLeft = 0
            Top = 1
            None = 5
        End Enum

        ''' <summary>Whether a combo box widens its list (see TELTANORControlGrowToFitSpecs).</summary>
        Public Enum QSSControlGrowToFitSpecs
            None = 0
            GrowToFitNone = 0
            NoGrowOnGotFocus = 0
            NotAllowed = 0
            [Default] = 1
        End Enum

        ''' <summary>What a date control does with a date it cannot read (see TELTANORDateOnErrorSpecs).</summary>
        Public Enum QSSDateOnErrorSpecs
            CURRENTDATE = 1
            ShowCurrentDate = 1
            TodayDate = 1
            __NoDefault = 2
        End Enum

        ''' <summary>How a date control looks (see TELTANORDatePickerStyle).</summary>
        Public Enum QSSDatePickerStyle
            Standard = 0
            Comboboxed = 0
            MMDDYY_DROPDOWNCALENDAR_PICKER = 0
            Normal = 0
            Style2DigitsDropdown = 0
            FieldsWControls = 1
            MM_DD_YY_MASKED_TEXTBOX = 1
            Style2DDigits = 1
        End Enum

        ''' <summary>How a date control writes its date (see TELTANORDateTimeFormat).</summary>
        Public Enum QSSDateTimeFormat
            [Date] = 0
            DateOnly = 0
            MMDDYY_DateTime = 5
            CCYYMMDD = 6
        End Enum

        ''' <summary>The kind of status strip a form shows (see TELTANORStatusStripMode).</summary>
        Public Enum QSSStatusStripMode
            Standard = 0
            General = 0
            ORDINARY_MODE = 0
            TimeCentric = 0
        End Enum

    End Module

End Namespace
