' Picks random quiz dates, works out their weekdays, and then shows the Doomsday-method steps used
' to check a user's answer. The Date… functions each pick a random day number in a range and pass
' it to AddDaysToDateYMDA. That function turns a start date plus a day count into a
' weekday-labelled date string and leaves the result in the shared questYear, questMonth,
' questDayOfMonth and questWeekday fields. CheckYourAnswer reads those fields, repeats the weekday
' calculation step by step on the form, and treats any disagreement with questWeekday as an
' internal error. The shared daysInMonths array is changed for leap years and the September 1752
' gap, then reset to 28 and 30.
Option Explicit On
Option Infer Off
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub CheckForZeroOptions_Change(sender As Object, e As EventArgs) Handles GregorianCheckBox.CheckedChanged,
        CenturyContainsTextBox.TextChanged, JulianCheckBox.CheckedChanged, TheYearCheckBox.CheckedChanged,
        CurrentCenturyCheckBox.CheckedChanged, CenturyContainsCheckBox.CheckedChanged, ThisYearCheckBox.CheckedChanged,
        NextYearCheckBox.CheckedChanged, LastYearCheckBox.CheckedChanged, MaxGregorianYearTextBox.TextChanged,
        MaxLogFilesTextbox.TextChanged, JulianGregorianLinkCheckBox.CheckedChanged
        ' Handles every option control; the justStarting and CheckForZeroOptionsRunning flags stop
        ' it from acting while the form loads or from re-entering itself while it runs.
        If Not justStarting And Not CheckForZeroOptionsRunning Then
            CheckForZeroOptionsRunning = True
            ' Only the eight date-range checkboxes count here; JulianGregorianLinkCheckBox and the
            ' text boxes still reach this handler but only mark the options as unsaved.
            If ThisYearCheckBox.Checked Or LastYearCheckBox.Checked Or NextYearCheckBox.Checked Or TheYearCheckBox.Checked Or
                JulianCheckBox.Checked Or GregorianCheckBox.Checked Or
                CurrentCenturyCheckBox.Checked Or CenturyContainsCheckBox.Checked Then
                OptionsGroupBox.Text = "Choose options to be included in random date selection"
                OptionsGroupBox.ForeColor = Color.Black
            Else
                OptionsGroupBox.Text = "When no options are chosen, saved options will be used"
                OptionsGroupBox.ForeColor = Color.Red
            End If
            ' Any change to a handled control marks the options unsaved and re-enables the save
            ' button, whether or not a box is now ticked.
            optionsSavedGbl = False
            SaveOptionsButton.Enabled = True
            SaveOptionsButton.Text = "Save options"
            CheckForZeroOptionsRunning = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps TheList sorted ascending from index 1 up and leaves it unchanged when CurVal is
    ''' already present. Example: with 3 and 7 at indexes 1 and 2, CurVal 5 meets 7 at i = 2; the
    ''' array grows to index 3, 7 moves to 3, 3 is copied onto 2 and then overwritten by 5, giving
    ''' 3, 5, 7.
    ''' </summary>
    Private Sub InsertIntoList(ByVal CurVal As Integer, ByRef TheList() As Short)
        'If CurVal comes after list items, insert it into the list in the correct sequence position.
        Dim i As Integer
        For i = 1 To UBound(TheList)
            If TheList(i) = CurVal Then Exit Sub
            If TheList(i) > CurVal Then
                'new item belongs in middle of list
                ReDim Preserve TheList(UBound(TheList) + 1)
                ' Shifting from the top down copies each element before it is overwritten; the
                ' last pass, at j = i, duplicates the previous element into slot i, which CurVal
                ' then replaces.
                For j As Integer = UBound(TheList) To i Step -1
                    TheList(j) = TheList(j - 1)
                Next
                TheList(i) = CurVal
                Exit For
            End If
        Next
        ' Appends only when CurVal exceeds the current last element; after a middle insertion the
        ' last element is larger, so nothing is added twice. With only index 0 present, the loop
        ' is skipped and this comparison against TheList(0) decides alone.
        If CurVal > TheList(UBound(TheList)) Then
            ReDim Preserve TheList(UBound(TheList) + 1)
            TheList(UBound(TheList)) = CurVal
        End If
        Exit Sub
    End Sub
    Private Function DateFromCenturyContainingYear() As String
        '' Gets a random date from a random year in the chosen century-containing range
        Dim firstDay, daysInCentury, CenturyContainsInteger, centuryInInteger As Integer
        firstDay = 1 'always 1st January for the first year in a century
        ' "1 BC" is the label used for year 0, so it maps to century 0, years 0 to 99.
        If CenturyContainsTextBox.Text = "1 BC" Then
            CenturyContainsInteger = 0
        Else
            CenturyContainsInteger = CInt(CenturyContainsTextBox.Text)
        End If
        ' Integer division drops the year to its century start, e.g. 1750 gives 1700.
        centuryInInteger = (CenturyContainsInteger \ 100) * 100
        ' Centuries from 1800 use Gregorian leap rules and those before 1700 use Julian rules; the
        ' 1700s count Julian leaps but drop the 11 days skipped in September 1752.
        If CenturyContainsInteger > 1799 Then
            daysInCentury = 36500 + GregorianLeaps(centuryInInteger, centuryInInteger + 99)
        ElseIf CenturyContainsInteger < 1700 Then
            daysInCentury = 36500 + JulianLeaps(centuryInInteger, centuryInInteger + 99)
        Else
            daysInCentury = 36500 + JulianLeaps(centuryInInteger, centuryInInteger + 99) - 11
        End If
        ' Random.Next excludes its upper bound, so day numbers run from 1 through daysInCentury
        ' inclusive. Day 1 becomes 1 January of the century because one less is added.
        questDayNumber = rand.Next(firstDay, daysInCentury + 1)
        DateFromCenturyContainingYear = AddDaysToDateYMDA(centuryInInteger, "jan", 1, questDayNumber - 1) 'convert day number in chosen century to YMDA date
    End Function
    '***************************************************
    Private Function DateFromCurrentCentury() As String
        '' Gets a random date from a random year in the current century
        Dim firstDay, daysInCentury, yearNumber As Integer
        firstDay = 1 ' 1 Jan the first date in a century
        yearNumber = DateAndTime.Now.Year
        ' Unlike the century-containing choice, the current century is always counted with
        ' Gregorian leap years.
        daysInCentury = 36500 + GregorianLeaps((yearNumber \ 100) * 100, (yearNumber \ 100) * 100 + 99)
        questDayNumber = rand.Next(firstDay, daysInCentury + 1)
        DateFromCurrentCentury = AddDaysToDateYMDA((yearNumber \ 100) * 100, "jan", 1, questDayNumber - 1)
    End Function '*******************************************************
    ''' <summary>
    ''' Maps the two calendar checkboxes to a range of continuous day numbers counted from 1 January
    ''' 1 BC, where day 640164 directly follows day 640163 across the September 1752 gap. With only
    ''' Julian ticked the range is 1 to 640163; with only Gregorian it is 640164 to the end year;
    ''' with both it runs from 1 to the end year.
    ''' </summary>
    Private Function DateFromLinkedCalendars() As String
        Dim firstDay, lastDay As Integer
        If JulianCheckBox.Checked Then
            firstDay = 1 '1 January 1 BC
            lastDay = 640163 '2 Sep 1752, the last Julian date
        Else
            firstDay = 640164 '14 Sep 1752 and subsequent days in Gregorian calendar
        End If
        If GregorianCheckBox.Checked Then
            Dim endYear As Integer
            If MaxGregorianYearTextBox.Text = "" OrElse CInt(MaxGregorianYearTextBox.Text) < 1752 Then
                MessageBox.Show("An internal error occurred with Gregorian end year outside range." &
                                vbCrLf & "Program should not try to choose a date in this erroneous category." &
                                vbCrLf & "Program will try to continue with the year 1752.")
                endYear = 1752
            Else
                endYear = CInt(MaxGregorianYearTextBox.Text)
            End If
            ' 640272 is the day number at the end of 1752. Later end years add 365 for each year
            ' from 1753 through endYear plus GregorianLeaps for that span, e.g. endYear 1800 adds
            ' 48 × 365 = 17520 plus GregorianLeaps(1753, 1800).
            If endYear = 1752 Then
                lastDay = 640272
            Else
                lastDay = 640272 + GregorianLeaps(1753, endYear) + (endYear - 1753 + 1) * 365
            End If
        End If
        questDayNumber = rand.Next(firstDay, lastDay + 1)
        ' Starting from day 0 of January in year 0 means day number n lands on the nth day of the
        ' count, so 1 gives 1 January 0000.
        Return AddDaysToDateYMDA(0, "jan", 0, questDayNumber)
    End Function
    ''' <summary>
    ''' Returns 0 to 6 from a Doomsday-style sum: the century anchor, the year within the century
    ''' plus its leap years, a correction measuring from the last day of February, and the day of
    ''' the year.
    ''' </summary>
    Public Function GetWeekDayFromDateYMD(theYear As Integer, theMonthStr As String, theDayOfMonth As Integer) As Integer
        ' Each entry in the lookup string is four characters after a four-character dummy, so
        ' ".mar" found at index 12 gives 12 \ 4 = 3; an unknown name gives -1 \ 4 = 0.
        Dim theMonthNumber As Integer = (".xxx.jan.feb.mar.apr.may.jun.jul.aug.sep.oct.nov.dec".IndexOf("." & LCase(Mid(theMonthStr, 1, 3))) \ 4)
        daysInMonths(2) = 28
        daysInMonths(9) = 30
        If LeapYear(theYear) Then
            daysInMonths(2) = 29
            ' A leap 1752 gets a 19-day September because 3 to 13 September were skipped.
            If theYear = 1752 Then daysInMonths(9) = 19
        End If
        Dim currDayInYear As Integer = theDayOfMonth
        For im As Integer = 1 To theMonthNumber - 1
            currDayInYear += daysInMonths(im)
        Next
        Dim weekdayNumber As Integer
        If theYear = 1752 Then
            ' Dates from 14 September 1752 lose the 11 skipped days so the day count stays
            ' continuous.
            If theMonthNumber = 9 AndAlso theDayOfMonth >= 14 Then
                currDayInYear -= 11
            End If
            ' 1752 uses a fixed offset on the continuous day count; e.g. 14 September gives 244
            ' days for January to August, plus 14, minus 11, so (2 + 247) Mod 7 = 4.
            weekdayNumber = (2 + currDayInYear) Mod 7
        Else
            ' Packing the date as one yyyymmdd integer makes the calendar switch a single
            ' comparison: earlier dates use the Julian anchor (21 - century) Mod 7, later ones the
            ' Gregorian 2, 0, 5, 3 cycle by century Mod 4.
            If ((theYear * 10000 + theMonthNumber * 100 + theDayOfMonth) < 17520914) Then
                weekdayNumber = (21 - theYear \ 100) Mod 7
            Else
                weekdayNumber = ((((theYear \ 100) Mod 4) * 5) + 2) Mod 7
            End If
            ' Year Mod 100 plus its quarter equals, modulo 7, the twelves, remainder and
            ' remainder-leap-year steps shown in CheckYourAnswer, since 12 + 3 = 15 leaves 1.
            weekdayNumber += theYear Mod 100 + (theYear Mod 100) \ 4
            ' The last day of February is day 59, or day 60 in a leap year. Since -59 and -60 are
            ' congruent to 4 and 3 mod 7, adding the day of the year then measures from that
            ' Doomsday. Example: 1 January 2000 gives 2 + 0 + 3 + 1 = 6.
            weekdayNumber += If(LeapYear(theYear), 3, 4)
            weekdayNumber += currDayInYear
            weekdayNumber = weekdayNumber Mod 7
        End If
        ' Restores the shared month lengths so the next caller starts from common-year values.
        daysInMonths(2) = 28
        daysInMonths(9) = 30
        Return weekdayNumber
    End Function '*******************************************************
    ''' <summary>
    ''' Converts the start date to a day of its year, adds the count, rolls whole years off, then
    ''' splits the rest into months. The result goes into questYear, questMonth, questDayOfMonth and
    ''' questWeekday and is returned as "weekday day month yyyy".
    ''' </summary>
    Public Function AddDaysToDateYMDA(startYear As Integer, startMonth As String, startDay As Integer, _
        startDaysToAdd As Integer) As String
        ''As well as giving weekday it also gives requested YMDA date as y&m&d&
        Dim remainingDays As Int32
        If Len(startYear) <> 4 Then
            MsgBox("startYear is a four-digit string")
            Diagnostics.Debugger.Break() ' stop here if error occurs
        End If
        questYear = startYear
        questMonth = ".xxx.jan.feb.mar.apr.may.jun.jul.aug.sep.oct.nov.dec".IndexOf("." & LCase(Mid(startMonth, 1, 3))) \ 4
        questDayOfMonth = startDay
        remainingDays = startDaysToAdd
        daysInMonths(2) = 28 'reset February again
        daysInMonths(9) = 30
        If LeapYear(questYear) Then
            daysInMonths(2) = 29
            If questYear = 1752 Then
                daysInMonths(9) = 19
            End If
        End If
        ' The start month and day are added on top of startDaysToAdd, which was already loaded, so
        ' both amounts accumulate in one count.
        For m As Integer = 1 To questMonth - 1
            remainingDays += daysInMonths(m)
        Next
        ' A September 1752 start from the 14th is pulled back 11 days to match the 19-day month
        ' set above.
        If questYear = 1752 AndAlso questMonth = 9 AndAlso startDay >= 14 Then
            remainingDays -= 11
        End If
        remainingDays += questDayOfMonth
        questMonth = 0
        Dim daysInYear As Integer
        If LeapYear(questYear) Then
            daysInYear = 366
            If questYear = 1752 Then
                ' A leap 1752 has 366 minus 11 = 355 days.
                daysInYear = 355
            End If
        Else
            daysInYear = 365
        End If
        ' Whole years are removed only while the count exceeds the year length, so a count equal
        ' to the year length stays as 31 December. Example: start 1 January 2000 with 366 added
        ' gives 367, which exceeds 366, leaving day 1 of 2001.
        Do While remainingDays > daysInYear
            questYear += 1
            remainingDays -= daysInYear
            If LeapYear(questYear) Then
                daysInYear = 366
                If questYear = 1752 Then daysInYear = 355
            Else
                daysInYear = 365
            End If
        Loop
        ' Month lengths are recomputed for the year the loop ended on, which may differ from the
        ' start year.
        daysInMonths(2) = 28 'reset February again
        daysInMonths(9) = 30
        If LeapYear(questYear) Then
            daysInMonths(2) = 29
            If questYear = 1752 Then
                daysInMonths(9) = 19
            End If
        End If
        ' If the count outlasts January to November, the last pass has already set December with
        ' the leftover days.
        For m As Integer = 1 To 11
            If remainingDays > daysInMonths(m) Then
                remainingDays -= daysInMonths(m)
                questMonth = m + 1
                questDayOfMonth = remainingDays
            Else
                questMonth = m
                questDayOfMonth = remainingDays
                Exit For
            End If
        Next
        ' Converts the compressed September 1752 back to calendar days, so day 3 of the count
        ' reads as 14 September.
        If questYear = 1752 AndAlso questMonth = 9 AndAlso questDayOfMonth > 2 Then
            questDayOfMonth += 11
        End If
        ' GetWeekDayFromDateYMD sets its own month lengths; this reset leaves the shared array at
        ' common-year values for later callers.
        daysInMonths(2) = 28 'reset February again
        daysInMonths(9) = 30
        questWeekday = GetWeekDayFromDateYMD(questYear, monthNames(questMonth), questDayOfMonth)
        AddDaysToDateYMDA = TheWeekdays(questWeekday) & " " & questDayOfMonth & " " & monthNames(questMonth) & " " & String.Format("{0:D4}", questYear)
    End Function
    ''' <summary>
    ''' Rebuilds the Doomsday worked solution for the current quest date on the form, checks it
    ''' against questWeekday, and grades the user's answer. The CheckYourAnswerRunning flag stops
    ''' nested calls, such as from events raised while DoEvents runs.
    ''' </summary>
    Private Sub CheckYourAnswer()
        If CheckYourAnswerRunning = True Then Exit Sub
        CheckYourAnswerRunning = True
        CompleteUserAnswer()
        MissingDatesLabel.Visible = False 'and visible true if 1752 is chosen a month with missing dates
        RevisedJulianLabel.Visible = False
        AddTwelvesTextBox.Text = ""
        FinalWeekdayTextBox.Text = ""
        AnchorTextBox.Text = ""
        LeapYearsInRemainderTextBox.Text = ""
        AddRemainderTextBox.Text = ""
        Width = CheckWidth
        Height = CheckHeight
        FinalWeekdayTextBox.ForeColor = Color.Black
        FinalWeekdayTextBox.Text = ""
        ' Years 0 to 99 have century 0, which the form presents as 1 BC.
        If questYear \ 100 = 0 Then
            AnchorCommentLabel.Text = "The anchor day is the last weekday of February in the year 1 BC. (28 February ""0000"")."
        Else
            AnchorCommentLabel.Text = "The anchor day is the last weekday of February in the first year of the century (February " & CStr((questYear \ 100) * 100) & ")."
        End If
        DoomsdayDefinitionLabel.Text = "Doomsday is the last weekday of February in the year of the given date (February " & String.Format("{0:D4}", questYear) & ")."
        ' first see if YEAR has anchor day in anchor table
        Dim anchor As Integer
        ' Uses the same yyyymmdd cutover as GetWeekDayFromDateYMD, so the anchor shown matches the
        ' calendar used for questWeekday.
        If questYear * 10000 + questMonth * 100 + questDayOfMonth >= 17520914 Then
            CalendarTitleLabel.Text = "Gregorian calendar"
            ' Century Mod 4 picks one digit of 2, 0, 5, 3; for the 1900s, 19 Mod 4 + 1 = 4, giving
            ' 3.
            Dim index As Integer = (questYear \ 100) Mod 4 + 1
            anchor = CInt(Mid$("2053", index, 1))
            AnchorLabelA.Text = "(" & CStr(questYear \ 100) & "  mod 4) + 1 = " & CStr(index) & ", so the anchor day is "
            Select Case index
                Case 1
                    AnchorLabelA.Text &= "1St"
                Case 2
                    AnchorLabelA.Text &= "2nd"
                Case 3
                    AnchorLabelA.Text &= "3Rd"
                Case 4
                    AnchorLabelA.Text &= "4th"
            End Select
            AnchorLabelA.Text &= " of 2,0,5,3"
            AnchorLabelB.Text = "[(" & CStr(questYear \ 100) & " mod 4) x 5 + 2]  mod 7 = "
        Else
            CalendarTitleLabel.Text = "Julian calendar: "
            anchor = (21 - (questYear \ 100)) Mod 7
            AnchorLabelA.Text = "The anchor day is 7 - (" & CStr(questYear \ 100) & " mod 7)"
            AnchorLabelB.Text = "(21 - " & CStr(questYear \ 100) & ")  mod 7 = "
        End If
        Dim questDateText As String = CStr(questDayOfMonth) & " " & monthNames(questMonth) & " " & String.Format("{0:D4}", questYear)
        TwoDigitCenturyLabel.Text = questDateText & "   To find the anchor day, start with the century number, " & CStr(questYear \ 100) & ", as follows..."
        ' Labels in each row are placed right to left, each Left set from the control to its
        ' right, so text widths after each change decide the layout.
        TwoDigitCenturyLabel.Left = CalendarTitleLabel.Right
        AnchorTextBox.Text = CStr(anchor)
        AnchorLabelB.Left = AnchorTextBox.Left - AnchorLabelB.Width
        OrLabel.Left = AnchorLabelB.Left - OrLabel.Width
        AnchorLabelA.Left = OrLabel.Left - AnchorLabelA.Width
        AnchorDayLabel.Text = TheWeekdays(anchor)
        ' Processes pending window messages, such as repaints, before the remaining rows are
        ' filled.
        Application.DoEvents()
        Dim YearMod100 As Integer = questYear Mod 100
        ' Each twelve years move the weekday on by one, because they contain three leap days.
        Dim twelves As Integer = (YearMod100) \ 12
        Dim remainder As Integer = YearMod100 Mod 12
        Dim centuryNumberLbl As String = String.Format("{0:D2}", questYear \ 100) & "00"
        If centuryNumberLbl = "0000" Then
            centuryNumberLbl &= " (1 BC)"
        End If

        TwelvesLabel.Text = "Add 1 for every twelve years from " & centuryNumberLbl & " to " & String.Format("{0:D4}", questYear) & " = " & CStr(YearMod100) & " \ 12 ="
        AddTwelvesTextBox.Text = CStr(twelves)
        AddItToAnchorLabel.Text = "Add it to " & TheWeekdays(anchor) & "."
        TwelvesAddedWeekdayLabel.Text = TheWeekdays((anchor + twelves) Mod 7)
        AddItToAnchorLabel.Left = TwelvesAddedWeekdayLabel.Left - AddItToAnchorLabel.Width
        AddTwelvesTextBox.Left = AddItToAnchorLabel.Left - AddTwelvesTextBox.Width
        TwelvesLabel.Left = AddTwelvesTextBox.Left - TwelvesLabel.Width
        YearsRemainderLabel.Text = "Add 1 for each year of the remainder, (" & CStr(YearMod100) & " - (" & twelves & " x12)) mod 7 = " & CStr(remainder) & " mod 7 = "
        AddRemainderTextBox.Text = CStr(remainder Mod 7)
        AddToAnchorAndTwelvesLabel.Text = "Add it to " & TheWeekdays((anchor + twelves) Mod 7) & "."
        RemainderAddedWeekdayLabel.Text = TheWeekdays((anchor + twelves + remainder) Mod 7)
        AddToAnchorAndTwelvesLabel.Left = RemainderAddedWeekdayLabel.Left - AddToAnchorAndTwelvesLabel.Width
        AddRemainderTextBox.Left = AddToAnchorAndTwelvesLabel.Left - AddRemainderTextBox.Width
        YearsRemainderLabel.Left = AddRemainderTextBox.Left - YearsRemainderLabel.Width
        'leap year data
        Dim extraLeaps As Integer = remainder \ 4 'add 1 for extra leap year
        GetDoomsdayLabel.Text = "Add 1 for each leap year in the remainder, (remainder \ 4) = (" & CStr(remainder) & " \ 4) = "
        LeapYearsInRemainderTextBox.Text = CStr(extraLeaps)
        AddToAnchorTwelvesAndRemLabel.Text = "Add it to " & TheWeekdays((anchor + twelves + remainder) Mod 7) & "."
        DoomsdayWeekdayLabel.Text = TheWeekdays((anchor + twelves + remainder + extraLeaps) Mod 7)
        DoomsdayLabel.Text = TheWeekdays((anchor + twelves + remainder + extraLeaps) Mod 7)
        AddToAnchorTwelvesAndRemLabel.Left = DoomsdayWeekdayLabel.Left - AddToAnchorTwelvesAndRemLabel.Width
        LeapYearsInRemainderTextBox.Left = AddToAnchorTwelvesAndRemLabel.Left - LeapYearsInRemainderTextBox.Width
        GetDoomsdayLabel.Left = LeapYearsInRemainderTextBox.Left - GetDoomsdayLabel.Width
        ' Month 2 is tested before the even-month rule, so only April to December reach that rule.
        If questMonth = 1 Then
            MnemonicLabel.Text = "January's mnemonic: silly enough - on 3, leap 4-ward - 3rd, and 4th in a leap year."
        ElseIf questMonth = 2 Then
            MnemonicLabel.Text = "February's mnemonic: the last day of February, the 28th, or 29th in a leap year."
        ElseIf questMonth = 3 Then
            MnemonicLabel.Text = "March's mnemonic: the 7th March is one week after the end of February."
        ElseIf questMonth Mod 2 = 0 Then
            MnemonicLabel.Text = monthNames(questMonth) & "'s mnemonic: even months after February: date equals the month, " & CStr(questMonth) & "th of the " & CStr(questMonth) & "th - " & CStr(questMonth) & "th " & monthNames(questMonth) & "."
        ElseIf questMonth = 5 Then
            MnemonicLabel.Text = "May's mnemonic: think of working 9 to 5 - 9th of the 5th month, 9th May. "
        ElseIf questMonth = 9 Then
            MnemonicLabel.Text = "September's mnemonic: think of working 9 to 5 - 5th of the 9th month, 5th September."
        ElseIf questMonth = 7 Then
            MnemonicLabel.Text = "July's mnemonic: seven and eleven sound similar: 11th of the 7th month, 11th July."
        ElseIf questMonth = 11 Then
            MnemonicLabel.Text = "November's mnemonic: eleven and seven sound similar: 7th of the 11th month, 7th November."
        End If
        MnemonicLabel.Left = MnemonicLabelInitRight - MnemonicLabel.Width
        ' In leap years, January's and February's Doomsday dates move to the 4th and 29th for this
        ' check. They are set back to 3 and 28 further down, so the next check starts from
        ' common-year values.
        If LeapYear(questYear) Then
            DoomsdayList(1) = 4
            DoomsdayList(2) = 29
        End If
        DoomsdayDateLabel.Text = CStr(DoomsdayList(questMonth)) & " " & monthNames(questMonth) & " " &
            String.Format("{0:D4}", questYear) & "."
        DoomsdayDateLabel.Left = DoomsdayLabel.Left - DoomsdayDateLabel.Width
        InMonthLabel.Left = DoomsdayDateLabel.Left - InMonthLabel.Width
        Dim doomsdayWeekday As Integer = (anchor + twelves + remainder + extraLeaps) Mod 7
        DoomsdayDateText = CStr(DoomsdayList(questMonth))
        ' The 28 keeps the sum non-negative, since Visual Basic Mod keeps the sign of the
        ' dividend. Example: 10 February 2023 has anchor 2, twelves 1, remainder 11 and 2 leap
        ' years, so Doomsday is 16 Mod 7 = 2 and the weekday is (2 + 10 - 28 + 28) Mod 7 = 5.
        Dim requiredWeekday As Integer = (doomsdayWeekday + questDayOfMonth - DoomsdayList(questMonth) + 28) Mod 7
        DoomsdayToFinalLabel.Text = "From Doomsday to the required weekday is by inspection, or numerically, using weekday numbers 0 to 6." & vbCrLf &
            "That is, (weekday of Doomsday + required date - date of Doomsday + 28)  mod 7 = required weekday." & vbCrLf &
            "(Add 28, or any multiple of 7, to keep the numbers positive.)"
        ' The formula shown includes the 28 only when the sum would otherwise be negative.
        If doomsdayWeekday + questDayOfMonth < DoomsdayList(questMonth) Then
            DateOfDoomsdayLabel.Text = "(" & CStr(doomsdayWeekday) & " + " & CStr(questDayOfMonth) & " - " &
                CStr(DoomsdayList(questMonth)) & " + 28)  mod 7 = " & CStr(requiredWeekday) & ")."
        Else
            DateOfDoomsdayLabel.Text = "(" & CStr(doomsdayWeekday) & " + " & CStr(questDayOfMonth) & " - " &
                CStr(DoomsdayList(questMonth)) & ")  mod 7 = " & CStr(requiredWeekday) & ")."
        End If
        ReqWeekdayLabel.Text = TheWeekdays(requiredWeekday)
        DateOfDoomsdayLabel.Left = DoomsdayWeekdayLabel.Left - DateOfDoomsdayLabel.Width
        DoomsdayList(1) = 3
        DoomsdayList(2) = 28
        ' The step-by-step result must match the weekday found when the date was made; any
        ' mismatch ends the program.
        If requiredWeekday <> questWeekday Then
            MessageBox.Show("An internal error occurred." & vbCrLf & "Program will exit.")
            End
        End If
        FinalWeekdayTextBox.Text = TheWeekdays(requiredWeekday)
        FinalLabel.Text = "The weekday of " & questDayOfMonth & " " & MonthName(questMonth) & " " & String.Format("{0:D4}", questYear) & " is a "
        FinalLabel.Left = FinalLabelInitRight - FinalLabel.Width
        ' Grading compares only the first three letters, ignoring case and leading spaces, so
        ' "thu" and "Thursday" both match.
        If LCase(Mid(FinalWeekdayTextBox.Text, 1, 3)) = LCase(Mid(LTrim(UserAnswerTextBox.Text), 1, 3)) Then
            CorrectTextBox.Text = "Correct"
            CorrectTextBox.ForeColor = Color.Green
            FinalWeekdayTextBox.ForeColor = Color.Green
            UserAnswerTextBox.ForeColor = Color.Green
            DateTextBox.SelectionStart = 0
            DateTextBox.SelectionLength = DateTextBox.Text.Length
            DateTextBox.Select()
            DateTextBox.Focus()
        Else
            CorrectTextBox.Text = "Not correct"
            CorrectTextBox.ForeColor = Color.Red
            FinalWeekdayTextBox.ForeColor = Color.Red
            UserAnswerTextBox.ForeColor = Color.Red
            UserAnswerTextBox.Focus()
            UserAnswerTextBox.SelectAll()
        End If
        ' A log entry is written only when the date or the user's weekday differs from the
        ' previous check, so repeated checks of the same answer are logged once.
        If PreviousDate <> DateTextBox.Text OrElse UserWeekday <> PreviousUserWeekday Then
            WriteLog(setTestRunning)
            PreviousDate = DateTextBox.Text
        End If
        PreviousUserWeekday = UserWeekday
        CheckYourAnswerRunning = False
    End Sub
End Class
