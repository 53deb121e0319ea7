''' <summary>
''' Checks what a start shows. Form1 is titled with the version, shows Not Running, picks count up,
''' and has a clock in Label24 that ticks. The splash screen shows the version too. With firstrun
''' set, the welcome window comes first. Its OK clears firstrun, so the next Form1 opens without it.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub Start_shows_the_main_window_titled_with_the_version()
        ShowMain()
        Assert.Equal("Timer [Version 1.0.0.0]", Text(Function() Main))
        Assert.Equal("Not Running", Text(Function() Main.Label20))
        Assert.True(Ui.Run(Function() Main.RadioButton1.Checked))
        Dim clock = Text(Function() Main.Label24)
        ' The clock text must change within 3 s.
        Assert.True(Ui.WaitFor(Function() Main.Label24.Text <> clock, 3), "the clock ticks")
        Assert.Equal("Version 1.0.0.0", Ui.Run(Function()
                                                    Forms.SplashScreen1.Show()
                                                    Return Forms.SplashScreen1.Version.Text
                                                End Function))
    End Sub

    <Fact>
    Public Sub Welcome_shows_on_the_first_start_only()
        ' Posted because the welcome window shows before Form1 and holds the step until OK.
        Ui.Run(Sub() Settings.firstrun = True)
        Ui.Post(Sub() Forms.Form1.Show())
        Dim welcome = Ui.Window("Welcome to Timer!")
        Ui.Run(Sub() CType(welcome, Timer.welcome).OK_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Main.Visible))
        Assert.False(Ui.Run(Function() Settings.firstrun))
        Ui.Run(Sub()
                   ' Disposing and showing again makes a new Form1, which finds firstrun cleared.
                   Forms.Form1.Dispose()
                   Forms.Form1.Show()
               End Sub)
        Assert.DoesNotContain(Ui.OpenWindows(), Function(f) TypeOf f Is Timer.welcome)
    End Sub
End Class
