Imports System.Globalization
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as the program does, through its default instance, with the user's
''' local application data in a new temporary folder, and types into it key by key.
''' </summary>
Friend Module Window

    Friend LogFolder As String
    Friend ReadOnly IniPath As String = Path.Combine(Path.GetDirectoryName(GetType(Doomsday5.Form1).Assembly.Location), "Doomsday.ini")
    Friend ReadOnly TodaysLog As String = "Doomsday " & Format(Now, "yyyy-MM-dd") & ".log"
    Private WithEvents MessageTimer As New Timer With {.Interval = 100}

    ''' <summary>Without iniText no Doomsday.ini is left beside the program.</summary>
    Friend Function Start(Optional iniText As String = Nothing, Optional logs() As String = Nothing) As Doomsday5.Form1
        ' Mono ticks a timer on the thread that started it, so it starts anew on this test's thread.
        MessageTimer.Stop()
        MessageTimer.Start()
        With Doomsday5.My.MyProject.Forms
            .Form1 = Nothing
            .NotesForm = Nothing
            .MnemonicsForm = Nothing
        End With
        Dim dataHome As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
        LogFolder = Path.Combine(dataHome, "DoomsdayLogs")
        For Each logName In If(logs, {})
            Directory.CreateDirectory(LogFolder)
            File.WriteAllText(Path.Combine(LogFolder, logName), "")
        Next
        If iniText Is Nothing Then
            File.Delete(IniPath)
        Else
            File.WriteAllText(IniPath, iniText)
        End If
        Dim main As Doomsday5.Form1 = Doomsday5.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Lets Timer1 tick, so that a button takes the next click.</summary>
    Friend Sub WaitForTimer()
        Dim until As Date = Now.AddMilliseconds(SystemInformation.DoubleClickTime + 200)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A message box would block the test: each one is answered No, or OK.</summary>
    Private Sub MessageTimer_Tick() Handles MessageTimer.Tick
        For Each open As Form In Application.OpenForms
            For Each button In open.Controls.OfType(Of Button)()
                If TypeName(open) = "MessageBoxForm" AndAlso (button.Text = "No" OrElse button.Text = "OK") Then
                    button.PerformClick()
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>Selects the whole text, then types over it.</summary>
    Friend Sub TypeOver(box As TextBox, text As String)
        box.SelectAll()
        Type(box, text)
    End Sub

    Friend Sub Type(box As TextBox, text As String)
        For Each c As Char In text
            Dim key As Keys
            Select Case c
                Case "0"c To "9"c : key = Keys.D0 + (AscW(c) - AscW("0"c))
                Case "a"c To "z"c : key = Keys.A + (AscW(c) - AscW("a"c))
                Case "A"c To "Z"c : key = (Keys.A + (AscW(c) - AscW("A"c))) Or Keys.Shift
                Case "/"c : key = Keys.OemQuestion
                Case "-"c : key = Keys.OemMinus
                Case " "c : key = Keys.Space
                Case ChrW(13) : key = Keys.Enter
            End Select
            Press(box, key, c)
        Next
    End Sub

    ''' <summary>KeyDown, KeyPress unless suppressed, the character itself, then KeyUp.</summary>
    Friend Sub Press(box As TextBox, key As Keys, Optional c As Char = Nothing)
        Dim down As New KeyEventArgs(key)
        Raise(box, "OnKeyDown", down)
        If Not down.SuppressKeyPress AndAlso c <> Nothing Then
            Dim keyPress As New KeyPressEventArgs(c)
            Raise(box, "OnKeyPress", keyPress)
            If Not keyPress.Handled AndAlso Not Char.IsControl(c) Then box.SelectedText = c
        End If
        Raise(box, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    Private Sub Raise(box As TextBox, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
    End Sub

    ''' <summary>
    ''' The weekday of a date such as "14 September 1752" from the framework's calendars: Julian
    ''' before 14 September 1752, Gregorian from then on. Year 0 (1 BC) is a common year, 365 days
    ''' before year 1, whose weekdays the Julian calendar repeats in year 29.
    ''' </summary>
    Friend Function TrueWeekday(dateText As String) As String
        Dim parts() As String = dateText.Split(" "c)
        Dim day As Integer = CInt(parts(0))
        Dim month As Integer = Date.ParseExact(parts(1), "MMMM", CultureInfo.InvariantCulture).Month
        Dim year As Integer = CInt(parts(2))
        Dim weekday As Integer
        If year * 10000 + month * 100 + day >= 17520914 Then
            weekday = New Date(year, month, day).DayOfWeek
        ElseIf year = 0 Then
            weekday = (New JulianCalendar().ToDateTime(29, month, day, 0, 0, 0, 0).DayOfWeek + 6) Mod 7
        Else
            weekday = New JulianCalendar().ToDateTime(year, month, day, 0, 0, 0, 0).DayOfWeek
        End If
        Return CultureInfo.InvariantCulture.DateTimeFormat.DayNames(weekday)
    End Function

End Module
