Imports Microsoft.VisualBasic.ControlChars

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*** Findings re calendar links ***********************************

    '1. The following are mutually exclusive: this year, last year, next year, the year.
    '2. This set of four is mutually exclusive with Julian/Gregorian link, which is in turn
    '    mutually exclusive with Julian AND Gregorian.
    '3. Current century, century containing and This year, last year, next year, the year
    '    are mutually exclusive, but the others above may overlap with current century or
    '    with century containing.
    '4. The only remaining mutually exclusive pair from the six
    '      Julian/Gregorian link, Julian AND Gregorian, Current century, Century containing
    '    They overlap everything else.

    '********************************************************************

    Private Sub CheckAnswerButton_Click(sender As Object, e As System.EventArgs) Handles CheckAnswerButton.Click
        ' DoNotReEnter, set here and cleared on the next Timer1 tick, makes the buttons ignore
        ' repeat clicks for timerInterval milliseconds.
        If DoNotReEnter Then
            UserAnswerTextBox.Focus()
            Exit Sub
        End If
        'Next statement is done here so that UserAnswerTextBox_KeyPress does not need to be run.
        Me.MaximumSize = New Size(InitWidth, InitHeight)
        Me.MinimumSize = Me.MaximumSize
        CheckAnswer()
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    Private Sub CheckAnswer()
        ShowTrueAnswerButton.Text = "Show true answer"
        ShowTrueAnswerButton.ForeColor = Color.Black
        ShowWorkingButton.Text = "Show working"
        ShowWorkingButton.ForeColor = Color.Black
        If Not PrelimDateScan() Then  'Sets validDateEnteredGbl.
            TidyInvalidDate()
            Exit Sub
        End If
        If Not PrelimAnswerScan() Then
            CorrectTextBox.Text = "Enter a weekday"
            CorrectTextBox.ForeColor = Color.Red
            UserAnswerTextBox.Select()
            Exit Sub
        End If
        ' The comparison is exact and case-sensitive, so it matches only an entry spelled and
        ' cased as TheWeekdays(questWeekday).
        resultGbl = ( UserAnswerTextBox.Text = TheWeekdays(questWeekday) )
        If resultGbl Then
            CorrectTextBox.Text = "Correct"
            CorrectTextBox.ForeColor = Color.Green
            FinalWeekdayTextBox.ForeColor = Color.Green
            UserAnswerTextBox.ForeColor = Color.Green
            ' After a correct answer the caret goes to the start of the date box, ready for a new
            ' date. After a wrong one the answer is selected so typing replaces it.
            DateTextBox.SelectionStart = 0     'Put cursor at start of Date box.
            DateTextBox.SelectionLength = 0
            DateTextBox.Focus()
        Else
            CorrectTextBox.Text = "Not correct"
            CorrectTextBox.ForeColor = Color.Red
            FinalWeekdayTextBox.ForeColor = Color.Red
            UserAnswerTextBox.ForeColor = Color.Red
            UserAnswerTextBox.Focus()
            UserAnswerTextBox.SelectAll()
        End If
        Me.MaximumSize = New Size(InitWidth, InitHeight)
        Me.MinimumSize = Me.MaximumSize
    End Sub

    Private Sub ShowWorking()
        ' From ShowWorkingButton_Click this runs before the button text is reset, so "Really
        ' show?" is still there for this test. Otherwise the working is shown only when the answer
        ' already matches, the true weekday is already on display, or setTestRunning is set.
        If UserAnswerTextBox.Text <> TheWeekdays(questWeekday) AndAlso
       CorrectTextBox.Text <> TheWeekdays(questWeekday) AndAlso
       ShowWorkingButton.Text <> "Really show?" AndAlso
          Not setTestRunning Then Exit Sub
        CheckYourAnswer()
        Me.MaximumSize = New Size(WorkWidth, WorkHeight)
        Me.MinimumSize = Me.MaximumSize
        DateTextBox.SelectionStart = 0     'Put cursor at start of Date box.
        DateTextBox.SelectionLength = 0
        DateTextBox.Focus()
    End Sub

    Private Sub ShowTrueAnswerButton_Click(sender As Object, e As System.EventArgs) Handles ShowTrueAnswerButton.Click
        If DoNotReEnter Then Exit Sub
        If Not PrelimDateScan() Then
            TidyInvalidDate()
            Exit Sub
        End If
        MissingDatesLabel.Visible = False
        RevisedJulianLabel.Visible = False
        ' A first click on a wrong or unchecked answer only arms the button as "Really show?". A
        ' later click, once Timer1 has cleared DoNotReEnter, shows the weekday. A correct answer
        ' or an already shown weekday skips this step.
        If CorrectTextBox.Text = "Correct" OrElse
           CorrectTextBox.Text = TheWeekdays(questWeekday) OrElse
           ShowTrueAnswerButton.Text = "Really show?" Then
            CorrectTextBox.Text = TheWeekdays(questWeekday)
            ShowTrueAnswerButton.Text = "Show true answer"
            ShowTrueAnswerButton.ForeColor = Color.Black
        Else
            ShowTrueAnswerButton.Text = "Really show?"
            ShowTrueAnswerButton.ForeColor = Color.Red
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
        End If
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' KeyPress fires before TextChanged, so DelFlag is set for the TextChanged the same key
    ''' causes. A Backspace then skips auto-completion so letters can be deleted.
    ''' </summary>
    Private Sub UserAnswerTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles UserAnswerTextBox.KeyPress
        ShowTrueAnswerButton.Text = "Show true answer"
        ShowTrueAnswerButton.ForeColor = Color.Black
        ShowWorkingButton.Text = "Show working"
        ShowWorkingButton.ForeColor = Color.Black
        If CStr(e.KeyChar) = CR Then
            If Not PrelimDateScan() Then  'Sets validDateEnteredGbl.
                TidyInvalidDate()
                Exit Sub
            End If
            If Not PrelimAnswerScan() Then
                CorrectTextBox.Text = "Enter a weekday"
                CorrectTextBox.ForeColor = Color.Red
                UserAnswerTextBox.Select()
                Exit Sub
            End If
            CheckYourAnswer()
            DatesGroupBox.Select()
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
        Else
            DelFlag = CStr(e.KeyChar) = Back
        End If
    End Sub

    Private Sub UserAnswerTextBox_TextChanged(sender As Object, e As EventArgs) Handles UserAnswerTextBox.TextChanged
        ' These guards keep the Text assignments in CompleteUserAnswer from running this handler
        ' again. AnswerChangedByProgram is cleared here so that it skips one change only.
        If UserAnsRunning Then Exit Sub
        If AnswerChangedByProgram Then
            AnswerChangedByProgram = False
            Exit Sub
        End If
        UserAnsRunning = True
        ShowTrueAnswerButton.Text = "Show true answer"
        ShowTrueAnswerButton.ForeColor = Color.Black
        ShowWorkingButton.Text = "Show working"
        ShowWorkingButton.ForeColor = Color.Black
        If UserAnswerTextBox.Text <> "" Then
            If Not PrelimDateScan() Then  'Sets validDateEnteredGbl.
                TidyInvalidDate()
                UserAnsRunning = False
                DelFlag = False
                Exit Sub
            End If
            CorrectTextBox.Text = ""
            CorrectTextBox.ForeColor = Color.Black
            UserAnswerTextBox.ForeColor = Color.Black
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
            If Not DelFlag Then CompleteUserAnswer()
        End If
        UserAnsRunning = False
        DelFlag = False
    End Sub

    Private Sub CompleteUserAnswer()
        If CompleteUserAnswerRunning Then Exit Sub
        ' The placeholder contains "day" but starts with no weekday, so without this exit the
        ' two-letter branch below would replace it with whatever UserWeekday holds.
        ' DateTextBox_TextChanged sets the placeholder without AnswerChangedByProgram, so it can
        ' reach here.
        If UserAnswerTextBox.Text = "Enter a weekday" Then Exit Sub
        CompleteUserAnswerRunning = True
        Dim UserAnswerTrimLcase As String = LCase(Trim(UserAnswerTextBox.Text))
        ' Full names are cut to two letters so that the abbreviation branch below expands them. "
        ' WEDNESDAY" becomes "We", then "Wednesday". The prefix test also accepts trailing text,
        ' such as "fridays".
        If InStr(UserAnswerTrimLcase, "day", CompareMethod.Text) > 0 Then  'Chcks for a full weekday.
            If Strings.Left(UserAnswerTrimLcase, 6) = "monday" Then UserAnswerTrimLcase = "Mo"
            If Strings.Left(UserAnswerTrimLcase, 7) = "tuesday" Then UserAnswerTrimLcase = "Tu"
            If Strings.Left(UserAnswerTrimLcase, 9) = "wednesday" Then UserAnswerTrimLcase = "We"
            If Strings.Left(UserAnswerTrimLcase, 8) = "thursday" Then UserAnswerTrimLcase = "Th"
            If Strings.Left(UserAnswerTrimLcase, 6) = "friday" Then UserAnswerTrimLcase = "Fr"
            If Strings.Left(UserAnswerTrimLcase, 8) = "saturday" Then UserAnswerTrimLcase = "Sa"
            If Strings.Left(UserAnswerTrimLcase, 6) = "sunday" Then UserAnswerTrimLcase = "Su"
        End If
        ' Digits 0 to 6 index TheWeekdays directly. Of the letters, only m, w and f start one
        ' weekday. A lone s or t is kept as typed until a second letter decides it.
        If Len(UserAnswerTrimLcase) = 1 Then 'Checks arbitrary single character entries.
            If IsNumeric(UserAnswerTrimLcase) _
            AndAlso Val(UserAnswerTrimLcase) >= 0 AndAlso Val(UserAnswerTrimLcase) <= 6 Then
                UserWeekday = TheWeekdays(CInt(UserAnswerTrimLcase))
                AnswerChangedByProgram = True
                UserAnswerTextBox.Text = UserWeekday
                AnswerChangedByProgram = False
                ' The caret goes to the end so that further typing follows the completed name.
                UserAnswerTextBox.Select(UserAnswerTextBox.Text.Length, 0)
            Else
                Select Case LCase(UserAnswerTrimLcase)
                    Case "m"
                        UserWeekday = "Monday"
                    Case "w"
                        UserWeekday = "Wednesday"
                    Case "f"
                        UserWeekday = "Friday"
                    Case Else
                        If InStr("st", UserAnswerTextBox.Text, CompareMethod.Text) > 0 Then
                            AnswerChangedByProgram = True
                            UserWeekday = UserAnswerTextBox.Text 'Will be Su or Sa.
                            AnswerChangedByProgram = False
                        End If
                End Select
                AnswerChangedByProgram = True
                UserAnswerTextBox.Text = UserWeekday
                AnswerChangedByProgram = False
                UserAnswerTextBox.Select(UserWeekday.Length, 0)
            End If
        ElseIf Len(UserAnswerTrimLcase) >= 2 Then 'Checks abbreviated weekdays.
            ' Only the first two letters count, so anything after them is replaced by the full
            ' name.
            Select Case LCase(Mid(UserAnswerTrimLcase, 1, 2))
                Case "su"
                    UserWeekday = "Sunday"
                Case "mo"
                    UserWeekday = "Monday"
                Case "tu"
                    UserWeekday = "Tuesday"
                Case "we"
                    UserWeekday = "Wednesday"
                Case "th"
                    UserWeekday = "Thursday"
                Case "fr"
                    UserWeekday = "Friday"
                Case "sa"
                    UserWeekday = "Saturday"
            End Select
            AnswerChangedByProgram = True
            UserAnswerTextBox.Text = UserWeekday
            AnswerChangedByProgram = False
            UserAnswerTextBox.Select(UserWeekday.Length, 0)
        End If
        CompleteUserAnswerRunning = False
    End Sub

    Private Sub Timer1_Tick() Handles Timer1.Tick
        DoNotReEnter = False
        ' Stopping here makes each Start give a single tick.
        Timer1.Stop()
    End Sub

    Private Sub ShowWorkingButton_Click(sender As Object, e As System.EventArgs) Handles ShowWorkingButton.Click
        If DoNotReEnter Then Exit Sub
        If Not PrelimDateScan() Then
            TidyInvalidDate()
            Exit Sub
        End If
        MissingDatesLabel.Visible = False
        RevisedJulianLabel.Visible = False
        If CorrectTextBox.Text = "Correct" OrElse
           CorrectTextBox.Text = TheWeekdays(questWeekday) OrElse
           ShowWorkingButton.Text = "Really show?" Then
            ' This must stay before the text reset below, because ShowWorking exits unless it
            ' still sees "Really show?", a correct answer or the shown weekday.
            ShowWorking()
            CorrectTextBox.Text = TheWeekdays(questWeekday)
            ShowWorkingButton.Text = "Show working"
            ShowWorkingButton.ForeColor = Color.Black
        Else
            ShowWorkingButton.Text = "Really show?"
            ShowWorkingButton.ForeColor = Color.Red
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
        End If
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    Private Sub DateTextBox_TextChanged(sender As Object, e As EventArgs) Handles DateTextBox.TextChanged
        ' DateChangeRunning blocks re-entry, since PreventConsecutiveSeparatorChars can set
        ' DateTextBox.Text from inside this handler.
        If justStarting OrElse DateChangeRunning Then Exit Sub
        ' DateAsEntered is recorded before the flag test, so it follows text set by the program as
        ' well as typed text.
        DateAsEntered = DateTextBox.Text
        If dateChangedByProgram Then
            dateChangedByProgram = False
            Exit Sub
        End If
        DateChangeRunning = True
        ShowTrueAnswerButton.Text = "Show true answer"
        ShowTrueAnswerButton.ForeColor = Color.Black
        ShowWorkingButton.Text = "Show working"
        ShowWorkingButton.ForeColor = Color.Black
        PreventConsecutiveSeparatorChars() 'The aim of this sub is to elminate illegal
        'sequences of the form -- / ,. ,- etc, not e.g. --/ which is deemed legal.
        'It reorganises the entry so that the cursor does not jump around.

        'Reset everything on the screen and global and module-level variables.
        DatesGroupBox.Text = " Type a date ( d/m/y ), or click the button"
        DatesGroupBox.ForeColor = Color.Black
        CorrectTextBox.Text = ""
        UserWeekday = ""
        CorrectTextBox.ForeColor = Color.Black
        DateTextBox.ForeColor = Color.Black
        ' The 1752 and 2800 tests below read questYear, questMonth and questDayOfMonth as they
        ' stand after this call.
        validDateEnteredGbl = DateIsValid()
        If validDateEnteredGbl Then
            UserAnswerTextBox.Text = "Enter a weekday"
            UserAnswerTextBox.ForeColor = Color.Gray
        Else
            AnswerChangedByProgram = True
            UserAnswerTextBox.Text = ""
            AnswerChangedByProgram = False
        End If

        'Show additional local date notes (only of use for mostly-Julian countries e.g. England)
        'if necessary.
        If validDateEnteredGbl AndAlso questYear = 1752 AndAlso
                  questMonth = 9 AndAlso questDayOfMonth > 2 AndAlso questDayOfMonth < 14 Then
            MissingDatesLabel.Location = New Point(MissingDatesLeft, MissingDatesTop)
            MissingDatesLabel.Visible = True
            MissingDatesLabel.Width = MissingDatesWidth
            MissingDatesLabel.Height = MissingDatesHeight
            MissingDatesLabel.BringToFront()
            Me.MaximumSize = New Size(MissingFormWidth, MissingFormHeight)
            Me.MinimumSize = Me.MaximumSize
        ElseIf questYear >= 2800 Then 'Julian algorithms fail from 2800 on.
            ShowRevisedJulian()
        Else
            RevisedJulianLabel.Visible = False
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
        End If
        DateChangeRunning = False
    End Sub

    Private Sub PreventConsecutiveSeparatorChars()
        'Only one value allowed for separator, but the user can type any value, so if
        'there are any consecutive separators on entry, the program changes them to the
        'one last entered by the user. But it passes this by for something like ---/
        Dim separators() As String = {"-", "/", "\", " ", ",", "."}
        ' Worked example: "12--/5" with the caret after "/" (position 5) holds a run of three
        ' separators. The second "-" is removed, giving "12-/5" with the caret at 4, still just
        ' after "/".
        Dim dateText As String = DateTextBox.Text
        Dim startingPos As Integer = DateTextBox.SelectionStart
        Dim textLength As Integer = Len(dateText)
        Dim separatorcount As Integer = 0
        Dim i As Integer
        For i = 1 To textLength
            ' This literal holds the same six characters as separators above, and the two lists
            ' must change together.
            If "-/\ ,.".Contains(Mid(dateText, i, 1)) Then
                ' The count restarts at every non-separator, so only three separators in a row
                ' anywhere in the text trigger the change below.
                separatorcount = separatorcount + 1
                'Careful here. There are too many possibles on a three-value entry.
                If separatorcount = 3 Then Exit For
            Else
                separatorcount = 0 'Kills false positives, meaning sets to zero if a break
                '-1-/ (any non-monotonic sequence, in fact).
            End If
        Next
        ' startingPos > 0 is needed because prevChar indexes startingPos - 1.
        If separatorcount = 3 AndAlso startingPos > 0 AndAlso dateText.Length > 1 Then
            'This changes the effect, so that
            'the third sep does not deletoe the second sep if it is the same.
            Dim prevPrevChar As Char = If(startingPos > 1, dateText(startingPos - 2), Nothing)
            Dim prevChar As Char = If(startingPos > 0, dateText(startingPos - 1), Nothing)
            Dim nextChar As Char = If(startingPos < dateText.Length, dateText(startingPos), Nothing)

            ' When the caret follows two separators, the earlier one is dropped and the caret
            ' moves back one. Otherwise, with one separator on each side of the caret, the one
            ' after it is dropped and the caret stays.
            If separators.Contains(prevPrevChar) AndAlso separators.Contains(prevChar) Then
                ' Case: --/ -> remove one of the consecutive duplicates
                dateText = dateText.Remove(startingPos - 2, 1)
                dateChangedByProgram = True
                DateTextBox.Text = dateText
                dateChangedByProgram = False
                DateTextBox.SelectionStart = startingPos - 1
            ElseIf separators.Contains(prevChar) AndAlso separators.Contains(nextChar) Then
                ' Case: /-- -> remove one of the consecutive duplicates
                dateText = dateText.Remove(startingPos, 1)
                dateChangedByProgram = True
                DateTextBox.Text = dateText
                dateChangedByProgram = False
                DateTextBox.SelectionStart = startingPos
            End If
        End If
    End Sub

    Private Sub ShowRevisedJulian()
        RevisedJulianLabel.Location = New Drawing.Point(RevisedDatesLeft, RevisedDatesTop)
        RevisedJulianLabel.Visible = True
        RevisedJulianLabel.Width = RevisedDatesWidth
        RevisedJulianLabel.Height = RevisedDatesHeight
        RevisedJulianLabel.BringToFront()
        Me.MaximumSize = New Size(RevisedFormWidth, RevisedFormHeight)
        Me.MinimumSize = Me.MaximumSize
    End Sub

    Private Sub GetRandomDateButton_Click(sender As Object, e As System.EventArgs) Handles GetRandomDateButton.Click
        If DoNotReEnter Then Exit Sub
        ShowTrueAnswerButton.Text = "Show true answer"
        ShowTrueAnswerButton.ForeColor = Color.Black
        ShowWorkingButton.Text = "Show working"
        ShowWorkingButton.ForeColor = Color.Black
        DatesGroupBox.Text = " Type a date ( d/m/y ), or click the button"
        DatesGroupBox.ForeColor = Color.Black
        CorrectTextBox.Text = ""
        CorrectTextBox.ForeColor = Color.Black
        resultGbl = False
        AnswerChangedByProgram = True
        UserAnswerTextBox.Text = "Enter a weekday"
        AnswerChangedByProgram = False
        UserAnswerTextBox.Font = New Font(UserAnswerTextBox.Font, FontStyle.Regular)
        UserAnswerTextBox.ForeColor = Color.Gray
        UserAnswerTextBox.SelectionStart = 0
        UserAnswerTextBox.SelectionLength = 0
        ' The flag makes DateTextBox_TextChanged return early, so the random date is not
        ' rescanned. validDateEnteredGbl is then set by hand.
        dateChangedByProgram = True
        DateTextBox.Text = GetRandomDate()
        dateChangedByProgram = False
        validDateEnteredGbl = questYear <> -1 'True once a date was drawn.
        DateTextBox.ForeColor = Color.Black
        ' questYear = -1 means GetRandomDate returned without a date. The handled case is a
        ' checked Gregorian box with an empty or sub-1752 maximum; any other way here ends the
        ' program.
        If questYear = -1 Then
            If GregorianCheckBox.Checked Then
                If MaxGregorianYearTextBox.Text = "" OrElse CInt(MaxGregorianYearTextBox.Text) < 1752 Then
                    DatesGroupBox.Text = ""
                    AnswerChangedByProgram = True
                    UserAnswerTextBox.Text = ""
                    AnswerChangedByProgram = False
                    MaxGregorianYearTextBox.SelectionStart = MaxGregorianYearTextBox.Text.Length
                    MaxGregorianYearTextBox.SelectionLength = 0
                    MaxGregorianYearTextBox.Focus()
                Else
                    'Should not come here, but to cover an unforeseen round the mulberry bush: Dec 23, 2018.
                    MessageBox.Show("An internal error occurred." & CR & "Program will exit.")
                    End
                End If
            Else
                MessageBox.Show("An internal error occurred." & CR &
                "Program will exit.")
                End
            End If
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
            Exit Sub
        End If
        If questYear >= 2800 Then 'Julian algorithms fail from 2800 on.
            ShowRevisedJulian()
        Else
            Me.MaximumSize = New Size(InitWidth, InitHeight)
            Me.MinimumSize = Me.MaximumSize
        End If
        UserAnswerTextBox.Select()
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    Private Sub ShowMnemonicsButton_Click(sender As Object, e As System.EventArgs) Handles ShowMnemonicsButton.Click
        If DoNotReEnter Then Exit Sub
        If ShowMnemonicsButton.Text <> "Show mnemonics" Then
            MnemonicsForm.Hide()
            ShowMnemonicsButton.Text = "Show mnemonics"
        Else
            MnemonicsForm.Show()
            ShowMnemonicsButton.Text = "Hide mnemonics"
        End If
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    Private Sub NotesButton_Click(sender As Object, e As System.EventArgs) Handles NotesButton.Click
        If DoNotReEnter Then Exit Sub
        If NotesButton.Text <> "Show notes" Then
            NotesForm.Hide()
            NotesButton.Text = "Show notes"
        Else
            NotesForm.Show()
            NotesButton.Text = "Hide notes"
        End If
        DoNotReEnter = True
        Timer1.Interval = timerInterval
        Timer1.Start()
    End Sub

    Public Function JulianLeaps(ByVal startYear As Integer, ByVal endYear As Integer) _
    As Integer
        'Shows the number of Julian leaps from startYear to endYear, both included.
        'Can be used to show the difference in year numbers if the Julian result is used.
        startYear = startYear - 1
        ' Decrementing startYear makes it included. Worked example: JulianLeaps(1753, 1760) = 1760
        ' \ 4 - 1752 \ 4 = 440 - 438 = 2, for 1756 and 1760.
        Return (endYear \ 4) - (startYear \ 4)
    End Function

    Public Function GregorianLeaps(ByVal startYear As Integer, ByVal endYear As Integer) _
    As Integer
        'Shows the number of Gregorian leaps from startYear to endYear, both included.
        startYear = startYear - 1
        ' Worked example: GregorianLeaps(1753, 1800) = (450 - 438) - (18 - 17) + (4 - 4) = 11,
        ' because 1800 is dropped as a century year.
        Return ((endYear \ 4) - (startYear \ 4)) _
            - ((endYear \ 100) - (startYear \ 100)) _
            + ((endYear \ 400) - (startYear \ 400))
    End Function

    'This fn could possibly be improved by wrapping the whole fn in a big Case, then
    'return the result from inside the fn with Return Whatever, but it works fine,
    'so I leave it as it is.
    Private Function GetRandomDate() As String
        ' -1 marks that no date was drawn. GetRandomDateButton_Click tests questYear = -1 after
        ' the call to tell an early return from a real date.
        questDayOfMonth = -1
        questMonth = -1
        questYear = -1
        Dim randomDate As String
        Dim theYear As Integer
        ' "1 BC" is stored as year 0. Any other text goes through CInt, which throws on
        ' non-numeric input. theYear holds the TheYearTextBox year and feeds DateFromTheYear for
        ' the TheYear option.
        If TheYearTextBox.Text = "1 BC" Then
            theYear = 0
        Else
            theYear = CInt(TheYearTextBox.Text)
        End If
        ' With none of the four single-year boxes checked, a Gregorian box with a maximum of 1752
        ' or more lets the draw go ahead. If Julian and both century boxes are also unchecked,
        ' Gregorian with a bad maximum sends focus to that box and returns "" with questYear still
        ' -1. Without Gregorian, the options are reread before drawing.
        If Not ThisYearCheckBox.Checked AndAlso Not LastYearCheckBox.Checked _
        AndAlso Not NextYearCheckBox.Checked AndAlso Not TheYearCheckBox.Checked Then
            If GregorianCheckBox.Checked AndAlso
            MaxGregorianYearTextBox.Text <> "" AndAlso CInt(MaxGregorianYearTextBox.Text) >= 1752 _
            Then
                'Do nothing, but avoid the empty getrandomdate condition after ReadIniOptionsFile().
            ElseIf Not JulianCheckBox.Checked AndAlso Not CurrentCenturyCheckBox.Checked _
            AndAlso Not CenturyContainsCheckBox.Checked Then
                If GregorianCheckBox.Checked Then
                    MaxGregorianYearTextBox.SelectionStart = MaxGregorianYearTextBox.Text.Length
                    MaxGregorianYearTextBox.SelectionLength = 0
                    MaxGregorianYearTextBox.Focus()
                    questYear = -1
                    randomDate = ""
                    Return randomDate
                Else
                    ReadIniOptionsFile()
                End If
                'and fall through to the next global section.
            End If
        End If
        Me.Width = InitWidth
        Me.Height = InitHeight
        FinalWeekdayTextBox.ForeColor = Color.Black
        Dim randNum As Integer
        Dim whichOption As String
        Dim options As New List(Of CheckBox)

        If ThisYearCheckBox.Checked Then options.Add(ThisYearCheckBox)
        If LastYearCheckBox.Checked Then options.Add(LastYearCheckBox)
        If NextYearCheckBox.Checked Then options.Add(NextYearCheckBox)
        If TheYearCheckBox.Checked Then options.Add(TheYearCheckBox)

        ' The link is offered only when Julian or Gregorian is also checked. A link box checked on
        ' its own adds nothing.
        If JulianGregorianLinkCheckBox.Checked AndAlso
            (JulianCheckBox.Checked OrElse GregorianCheckBox.Checked) Then
            'Ignore Julian and Gregorian individual choices and just add the link option.
            options.Add(JulianGregorianLinkCheckBox)
        Else
            If JulianCheckBox.Checked Then options.Add(JulianCheckBox)
            If GregorianCheckBox.Checked Then options.Add(GregorianCheckBox)
        End If

        If CurrentCenturyCheckBox.Checked Then options.Add(CurrentCenturyCheckBox)
        If CenturyContainsCheckBox.Checked Then options.Add(CenturyContainsCheckBox)

        If options.Count = 0 Then
            MessageBox.Show("An internal error occurred with no options selected." & CR &
                "Program will try to continue.")
            randomDate = ""
            Return randomDate
        Else
            ' Next(Count) gives 0 to Count - 1, so each listed option is equally likely. The link
            ' option stands in for both Julian and Gregorian and so counts once.
            randNum = rand.Next(options.Count)
            whichOption = options(randNum).Name
        End If

        With whichOption
            If .Equals(ThisYearCheckBox.Name) Then
                DateFromThisYear()
            ElseIf .Equals(LastYearCheckBox.Name) Then
                DateFromLastYear()
            ElseIf .Equals(NextYearCheckBox.Name) Then
                DateFromNextYear()
            ElseIf .Equals(TheYearCheckBox.Name) Then
                DateFromTheYear(theYear)
            ElseIf .Equals(JulianGregorianLinkCheckBox.Name) Then
                DateFromLinkedCalendars()
            ElseIf .Equals(JulianCheckBox.Name) Then
                DateFromJulian()
            ElseIf .Equals(GregorianCheckBox.Name) Then
                DateFromGregorian()
            ElseIf .Equals(CurrentCenturyCheckBox.Name) Then
                DateFromCurrentCentury()
            ElseIf .Equals(CenturyContainsCheckBox.Name) Then
                DateFromCenturyContainingYear()
            Else
                MessageBox.Show("An internal error occurred." & CR &
                    "Program will try to continue.")
                randomDate = ""
                Return randomDate
            End If
            ' The date text is built from questDayOfMonth, questMonth and questYear, not from the
            ' string the DateFrom call returns, so it shows whatever that call left in those
            ' fields. {2:D4} pads the year to four digits, so year 45 gives "0045".
            randomDate = String.Format("{0} {1} {2:D4}", questDayOfMonth, monthNames(questMonth), questYear)
        End With
        Return randomDate
    End Function

    Private Function DateFromThisYear() As String
        Return DateFromTheYear(Now.Year)
    End Function

    Public Function DateFromLastYear() As String
        Return DateFromTheYear(Now.Year - 1)
    End Function

    Private Function DateFromNextYear() As String
        Return DateFromTheYear(Now.Year + 1)
    End Function

    'Picks a random day of theYear.
    Private Function DateFromTheYear(ByVal theYear As Integer) As String

        Dim first_ord As Integer = 1 'i.e. day 1 of the year
        Dim num_days As Integer

        'Find out whether year is leap or not.
        If LeapYear(theYear) Then 'Leap year.
            num_days = 366
        Else 'Is a normal year.
            num_days = 365
        End If
        ' Next excludes its upper bound, so day numbers run from 1 to num_days. For 1752 that is 1
        ' to 355 if LeapYear counts it as leap.
        If theYear = 1752 Then
            'Subtract 11 days for September.
            num_days = num_days - 11
        End If

        'First: calculate day of the year, dayOfYear.
        questDayNumber = rand.Next(first_ord, num_days + 1)

        'Next: add the day number to day 1 of the year; there is no 0th day, so
        'subtract 1 from the day number.
        Return AddDaysToDateYMDA(theYear, monthNames(1), 1, questDayNumber - 1)
    End Function

    'Function for Julian.
    Private Function DateFromJulian() As String

        Dim j_day_min As Integer = 1          '1 January 1 BC, i.e. year 0
        Dim j_day_max As Integer = 640163     '2 Sep 1752, one before change-over day.

        ' The upper bound of Next is exclusive, hence the + 1. The Julian range ends at 640163 and
        ' the Gregorian one starts at 640164, so the two ranges meet with no gap or overlap.
        questDayNumber = rand.Next(j_day_min, j_day_max + 1)
        Return AddDaysToDateYMDA(0, monthNames(1), 0, questDayNumber)
    End Function

    'Function for Gregorian.
    Private Function DateFromGregorian() As String
        'MaxGregorianYearTextBox sets an upper limit on the date generated by the program.
        Dim g_day_min As Integer = 640164     'day one after change-over day.
        Dim g_day_max As Integer
        Dim genYearMax As Integer

        If MaxGregorianYearTextBox.Text = "" OrElse CInt(MaxGregorianYearTextBox.Text) < 1752 Then
            'Should not come here, but to cover an unforeseen round the mulberry bush: Dec 23, 2018.
            MessageBox.Show("An internal error occurred with Gregorian end year outside range." & CR &
            "Program should not try to choose a date in this erroneous category." & CR &
            "Program will try to continue with the year 1752.")
            genYearMax = 1752
        Else
            genYearMax = CInt(MaxGregorianYearTextBox.Text)
        End If
        If genYearMax = 1752 Then
            ' With 1752 as the limit, only the 109 day numbers from g_day_min to g_day_min + 108
            ' can be drawn.
            g_day_max = g_day_min + 109 - 1 'Leap condition handled by subtracting 1.
        Else
            ' Worked example: genYearMax 1800 adds 48 × 365 + GregorianLeaps(1753, 1800) = 17520 +
            ' 11, so g_day_max = 640164 + 108 + 17531 = 657803.
            g_day_max = g_day_min + 109 - 1 + GregorianLeaps(1753, genYearMax) +
                        (genYearMax - 1753 + 1) * 365
        End If
        questDayNumber = rand.Next(g_day_min, g_day_max + 1)
        Return AddDaysToDateYMDA(0, "jan", 0, questDayNumber)
    End Function
End Class 'Form1
