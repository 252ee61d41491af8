' Appends each answered date query to a log file, and saves and restores the options panel through
' a plain text file. WriteLog opens the log for appending, adds two heading lines and a blank line
' when the file is nearly empty, then writes one padded line per query. If the log cannot be
' opened it switches once to a " (2).log" name, and after that warns only once.
' WriteIniOptionsFile writes one "value name" line per option and ReadIniOptionsFile parses that
' same layout back. The TextChanged handlers keep a guard flag, a previous value and a caret
' position each, so they can roll back entries longer than four characters without re-entering
' themselves; MaxGregorianYearTextBox_TextChanged and TheYearTextBox_TextChanged share
' YearCursorPos.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class Form1
    Inherits Form

    Private Sub WriteLog(Optional ByRef RunningTest As Boolean = False)
        'This proc writes the result and time of all tests.

        Dim logWriter As StreamWriter
        ' Widths of the six log columns, applied with PadRight; PadRight never truncates, so a
        ' field longer than its width pushes the later columns to the right.
        Dim columns() As Integer = {10, 20, 20, 12, 12, 9}
        Dim Heading As String

        ' The folder is created first, so a failure to open the log comes from the file itself,
        ' not from a missing folder.
        If Not Directory.Exists(logPath) Then
            Directory.CreateDirectory(logPath)
        End If

        Dim NewFile As Boolean = False
        ' If the open fails, Firstlog sets NewFile and normally renames logFileName to the " (2)"
        ' name, and Resume Next carries on after the failed line. The NewFile branch then retries
        ' with the new name.
        On Error GoTo Firstlog
        logWriter = My.Computer.FileSystem.OpenTextFileWriter(logPath & "\" & logFileName, True)
        On Error GoTo 0
        If NewFile Then
            ' A second failure goes to LogFileError, which has no Resume, so nothing is logged on
            ' this call; the next call uses whatever logFileName the handler left.
            On Error GoTo LogFileError
            logWriter = My.Computer.FileSystem.OpenTextFileWriter(logPath & "\" & logFileName, True)
            On Error GoTo 0
        End If

        ' A file under 9 bytes counts as new, so the two heading lines and a blank line appear
        ' only at the top of each log.
        If FileLen(logPath & "\" & logFileName) < 9 Then
            Heading = "  Time".PadRight(columns(0)) & "Date as".PadRight(columns(1)) _
            & "     Date".PadRight(columns(2)) & "User's".PadRight(columns(3)) _
            & "Result".PadRight(columns(4)) & "True".PadRight(columns(5))
            logWriter.WriteLine(Heading)

            Heading = " of day".PadRight(columns(0)) & "Entered".PadRight(columns(1)) _
            & "     Query".PadRight(columns(2)) & "Answer".PadRight(columns(3)) _
            & "Compared".PadRight(columns(4)) & "Weekday".PadRight(columns(5))
            logWriter.WriteLine(Heading)
            logWriter.WriteLine("")
        End If
        ' RunningTest is ByRef, so clearing it here stops the caller's flag from writing the
        ' marker again on a later call.
        If RunningTest Then
            logWriter.WriteLine("Running built-in tests")
            logWriter.WriteLine("")
            RunningTest = False
        End If

        ' With no date typed, only the headings or the test marker are written, and the writer is
        ' closed before leaving.
        If Trim(DateTextBox.Text) = "" Then
            logWriter.Close()
            Exit Sub
        End If

        Dim DateQueriedAsText As String = ""
        ' A leading space aligns one-digit days. For example day 5 of year 812 gives " 5 ", the
        ' month name, then "0812", because {0:D4} pads the year to four digits.
        If questDayOfMonth <= 9 Then
            DateQueriedAsText = " "
        End If
        DateQueriedAsText &= questDayOfMonth & " " & monthNames(questMonth) & Space(1) _
        & String.Format("{0:D4}", questYear)

        ' DateAsEntered is kept between calls; the box text is used only while it is Nothing, not
        ' when it holds an empty string.
        If IsNothing(DateAsEntered) Then
            DateAsEntered = DateTextBox.Text
        End If
        Dim aLogLine As String = Now.ToString("HH:mm:ss").PadRight(columns(0)) _
      & DateAsEntered.PadRight(columns(1)) _
        & DateQueriedAsText.PadRight(columns(2)) _
        & UserAnswerTextBox.Text.PadRight(columns(3))

        ' The whole answer must equal the weekday name, ignoring case. Any other text, including a
        ' shortened name, is logged as "X" beside the true weekday.
        If LCase(UserAnswerTextBox.Text) <> LCase(TheWeekdays(questWeekday)) Then
            aLogLine &= "X".PadRight(columns(4)) _
            & TheWeekdays(questWeekday).PadRight(columns(5))
        Else
            aLogLine &= "Correct".PadRight(columns(4)) _
            & TheWeekdays(questWeekday).PadRight(columns(5))
        End If

        logWriter.WriteLine(aLogLine)
        logWriter.Close()
        Exit Sub

' Reached when the first open fails. If the name is already the " (2)" name, the user is warned
' only once per run through LogErrorGiven, and the retry that follows fails again.
Firstlog:
        NewFile = True
        Heading = "Doomsday " & DateToday & " (2).log"
        If logFileName = Heading Then
            If Not LogErrorGiven Then
                MsgBox("Cannot write to the log file." & vbCrLf & vbCrLf _
                & "Continuing without recording dates and answers.", vbCritical _
                , "Error writing log file")
                LogErrorGiven = True
            End If
        Else
            logFileName = Heading
        End If
        Resume Next
' Same renaming as Firstlog, but the sub then ends without writing the current line.
LogFileError:
        NewFile = True
        Heading = "Doomsday " & DateToday & " (2).log"
        If logFileName = Heading Then
            If Not LogErrorGiven Then
                MsgBox("Cannot write to the log file." & vbCrLf & vbCrLf _
                & "Continuing without recording dates and answers.", vbCritical _
                , "Error writing log file")
                LogErrorGiven = True
            End If
        Else
            logFileName = Heading
        End If
    End Sub

    Private Sub SaveOptionsButton_Click(sender As Object, e As EventArgs) _
    Handles SaveOptionsButton.Click
        'Check all options and list in a text file.
        'If text is changed 0 or 1 BC display this accordingly.

        WriteIniOptionsFile()

        ' WriteIniOptionsFile runs first and fills an empty box with a default, unless the file
        ' cannot be written; Val then reads an empty box as 0. The file is written even when the
        ' year is below 1752; the box is then only marked red and focused.
        If Val(MaxGregorianYearTextBox.Text) < 1752 Then
            MaxGregorianYearTextBox.ForeColor = Color.Red
            MaxGregorianYearTextBox.Focus()
        Else
            DateTextBox.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Overwrites the options file, since append is False. It writes a header, a blank line, "Yes"
    ''' or "No" plus the name of each checkbox, "value name" for each text box, and finally the
    ''' century checkbox caption. ReadIniOptionsFile depends on this layout: the header contains
    ''' "Initialisation", which the reader skips because it contains "initial".
    ''' </summary>
    Private Sub WriteIniOptionsFile()
        Dim writer As StreamWriter

        ' Only the open is covered, because On Error GoTo 0 follows it. A failure there leaves
        ' writer as Nothing, and CannotWrite reports it and keeps the button enabled.
        On Error GoTo CannotWrite
        writer = My.Computer.FileSystem.OpenTextFileWriter(iniPath, False)
        On Error GoTo 0
        writer.WriteLine("Doomsday Options Initialisation - " & Now.ToString("d MMMM yyyy HH:mm:ss"))
        Dim Optionstring As String = ""
        writer.WriteLine(Optionstring)

        Optionstring = If(ThisYearCheckBox.Checked, "Yes", "No")
        Optionstring &= " ThisYearCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(LastYearCheckBox.Checked, "Yes", "No")
        Optionstring &= " LastYearCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(NextYearCheckBox.Checked, "Yes", "No")
        Optionstring &= " NextYearCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(TheYearCheckBox.Checked, "Yes", "No")
        Optionstring &= " TheYearCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(JulianCheckBox.Checked, "Yes", "No")
        Optionstring &= " JulianCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(GregorianCheckBox.Checked, "Yes", "No")
        Optionstring &= " GregorianCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(JulianGregorianLinkCheckBox.Checked, "Yes", "No")
        Optionstring &= " JulianGregorianLinkCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(CurrentCenturyCheckBox.Checked, "Yes", "No")
        Optionstring &= " CurrentCenturyCheckBox"
        writer.WriteLine(Optionstring)

        Optionstring = If(CenturyContainsCheckBox.Checked, "Yes", "No")
        Optionstring &= " CenturyContainsCheckBox"
        writer.WriteLine(Optionstring)

        'Save textboxes
        If MaxGregorianYearTextBox.Text = "" Then
            ' An empty maximum year is filled with the current year plus 1000, for example 2025
            ' gives 3025. Setting Text raises the box's TextChanged handler unless its guard is
            ' set.
            MaxGregorianYearTextBox.Text = CStr(Now.Year + 1000)
        End If
        Optionstring = MaxGregorianYearTextBox.Text & " MaxGregorianYearTextBox"
        writer.WriteLine(Optionstring)

        'Save 0 BC as 1 BC
        If TheYearTextBox.Text = "" Then
            ' Year zero is stored as "1 BC". "0" is how ZeroYearTextBox_GotFocus shows it while
            ' the box has focus, so saving from a focused box still writes "1 BC".
            TheYearTextBox.Text = CStr(Now.Year)
        ElseIf TheYearTextBox.Text = "1 BC" OrElse TheYearTextBox.Text = "0" Then
            TheYearTextBox.Text = "1 BC"
        End If
        Optionstring = TheYearTextBox.Text & " TheYearTextBox"
        writer.WriteLine(Optionstring)

        'Save 0 BC as 1 BC
        If CenturyContainsTextBox.Text = "" Then
            CenturyContainsTextBox.Text = CStr(Now.Year)
        ElseIf CenturyContainsTextBox.Text = "1 BC" _
        OrElse CenturyContainsTextBox.Text = "0" Then
            CenturyContainsTextBox.Text = "1 BC"
        End If
        Optionstring = CenturyContainsTextBox.Text & " CenturyContainsTextBox"
        writer.WriteLine(Optionstring)

        If MaxLogFilesTextbox.Text = "" Then
            MaxLogFilesTextbox.Text = "10"
        End If
        ' The trailing words are what the reader looks for ("recent log files") to route this
        ' value to MaxLogFilesTextbox.
        Optionstring = MaxLogFilesTextbox.Text & " Recent log files to keep"
        writer.WriteLine(Optionstring)

        ' The caption is saved as a whole line; the reader restores it only if it contains
        ' "current century".
        writer.WriteLine(CurrentCenturyCheckBox.Text)

        writer.Close()
        writer.Dispose()
        ' The button stays disabled until one of the TextChanged handlers marks the options
        ' unsaved again.
        optionsSavedGbl = True
        SaveOptionsButton.Enabled = False
        SaveOptionsButton.Text = "Options saved"
        Exit Sub
CannotWrite:
        MsgBox("Cannot write to " & iniPath & " ." & vbCrLf & vbCrLf _
        & "Options not saved.", vbExclamation, "Cannot write to " & iniPath)
        If Not IsNothing(writer) Then
            writer.Close()
            writer.Dispose()
        End If
        optionsSavedGbl = False
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"
    End Sub

    Private Sub ReadIniOptionsFile()
        ' Stays True unless some checkbox line says yes; no file, or a file with every checkbox No
        ' or with none, is followed by SetInitialDefaults.
        Dim DefaultStatus As Boolean = True
        Dim ChecktoSet As Boolean
        ' With no file, the parsing is skipped and DefaultStatus stays True, so defaults are
        ' applied.
        If File.Exists(iniPath) Then
            Dim iniFileNumber As Integer = FreeFile()

            On Error GoTo CannotRead
            ' LockWrite lets other readers open the file but not writers. An open failure goes to
            ' CannotRead, which reports it and marks the options unsaved without applying
            ' defaults.
            FileOpen(iniFileNumber, iniPath, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            On Error GoTo 0
            Dim InitLine As String
            Dim pos As Integer = -1
            Do Until EOF(iniFileNumber)
                ' Lines are trimmed before the skip tests. Blank lines, the header, and the
                ' caption line (kept as typed, before lowercasing) are handled first.
                InitLine = Trim(LineInput(iniFileNumber))

                If InitLine = "" Then Continue Do
                If InitLine.IndexOf("initial", StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Continue Do
                End If
                If InitLine.IndexOf("current century", StringComparison.OrdinalIgnoreCase) >= 0 Then
                    CurrentCenturyCheckBox.Text = InitLine
                    Continue Do
                End If

                InitLine = LCase(InitLine)

                'Ensure any tabs replaced by spaces
                InitLine = Replace(InitLine, vbTab, " ")
                ' Tabs become spaces and runs of spaces collapse, so pos, the 1-based InStr of the
                ' first space, sits right after the first word. It is 0 when there is no space.
                While InStr(InitLine, "  ") > 0
                    InitLine = Replace(InitLine, "  ", " ")
                End While
                pos = InStr(InitLine, " ")

                ' A line starting with "yes" or "no" is a checkbox line. For "yes
                ' thisyearcheckbox", pos is 4 and the tail is "thisyearcheckbox". IndexOf finds
                ' "checkbox" at 0-based index 8, and Mid(…, 1, 8) gives "thisyear".
                If Mid(InitLine, 1, 3) = "yes" OrElse Mid(InitLine, 1, 2) = "no" Then
                    'This is a checkbox line - yes or no
                    If Mid(InitLine, 1, 1) = "y" Then
                        DefaultStatus = False
                        ChecktoSet = True
                    ElseIf Mid(InitLine, 1, 1) = "n" Then
                        ChecktoSet = False
                    End If
                    'now strip off the tailend
                    InitLine = Mid(InitLine, pos + 1)
                    pos = InitLine.IndexOf("checkbox")

                    Dim boxLine As String = Mid(InitLine, 1, pos)
                    ' Matching is exact, so "julian" and "juliangregorianlink" cannot be confused
                    ' whatever their order. An unknown name changes nothing.
                    Select Case boxLine
                        Case "thisyear"
                            ThisYearCheckBox.Checked = ChecktoSet
                        Case "lastyear"
                            LastYearCheckBox.Checked = ChecktoSet
                        Case "nextyear"
                            NextYearCheckBox.Checked = ChecktoSet
                        Case "theyear"
                            TheYearCheckBox.Checked = ChecktoSet
                        Case "juliangregorianlink"
                            JulianGregorianLinkCheckBox.Checked = ChecktoSet
                        Case "julian"
                            JulianCheckBox.Checked = ChecktoSet
                        Case "gregorian"
                            GregorianCheckBox.Checked = ChecktoSet
                        Case "currentcentury"
                            CurrentCenturyCheckBox.Checked = ChecktoSet
                        Case "centurycontains"
                            CenturyContainsCheckBox.Checked = ChecktoSet
                    End Select

                ElseIf pos <= 5 Then
                    'This is textbox line
                    Dim valueString As String
                    ' A line with no space takes the value "0".
                    If pos = 0 Then
                        valueString = "0"
                    Else
                        valueString = Mid(InitLine, 1, pos - 1)
                    End If
                    If IsNumeric(valueString) Then
                        If InitLine.Contains("maxgregorianyeartextbox") Then
                            MaxGregorianYearTextBox.Text = valueString
                        ElseIf InitLine.Contains("centurycontainstextbox") Then
                            ' "1 bc centurycontainstextbox" gives value "1", which is numeric. Its
                            ' first four characters are "1 bc", so the box shows "1 BC"; a stored
                            ' "0" is shown the same way.
                            If Val(valueString) = 0 OrElse Mid(InitLine, 1, 4) = "1 bc" _
                            OrElse Mid(InitLine, 1, 4) = "1bc" Then
                                CenturyContainsTextBox.Text = "1 BC"
                            Else
                                CenturyContainsTextBox.Text = valueString
                            End If
                        ElseIf InitLine.Contains("theyeartextbox") Then
                            If Val(valueString) = 0 OrElse Mid(InitLine, 1, 4) = "1 bc" OrElse Mid(InitLine, 1, 4) = "1bc" Then
                                TheYearTextBox.Text = "1 BC"
                            Else
                                TheYearTextBox.Text = valueString
                            End If
                        ElseIf InitLine.Contains("recent log files") Then
                            MaxLogFilesTextbox.Text = valueString
                        End If
                    End If
                End If
            Loop
            FileClose(iniFileNumber)
        End If
        If DefaultStatus Then
            SetInitialDefaults()
        End If
        ' After a successful read, or when there is no file, the options count as saved.
        optionsSavedGbl = True
        SaveOptionsButton.Enabled = False
        SaveOptionsButton.Text = "Options saved"
        Exit Sub
CannotRead:
        MsgBox("Cannot read from " & iniPath & " ." & vbCrLf & vbCrLf _
        & "Continuing with current or default options.", vbExclamation, "Error reading " & iniPath)
        optionsSavedGbl = False
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"
    End Sub
    Private Sub MaxGregorianYearTextBox_TextChanged(sender As Object, e As EventArgs) _
    Handles MaxGregorianYearTextBox.TextChanged
        'If MaxGregorianYearTextBox is edited, and the length is
        'less than 5 characters, then the Gregorian checkbox is
        'automatically chacked or unchecked
        'Restrict the textboxes to only contain dates less than 2800
        'If the numeric is 1752 or more, checkbox is automatically checked
        'Otherwise unchecked
        'If less than 4 digits, and on entering a numeric character, this
        'Also needs to be checked against 2800 or more to show that a
        'Revised Julian calendar date is chosen.

        If justStarting OrElse maxYearChangeRunning Then Exit Sub
        ' The flag blocks re-entry when this handler sets Text itself. It also makes
        ' GregorianCheckBox_changed return without moving focus.
        maxYearChangeRunning = True
        optionsSavedGbl = False
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"

        Dim optionDate As String = Trim(MaxGregorianYearTextBox.Text)

        ' An empty box unticks Gregorian and clears the rollback value, so the next over-long
        ' entry restores an empty box.
        If optionDate = "" Then
            'Save option as possibly a single numeric
            PreviousMaxYearOption = ""
            MaxGregorianYearTextBox.Select(MaxGregorianYearTextBox.Text.Length, 0)
            GregorianCheckBox.Checked = False
            maxYearChangeRunning = False
            Exit Sub
        End If

        If IsNumeric(MaxGregorianYearTextBox.Text) Then
            ' A year below 1752 leaves before PreviousMaxYearOption is updated.
            If CInt(MaxGregorianYearTextBox.Text) < 1752 Then
                MaxGregorianYearTextBox.ForeColor = Color.Red
                ' Changing Checked raises GregorianCheckBox_changed, which returns at once while
                ' maxYearChangeRunning is set, so the focus stays in this box.
                GregorianCheckBox.Checked = False
                maxYearChangeRunning = False
                Exit Sub
            Else
                ' Any numeric year of 1752 or more ticks Gregorian and clears the red colour.
                GregorianCheckBox.Checked = True
                MaxGregorianYearTextBox.ForeColor = Color.Black
            End If
        End If

        ' A fifth character is undone: the previous text is restored and the caret moves back one.
        ' For example, typing into "2024" at the end makes "20245" with the caret at 5; the box
        ' goes back to "2024" with the caret at 4.
        If Len(optionDate) > 4 Then
            YearCursorPos = MaxGregorianYearTextBox.SelectionStart - 1
            MaxGregorianYearTextBox.Text = PreviousMaxYearOption
            MaxGregorianYearTextBox.Select(YearCursorPos, 0)
            maxYearChangeRunning = False
            Exit Sub
        ElseIf Not justStarting Then
            ' At 2800 or more, ShowRevisedJulian is shown and the exit skips updating
            ' PreviousMaxYearOption. A later rollback therefore returns to the last value below
            ' 2800.
            If Val(optionDate) >= 2800.0 Then
                OptionsGroupBox.ForeColor = Color.Red
                ShowRevisedJulian()
                maxYearChangeRunning = False
                Exit Sub
            End If
        End If

        ' Below 2800, the Revised Julian display is undone and the form is locked again at its
        ' initial size.
        RevisedJulianLabel.Visible = False
        OptionsGroupBox.Text = "Choose options to be included in random date selection"
        OptionsGroupBox.ForeColor = Color.Black
        ' Equal maximum and minimum sizes fix the form at InitWidth by InitHeight.
        Me.MaximumSize = New System.Drawing.Size(InitWidth, InitHeight)
        Me.MinimumSize = Me.MaximumSize

        ' Only here does the entry become the rollback point and caret position for the next
        ' over-long entry.
        YearCursorPos = MaxGregorianYearTextBox.SelectionStart
        PreviousMaxYearOption = MaxGregorianYearTextBox.Text
        maxYearChangeRunning = False
    End Sub
    Public Sub GregorianCheckBox_changed(sender As Object, e As EventArgs) _
    Handles GregorianCheckBox.CheckedChanged
        If justStarting OrElse maxYearChangeRunning Then Exit Sub
        ' Ticking Gregorian with an empty maximum year, or one below 1752, puts the caret at the
        ' end of that box so the year can be fixed. OrElse keeps CInt from seeing an empty string.
        If GregorianCheckBox.Checked Then
            'Ensure maxGregorianYearTextBox is at least 1752
            If MaxGregorianYearTextBox.Text = "" _
              OrElse CInt(MaxGregorianYearTextBox.Text) < 1752 Then
                MaxGregorianYearTextBox.SelectionStart = MaxGregorianYearTextBox.Text.Length
                MaxGregorianYearTextBox.SelectionLength = 0
                MaxGregorianYearTextBox.Focus()
            Else
                DateTextBox.Focus()
                DateTextBox.SelectionStart = 0
                DateTextBox.SelectionLength = 0
            End If
        Else
            DateTextBox.Focus()
            DateTextBox.SelectionStart = 0
            DateTextBox.SelectionLength = 0
        End If
    End Sub

    Private Sub TheYearTextBox_TextChanged(sender As Object, e As EventArgs) _
    Handles _
    TheYearTextBox.TextChanged
        'Restrict the textboxes to only contain dates less than 2800
        'If less than 4 digits, and on entering a numeric character, this
        'Also needs to be checked against 2800 or more to show that a
        'Revised Julian calendar date is chosen.

        If justStarting OrElse YearChangeRunning Then Exit Sub
        YearChangeRunning = True

        ' The sender is used rather than the control, but only TheYearTextBox raises this handler.
        Dim sendbox As TextBox = CType(sender, TextBox)
        optionsSavedGbl = False
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"

        Dim optionDate As String = Trim(sendbox.Text)

        If optionDate = "" Then
            'Save option as possibly a single numeric
            PreviousYearOption = ""
            sendbox.Select(sendbox.Text.Length, 0)
            YearChangeRunning = False
            Exit Sub
        End If

        ' Same four-character rollback as the maximum-year box, using PreviousYearOption but the
        ' shared YearCursorPos.
        If Len(optionDate) > 4 Then
            YearCursorPos = sendbox.SelectionStart - 1
            sendbox.Text = PreviousYearOption
            sendbox.Select(YearCursorPos, 0)
            YearChangeRunning = False
            Exit Sub
        ElseIf Not justStarting Then
            If Val(optionDate) >= 2800.0 Then
                OptionsGroupBox.ForeColor = Color.Red
                ShowRevisedJulian()
                YearChangeRunning = False
                Exit Sub
            End If
        End If

        RevisedJulianLabel.Visible = False
        OptionsGroupBox.Text = "Choose options to be included in random date selection"
        OptionsGroupBox.ForeColor = Color.Black
        Me.MaximumSize = New System.Drawing.Size(InitWidth, InitHeight)
        Me.MinimumSize = Me.MaximumSize
        YearCursorPos = sendbox.SelectionStart
        PreviousYearOption = sendbox.Text
        YearChangeRunning = False
    End Sub

    ''' <summary>
    ''' While editing, "1 BC" is shown as "0", since KeyPress accepts only digits. The assignment
    ''' raises the box's TextChanged handler, which marks the options unsaved.
    ''' </summary>
    Private Sub ZeroYearTextBox_GotFocus(sender As Object, e As EventArgs) _
   Handles TheYearTextBox.GotFocus, CenturyContainsTextBox.GotFocus
        If TheYearGotFocusRunning Then Exit Sub
        Dim sendbox As TextBox = CType(sender, TextBox)
        TheYearGotFocusRunning = True
        If sendbox.Text = "1 BC" Then
            sendbox.Text = "0"
        End If
        TheYearGotFocusRunning = False
    End Sub

    Private Sub ZeroYearTextBox_LostFocus(sender As Object, e As EventArgs) _
    Handles TheYearTextBox.LostFocus, CenturyContainsTextBox.LostFocus
        If TheYearLostFocusRunning Then Exit Sub
        Dim sendbox As TextBox = CType(sender, TextBox)
        TheYearLostFocusRunning = True
        ' On leaving, "0" becomes "1 BC" again and an empty box becomes the current year, so the
        ' box never stays empty or at "0" after losing focus.
        If sendbox.Text = "0" Then
            sendbox.Text = "1 BC"
        ElseIf sendbox.Text = "" Then
            sendbox.Text = CStr(Now.Year)
        End If
        TheYearLostFocusRunning = False
    End Sub
    Private Sub CenturyContainsTextBox_TextChanged(sender As Object, e As EventArgs) _
    Handles CenturyContainsTextBox.TextChanged

        ' Same pattern as the other year boxes, with its own flag, rollback value and caret
        ' position. An empty box leaves the Gregorian checkbox alone.
        If justStarting OrElse CenturyChangeRunning Then Exit Sub
        CenturyChangeRunning = True
        optionsSavedGbl = False
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"

        Dim optionDate As String = Trim(CenturyContainsTextBox.Text)

        If optionDate = "" Then
            'Save option as possibly a single numeric,
            'But don't change Gregorian checkbox
            PreviousCenturyOption = ""
            CenturyContainsTextBox.Select(CenturyContainsTextBox.Text.Length, 0)
            CenturyChangeRunning = False
            Exit Sub
        End If

        ' A fifth character restores PreviousCenturyOption and moves the caret back one.
        If Len(optionDate) > 4 Then
            CenturyCursorPos = CenturyContainsTextBox.SelectionStart - 1
            CenturyContainsTextBox.Text = PreviousCenturyOption
            CenturyContainsTextBox.Select(CenturyCursorPos, 0)
            CenturyChangeRunning = False
            Exit Sub
        ElseIf Not justStarting Then
            If Val(optionDate) >= 2800.0 Then
                OptionsGroupBox.ForeColor = Color.Red
                ShowRevisedJulian()
                CenturyChangeRunning = False
                Exit Sub
            End If
        End If
        RevisedJulianLabel.Visible = False
        OptionsGroupBox.Text = "Choose options to be included in random date selection"
        OptionsGroupBox.ForeColor = Color.Black
        Me.MaximumSize = New System.Drawing.Size(InitWidth, InitHeight)
        Me.MinimumSize = Me.MaximumSize
        CenturyCursorPos = CenturyContainsTextBox.SelectionStart
        PreviousCenturyOption = CenturyContainsTextBox.Text
        CenturyChangeRunning = False
    End Sub
    Private Sub MaxLogFilesTextbox_TextChanged(sender As Object, e As EventArgs) _
Handles MaxLogFilesTextbox.TextChanged
        'This replicates maxYearTextBox, but without the checkbox interaction
        'Accepts any positive integer

        If justStarting OrElse MaxLogFilesRunning Then Exit Sub
        MaxLogFilesRunning = True

        ' The text is rewritten as CInt's digits, so "007" becomes "7" and text that is not
        ' numeric becomes empty.
        Dim optionNum As String = ""
        optionsSavedGbl = False
        Dim currentLogLength = MaxLogFilesTextbox.Text.Length
        If IsNumeric(MaxLogFilesTextbox.Text) Then
            optionNum = CStr(CInt(MaxLogFilesTextbox.Text))
        End If
        Dim newLogLength As Integer = optionNum.Length
        'Set cursor to keep it in same position
        If MaxLogFilesTextbox.SelectionStart >= currentLogLength - newLogLength Then
            MaxLogFilesTextbox.SelectionStart -= (currentLogLength - newLogLength)
        Else
            MaxLogFilesTextbox.SelectionStart = 0
        End If
        MaxLogFilesTextbox.Text = optionNum

        ' More than four digits restores PreviousMaxLogFiles, with the caret one back but not
        ' below 0.
        If Len(optionNum) > 4 Then
            MaxLogFilesPos = MaxLogFilesTextbox.SelectionStart - 1
            If MaxLogFilesPos < 0 Then MaxLogFilesPos = 0
            MaxLogFilesTextbox.Text = PreviousMaxLogFiles
            MaxLogFilesTextbox.Select(MaxLogFilesPos, 0)
            MaxLogFilesRunning = False
            Exit Sub
        ElseIf Val(optionNum) >= 100.0 Then
            MaxLogFilesLabel.Text = "That's a lot of files to keep!"
            MaxLogFilesLabel.ForeColor = Color.Red
        Else
            MaxLogFilesLabel.Text = "Keep this many recent log files"
            MaxLogFilesLabel.ForeColor = Color.Black
        End If
        MaxLogFilesPos = MaxLogFilesTextbox.SelectionStart
        PreviousMaxLogFiles = MaxLogFilesTextbox.Text
        MaxLogFilesRunning = False
    End Sub

    ''' <summary>
    ''' Control characters such as backspace pass. Text pasted into a box does not pass through this
    ''' check, so the TextChanged handlers can still receive non-digits.
    ''' </summary>
    Private Sub Options_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles MaxLogFilesTextbox.KeyPress,
        MaxGregorianYearTextBox.KeyPress,
        TheYearTextBox.KeyPress,
        CenturyContainsTextBox.KeyPress
        'Only digits and control keys are accepted
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a valid date was already recorded or DateIsValid accepts the current text.
    ''' Only an empty box is handled here; for other invalid text it returns False and leaves the
    ''' display unchanged.
    ''' </summary>
    Private Function PrelimDateScan() As Boolean
        'Called before an answer is checked, shown or worked out.

        'So if there is no error, mostly likely reason for failure in getting the weekday
        'is that the Doomsday is not one of the tickboxed days
        'Is the date one of the options or is it a doomsday at all?

        If validDateEnteredGbl Then
            Return True
        End If
        'All date entries are checkedif valid and recorded as usual,
        'even if the text is changed after a valid date

        If DateIsValid() Then
            DatesGroupBox.Text = " Type a date ( d/m/y ), or click the button"
            DatesGroupBox.ForeColor = Color.Black
            DateTextBox.ForeColor = Color.Black
            Return True
        End If

        If Trim(DateTextBox.Text) = "" Then
            ' AnswerChangedByProgram is set around the clear so the answer box's handlers can tell
            ' the program changed it, not the user.
            AnswerChangedByProgram = True
            UserAnswerTextBox.Text = ""
            AnswerChangedByProgram = False
            DatesGroupBox.Text = "Please enter a date or click the button"
            DatesGroupBox.ForeColor = Color.Red
            DateTextBox.ForeColor = Color.Red

            DateTextBox.SelectionStart = 0
            DateTextBox.SelectionLength = 0
            DateTextBox.Focus()
            ' The form is locked at its initial size, as the option handlers do when the Revised
            ' Julian display is removed.
            MaximumSize = New System.Drawing.Size(InitWidth, InitHeight)
            MinimumSize = MaximumSize
        End If

        Return False

    End Function

    Private Function PrelimAnswerScan() As Boolean
        'Currently just checks first two characters are days of week abbreviations
        Dim userAnswer As String = UserAnswerTextBox.Text
        If Len(userAnswer) < 2 Then
            Return False
        Else
            ' The first two characters are looked up without case: "thursday" gives "th", found at
            ' 9, so True. Only an odd position starts an abbreviation, so "ot" from "MoTu" fails.
            ' Fewer than two characters always fail.
            Return InStr("SuMoTuWeThFrSa", Mid(userAnswer, 1, 2), CompareMethod.Text) Mod 2 = 1
        End If
    End Function

    ''' <summary>
    ''' Marks the date invalid and returns the caret to the date box: at the end of the text, or at
    ''' the start when the box still shows "Enter a date". It also clears the stored and typed
    ''' answer.
    ''' </summary>
    Private Sub TidyInvalidDate()
        CorrectTextBox.Text = "Invalid date"
        CorrectTextBox.ForeColor = Color.Red
        If DateTextBox.Text <> "Enter a date" Then
            DateTextBox.SelectionStart = DateTextBox.Text.Length
        Else
            DateTextBox.SelectionStart = 0
        End If
        DateTextBox.SelectionLength = 0
        DateTextBox.Focus()
        DateTextBox.ForeColor = Color.Red
        userWeekday = ""
        UserAnswerTextBox.Text = ""
    End Sub

End Class
