''' <summary>
''' Checks count-down mode, picked with RadioButton2. The seconds and hour fields set the start,
''' Timer1 is stopped after start, and single passes come from KernelSteps, with the labels,
''' progress bar, end window and status text read after each. A start of zero is refused; a value
''' changed to zero while running brings error 2 and is put back to its start value.
''' </summary>
Public Class CountDownTests
    Inherits ProgramTest

    <Fact>
    Public Sub Count_down_shows_3_2_1_0_and_ends()
        ShowMain()
        Ui.Run(Sub()
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown2.Value = 3
                   startbutton()
                   Main.Timer1.Enabled = False
               End Sub)
        Dim shown As New List(Of String)
        For i = 1 To 3
            KernelSteps(1)
            shown.Add(Text(Function() Main.Label2))
        Next
        ' The first pass still shows the start value, so three passes show 3, 2, 1.
        Assert.Equal({"3", "2", "1"}, shown)
        Assert.Equal(67, Ui.Run(Function() Main.ProgressBar1.Value))
        ' Timer1 is allowed to run again so the real timer reaches the end.
        Ui.Run(Sub() Main.Timer1.Enabled = True)
        Dim ended = Ui.Shown(Of Timer.donemessage)()
        Assert.Equal("The Timer has ended!", Text(Function() ended.TextBox1))
        Assert.Equal("Not Running", Text(Function() Main.Label20))
    End Sub

    <Fact>
    Public Sub An_hour_borrows_into_59_minutes_59_seconds()
        ShowMain()
        Ui.Run(Sub()
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown3.Value = 1
                   startbutton()
                   Main.Timer1.Enabled = False
               End Sub)
        KernelSteps(2)
        ' Two passes from one hour borrow down to 0:59:59, with hours in Label11 and minutes in
        ' Label1.
        Assert.Equal("0:59:59", Ui.Run(Function() Main.Label11.Text & ":" & Main.Label1.Text & ":" & Main.Label2.Text))
    End Sub

    <Fact>
    Public Sub A_start_of_zero_is_refused_and_a_start_changed_to_zero_gives_error_2()
        ShowMain()
        Ui.Run(Sub() Main.RadioButton2.Checked = True)
        Ui.Post(Sub() startbutton())
        Ui.CloseMessage("The Start Time Is Not Set!")
        Assert.True(Ui.WaitFor(Function() Main.Button1.Enabled And Not Main.running))

        Ui.Run(Sub()
                   Main.NumericUpDown2.Value = 5
                   startbutton()
                   Main.Timer1.Enabled = False
                   Main.NumericUpDown2.Value = 0
               End Sub)
        ' Posted because the error is a modal message. Afterwards the value goes back to 5 and the
        ' status reports safe mode.
        Ui.Post(Sub() Main.kernelengine())
        Assert.Contains("Error Code 2", Ui.CloseMessage("You Cannot Change The Start To Zero!"))
        Assert.True(Ui.WaitFor(Function() Main.Label20.Text = "Error 2, Running in safe mode"))
        Assert.Equal(5D, Ui.Run(Function() Main.NumericUpDown2.Value))
    End Sub
End Class
