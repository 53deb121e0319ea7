''' <summary>
''' Checks counting up and the pause, stop and reset controls. Pause and resume are tested from the
''' main window and from the mini window Form2. Some tests use the real Timer1 and wait on the
''' labels; others stop it, set sec and min directly, and drive passes through KernelSteps or
''' softwareengine to reach carries without waiting. Reset is checked against the fields that
''' Options and the sound choice wrote into the main window.
''' </summary>
Public Class CountUpTests
    Inherits ProgramTest

    <Fact>
    Public Sub Count_up_counts_pauses_resumes_and_stops()
        ShowMain()
        ' Button1 is start, Button6 pauses and resumes, and Button2 stops.
        Ui.Run(Sub() Main.Button1.PerformClick())
        Assert.True(Ui.WaitFor(Function() Main.Label2.Text = "2", 5), "counts seconds")
        Ui.Run(Sub() Main.Button6.PerformClick())
        Assert.Equal("Paused", Text(Function() Main.Label20))
        Dim held = Text(Function() Main.Label2)
        ' Waiting 1.5 seconds while paused must leave the seconds unchanged.
        Threading.Thread.Sleep(1500)
        Assert.Equal(held, Text(Function() Main.Label2))
        Ui.Run(Sub() Main.Button6.PerformClick())
        Assert.True(Ui.WaitFor(Function() CInt(Main.Label2.Text) > CInt(held), 5), "resumes")
        Ui.Run(Sub() Main.Button2.PerformClick())
        Assert.Equal("Not Running", Text(Function() Main.Label20))
        Assert.Equal("0", Text(Function() Main.Label2))
    End Sub

    <Fact>
    Public Sub Seconds_carry_into_minutes_and_minutes_into_hours_on_both_engines()
        ShowMain()
        Ui.Run(Sub()
                   startbutton()
                   Main.Timer1.Enabled = False
                   ' With sec at 59, the next pass must carry: one kernel step shows 0:1:0.
                   ' Likewise, 59:59 on a software pass shows 1:0:0.
                   Main.sec = 59
               End Sub)
        KernelSteps(1)
        Assert.Equal("0:1:0", Ui.Run(Function() Main.Label11.Text & ":" & Main.Label1.Text & ":" & Main.Label2.Text))
        Ui.Run(Sub()
                   Main.min = 59
                   Main.sec = 59
                   Main.softwareengine()
               End Sub)
        Assert.Equal("1:0:0", Ui.Run(Function() Main.Label11.Text & ":" & Main.Label1.Text & ":" & Main.Label2.Text))
    End Sub

    <Fact>
    Public Sub Pause_on_either_window_agrees_and_an_error_state_resumes_without_the_animation()
        ShowMain()
        Ui.Run(Sub()
                   startbutton()
                   minimodebutton()
                   ' Pausing from Form2 has to turn both pause buttons to Resume.
                   Forms.Form2.Button3.PerformClick()
               End Sub)
        Assert.Equal({"Resume", "Resume"}, Ui.Run(Function() {Main.Button6.Text, Forms.Form2.Button3.Text}))
        Ui.Run(Sub()
                   ' With errorrep at 4, resuming shows the safe-mode status and starts only
                   ' Timer1, leaving Timer2 off.
                   Main.errorrep = 4
                   pausebutton()
               End Sub)
        Assert.Equal({"Pause", "Pause"}, Ui.Run(Function() {Main.Button6.Text, Forms.Form2.Button3.Text}))
        Assert.Equal("Error 4, Running in safe mode", Text(Function() Main.Label20))
        Assert.True(Ui.Run(Function() Main.Timer1.Enabled And Not Main.Timer2.Enabled))
    End Sub

    <Fact>
    Public Sub After_a_pause_reset_lets_the_next_start_begin_a_new_count_down()
        ShowMain()
        ' All steps run in one Ui.Run, so no tick can come between them. The new start must show 3
        ' and be running, not carry the paused count-up forward.
        Dim started = Ui.Run(Function()
                                 startbutton()
                                 pausebutton()
                                 resetbutton()
                                 Main.RadioButton2.Checked = True
                                 Main.NumericUpDown2.Value = 3
                                 startbutton()
                                 Return Main.Label2.Text & " " & Main.running
                             End Function)
        Assert.Equal("3 True", started)
    End Sub

    <Fact>
    Public Sub Stop_keeps_the_inputs_and_reset_clears_them_the_message_the_options_and_the_sound()
        ShowMain()
        Ui.Run(Sub()
                   Main.NumericUpDown1.Value = 2
                   Main.TextBox1.Text = "Tea is ready"
                   Forms.Form3.CheckBox1.Checked = True
                   Forms.Form3.NumericUpDown1.Value = 1
                   ' The fields that Options and the sound choice set are filled in here, so the
                   ' reset has something to clear.
                   Main.audiofilename = "/tmp/bell.wav"
                   startbutton()
                   stopbutton()
               End Sub)
        Assert.Equal(2D, Ui.Run(Function() Main.NumericUpDown1.Value))
        ' Button3 is reset. Unlike stop, it clears the inputs, puts the default text back and
        ' returns the mode to RadioButton1.
        Ui.Run(Sub() Main.Button3.PerformClick())
        Assert.Equal(0D, Ui.Run(Function() Main.NumericUpDown1.Value))
        Assert.StartsWith("Type Text Here", Text(Function() Main.TextBox1))
        Assert.False(Ui.Run(Function() Main.message Or Main.shutoff))
        Assert.Equal(0D, Ui.Run(Function() Main.warning))
        Assert.Equal("", Ui.Run(Function() Main.audiofilename))
        Assert.True(Ui.Run(Function() Main.RadioButton1.Checked))
    End Sub
End Class
