''' <summary>
''' Checks calibration of the software engine. The window is opened from Options, a run is measured,
''' Save and Exit stores the interval, and start then gives Timer1 that interval. Engine passes are
''' made by calling softwareengine directly with Timer1 stopped, so the test sets their spacing.
''' </summary>
Public Class CalibrationTests
    Inherits ProgramTest

    ''' <summary>Opens the calibration window from Options with the software engine picked.</summary>
    Private Function OpenCalibration() As Timer.calibrateform
        ShowMain()
        Ui.Run(Sub()
                   settingsbutton()
                   ' Button1 in Options is enabled only while the software engine is picked.
                   Forms.Form3.RadioButton1.Checked = True
                   Forms.Form3.Button1.PerformClick()
               End Sub)
        Return Ui.Shown(Of Timer.calibrateform)()
    End Function

    <Fact>
    Public Sub Calibration_measures_the_ticks_and_Save_and_Exit_keeps_the_interval_that_start_uses()
        Dim calibration = OpenCalibration()
        Ui.Run(Sub() calibration.OK_Button.PerformClick())
        ' The measured run ends with a message, which is given up to 20 seconds to appear.
        Ui.CloseMessage("Calibration Complete", 20)
        Assert.True(Ui.WaitFor(Function() calibration.OK_Button.Text = "Calibrate Again"))
        Dim measured = Ui.Run(Function() {calibration.Label7.Text, calibration.Label8.Text})
        Assert.InRange(CInt(measured(0)), 700, 1300)
        Dim interval = Ui.Run(Function() Settings.calibrationtick)
        Assert.InRange(interval, 400, 1600)
        Ui.Run(Sub() calibration.Button1.PerformClick())
        Assert.True(Ui.Run(Function() Settings.calibrated))
        Ui.Run(Sub() startbutton())
        ' The saved calibrationtick becomes Timer1's interval when the timer starts.
        Assert.Equal(interval, Ui.Run(Function() Main.Timer1.Interval))
    End Sub

    <Fact>
    Public Sub A_tick_shorter_than_a_second_lengthens_the_interval()
        Dim calibration = OpenCalibration()
        ' The engine's calls come 900 ms apart, as from a timer that runs fast.
        Ui.Run(Sub()
                   calibration.OK_Button.PerformClick()
                   Main.Timer1.Enabled = False
                   calibration.caltime = 1
                   Main.softwareengine()
               End Sub)
        Threading.Thread.Sleep(900)
        Ui.Run(Sub()
                   Main.softwareengine()
                   Main.softwareengine()
               End Sub)
        ' Calls 900 ms apart make the engine raise the interval above 1000, but here by no more
        ' than 100.
        Assert.InRange(Ui.Run(Function() Main.Timer1.Interval), 1001, 1100)
    End Sub

    <Fact>
    Public Sub Calibrating_while_the_timer_runs_is_refused()
        ShowMain()
        Ui.Run(Sub()
                   startbutton()
                   Main.Timer1.Enabled = False
                   Forms.calibrateform.Show()
               End Sub)
        ' Posted because the refusal is a modal message; closing it hides the calibration window.
        Ui.Post(Sub() Main.softwareengine())
        Ui.CloseMessage("You cannot calibrate the timer while the timer is running")
        Assert.True(Ui.WaitFor(Function() Not Forms.calibrateform.Visible))
    End Sub
End Class
