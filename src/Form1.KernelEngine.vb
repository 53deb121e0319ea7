' Runs one pass of a timer form's engine, with the body gated by thissecond and lastsecond so it
' runs at most once per rounded second of the tick count. RadioButton1, RadioButton2 and
' RadioButton3 choose one of three modes: counting up toward an optional end time, counting down
' from a start time, or waiting for a clock time on alarmdate. Each pass moves the counters or
' works out the minutes left, sets the progress bar and checks for a warning dialog. It then
' copies the results to Form2 and to the tray icon text. When a run ends it may offer a Windows
' shutdown through Dialog3, then shows donemessage, unlocks the inputs, zeroes the counters and
' calls stopbutton.
Imports System
Imports System.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All three modes share the fields temp1 to temp7, first, warning and errorrep, so what one
    ''' pass leaves in them is what the next pass starts from. Clock mode in particular keeps its
    ''' span in temp3 from the pass where first was True. The errors found here either drop a
    ''' feature and keep counting (codes 1, 2 and 4) or stop the timers and close the form.
    ''' </summary>
    Public Sub kernelengine()

        ' The tick count is divided by 1000 and CLng rounds to the nearest whole number, with
        ' halves going to even, so the value steps near the half-second marks: 1499 gives 1, 1500
        ' gives 2 and 2500 also gives 2.
        thissecond = CLng(GetTickCount() / 1000)

        ' lastsecond holds the second recorded at the end of the previous pass; only a larger value
        ' lets the body run.
        If thissecond > lastsecond Then
            ' Count-up mode: sec, min and hour are seconds, minutes and hours, each carried at
            ' 60; hours have no upper limit.
            If RadioButton1.Checked = True Then

                ' sec goes up by one for each pass that gets through the gate, not by the number
                ' of seconds since the previous pass, so the count relies on this method being
                ' called at least once a second.
                sec = sec + 1
                If sec > 59 Then
                    sec = 0
                    min = min + 1
                    If min > 59 Then
                        min = 0
                        hour = hour + 1
                    End If
                End If
                ' The labels are written first and then read back into temp1, temp2 and temp6
                ' below, so the ratio uses exactly the values just shown.
                Label2.Text = sec
                Label1.Text = min
                Label11.Text = hour
                If CheckBox1.Checked = True Then
                    ' temp1, temp2 and temp6 take the elapsed minutes, seconds and hours; temp4,
                    ' temp5 and temp7 take the end minutes, seconds and hours from NumericUpDown1,
                    ' NumericUpDown2 and NumericUpDown3.
                    temp1 = Label1.Text
                    temp2 = Label2.Text
                    temp4 = NumericUpDown1.Value
                    temp5 = NumericUpDown2.Value
                    temp6 = Label11.Text
                    temp7 = NumericUpDown3.Value
                    ' An end time of 0:0:0 would make the divisor below zero, so the end-time
                    ' feature is turned off instead and counting goes on without it. temp3 keeps
                    ' whatever value it already had, and the range check below then sees that
                    ' value.
                    If temp4 = 0 And temp5 = 0 And temp7 = 0 And CheckBox1.Checked = True Then
                        ' Timer1 is stopped while the modal message box is open, because WinForms
                        ' timers keep ticking while a message box pumps messages, and it is
                        ' started again once the box closes.
                        Timer1.Enabled = False
                        errorrep = 1
                        MsgBox("You Cannot End The Timer At Zero!" & vbCrLf & vbCrLf & "Error Code 1")
                        CheckBox1.Checked = False
                        Timer1.Enabled = True
                        ProgressBar1.Value = 0
                        Timer2.Enabled = False
                        Label20.Text = "Error 1, Running in safe mode"
                    Else
                        ' Elapsed seconds over end seconds as a percentage. Example: elapsed
                        ' 0:01:30 is 90 s and the end 0:03:00 is 180 s, so temp3 = 90 / 180 * 100
                        ' = 50.
                        temp3 = ((temp6 * 3600 + temp1 * 60 + temp2) / (temp7 * 3600 + temp4 * 60 + temp5)) * 100
                    End If
                    ' A value outside 0 to 100 means the elapsed time is past the end, or the end
                    ' was lowered below it. The end-time feature is then dropped (error 4) and
                    ' counting continues in safe mode.
                    If temp3 > 100 Or temp3 < 0 Then
                        Timer1.Enabled = False
                        errorrep = 4
                        MsgBox("There has been an error. You most likely changed the end time while the timer was running. The timer will continue, but with the end time feature diabled." & vbCrLf & vbCrLf & "Error Code 4")
                        CheckBox1.Checked = False
                        Timer2.Enabled = False
                        Label20.Text = "Error 4, Running in safe mode"
                        Timer1.Enabled = True
                    ElseIf errorrep <= 0 Then
                        ProgressBar1.Value = temp3
                    End If
                    ' Checked after the increment, so an end of 0:01:00 matches on the pass that
                    ' carries 59 seconds into the first minute.
                    If sec = NumericUpDown2.Value And min = NumericUpDown1.Value And hour = NumericUpDown3.Value Then
                        ' message chooses the donemessage text. True copies the user's text from
                        ' TextBox1 and False uses a fixed line; apart from that, the two branches
                        ' run the same finish sequence.
                        If message = True Then
                            Timer1.Enabled = False
                            Timer2.Enabled = False
                            donetimer = True
                            ' donetimer is True just before this test, so only shutoff decides
                            ' whether the shutdown dialog appears.
                            If donetimer = True And shutoff = True Then
                                ' Timer3 starts at a one-second interval before the modal Dialog3
                                ' opens, so its ticks keep arriving while the dialog waits. Every
                                ' outcome below stops it again and sets shutval back to 10.
                                Timer3.Enabled = True
                                Timer3.Interval = 1000
                                Dialog3.ShowDialog()
                                If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                    ' Windows shutdown switches: -f closes running programs
                                    ' without asking, -s shuts down, -t 10 waits ten seconds and
                                    ' -c shows the quoted reason. Chr(34) supplies the quote
                                    ' marks.
                                    If forceshutdown = True Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                        ' Close does not leave this method, so the reset steps
                                        ' below still run on the closing form.
                                        Me.Close()
                                    ElseIf forceshutdown = False Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        ' Without -f or -t, programs are not forced closed and the
                                        ' command's default delay applies.
                                        Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                        Me.Close()
                                    End If
                                Else
                                    ' Any result other than OK cancels the shutdown, and the
                                    ' finish sequence continues with the end message.
                                    Timer3.Enabled = False
                                    shutval = 10
                                    MsgBox("The Shutdown Was Aborted")
                                End If
                            End If
                            ' donemessage is shown modeless, so this method goes on resetting the
                            ' form while the message stays open.
                            donemessage.TextBox1.Text = TextBox1.Text
                            donemessage.Show()
                            ' Unlock the mode choice and the time inputs and show the end-time
                            ' checkbox again, ready for a new run.
                            RadioButton1.Enabled = True
                            RadioButton2.Enabled = True
                            RadioButton3.Enabled = True
                            NumericUpDown1.Enabled = True
                            NumericUpDown2.Enabled = True
                            NumericUpDown3.Enabled = True
                            CheckBox1.Visible = True
                            running = False
                            Label21.Visible = False
                            Label18.Hide()
                            ' The counters and their labels go back to zero, so a following
                            ' count-up starts from 0:0:0.
                            min = 0
                            hour = 0
                            sec = 0
                            Label1.Text = "0"
                            Label2.Text = "0"
                            Label11.Text = "0"
                            ProgressBar1.Value = 0
                            Label20.Text = "Not Running"
                            Form2.Label20.Text = "Not Running"
                            stopbutton()
                        Else
                            ' Same finish sequence as above, differing only in the donemessage
                            ' text.
                            Timer1.Enabled = False
                            Timer2.Enabled = False
                            donetimer = True
                            If donetimer = True And shutoff = True Then
                                Timer3.Enabled = True
                                Timer3.Interval = 1000
                                Dialog3.ShowDialog()
                                If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                    If forceshutdown = True Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                        Me.Close()
                                    ElseIf forceshutdown = False Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                        Me.Close()
                                    End If
                                Else
                                    Timer3.Enabled = False
                                    shutval = 10
                                    MsgBox("The Shutdown Was Aborted")
                                End If
                            End If
                            donemessage.TextBox1.Text = "The Timer has ended!"
                            donemessage.Show()
                            RadioButton1.Enabled = True
                            RadioButton2.Enabled = True
                            RadioButton3.Enabled = True
                            NumericUpDown1.Enabled = True
                            NumericUpDown2.Enabled = True
                            NumericUpDown3.Enabled = True
                            CheckBox1.Visible = True
                            Label21.Visible = False
                            Label18.Hide()
                            min = 0
                            hour = 0
                            running = False
                            sec = 0
                            Label1.Text = "0"
                            Label2.Text = "0"
                            Label11.Text = "0"
                            ProgressBar1.Value = 0
                            Label20.Text = "Not Running"
                            Form2.Label20.Text = "Not Running"
                            stopbutton()
                        End If
                    End If
                End If
            ElseIf RadioButton2.Checked = True Then

                'reverse
                Label2.Text = sec
                ' The countdown shows the current value and only decrements it at the end of this
                ' block. The display therefore trails the counters by one step and reads 0:0:0 on
                ' the pass that finishes.
                Label1.Text = min
                Label11.Text = hour
                ' Here temp1, temp2 and temp6 are the remaining minutes, seconds and hours; temp4,
                ' temp5 and temp7 are the start minutes, seconds and hours from NumericUpDown1,
                ' NumericUpDown2 and NumericUpDown3.
                temp1 = Label1.Text
                temp2 = Label2.Text
                temp4 = NumericUpDown1.Value
                temp5 = NumericUpDown2.Value
                temp6 = Label11.Text
                temp7 = NumericUpDown3.Value
                ' A start of 0:0:0 would give a zero divisor. The inputs are reloaded below from
                ' the remaining time shown, so the next pass divides by a start that is not zero.
                If temp4 = 0 And temp5 = 0 And temp7 = 0 Then
                    Timer1.Enabled = False
                    errorrep = 2
                    MsgBox("You Cannot Change The Start To Zero!" & vbCrLf & vbCrLf & "Error Code 2")
                    CheckBox1.Checked = False
                    Timer1.Enabled = True
                    ProgressBar1.Value = 0
                    Timer2.Enabled = False
                    Label20.Text = "Error 2, Running in safe mode"
                    ' Label text is assigned straight to the numeric Value properties, relying on
                    ' Visual Basic's conversion from string to number.
                    NumericUpDown1.Value = Label1.Text
                    NumericUpDown2.Value = Label2.Text
                    NumericUpDown3.Value = Label11.Text
                Else
                    ' Remaining seconds over start seconds as a percentage. Example: start 0:02:00
                    ' is 120 s and remaining 0:00:30 is 30 s, so temp3 = 25 and the bar shows 100
                    ' - 25 = 75.
                    temp3 = ((temp6 * 3600 + temp1 * 60 + temp2) / (temp7 * 3600 + temp4 * 60 + temp5)) * 100
                End If
                ' Remaining time above the start or below zero stops Timer1 and closes the
                ' application (error 3).
                If temp3 > 100 Or temp3 < 0 Then
                    Timer1.Enabled = False
                    errorrep = 3
                    MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code 3.")
                    Me.Close()
                ElseIf errorrep <= 0 Then
                    ProgressBar1.Value = 100 - temp3
                End If
                ' The finish test runs before the decrement, on the pass that shows 0:0:0. Both
                ' timers are stopped first, so Timer1 and Timer2 do not tick while the dialogs are
                ' open.
                If min = 0 And sec = 0 And hour = 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    If message = True Then
                        donetimer = True

                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If

                        ' message True: the user's text from TextBox1 goes to donemessage.
                        donemessage.TextBox1.Text = TextBox1.Text
                        donemessage.Show()
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        RadioButton3.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        Label21.Visible = False
                        Label18.Hide()
                        min = 0
                        running = False
                        hour = 0
                        sec = 0
                        Label1.Text = "0"
                        Label2.Text = "0"
                        Label11.Text = "0"
                        ProgressBar1.Value = 0
                        Label20.Text = "Not Running"
                        Form2.Label20.Text = "Not Running"
                        stopbutton()
                    Else
                        ' message False: the same sequence with the fixed end text.
                        donetimer = True

                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If


                        donemessage.TextBox1.Text = "The Timer has ended!"
                        donemessage.Show()
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        RadioButton3.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        Label21.Visible = False
                        Label18.Hide()
                        min = 0
                        hour = 0
                        running = False
                        sec = 0
                        Label1.Text = "0"
                        Label2.Text = "0"
                        Label11.Text = "0"
                        ProgressBar1.Value = 0
                        Label20.Text = "Not Running"
                        Form2.Label20.Text = "Not Running"
                        stopbutton()
                    End If
                End If
                ' Borrow on decrement. Example: 0:05:00 gives sec = -1 with min above zero, so it
                ' becomes 0:04:59.
                sec = sec - 1

                If sec < 0 And min > 0 Then
                    min = min - 1
                    sec = 59
                End If
                If min < 0 And hour > 0 Then
                    hour = hour - 1
                    min = 59
                End If
                ' The hour borrow needs sec below zero and min at 0. Example: 1:00:00 gives sec =
                ' -1; the minute borrow above is skipped because min is 0, and this step turns it
                ' into 0:59:59.
                If sec < 0 And min = 0 And hour > 0 Then
                    hour = hour - 1
                    min = 59
                    sec = 59
                End If
            End If
            ' Clock mode counts down, in whole minutes taken from TimeOfDay, to a time on
            ' alarmdate. The time is the 12-hour value in NumericUpDown3 with AM or PM from
            ' ComboBox1 and the minute in NumericUpDown1.
            If RadioButton3.Checked = True Then
                Label19.Text = TimeOfDay
                ' The clear happens at the top of each later pass. On the first pass, redundant
                ' therefore keeps its value for the past-time check below.
                If first = False Then
                    My.Settings.redundant = False
                End If
                ' Same-day alarm: three branches turn the 12-hour input into minutes since
                ' midnight. temp1 is the end, temp2 the start, temp3 the span captured once, and
                ' temp7 the minutes left, worked out again on every pass.
                If alarmdate = Today Then

                    ' 12 AM counts as hour 0: subtracting 720 cancels the 12 * 60 added for the
                    ' hour.
                    If ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                        temp1 = NumericUpDown1.Value - 720 + (NumericUpDown3.Value * 60)
                        ' Example: end 12:30 AM at 0:10 gives temp1 = 30 - 720 + 720 = 30, temp2 =
                        ' 10 and temp3 = 20. first stops this from being worked out again, so
                        ' temp3 stays the span from when the run began.
                        If first = True Then
                            temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                            temp3 = temp1 - temp2
                            first = False
                        End If
                        ' temp4 + temp6 is the end minus now, in minutes: at 0:10 that is (30 -
                        ' 720 - 10) + (720 - 0) = 20.
                        temp4 = NumericUpDown1.Value - 720 - TimeOfDay.Minute
                        temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                        temp7 = temp6 + temp4
                        ' Share of the original span still left; the bar shows the part used. A span of 0, a run
                        ' started in its end minute, leaves nothing, so the run ends on this pass.
                        temp5 = If(temp3 = 0, 0, (temp7 / temp3) * 100)
                        ' On the first pass temp7 equals temp3, so the ratio starts at 100 and
                        ' falls to 0 at the end minute. Any value outside 0 to 100 ends the
                        ' application.
                        If temp5 > 100 Or temp5 < 0 Then
                            Timer1.Enabled = False
                            Timer2.Enabled = False
                            MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The bar shows the share already used. Example: with 15 of 45 minutes
                        ' left, temp5 is about 33 and the bar is about 67.
                        ProgressBar1.Value = 100 - temp5
                        ' The singular is used only for exactly one minute; 0 and negative counts
                        ' read as plural.
                        If temp7 = 1 Then
                            Label22.Text = temp7 & " Minute Remaining"
                        Else
                            Label22.Text = temp7 & " Minutes Remaining"
                        End If
                    ElseIf (ComboBox1.Text = "AM" And NumericUpDown3.Value <> 12) Or (ComboBox1.Text = "PM" And NumericUpDown3.Value = 12) Then
                        temp1 = NumericUpDown1.Value + (NumericUpDown3.Value * 60)
                        If first = True Then
                            temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                            temp3 = temp1 - temp2
                            first = False
                        End If
                        ' Example: at 9:30 the same end gives temp7 = (45 - 30) + (540 - 540) =
                        ' 15.
                        temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                        temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                        temp7 = temp6 + temp4
                        temp5 = If(temp3 = 0, 0, (temp7 / temp3) * 100)
                        If temp5 > 100 Or temp5 < 0 Then
                            Timer1.Enabled = False
                            Timer2.Enabled = False

                            MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                            Me.Close()
                            Exit Sub
                        End If
                        ProgressBar1.Value = 100 - temp5
                        If temp7 = 1 Then
                            Label22.Text = temp7 & " Minute Remaining"
                        Else
                            Label22.Text = temp7 & " Minutes Remaining"
                        End If
                    ElseIf ComboBox1.Text = "PM" And NumericUpDown3.Value <> 12 Then
                        ' PM hours other than 12 need 720 added to reach the 24-hour clock. The
                        ' 720 is added to the span and to temp7 rather than to the hour.
                        temp1 = NumericUpDown1.Value + (NumericUpDown3.Value * 60)
                        If first = True Then
                            temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                            temp3 = temp1 - temp2
                            ' Example: end 3:10 PM started at 14:05 gives temp1 = 190, temp2 = 845
                            ' and temp3 = -655 + 720 = 65.
                            temp3 = temp3 + 720
                            first = False
                        End If
                        temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                        temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                        temp7 = temp6 + temp4
                        ' The same 720 shift applies here: at 14:05, temp7 = (10 - 5) + (180 -
                        ' 840) + 720 = 65.
                        temp7 = temp7 + 720


                        ' In this branch a zero span, meaning a run started in its end minute,
                        ' closes the application instead of finishing as the other two branches
                        ' do.
                        If (temp3 = 0) Then
                            Timer1.Enabled = False
                            Timer2.Enabled = False
                            MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Engine Attempted to Divide by Zero.")
                            Me.Close()
                            Exit Sub
                        Else
                            temp5 = (temp7 / temp3) * 100
                        End If

                        ' As in the other branches, a ratio outside 0 to 100 ends the application.
                        If temp5 > 100 Or temp5 < 0 Then
                            Timer1.Enabled = False
                            MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                            Me.Close()
                            Exit Sub
                        End If
                        ProgressBar1.Value = 100 - temp5
                        If temp7 = 1 Then
                            Label22.Text = temp7 & " Minute Remaining"
                        Else
                            Label22.Text = temp7 & " Minutes Remaining"
                        End If
                    End If

                    ' A negative temp7 means the end time has already passed. This case is reached
                    ' on the first pass: an end of 9:00 AM picked at 9:05 gives temp3 = -5 and
                    ' temp7 = -5. Their ratio of 100 passes the range check, so this test is what
                    ' rejects the choice.
                    If temp7 < 0 Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        Label20.Text = "Error"
                        ' When redundant is set, the run was being resumed, so the message says
                        ' that run has already ended instead of asking for a later time.
                        If My.Settings.redundant = True Then
                            MsgBox("The timer that was to be resumed has already ended.")
                        Else
                            MsgBox("You must pick a time that has not happened yet")
                        End If
                        ' Clearing the temps and setting first back to True makes the next run
                        ' capture a fresh span.
                        temp1 = 0
                        temp2 = 0
                        temp3 = 0
                        temp4 = 0
                        temp7 = 0
                        temp6 = 0
                        first = True
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        Label22.Text = ""
                        Label21.Visible = False
                        Label18.Hide()
                        min = 0
                        running = False
                        hour = 0
                        sec = 0
                        Label19.Text = ""
                        ComboBox1.Enabled = True
                        ProgressBar1.Value = 0
                        ' Button1 is enabled and Button2 disabled, and ComboBox1 and the inputs
                        ' are unlocked so a new time can be picked.
                        Button1.Enabled = True
                        Button2.Enabled = False
                        ' For a resumed run, resetbutton is called and redundant is cleared.
                        ' Setting temp5 = 1 keeps the finish test just below from firing on this
                        ' same pass.
                        If My.Settings.redundant = True Then
                            resetbutton()
                            My.Settings.redundant = False
                            temp5 = 1
                        Else
                            Form2.Label20.Text = "Error"
                        End If
                    End If

                    ' temp5 reaches 0 when temp7 is 0, in the end minute. The two branches differ
                    ' only in the donemessage text.
                    If temp5 = 0 Then
                        If message = True Then
                            donetimer = True
                            Timer1.Enabled = False
                            Timer2.Enabled = False

                            If donetimer = True And shutoff = True Then
                                Timer3.Enabled = True
                                Timer3.Interval = 1000
                                Dialog3.ShowDialog()
                                If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                    If forceshutdown = True Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                        Me.Close()
                                    ElseIf forceshutdown = False Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                        Me.Close()
                                    End If
                                Else
                                    Timer3.Enabled = False
                                    shutval = 10
                                    MsgBox("The Shutdown Was Aborted")
                                End If
                            End If

                            ' The user's text from TextBox1 goes to donemessage, as in the other
                            ' modes.
                            donemessage.TextBox1.Text = TextBox1.Text
                            donemessage.Show()
                            RadioButton1.Enabled = True
                            RadioButton2.Enabled = True
                            NumericUpDown1.Enabled = True
                            NumericUpDown2.Enabled = True
                            NumericUpDown3.Enabled = True
                            Label21.Visible = False
                            Label18.Hide()
                            min = 0
                            running = False
                            hour = 0
                            sec = 0
                            Label19.Text = ""
                            ComboBox1.Enabled = True
                            ProgressBar1.Value = 0
                            Label20.Text = "Not Running"
                            Form2.Label20.Text = "Not Running"
                            stopbutton()
                        Else
                            ' The fixed-text variant of the same finish sequence.
                            donetimer = True
                            Timer1.Enabled = False
                            Timer2.Enabled = False

                            If donetimer = True And shutoff = True Then
                                Timer3.Enabled = True
                                Timer3.Interval = 1000
                                Dialog3.ShowDialog()
                                If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                    If forceshutdown = True Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                        Me.Close()
                                    ElseIf forceshutdown = False Then
                                        Timer3.Enabled = False
                                        shutval = 10
                                        Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                        Me.Close()
                                    End If
                                Else
                                    Timer3.Enabled = False
                                    shutval = 10
                                    MsgBox("The Shutdown Was Aborted")
                                End If
                            End If

                            donemessage.TextBox1.Text = "The Timer has ended!"
                            donemessage.Show()
                            RadioButton1.Enabled = True
                            RadioButton2.Enabled = True
                            NumericUpDown1.Enabled = True
                            NumericUpDown2.Enabled = True
                            NumericUpDown3.Enabled = True
                            Label21.Visible = False
                            ComboBox1.Enabled = True
                            Label18.Hide()
                            min = 0
                            running = False
                            hour = 0
                            sec = 0
                            Label19.Text = ""
                            ProgressBar1.Value = 0
                            Label20.Text = "Not Running"
                            Form2.Label20.Text = "Not Running"
                            stopbutton()
                        End If
                    End If
                End If
                ' This warning block sits inside the clock-mode block, so it runs only in clock
                ' mode. warning is set to 0 once its dialog is shown, so it fires once, and the
                ' copy after the mode blocks does not repeat it.
                If warning > 0 Then
                    If RadioButton1.Checked = True And CheckBox1.Checked = True Then
                        ' End minutes minus elapsed minutes, both without seconds. Example: an end
                        ' of 0:10 with 7 minutes elapsed gives 10 - 7 = 3.
                        warningtime = (NumericUpDown1.Value + (NumericUpDown3.Value * 60)) - (min + (hour * 60))
                        If warningtime = warning Then
                            Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                            Dialog2.Show()
                            warning = 0
                        End If
                    ElseIf RadioButton2.Checked = True Then
                        ' Remaining minutes plus one, because the seconds are dropped. With 4
                        ' minutes and any seconds left, 4 + 1 = 5, so a warning of 5 fires once
                        ' the time left first drops below 5:00.
                        warningtime = min + (hour * 60) + 1
                        If warningtime = warning Then
                            Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                            Dialog2.Show()
                            warning = 0
                        End If
                    ElseIf RadioButton3.Checked = True Then
                        If ComboBox1.Text = "PM" Then
                            ' End time and current time in minutes of the day; 12 counts as hour 0,
                            ' PM adds 720 to put the end on the 24-hour clock, and each day to a
                            ' later end date adds 1440. Example: an end of 3:10 PM today at 14:05
                            ' gives 190 - 845 + 720 = 65.
                            warningtime = ((NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60)) - (TimeOfDay.Minute + (TimeOfDay.Hour * 60))) + 720 + ((alarmdate - Today).TotalDays * 24 * 60)
                        Else
                            ' For AM, Mod 12 makes 12 AM hour 0. Example: end 9:00 AM today at
                            ' 8:20 gives 540 - 500 = 40 minutes.
                            warningtime = (NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60)) - (TimeOfDay.Minute + (TimeOfDay.Hour * 60)) + ((alarmdate - Today).TotalDays * 24 * 60)
                        End If
                        ' warningtime is in whole minutes but is worked out every second, so the
                        ' match holds for a full minute. Zeroing warning keeps the dialog from
                        ' opening again on each pass of that minute.
                        If warningtime = warning Then
                            Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                            Dialog2.Show()
                            warning = 0
                        End If
                    End If
                End If
            End If


            ' Alarm on a later date: the same three hour cases as the same-day block, with each
            ' day still to go added as 1440 minutes.
            If alarmdate > Today And RadioButton3.Checked = True Then
                ' Label26 holds the day count as text, and it is read back as a number in the
                ' formulas and wording below.
                Label26.Text = (alarmdate - Today).TotalDays
                If ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                    ' Example: end 12:15 AM tomorrow at 23:50 gives temp1 = 0 + 1440 + 15 = 1455,
                    ' temp2 = 1430 and temp3 = 25.
                    temp1 = NumericUpDown3.Value - 12 + (Label26.Text * 24 * 60) + NumericUpDown1.Value
                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        first = False
                    End If
                    ' temp4 + temp6 is the end minus now: at 23:50 that is (1440 - 50) + (15 -
                    ' 1380) = 25.
                    temp4 = NumericUpDown3.Value - 12 + (Label26.Text * 24 * 60) - TimeOfDay.Minute
                    temp6 = NumericUpDown1.Value - (TimeOfDay.Hour * 60)
                    temp7 = temp6 + temp4
                    ' temp5 is the share of the span still left, 100 on the first pass.
                    temp5 = (temp7 / temp3) * 100
                    If temp5 > 100 Or temp5 < 0 Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                        Me.Close()
                    End If

                    ' As in the same-day block, the bar shows the share already used.
                    ProgressBar1.Value = 100 - temp5

                    If temp7 = 1 Then
                        Label22.Text = temp7 & " Minute Remaining"
                    Else
                        Label22.Text = temp7 & " Minutes Remaining"
                    End If
                ElseIf (ComboBox1.Text = "AM" And NumericUpDown3.Value <> 12) Or (ComboBox1.Text = "PM" And NumericUpDown3.Value = 12) Then
                    ' Example: end 9:00 AM tomorrow at 22:00 gives temp1 = 1440 + 0 + 540 = 1980,
                    ' temp2 = 1320 and temp3 = 660 minutes.
                    temp1 = (Label26.Text * 24 * 60) + NumericUpDown1.Value + (NumericUpDown3.Value * 60)

                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        first = False
                    End If
                    temp4 = NumericUpDown1.Value - TimeOfDay.Minute

                    ' The days go into temp6, so temp7 and the label count every remaining minute,
                    ' days included; the example above shows as 660 Minutes (with 1 Day)
                    ' Remaining.
                    temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60) + (Label26.Text * 24 * 60)
                    temp7 = temp6 + temp4
                    temp5 = (temp7 / temp3) * 100
                    If temp5 > 100 Or temp5 < 0 Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False

                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                        Me.Close()
                    End If
                    ProgressBar1.Value = 100 - temp5
                    ' The day word and the minute word are made singular separately, which gives
                    ' four wordings.
                    If Label26.Text = 1 And temp7 = 1 Then
                        Label22.Text = temp7 & " Minute (with " & Label26.Text & " Day) Remaining"
                    ElseIf temp7 = 1 Then
                        Label22.Text = temp7 & " Minute (with " & Label26.Text & " Days) Remaining"
                    ElseIf Label26.Text = 1 Then
                        Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Day) Remaining"
                    Else
                        Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Days) Remaining"
                    End If
                ElseIf (ComboBox1.Text = "PM" And NumericUpDown3.Value <> 12) Or (ComboBox1.Text = "AM" And NumericUpDown3.Value = 12) Then
                    ' Example: end 3:00 PM tomorrow at 20:00 gives temp1 = 1440 + 180 = 1620,
                    ' temp2 = 1200 and temp3 = 420 + 720 = 1140, which is nineteen hours.
                    temp1 = (Label26.Text * 24 * 60) + NumericUpDown1.Value + (NumericUpDown3.Value * 60)
                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        temp3 = temp3 + 720
                        first = False
                    End If
                    temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                    temp6 = ((NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)) + ((Label26.Text * 24 * 60))
                    temp7 = temp6 + temp4
                    temp7 = temp7 + 720
                    ' A zero span ends the application, as in the same-day PM branch.
                    If (temp3 = 0) Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Engine Attempted to Divide by Zero.")
                        Me.Close()
                    Else
                        temp5 = (temp7 / temp3) * 100
                    End If
                    If temp5 > 100 Or temp5 < 0 Then
                        Timer1.Enabled = False
                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                        Me.Close()
                    End If
                    ProgressBar1.Value = 100 - temp5
                    If Label26.Text = 1 And temp7 = 1 Then
                        Label22.Text = temp7 & " Minute (with " & Label26.Text & " Day) Remaining"
                    ElseIf temp7 = 1 Then
                        Label22.Text = temp7 & " Minute (with " & Label26.Text & " Days) Remaining"
                    ElseIf Label26.Text = 1 Then
                        Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Day) Remaining"
                    Else
                        Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Days) Remaining"
                    End If
                End If

                ' The end time has already passed, as in the same-day block. For a resumed run,
                ' the splash screen is closed before the message appears.
                If temp7 < 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    Label20.Text = "Error"
                    If My.Settings.redundant = True Then

                        ' Any exception from closing SplashScreen1 is ignored, so the message
                        ' below still shows.
                        Try
                            SplashScreen1.Close()
                        Catch ex As Exception

                        End Try

                        MsgBox("The timer that was to be resumed has already ended.")
                        My.Settings.redundant = False
                    Else
                        MsgBox("You must pick a time that has not happened yet")
                    End If
                    ' The same reset as in the same-day block, so a new time can be chosen.
                    temp1 = 0
                    temp2 = 0
                    temp3 = 0
                    temp4 = 0
                    temp7 = 0
                    temp6 = 0
                    first = True
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    NumericUpDown1.Enabled = True
                    NumericUpDown2.Enabled = True
                    NumericUpDown3.Enabled = True
                    Label22.Text = ""
                    Label21.Visible = False
                    Label18.Hide()
                    min = 0
                    running = False
                    hour = 0
                    sec = 0
                    Label19.Text = ""
                    ComboBox1.Enabled = True
                    ProgressBar1.Value = 0
                    Button1.Enabled = True
                    Button2.Enabled = False
                    ' Setting temp5 = 1 keeps the finish test below from firing on this pass.
                    If My.Settings.redundant = True Then
                        resetbutton()
                        My.Settings.redundant = False
                        temp5 = 1
                    Else
                        Form2.Label20.Text = "Error"
                    End If
                End If

                ' Finishing here also requires alarmdate to equal Today; the sequence is the same
                ' as in the same-day block.
                If temp5 = 0 And alarmdate = Today Then
                    If message = True Then
                        donetimer = True
                        Timer1.Enabled = False
                        Timer2.Enabled = False

                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If

                        donemessage.TextBox1.Text = TextBox1.Text
                        donemessage.Show()
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        Label21.Visible = False
                        Label18.Hide()
                        min = 0
                        running = False
                        hour = 0
                        sec = 0
                        Label19.Text = ""
                        ComboBox1.Enabled = True
                        ProgressBar1.Value = 0
                        Label20.Text = "Not Running"
                        Form2.Label20.Text = "Not Running"
                        stopbutton()
                    Else
                        donetimer = True
                        Timer1.Enabled = False
                        Timer2.Enabled = False

                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", " -f -s -t 10 -c " + Chr(34) + "Timer Scheduled Forced Shutdown" + Chr(34))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", "-s -c " + Chr(34) + "Timer Scheduled Shutdown" + Chr(34))
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If

                        donemessage.TextBox1.Text = "The Timer has ended!"
                        donemessage.Show()
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        Label21.Visible = False
                        ComboBox1.Enabled = True
                        Label18.Hide()
                        min = 0
                        running = False
                        hour = 0
                        sec = 0
                        Label19.Text = ""
                        ProgressBar1.Value = 0
                        Label20.Text = "Not Running"
                        Form2.Label20.Text = "Not Running"
                        stopbutton()
                    End If
                End If
            End If
            ' This warning block sits outside the mode blocks and runs for every mode. In clock
            ' mode the copy above runs first and clears warning when it fires.
            If warning > 0 Then
                If RadioButton1.Checked = True And CheckBox1.Checked = True Then
                    ' Count-up warnings need the end-time checkbox, and they leave out the end
                    ' seconds in NumericUpDown2.
                    warningtime = (NumericUpDown1.Value + (NumericUpDown3.Value * 60)) - (min + (hour * 60))
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                ElseIf RadioButton2.Checked = True Then
                    ' Uses the same minute rounding as the countdown warning above.
                    warningtime = min + (hour * 60) + 1
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                ElseIf RadioButton3.Checked = True Then
                    If ComboBox1.Text = "PM" Then
                        ' Worked the same way as the clock-mode copy above, including the
                        ' 720-minute PM shift and 1440 minutes for each day still to go.
                        warningtime = ((NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60)) - (TimeOfDay.Minute + (TimeOfDay.Hour * 60))) + 720 + ((alarmdate - Today).TotalDays * 24 * 60)
                    Else
                        warningtime = (NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60)) - (TimeOfDay.Minute + (TimeOfDay.Hour * 60)) + ((alarmdate - Today).TotalDays * 24 * 60)
                    End If
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & Chr(13) & Chr(10) & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                End If
            End If
            ' firstload is cleared only on a pass where Form2 is visible, so the one-time layout
            ' waits until Form2 is shown.
            If firstload = True Then
                ' For clock mode, Form2 hides its counter labels and shows Label7 and Label8,
                ' which receive the time of day and the remaining-time text on each pass below.
                If Form2.Visible = True And RadioButton3.Checked = True Then
                    Form2.Label1.Visible = False
                    Form2.Label2.Visible = False
                    Form2.Label11.Visible = False
                    Form2.Label3.Visible = False
                    Form2.Label12.Visible = False
                    Form2.Label7.Visible = True
                    Form2.Label13.Visible = False
                    Form2.Label4.Visible = False
                    Form2.Label8.Visible = True
                    firstload = False
                ElseIf Form2.Visible = True Then
                    Form2.Label1.Text = Label1.Text
                    Form2.Label2.Text = Label2.Text
                    Form2.Label11.Text = Label11.Text
                    Form2.ProgressBar1.Value = ProgressBar1.Value
                    firstload = False

                End If

            End If
            ' Form2 is refreshed on every pass while it is visible, from the labels and bar this
            ' pass has just set.
            If Form2.Visible = True And RadioButton3.Checked = True Then
                Form2.Label8.Text = Label22.Text
                Form2.Label26.Text = Label26.Text
                Form2.Label7.Text = Label19.Text
                Form2.ProgressBar1.Value = ProgressBar1.Value
            End If
            If Form2.Visible = True And RadioButton3.Checked = False Then
                Form2.Label1.Text = Label1.Text
                Form2.Label2.Text = Label2.Text
                Form2.Label11.Text = Label11.Text
                Form2.ProgressBar1.Value = ProgressBar1.Value
            End If
            ' The tray tooltip shows hours:minutes:seconds in the counter modes and the
            ' remaining-time text in clock mode.
            If RadioButton1.Checked = True Or RadioButton2.Checked = True Then
                trayicon.Text = "Timer Time = " & Label11.Text & ":" & Label1.Text & ":" & Label2.Text
            ElseIf RadioButton3.Checked = True Then
                trayicon.Text = "Timer  " & Label22.Text
            End If
        End If
        ' Read after the whole body, including any modal dialogs, so the next pass waits for a
        ' second later than the end of this one.
        lastsecond = CLng(GetTickCount() / 1000)

    End Sub

End Class
