' Stand-in for the vendor framework's WinForms controls: the settings their designers assign that only
' shape how the real controls look (labels, colours, growth, import options). Kept as plain properties.
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls
    Partial Public Class TELTANORAccountClass
        Public Property AcctTitle As String
        Public Property AllowDropList As Boolean
        Public Property AllowPseudo As Boolean
        Public Property AllowQuestionMark As Boolean
        Public Property AllowQuestionMarksHistory As Boolean
        Public Property BackColorOnFocus As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property DataName As String
        Public Property FldPresetAllFields As String
        Public Property HeaderToolTip As String
        Public Property PromptChar As Char
        Public Property SelLength As Integer
        Public Property SelStart As Integer
    End Class

    Partial Public Class TELTANORComboBox
        Public Property AssociateLabel As Object
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnUnEditable As Color
        Public Property GrowOnGotFocus As Boolean
        Public Property GrowToFit As TELTANOREnumerations.TELTANORControlGrowToFitSpecs
        Public Property HasAssociateLabel As Boolean
        Public Property IsMasterFile As Boolean
    End Class

    Partial Public Class TELTANORDataGridViewMaskedTextColumn
        Public Property AllowPromptAsInput As Boolean
        Public Property Mask As String
        Public Property PromptChar As Char
        Public Property ResetOnPrompt As Boolean
        Public Property ResetOnSpace As Boolean
    End Class

    Partial Public Class TELTANORDateTimePicker
        Public Property AssociateLabel As Object
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnUnEditable As Color
        Public Property DateOnError As TELTANOREnumerations.TELTANORDateOnErrorSpecs
        Public Property DateTimeFormat As TELTANOREnumerations.TELTANORDateTimeFormat
        Public Property HasAssociateLabel As Boolean
    End Class

    Partial Public Class TELTANORDateTimePicker2
        Public Property AssociateLabel As Object
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnUnEditable As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property DateOnError As TELTANOREnumerations.TELTANORDateOnErrorSpecs
        Public Property DateTimeFormat As TELTANOREnumerations.TELTANORDateTimeFormat
        Public Property HasAssociateLabel As Boolean
    End Class

    Partial Public Class TELTANORGridNET
        Public Property AllowAddNew As Boolean
        Public Property ChangeCellOnRightClick As Boolean
        Public Property ColumnType As TELTANORGridNET.GridColumnType
        Public Property GridBold As Boolean
        Public Property GrowingCombo As Boolean
        Public Property HeaderBold As Boolean
        Public Property ImportAllowFixedLengthFile As Boolean
        Public Property ImportAppendData As Boolean
        Public Property ImportBypassRowsWithDuplicateData As Boolean
        Public Property ImportColumns As Long
        Public Property ImportFileLocation As Object
        Public Property ImportFixedLengthFileFilter As String
        Public Property ImportFixedLengthFileFilterCol As Integer
        Public Property ImportMaximumRows As Integer
        Public Property ImportProcessEveryAcctLine As Boolean
        Public Property ImportRemoveHeader As Boolean
        Public Property ImportReturnFixedLengthFileRow As Boolean
        Public Property InterceptTabs As Boolean
        Public Property JustCalculateNoOfPages As Boolean
        Public Property Persistence As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean
        Public Property RowHeight As Integer
        Public Property SmartCombo As Boolean
        Public Property WordWrap As Boolean
    End Class

    Partial Public Class TELTANORMoneyTextBoxControl
        Public Property AllowNegativeNumbers As Boolean
        Public Property AutoCompleteCustomSource As Boolean
        Public Property AutoCompleteMode As Boolean
        Public Property AutoCompleteSource As Boolean
        Public Property BackColorOnFocus As Color
        Public Property BackColorOnUnEditable As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property CharacterCasing As Boolean
        Public Property DisplayCommas As Boolean
        Public Property DisplayZeroWhenEmpty As Boolean
        Public Property GridReturnUnformatted As Boolean
        Public Property HideSelection As Boolean
        Public Property Lines As Boolean
        Public Property ScrollBars As Boolean
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property StripTabsFromClipboardText As Boolean
        Public Property UnformattedLength As Short
        Public Property UnformattedValue As String
        Public Property WordWrap As Boolean
    End Class

    Partial Public Class TELTANORTextBox
        Public Property AllowNegativeNumbers As Boolean
        Public Property AssociateLabel As Object
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnFocus As Color
        Public Property BackColorOnUnEditable As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property ContentSpec As TELTANOREnumerations.TELTANORTextSpec
        Public Property EnforceLowerCase As Boolean
        Public Property EnforceNormalCase As Boolean
        Public Property EnforceUpperCase As Boolean
        Public Property HasAssociateLabel As Boolean
        Public Property MoneyPrecision As Integer
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property StripTabsFromClipboardText As Boolean
    End Class

    Partial Public Class TELTANORTextBoxList
        Public Property AllowNegativeNumbers As Boolean
        Public Property AssociateLabel As Object
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property AssociatePanel As Object
        Public Property BackColorOnFocus As Color
        Public Property BackColorOnUnEditable As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property ContentSpec As TELTANOREnumerations.TELTANORTextSpec
        Public Property DefaultTextValue As String
        Public Property DisplayOption As TELTANORTextBoxList.DisplayOptions
        Public Property DropDownHeader1 As String
        Public Property DropDownHeader2 As String
        Public Property DropDownItemHiColor As Color
        Public Property EnforceLowerCase As Boolean
        Public Property EnforceNormalCase As Boolean
        Public Property EnforceUpperCase As Boolean
        Public Property HasAssociateLabel As Boolean
        Public Property ListBackColor As Color
        Public Property ListHeightAuto As Boolean
        Public Property ListSize As Size
        Public Property MoneyPrecision As Integer
        Public Property OffsetLocation As Point
        Public Property ShowListOnFocus As Boolean
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property StripTabsFromClipboardText As Boolean
        Public Property ValidateCode As Boolean
    End Class

End Namespace
