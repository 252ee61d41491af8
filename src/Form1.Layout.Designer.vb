Imports System.ComponentModel
Partial Class Form1
    Inherits Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SelfTestButton = New System.Windows.Forms.Button()
        Me.DatesGroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckAnswerButton = New System.Windows.Forms.Button()
        Me.NotesButton = New System.Windows.Forms.Button()
        Me.ShowLogButton = New System.Windows.Forms.Button()
        Me.ShowMnemonicsButton = New System.Windows.Forms.Button()
        Me.ShowWorkingButton = New System.Windows.Forms.Button()
        Me.CorrectTextBox = New System.Windows.Forms.TextBox()
        Me.UserAnswerTextBox = New System.Windows.Forms.TextBox()
        Me.DateTextBox = New System.Windows.Forms.TextBox()
        Me.ShowTrueAnswerButton = New System.Windows.Forms.Button()
        Me.GetRandomDateButton = New System.Windows.Forms.Button()
        Me.SaveOptionsButton = New System.Windows.Forms.Button()
        Me.TheYearTextBox = New System.Windows.Forms.TextBox()
        Me.GregorianCheckBox = New System.Windows.Forms.CheckBox()
        Me.CenturyContainsTextBox = New System.Windows.Forms.TextBox()
        Me.JulianCheckBox = New System.Windows.Forms.CheckBox()
        Me.TheYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.CurrentCenturyCheckBox = New System.Windows.Forms.CheckBox()
        Me.CenturyContainsCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThisYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MaxGregorianYearTextBox = New System.Windows.Forms.TextBox()
        Me.MaxLogFilesTextbox = New System.Windows.Forms.TextBox()
        Me.AnchorTextBox = New System.Windows.Forms.TextBox()
        Me.JulianGregorianLinkCheckBox = New System.Windows.Forms.CheckBox()
        Me.JulianGregorianLinkTextBox = New System.Windows.Forms.TextBox()
        Me.NextYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.MaxLogFilesLabel = New System.Windows.Forms.Label()
        Me.LastYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CalculationTitleLabel = New System.Windows.Forms.Label()
        Me.AddItToAnchorLabel = New System.Windows.Forms.Label()
        Me.DoomsdayDefinitionLabel = New System.Windows.Forms.Label()
        Me.AnchorCommentLabel = New System.Windows.Forms.Label()
        Me.AnchorLabelB = New System.Windows.Forms.Label()
        Me.OrLabel = New System.Windows.Forms.Label()
        Me.RevisedJulianLabel = New System.Windows.Forms.Label()
        Me.CalendarTitleLabel = New System.Windows.Forms.Label()
        Me.AnchorLabelA = New System.Windows.Forms.Label()
        Me.MnemonicLabel = New System.Windows.Forms.Label()
        Me.InMonthLabel = New System.Windows.Forms.Label()
        Me.AnchorDayLabel = New System.Windows.Forms.Label()
        Me.RemainderAddedWeekdayLabel = New System.Windows.Forms.Label()
        Me.TwelvesAddedWeekdayLabel = New System.Windows.Forms.Label()
        Me.DoomsdayDateLabel = New System.Windows.Forms.Label()
        Me.MissingDatesLabel = New System.Windows.Forms.Label()
        Me.DoomsdayLabel = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.AddToAnchorAndTwelvesLabel = New System.Windows.Forms.Label()
        Me.GetDoomsdayLabel = New System.Windows.Forms.Label()
        Me.YearsRemainderLabel = New System.Windows.Forms.Label()
        Me.AddTwelvesTextBox = New System.Windows.Forms.TextBox()
        Me.FinalLabel = New System.Windows.Forms.Label()
        Me.AddToAnchorTwelvesAndRemLabel = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DoomsdayWeekdayLabel = New System.Windows.Forms.Label()
        Me.TwoDigitCenturyLabel = New System.Windows.Forms.Label()
        Me.DoomsdayTitleLabel = New System.Windows.Forms.Label()
        Me.CenturyAnchorTitleLabel = New System.Windows.Forms.Label()
        Me.TwelvesLabel = New System.Windows.Forms.Label()
        Me.FinalWeekdayTextBox = New System.Windows.Forms.TextBox()
        Me.LeapYearsInRemainderTextBox = New System.Windows.Forms.TextBox()
        Me.AddRemainderTextBox = New System.Windows.Forms.TextBox()
        Me.DoomsdayToFinalLabel = New System.Windows.Forms.Label()
        Me.DateOfDoomsdayLabel = New System.Windows.Forms.Label()
        Me.ReqWeekdayLabel = New System.Windows.Forms.Label()
        Me.DatesGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SelfTestButton
        '
        Me.SelfTestButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SelfTestButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.SelfTestButton.ForeColor = System.Drawing.Color.Black
        Me.SelfTestButton.Location = New System.Drawing.Point(348, 12)
        Me.SelfTestButton.Name = "SelfTestButton"
        Me.SelfTestButton.Size = New System.Drawing.Size(22, 145)
        Me.SelfTestButton.TabIndex = 128
        Me.SelfTestButton.Text = "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "l" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "f" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "t" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "t" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.SelfTestButton, "Not visible in release versions.")
        Me.SelfTestButton.UseVisualStyleBackColor = False
        '
        'DatesGroupBox
        '
        Me.DatesGroupBox.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DatesGroupBox.Controls.Add(Me.CheckAnswerButton)
        Me.DatesGroupBox.Controls.Add(Me.NotesButton)
        Me.DatesGroupBox.Controls.Add(Me.ShowLogButton)
        Me.DatesGroupBox.Controls.Add(Me.ShowMnemonicsButton)
        Me.DatesGroupBox.Controls.Add(Me.ShowWorkingButton)
        Me.DatesGroupBox.Controls.Add(Me.CorrectTextBox)
        Me.DatesGroupBox.Controls.Add(Me.UserAnswerTextBox)
        Me.DatesGroupBox.Controls.Add(Me.DateTextBox)
        Me.DatesGroupBox.Controls.Add(Me.ShowTrueAnswerButton)
        Me.DatesGroupBox.Controls.Add(Me.GetRandomDateButton)
        Me.DatesGroupBox.Location = New System.Drawing.Point(358, 12)
        Me.DatesGroupBox.Name = "DatesGroupBox"
        Me.DatesGroupBox.Size = New System.Drawing.Size(240, 145)
        Me.DatesGroupBox.TabIndex = 89
        Me.DatesGroupBox.TabStop = False
        Me.DatesGroupBox.Text = "Type a date ( d / m / y ), or click the button"
        '
        'CheckAnswerButton
        '
        Me.CheckAnswerButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.CheckAnswerButton.ForeColor = System.Drawing.Color.Black
        Me.CheckAnswerButton.Location = New System.Drawing.Point(14, 41)
        Me.CheckAnswerButton.Name = "CheckAnswerButton"
        Me.CheckAnswerButton.Size = New System.Drawing.Size(103, 22)
        Me.CheckAnswerButton.TabIndex = 90
        Me.CheckAnswerButton.Text = "Check answer"
        Me.ToolTip1.SetToolTip(Me.CheckAnswerButton, "Enter your weekday answer on the right," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and click here to check" &
    " it.")
        Me.CheckAnswerButton.UseVisualStyleBackColor = False
        '
        'NotesButton
        '
        Me.NotesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.NotesButton.ForeColor = System.Drawing.Color.Black
        Me.NotesButton.Location = New System.Drawing.Point(14, 116)
        Me.NotesButton.Name = "NotesButton"
        Me.NotesButton.Size = New System.Drawing.Size(103, 22)
        Me.NotesButton.TabIndex = 89
        Me.NotesButton.Text = "Show notes"
        Me.NotesButton.UseVisualStyleBackColor = False
        '
        'ShowLogButton
        '
        Me.ShowLogButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ShowLogButton.ForeColor = System.Drawing.Color.Black
        Me.ShowLogButton.Location = New System.Drawing.Point(123, 116)
        Me.ShowLogButton.Name = "ShowLogButton"
        Me.ShowLogButton.Size = New System.Drawing.Size(103, 22)
        Me.ShowLogButton.TabIndex = 88
        Me.ShowLogButton.Text = "Show log files"
        Me.ShowLogButton.UseVisualStyleBackColor = False
        '
        'ShowMnemonicsButton
        '
        Me.ShowMnemonicsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ShowMnemonicsButton.ForeColor = System.Drawing.Color.Black
        Me.ShowMnemonicsButton.Location = New System.Drawing.Point(123, 91)
        Me.ShowMnemonicsButton.Name = "ShowMnemonicsButton"
        Me.ShowMnemonicsButton.Size = New System.Drawing.Size(103, 22)
        Me.ShowMnemonicsButton.TabIndex = 7
        Me.ShowMnemonicsButton.Text = "Show mnemonics"
        Me.ShowMnemonicsButton.UseVisualStyleBackColor = False
        '
        'ShowWorkingButton
        '
        Me.ShowWorkingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ShowWorkingButton.ForeColor = System.Drawing.Color.Black
        Me.ShowWorkingButton.Location = New System.Drawing.Point(14, 91)
        Me.ShowWorkingButton.Name = "ShowWorkingButton"
        Me.ShowWorkingButton.Size = New System.Drawing.Size(103, 22)
        Me.ShowWorkingButton.TabIndex = 6
        Me.ShowWorkingButton.Text = "Show working"
        Me.ToolTip1.SetToolTip(Me.ShowWorkingButton, "Click to show the details of the calculation. ")
        Me.ShowWorkingButton.UseVisualStyleBackColor = False
        '
        'CorrectTextBox
        '
        Me.CorrectTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CorrectTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CorrectTextBox.ForeColor = System.Drawing.Color.Black
        Me.CorrectTextBox.Location = New System.Drawing.Point(123, 67)
        Me.CorrectTextBox.Name = "CorrectTextBox"
        Me.CorrectTextBox.ReadOnly = True
        Me.CorrectTextBox.Size = New System.Drawing.Size(103, 20)
        Me.CorrectTextBox.TabIndex = 5
        Me.CorrectTextBox.TabStop = False
        Me.CorrectTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CorrectTextBox, "Click the button to show the correct weekday here.")
        Me.CorrectTextBox.WordWrap = False
        '
        'UserAnswerTextBox
        '
        Me.UserAnswerTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserAnswerTextBox.ForeColor = System.Drawing.Color.Black
        Me.UserAnswerTextBox.Location = New System.Drawing.Point(123, 42)
        Me.UserAnswerTextBox.Name = "UserAnswerTextBox"
        Me.UserAnswerTextBox.Size = New System.Drawing.Size(103, 20)
        Me.UserAnswerTextBox.TabIndex = 3
        Me.UserAnswerTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.UserAnswerTextBox, "Type the weekday of the date above (only the first one or two letters required)" &
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or type a number 0 to 6 to represent Sunday to Saturday.")
        Me.UserAnswerTextBox.WordWrap = False
        '
        'DateTextBox
        '
        Me.DateTextBox.ForeColor = System.Drawing.Color.Black
        Me.DateTextBox.Location = New System.Drawing.Point(123, 17)
        Me.DateTextBox.Name = "DateTextBox"
        Me.DateTextBox.Size = New System.Drawing.Size(103, 20)
        Me.DateTextBox.TabIndex = 1
        Me.DateTextBox.Text = "Enter a date"
        Me.DateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.DateTextBox, "Type a date of your choosing (day month year) or click the button.")
        Me.DateTextBox.WordWrap = False
        '
        'ShowTrueAnswerButton
        '
        Me.ShowTrueAnswerButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ShowTrueAnswerButton.ForeColor = System.Drawing.Color.Black
        Me.ShowTrueAnswerButton.Location = New System.Drawing.Point(14, 66)
        Me.ShowTrueAnswerButton.Name = "ShowTrueAnswerButton"
        Me.ShowTrueAnswerButton.Size = New System.Drawing.Size(103, 22)
        Me.ShowTrueAnswerButton.TabIndex = 4
        Me.ShowTrueAnswerButton.Text = "Show true answer"
        Me.ToolTip1.SetToolTip(Me.ShowTrueAnswerButton, "Click to show the correct weekday.")
        Me.ShowTrueAnswerButton.UseVisualStyleBackColor = False
        '
        'GetRandomDateButton
        '
        Me.GetRandomDateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.GetRandomDateButton.ForeColor = System.Drawing.Color.Black
        Me.GetRandomDateButton.Location = New System.Drawing.Point(14, 16)
        Me.GetRandomDateButton.Name = "GetRandomDateButton"
        Me.GetRandomDateButton.Size = New System.Drawing.Size(103, 22)
        Me.GetRandomDateButton.TabIndex = 0
        Me.GetRandomDateButton.Text = "Get random date"
        Me.ToolTip1.SetToolTip(Me.GetRandomDateButton, "Click to select a random date from the options.")
        Me.GetRandomDateButton.UseVisualStyleBackColor = False
        '
        'SaveOptionsButton
        '
        Me.SaveOptionsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.SaveOptionsButton.ForeColor = System.Drawing.Color.Black
        Me.SaveOptionsButton.Location = New System.Drawing.Point(14, 116)
        Me.SaveOptionsButton.Name = "SaveOptionsButton"
        Me.SaveOptionsButton.Size = New System.Drawing.Size(103, 22)
        Me.SaveOptionsButton.TabIndex = 11
        Me.SaveOptionsButton.Text = "Save options"
        Me.SaveOptionsButton.UseVisualStyleBackColor = False
        '
        'TheYearTextBox
        '
        Me.TheYearTextBox.Location = New System.Drawing.Point(85, 90)
        Me.TheYearTextBox.Name = "TheYearTextBox"
        Me.TheYearTextBox.Size = New System.Drawing.Size(32, 20)
        Me.TheYearTextBox.TabIndex = 5
        Me.TheYearTextBox.Text = "1066"
        Me.TheYearTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TheYearTextBox, "Enter the year to be included when the box is ticked.")
        Me.TheYearTextBox.WordWrap = False
        '
        'GregorianCheckBox
        '
        Me.GregorianCheckBox.AutoSize = True
        Me.GregorianCheckBox.Checked = True
        Me.GregorianCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GregorianCheckBox.ForeColor = System.Drawing.Color.Black
        Me.GregorianCheckBox.Location = New System.Drawing.Point(125, 45)
        Me.GregorianCheckBox.Name = "GregorianCheckBox"
        Me.GregorianCheckBox.Size = New System.Drawing.Size(CheckHeight, 30)
        Me.GregorianCheckBox.TabIndex = 7
        Me.GregorianCheckBox.Text = "Gregorian calendar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14 Sep 1752  to 31 Dec " &
    "... Year"
        Me.ToolTip1.SetToolTip(Me.GregorianCheckBox, "Tick the box to include dates from the Gregorian calendar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
        "from 14th September 1752 to the year 3999.")
        Me.GregorianCheckBox.UseVisualStyleBackColor = True
        '
        'CenturyContainsTextBox
        '
        Me.CenturyContainsTextBox.Location = New System.Drawing.Point(297, 98)
        Me.CenturyContainsTextBox.Name = "CenturyContainsTextBox"
        Me.CenturyContainsTextBox.Size = New System.Drawing.Size(32, 20)
        Me.CenturyContainsTextBox.TabIndex = 10
        Me.CenturyContainsTextBox.Text = "2019"
        Me.CenturyContainsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CenturyContainsTextBox, "Enter a year in the century to be included when the box is ticked." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The whole cen" &
        "tury will be included in the random date selection.")
        Me.CenturyContainsTextBox.WordWrap = False
        '
        'JulianCheckBox
        '
        Me.JulianCheckBox.AutoSize = True
        Me.JulianCheckBox.Checked = True
        Me.JulianCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JulianCheckBox.ForeColor = System.Drawing.Color.Black
        Me.JulianCheckBox.Location = New System.Drawing.Point(125, 13)
        Me.JulianCheckBox.Name = "JulianCheckBox"
        Me.JulianCheckBox.Size = New System.Drawing.Size(148, 30)
        Me.JulianCheckBox.TabIndex = 6
        Me.JulianCheckBox.Text = "Julian calendar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 Jan 1 BC to 2 Sep 1752"
        Me.ToolTip1.SetToolTip(Me.JulianCheckBox, "Tick the box to include dates from the Julian calendar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
        "from the first century to 2nd September 1752.")
        Me.JulianCheckBox.UseVisualStyleBackColor = True
        '
        'TheYearCheckBox
        '
        Me.TheYearCheckBox.AutoSize = True
        Me.TheYearCheckBox.ForeColor = System.Drawing.Color.Black
        Me.TheYearCheckBox.Location = New System.Drawing.Point(14, 92)
        Me.TheYearCheckBox.Name = "TheYearCheckBox"
        Me.TheYearCheckBox.Size = New System.Drawing.Size(71, 17)
        Me.TheYearCheckBox.TabIndex = 4
        Me.TheYearCheckBox.Text = "The year:"
        Me.ToolTip1.SetToolTip(Me.TheYearCheckBox, "Tick the box and type in a year to be included in the random date selection.")
        Me.TheYearCheckBox.UseVisualStyleBackColor = True
        '
        'CurrentCenturyCheckBox
        '
        Me.CurrentCenturyCheckBox.AutoSize = True
        Me.CurrentCenturyCheckBox.ForeColor = System.Drawing.Color.Black
        Me.CurrentCenturyCheckBox.Location = New System.Drawing.Point(125, 79)
        Me.CurrentCenturyCheckBox.Name = "CurrentCenturyCheckBox"
        Me.CurrentCenturyCheckBox.Size = New System.Drawing.Size(216, 17)
        Me.CurrentCenturyCheckBox.TabIndex = 8
        Me.CurrentCenturyCheckBox.Text = "Current century (the years 2000 to 2099)"
        Me.CurrentCenturyCheckBox.UseVisualStyleBackColor = True
        '
        'CenturyContainsCheckBox
        '
        Me.CenturyContainsCheckBox.AutoSize = True
        Me.CenturyContainsCheckBox.ForeColor = System.Drawing.Color.Black
        Me.CenturyContainsCheckBox.Location = New System.Drawing.Point(142, 99)
        Me.CenturyContainsCheckBox.Name = "CenturyContainsCheckBox"
        Me.CenturyContainsCheckBox.Size = New System.Drawing.Size(158, 17)
        Me.CenturyContainsCheckBox.TabIndex = 9
        Me.CenturyContainsCheckBox.Text = "Century containing the year:"
        Me.ToolTip1.SetToolTip(Me.CenturyContainsCheckBox, "Tick the box and type in any year from the century to be included." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The w" &
        "hole century will be included in the random date selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CenturyContainsCheckBox.UseVisualStyleBackColor = True
        '
        'ThisYearCheckBox
        '
        Me.ThisYearCheckBox.AutoSize = True
        Me.ThisYearCheckBox.ForeColor = System.Drawing.Color.Black
        Me.ThisYearCheckBox.Location = New System.Drawing.Point(14, 20)
        Me.ThisYearCheckBox.Name = "ThisYearCheckBox"
        Me.ThisYearCheckBox.Size = New System.Drawing.Size(102, 17)
        Me.ThisYearCheckBox.TabIndex = 1
        Me.ThisYearCheckBox.Text = "This year (2000)"
        Me.ToolTip1.SetToolTip(Me.ThisYearCheckBox, "The year 2019")
        Me.ThisYearCheckBox.UseVisualStyleBackColor = True
        '
        'MaxGregorianYearTextBox
        '
        Me.MaxGregorianYearTextBox.Location = New System.Drawing.Point(298, 55)
        Me.MaxGregorianYearTextBox.Name = "MaxGregorianYearTextBox"
        Me.MaxGregorianYearTextBox.Size = New System.Drawing.Size(32, 20)
        Me.MaxGregorianYearTextBox.TabIndex = 142
        Me.MaxGregorianYearTextBox.Text = "2999"
        Me.MaxGregorianYearTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MaxGregorianYearTextBox, "Enter a year to indicate the range of dates from the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gregor" &
        "ian calendar to be included when the box is ticked.")
        Me.MaxGregorianYearTextBox.WordWrap = False
        '
        'MaxLogFilesTextbox
        '
        Me.MaxLogFilesTextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxLogFilesTextbox.Location = New System.Drawing.Point(143, 119)
        Me.MaxLogFilesTextbox.Name = "MaxLogFilesTextbox"
        Me.MaxLogFilesTextbox.Size = New System.Drawing.Size(32, 20)
        Me.MaxLogFilesTextbox.TabIndex = 144
        Me.MaxLogFilesTextbox.Text = "10"
        Me.MaxLogFilesTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MaxLogFilesTextbox, "Enter a year in the century to be included when the box is ticked." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The whole " &
        "century will be included in the random date selection.")
        Me.MaxLogFilesTextbox.WordWrap = False
        '
        'AnchorTextBox
        '
        Me.AnchorTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AnchorTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorTextBox.ForeColor = System.Drawing.Color.Fuchsia
        Me.AnchorTextBox.Location = New System.Drawing.Point(490, 252)
        Me.AnchorTextBox.Name = "AnchorTextBox"
        Me.AnchorTextBox.ReadOnly = True
        Me.AnchorTextBox.Size = New System.Drawing.Size(20, 20)
        Me.AnchorTextBox.TabIndex = 145
        Me.AnchorTextBox.TabStop = False
        Me.AnchorTextBox.Text = "0"
        Me.AnchorTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.AnchorTextBox, "The anchor repeats every four centuries in order 0, 5, 3, 2, 0, ... from 1700 (0)," &
        " 1800 (5), ... ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calculate (c + 2) mod 4 + 1, and pick that character number from " &
        """5320"".")
        Me.AnchorTextBox.WordWrap = False
        '
        'JulianGregorianLinkCheckBox
        '
        Me.JulianGregorianLinkCheckBox.AutoSize = True
        Me.JulianGregorianLinkCheckBox.Checked = True
        Me.JulianGregorianLinkCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JulianGregorianLinkCheckBox.ForeColor = System.Drawing.Color.Black
        Me.JulianGregorianLinkCheckBox.Location = New System.Drawing.Point(298, 37)
        Me.JulianGregorianLinkCheckBox.Name = "JulianGregorianLinkCheckBox"
        Me.JulianGregorianLinkCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.JulianGregorianLinkCheckBox.TabIndex = 145
        Me.JulianGregorianLinkCheckBox.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.JulianGregorianLinkCheckBox, "Link the Julian and Gregorian calendars so that if both are selected, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the" &
        "y are treated as one for the purpose of random date selection.")
        Me.JulianGregorianLinkCheckBox.UseVisualStyleBackColor = True
        '
        'JulianGregorianLinkTextBox
        '
        Me.JulianGregorianLinkTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.JulianGregorianLinkTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.JulianGregorianLinkTextBox.Location = New System.Drawing.Point(279, 9)
        Me.JulianGregorianLinkTextBox.MaxLength = 20
        Me.JulianGregorianLinkTextBox.Multiline = True
        Me.JulianGregorianLinkTextBox.Name = "JulianGregorianLinkTextBox"
        Me.JulianGregorianLinkTextBox.ReadOnly = True
        Me.JulianGregorianLinkTextBox.Size = New System.Drawing.Size(53, 44)
        Me.JulianGregorianLinkTextBox.TabIndex = 146
        Me.JulianGregorianLinkTextBox.TabStop = False
        Me.JulianGregorianLinkTextBox.Text = "Link" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calendars"
        Me.JulianGregorianLinkTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.JulianGregorianLinkTextBox, "Link the Julian and Gregorian calendars so that if both are selected, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the" &
        "y are treated as one for the purpose of random date selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'NextYearCheckBox
        '
        Me.NextYearCheckBox.AutoSize = True
        Me.NextYearCheckBox.ForeColor = System.Drawing.Color.Black
        Me.NextYearCheckBox.Location = New System.Drawing.Point(14, 68)
        Me.NextYearCheckBox.Name = "NextYearCheckBox"
        Me.NextYearCheckBox.Size = New System.Drawing.Size(104, 17)
        Me.NextYearCheckBox.TabIndex = 3
        Me.NextYearCheckBox.Text = "Next year (2001)"
        Me.NextYearCheckBox.UseVisualStyleBackColor = True
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroupBox.Controls.Add(Me.JulianGregorianLinkCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.MaxGregorianYearTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.JulianGregorianLinkTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.MaxLogFilesTextbox)
        Me.OptionsGroupBox.Controls.Add(Me.MaxLogFilesLabel)
        Me.OptionsGroupBox.Controls.Add(Me.SaveOptionsButton)
        Me.OptionsGroupBox.Controls.Add(Me.TheYearTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.CenturyContainsTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.JulianCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.TheYearCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.CurrentCenturyCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.CenturyContainsCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.GregorianCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.NextYearCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.LastYearCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.ThisYearCheckBox)
        Me.OptionsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(342, 145)
        Me.OptionsGroupBox.TabIndex = 87
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "Choose options to be included in random date selection"
        '
        'MaxLogFilesLabel
        '
        Me.MaxLogFilesLabel.AutoSize = True
        Me.MaxLogFilesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MaxLogFilesLabel.Location = New System.Drawing.Point(181, 122)
        Me.MaxLogFilesLabel.Name = "MaxLogFilesLabel"
        Me.MaxLogFilesLabel.Size = New System.Drawing.Size(MissingDatesHeight, 13)
        Me.MaxLogFilesLabel.TabIndex = 143
        Me.MaxLogFilesLabel.Text = "Keep this many recent log files"
        '
        'LastYearCheckBox
        '
        Me.LastYearCheckBox.AutoSize = True
        Me.LastYearCheckBox.ForeColor = System.Drawing.Color.Black
        Me.LastYearCheckBox.Location = New System.Drawing.Point(14, 44)
        Me.LastYearCheckBox.Name = "LastYearCheckBox"
        Me.LastYearCheckBox.Size = New System.Drawing.Size(99, 17)
        Me.LastYearCheckBox.TabIndex = 2
        Me.LastYearCheckBox.Text = "Last year (1999"
        Me.LastYearCheckBox.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'CalculationTitleLabel
        '
        Me.CalculationTitleLabel.AutoSize = True
        Me.CalculationTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculationTitleLabel.Location = New System.Drawing.Point(12, 370)
        Me.CalculationTitleLabel.Name = "CalculationTitleLabel"
        Me.CalculationTitleLabel.Size = New System.Drawing.Size(88, 17)
        Me.CalculationTitleLabel.TabIndex = 172
        Me.CalculationTitleLabel.Text = "Calculation"
        Me.CalculationTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddItToAnchorLabel
        '
        Me.AddItToAnchorLabel.AutoSize = True
        Me.AddItToAnchorLabel.Location = New System.Drawing.Point(414, 391)
        Me.AddItToAnchorLabel.Name = "AddItToAnchorLabel"
        Me.AddItToAnchorLabel.Size = New System.Drawing.Size(94, 13)
        Me.AddItToAnchorLabel.TabIndex = 171
        Me.AddItToAnchorLabel.Text = ". Add it to Sunday."
        Me.AddItToAnchorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DoomsdayDefinitionLabel
        '
        Me.DoomsdayDefinitionLabel.Location = New System.Drawing.Point(104, 271)
        Me.DoomsdayDefinitionLabel.Name = "DoomsdayDefinitionLabel"
        Me.DoomsdayDefinitionLabel.Size = New System.Drawing.Size(497, 26)
        Me.DoomsdayDefinitionLabel.TabIndex = 170
        Me.DoomsdayDefinitionLabel.Text = "Doomsday is the last weekday of February in the year of the given date."
        Me.DoomsdayDefinitionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnchorCommentLabel
        '
        Me.AnchorCommentLabel.Location = New System.Drawing.Point(138, 176)
        Me.AnchorCommentLabel.Name = "AnchorCommentLabel"
        Me.AnchorCommentLabel.Size = New System.Drawing.Size(460, 26)
        Me.AnchorCommentLabel.TabIndex = 169
        Me.AnchorCommentLabel.Text = "The anchor day is the last weekday of February in the first year of the century."
        Me.AnchorCommentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnchorLabelB
        '
        Me.AnchorLabelB.AutoSize = True
        Me.AnchorLabelB.BackColor = System.Drawing.Color.Transparent
        Me.AnchorLabelB.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AnchorLabelB.Location = New System.Drawing.Point(353, 255)
        Me.AnchorLabelB.Name = "AnchorLabelB"
        Me.AnchorLabelB.Size = New System.Drawing.Size(109, 13)
        Me.AnchorLabelB.TabIndex = 168
        Me.AnchorLabelB.Text = "Equivalent alternative"
        '
        'OrLabel
        '
        Me.OrLabel.AutoSize = True
        Me.OrLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrLabel.Location = New System.Drawing.Point(322, 255)
        Me.OrLabel.Name = "OrLabel"
        Me.OrLabel.Size = New System.Drawing.Size(25, 13)
        Me.OrLabel.TabIndex = 167
        Me.OrLabel.Text = "OR"
        Me.OrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RevisedJulianLabel
        '
        Me.RevisedJulianLabel.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.RevisedJulianLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RevisedJulianLabel.ForeColor = System.Drawing.Color.Blue
        Me.RevisedJulianLabel.Location = New System.Drawing.Point(12, 416)
        Me.RevisedJulianLabel.Name = "RevisedJulianLabel"
        Me.RevisedJulianLabel.Padding = New System.Windows.Forms.Padding(40, 6, 40, 6)
        Me.RevisedJulianLabel.Size = New System.Drawing.Size(99, 98)
        Me.RevisedJulianLabel.TabIndex = 166
        Me.RevisedJulianLabel.Text = resources.GetString("RevisedJulianLabel.Text")
        Me.RevisedJulianLabel.Visible = False
        '
        'CalendarTitleLabel
        '
        Me.CalendarTitleLabel.AutoSize = True
        Me.CalendarTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarTitleLabel.Location = New System.Drawing.Point(17, 235)
        Me.CalendarTitleLabel.Name = "CalendarTitleLabel"
        Me.CalendarTitleLabel.Size = New System.Drawing.Size(94, 13)
        Me.CalendarTitleLabel.TabIndex = 144
        Me.CalendarTitleLabel.Text = "Julian Calendar"
        Me.CalendarTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnchorLabelA
        '
        Me.AnchorLabelA.AutoSize = True
        Me.AnchorLabelA.BackColor = System.Drawing.Color.Transparent
        Me.AnchorLabelA.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AnchorLabelA.Location = New System.Drawing.Point(17, 255)
        Me.AnchorLabelA.Name = "AnchorLabelA"
        Me.AnchorLabelA.Size = New System.Drawing.Size(308, 13)
        Me.AnchorLabelA.TabIndex = 143
        Me.AnchorLabelA.Text = " (century mod 4) + 1 = (18  mod 4) + 1 = 3. Anchor = 3rd of 2053"
        '
        'MnemonicLabel
        '
        Me.MnemonicLabel.AutoSize = True
        Me.MnemonicLabel.ForeColor = System.Drawing.Color.Blue
        Me.MnemonicLabel.Location = New System.Drawing.Point(498, 454)
        Me.MnemonicLabel.Name = "MnemonicLabel"
        Me.MnemonicLabel.Size = New System.Drawing.Size(100, 13)
        Me.MnemonicLabel.TabIndex = 159
        Me.MnemonicLabel.Text = "Mnemonics go here"
        Me.MnemonicLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InMonthLabel
        '
        Me.InMonthLabel.AutoSize = True
        Me.InMonthLabel.Location = New System.Drawing.Point(209, 474)
        Me.InMonthLabel.Name = "InMonthLabel"
        Me.InMonthLabel.Size = New System.Drawing.Size(246, 13)
        Me.InMonthLabel.TabIndex = 160
        Me.InMonthLabel.Text = "Date of Doomsday weekday in the required month:"
        Me.InMonthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnchorDayLabel
        '
        Me.AnchorDayLabel.AutoSize = True
        Me.AnchorDayLabel.BackColor = System.Drawing.Color.Transparent
        Me.AnchorDayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.AnchorDayLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AnchorDayLabel.Location = New System.Drawing.Point(516, 255)
        Me.AnchorDayLabel.Name = "AnchorDayLabel"
        Me.AnchorDayLabel.Size = New System.Drawing.Size(43, 13)
        Me.AnchorDayLabel.TabIndex = 146
        Me.AnchorDayLabel.Text = "Sunday"
        '
        'RemainderAddedWeekdayLabel
        '
        Me.RemainderAddedWeekdayLabel.AutoSize = True
        Me.RemainderAddedWeekdayLabel.BackColor = System.Drawing.Color.Transparent
        Me.RemainderAddedWeekdayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.RemainderAddedWeekdayLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RemainderAddedWeekdayLabel.Location = New System.Drawing.Point(516, 411)
        Me.RemainderAddedWeekdayLabel.Name = "RemainderAddedWeekdayLabel"
        Me.RemainderAddedWeekdayLabel.Size = New System.Drawing.Size(43, 13)
        Me.RemainderAddedWeekdayLabel.TabIndex = 157
        Me.RemainderAddedWeekdayLabel.Text = "Sunday"
        '
        'TwelvesAddedWeekdayLabel
        '
        Me.TwelvesAddedWeekdayLabel.AutoSize = True
        Me.TwelvesAddedWeekdayLabel.BackColor = System.Drawing.Color.Transparent
        Me.TwelvesAddedWeekdayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.TwelvesAddedWeekdayLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TwelvesAddedWeekdayLabel.Location = New System.Drawing.Point(516, 391)
        Me.TwelvesAddedWeekdayLabel.Name = "TwelvesAddedWeekdayLabel"
        Me.TwelvesAddedWeekdayLabel.Size = New System.Drawing.Size(43, 13)
        Me.TwelvesAddedWeekdayLabel.TabIndex = 152
        Me.TwelvesAddedWeekdayLabel.Text = "Sunday"
        '
        'DoomsdayDateLabel
        '
        Me.DoomsdayDateLabel.AutoSize = True
        Me.DoomsdayDateLabel.ForeColor = System.Drawing.Color.Blue
        Me.DoomsdayDateLabel.Location = New System.Drawing.Point(491, 474)
        Me.DoomsdayDateLabel.Name = "DoomsdayDateLabel"
        Me.DoomsdayDateLabel.Size = New System.Drawing.Size(19, 13)
        Me.DoomsdayDateLabel.TabIndex = 164
        Me.DoomsdayDateLabel.Text = "00"
        '
        'MissingDatesLabel
        '
        Me.MissingDatesLabel.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.MissingDatesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingDatesLabel.ForeColor = System.Drawing.Color.Blue
        Me.MissingDatesLabel.Location = New System.Drawing.Point(9, RevisedFormHeight)
        Me.MissingDatesLabel.Name = "MissingDatesLabel"
        Me.MissingDatesLabel.Padding = New System.Windows.Forms.Padding(40, 6, 40, 6)
        Me.MissingDatesLabel.Size = New System.Drawing.Size(99, 93)
        Me.MissingDatesLabel.TabIndex = 165
        Me.MissingDatesLabel.Text = resources.GetString("MissingDatesLabel.Text")
        Me.MissingDatesLabel.Visible = False
        '
        'DoomsdayLabel
        '
        Me.DoomsdayLabel.AutoSize = True
        Me.DoomsdayLabel.BackColor = System.Drawing.Color.Transparent
        Me.DoomsdayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.DoomsdayLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DoomsdayLabel.Location = New System.Drawing.Point(516, 474)
        Me.DoomsdayLabel.Name = "DoomsdayLabel"
        Me.DoomsdayLabel.Size = New System.Drawing.Size(43, 13)
        Me.DoomsdayLabel.TabIndex = 161
        Me.DoomsdayLabel.Text = "Sunday"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(34, 296)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(548, 65)
        Me.Label29.TabIndex = 148
        Me.Label29.Text = resources.GetString("Label29.Text")
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddToAnchorAndTwelvesLabel
        '
        Me.AddToAnchorAndTwelvesLabel.AutoSize = True
        Me.AddToAnchorAndTwelvesLabel.Location = New System.Drawing.Point(414, 411)
        Me.AddToAnchorAndTwelvesLabel.Name = "AddToAnchorAndTwelvesLabel"
        Me.AddToAnchorAndTwelvesLabel.Size = New System.Drawing.Size(94, 13)
        Me.AddToAnchorAndTwelvesLabel.TabIndex = 156
        Me.AddToAnchorAndTwelvesLabel.Text = ". Add it to Sunday."
        Me.AddToAnchorAndTwelvesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetDoomsdayLabel
        '
        Me.GetDoomsdayLabel.AutoSize = True
        Me.GetDoomsdayLabel.Location = New System.Drawing.Point(76, 431)
        Me.GetDoomsdayLabel.Name = "GetDoomsdayLabel"
        Me.GetDoomsdayLabel.Size = New System.Drawing.Size(306, 13)
        Me.GetDoomsdayLabel.TabIndex = 158
        Me.GetDoomsdayLabel.Text = "Add 1 for each leap year of the remainder, xx \ 4 = Doomsday ="
        Me.GetDoomsdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'YearsRemainderLabel
        '
        Me.YearsRemainderLabel.AutoSize = True
        Me.YearsRemainderLabel.Location = New System.Drawing.Point(122, 411)
        Me.YearsRemainderLabel.Name = "YearsRemainderLabel"
        Me.YearsRemainderLabel.Size = New System.Drawing.Size(226, 13)
        Me.YearsRemainderLabel.TabIndex = 153
        Me.YearsRemainderLabel.Text = "Add 1 for each year of the remainder, xx - xx = "
        Me.YearsRemainderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddTwelvesTextBox
        '
        Me.AddTwelvesTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AddTwelvesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddTwelvesTextBox.ForeColor = System.Drawing.Color.Fuchsia
        Me.AddTwelvesTextBox.Location = New System.Drawing.Point(388, 388)
        Me.AddTwelvesTextBox.Name = "AddTwelvesTextBox"
        Me.AddTwelvesTextBox.ReadOnly = True
        Me.AddTwelvesTextBox.Size = New System.Drawing.Size(20, 20)
        Me.AddTwelvesTextBox.TabIndex = 154
        Me.AddTwelvesTextBox.TabStop = False
        Me.AddTwelvesTextBox.Text = "0"
        Me.AddTwelvesTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AddTwelvesTextBox.WordWrap = False
        '
        'FinalLabel
        '
        Me.FinalLabel.AutoSize = True
        Me.FinalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinalLabel.ForeColor = System.Drawing.Color.Green
        Me.FinalLabel.Location = New System.Drawing.Point(308, 570)
        Me.FinalLabel.Name = "FinalLabel"
        Me.FinalLabel.Size = New System.Drawing.Size(174, 13)
        Me.FinalLabel.TabIndex = 162
        Me.FinalLabel.Text = "This is the required weekday:"
        Me.FinalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddToAnchorTwelvesAndRemLabel
        '
        Me.AddToAnchorTwelvesAndRemLabel.AutoSize = True
        Me.AddToAnchorTwelvesAndRemLabel.Location = New System.Drawing.Point(414, 431)
        Me.AddToAnchorTwelvesAndRemLabel.Name = "AddToAnchorTwelvesAndRemLabel"
        Me.AddToAnchorTwelvesAndRemLabel.Size = New System.Drawing.Size(94, 13)
        Me.AddToAnchorTwelvesAndRemLabel.TabIndex = MissingDatesHeight
        Me.AddToAnchorTwelvesAndRemLabel.Text = ". Add it to Sunday."
        Me.AddToAnchorTwelvesAndRemLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(34, 202)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(564, 26)
        Me.Label30.TabIndex = 141
        Me.Label30.Text = "In general, the anchor day is the last day of the first February in the century, f" &
    "or example, 29 February 1500 (Saturday)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Finding the anchor day is differ" &
    "ent for the Julian and Gregorian calendars." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DoomsdayWeekdayLabel
        '
        Me.DoomsdayWeekdayLabel.AutoSize = True
        Me.DoomsdayWeekdayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.DoomsdayWeekdayLabel.Location = New System.Drawing.Point(516, 431)
        Me.DoomsdayWeekdayLabel.Name = "DoomsdayWeekdayLabel"
        Me.DoomsdayWeekdayLabel.Size = New System.Drawing.Size(43, 13)
        Me.DoomsdayWeekdayLabel.TabIndex = 155
        Me.DoomsdayWeekdayLabel.Text = "Sunday"
        Me.DoomsdayWeekdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TwoDigitCenturyLabel
        '
        Me.TwoDigitCenturyLabel.AutoSize = True
        Me.TwoDigitCenturyLabel.Location = New System.Drawing.Point(133, 236)
        Me.TwoDigitCenturyLabel.Name = "TwoDigitCenturyLabel"
        Me.TwoDigitCenturyLabel.Size = New System.Drawing.Size(71, 13)
        Me.TwoDigitCenturyLabel.TabIndex = 142
        Me.TwoDigitCenturyLabel.Text = "selected date"
        Me.TwoDigitCenturyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DoomsdayTitleLabel
        '
        Me.DoomsdayTitleLabel.AutoSize = True
        Me.DoomsdayTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoomsdayTitleLabel.Location = New System.Drawing.Point(12, 275)
        Me.DoomsdayTitleLabel.Name = "DoomsdayTitleLabel"
        Me.DoomsdayTitleLabel.Size = New System.Drawing.Size(83, 17)
        Me.DoomsdayTitleLabel.TabIndex = 147
        Me.DoomsdayTitleLabel.Text = "Doomsday"
        Me.DoomsdayTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CenturyAnchorTitleLabel
        '
        Me.CenturyAnchorTitleLabel.AutoSize = True
        Me.CenturyAnchorTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CenturyAnchorTitleLabel.Location = New System.Drawing.Point(12, 180)
        Me.CenturyAnchorTitleLabel.Name = "CenturyAnchorTitleLabel"
        Me.CenturyAnchorTitleLabel.Size = New System.Drawing.Size(120, 17)
        Me.CenturyAnchorTitleLabel.TabIndex = RevisedDatesHeight
        Me.CenturyAnchorTitleLabel.Text = "Century Anchor"
        Me.CenturyAnchorTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TwelvesLabel
        '
        Me.TwelvesLabel.AutoSize = True
        Me.TwelvesLabel.Location = New System.Drawing.Point(101, 391)
        Me.TwelvesLabel.Name = "TwelvesLabel"
        Me.TwelvesLabel.Size = New System.Drawing.Size(284, 13)
        Me.TwelvesLabel.TabIndex = 149
        Me.TwelvesLabel.Text = "Add 1 day for every twelve years between xxxx and xxxx = "
        Me.TwelvesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FinalWeekdayTextBox
        '
        Me.FinalWeekdayTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FinalWeekdayTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FinalWeekdayTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinalWeekdayTextBox.ForeColor = System.Drawing.Color.Green
        Me.FinalWeekdayTextBox.Location = New System.Drawing.Point(488, 567)
        Me.FinalWeekdayTextBox.Name = "FinalWeekdayTextBox"
        Me.FinalWeekdayTextBox.ReadOnly = True
        Me.FinalWeekdayTextBox.Size = New System.Drawing.Size(110, 20)
        Me.FinalWeekdayTextBox.TabIndex = 163
        Me.FinalWeekdayTextBox.TabStop = False
        Me.FinalWeekdayTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FinalWeekdayTextBox.WordWrap = False
        '
        'LeapYearsInRemainderTextBox
        '
        Me.LeapYearsInRemainderTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LeapYearsInRemainderTextBox.ForeColor = System.Drawing.Color.Fuchsia
        Me.LeapYearsInRemainderTextBox.Location = New System.Drawing.Point(388, 428)
        Me.LeapYearsInRemainderTextBox.Name = "LeapYearsInRemainderTextBox"
        Me.LeapYearsInRemainderTextBox.Size = New System.Drawing.Size(20, 20)
        Me.LeapYearsInRemainderTextBox.TabIndex = 139
        Me.LeapYearsInRemainderTextBox.TabStop = False
        Me.LeapYearsInRemainderTextBox.Text = "0"
        Me.LeapYearsInRemainderTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LeapYearsInRemainderTextBox.WordWrap = False
        '
        'AddRemainderTextBox
        '
        Me.AddRemainderTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AddRemainderTextBox.ForeColor = System.Drawing.Color.Fuchsia
        Me.AddRemainderTextBox.Location = New System.Drawing.Point(388, 408)
        Me.AddRemainderTextBox.Name = "AddRemainderTextBox"
        Me.AddRemainderTextBox.ReadOnly = True
        Me.AddRemainderTextBox.Size = New System.Drawing.Size(20, 20)
        Me.AddRemainderTextBox.TabIndex = 151
        Me.AddRemainderTextBox.TabStop = False
        Me.AddRemainderTextBox.Text = "0"
        Me.AddRemainderTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AddRemainderTextBox.WordWrap = False
        '
        'DoomsdayToFinalLabel
        '
        Me.DoomsdayToFinalLabel.Location = New System.Drawing.Point(63, 499)
        Me.DoomsdayToFinalLabel.Name = "DoomsdayToFinalLabel"
        Me.DoomsdayToFinalLabel.Size = New System.Drawing.Size(499, 39)
        Me.DoomsdayToFinalLabel.TabIndex = 173
        Me.DoomsdayToFinalLabel.Text = resources.GetString("DoomsdayToFinalLabel.Text")
        Me.DoomsdayToFinalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateOfDoomsdayLabel
        '
        Me.DateOfDoomsdayLabel.AutoSize = True
        Me.DateOfDoomsdayLabel.Location = New System.Drawing.Point(193, 538)
        Me.DateOfDoomsdayLabel.Name = "DateOfDoomsdayLabel"
        Me.DateOfDoomsdayLabel.Size = New System.Drawing.Size(246, 13)
        Me.DateOfDoomsdayLabel.TabIndex = 174
        Me.DateOfDoomsdayLabel.Text = "Date of Doomsday weekday in the required month:"
        Me.DateOfDoomsdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReqWeekdayLabel
        '
        Me.ReqWeekdayLabel.AutoSize = True
        Me.ReqWeekdayLabel.ForeColor = System.Drawing.Color.Fuchsia
        Me.ReqWeekdayLabel.Location = New System.Drawing.Point(516, 538)
        Me.ReqWeekdayLabel.Name = "ReqWeekdayLabel"
        Me.ReqWeekdayLabel.Size = New System.Drawing.Size(43, 13)
        Me.ReqWeekdayLabel.TabIndex = 175
        Me.ReqWeekdayLabel.Text = "Sunday"
        Me.ReqWeekdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 616)
        Me.Controls.Add(Me.ReqWeekdayLabel)
        Me.Controls.Add(Me.DateOfDoomsdayLabel)
        Me.Controls.Add(Me.DoomsdayToFinalLabel)
        Me.Controls.Add(Me.CalculationTitleLabel)
        Me.Controls.Add(Me.AddItToAnchorLabel)
        Me.Controls.Add(Me.DoomsdayDefinitionLabel)
        Me.Controls.Add(Me.AnchorCommentLabel)
        Me.Controls.Add(Me.AnchorLabelB)
        Me.Controls.Add(Me.OrLabel)
        Me.Controls.Add(Me.RevisedJulianLabel)
        Me.Controls.Add(Me.CalendarTitleLabel)
        Me.Controls.Add(Me.AnchorLabelA)
        Me.Controls.Add(Me.MnemonicLabel)
        Me.Controls.Add(Me.InMonthLabel)
        Me.Controls.Add(Me.AnchorDayLabel)
        Me.Controls.Add(Me.RemainderAddedWeekdayLabel)
        Me.Controls.Add(Me.TwelvesAddedWeekdayLabel)
        Me.Controls.Add(Me.DoomsdayDateLabel)
        Me.Controls.Add(Me.MissingDatesLabel)
        Me.Controls.Add(Me.DoomsdayLabel)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.AddToAnchorAndTwelvesLabel)
        Me.Controls.Add(Me.GetDoomsdayLabel)
        Me.Controls.Add(Me.YearsRemainderLabel)
        Me.Controls.Add(Me.AddTwelvesTextBox)
        Me.Controls.Add(Me.FinalLabel)
        Me.Controls.Add(Me.AddToAnchorTwelvesAndRemLabel)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.DoomsdayWeekdayLabel)
        Me.Controls.Add(Me.TwoDigitCenturyLabel)
        Me.Controls.Add(Me.DoomsdayTitleLabel)
        Me.Controls.Add(Me.CenturyAnchorTitleLabel)
        Me.Controls.Add(Me.TwelvesLabel)
        Me.Controls.Add(Me.FinalWeekdayTextBox)
        Me.Controls.Add(Me.AnchorTextBox)
        Me.Controls.Add(Me.LeapYearsInRemainderTextBox)
        Me.Controls.Add(Me.AddRemainderTextBox)
        Me.Controls.Add(Me.SelfTestButton)
        Me.Controls.Add(Me.DatesGroupBox)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Doomsday 5.2"
        Me.DatesGroupBox.ResumeLayout(False)
        Me.DatesGroupBox.PerformLayout()
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
