Imports Doomsday5

''' <summary>The rules that the jobs rest on, and the faults seen in use.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Each text is put straight into the date box rather than typed key by key. An invalid date
    ''' must show "Invalid Date" at once, and with no weekday to check the case ends there. A valid
    ''' one is answered and then read back in its normal form: "1 jan 1 BC" becomes 1 January 0000,
    ''' "5 6 7" becomes 5 June 0007, and 29 February 1700 is accepted while 29 February 2023 is not.
    ''' </summary>
    <Theory>
    <InlineData("25 december 2026", "25 December 2026")>
    <InlineData("dec 25 2026", "25 December 2026")>
    <InlineData("3rd march 2020", "3 March 2020")>
    <InlineData("3r march 2020", "3 March 2020")>
    <InlineData("1 jan 1 BC", "1 January 0000")>
    <InlineData("1 jan 1 bc", "1 January 0000")>
    <InlineData("25-12-2026", "25 December 2026")>
    <InlineData("25\12\2026", "25 December 2026")>
    <InlineData("5 6 7", "5 June 0007")>
    <InlineData("29 2 2024", "29 February 2024")>
    <InlineData("29 2 1700", "29 February 1700")>
    <InlineData("1 2 3 2020", "Invalid Date")>
    <InlineData("31 4 2026", "Invalid Date")>
    <InlineData("29 2 2023", "Invalid Date")>
    <InlineData("3x march 2020", "Invalid Date")>
    <InlineData("12345678901 dec 2026", "Invalid Date")>
    <InlineData("12345678901st dec 2026", "Invalid Date")>
    Public Sub DatesAreReadInTheirFormats(typed As String, expected As String)
        Dim main = Window.Start()
        main.DateTextBox.Text = typed
        If expected = "Invalid Date" Then
            Assert.Equal(expected, main.CorrectTextBox.Text)
            Exit Sub
        End If
        ' "su" and Enter only submit an answer; whether it is right is not checked, only the label
        ' and the weekday shown.
        Window.Type(main.UserAnswerTextBox, "su" & vbCr)
        Assert.Equal("The weekday of " & expected & " is a ", main.FinalLabel.Text)
        ' The expected weekday comes from the framework's Julian and Gregorian calendars, not from
        ' the program.
        Assert.Equal(Window.TrueWeekday(expected), main.FinalWeekdayTextBox.Text)
    End Sub

    <Fact>
    Public Sub WeekdaysFollowEachCalendar()
        ' A bare Form1 is enough here, since only its calculations are called and the window is
        ' never shown.
        Dim main As New Form1
        For Each day In {"2 September 1752", "14 September 1752", "1 January 1000", "28 February 1800", "28 February 1900",
                         "29 February 2000", "28 February 2100"}
            Dim parts() As String = day.Split(" "c)
            ' The arguments go as year, month name, day, and the result is read as an index into
            ' DayNames, where 0 is Sunday.
            Dim weekday As Integer = main.GetWeekDayFromDateYMD(CInt(parts(2)), parts(1), CInt(parts(0)))
            Assert.Equal(Window.TrueWeekday(day), Globalization.CultureInfo.InvariantCulture.DateTimeFormat.DayNames(weekday))
        Next
        ' One day after 2 September 1752 is 14 September, so the eleven skipped days must not be
        ' counted.
        Assert.Equal("Thursday 14 September 1752", main.AddDaysToDateYMDA(1752, "sep", 2, 1))
        Assert.Equal("Friday 1 January 2027", main.AddDaysToDateYMDA(2026, "dec", 31, 1))
    End Sub

    <Fact>
    Public Sub ShiftedKeysAreTyped()
        Dim main = Window.Start()
        ' The capital D here and the F below are sent with the Shift flag set on the key.
        Window.Type(main.DateTextBox, "25 Dec 2026")
        Window.Type(main.UserAnswerTextBox, "Friday" & vbCr)
        Assert.Equal("Correct", main.CorrectTextBox.Text)
    End Sub

    <Fact>
    Public Sub ThirdSeparatorInARowIsDropped()
        Dim main = Window.Start()
        Window.Type(main.DateTextBox, "12--/5")
        Assert.Equal("12-/5", main.DateTextBox.Text)
        ' The caret is now placed inside the text, so the separator rule is tested where the key
        ' lands rather than at the end.
        main.DateTextBox.Text = "12/-5"
        main.DateTextBox.Select(2, 0)
        Window.Type(main.DateTextBox, "-")
        Assert.Equal("12--5", main.DateTextBox.Text)
    End Sub

    <Fact>
    Public Sub OptionsFileWithEveryBoxNoGivesTheDefaults()
        ' Each line reads "No" and a box name; the asserts expect this file to bring back the
        ' default ranges of this, last and next year.
        Dim main = Window.Start("No ThisYearCheckBox" & vbCrLf & "No LastYearCheckBox" & vbCrLf & "No JulianCheckBox" & vbCrLf)
        Assert.True(main.ThisYearCheckBox.Checked And main.LastYearCheckBox.Checked And main.NextYearCheckBox.Checked)
    End Sub

    <Fact>
    Public Sub CheckAnswerReadsTheDateAsItNowStands()
        Dim main = Window.Start()
        main.DateTextBox.Text = "25 12 2026"
        Window.Type(main.UserAnswerTextBox, "f")
        ' Pressing End after the answer checks that the click reads the date box at that moment.
        Window.Press(main.DateTextBox, Keys.End)
        main.CheckAnswerButton.PerformClick()
        Assert.Equal("Correct", main.CorrectTextBox.Text)

        main.DateTextBox.Text = "5 6 2020"
        main.DateTextBox.Text = "5 6"
        main.UserAnswerTextBox.Text = "fr"
        ' The click needs Timer1 to tick first, or the button would not take it.
        Window.WaitForTimer()
        main.CheckAnswerButton.PerformClick()
        ' This message is spelled "Invalid date", with a small d, unlike the parse result above.
        Assert.Equal("Invalid date", main.CorrectTextBox.Text)
    End Sub

    <Fact>
    Public Sub EmptyDrawLeavesNoDateToWork()
        Dim main = Window.Start()
        Window.Type(main.DateTextBox, "25/12/2026")
        main.ThisYearCheckBox.Checked = False
        main.LastYearCheckBox.Checked = False
        main.NextYearCheckBox.Checked = False
        ' With every year range off and Gregorian dates capped at 1700, the draw is expected to
        ' leave no date to work.
        main.MaxGregorianYearTextBox.Text = "1700"
        main.GregorianCheckBox.Checked = True
        main.GetRandomDateButton.PerformClick()
        main.ShowWorkingButton.PerformClick()
        main.ShowWorkingButton.PerformClick()
        Assert.Equal("Invalid date", main.CorrectTextBox.Text)
    End Sub

    <Fact>
    Public Sub DrawWithNoOptionAndNoOptionsFileTakesTheDefaults()
        Dim main = Window.Start()
        main.ThisYearCheckBox.Checked = False
        main.LastYearCheckBox.Checked = False
        main.NextYearCheckBox.Checked = False
        main.GetRandomDateButton.PerformClick()
        Assert.True(main.ThisYearCheckBox.Checked And main.LastYearCheckBox.Checked And main.NextYearCheckBox.Checked)
        ' Start was given no options file, so the draw falls back to the defaults; the last four
        ' characters of the date are the year.
        Assert.Contains(CInt(Right(main.DateTextBox.Text, 4)), {Now.Year - 1, Now.Year, Now.Year + 1})
    End Sub

    <Fact>
    Public Sub RandomDateFrom2800ShowsTheRevisedJulianNote()
        Dim main = Window.Start()
        main.TheYearTextBox.Text = "2850"
        main.TheYearCheckBox.Checked = True
        main.ThisYearCheckBox.Checked = False
        main.LastYearCheckBox.Checked = False
        main.NextYearCheckBox.Checked = False
        main.DateTextBox.Text = "1 1 2000"
        ' The note must be hidden before the draw, so that showing it is caused by the year 2850.
        Assert.False(main.RevisedJulianLabel.Visible)
        main.GetRandomDateButton.PerformClick()
        Assert.EndsWith("2850", main.DateTextBox.Text)
        Assert.True(main.RevisedJulianLabel.Visible)
    End Sub

    <Fact>
    Public Sub TodaysSecondLogIsTakenUpAgain()
        Dim secondLog As String = Window.TodaysLog.Replace(".log", " (2).log")
        ' Only the "(2)" log exists for today; the answer must be written to it, and no plain log
        ' may be created.
        Dim main = Window.Start(Nothing, {secondLog})
        Window.Type(main.DateTextBox, "25/12/2026")
        Window.Type(main.UserAnswerTextBox, "fr" & vbCr)
        Assert.Contains("25 December 2026", File.ReadAllText(Path.Combine(Window.LogFolder, secondLog)))
        Assert.False(File.Exists(Path.Combine(Window.LogFolder, Window.TodaysLog)))
    End Sub

End Class
