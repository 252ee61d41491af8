Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SelfTestButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents NotesButton As System.Windows.Forms.Button
    Friend WithEvents ShowLogButton As System.Windows.Forms.Button
    Friend WithEvents ShowMnemonicsButton As System.Windows.Forms.Button
    Friend WithEvents ShowWorkingButton As System.Windows.Forms.Button
    Friend WithEvents ShowTrueAnswerButton As System.Windows.Forms.Button
    Friend WithEvents GetRandomDateButton As System.Windows.Forms.Button
    Friend WithEvents SaveOptionsButton As System.Windows.Forms.Button
    Friend WithEvents TheYearTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GregorianCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CenturyContainsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents JulianCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TheYearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentCenturyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CenturyContainsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThisYearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NextYearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LastYearCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAnswerButton As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MaxGregorianYearTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxLogFilesTextbox As System.Windows.Forms.TextBox
    Friend WithEvents MaxLogFilesLabel As System.Windows.Forms.Label
    Friend WithEvents CalculationTitleLabel As System.Windows.Forms.Label
    Friend WithEvents AddItToAnchorLabel As System.Windows.Forms.Label
    Friend WithEvents DoomsdayDefinitionLabel As System.Windows.Forms.Label
    Friend WithEvents AnchorCommentLabel As System.Windows.Forms.Label
    Friend WithEvents AnchorLabelB As System.Windows.Forms.Label
    Friend WithEvents OrLabel As System.Windows.Forms.Label
    Friend WithEvents RevisedJulianLabel As System.Windows.Forms.Label
    Friend WithEvents CalendarTitleLabel As System.Windows.Forms.Label
    Friend WithEvents AnchorLabelA As System.Windows.Forms.Label
    Friend WithEvents MnemonicLabel As System.Windows.Forms.Label
    Friend WithEvents InMonthLabel As System.Windows.Forms.Label
    Friend WithEvents AnchorDayLabel As System.Windows.Forms.Label
    Friend WithEvents RemainderAddedWeekdayLabel As System.Windows.Forms.Label
    Friend WithEvents TwelvesAddedWeekdayLabel As System.Windows.Forms.Label
    Friend WithEvents DoomsdayDateLabel As System.Windows.Forms.Label
    Friend WithEvents MissingDatesLabel As System.Windows.Forms.Label
    Friend WithEvents DoomsdayLabel As System.Windows.Forms.Label

End Class
