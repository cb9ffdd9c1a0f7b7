' Stand-in for the vendor framework's enumerations. Every spelling the program uses is here; where the
' callers show that two spellings mean one mode, they share a value. Each mode's name as the forms' mode label
' prints it (Browse for 1) stands where the enumeration's name lookup finds it.
Namespace TELTANORSystem.ConstantsAndStructures
    Public Module TELTANOREnumerations
        Public Enum DATA_FORM_MODE
            NoMode = 0 : qdmNONE = 0 : NotOpened = 0 : frmModeUndefined = 0 : FORM_LOADED = 0
            ViewValidated = 1 : BROWSE_MODE = 1 : DisplayMode = 1 : ViewMode = 1 : qdmView = 1 : Inspect = 1 : InspectMode = 1
            Inquire = 1 : INQUIRE_MODE = 1 : ReadOnlyMode = 2 : READ_ONLY_MODE = 2 : NO_EDIT_MODE = 2 : NOEDIT_MODE = 2 : Browse = 1
            Edit = 3 : EDIT_MODE = 3 : EditMode = 3 : Change = 3 : Modify = 3 : frmModeUpdate = 3
            Add = 4 : ADD_MODE = 4 : NewMode = 4 : NEW_RECORD_MODE = 4
        End Enum

        Public Enum TELTANORCaptionlabelPosition
            [Default] = 0 : csplDefaultPosition = 0 : REGULAR = 0
            Left = 1 : CaptionOnTheLeft = 1 : LabelPositionLeft = 1 : plLeft = 1 : qcLeft = 1 : QCP_Left = 1 : qcpLEFT = 1
            Top = 2 : North = 2 : LabelPositionTop = 2 : qcpTOP = 2 : qcTop = 2
        End Enum

        Public Enum TELTANORControlGrowToFitSpecs
            None = 0 : cgsNONE = 0 : gfNoGrowToFit = 0 : NoGrowToFit = 0 : QCGFS_None = 0 : qcNoGrow = 0 : Current = 0
            GrowToRight = 1 : GrowWithNoLimit = 2
        End Enum

        Public Enum TELTANORDateOnErrorSpecs
            NoDefault = 0 : qcNone = 0 : Other = 0 : QDOE_ShowZeroDate = 0 : TELTANORSetDateOnErrorToIndeterminate = 0 : ShowErrorExit = 0
            CleanAndRevertToLastGoodDate = 1
            Today = 2 : CurrentDate = 2 : CurrentDateAsDefault = 2
        End Enum

        Public Enum TELTANORDatePickerStyle
            standard = 0 : defaultStyle = 0 : DatePicker = 0 : TELTANORDatePickerCustom = 0 : TextBoxAndDropDown = 0 : Styled = 0 : Baja = 0 : TELTANOR1 = 0 : TELTANOR_Control = 0 : PxCombo = 0 : CalendarMode = 0 : EntryPopup = 0
            TextBoxStyle = 1 : TELTANORDatePickerNoPopup = 1 : Viewer = 1 : MonthYear = 1 : YYYYMMDD = 1
        End Enum

        Public Enum TELTANORDateTimeFormat
            MMddyyyy = 0 : A = 0 : Date_Only = 0 : MMddyyyy8 = 0 : MonthDayYear4 = 0 : NORMAL_FORMAT = 0 : qcDateOnly = 0 : Short_FourDigitYear = 0 : TELTANORDate = 0 : TELTANORDateFormatToDate = 0
            YYYYMMDD = 1
        End Enum

        Public Enum TELTANORStatusStripMode
            Standard = 0 : [DEFAULT] = 0 : Full = 0 : sbSimple = 0 : Text = 0 : BOTTOMLEFT = 0 : ButtonsAndMenus = 0 : CommandsPrevious = 0 : DataAccessStatus = 0 : DataFormMode = 0
            EventMode = 0 : HelpMode = 0 : NoRecord = 0 : REAL_TIME_MODE = 0 : SSUpperAutoHideAll = 0 : teltanorOffline = 0
        End Enum

        Public Enum TELTANORTextSpec
            None = 0 : [Default] = 0 : All = 0 : AllCharacters = 0 : Any = 0 : Anything = 0 : Unrestricted = 0 : qtsALL = 0 : csIsString = 0 : csIsReadOnly = 0
            AlphaNumeric = 1 : QTS_AlphaNumeric = 1 : tsAlpha = 1 : CapDigit = 1 : UpperA = 1
            Numeric = 2 : Number_Only = 2 : qtsNUMERIC = 2 : tsNumber = 2
            [Integer] = 3 : PositiveInteger = 3 : tsInteger = 3 : TELTANORWarrantNumber = 3
            Money = 4
        End Enum
    End Module
End Namespace
