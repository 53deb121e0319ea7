''' <summary>
''' Checks Form3's options. The engine choice on Form3's three radio buttons sets kernelengine and
''' systemon. Timer1_Tick then follows the choice, and the choice is shown again on a new Form3. A
''' picked background colour is stored and applied to Form1, Form2 and Form3. The calibration reset
''' clears calibrated so that calibrateform enables its buttons again.
''' </summary>
Public Class OptionsTests
    Inherits ProgramTest

    ''' <summary>Starts a plain count up and lets Timer1 tick three times at once.</summary>
    Private Function CountAfterThreeTicks() As String
        ' Ticks are raised back to back, well inside one second. The plain engine counts every
        ' tick and gives 3. The kernel and system engines count only a new second and give 1.
        ' Starting over each time and setting lastsecond to 0 make every call begin from the same
        ' state.
        Return Ui.Run(Function()
                          stopbutton()
                          startbutton()
                          Main.Timer1.Enabled = False
                          Main.lastsecond = 0
                          For i = 1 To 3
                              Ui.Raise(Main.Timer1, "Tick", EventArgs.Empty)
                          Next
                          Return Main.Label2.Text
                      End Function)
    End Function

    <Fact>
    Public Sub The_engine_choice_is_saved_shown_again_and_followed_by_Timer1_Tick()
        ShowMain()
        Ui.Run(Sub() Main.Button9.PerformClick())
        ' By default Form3 opens with the kernel engine picked and Button1 disabled. Picking the
        ' plain engine enables Button1.
        Assert.True(Ui.Run(Function() Forms.Form3.Visible And Forms.Form3.RadioButton2.Checked And Not Forms.Form3.Button1.Enabled))
        Ui.Run(Sub() Forms.Form3.RadioButton1.Checked = True)
        ' The plain engine clears both flags. RadioButton2 sets only kernelengine, and
        ' RadioButton3 sets systemon.
        Assert.False(Ui.Run(Function() Settings.kernelengine Or Settings.systemon))
        Assert.True(Ui.Run(Function() Forms.Form3.Button1.Enabled))
        Assert.Equal("3", CountAfterThreeTicks())
        Ui.Run(Sub() Forms.Form3.RadioButton2.Checked = True)
        Assert.True(Ui.Run(Function() Settings.kernelengine And Not Settings.systemon))
        Assert.Equal("1", CountAfterThreeTicks())
        Ui.Run(Sub() Forms.Form3.RadioButton3.Checked = True)
        Assert.True(Ui.Run(Function() Settings.systemon))
        Assert.Equal("1", CountAfterThreeTicks())
        Ui.Run(Sub()
                   ' After Button4, a new Form3 instance shows RadioButton3 again, so the choice
                   ' came back from the settings.
                   Forms.Form3.Button4.PerformClick()
                   Forms.Form3.Dispose()
                   Forms.Form3.Show()
               End Sub)
        Assert.True(Ui.Run(Function() Forms.Form3.RadioButton3.Checked))
    End Sub

    <Fact>
    Public Sub The_background_colour_is_kept_and_applied_to_the_three_windows()
        ShowMain()
        Ui.Run(Sub() settingsbutton())
        ' The colour dialog is modal, so the click is posted and the dialog is found by its title.
        Ui.Post(Sub() Forms.Form3.Button3.PerformClick())
        Dim picker = Ui.Window("Define Custom Colors")
        Ui.Run(Sub()
                   ' The picker's panel of the chosen colour, as a click on a colour sets it.
                   Ui.AllControls(picker).OfType(Of Panel).Last().BackColor = Drawing.Color.FromArgb(10, 20, 30)
               End Sub)
        ' The click goes through OnClick on the dialog's OK button.
        Ui.Run(Sub() Ui.Raise(Ui.AllControls(picker).OfType(Of Button).First(Function(b) b.Text = "OK"), "Click", EventArgs.Empty))
        Dim chosen = Drawing.Color.FromArgb(10, 20, 30)
        Assert.True(Ui.WaitFor(Function() Settings.backcolour.ToArgb() = chosen.ToArgb()))
        ' The colour reaches all three windows at once.
        Assert.True(Ui.Run(Function() {Main.BackColor, Forms.Form2.BackColor, Forms.Form3.BackColor}.All(Function(c) c.ToArgb() = chosen.ToArgb())))
        Ui.Run(Sub()
                   Main.Dispose()
                   ' A new Form1 takes the stored colour.
                   Forms.Form1.Show()
               End Sub)
        Assert.Equal(chosen.ToArgb(), Ui.Run(Function() Main.BackColor.ToArgb()))
    End Sub

    <Fact>
    Public Sub Reset_calibration_lets_calibrateform_calibrate_again()
        ShowMain()
        Ui.Run(Sub()
                   Settings.calibrated = True
                   ' With calibrated set, calibrateform opens with both OK_Button and Button1
                   ' disabled.
                   Forms.calibrateform.Show()
               End Sub)
        Assert.False(Ui.Run(Function() Forms.calibrateform.OK_Button.Enabled Or Forms.calibrateform.Button1.Enabled))
        Ui.Run(Sub()
                   Forms.calibrateform.Close()
                   Forms.Form3.Show()
                   ' Form3's Button2 clears calibrated, so a new calibrateform enables OK_Button
                   ' and hides Label12.
                   Forms.Form3.Button2.PerformClick()
                   Forms.calibrateform.Show()
               End Sub)
        Assert.False(Ui.Run(Function() Settings.calibrated))
        Assert.True(Ui.Run(Function() Forms.calibrateform.OK_Button.Enabled And Not Forms.calibrateform.Label12.Visible))
    End Sub
End Class
