Imports System.Diagnostics.Process
Imports System.Text.RegularExpressions
Imports System.Media

Partial Public Class Form1

    Private Function DateIsValid() As Boolean
        ' Application.DoEvents below lets queued events run, and they can call this function
        ' again. The nested call returns the last result instead of parsing a half-updated state.
        If DateIsValidRunning Then Return validDateEnteredGbl 'prevent a keyup loop

        ' Every exit below must reset this flag, or later calls would keep returning the stale
        ' result.
        DateIsValidRunning = True
        validDateEnteredGbl = False

        'set defaults
        DateTextBox.ForeColor = Color.Black

        questDayOfMonth = 0
        questMonth = 0
        questYear = -1

        PickDateText = Trim(DateTextBox.Text)

        Application.DoEvents()

        ' The colour was set to black above, so gray here means an event run during DoEvents put a
        ' placeholder back. The text check below takes either spelling of the placeholder.
        If DateTextBox.ForeColor = Color.Gray Then
            'not a correct date
            DateIsValidRunning = False
            ' Early exits return validDateEnteredGbl, which was cleared above, so they return False.
            Return validDateEnteredGbl
        End If

        If PickDateText = "" OrElse LCase(PickDateText) = "enter a date" Then
            'not a correct date
            DateIsValidRunning = False
            Return validDateEnteredGbl
        End If

        PickDateText = Replace(PickDateText, "BC", "BC", 1, 1, CompareMethod.Text)
        ' 1 BC becomes year 0000, which the year pass accepts because it takes 0 as a year.
        ' LeapYear treats year 0 as a common year.
        PickDateText = Replace(PickDateText, "1 BC", "0000", 1, 1) 'always in form of "? BC" as valid input
        PickDateText = Replace(PickDateText, "1BC", "0000", 1, 1)
        ' Dashes, slashes and backslashes all become spaces, so the split below sees one kind of
        ' separator.
        PickDateText = Replace(PickDateText, "-", " ")
        PickDateText = Replace(PickDateText, "/", " ")
        PickDateText = Replace(PickDateText, "\", " ")
        'Replace any imbedded multiple spaces with one space 
        While InStr(PickDateText, "  ") > 0
            PickDateText = Replace(PickDateText, "  ", " ")
        End While

        'delete any leading or trailing spaces
        '                20 nov -5
        PickDateText = Trim(PickDateText)
        If PickDateText = "" Then
            'not a correct date
            DateIsValidRunning = False
            Return validDateEnteredGbl
        End If

        Dim i As Integer
        Dim k As Integer
        Dim dateWords As String() = LCase(PickDateText).Split(" "c)

        ' A date has at most a day, a month and a year.
        If dateWords.Length > 3 Then
            'more than 3 words in DateTextBox
            InvalidTestDate()
            DateIsValidRunning = False

            'not a correct date
            Return validDateEnteredGbl
        End If

        ' At most two words can be text, for example a month name and an ordinal such as "3rd".
        Dim textWordCount As Integer = 0 'count the number of words that are not numeric
        For j = 0 To UBound(dateWords)
            If Not IsNumeric(dateWords(j)) Then textWordCount += 1
        Next
        If textWordCount > 2 Then
            InvalidTestDate()
            DateIsValidRunning = False
            'more than 2 words are non numeric
            Return validDateEnteredGbl
        End If

        'First See if any month words are in the DateEntered
        For j = 0 To UBound(dateWords)

            If dateWords(j) = "X" Then Continue For

            ' A word starting with a letter must be a month name. Only its first three letters are
            ' matched, so "september" and "sep" both give 9. Words shorter than three letters are
            ' marked as used without setting a month.
            If Not IsNumeric(Mid(dateWords(j), 1, 1)) Then
                'there are no spaces in the date -
                'hopefully it contains only ordinals and a month (no years yet)
                'the month may be specified by the stuff before the first space
                'and must be at least 3 characters long

                'get the numeric value of the first 3 letters of the month
                'month must have at least 3 letters in the month code
                i = ".xxx.jan.feb.mar.apr.may.jun.jul.aug.sep.oct.nov.dec".IndexOf("." & Mid(dateWords(j), 1, 3))

                If i = -1 OrElse dateWords(j) = "X" Then
                    InvalidTestDate()
                    DateIsValidRunning = False
                    'not a correct date
                    Return validDateEnteredGbl
                End If
                If Len(dateWords(j)) < 3 Then
                    dateWords(j) = "X" 'will flag that this weird entry has been used
                Else
                    ' The list starts with the ".xxx" filler so ".jan" sits at index 4. Integer
                    ' division by 4 then gives 1 for jan, up to 12 for dec at index 48.
                    questMonth = i \ 4 ' determine just 1 to 12

                    dateWords(j) = "X" 'will flag that this entry has been used

                End If
            End If
        Next

        'Secondly See if any ordinal numbers are in the DateEntered
        'is entered as a BC date if number is negative
        For j = 0 To UBound(dateWords)
            If dateWords(j) <> "X" Then
                If IsNumeric(Mid(dateWords(j), 1, 1)) Then
                    If Not IsNumeric(dateWords(j)) Then
                        'check for ordinal post fixes
                        If questDayOfMonth <> 0 Then 'to many ordinals
                            InvalidTestDate()
                            DateIsValidRunning = False
                            'not a correct date
                            Return validDateEnteredGbl
                        End If
                        ' ***********************************
                        'Its an ordinal or a BC year
                        ' ***********************************

                        i = (ConvertOrdinalToInt(dateWords(j)))

                        ' ConvertOrdinalToInt returns a negative number for a one-letter suffix
                        ' such as "3r", so the range check uses the absolute value. A result of 0
                        ' means the suffix did not fit.
                        If i = 0 OrElse Math.Abs(i) > 31 Then
                            'ordinals must be between 1 and 31
                            InvalidTestDate()
                            DateIsValidRunning = False
                            'not a correct date
                            Return validDateEnteredGbl
                        End If

                        If i < 0 Then

                            questDayOfMonth = -i
                            dateWords(j) = "X" 'will flag that this entry has been used

                        Else
                            questDayOfMonth = i
                            dateWords(j) = "X" 'will flag that this entry has been used
                        End If

                    End If
                End If
            End If
        Next
        'Thirdly See if any year numbers are in the DateEntered
        For j = 0 To UBound(dateWords)
            If dateWords(j) <> "X" Then
                ' Only words that passed IsNumeric reach here, because the month and ordinal
                ' passes marked or rejected all the others. A value above 31, or exactly 0, cannot
                ' be a day or a month, so it is a year. CDbl takes a number of any length, and a
                ' year above 9999 is held at 10000, so CInt cannot overflow and the check below
                ' rejects it.
                If CDbl(dateWords(j)) > 31 OrElse CInt(dateWords(j)) = 0 Then
                    'it's a year in all languages

                    If questYear >= 0 Then
                        InvalidTestDate()
                        DateIsValidRunning = False
                        'not a correct date
                        Return validDateEnteredGbl
                    End If

                    questYear = CInt(Math.Min(CDbl(dateWords(j)), 10000))
                    dateWords(j) = "X" 'will flag that this entry has been used

                    If questYear > 9999 Then
                        'year is not a 4 digit number or less
                        InvalidTestDate()
                        DateIsValidRunning = False
                        'not a correct date
                        Return validDateEnteredGbl
                    End If

                End If
            End If
        Next

        'See if any day numbers are in the DateEntered
        'if it's more than 12 then its the day of the month

        If questDayOfMonth = 0 _
        AndAlso questYear >= 0 Then
            For j = 0 To UBound(dateWords)
                If dateWords(j) <> "X" Then
                    If CInt(dateWords(j)) > 12 Then
                        questDayOfMonth = CInt(dateWords(j))
                        dateWords(j) = "X" 'will flag that this entry has been used

                        If questDayOfMonth > 31 Then
                            InvalidTestDate()
                            DateIsValidRunning = False
                            'not a correct date
                            Return validDateEnteredGbl
                        End If

                    End If
                End If
            Next
        End If
        'Fourthly See if any month numbers are in the DateEntered
        'if it's between 1 and 12 then its the month of the year

        If questDayOfMonth <> 0 AndAlso
           questYear >= 0 AndAlso
           questMonth = 0 Then
            For j = 0 To UBound(dateWords)
                If dateWords(j) <> "X" Then
                    questMonth = CInt(dateWords(j))
                    dateWords(j) = "X" 'will flag that this entry has been used
                End If
                ' Any remaining number is taken as the month, so one above 12 rejects the date.
                If questMonth > 12 Then
                    InvalidTestDate()
                    DateIsValidRunning = False
                    'not a correct date
                    Return validDateEnteredGbl
                End If
            Next
        End If

        'TEST for proper final values

        If dateWords.Length <> 3 Then
            'not a correct date
            DateIsValidRunning = False
            ' One- and two-word entries stop here without the red Invalid Date marking.
            Return validDateEnteredGbl
        End If

        'Find remaining elements in the correct order

        If questMonth = 0 Then
            'see here if a remaining element is sensible
            'in the order m d, y, d m y, m y d

            For Each k In {1, 0, 2}
                If dateWords(k) <> "X" AndAlso Math.Abs(CInt(dateWords(k))) <= 12 Then
                    'it's a month
                    questMonth = CInt(dateWords(k))
                    dateWords(k) = "X"
                    Exit For
                End If
            Next
        End If

        ' The year is looked for in the last word first. For "5 6 7" this gives year 7, month 6,
        ' day 5.
        If questYear < 0 Then
            For Each k In {2, 0, 1}
                If dateWords(k) <> "X" AndAlso CInt(dateWords(k)) <= 9999 Then
                    'it's a year
                    questYear = CInt(dateWords(k))
                    dateWords(k) = "X"
                    Exit For
                End If
            Next
        End If

        If questDayOfMonth = 0 Then
            For Each k In {0, 1, 2}
                If dateWords(k) <> "X" AndAlso CInt(dateWords(k)) <= 31 Then
                    'it's a day of month
                    questDayOfMonth = CInt(dateWords(k))
                    dateWords(k) = "X"
                    Exit For
                End If
            Next
        End If

        If questYear < 0 Then
            For Each k In {2, 0, 1}
                If dateWords(k) <> "X" AndAlso
                    CInt(dateWords(k)) <= 9999 Then
                    'it's a year
                    questYear = CInt(dateWords(k))
                    dateWords(k) = "X"
                    Exit For
                End If
            Next
        End If

        Dim monthDays As Integer

        ' Only February changes in leap years; other months take their length from daysInMonths by
        ' month number.
        If LeapYear(questYear) AndAlso questMonth = 2 Then
            monthDays = 29
        Else
            monthDays = daysInMonths(questMonth)
        End If

        If questDayOfMonth > monthDays Then
            InvalidTestDate()
            DateIsValidRunning = False
            'not a correct date
            Return validDateEnteredGbl

        ElseIf questDayOfMonth = 0 OrElse
                questMonth <= 0 OrElse
                questYear < 0 Then

            InvalidTestDate()
            DateIsValidRunning = False
            'not a correct date
            Return validDateEnteredGbl
        End If

        PickDateText = questDayOfMonth & " " & monthNames(questMonth) & " " & questYear
        'PickDateText is now in form dd mmm yyyy  or d mmm yyyy

        validDateEnteredGbl = True

        'now calculate the questWeekday number to which it corresponds
        questWeekday = GetWeekDayFromDateYMD(questYear, monthNames(questMonth), questDayOfMonth)
        DateTextBox.ForeColor = Color.Black

        DateIsValidRunning = False

        Return True 'all tests passed - a genuine date

    End Function

    ''' <summary>
    ''' Empties the answer box; AnswerChangedByProgram marks that change as made by the program.
    ''' </summary>
    Private Sub InvalidTestDate()
        PickDateText = "Invalid Date"
        DateTextBox.ForeColor = Color.Red
        CorrectTextBox.Text = PickDateText
        CorrectTextBox.ForeColor = Color.Red

        AnswerChangedByProgram = True
        UserAnswerTextBox.Text = ""
        AnswerChangedByProgram = False
    End Sub

    ''' <summary>
    ''' Returns the number for a full correct suffix ("21st" gives 21). Returns its negative when a
    ''' one-letter suffix expands to the correct one ("21s" gives -21). Returns 0 otherwise.
    ''' </summary>
    Private Function ConvertOrdinalToInt(ordinal As String) As Integer
        If String.IsNullOrWhiteSpace(ordinal) Then
            Return 0
        End If

        ' Extract numeric value using regex
        ' This regex extracts the characters from the beginning of the text
        ' up until the first character that is not a digit (0-9), nine at most, so that
        ' Convert.ToInt32 cannot overflow; any further digits fail as part of the suffix
        Dim numericValue As String = Regex.Match(ordinal, "^\d{1,9}").Value

        ' Extract suffix by skipping numeric characters
        Dim suffix As String = ordinal.Substring(numericValue.Length).ToLower()

        ' If no numeric value was extracted, return 0 indicating an invalid ordinal
        If String.IsNullOrWhiteSpace(numericValue) Then
            Return 0
        End If

        ' Convert numeric value to integer
        Dim num As Integer = Convert.ToInt32(numericValue)

        ' Bare digits come back unchanged.
        If suffix = "" Then
            Return num
        End If

        ' Special case: handle exceptions for the teens
        Dim numMod As Integer = num Mod 100
        ' Without this, "11th", "12th" and "13th" would fail the last-digit test below, which asks
        ' for st, nd or rd. Any other suffix but "t", which expands to "th" below, is wrong for them.
        If numMod >= 11 AndAlso numMod <= 13 AndAlso suffix = "th" Then
            Return num
        ElseIf numMod >= 11 AndAlso numMod <= 13 AndAlso suffix <> "t" Then
            Return 0
        End If

        ' Check suffixes
        If num Mod 10 = 1 AndAlso suffix = "st" OrElse
            num Mod 10 = 2 AndAlso suffix = "nd" OrElse
            num Mod 10 = 3 AndAlso suffix = "rd" OrElse
            ((num Mod 10 >= 4 OrElse num Mod 10 = 0) AndAlso suffix = "th") Then
            Return num
        Else
            Select Case suffix
                Case "s"
                    suffix = "st"
                Case "n"
                    suffix = "nd"
                Case "r"
                    suffix = "rd"
                Case "t"
                    suffix = "th"
            End Select
        End If
        ' Special case: handle exceptions for the teens
        If numMod >= 11 AndAlso numMod <= 13 AndAlso suffix = "th" Then
            Return -num
        End If

        ' Check suffixes
        If num Mod 10 = 1 AndAlso suffix = "st" OrElse
            num Mod 10 = 2 AndAlso suffix = "nd" OrElse
            num Mod 10 = 3 AndAlso suffix = "rd" OrElse
            ((num Mod 10 >= 4 OrElse num Mod 10 = 0) AndAlso suffix = "th") Then
            Return -num
        End If

        ' Return 0 indicating an invalid ordinal
        Return 0
    End Function

    ''' <summary>
    ''' Years up to 1752 use the Julian rule of every fourth year, so 1700 is a leap year here
    ''' though not in the Gregorian calendar. Later years use Date.IsLeapYear. Year 0 is common, and
    ''' DateIsValid never passes a year above 9999.
    ''' </summary>
    Private Function LeapYear(YearInt As Integer) As Boolean
        If YearInt <= 1752 Then
            If YearInt = 0 Then Return False
            Return YearInt Mod 4 = 0

        Else
            Return Date.IsLeapYear(YearInt)
        End If
    End Function


    Private Sub DateTextBox_KeyDown(sender As Object,
        e As KeyEventArgs) Handles DateTextBox.KeyDown

        validDateEnteredGbl = False
        resultGbl = False

        Dim capitals As Boolean = System.Windows.Forms.Control.IsKeyLocked(Keys.CapsLock)

        If capitals Then
            DatesGroupBox.Text = New String(" "c, 43) & "Caps Lock Is On"
            DatesGroupBox.ForeColor = Color.Red
        Else
            DatesGroupBox.Text = " Type a Date ( d/m/y ), Or click the button"
            DatesGroupBox.ForeColor = Color.Black
        End If

        capitals = e.Shift OrElse System.Windows.Forms.Control.IsKeyLocked(Keys.CapsLock)
        ' At 19 characters or more the placeholder handling is skipped; the key itself is not
        ' blocked.
        If Len(DateTextBox.Text) >= 19 Then
            Exit Sub
        End If


        ' A space or one of these letters clears the placeholder before the key lands.
        If " ABCDEFGHIJLMNOPRSTUVYabcdefghijlmnoprstuvy".Contains(ChrW(e.KeyCode)) Then
            GoTo DateTextFirstTime
        End If

        ' Unshifted digits, minus, slash and backslash fall through. Any other key leaves the text
        ' as it is.
        If capitals OrElse (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) Then
            If capitals OrElse
                    e.KeyCode <> Keys.OemMinus AndAlso
                    e.KeyCode <> Keys.OemQuestion AndAlso
                        Not (e.KeyCode = Keys.OemPipe Or e.KeyCode = Keys.OemBackslash) Then 'backslash

                Exit Sub
            End If

            ' A separator typed into an empty or placeholder box puts the gray placeholder back
            ' instead.
            If DateTextBox.ForeColor = Color.Gray OrElse
                    Len(DateTextBox.Text) <= 0 Then

                dateChangedByProgram = True
                DateTextBox.Text = "Enter a Date"
                dateChangedByProgram = False
                DateTextBox.ForeColor = Color.Gray
                Return
            End If
        End If

DateTextFirstTime:

        If DateTextBox.ForeColor = Color.Gray OrElse
            LCase(DateTextBox.Text) = "enter a date" Then
            DateTextBox.ForeColor = Color.Black
            DateTextBox.Text = ""
        End If

    End Sub

    Private Sub DateTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles DateTextBox.KeyUp
        If justStarting = True Then Exit Sub
        ' A box holding nothing or only a separator goes back to the gray placeholder.
        If String.IsNullOrWhiteSpace(DateTextBox.Text) OrElse
            "/\-".Contains(DateTextBox.Text) Then
            dateChangedByProgram = True
            DateTextBox.Text = "Enter a date"
            dateChangedByProgram = False
            DateTextBox.ForeColor = Color.Gray
            Exit Sub
        End If
        DateAsEntered = DateTextBox.Text
    End Sub

    Private Sub UserAnswerTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles UserAnswerTextBox.KeyDown

        If "0123456ADEFHIMNORSTUWY".Contains(ChrW(e.KeyCode)) OrElse (e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad6) Then
            'first letter of a day of week, or its number, is typed then clear the box
            If UserAnswerTextBox.ForeColor = Color.Gray OrElse
                UserAnswerTextBox.Text = "Enter a weekday" OrElse
                UserAnswerTextBox.Text = "" Then
                UserAnswerTextBox.ForeColor = Color.Black
                AnswerChangedByProgram = True
                UserAnswerTextBox.Text = ""
                AnswerChangedByProgram = False
            End If
        End If

        If e.KeyCode = Keys.Enter Then
            'process the users answer
            CheckAnswer()
            Exit Sub
        End If

        Dim keyChar As Char = Convert.ToChar(e.KeyCode)
        If "0123456ADEFHIMNORSTUWY".Contains(keyChar) OrElse (e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad6) Then
            Exit Sub
        End If

        If e.Control Then
            Exit Sub
        End If

        If e.Alt Then
            Exit Sub
        End If

        ' Editing keys pass only when the box holds a real answer, not the placeholder.
        If e.KeyCode = Keys.Back _
            OrElse e.KeyCode = Keys.Delete _
            OrElse e.KeyCode = Keys.Left _
            OrElse e.KeyCode = Keys.Right _
            OrElse e.KeyCode = Keys.Home _
            OrElse e.KeyCode = Keys.End Then
            'these deletions may be fine depending on when they are pressed
            'so need more testing as to their state
            If UserAnswerTextBox.ForeColor <> Color.Gray _
               AndAlso UserAnswerTextBox.Text <> "Enter a weekday" _
               AndAlso UserAnswerTextBox.Text <> "" Then
                Exit Sub
            End If
        End If
        ' Every key not let through above, such as a 7, never reaches the box. So only weekday
        ' letters, the digits 0 to 6 and editing keys change the answer.
        e.SuppressKeyPress = True 'disable the keypress completely

    End Sub

    Private Sub UserAnswerTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles UserAnswerTextBox.KeyUp
        ' The placeholder comes back only once a valid date has been entered.
        If validDateEnteredGbl _
        AndAlso String.IsNullOrWhiteSpace(UserAnswerTextBox.Text) Then
            AnswerChangedByProgram = True
            UserAnswerTextBox.Text = "Enter a weekday"
            AnswerChangedByProgram = False
            UserAnswerTextBox.ForeColor = Color.Gray
            UserAnswerTextBox.SelectionStart = 0
            UserAnswerTextBox.SelectionLength = 0
        End If
    End Sub

    Private Sub EnterKey_Handler(sender As Object, e As KeyEventArgs) Handles CorrectTextBox.KeyDown,
         TheYearTextBox.KeyDown, CenturyContainsTextBox.KeyDown, MaxGregorianYearTextBox.KeyDown,
         MaxLogFilesTextbox.KeyDown

        ' Enter in these boxes moves focus to the first of the date and answer boxes that still
        ' shows a placeholder.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If DateTextBox.Text = "Enter a date" OrElse
                DateTextBox.ForeColor = Color.Gray Then
                DateTextBox.SelectionStart = 0
                DateTextBox.SelectionLength = 0
                DateTextBox.Focus()
                Exit Sub
            End If
            If UserAnswerTextBox.Text = "Enter a weekday" OrElse
                UserAnswerTextBox.ForeColor = Color.Gray Then
                UserAnswerTextBox.SelectionStart = 0
                UserAnswerTextBox.SelectionLength = 0
                UserAnswerTextBox.Focus()
                Exit Sub
            End If
            DateTextBox.SelectionStart = 0
            DateTextBox.SelectionLength = 0
            DateTextBox.ForeColor = Color.Gray
            DateTextBox.Focus()


        End If
    End Sub

End Class
