Public Class StartTests
    Public Sub New()
        Ui.Fresh()
    End Sub

    <Fact>
    Public Sub Start_shows_the_main_window_titled_with_the_version()
        Dim shown = Ui.Run(Function()
                               Forms.Form1.Show()
                               Return {Forms.Form1.Text, Forms.Form1.Label20.Text, CStr(Forms.Form1.RadioButton1.Checked)}
                           End Function)
        Assert.Equal("Timer [Version 1.0.0.0]", shown(0))
        Assert.Equal("Not Running", shown(1))
        Assert.Equal("True", shown(2))
    End Sub
End Class
