''' <summary>
''' Checks how a count up honours its end time. A run with an end time of 2 fills the bar and opens
''' the end window, and an end time of zero with CheckBox1 checked is refused. The end time can also
''' change under a run, and each such case must make kernelengine report its error code and go on in
''' safe mode. Timer1 is switched off in those cases so that each engine step happens only when the
''' test calls it.
''' </summary>
Public Class EndTimeTests
    Inherits ProgramTest

    <Fact>
    Public Sub Count_up_to_an_end_time_fills_the_bar_and_shows_the_end_window()
        ShowMain()
        Ui.Run(Sub()
                   Main.NumericUpDown2.Value = 2
                   Main.Button1.PerformClick()
               End Sub)
        ' With an end time of 2, a bar value of 50 means the run is halfway.
        Assert.True(Ui.WaitFor(Function() Main.ProgressBar1.Value = 50, 5), "the bar rises")
        Dim ended = Ui.Shown(Of Timer.donemessage)()
        Assert.Equal("The Timer has ended!", Text(Function() ended.TextBox1))
        Assert.Equal("Not Running", Text(Function() Main.Label20))
    End Sub

    <Fact>
    Public Sub An_end_time_of_zero_is_refused()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox1.Checked = True)
        ' The refusal opens a modal message box. Run would wait on it, so the step is posted and
        ' the box is then found and closed.
        Ui.Post(Sub() startbutton())
        Ui.CloseMessage("The End Time Is Not Set!")
        Assert.Equal("Error", Text(Function() Main.Label20))
        Assert.True(Ui.WaitFor(Function() Main.Button1.Enabled And Not Main.running))
    End Sub

    <Fact>
    Public Sub Changing_the_end_time_under_a_run_gives_errors_1_and_4()
        ShowMain()
        Ui.Run(Sub()
                   Main.NumericUpDown1.Value = 5
                   startbutton()
                   ' With Timer1 off, nothing advances the count between setting up the bad state
                   ' and the engine step that the test posts.
                   Main.Timer1.Enabled = False
                   Main.NumericUpDown1.Value = 0
               End Sub)
        Ui.Post(Sub() Main.kernelengine())
        Assert.Contains("Error Code 1", Ui.CloseMessage("You Cannot End The Timer At Zero!"))
        Assert.True(Ui.WaitFor(Function() Main.Label20.Text = "Error 1, Running in safe mode"))

        ' Fresh disposes every window and resets the settings, so the second case starts with a
        ' new Form1.
        Ui.Fresh()
        ShowMain()
        Ui.Run(Sub()
                   Main.NumericUpDown2.Value = 30
                   startbutton()
                   Main.Timer1.Enabled = False
                   ' A count of 20 against a new end time of 10 puts the run past its end. Setting
                   ' lastsecond to 0 makes the next engine call take a new second.
                   Main.sec = 20
                   Main.NumericUpDown2.Value = 10
                   Main.lastsecond = 0
               End Sub)
        Ui.Post(Sub() Main.kernelengine())
        Assert.Contains("Error Code 4", Ui.CloseMessage("You most likely changed the end time"))
        Assert.True(Ui.WaitFor(Function() Main.Label20.Text = "Error 4, Running in safe mode"))
        ' Error 4 also leaves CheckBox1 unchecked.
        Assert.False(Ui.Run(Function() Main.CheckBox1.Checked))
    End Sub
End Class
