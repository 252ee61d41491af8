Public Class NotesForm
    ''' <summary>
    ''' This is the outer window size including the frame, and the load handler also uses it as the
    ''' minimum size.
    ''' </summary>
    Const NotesWidth As Integer = 624
    Const NotesHeight As Integer = 600
    Const LabelWidth As Integer = 480
    ''' <summary>
    ''' This leaves the column left of x = 120 free for the topic buttons, which sit at x = 19 and
    ''' are 80 pixels wide.
    ''' </summary>
    Const LabelLeft As Integer = 120
    Const Labeltop As Integer = 40
    Const TitleTop As Integer = 10
    ''' <summary>
    ''' Clicks that arrive within one double-click time of a topic switch are ignored, so a double
    ''' click switches topic only once.
    ''' </summary>
    Dim timerInterval2 As Integer = SystemInformation.DoubleClickTime
    Dim DoNotReEnter2 As Boolean = False
    Private Sub NotesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set up the borders of the labels on the form
        Dim ctrl As Control

        ' ensure that all labels on the form have no border
        For Each ctrl In Me.Controls

            ' This matches the exact type name, so a control derived from Label would keep its
            ' designer border. The FixedSingle borders set in the designer are never seen at run
            ' time.
            If TypeName(ctrl) = "Label" Then
                DirectCast(ctrl, Label).BorderStyle = BorderStyle.None
            End If

        Next

        ' set form size
        Me.Size = New System.Drawing.Size(NotesWidth, NotesHeight)
        Me.MinimumSize = New Size(NotesWidth, NotesHeight)
        ' With the minimum above, the window can grow by at most 10 pixels in width and 30 in
        ' height.
        Me.MaximumSize = New Size(634, 630)

        ' set up initial visibility with general comments
        Visibility("General Comments", "GeneralLabel")

    End Sub
    Private Sub NotesForm_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' hide notes form instead of closing it and reset name on button
        e.Cancel = True
        Me.Hide()
        ' This resets the caption of the main form's button so that it matches the hidden window.
        Form1.NotesButton.Text = "Show notes"

    End Sub

    ''' <summary>
    ''' Stopping here makes the timer one-shot, so each accepted click unblocks the buttons after
    ''' exactly one interval.
    ''' </summary>
    Private Sub Timer2_Tick() Handles Timer2.Tick

        ' re-entry is permitted after timer stops
        DoNotReEnter2 = False
        Timer2.Stop()

    End Sub

    Private Sub Visibility(ByVal TitleText As String, ByVal LabName As String)

        Dim ctrl As Control

        ' Ensures main title and selected label are the only ones in the panel to be visible - other labels are invisible
        ' reall easier to define as labels than rich text boxes to set borders dynamically 
        For Each ctrl In Me.Controls
            ' Only labels are touched, so the buttons stay visible. Every other label, including
            ' TitleLabel2 and CenturyAnchorLabelG, stays hidden until a handler shows it again.
            If TypeOf ctrl Is Label Then
                ' LabName is compared as text with the designer Name. A name that matches no label
                ' leaves only the title visible.
                If ctrl.Name <> LabName And ctrl.Name <> "TitleLabel1" Then
                    ctrl.Visible = False
                Else
                    ctrl.Left = LabelLeft
                    ctrl.Top = Labeltop
                    ctrl.Width = LabelWidth
                    ctrl.Visible = True
                End If
            End If
        Next

        TitleLabel1.Text = TitleText
        ' The loop forced the width to 480, so AutoSize is turned on again to shrink the title to
        ' its text before centring it.
        TitleLabel1.AutoSize = True
        ' This centres the title over the text column using integer division; for example, a
        ' 137-pixel title gives 120 + (480 - 137) \ 2 = 291.
        TitleLabel1.Location = New Point(LabelLeft + (LabelWidth - TitleLabel1.PreferredWidth) \ 2, TitleTop)

    End Sub

    Private Sub GeneralButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralButton.Click

        ' set the main information on the notes form according to the clicked button
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("General Comments", "GeneralLabel")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub AnchorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnchorButton.Click

        ' set the main information on the notes form according to the clicked button
        ' as this has two labels with partially overlapping dates more manipulation, adjusting titles and location
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then

            Visibility("Century Anchor - Julian Calendar", "CenturyAnchorLabelJ")

            TitleLabel2.Text = "Century Anchor - Gregorian Calendar"
            TitleLabel2.AutoSize = True
            TitleLabel2.Left = LabelLeft + (LabelWidth - TitleLabel2.PreferredWidth) \ 2
            ' This puts the Gregorian title below the Julian text. With the designer height of
            ' 127, the title top is 40 + 127 + 10 = 177.
            TitleLabel2.Top = CenturyAnchorLabelJ.Top + CenturyAnchorLabelJ.Height + TitleTop
            TitleLabel1.BorderStyle = BorderStyle.None
            TitleLabel2.Visible = True

            CenturyAnchorLabelG.Left = LabelLeft
            ' With a 19-pixel title, the Gregorian text starts at 177 + 19 + 10 = 206.
            CenturyAnchorLabelG.Top = TitleLabel2.Top + TitleLabel2.Height + TitleTop
            CenturyAnchorLabelG.Width = LabelWidth
            CenturyAnchorLabelG.Visible = True
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub RandomButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RandomButton.Click

        ' set the main information on the notes form according to the clicked button
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("Random Date Selection", "RandomDateLabel")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub SlippageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlippageButton.Click

        ' set the main information on the notes form according to the clicked button
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("Slippage", "SlippageLabel")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub
    Private Sub AlgorithmButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlgorithmButton.Click

        ' set the main information on the notes form according to the clicked button
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("Understanding the Algorithm", "AlgorithmLabel")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub MnemonicsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnemonicsButton.Click

        ' set the main information on the notes form to display mnemonics
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("About Mnemonics", "MnemonicsLabelB")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub AnswerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnswerButton.Click

        ' set the main information on the notes form according to the clicked button
        ' blocks re-entry for the timer interval

        If DoNotReEnter2 = False Then
            Visibility("From Doomsday to the Answer", "AnswerLabel")
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If

    End Sub

    Private Sub ReferencesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferencesButton.Click

        ' display the reference information in number of labels
        ' blocks re-entry for the timer interval
        Dim ctrl As Control

        ' Every label is hidden, TitleLabel1 included, because the references page uses its own
        ' heading.
        If DoNotReEnter2 = False Then
            'display reference labels
            For Each ctrl In Me.Controls
                If TypeOf ctrl Is Label Then
                    ctrl.Visible = False
                End If
            Next

            ReferencesLabel.AutoSize = True
            ReferencesLabel.Location = New Point(LabelLeft + (LabelWidth - ReferencesLabel.PreferredWidth) \ 2, TitleTop)
            ReferencesLabel.Visible = True

            ' The link rows are 25 pixels apart from 90: 90, 115 and so on up to 215. Label08 sits
            ' 40 lower at 255, the second heading 50 lower at 305, its links at 330 and 355, and
            ' Label12 at 420.
            Label01.Left = 180
            Label01.Top = 65
            Label01.Visible = True

            Label02.Left = 180
            Label02.Top = 90
            Label02.Visible = True

            Label03.Left = 180
            Label03.Top = Label02.Top + 25
            Label03.Visible = True

            Label04.Left = 180
            Label04.Top = Label03.Top + 25
            Label04.Visible = True

            Label05.Left = 180
            Label05.Top = Label04.Top + 25
            Label05.Visible = True

            Label06.Left = 180
            Label06.Top = Label05.Top + 25
            Label06.Visible = True

            Label07.Left = 180
            Label07.Top = Label06.Top + 25
            Label07.Visible = True

            Label08.Left = 180
            Label08.Top = Label07.Top + Labeltop
            Label08.Visible = True

            Label09.Left = 180
            Label09.Top = Label08.Top + 50
            Label09.Visible = True

            Label10.Left = 180
            Label10.Top = Label09.Top + 25
            Label10.Visible = True

            Label11.Left = 180
            Label11.Top = Label10.Top + 25
            Label11.Visible = True

            ' Label12 starts at the text column rather than at 180, because it is a block of notes
            ' 480 pixels wide.
            Label12.Left = LabelLeft
            Label12.Top = Label11.Top + 65
            Label12.Visible = True
            DoNotReEnter2 = True
            Timer2.Interval = timerInterval2
            Timer2.Start()
        End If
    End Sub

    ''' <summary>
    ''' The label text goes straight to Process.Start, so it must stay a complete URL; on .NET
    ''' Framework this opens it in the default browser.
    ''' </summary>
    Private Sub Label02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label02.Click
        ' https://en.wikipedia.org/wiki/Doomsday_rule
        System.Diagnostics.Process.Start(Label02.Text)
    End Sub

    Private Sub Label03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label03.Click
        ' https://www.scientificamerican.com/article/calendar-algorithm
        System.Diagnostics.Process.Start(Label03.Text)
    End Sub

    Private Sub Label04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label04.Click
        ' https://www.timeanddate.com/date/doomsday-rule.html
        System.Diagnostics.Process.Start(Label04.Text)
    End Sub

    Private Sub Label05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label05.Click
        'https://www.timeanddate.com/calendar
        System.Diagnostics.Process.Start(Label05.Text)
    End Sub

    Private Sub Label06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label06.Click
        System.Diagnostics.Process.Start(Label06.Text)
    End Sub

    Private Sub Label07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label07.Click
        System.Diagnostics.Process.Start(Label07.Text)
    End Sub

    ''' <summary>
    ''' Label01, Label09 and Label12 are headings or notes and have no click handler.
    ''' </summary>
    Private Sub Label08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label08.Click
        System.Diagnostics.Process.Start(Label08.Text)
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        ' https://www.timeanddate.com/calendar/revised-julian-calendar.html
        System.Diagnostics.Process.Start(Label10.Text)
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        ' https://en.wikipedia.org/wiki/Revised_Julian_calendar
        System.Diagnostics.Process.Start(Label11.Text)
    End Sub
End Class
