''' <summary>
''' Checks the alarm mode of the main window. Each test sets an hour, minute and AM/PM, starts the
''' alarm and then reads one of two results: the remaining time in Label22, or the text of the modal
''' message that the start or an engine pass shows. Ui.Run drives the window, or Ui.Post where a
''' modal message would block the caller, and Timer1 is held so a test can raise single passes
''' itself. Tests that need a fixed time of day move the process clock with ClockAt, then restore TZ
''' and clear the cached zone data in Finally.
''' </summary>
Public Class AlarmTests
    Inherits ProgramTest

    ''' <summary>Waits for a time of day whose next minute is in the same hour, well before the minute turns.</summary>
    Private Shared Sub AwayFromTheHour()
        ' Minutes 59 and 0 and the last ten seconds are avoided. This keeps a count that a test
        ' works out from Date.Now still true when the engine runs, and keeps the suggested next
        ' minute inside the same hour.
        While Date.Now.Minute = 59 OrElse Date.Now.Minute = 0 OrElse Date.Now.Second > 50
            Threading.Thread.Sleep(500)
        End While
    End Sub

    ''' <summary>Sets the alarm, starts it and runs one pass of the picked engine: the remaining time, or the message it gives.</summary>
    Private Function AlarmSays(ByVal hour As Integer, ByVal minute As Integer, ByVal ampm As String) As String
        Ui.Run(Sub()
                   Main.RadioButton3.Checked = True
                   ' Lowered so that an hour of 0 can be entered, which the "must set a timer end
                   ' time" case needs.
                   Main.NumericUpDown3.Minimum = 0
                   Main.NumericUpDown3.Value = hour
                   Main.NumericUpDown1.Value = minute
                   Main.ComboBox1.Text = ampm
               End Sub)
        ' Posted, not run, because the start or the pass may show a modal message that would block
        ' a synchronous call. Timer1 is stopped so the raised Tick is the only pass, and a refused
        ' start leaves running False with its message already up.
        Ui.Post(Sub()
                    startbutton()
                    Main.Timer1.Enabled = False
                    Main.lastsecond = 0
                    If Main.running Then Ui.Raise(Main.Timer1, "Tick", EventArgs.Empty)
                End Sub)
        Dim said As String = Nothing
        Ui.WaitFor(Function()
                       ' A modal window is a message: its text is taken and it is closed so the UI
                       ' thread can go on. Otherwise, a non-empty Label22 holds the remaining
                       ' time.
                       Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                       If box IsNot Nothing Then
                           said = Ui.WindowText(box)
                           box.Close()
                       ElseIf Main.Label22.Text <> "" Then
                           said = Main.Label22.Text
                       End If
                       Return said IsNot Nothing
                   End Function)
        Ui.Run(Sub() stopbutton())
        Return said
    End Function

    <Fact>
    Public Sub An_alarm_a_minute_ahead_counts_its_minute_and_ends()
        AwayFromTheHour()
        ShowMain()
        Ui.Run(Sub()
                   Main.RadioButton3.Checked = True
                   Main.TextBox1.Text = "Time to go"
                   Main.Button1.PerformClick()
               End Sub)
        ' Checking RadioButton3 suggests the next minute, so the start shows one minute left. The
        ' 75-second wait for the end window covers up to a full minute plus slack.
        Assert.True(Ui.WaitFor(Function() Main.Label22.Text = "1 Minute Remaining"))
        Dim ended = Ui.Shown(Of Timer.donemessage)(75)
        Assert.Equal("Time to go", Text(Function() ended.TextBox1))
    End Sub

    ''' <summary>Puts the process's clock in a zone made with zic, where it is now hour:minute with 15 seconds or more to go.</summary>
    Private Shared Sub ClockAt(ByVal hour As Integer, ByVal minute As Integer)
        ' The wait ends at 45 seconds or earlier, so at least 15 seconds remain in the faked
        ' minute for the test's steps.
        While Date.UtcNow.Second > 45
            Threading.Thread.Sleep(500)
        End While
        ' Minutes to add to UTC, wrapped into -720 to 719. The 1440 keeps the Mod operand
        ' positive, since VB's Mod keeps the dividend's sign. For 23:59 with UTC at 01:00: 1439 -
        ' 60 + 2160 = 3539, Mod 1440 gives 659, and less 720 gives -61, a zone of -1:01.
        Dim offset = (hour * 60 + minute - (Date.UtcNow.Hour * 60 + Date.UtcNow.Minute) + 1440 + 720) Mod 1440 - 720
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "zone" & hour & "_" & minute)).FullName
        ' One zic Zone line, such as "Zone Test/Now -1:01 - TST": a fixed offset with no rules.
        IO.File.WriteAllText(IO.Path.Combine(folder, "zone"), "Zone Test/Now " & If(offset < 0, "-", "") & (Math.Abs(offset) \ 60) & ":" & (Math.Abs(offset) Mod 60).ToString("00") & " - TST" & vbLf)
        ' Waiting for zic to finish means the compiled file exists before TZ names it.
        Process.Start("/usr/sbin/zic", "-d " & folder & " " & IO.Path.Combine(folder, "zone")).WaitForExit()
        Environment.SetEnvironmentVariable("TZ", IO.Path.Combine(folder, "Test", "Now"))
        TimeZoneInfo.ClearCachedData()
    End Sub

    <Fact>
    Public Sub At_minute_59_the_suggestion_is_the_next_hour_at_0()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        ShowMain()
        Try
            ' Each tuple is the clock hour, read at minute 59, then the expected suggested hour
            ' and AM/PM. For example, 23:59 rolls to 12 AM and 11:59 rolls to 12 PM.
            For Each c In {(10, 11, "AM"), (11, 12, "PM"), (14, 3, "PM"), (23, 12, "AM")}
                ClockAt(c.Item1, 59)
                Assert.Equal(c.Item1 & ":59", Date.Now.Hour & ":" & Date.Now.Minute)
                ' Going through RadioButton1 makes checking RadioButton3 a real change, so the
                ' suggestion is worked out again at the new clock.
                Ui.Run(Sub()
                           Main.RadioButton1.Checked = True
                           Main.RadioButton3.Checked = True
                       End Sub)
                Assert.Equal(c.Item2 & ":0 " & c.Item3, Text(Function() Main.NumericUpDown3) & ":" & Text(Function() Main.NumericUpDown1) & " " & Text(Function() Main.ComboBox1))
            Next
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub Twelve_o_clock_AM_and_PM_and_the_other_hours_count_from_the_right_midnight()
        AwayFromTheHour()
        ShowMain()
        ' Each tuple is an hour, AM/PM, and that hour's minutes after midnight. At 14:10, 12:30 PM
        ' gives 750 - 850 = -100, a refusal, while 11:30 PM gives 1410 - 850 = 560 minutes.
        For Each target In {(12, "AM", 0), (12, "PM", 720), (11, "PM", 1380)}
            Dim left = target.Item3 + 30 - (Date.Now.Hour * 60 + Date.Now.Minute)
            Dim said = AlarmSays(target.Item1, 30, target.Item2)
            If left > 0 Then
                Assert.Equal(left & If(left = 1, " Minute Remaining", " Minutes Remaining"), said)
            ElseIf left < 0 Then
                Assert.Contains("You must pick a time that has not happened yet", said)
            Else
                Assert.Contains("The time you set is the current time", said)
            End If
        Next
    End Sub

    <Fact>
    Public Sub The_software_engine_counts_a_12_AM_alarm_today_and_on_a_later_date_from_midnight()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        Try
            ClockAt(0, 5)
            ShowMain()
            Ui.Run(Sub() Settings.kernelengine = False)
            ' At 0:05, 12:30 AM is 25 minutes away. On the next day's date it is 1440 minutes
            ' more, so 1465.
            Assert.Equal("25 Minutes Remaining", AlarmSays(12, 30, "AM"))
            Ui.Run(Sub() Main.alarmdate = Today.AddDays(1))
            Assert.Equal("1465 Minutes Remaining", AlarmSays(12, 30, "AM"))
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    ''' <summary>At clockHour:05, starts an alarm for hour:minute on the picked engine with Timer1 held, so the clock can move before its first pass.</summary>
    Private Sub StartAtFive(ByVal clockHour As Integer, ByVal hour As Integer, ByVal minute As Integer, ByVal ampm As String, ByVal kernel As Boolean)
        ClockAt(clockHour, 5)
        Ui.Run(Sub()
                   Settings.kernelengine = kernel
                   Main.RadioButton3.Checked = True
                   Main.NumericUpDown3.Value = hour
                   Main.NumericUpDown1.Value = minute
                   Main.ComboBox1.Text = ampm
                   startbutton()
                   Main.Timer1.Enabled = False
               End Sub)
    End Sub

    ''' <summary>Puts the clock at hour:minute and lets Timer1 tick again, as after a sleep.</summary>
    Private Sub TickAt(ByVal hour As Integer, ByVal minute As Integer)
        ClockAt(hour, minute)
        Ui.Run(Sub()
                   Main.lastsecond = 0
                   Main.Timer1.Enabled = True
               End Sub)
    End Sub

    ''' <summary>Closes the fatal message that says the text, answers No to saving the alarm and waits for the main window to close.</summary>
    Private Sub CloseFatal(ByVal text As String)
        ' Main is captured first, so the wait checks this window and not one made later.
        Dim closing = Ui.Run(Function() Main)
        Ui.CloseMessage(text)
        Dim notSaved = Ui.Shown(Of Timer.redundancymessage)()
        Ui.Run(Sub() notSaved.Cancel_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Closed(closing)))
        Threading.Thread.Sleep(300)
    End Sub

    <Fact>
    Public Sub An_AM_alarm_whose_first_pass_falls_in_its_end_minute_ends_there_on_both_engines()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        Try
            ShowMain()
            For Each kernel In {True, False}
                StartAtFive(10, 10, 6, "AM", kernel)
                TickAt(10, 6)
                ' Ticking at 10:06 puts the first pass inside the end minute, and the end window
                ' must then open within 5 seconds.
                Dim ended = Ui.Shown(Of Timer.donemessage)(5)
                Ui.Run(Sub() ended.Close())
            Next
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub The_fatal_messages_of_an_alarm_past_its_end_or_with_no_span_close_the_window_and_nothing_more()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        Try
            ShowMain()
            StartAtFive(10, 10, 30, "AM", True)
            Ui.Run(Sub()
                       ' One kernel pass at 10:05 for a 10:30 alarm gives 25 minutes.
                       Main.lastsecond = 0
                       Main.kernelengine()
                   End Sub)
            Assert.Equal("25 Minutes Remaining", Text(Function() Main.Label22))
            ' Jumping to 10:40 passes the end with no pass in the end minute, which brings the
            ' fatal "Invalid PB val" message.
            TickAt(10, 40)
            CloseFatal("Error Code: Invalid PB val")
            Assert.Empty(Ui.TakeErrors())

            ' A PM alarm whose first pass falls in its end minute stops at its own message too.
            Ui.Fresh()
            ShowMain()
            StartAtFive(22, 10, 6, "PM", True)
            TickAt(22, 6)
            CloseFatal("Error Code: Engine Attempted to Divide by Zero")
            Assert.Empty(Ui.OpenWindows().OfType(Of Timer.donemessage))
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub The_current_time_a_past_time_0_00_and_an_unknown_AM_PM_are_refused()
        AwayFromTheHour()
        ShowMain()
        Dim now = Date.Now
        ' The current hour in 12-hour form: 0 becomes 12 AM and 13 becomes 1 PM.
        Assert.Contains("The time you set is the current time", AlarmSays(If(now.Hour Mod 12 = 0, 12, now.Hour Mod 12), now.Minute, If(now.Hour < 12, "AM", "PM")))
        ' 12:00 AM is midnight. It has always passed once AwayFromTheHour returns, because minute
        ' 0 is excluded.
        Assert.Contains("You must pick a time that has not happened yet", AlarmSays(12, 0, "AM"))
        Assert.Contains("You must set a timer end time", AlarmSays(0, 0, "AM"))
        Assert.Contains("There is an unknown value in the 'AM/PM' field", AlarmSays(10, 0, "XM"))
    End Sub

    <Fact>
    Public Sub A_later_date_counts_days_and_a_past_date_goes_back_to_today()
        ShowMain()
        ' DateSelected is raised by hand because SetDate does not raise it. The whole step is
        ' posted because a past date brings up a modal message.
        Dim pick = Sub(day As Date)
                       Ui.Post(Sub()
                                   Main.RadioButton3.Checked = True
                                   Main.Button11.PerformClick()
                                   Main.MonthCalendar1.SetDate(day)
                                   Ui.Raise(Main.MonthCalendar1, "DateSelected", New DateRangeEventArgs(day, day))
                               End Sub)
                   End Sub
        pick(Today.AddDays(-1))
        Ui.CloseMessage("The Date you selected was in the past")
        Assert.True(Ui.WaitFor(Function() Main.alarmdate = Today))
        pick(Today.AddDays(1))
        Assert.True(Ui.WaitFor(Function() Main.alarmdate = Today.AddDays(1)))
        Dim said = AlarmSays(11, 30, "AM")
        Assert.Contains("(with 1 Day) Remaining", said)
    End Sub
End Class
