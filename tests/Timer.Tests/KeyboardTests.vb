''' <summary>
''' Checks keyboard control, which CheckBox3 turns on. S starts a run and P pauses it from any
''' control. U, D and A pick the mode only while idle. The setting is stored in kbcontrol, so a new
''' Form1 starts with it on.
''' </summary>
Public Class KeyboardTests
    Inherits ProgramTest

    Private Sub Press(ByVal c As Func(Of Control), ByVal key As Keys)
        ' Raises KeyUp on the given control through its protected OnKeyUp method. The step is
        ' posted in case the key opens a modal window, and the 300 ms sleep lets it run.
        Ui.Post(Sub() Ui.Raise(c(), "KeyUp", New KeyEventArgs(key)))
        Threading.Thread.Sleep(300)
    End Sub

    <Fact>
    Public Sub S_on_a_mode_button_starts_once_and_P_pauses_once()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox3.Checked = True)
        Press(Function() Main.RadioButton1, Keys.S)
        ' No modal window opened, so S started the run without a message box.
        Assert.Empty(Ui.OpenWindows().Where(Function(f) f.Modal))
        Assert.True(Ui.Run(Function() Main.running))
        Press(Function() Main.RadioButton2, Keys.P)
        Assert.True(Ui.Run(Function() Main.paused))
        Assert.Equal("Resume", Text(Function() Main.Button6))
    End Sub

    <Fact>
    Public Sub U_D_and_A_pick_the_mode_while_idle_only()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox3.Checked = True)
        Press(Function() Main.Button3, Keys.D)
        Assert.True(Ui.Run(Function() Main.RadioButton2.Checked))
        Press(Function() Main.Button3, Keys.A)
        Assert.True(Ui.Run(Function() Main.RadioButton3.Checked))
        Press(Function() Main.Button3, Keys.U)
        Assert.True(Ui.Run(Function() Main.RadioButton1.Checked))
        ' Once running, D no longer changes the mode, and count up stays picked.
        Ui.Run(Sub() startbutton())
        Press(Function() Main.Button3, Keys.D)
        Assert.True(Ui.Run(Function() Main.RadioButton1.Checked))
    End Sub

    <Fact>
    Public Sub The_setting_is_kept_for_the_next_start_and_Label25_lists_the_keys()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox3.Checked = True)
        Assert.True(Ui.Run(Function() Settings.kbcontrol))
        Ui.Run(Sub()
                   ' Disposing and showing again makes My.Forms build a new Form1, which reads the
                   ' stored setting.
                   Main.Dispose()
                   Forms.Form1.Show()
               End Sub)
        Assert.True(Ui.Run(Function() Main.CheckBox3.Checked And Main.usekeys))
        Ui.Post(Sub() Ui.Raise(Main.Label25, "Click", EventArgs.Empty))
        Dim keys = Ui.CloseMessage("S = Start")
        Assert.Contains("P = Pause", keys)
        Assert.Contains("C = Close", keys)
    End Sub
End Class
