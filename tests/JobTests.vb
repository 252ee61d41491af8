Imports Doomsday5.My

''' <summary>One test for each job of the program, through the main window.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartTakesTheDefaultsOrTheOptionsFile()
        ' Started without an options file, the window is expected to check just the three
        ' relative-year boxes, set the maximum Gregorian year to 2799 and label the save button as
        ' already saved.
        Dim main = Window.Start()
        Assert.True(main.ThisYearCheckBox.Checked And main.LastYearCheckBox.Checked And main.NextYearCheckBox.Checked)
        Assert.False(main.TheYearCheckBox.Checked Or main.JulianCheckBox.Checked Or main.GregorianCheckBox.Checked)
        Assert.Equal("2799", main.MaxGregorianYearTextBox.Text)
        Assert.Equal("Options saved", main.SaveOptionsButton.Text)

        ' Tabs and runs of spaces are read as one space.
        main = Window.Start("Doomsday Options Initialisation" & vbCrLf & vbCrLf &
                            "No ThisYearCheckBox" & vbCrLf & "Yes" & vbTab & "TheYearCheckBox" & vbCrLf &
                            "Yes   GregorianCheckBox" & vbCrLf & "1800" & vbTab & " MaxGregorianYearTextBox" & vbCrLf &
                            "1066  TheYearTextBox" & vbCrLf & "25 Recent log files to keep" & vbCrLf)
        ' Each options-file line is a value and then a control name: "No" unchecks a box, "Yes"
        ' checks it, and a number fills a text box. LastYearCheckBox is not named, so it keeps its
        ' default of checked; the log-count line fills MaxLogFilesTextbox.
        Assert.False(main.ThisYearCheckBox.Checked)
        Assert.True(main.TheYearCheckBox.Checked And main.GregorianCheckBox.Checked And main.LastYearCheckBox.Checked)
        Assert.Equal("1800", main.MaxGregorianYearTextBox.Text)
        Assert.Equal("1066", main.TheYearTextBox.Text)
        Assert.Equal("25", main.MaxLogFilesTextbox.Text)
    End Sub

    <Fact>
    Public Sub TypedDateShowsItsNotes()
        Dim main = Window.Start()
        ' February 2026 has 28 days, so the 31st must be reported as invalid.
        Window.Type(main.DateTextBox, "31/2/2026")
        Assert.Equal("Invalid Date", main.CorrectTextBox.Text)
        ' In the British calendar change, 3 to 13 September 1752 were skipped, so the 5th must
        ' raise the missing-dates note.
        Window.TypeOver(main.DateTextBox, "5 sep 1752")
        Assert.True(main.MissingDatesLabel.Visible)
        ' 2800 is one past the default maximum Gregorian year of 2799, so the Revised Julian note
        ' must show and the answer box must go back to its placeholder.
        Window.TypeOver(main.DateTextBox, "1/1/2800")
        Assert.True(main.RevisedJulianLabel.Visible)
        Assert.Equal("Enter a weekday", main.UserAnswerTextBox.Text)

        ' The placeholder of an emptied box gives way to the next key, also after a check.
        main.DateTextBox.Text = ""
        ' Backspace on an already empty box, then a check with no answer, must not leave
        ' placeholder text that the next typed date would be appended to.
        Window.Press(main.DateTextBox, Keys.Back)
        main.CheckAnswerButton.PerformClick()
        Window.Type(main.DateTextBox, "25/12/2026")
        Assert.Equal("25/12/2026", main.DateTextBox.Text)
    End Sub

    <Theory>
    <InlineData("ThisYearCheckBox", "1 January {0}", "31 December {0}")>
    <InlineData("LastYearCheckBox", "1 January {1}", "31 December {1}")>
    <InlineData("NextYearCheckBox", "1 January {2}", "31 December {2}")>
    <InlineData("TheYearCheckBox", "1 January 1066", "31 December 1066")>
    <InlineData("JulianCheckBox", "1 January 0000", "2 September 1752")>
    <InlineData("GregorianCheckBox", "14 September 1752", "31 December 1800")>
    <InlineData("JulianGregorianLinkCheckBox", "1 January 0000", "31 December 1800")>
    <InlineData("CurrentCenturyCheckBox", "1 January {3}", "31 December {4}")>
    <InlineData("CenturyContainsCheckBox", "1 January 1600", "31 December 1699")>
    Public Sub RandomDateSpansItsOption(boxName As String, first As String, last As String)
        Dim main = Window.Start()
        main.TheYearTextBox.Text = "1066"
        main.CenturyContainsTextBox.Text = "1650"
        main.MaxGregorianYearTextBox.Text = "1800"
        ' `box.Name = boxName` is a comparison here, so exactly one checkbox in the group is
        ' checked, the one named by the test case.
        For Each box In main.OptionsGroupBox.Controls.OfType(Of CheckBox)()
            box.Checked = box.Name = boxName
        Next
        ' The link option is only tested with both calendars checked, which gives the joined span
        ' from 0000 to the maximum Gregorian year of 1800.
        If boxName = "JulianGregorianLinkCheckBox" Then
            main.JulianCheckBox.Checked = True
            main.GregorianCheckBox.Checked = True
        End If
        ' Integer division drops the last two digits: for 2026 this gives 2000, so the
        ' current-century case expects 1 January 2000 and 31 December 2099.
        Dim century As Integer = (Now.Year \ 100) * 100
        For Each highest In {False, True}
            ' The window's private field "rand" is replaced with an EdgeRandom, so each draw lands
            ' on the first date of the range and then on the last. This relies on main being a
            ' Doomsday5.Form1 instance.
            GetType(Doomsday5.Form1).GetField("rand", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, New EdgeRandom(highest))
            ' Each click is preceded by Window.WaitForTimer, as every repeated button click in
            ' these tests is.
            Window.WaitForTimer()
            main.GetRandomDateButton.PerformClick()
            ' The placeholders are {0} this year, {1} last year, {2} next year, {3} the century's
            ' first year and {4} its last. For "LastYearCheckBox" in 2026, the highest draw
            ' expects "31 December 2025".
            Dim expected As String = String.Format(If(highest, last, first), Now.Year, Now.Year - 1, Now.Year + 1, century, century + 99)
            Assert.Equal(expected, main.DateTextBox.Text)
            ' Answering with the weekday from Window.TrueWeekday makes the check pass only if the
            ' program computes both edge dates correctly, including year 0000 and the 1752 change.
            Window.Type(main.UserAnswerTextBox, Window.TrueWeekday(expected) & vbCr)
            Assert.Equal("Correct", main.CorrectTextBox.Text)
        Next
    End Sub

    <Fact>
    Public Sub AnswerIsCompletedAndChecked()
        Dim main = Window.Start()
        Window.Type(main.DateTextBox, "25/12/2026")
        ' 25 December 2026 is a Friday, so "fr" plus Enter is expected to be accepted as Friday.
        Window.Type(main.UserAnswerTextBox, "fr" & vbCr)
        Assert.Equal("Correct", main.CorrectTextBox.Text)
        Window.TypeOver(main.UserAnswerTextBox, "thursday" & vbCr)
        ' A full but lower-case name is capitalised before the answer is judged.
        Assert.Equal("Thursday", main.UserAnswerTextBox.Text)
        Assert.Equal("Not correct", main.CorrectTextBox.Text)
        ' A digit alone also becomes a weekday name: 5 gives Friday.
        Window.TypeOver(main.UserAnswerTextBox, "5")
        Assert.Equal("Friday", main.UserAnswerTextBox.Text)
        main.UserAnswerTextBox.Text = ""
        ' Enter on an empty answer box asks for a weekday rather than judging it.
        Window.Type(main.UserAnswerTextBox, vbCr)
        Assert.Equal("Enter a weekday", main.CorrectTextBox.Text)
    End Sub

    <Fact>
    Public Sub TrueAnswerAsksFirst()
        Dim main = Window.Start()
        Window.Type(main.DateTextBox, "25/12/2026")
        ' The answer is typed without Enter, so nothing has been checked before the true answer is
        ' requested.
        Window.Type(main.UserAnswerTextBox, "mo")
        ' The first click only asks for confirmation and leaves the result box empty; only a
        ' second click reveals the weekday.
        main.ShowTrueAnswerButton.PerformClick()
        Assert.Equal("Really show?", main.ShowTrueAnswerButton.Text)
        Assert.Equal("", main.CorrectTextBox.Text)
        Window.WaitForTimer()
        main.ShowTrueAnswerButton.PerformClick()
        Assert.Equal("Friday", main.CorrectTextBox.Text)
    End Sub

    ''' <summary>
    ''' Worked figures for the Gregorian case: the 2000 anchor is 2 (Tuesday); 26 holds 2 twelves,
    ''' remainder 2 and 0 leap years. 2+2+2+0 = 6, so 12 December 2026 is a Saturday, and the 25th,
    ''' 13 days later, is a Friday.
    ''' </summary>
    <Theory>
    <InlineData("25/12/2026", "Friday", "Gregorian calendar", "2", "2", "2", "0", "12 December 2026.", "December's", "(February 2000)")>
    <InlineData("14 oct 1066", "Saturday", "Julian calendar: ", "4", "5", "6", "1", "10 October 1066.", "October's", "(February 1000)")>
    Public Sub WorkingShowsEveryStep(typed As String, weekday As String, calendar As String, anchor As String, twelves As String,
                                     remainder As String, leaps As String, doomsdayDate As String, mnemonic As String, anchorYear As String)
        Dim main = Window.Start()
        Assert.Equal("Show mnemonics", main.ShowMnemonicsButton.Text)
        Assert.Equal("Mnemonics go here", main.MnemonicLabel.Text)
        ' The label's right edge is recorded so the test can require it to stay put after its text
        ' changes to the month's mnemonic.
        Dim mnemonicRight As Integer = main.MnemonicLabel.Right
        Window.Type(main.DateTextBox, typed)
        Window.Type(main.UserAnswerTextBox, weekday & vbCr)
        main.ShowWorkingButton.PerformClick()
        Assert.Equal(calendar, main.CalendarTitleLabel.Text)
        Assert.Contains(anchorYear, main.AnchorCommentLabel.Text)
        Assert.Equal({anchor, twelves, remainder, leaps}, {main.AnchorTextBox.Text, main.AddTwelvesTextBox.Text, main.AddRemainderTextBox.Text, main.LeapYearsInRemainderTextBox.Text})
        Assert.Equal(doomsdayDate, main.DoomsdayDateLabel.Text)
        Assert.StartsWith(mnemonic & " mnemonic", main.MnemonicLabel.Text)
        Assert.Equal(mnemonicRight, main.MnemonicLabel.Right)
        Assert.Equal(weekday, main.FinalWeekdayTextBox.Text)
        Assert.Contains("From Doomsday to the required weekday", main.DoomsdayToFinalLabel.Text)
        Assert.Contains("7 March", main.Label29.Text)
    End Sub

    <Fact>
    Public Sub MnemonicsAreShownAndHidden()
        Dim main = Window.Start()
        main.ShowMnemonicsButton.PerformClick()
        ' MyProject.Forms gives the default instance of MnemonicsForm, the one the button shows
        ' and hides.
        Assert.True(MyProject.Forms.MnemonicsForm.Visible)
        Assert.Contains("January", MyProject.Forms.MnemonicsForm.Label1.Text)
        Assert.Equal("Hide mnemonics", main.ShowMnemonicsButton.Text)
        Window.WaitForTimer()
        main.ShowMnemonicsButton.PerformClick()
        Assert.False(MyProject.Forms.MnemonicsForm.Visible)
        Assert.Equal("Show mnemonics", main.ShowMnemonicsButton.Text)
    End Sub

    <Fact>
    Public Sub NotesShowEachTopic()
        Dim main = Window.Start()
        main.NotesButton.PerformClick()
        Dim notes = MyProject.Forms.NotesForm
        Assert.True(notes.Visible)
        Assert.Equal("Hide notes", main.NotesButton.Text)
        ' Each pair is a topic button and the label it must reveal; a label under 100 characters
        ' counts as missing its text.
        For Each page In {(notes.GeneralButton, notes.GeneralLabel), (notes.RandomButton, notes.RandomDateLabel),
                          (notes.AnchorButton, notes.CenturyAnchorLabelG), (notes.SlippageButton, notes.SlippageLabel),
                          (notes.AlgorithmButton, notes.AlgorithmLabel), (notes.MnemonicsButton, notes.MnemonicsLabelB),
                          (notes.AnswerButton, notes.AnswerLabel), (notes.ReferencesButton, notes.Label12)}
            Window.WaitForTimer()
            page.Item1.PerformClick()
            Assert.True(page.Item2.Visible, page.Item2.Name)
            Assert.True(page.Item2.Text.Length > 100, page.Item2.Name)
        Next
        ' CenturyAnchorLabelJ has no button of its own in this list, so only its text length is
        ' checked.
        Assert.True(notes.CenturyAnchorLabelJ.Text.Length > 100)
        Assert.True(notes.Label02.Visible And notes.Label11.Visible)
        Assert.StartsWith("https://", notes.Label02.Text)
        main.NotesButton.PerformClick()
        Assert.False(notes.Visible)
    End Sub

    <Fact>
    Public Sub CheckedAnswersAreLogged()
        Dim main = Window.Start()
        ' Opening the log may go through the shell. Where no program can open it, the click
        ' throws, and only a Win32Exception is accepted.
        Dim shell As Exception = Record.Exception(Sub() main.ShowLogButton.PerformClick())
        If shell IsNot Nothing Then Assert.IsType(Of ComponentModel.Win32Exception)(shell)
        Dim logFile As String = Path.Combine(Window.LogFolder, Window.TodaysLog)
        ' Today's log must exist right after start, but with nothing in it until an answer is
        ' checked.
        Assert.Equal("", File.ReadAllText(logFile))
        Window.Type(main.DateTextBox, "25/12/2026")
        Window.Type(main.UserAnswerTextBox, "th" & vbCr)
        Dim lines() As String = File.ReadAllLines(logFile)
        Assert.StartsWith("  Time", lines(0))
        ' The fourth line holds the first entry: time, date as typed, date in full, the answer
        ' given, X for wrong, then the true weekday.
        Assert.Matches("^\d\d:\d\d:\d\d  25/12/2026 +25 December 2026 +Thursday +X +Friday", lines(3))
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndFollowTheirRules()
        Dim main = Window.Start()
        main.ThisYearCheckBox.Checked = False
        main.LastYearCheckBox.Checked = False
        main.NextYearCheckBox.Checked = False
        ' Unchecking every option swaps the group's caption for a notice that the saved options
        ' will be used.
        Assert.Equal("When no options are chosen, saved options will be used", main.OptionsGroupBox.Text)
        main.TheYearCheckBox.Checked = True
        Assert.Equal("Save options", main.SaveOptionsButton.Text)

        main.TheYearTextBox.Text = "1066"
        main.MaxGregorianYearTextBox.Text = "2000"
        ' A fifth digit is refused, so the year stays 1066.
        Window.Type(main.TheYearTextBox, "5")
        Assert.Equal("1066", main.TheYearTextBox.Text)
        ' The caret is placed after the fourth digit of the default value, the current year, and
        ' the extra digit must be refused there too.
        main.CenturyContainsTextBox.Select(4, 0)
        Window.Type(main.CenturyContainsTextBox, "5")
        Assert.Equal(Now.Year.ToString(), main.CenturyContainsTextBox.Text)
        main.TheYearTextBox.Text = "2800"
        Assert.True(main.RevisedJulianLabel.Visible)
        main.MaxLogFilesTextbox.Text = "100"
        Assert.Equal("That's a lot of files to keep!", main.MaxLogFilesLabel.Text)

        main.GregorianCheckBox.Checked = True
        main.MaxGregorianYearTextBox.Focus()
        ' A maximum Gregorian year below 1752, such as 170 mid-typing, is shown in red. It also
        ' unchecks the Gregorian option, and focus stays in the box so typing can go on.
        Window.TypeOver(main.MaxGregorianYearTextBox, "170")
        Assert.Equal(Drawing.Color.Red, main.MaxGregorianYearTextBox.ForeColor)
        Assert.False(main.GregorianCheckBox.Checked)
        Assert.True(main.MaxGregorianYearTextBox.Focused)
        Window.Type(main.MaxGregorianYearTextBox, "0")
        Assert.Equal("1700", main.MaxGregorianYearTextBox.Text)
        Window.TypeOver(main.MaxGregorianYearTextBox, "1800")
        ' Once the year is valid again (1800), the Gregorian option is checked again.
        Assert.True(main.GregorianCheckBox.Checked)

        main.TheYearTextBox.Text = "0044"
        ' A century year of 0 is expected to reload as "1 BC", while "0044" keeps its leading
        ' zeros.
        main.CenturyContainsTextBox.Text = "0"
        main.SaveOptionsButton.PerformClick()
        Assert.Equal("Options saved", main.SaveOptionsButton.Text)
        main = Window.Start(File.ReadAllText(Window.IniPath))
        Assert.Equal("0044", main.TheYearTextBox.Text)
        Assert.Equal("1 BC", main.CenturyContainsTextBox.Text)
        Assert.Equal("1800", main.MaxGregorianYearTextBox.Text)
        Assert.Equal("100", main.MaxLogFilesTextbox.Text)
        Assert.True(main.TheYearCheckBox.Checked And main.GregorianCheckBox.Checked)
        Assert.False(main.ThisYearCheckBox.Checked)

        ' An options file that cannot be written leaves an empty maximum year unsaved.
        File.Delete(Window.IniPath)
        ' A directory at the options path makes the save fail. It is removed before the
        ' assertions, so a failed assertion does not leave it behind for other tests.
        Directory.CreateDirectory(Window.IniPath)
        main.MaxGregorianYearTextBox.Text = ""
        Dim unwritten As Exception = Record.Exception(Sub() main.SaveOptionsButton.PerformClick())
        Directory.Delete(Window.IniPath)
        Assert.Null(unwritten)
        Assert.Equal("Save options", main.SaveOptionsButton.Text)
    End Sub

    <Fact>
    Public Sub CloseKeepsTheNewestLogs()
        ' Twelve log names, one for each of 1 to 12 January 2026.
        Dim logs = Enumerable.Range(1, 12).Select(Function(day) $"Doomsday 2026-01-{day:D2}.log").ToArray()
        ' Only names 2 to 12 are passed to Start, eleven files in all.
        Dim main = Window.Start(Nothing, logs.Skip(1).ToArray())
        For day = 1 To 11
            ' Each file gets a write time one day earlier than its name's date, so logs(1) is the
            ' oldest.
            File.SetLastWriteTime(Path.Combine(Window.LogFolder, logs(day)), New Date(2026, 1, day))
        Next
        main.MaxLogFilesTextbox.Text = "10"
        main.SaveOptionsButton.PerformClick()
        main.Close()
        ' With 10 kept, only logs(1), the oldest, is deleted on close.
        Assert.Equal(logs.Skip(2), Directory.GetFiles(Window.LogFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))

        ' An empty box keeps 10 too; the question on saving is answered No.
        main = Window.Start(Nothing, {logs(0)})
        ' logs(0) is dated a year earlier than the ten files written next, making it the oldest of
        ' eleven.
        File.SetLastWriteTime(Path.Combine(Window.LogFolder, logs(0)), New Date(2025, 1, 1))
        For Each logName In logs.Skip(2)
            File.WriteAllText(Path.Combine(Window.LogFolder, logName), "")
        Next
        main.MaxLogFilesTextbox.Text = ""
        main.Close()
        Assert.Equal(10, Directory.GetFiles(Window.LogFolder).Length)
        Assert.False(File.Exists(Path.Combine(Window.LogFolder, logs(0))))
    End Sub

End Class

''' <summary>Draws always the lowest, or always the highest, value it may.</summary>
Friend Class EdgeRandom
    Inherits Random

    Private ReadOnly highest As Boolean

    Friend Sub New(highest As Boolean)
        Me.highest = highest
    End Sub

    Public Overrides Function [Next](minValue As Integer, maxValue As Integer) As Integer
        ' Random.Next excludes maxValue, so maxValue - 1 is the highest value it could return. For
        ' example, Next(1, 366) gives 365 when highest is set and 1 otherwise.
        Return If(highest, maxValue - 1, minValue)
    End Function

    Public Overrides Function [Next](maxValue As Integer) As Integer
        ' The one-argument overload returns 0, the lowest value it can draw, whatever highest
        ' holds.
        Return 0
    End Function

End Class
