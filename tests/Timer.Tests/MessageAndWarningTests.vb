''' <summary>
''' Checks the end window's text and the warning. TextBox1 shows a placeholder that a click clears
''' and a MouseLeave on the empty box restores. Own text sets message and is shown in the end
''' window. Form3's warning minute makes the first kernel step of a 2-minute count down show
''' Dialog2.
''' </summary>
Public Class MessageAndWarningTests
    Inherits ProgramTest

    <Fact>
    Public Sub The_placeholder_clears_on_click_comes_back_when_emptied_and_own_text_reaches_the_end_window()
        ShowMain()
        Dim placeholder = Text(Function() Main.TextBox1)
        Ui.Run(Sub() Ui.Raise(Main.TextBox1, "Click", EventArgs.Empty))
        Assert.Equal("", Text(Function() Main.TextBox1))
        Ui.Run(Sub() Ui.Raise(Main.TextBox1, "MouseLeave", EventArgs.Empty))
        Assert.Equal(placeholder, Text(Function() Main.TextBox1))
        ' The placeholder alone does not count as a message.
        Assert.False(Ui.Run(Function() Main.message))
        Ui.Run(Sub()
                   Main.TextBox1.Text = "Pasta is done"
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown2.Value = 1
                   Main.Button1.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() Main.message))
        Dim ended = Ui.Shown(Of Timer.donemessage)()
        Assert.Equal("Pasta is done", Text(Function() ended.TextBox1))
    End Sub

    <Fact>
    Public Sub The_warning_shows_at_the_set_minute_before_the_end()
        ShowMain()
        Ui.Run(Sub()
                   ' A warning minute of 2 against a 2-minute count down means the warning is due
                   ' at once.
                   Forms.Form3.NumericUpDown1.Value = 2
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown1.Value = 2
                   startbutton()
                   Main.Timer1.Enabled = False
               End Sub)
        KernelSteps(1)
        Dim warning = Ui.Shown(Of Timer.Dialog2)()
        Assert.Equal("Your Timer Will End In " & vbCrLf & "2 Min.", Text(Function() warning.Label1))
        ' Main.warning reads 0 once the warning is shown.
        Assert.Equal(0D, Ui.Run(Function() Main.warning))
    End Sub
End Class
