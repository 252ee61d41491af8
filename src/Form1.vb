' Sets up the main window of a Doomsday-rule weekday practice program. It holds fixed window sizes
' for each stage, the ini and log file locations, month and doomsday lookup tables, and many
' re-entry guard flags. Load fixes the window size and fills year captions and tooltips from the
' current year. Shown then applies defaults, reads the ini file that sits beside the executable,
' and picks today's log file name. Closing offers to save unsaved options and trims old logs, and
' the Show log button creates the log folder and file when needed before opening the folder.
Imports System.ComponentModel
Imports System.Math
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Width and height for each window stage. Load applies the Init pair and also sets MinimumSize
    ''' and MaximumSize to it, so the user cannot resize the window.
    ''' </summary>
    Private Const InitWidth As Integer = 624
    Private Const InitHeight As Integer = 204

    Private Const WorkWidth As Integer = 624
    Private Const WorkHeight As Integer = 643

    Private Const CheckWidth As Integer = 624
    Private Const CheckHeight As Integer = 177

    Private Const MissingFormWidth As Integer = 624
    Private Const MissingFormHeight As Integer = 350

    ''' <summary>
    ''' Left and Top give a position in pixels, alongside this width and height.
    ''' </summary>
    Private Const MissingDatesWidth As Integer = 624
    Private Const MissingDatesHeight As Integer = 150
    Private Const MissingDatesLeft As Integer = 3
    Private Const MissingDatesTop As Integer = 164

    Private Const RevisedFormWidth As Integer = 624
    Private Const RevisedFormHeight As Integer = 320

    Private Const RevisedDatesWidth As Integer = 624
    Private Const RevisedDatesHeight As Integer = 140
    Private Const RevisedDatesLeft As Integer = 3
    Private Const RevisedDatesTop As Integer = 164

    Private Const iniFileName As String = "Doomsday.ini"
    Private Const LogDirConst As String = "DoomsdayLogs"

    Private DateToday As String
    Private logFileName As String
    ''' <summary>
    ''' Sits under the user's local application data folder. Nothing creates it until the Show log
    ''' button is clicked.
    ''' </summary>
    Private logPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), LogDirConst)
    Private exePath As String
    Private iniPath As String
    Private DoomsdayDateText As String
    Private PickDateText As String
    Private PreviousYearOption As String
    Private PreviousMaxYearOption As String
    Private PreviousCenturyOption As String
    Private PreviousMaxLogFiles As String
    Private PreviousDate As String
    Private UserWeekday As String
    Private PreviousUserWeekday As String
    Private YearCursorPos As Integer
    Private CenturyCursorPos As Integer
    Private MaxLogFilesPos As Integer
    ''' <summary>
    ''' Matches the system double-click time. It becomes Timer1's interval when the log folder is
    ''' opened, right after DoNotReEnter is set.
    ''' </summary>
    Private timerInterval As Integer = SystemInformation.DoubleClickTime
    Private questDayNumber As Integer
    Private questYear As Integer
    Private questMonth As Integer
    Private questDayOfMonth As Integer
    Private questWeekday As Integer
    Private MnemonicLabelInitRight As Integer
    Private FinalLabelInitRight As Integer

    ''' <summary>
    ''' Index 0 is Sunday, the same order as .NET's DayOfWeek values.
    ''' </summary>
    Private TheWeekdays() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
    ''' <summary>
    ''' The empty entry at index 0 lets month numbers 1 to 12 index the array directly.
    ''' </summary>
    Private monthNames() As String = {"", "January", "February", "March", "April", "May", "June",
    "July", "August", "September", "October", "November", "December"}
    ''' <summary>
    ''' The -1 at index 0 keeps month numbers aligned. February holds the common-year length, 28.
    ''' </summary>
    Private daysInMonths() As Integer = {-1, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
    ''' <summary>
    ''' For each month, the day that falls on the year's doomsday in a common year. For example, 4
    ''' for April means 4 April and 12 for December means 12 December.
    ''' </summary>
    Private DoomsdayList() As Integer = {-1, 3, 28, 7, 4, 9, 6, 11, 8, 5, 10, 7, 12}

    ''' <summary>
    ''' Guard flags. Load resets each one of these to False.
    ''' </summary>
    Private YearChangeRunning As Boolean
    Private maxYearChangeRunning As Boolean
    Private CenturyChangeRunning As Boolean
    Private UserAnsRunning As Boolean
    Private CompleteUserAnswerRunning As Boolean
    Private MaxLogFilesRunning As Boolean
    Private DateChangeRunning As Boolean
    Private DateIsValidRunning As Boolean
    Private TheYearGotFocusRunning As Boolean
    Private TheYearLostFocusRunning As Boolean
    Private CheckYourAnswerRunning As Boolean
    Private DelFlag As Boolean
    Private LogErrorGiven As Boolean
    Private optionsSavedGbl As Boolean
    Private validDateEnteredGbl As Boolean
    Private resultGbl As Boolean
    ''' <summary>
    ''' Stays True until Form1_Shown has finished its startup work.
    ''' </summary>
    Private justStarting As Boolean = True
    Private dateChangedByProgram As Boolean = False
    Private DoNotReEnter As Boolean = False

    Private AnswerChangedByProgram As Boolean = False
    Private setTestRunning As Boolean = False
    Private randomTestRunning As Boolean = False
    Private runningTest As Boolean = False
    Private CheckForZeroOptionsRunning As Boolean = False

    Private VB_Weekday As String
    Private DateAsEntered As String
    Private rand As New Random

    Friend WithEvents Label29 As Label
    Friend WithEvents AddToAnchorAndTwelvesLabel As Label
    Friend WithEvents GetDoomsdayLabel As Label
    Friend WithEvents YearsRemainderLabel As Label
    Friend WithEvents AddTwelvesTextBox As TextBox
    Friend WithEvents FinalLabel As Label
    Friend WithEvents AddToAnchorTwelvesAndRemLabel As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents DoomsdayWeekdayLabel As Label
    Friend WithEvents TwoDigitCenturyLabel As Label
    Friend WithEvents DoomsdayTitleLabel As Label
    Friend WithEvents CenturyAnchorTitleLabel As Label
    Friend WithEvents TwelvesLabel As Label
    Friend WithEvents FinalWeekdayTextBox As TextBox
    Friend WithEvents AnchorTextBox As TextBox
    Friend WithEvents LeapYearsInRemainderTextBox As TextBox
    Friend WithEvents AddRemainderTextBox As TextBox
    Friend WithEvents JulianGregorianLinkCheckBox As CheckBox
    Friend WithEvents JulianGregorianLinkTextBox As TextBox
    Friend WithEvents DoomsdayToFinalLabel As Label
    Friend WithEvents DateOfDoomsdayLabel As Label
    Friend WithEvents ReqWeekdayLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Builds the designer controls before the Load event runs.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    '  Handle form events.

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The self-test button starts hidden and disabled.
        SelfTestButton.Visible = False
        SelfTestButton.Enabled = False

        Size = New Size(InitWidth, InitHeight)

        MaximumSize = Size
        MinimumSize = Size

        Dim yearText As String
        Dim thisYear As Integer = Now.Year
        yearText = $"{thisYear}"

        ' Both Previous options start as the current year, the same text SetInitialDefaults later
        ' puts in both boxes during Shown.
        PreviousYearOption = yearText

        'Position the cursor in the text box.
        TheYearTextBox.Select(TheYearTextBox.Text.Length, 0)
        ' The position comes from yearText and not from the box, because the box is only filled in
        ' Shown. A four-digit year gives 4.
        YearCursorPos = yearText.Length

        PreviousCenturyOption = yearText
        'Position the cursor in the text box.
        CenturyContainsTextBox.Select(CenturyContainsTextBox.Text.Length, 0)
        CenturyCursorPos = yearText.Length

        ThisYearCheckBox.Text = $"This year ({thisYear})"
        LastYearCheckBox.Text = $"Last year ({thisYear - 1})"
        NextYearCheckBox.Text = $"Next year ({thisYear + 1})"
        '   set tool tips

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.SetToolTip(ThisYearCheckBox, $"Tick the box to include {thisYear} in the random date selection.")
        ToolTip1.SetToolTip(LastYearCheckBox, $"Tick the box to include {thisYear - 1} in the random date selection.")
        ToolTip1.SetToolTip(NextYearCheckBox, $"Tick the box to include {thisYear + 1} in the random date selection.")

        ' Integer division truncates to the century start. For example, 2047 \ 100 = 20, and 20 *
        ' 100 gives 2000, so the tooltip reads 2000 to 2099.
        Dim CurrentCentury As Integer = (thisYear \ 100) * 100
        ToolTip1.SetToolTip(CurrentCenturyCheckBox,
                            $"Tick the box to include dates from the years {CurrentCentury} to {CurrentCentury + 99}")

        PreviousDate = ""
        UserWeekday = ""

        MnemonicsForm.Hide()
        ShowMnemonicsButton.Text = "Show mnemonics"

        NotesForm.Hide()
        NotesButton.Text = "Show notes"

        YearChangeRunning = False
        maxYearChangeRunning = False
        CenturyChangeRunning = False
        UserAnsRunning = False
        CompleteUserAnswerRunning = False
        LogErrorGiven = False
        DateChangeRunning = False
        TheYearGotFocusRunning = False
        TheYearLostFocusRunning = False
        DateIsValidRunning = False
        MaxLogFilesRunning = False

        CheckYourAnswerRunning = False
        PreviousUserWeekday = ""

        ' Right edges are captured once at startup, before any text change can move the labels.
        MnemonicLabelInitRight = MnemonicLabel.Left + MnemonicLabel.Width
        FinalLabelInitRight = FinalLabel.Left + FinalLabel.Width

        DateTextBox.ForeColor = Color.Gray
        DateTextBox.SelectionStart = 0
        DateTextBox.SelectionLength = 0

        ' AnswerChangedByProgram is raised only while the program clears the answer box, so this
        ' edit can be told apart from user typing.
        AnswerChangedByProgram = True
        UserAnswerTextBox.Text = ""
        AnswerChangedByProgram = False

        ' Options count as saved at startup, so closing without changes skips the save prompt.
        optionsSavedGbl = True
        SaveOptionsButton.Enabled = True
        SaveOptionsButton.Text = "Save options"

        validDateEnteredGbl = False


    End Sub

    Private Sub Form1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Defaults are set first so the ini file can overwrite them. exePath must be found before
        ' iniPath is built from it.
        SetInitialDefaults()
        GetPathExeDir()

        iniPath = exePath & "\" & iniFileName
        ReadIniOptionsFile()
        ' The date is formatted as year-month-day, so names sort by date and give one log per day.
        DateToday = String.Format("{0:yyyy-MM-dd}", DateTime.Now)
        logFileName = "Doomsday " & DateToday & ".log"

        ' If the log directory holds today's "(2).log" file then set the log file name to it.

        If Directory.Exists(logPath) Then

            ' If a "(2)" variant of today's log exists, that file is used instead of the plain
            ' name.
            If File.Exists(logPath & "\" & "Doomsday " & DateToday & " (2).log") Then

                logFileName = "Doomsday " & DateToday & " (2).log"

            End If
        End If

        DateTextBox.Focus()

        justStarting = False

    End Sub

    Private Sub MainForm_Closing() Handles Me.Closing

        Dim fileCount As Integer
        Dim reply As Microsoft.VisualBasic.MsgBoxResult

        Dim pPath As String = logPath & "\"
        Dim pFilter As String = "Doomsday *.log"

        ' An empty box keeps 10 logs, as in the designer and WriteIniOptionsFile.
        If MaxLogFilesTextbox.Text = "" Then
            MaxLogFilesTextbox.Text = "10"
        End If

        ' The save prompt only appears when options changed since the last save.
        If Not optionsSavedGbl Then
            reply = MsgBox("Do you want to save your selected options?", vbYesNo, "Selected Options Not Saved")
            If reply = vbYes Then
                WriteIniOptionsFile()
            End If
        End If

        ' With no log folder there is nothing to trim.
        If Not Directory.Exists(logPath) Then
            Exit Sub
        End If

        fileCount = CInt(MaxLogFilesTextbox.Text)
        ' The filter matches both plain and "(2)" logs. OrderBy puts the oldest creation time
        ' first, so Take picks from the oldest.
        Dim files = Directory.GetFiles(pPath, pFilter)
        Dim logFiles As List(Of FileInfo) = (From filePath In files Select New FileInfo(filePath)).OrderBy(Function(fileInfo) fileInfo.CreationTime).ToList
        ' Only the newest fileCount files are kept: with 12 logs and fileCount 10, the oldest 2
        ' are deleted. When there are fewer logs than fileCount, Take gets a negative count and
        ' returns nothing.
        Dim filesToDelete = logFiles.Take(logFiles.Count - fileCount)
        Dim rep As Integer

        ' A single surplus log is deleted without asking. Deleting two or more needs the user's
        ' Yes.
        If filesToDelete.Count > 0 Then
            rep = MsgBoxResult.Yes
            If filesToDelete.Count > 1 Then
                rep = MsgBox($"About to delete {filesToDelete.Count} older log files, keeping {fileCount}." & vbCrLf & vbCrLf &
                              "Continue with delete?", vbYesNo, "Deleting old log files")
            End If
            If rep = MsgBoxResult.Yes Then
                For Each logFile In filesToDelete

                    Try
                        logFile.Delete()
                    Catch ex As Exception
                        MsgBox($"Error deleting file {logFile.FullName}" & vbCrLf & vbCrLf &
                               ex.Message & vbCrLf & vbCrLf &
                               "Program will exit.", MsgBoxStyle.OkOnly, "Unable to Delete file")
                        ' The first failed delete ends the loop, so the remaining older logs stay
                        ' on disk.
                        Exit Sub
                    End Try

                Next
            End If
        End If

    End Sub

    ' End MainFormClosing

    Private Sub SetInitialDefaults()

        ' thisYear is reused below, overwritten with its century start for the caption.
        Dim thisYear As Integer = Now.Year

        ThisYearCheckBox.Checked = True
        LastYearCheckBox.Checked = True
        NextYearCheckBox.Checked = True
        TheYearCheckBox.Checked = False
        JulianCheckBox.Checked = False
        GregorianCheckBox.Checked = False
        JulianGregorianLinkCheckBox.Checked = False
        CurrentCenturyCheckBox.Checked = False

        TheYearTextBox.Text = $"{thisYear}"
        CenturyContainsTextBox.Text = $"{thisYear}"

        ' The default upper limit for Gregorian years, applied before the ini file is read.
        MaxGregorianYearTextBox.Text = "2799"

        thisYear = (thisYear \ 100) * 100
        CurrentCenturyCheckBox.Text = $"Current century (the years {thisYear} to {thisYear + 99})"

    End Sub

    Private Sub GetPathExeDir()

        '  Get path to the program and ini file.

        exePath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    End Sub

    Private Sub ShowLogButton_Click(sender As Object, e As System.EventArgs) Handles ShowLogButton.Click

        ' The empty branch ignores clicks while DoNotReEnter is set.
        If DoNotReEnter Then

        Else

            If Not Directory.Exists(logPath) Then
                Directory.CreateDirectory(logPath)
            End If

            If Not File.Exists(logPath & "\" & logFileName) Then
                ' CreateText opens a writer on a new empty file. Dispose closes it right away so
                ' the file is not left locked.
                File.CreateText(logPath & "\" & logFileName).Dispose()
            End If

            DoNotReEnter = True

            Timer1.Interval = timerInterval
            Timer1.Start()

            ' Starting a process on a folder path opens that folder in the system's file browser.
            Process.Start(logPath)

        End If
    End Sub

End Class
