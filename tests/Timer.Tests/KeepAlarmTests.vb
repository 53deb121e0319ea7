''' <summary>
''' Checks that an alarm is kept across closes. Closing Form1 during a running alarm opens
''' redundancymessage. Answering OK stores the alarm in the settings, and the next Form1 resumes it.
''' A stored alarm whose time is already past is reported and cleared instead.
''' </summary>
Public Class KeepAlarmTests
    Inherits ProgramTest

    <Fact>
    Public Sub Yes_save_keeps_a_running_alarm_that_the_next_start_resumes()
        Dim target = Date.Now.AddMinutes(2)
        ' The loop waits until the target, two minutes ahead, is still today, has a minute of at
        ' least 2, and the current second is at most 50.
        While target.Minute <= 1 OrElse target.Date <> Today OrElse Date.Now.Second > 50
            Threading.Thread.Sleep(500)
            target = Date.Now.AddMinutes(2)
        End While
        ShowMain()
        Ui.Run(Sub()
                   Main.RadioButton3.Checked = True
                   ' Converts to the 12-hour face: hour 0 gives 12 AM, 12 gives 12 PM, and 13
                   ' gives 1 PM.
                   Main.NumericUpDown3.Value = If(target.Hour Mod 12 = 0, 12, target.Hour Mod 12)
                   Main.NumericUpDown1.Value = target.Minute
                   Main.ComboBox1.Text = If(target.Hour < 12, "AM", "PM")
                   Main.Button1.PerformClick()
               End Sub)
        ' Closing opens the modal redundancymessage, so the close is posted.
        Ui.Post(Sub() Main.Close())
        Dim save = Ui.Shown(Of Timer.redundancymessage)()
        Ui.Run(Sub() save.OK_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Settings.redundant))

        ' Unlike Fresh, CloseAll keeps the settings, so the stored alarm is there when the new
        ' Form1 opens.
        Ui.CloseAll()
        ShowMain()
        Assert.True(Ui.Run(Function() Main.running And Main.RadioButton3.Checked))
        Assert.Equal(CDec(target.Minute), Ui.Run(Function() Main.NumericUpDown1.Value))
        Assert.True(Ui.WaitFor(Function() Main.Label22.Text.EndsWith("Remaining")))
    End Sub

    <Fact>
    Public Sub An_alarm_that_passed_meanwhile_says_so()
        ' Past 00:00, an alarm at 12:00 AM today has already gone by.
        While Date.Now.Hour = 0 AndAlso Date.Now.Minute = 0
            Threading.Thread.Sleep(500)
        End While
        Ui.Run(Sub()
                   Settings.redundant = True
                   Settings.redhour = 12
                   Settings.redmin = 0
                   Settings.redampm = "AM"
                   Settings.redday = Today
                   ' Form1 reads the stored alarm when shown and finds it past.
                   Forms.Form1.Show()
               End Sub)
        Ui.CloseMessage("The timer that was to be resumed has already ended.")
        Assert.True(Ui.WaitFor(Function() Not Settings.redundant And Not Main.running))
    End Sub
End Class
