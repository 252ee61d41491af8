<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NotesForm))
        Me.Label12 = New System.Windows.Forms.Label
        Me.AnswerLabel = New System.Windows.Forms.Label
        Me.MnemonicsLabelB = New System.Windows.Forms.Label
        Me.AlgorithmLabel = New System.Windows.Forms.Label
        Me.SlippageLabel = New System.Windows.Forms.Label
        Me.CenturyAnchorLabelG = New System.Windows.Forms.Label
        Me.CenturyAnchorLabelJ = New System.Windows.Forms.Label
        Me.AnchorButton = New System.Windows.Forms.Button
        Me.TitleLabel2 = New System.Windows.Forms.Label
        Me.ReferencesButton = New System.Windows.Forms.Button
        Me.AnswerButton = New System.Windows.Forms.Button
        Me.MnemonicsButton = New System.Windows.Forms.Button
        Me.AlgorithmButton = New System.Windows.Forms.Button
        Me.SlippageButton = New System.Windows.Forms.Button
        Me.GeneralButton = New System.Windows.Forms.Button
        Me.TitleLabel1 = New System.Windows.Forms.Label
        Me.GeneralLabel = New System.Windows.Forms.Label
        Me.Label07 = New System.Windows.Forms.Label
        Me.Label06 = New System.Windows.Forms.Label
        Me.Label05 = New System.Windows.Forms.Label
        Me.Label04 = New System.Windows.Forms.Label
        Me.Label03 = New System.Windows.Forms.Label
        Me.Label02 = New System.Windows.Forms.Label
        Me.Label08 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label09 = New System.Windows.Forms.Label
        Me.Label01 = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.RandomButton = New System.Windows.Forms.Button
        Me.RandomDateLabel = New System.Windows.Forms.Label
        Me.BugsLabel = New System.Windows.Forms.Label
        Me.ReferencesLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(381, 719)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(480, 115)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'AnswerLabel
        '
        Me.AnswerLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnswerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerLabel.Location = New System.Drawing.Point(249, 224)
        Me.AnswerLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnswerLabel.Name = "AnswerLabel"
        Me.AnswerLabel.Size = New System.Drawing.Size(480, 255)
        Me.AnswerLabel.TabIndex = 73
        Me.AnswerLabel.Text = resources.GetString("AnswerLabel.Text")
        '
        'MnemonicsLabelB
        '
        Me.MnemonicsLabelB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MnemonicsLabelB.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnemonicsLabelB.Location = New System.Drawing.Point(222, 205)
        Me.MnemonicsLabelB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MnemonicsLabelB.Name = "MnemonicsLabelB"
        Me.MnemonicsLabelB.Size = New System.Drawing.Size(480, 394)
        Me.MnemonicsLabelB.TabIndex = 60
        Me.MnemonicsLabelB.Text = resources.GetString("MnemonicsLabelB.Text")
        '
        'AlgorithmLabel
        '
        Me.AlgorithmLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlgorithmLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlgorithmLabel.Location = New System.Drawing.Point(278, 259)
        Me.AlgorithmLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AlgorithmLabel.Name = "AlgorithmLabel"
        Me.AlgorithmLabel.Size = New System.Drawing.Size(480, 438)
        Me.AlgorithmLabel.TabIndex = 74
        Me.AlgorithmLabel.Text = resources.GetString("AlgorithmLabel.Text")
        '
        'SlippageLabel
        '
        Me.SlippageLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SlippageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlippageLabel.Location = New System.Drawing.Point(305, 286)
        Me.SlippageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SlippageLabel.Name = "SlippageLabel"
        Me.SlippageLabel.Size = New System.Drawing.Size(480, 176)
        Me.SlippageLabel.TabIndex = 75
        Me.SlippageLabel.Text = resources.GetString("SlippageLabel.Text")
        '
        'CenturyAnchorLabelG
        '
        Me.CenturyAnchorLabelG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CenturyAnchorLabelG.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CenturyAnchorLabelG.Location = New System.Drawing.Point(169, 146)
        Me.CenturyAnchorLabelG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CenturyAnchorLabelG.Name = "CenturyAnchorLabelG"
        Me.CenturyAnchorLabelG.Size = New System.Drawing.Size(480, 324)
        Me.CenturyAnchorLabelG.TabIndex = 66
        Me.CenturyAnchorLabelG.Text = resources.GetString("CenturyAnchorLabelG.Text")
        '
        'CenturyAnchorLabelJ
        '
        Me.CenturyAnchorLabelJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CenturyAnchorLabelJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CenturyAnchorLabelJ.Location = New System.Drawing.Point(189, 176)
        Me.CenturyAnchorLabelJ.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CenturyAnchorLabelJ.Name = "CenturyAnchorLabelJ"
        Me.CenturyAnchorLabelJ.Size = New System.Drawing.Size(480, 127)
        Me.CenturyAnchorLabelJ.TabIndex = 67
        Me.CenturyAnchorLabelJ.Text = resources.GetString("CenturyAnchorLabelJ.Text")
        '
        'AnchorButton
        '
        Me.AnchorButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AnchorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.AnchorButton.Location = New System.Drawing.Point(19, 81)
        Me.AnchorButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AnchorButton.Name = "AnchorButton"
        Me.AnchorButton.Size = New System.Drawing.Size(80, 22)
        Me.AnchorButton.TabIndex = 2
        Me.AnchorButton.Text = "Century Anchor"
        Me.AnchorButton.UseVisualStyleBackColor = False
        '
        'TitleLabel2
        '
        Me.TitleLabel2.AutoSize = True
        Me.TitleLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel2.Location = New System.Drawing.Point(109, 53)
        Me.TitleLabel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TitleLabel2.Name = "TitleLabel2"
        Me.TitleLabel2.Size = New System.Drawing.Size(280, 19)
        Me.TitleLabel2.TabIndex = 64
        Me.TitleLabel2.Text = "Century Anchor – Gregorian Calendar"
        Me.TitleLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReferencesButton
        '
        Me.ReferencesButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReferencesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ReferencesButton.Location = New System.Drawing.Point(19, 221)
        Me.ReferencesButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ReferencesButton.Name = "ReferencesButton"
        Me.ReferencesButton.Size = New System.Drawing.Size(80, 22)
        Me.ReferencesButton.TabIndex = 7
        Me.ReferencesButton.Text = "References"
        Me.ReferencesButton.UseVisualStyleBackColor = False
        '
        'AnswerButton
        '
        Me.AnswerButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AnswerButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.AnswerButton.Location = New System.Drawing.Point(19, 193)
        Me.AnswerButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AnswerButton.Name = "AnswerButton"
        Me.AnswerButton.Size = New System.Drawing.Size(80, 22)
        Me.AnswerButton.TabIndex = 6
        Me.AnswerButton.Text = "Answer"
        Me.AnswerButton.UseVisualStyleBackColor = False
        '
        'MnemonicsButton
        '
        Me.MnemonicsButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MnemonicsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.MnemonicsButton.Location = New System.Drawing.Point(19, 165)
        Me.MnemonicsButton.Margin = New System.Windows.Forms.Padding(2)
        Me.MnemonicsButton.Name = "MnemonicsButton"
        Me.MnemonicsButton.Size = New System.Drawing.Size(80, 22)
        Me.MnemonicsButton.TabIndex = 5
        Me.MnemonicsButton.Text = "Mnemonics"
        Me.MnemonicsButton.UseVisualStyleBackColor = False
        '
        'AlgorithmButton
        '
        Me.AlgorithmButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AlgorithmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.AlgorithmButton.Location = New System.Drawing.Point(19, 137)
        Me.AlgorithmButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AlgorithmButton.Name = "AlgorithmButton"
        Me.AlgorithmButton.Size = New System.Drawing.Size(80, 22)
        Me.AlgorithmButton.TabIndex = 4
        Me.AlgorithmButton.Text = "Algorithm"
        Me.AlgorithmButton.UseVisualStyleBackColor = False
        '
        'SlippageButton
        '
        Me.SlippageButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlippageButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.SlippageButton.Location = New System.Drawing.Point(19, 109)
        Me.SlippageButton.Margin = New System.Windows.Forms.Padding(2)
        Me.SlippageButton.Name = "SlippageButton"
        Me.SlippageButton.Size = New System.Drawing.Size(80, 22)
        Me.SlippageButton.TabIndex = 3
        Me.SlippageButton.Text = "Slippage"
        Me.SlippageButton.UseVisualStyleBackColor = False
        '
        'GeneralButton
        '
        Me.GeneralButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeneralButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.GeneralButton.Location = New System.Drawing.Point(19, 25)
        Me.GeneralButton.Margin = New System.Windows.Forms.Padding(2)
        Me.GeneralButton.Name = "GeneralButton"
        Me.GeneralButton.Size = New System.Drawing.Size(80, 22)
        Me.GeneralButton.TabIndex = 0
        Me.GeneralButton.Text = "General"
        Me.GeneralButton.UseVisualStyleBackColor = False
        '
        'TitleLabel1
        '
        Me.TitleLabel1.AutoSize = True
        Me.TitleLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel1.Location = New System.Drawing.Point(109, 32)
        Me.TitleLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TitleLabel1.Name = "TitleLabel1"
        Me.TitleLabel1.Size = New System.Drawing.Size(137, 19)
        Me.TitleLabel1.TabIndex = 71
        Me.TitleLabel1.Text = "About Mnemonics"
        Me.TitleLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GeneralLabel
        '
        Me.GeneralLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GeneralLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GeneralLabel.Location = New System.Drawing.Point(109, 87)
        Me.GeneralLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.GeneralLabel.Name = "GeneralLabel"
        Me.GeneralLabel.Size = New System.Drawing.Size(480, 533)
        Me.GeneralLabel.TabIndex = 80
        Me.GeneralLabel.Text = resources.GetString("GeneralLabel.Text")
        '
        'Label07
        '
        Me.Label07.AutoSize = True
        Me.Label07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label07.ForeColor = System.Drawing.Color.Blue
        Me.Label07.Location = New System.Drawing.Point(32, 667)
        Me.Label07.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label07.Name = "Label07"
        Me.Label07.Size = New System.Drawing.Size(174, 13)
        Me.Label07.TabIndex = 13
        Me.Label07.Text = "http://calendar-blog.example"
        '
        'Label06
        '
        Me.Label06.AutoSize = True
        Me.Label06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label06.ForeColor = System.Drawing.Color.Blue
        Me.Label06.Location = New System.Drawing.Point(32, 647)
        Me.Label06.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label06.Name = "Label06"
        Me.Label06.Size = New System.Drawing.Size(148, 13)
        Me.Label06.TabIndex = 12
        Me.Label06.Text = "http://reference-site.example/doomsday.html"
        '
        'Label05
        '
        Me.Label05.AutoSize = True
        Me.Label05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label05.ForeColor = System.Drawing.Color.Blue
        Me.Label05.Location = New System.Drawing.Point(32, 627)
        Me.Label05.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label05.Name = "Label05"
        Me.Label05.Size = New System.Drawing.Size(197, 13)
        Me.Label05.TabIndex = 11
        Me.Label05.Text = "https://www.timeanddate.com/calendar"
        '
        'Label04
        '
        Me.Label04.AutoSize = True
        Me.Label04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label04.ForeColor = System.Drawing.Color.Blue
        Me.Label04.Location = New System.Drawing.Point(32, 607)
        Me.Label04.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label04.Name = "Label04"
        Me.Label04.Size = New System.Drawing.Size(272, 13)
        Me.Label04.TabIndex = 10
        Me.Label04.Text = "https://www.timeanddate.com/date/doomsday-rule.html"
        '
        'Label03
        '
        Me.Label03.AutoSize = True
        Me.Label03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label03.ForeColor = System.Drawing.Color.Blue
        Me.Label03.Location = New System.Drawing.Point(32, 586)
        Me.Label03.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(301, 13)
        Me.Label03.TabIndex = 9
        Me.Label03.Text = "https://www.scientificamerican.com/article/calendar-algorithm"
        '
        'Label02
        '
        Me.Label02.AutoSize = True
        Me.Label02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label02.ForeColor = System.Drawing.Color.Blue
        Me.Label02.Location = New System.Drawing.Point(32, 566)
        Me.Label02.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(219, 13)
        Me.Label02.TabIndex = 8
        Me.Label02.Text = "https://en.wikipedia.org/wiki/doomsday_rule"
        '
        'Label08
        '
        Me.Label08.AutoSize = True
        Me.Label08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label08.ForeColor = System.Drawing.Color.Blue
        Me.Label08.Location = New System.Drawing.Point(32, 739)
        Me.Label08.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label08.Name = "Label08"
        Me.Label08.Size = New System.Drawing.Size(328, 13)
        Me.Label08.TabIndex = 14
        Me.Label08.Text = "http://method-notes.example/DoomsdayMethod/DoomsdayMethod.html"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(32, 780)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(267, 13)
        Me.Label11.TabIndex = 116
        Me.Label11.Text = "https://en.wikipedia.org/wiki/Revised_Julian_calendar"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(32, 760)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(329, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "https://www.timeanddate.com/calendar/revised-julian-calendar.html"
        '
        'Label09
        '
        Me.Label09.AutoSize = True
        Me.Label09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label09.Location = New System.Drawing.Point(32, 719)
        Me.Label09.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label09.Name = "Label09"
        Me.Label09.Size = New System.Drawing.Size(221, 13)
        Me.Label09.TabIndex = 81
        Me.Label09.Text = "Notes on the Revised Julian Calendar"
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.Location = New System.Drawing.Point(32, 546)
        Me.Label01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(188, 13)
        Me.Label01.TabIndex = 82
        Me.Label01.Text = "Notes on the Doomsday Method"
        '
        'Timer2
        '
        '
        'RandomButton
        '
        Me.RandomButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RandomButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.RandomButton.Location = New System.Drawing.Point(19, 53)
        Me.RandomButton.Margin = New System.Windows.Forms.Padding(2)
        Me.RandomButton.Name = "RandomButton"
        Me.RandomButton.Size = New System.Drawing.Size(80, 22)
        Me.RandomButton.TabIndex = 1
        Me.RandomButton.Text = "Random Dates" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RandomButton.UseVisualStyleBackColor = False
        '
        'RandomDateLabel
        '
        Me.RandomDateLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RandomDateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RandomDateLabel.Location = New System.Drawing.Point(140, 119)
        Me.RandomDateLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RandomDateLabel.Name = "RandomDateLabel"
        Me.RandomDateLabel.Size = New System.Drawing.Size(480, 427)
        Me.RandomDateLabel.TabIndex = 81
        Me.RandomDateLabel.Text = resources.GetString("RandomDateLabel.Text")
        '
        'BugsLabel
        '
        Me.BugsLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BugsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BugsLabel.Location = New System.Drawing.Point(366, 346)
        Me.BugsLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.BugsLabel.Name = "BugsLabel"
        Me.BugsLabel.Size = New System.Drawing.Size(480, 68)
        Me.BugsLabel.TabIndex = 85
        Me.BugsLabel.Text = resources.GetString("BugsLabel.Text")
        '
        'ReferencesLabel
        '
        Me.ReferencesLabel.AutoSize = True
        Me.ReferencesLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReferencesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ReferencesLabel.Location = New System.Drawing.Point(483, 32)
        Me.ReferencesLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ReferencesLabel.Name = "ReferencesLabel"
        Me.ReferencesLabel.Size = New System.Drawing.Size(93, 19)
        Me.ReferencesLabel.TabIndex = 117
        Me.ReferencesLabel.Text = "References"
        Me.ReferencesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NotesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 9.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 857)
        Me.Controls.Add(Me.ReferencesLabel)
        Me.Controls.Add(Me.BugsLabel)
        Me.Controls.Add(Me.SlippageLabel)
        Me.Controls.Add(Me.AlgorithmLabel)
        Me.Controls.Add(Me.AnswerLabel)
        Me.Controls.Add(Me.MnemonicsLabelB)
        Me.Controls.Add(Me.CenturyAnchorLabelJ)
        Me.Controls.Add(Me.CenturyAnchorLabelG)
        Me.Controls.Add(Me.RandomDateLabel)
        Me.Controls.Add(Me.GeneralLabel)
        Me.Controls.Add(Me.RandomButton)
        Me.Controls.Add(Me.Label01)
        Me.Controls.Add(Me.Label09)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label08)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.AnchorButton)
        Me.Controls.Add(Me.TitleLabel2)
        Me.Controls.Add(Me.ReferencesButton)
        Me.Controls.Add(Me.AnswerButton)
        Me.Controls.Add(Me.MnemonicsButton)
        Me.Controls.Add(Me.AlgorithmButton)
        Me.Controls.Add(Me.SlippageButton)
        Me.Controls.Add(Me.GeneralButton)
        Me.Controls.Add(Me.TitleLabel1)
        Me.Controls.Add(Me.Label07)
        Me.Controls.Add(Me.Label06)
        Me.Controls.Add(Me.Label05)
        Me.Controls.Add(Me.Label04)
        Me.Controls.Add(Me.Label03)
        Me.Controls.Add(Me.Label02)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "NotesForm"
        Me.Text = "NotesForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents AnswerLabel As System.Windows.Forms.Label
    Friend WithEvents MnemonicsLabelB As System.Windows.Forms.Label
    Friend WithEvents AlgorithmLabel As System.Windows.Forms.Label
    Friend WithEvents SlippageLabel As System.Windows.Forms.Label
    Friend WithEvents CenturyAnchorLabelG As System.Windows.Forms.Label
    Friend WithEvents CenturyAnchorLabelJ As System.Windows.Forms.Label
    Friend WithEvents AnchorButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel2 As System.Windows.Forms.Label
    Friend WithEvents ReferencesButton As System.Windows.Forms.Button
    Friend WithEvents AnswerButton As System.Windows.Forms.Button
    Friend WithEvents MnemonicsButton As System.Windows.Forms.Button
    Friend WithEvents AlgorithmButton As System.Windows.Forms.Button
    Friend WithEvents SlippageButton As System.Windows.Forms.Button
    Friend WithEvents GeneralButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel1 As System.Windows.Forms.Label
    Friend WithEvents GeneralLabel As System.Windows.Forms.Label
    Friend WithEvents Label07 As System.Windows.Forms.Label
    Friend WithEvents Label06 As System.Windows.Forms.Label
    Friend WithEvents Label05 As System.Windows.Forms.Label
    Friend WithEvents Label04 As System.Windows.Forms.Label
    Friend WithEvents Label03 As System.Windows.Forms.Label
    Friend WithEvents Label02 As System.Windows.Forms.Label
    Friend WithEvents Label08 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label09 As System.Windows.Forms.Label
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents RandomButton As System.Windows.Forms.Button
    Friend WithEvents RandomDateLabel As System.Windows.Forms.Label
    Friend WithEvents BugsLabel As System.Windows.Forms.Label
    Friend WithEvents ReferencesLabel As System.Windows.Forms.Label
End Class
