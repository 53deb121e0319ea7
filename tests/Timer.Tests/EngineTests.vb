''' <summary>
''' Checks the counting engines that the settings choose. With systemon and a count up, Timer1 ticks
''' every 15 ms and the count follows the wall clock, and a pause holds it. With systemon and a
''' count down, Timer1 ticks every 60 ms and the kernel engine runs. When called directly, the
''' kernel engine counts once for each new second of the tick count.
''' </summary>
Public Class EngineTests
    Inherits ProgramTest

    <Fact>
    Public Sub The_system_engine_counts_up_to_an_end_time_by_the_wall_clock()
        ShowMain()
        Ui.Run(Sub()
                   Settings.systemon = True
                   Main.NumericUpDown2.Value = 2
                   Main.Button1.PerformClick()
               End Sub)
        ' An interval of 15 ms is what systemon with a count up sets. The count down case below
        ' gets 60 ms instead.
        Assert.Equal(15, Ui.Run(Function() Main.Timer1.Interval))
        Assert.True(Ui.WaitFor(Function() Main.Label2.Text = "1" And Main.ProgressBar1.Value = 50, 3), "counts up and fills the bar")
        Dim ended = Ui.Shown(Of Timer.donemessage)(4)
        Assert.Equal("The Timer has ended!", Text(Function() ended.TextBox1))
        ' No modal window is open while the end window shows, so the end window is shown modeless.
        Assert.Empty(Ui.OpenWindows().Where(Function(f) f.Modal))
    End Sub

    <Fact>
    Public Sub With_the_system_engine_a_pause_holds_the_count()
        ShowMain()
        Ui.Run(Sub()
                   Settings.systemon = True
                   Main.CheckBox1.Checked = True
                   Main.NumericUpDown1.Value = 1
                   Main.Button1.PerformClick()
               End Sub)
        ' This engine follows the wall clock, so real time has to pass: about 1.5 s of running,
        ' then 3 s of pause.
        Threading.Thread.Sleep(1500)
        Ui.Run(Sub() Main.Button6.PerformClick())
        Dim paused = CInt(Text(Function() Main.Label2))
        Threading.Thread.Sleep(3000)
        Ui.Run(Sub() Main.Button6.PerformClick())
        Threading.Thread.Sleep(300)
        ' Up to 300 ms of running after the resume can add at most one more second, so the count
        ' must lie between the paused value and one above it.
        Assert.InRange(CInt(Text(Function() Main.Label2)), paused, paused + 1)
    End Sub

    <Fact>
    Public Sub With_the_system_engine_picked_a_count_down_runs_on_the_kernel_engine_and_ends()
        ShowMain()
        Ui.Run(Sub()
                   Settings.systemon = True
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown2.Value = 2
                   Main.Button1.PerformClick()
               End Sub)
        Assert.Equal(60, Ui.Run(Function() Main.Timer1.Interval))
        Dim ended = Ui.Shown(Of Timer.donemessage)(5)
        Assert.Equal("The Timer has ended!", Text(Function() ended.TextBox1))
    End Sub

    <Fact>
    Public Sub The_kernel_engine_counts_once_for_each_new_second_of_the_tick_count()
        ShowMain()
        Ui.Run(Sub()
                   startbutton()
                   Main.Timer1.Enabled = False
                   ' The two calls come within one second of the tick count, so only the first one
                   ' counts and Label2 reads 1, not 2.
                   Main.kernelengine()
                   Main.kernelengine()
               End Sub)
        Assert.Equal("1", Text(Function() Main.Label2))
        ' Calling the engine until Label2 reads 2 shows that the next second of the tick count is
        ' counted within 3 s.
        Assert.True(Ui.WaitFor(Function()
                                   Main.kernelengine()
                                   Return Main.Label2.Text = "2"
                               End Function, 3))
    End Sub
End Class
