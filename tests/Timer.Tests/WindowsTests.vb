''' <summary>
''' Drives the timer's windows through their buttons, keys and tray icon, and checks what each one
''' shows or hides. The windows covered are the main window, the mini window, the tray icon and
''' menu, the quit dialog, the about box, the update page and help. Actions run on the UI through
''' Ui.Run. Ui.Post is used whenever a dialog is expected next, and Ui.Shown then hands that dialog
''' back so its buttons can be clicked. Ui.Fresh sits between the scenarios within a single test,
''' and ShowMain follows it each time.
''' </summary>
Public Class WindowsTests
    Inherits ProgramTest

    <Fact>
    Public Sub Mini_mode_mirrors_the_count_and_its_buttons_work()
        ShowMain()
        Ui.Run(Sub()
                   startbutton()
                   ' The timer is switched off before entering mini mode, so the count moves only
                   ' through KernelSteps below and the mini label can be expected to read exactly
                   ' 2.
                   Main.Timer1.Enabled = False
                   Main.Button7.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() Forms.Form2.Visible And Not Main.Visible))
        KernelSteps(2)
        Assert.Equal("2", Text(Function() Forms.Form2.Label2))
        ' Checking the mini window's box must raise its TopMost, mirroring what CheckBox2 does for
        ' the main window.
        Ui.Run(Sub() Forms.Form2.CheckBox1.Checked = True)
        Assert.True(Ui.Run(Function() Forms.Form2.TopMost))
        Ui.Run(Sub() Forms.Form2.Button4.PerformClick())
        Assert.False(Ui.Run(Function() Forms.Form2.Visible))
        Ui.Run(Sub()
                   Forms.Form2.Show()
                   Forms.Form2.Button1.PerformClick()
               End Sub)
        ' Returning from mini mode must also leave traymin False, not only swap which window is
        ' visible.
        Assert.True(Ui.Run(Function() Main.Visible And Not Forms.Form2.Visible And Not Main.traymin))
    End Sub

    <Fact>
    Public Sub Tray_hides_both_windows_and_its_icon_and_menu_bring_them_back()
        ShowMain()
        Ui.Run(Sub() Main.Button8.PerformClick())
        Assert.False(Ui.Run(Function() Main.Visible Or Forms.Form2.Visible))
        ' The tray icon has no button to click, so its DoubleClick event is raised directly.
        Ui.Run(Sub() Ui.Raise(Main.trayicon, "DoubleClick", EventArgs.Empty))
        Assert.True(Ui.Run(Function() Main.Visible))
        Ui.Run(Sub()
                   minimizetotraybutton()
                   Main.trayopen.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() Main.Visible))
        Ui.Run(Sub() Main.trayabout.PerformClick())
        Dim about = Ui.Shown(Of Timer.AboutBox1)()
        Assert.Equal("Version 1.0.0.0", Text(Function() about.LabelVersion))
        Ui.Post(Sub()
                    minimizetotraybutton()
                    Main.trayexit.PerformClick()
                End Sub)
        Dim quit = Ui.Shown(Of Timer.Dialog1)()
        ' While both windows are in the tray, the quit dialog's cancel offers to return to normal
        ' or mini mode.
        Assert.Equal("Return To Normal/Mini Mode", Text(Function() quit.Cancel_Button))
        Ui.Run(Sub() quit.Cancel_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Main.Visible))
        ' Once the main window is back, the default Dialog1's cancel caption narrows to normal
        ' mode only.
        Assert.Equal("Return To Normal Mode", Text(Function() Forms.Dialog1.Cancel_Button))
        ' The form is captured before quitting, so Closed is checked on this instance rather than
        ' whatever Main returns afterwards.
        Dim closing = Ui.Run(Function() Main)
        Ui.Post(Sub() Main.trayexit.PerformClick())
        Dim sure = Ui.Shown(Of Timer.Dialog1)()
        Ui.Run(Sub() sure.OK_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Closed(closing)))
    End Sub

    <Fact>
    Public Sub No_mode_or_engine_button_covers_the_circle_of_the_next()
        ShowMain()
        Ui.Run(Sub() Forms.Form3.Show())
        ' Each row holds three buttons in left-to-right order, and i runs 0 to 1 to compare the
        ' adjacent pairs (0,1) and (1,2). The right edge of each button may touch, but not pass,
        ' the left edge of the next.
        For Each row In Ui.Run(Function() {New Control() {Main.RadioButton1, Main.RadioButton2, Main.RadioButton3}, New Control() {Forms.Form3.RadioButton1, Forms.Form3.RadioButton2, Forms.Form3.RadioButton3}})
            For i = 0 To 1
                Dim left = row(i), right = row(i + 1)
                Assert.True(Ui.Run(Function() left.Right <= right.Left), left.Text & " covers " & right.Text)
            Next
        Next
    End Sub

    <Fact>
    Public Sub Always_on_top_follows_the_box()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox2.Checked = True)
        Assert.True(Ui.Run(Function() Main.TopMost))
        Ui.Run(Sub() Main.CheckBox2.Checked = False)
        Assert.False(Ui.Run(Function() Main.TopMost))
    End Sub

    <Fact>
    Public Sub Quit_closes_and_key_C_and_the_mini_window_ask_first()
        ShowMain()
        Dim quitting = Ui.Run(Function() Main)
        Ui.Run(Sub() quitting.Button4.PerformClick())
        Assert.True(Ui.WaitFor(Function() Closed(quitting)))
        ' The tray icon goes with the window; one left over keeps the process alive on a desktop with a tray.
        Assert.Null(Ui.Run(Function() quitting.trayicon.Icon))

        Ui.Fresh()
        ShowMain()
        Ui.Run(Sub() Main.CheckBox3.Checked = True)
        ' Key C only asks to quit while CheckBox3 is checked, so the box is set first.
        Ui.Post(Sub() Ui.Raise(Main.CheckBox3, "KeyUp", New KeyEventArgs(Keys.C)))
        Dim ask = Ui.Shown(Of Timer.Dialog1)()
        Assert.Equal("Did you mean to quit the Timer application?", Text(Function() ask.Label1))
        Ui.Run(Sub() ask.Cancel_Button.PerformClick())
        ' Cancel on the question leaves the main window open.
        Assert.False(Ui.Run(Function() Closed(Main)))

        Ui.Fresh()
        ShowMain()
        Dim closing = Ui.Run(Function() Main)
        Ui.Post(Sub()
                    minimodebutton()
                    ' The mini window's Button2 click is raised as an event and leads to the same
                    ' confirmation as quitting.
                    Ui.Raise(Forms.Form2.Button2, "Click", EventArgs.Empty)
                End Sub)
        Dim sure = Ui.Shown(Of Timer.Dialog1)()
        Ui.Run(Sub() sure.OK_Button.PerformClick())
        Assert.True(Ui.WaitFor(Function() Closed(closing) And Not Forms.Form2.Visible))

        ' Key C in the mini window quits the hidden main window too.
        Ui.Fresh()
        ShowMain()
        Dim keyed = Ui.Run(Function() Main)
        Ui.Post(Sub()
                    Main.CheckBox3.Checked = True
                    minimodebutton()
                    Ui.Raise(Forms.Form2.Button1, "KeyUp", New KeyEventArgs(Keys.C))
                End Sub)
        Dim quit = Ui.Shown(Of Timer.Dialog1)()
        Ui.Run(Sub() quit.OK_Button.PerformClick())
        ' The main window is hidden in mini mode, so disposal is checked instead of visibility.
        Assert.True(Ui.WaitFor(Function() keyed.IsDisposed))
    End Sub

    <Fact>
    Public Sub About_update_and_help_windows_open()
        ShowMain()
        Ui.Run(Sub() Main.Button5.PerformClick())
        Dim about = Ui.Shown(Of Timer.AboutBox1)()
        Assert.Equal("Version 1.0.0.0", Text(Function() about.LabelVersion))
        Ui.Run(Sub() about.OKButton.PerformClick())
        Assert.False(Ui.Run(Function() about.Visible))

        Ui.Post(Sub() Main.Button10.PerformClick())
        ' The message box naming the running version must appear before the update page is shown.
        Assert.Contains("The version that you are currently running is Version 1.0.0.0.", Ui.CloseMessage("Check this page"))
        Assert.True(Ui.Run(Function() Forms.webupdateform4.Visible))

        ' F1 is sent to the main window's KeyDown, and the help text must list the S key as Start.
        Ui.Run(Sub() Ui.Raise(Main, "KeyDown", New KeyEventArgs(Keys.F1)))
        Dim help = Ui.Shown(Of Timer.helpform)()
        Assert.Contains("S Start", Text(Function() help.TextBox1))
    End Sub
End Class
