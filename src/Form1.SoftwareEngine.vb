' Advances a timer one step per call of softwareengine and keeps its displays in step. Each call
' runs in a fixed order: a staged calibration of Timer1's interval, then the selected mode (count
' up, count down, or count to a clock time on a chosen date), then the end warning, then copying
' results to Form2 and the tray icon, so those views show this call's values. Form fields carry
' state between calls: the sec, min and hour counters, the calibration stage in calibrated, the
' first flag that fixes a run's span, and the shared temp1 to temp7 values. Finishing stops Timer1
' and Timer2, may offer a shutdown, shows donemessage and restores idle controls.
Partial Public Class Form1


#Region "Software Engine Sub"
    ''' <summary>
    ''' Takes no arguments and returns nothing. It works through form fields, controls, My.Settings,
    ''' other forms and the shutdown process. The same-day alarm range checks leave with Exit Sub
    ''' right after Me.Close, so the rest of that call is skipped.
    ''' </summary>
    Public Sub softwareengine()

#Region "Calibration Timer Subcode"
        'For Calibration
        If My.Settings.calibrated = False And calibrateform.Visible = True Then
            ' Calibration needs the calibration form visible, the setting still unset and no run
            ' in progress. While a run is active, the block at the end of this region closes the
            ' calibration form instead.
            If (Not running) = True Then
                ' caltime counts down by one per call while it is between 2 and 5, and the count
                ' is shown. Starting from 5, the calls show 4, 3, 2 and 1, and the next call
                ' reaches the staged measurement below. A value of 6 or more is neither
                ' decremented nor measured.
                If calibrateform.caltime < 6 And calibrateform.caltime > 1 Then
                    calibrateform.caltime = calibrateform.caltime - 1
                    calibrateform.Label3.Text = calibrateform.caltime
                ElseIf calibrateform.caltime <= 1 Then
                    ' From here each call performs one measurement stage, chosen by calibrated. At
                    ' 0 it records a start tick, at 1 it measures one call's length, at 2 it
                    ' corrects Timer1.Interval, at 3 it measures again and finishes, and at 4 it
                    ' does nothing further.
                    calibrateform.Label3.Text = "Running"
                    ' This runs before the stage advances, so resulttick is still the one-call
                    ' length measured at stage 1. Because stage 2 lasts a single call,
                    ' Timer1.Interval is changed at most once.
                    If calibrated = 2 Then
                        ' This corrects the interval from the tick measured at stage 1. Example:
                        ' 1050 ms gives (1000 - 1050) * 2 + 1000 = 900, and 960 ms gives (1000 -
                        ' 960) / 2 + 1000 = 1020. A tick of exactly 1000 leaves the interval as it
                        ' is.
                        If resulttick > 1000 Then
                            Timer1.Interval = (1000 - resulttick) * 2 + 1000
                        ElseIf resulttick < 1000 Then
                            Timer1.Interval = (1000 - resulttick) / 2 + 1000
                        End If
                    End If
                    ' Stage 3 closes the second measurement. starttick was back-dated by 2000 and
                    ' endtick is back-dated by 3000, so resulttick is the time since the stage 1
                    ' call minus 1000. For example, 2000 ms elapsed over the two calls shows 1000
                    ' in Label8.
                    If calibrated = 3 Then
                        endtick = GetTickCount() - 3000
                        calibrated = 4
                        resulttick = endtick - starttick
                        calibrateform.Label8.Text = resulttick
                        ' The value saved is the corrected interval from stage 2, not the measured
                        ' resulttick shown beside it.
                        My.Settings.calibrationtick = Timer1.Interval
                        calibrateform.Label3.Text = "Done"
                        ' Stopping Timer1 ends the calibration run. calibrated is left at 4, so no
                        ' stage matches while it stays at that value.
                        Timer1.Enabled = False
                        ' caltime goes back to 5 so the countdown above has its starting value
                        ' again.
                        calibrateform.caltime = 5
                        MsgBox("Calibration Complete" & vbCrLf & "Please review the results")
                        calibrateform.OK_Button.Text = "Calibrate Again"
                    End If
                    ' The stages are tested from the highest value down to 0. A stage that raises
                    ' calibrated is therefore not picked up by a later test in the same call, and
                    ' each call moves exactly one stage.
                    If calibrated = 2 Then
                        calibrated = 3
                    End If
                    ' Stage 1 measures the real time between the stage 0 call and this one, which
                    ' is the length of one interval, and shows it in Label7.
                    If calibrated = 1 Then
                        endtick = GetTickCount()
                        calibrated = 2
                        resulttick = endtick - starttick
                        calibrateform.Label7.Text = resulttick
                        ' starttick is back-dated by 2000 ms. Stage 3 back-dates endtick by 3000
                        ' ms, so it reports the two-call span minus 1000.
                        starttick = GetTickCount() - 2000
                    End If
                    ' Stage 0 only records the start tick; nothing is measured until the next
                    ' call.
                    If calibrated = 0 Then
                        starttick = GetTickCount()
                        calibrated = 1
                    End If
                End If
            End If
        End If
        ' Calibration is refused during a run: the message is shown once and the calibration form
        ' is closed.
        If calibrateform.Visible = True And running = True Then
            ' firstmessage is cleared while the modal message box is open and set again
            ' afterwards. A call that arrives while the box is showing therefore does not open a
            ' second box.
            If firstmessage = True Then
                firstmessage = False
                MsgBox("You cannot calibrate the timer while the timer is running")
                firstmessage = True
                calibrateform.Close()
            End If
        End If
#End Region

#Region "Main Timer Subcode"
        'For Main Timer
        If RadioButton1.Checked Then
            ' Count-up: sec holds seconds and rolls into min at 60, and min rolls into hour at
            ' 60. Example: 0:59:59 plus one step gives 1:00:00.
            sec = sec + 1
            If sec > 59 Then
                sec = 0
                min = min + 1
                If min > 59 Then
                    min = 0
                    hour = hour + 1
                End If
            End If
            ' In count-up mode the labels are written after the step, so they show the new time.
            ' The end-time code below reads them back.
            Label2.Text = sec
            Label1.Text = min
            Label11.Text = hour
            ' CheckBox1 turns on an end-time target, read from NumericUpDown3, NumericUpDown1 and
            ' NumericUpDown2 as hours, minutes and seconds.
            If CheckBox1.Checked Then
                ' The elapsed parts are read back from the label text, so temp1, temp2 and temp6
                ' hold the same numbers as min, sec and hour.
                temp1 = Label1.Text
                temp2 = Label2.Text
                temp4 = NumericUpDown1.Value
                temp5 = NumericUpDown2.Value
                temp6 = Label11.Text
                temp7 = NumericUpDown3.Value
                ' A target of 0:00:00 would make the divisor below zero. The end-time feature is
                ' switched off and Timer1 is restarted so counting goes on. errorrep becomes 1,
                ' which stops the progress updates below.
                If temp4 = 0 And temp5 = 0 And temp7 = 0 And CheckBox1.Checked = True Then
                    Timer1.Enabled = False
                    errorrep = 1
                    MsgBox("You Cannot End The Timer At Zero!" & vbCrLf & vbCrLf & "Error Code 1")
                    CheckBox1.Checked = False
                    Timer1.Enabled = True
                    ProgressBar1.Value = 0
                    Timer2.Enabled = False
                    Label20.Text = "Error 1, Running in safe mode"
                Else
                    ' Progress is elapsed seconds over target seconds, as a percent. Example:
                    ' 0:01:30 elapsed (90 s) toward 0:03:00 (180 s) gives 50.
                    temp3 = ((((temp6 * 3600) + (temp1 * 60) + temp2) / ((temp7 * 3600) + (temp4 * 60) + temp5)) * 100)
                End If
                ' A value above 100 means the elapsed time has passed the target; for example, 200
                ' s elapsed toward 180 s gives about 111. When the zero-target branch ran instead,
                ' temp3 keeps its value from an earlier call and is tested here unchanged.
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
                ' The run finishes only when all three counters exactly match the inputs. The
                ' inputs are read directly each call, so changing them during a run moves the
                ' finish point.
                If sec = NumericUpDown2.Value And min = NumericUpDown1.Value And hour = NumericUpDown3.Value Then
                    ' message selects the finish text: when it is set, donemessage shows the
                    ' user's TextBox1 text, otherwise a fixed message. Apart from that, the two
                    ' branches carry out the same steps.
                    If message = True Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        donetimer = True
                        ' donetimer was just set, so shutoff alone decides whether a shutdown is
                        ' offered through the modal Dialog3. OK runs the shutdown command and
                        ' closes this form. Any other result reports the abort, and the normal
                        ' finish continues.
                        If donetimer = True And shutoff = True Then
                            ' Timer3 is started at a one-second interval just before Dialog3
                            ' opens. Every outcome below stops it again and sets shutval to 10.
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    ' The forced form adds -f and a 10 second delay. The other
                                    ' form omits -t, so the shutdown tool's own default delay
                                    ' applies. Both pass a comment string with -c.
                                    System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If
                        ' After the shutdown step, or straight away when shutoff is clear, the
                        ' finish window opens without blocking and the controls locked for the run
                        ' are released.
                        donemessage.TextBox1.Text = TextBox1.Text
                        donemessage.Show()
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        RadioButton3.Enabled = True
                        NumericUpDown1.Enabled = True
                        NumericUpDown2.Enabled = True
                        NumericUpDown3.Enabled = True
                        CheckBox1.Visible = True
                        ' Clearing running also lets the calibration region at the top of this
                        ' method run again.
                        running = False
                        Label21.Visible = False
                        Label18.Hide()
                        ' The counters and their labels go back to 0 so the next start begins from
                        ' 0:00:00.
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
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        donetimer = True
                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
                                    Me.Close()
                                End If
                            Else
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If
                        ' This is the same finish as above, with a fixed text in place of the
                        ' user's message.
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
        ElseIf RadioButton2.Checked Then
            ' In countdown mode the labels are written before the decrement at the end of this
            ' branch. Each call therefore shows the time its step starts from, and the final
            ' 0:00:00 is displayed on the call that finishes.
            Label2.Text = sec
            Label1.Text = min
            Label11.Text = hour
            ' Here NumericUpDown3, NumericUpDown1 and NumericUpDown2 hold the starting time of the
            ' countdown, which is the divisor for progress.
            temp1 = Label1.Text
            temp2 = Label2.Text
            temp4 = NumericUpDown1.Value
            temp5 = NumericUpDown2.Value
            temp6 = Label11.Text
            temp7 = NumericUpDown3.Value
            ' A start of 0:00:00 would divide by zero. The run keeps counting without progress
            ' (errorrep 2). The inputs are loaded with the current remaining time, so later calls
            ' have a nonzero divisor unless that time is also 0.
            If temp4 = 0 And temp5 = 0 And temp7 = 0 Then
                Timer1.Enabled = False
                errorrep = 2
                MsgBox("You Cannot Change The Start To Zero!" & vbCrLf & vbCrLf & "Error Code 2")
                CheckBox1.Checked = False
                Timer1.Enabled = True
                ProgressBar1.Value = 0
                Timer2.Enabled = False
                Label20.Text = "Error 2, Running in safe mode"
                NumericUpDown1.Value = Label1.Text
                NumericUpDown2.Value = Label2.Text
                NumericUpDown3.Value = Label11.Text
            Else
                ' This is remaining time over starting time, as a percent. Example: 0:04:00 left
                ' (240 s) of 0:10:00 (600 s) gives 40.
                temp3 = ((((temp6 * 3600) + (temp1 * 60) + temp2) / ((temp7 * 3600) + (temp4 * 60) + temp5)) * 100)
            End If
            ' A value above 100 means more time remains than the starting time, which happens if
            ' the inputs are lowered during a run. This path closes the form.
            If temp3 > 100 Or temp3 < 0 Then
                Timer1.Enabled = False
                errorrep = 3
                MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code 3.")
                Me.Close()
            ElseIf errorrep <= 0 Then
                ' The bar shows the elapsed share: 100 - 40 = 60 in the example above.
                ProgressBar1.Value = 100 - temp3
            End If
            ' The finish test uses the counters before this call's decrement, so it fires on the
            ' call that displays 0:00:00.
            If min = 0 And sec = 0 And hour = 0 Then
                Timer1.Enabled = False
                Timer2.Enabled = False
                ' The finish text is chosen the same way as in count-up mode.
                If message = True Then
                    donetimer = True
                    If donetimer = True And shutoff = True Then
                        Timer3.Enabled = True
                        Timer3.Interval = 1000
                        Dialog3.ShowDialog()
                        If Dialog3.DialogResult = DialogResult.OK Then
                            If forceshutdown = True Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                Me.Close()
                            ElseIf forceshutdown = False Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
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
                    donetimer = True
                    If donetimer = True And shutoff = True Then
                        Timer3.Enabled = True
                        Timer3.Interval = 1000
                        Dialog3.ShowDialog()
                        If Dialog3.DialogResult = DialogResult.OK Then
                            If forceshutdown = True Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                Me.Close()
                            ElseIf forceshutdown = False Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
                                Me.Close()
                            End If

                        Else
                            Timer3.Enabled = False
                            shutval = 10
                            MsgBox("The Shutdown Was Aborted")
                        End If
                    End If
                    donemessage.TextBox1.Text = "The Timer Has Ended!"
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
            ' The countdown step takes one second and borrows from the next unit when seconds go
            ' negative. Example: from 0:01:00, sec becomes -1; min is 1, which is positive, so min
            ' becomes 0 and sec 59, giving 0:00:59.
            sec = sec - 1
            If sec < 0 And min > 0 Then
                min = min - 1
                sec = 59
            End If
            If min < 0 And hour > 0 Then
                hour = hour - 1
                min = 59
            End If
            ' When minutes are already 0, an hour is borrowed instead. Example: from 1:00:00, sec
            ' becomes -1 with min 0, so the result is hour 0, min 59, sec 59.
            If sec < 0 And min = 0 And hour > 0 Then
                hour = hour - 1
                min = 59
                sec = 59
            End If
        End If
        ' Alarm mode counts whole minutes toward a clock time on alarmdate. The same-day case is
        ' handled here, and later dates in the day-of-week region below.
        If RadioButton3.Checked Then
            ' Label19 shows the current time of day, which Form2 copies in alarm mode.
            Label19.Text = TimeOfDay
            ' My.Settings.redundant marks a resumed run. It is cleared on each pass after one has
            ' set first to False, so only that first pass can report the resumed run as already
            ' ended.
            If first = False Then
                My.Settings.redundant = False
            End If
            ' An alarmdate equal to Today selects the same-day sums. These work in minutes since
            ' midnight, taken from TimeOfDay.
            If alarmdate = Today Then
                ' 12 AM means the hour after midnight. temp1 is the target in minutes since
                ' midnight: minute - 720 + 12 * 60 = minute, so 12:30 AM gives 30.
                If ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                    temp1 = NumericUpDown1.Value - 720 + (NumericUpDown3.Value * 60)
                    ' On the first pass only, temp3 stores the whole span from now to the target.
                    ' Later passes divide the shrinking remainder by this fixed span.
                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        first = False
                    End If
                    ' temp7 is the minutes left, built in two parts. Example: for a 12:30 AM
                    ' target at 0:10, temp4 = 30 - 720 - 10 = -700 and temp6 = 720 - 0 = 720,
                    ' giving 20 minutes.
                    temp4 = NumericUpDown1.Value - 720 - TimeOfDay.Minute
                    temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                    temp7 = temp6 + temp4
                    ' A span of 0, a run started in its end minute, leaves nothing, so the run ends on this pass.
                    temp5 = If(temp3 = 0, 0, ((temp7) / temp3) * 100)
                    ' temp5 is the remaining share of the span. Example: a span of 60 with 15 left
                    ' gives 25, so the bar shows 75. Outside 0 to 100 the form closes and Exit Sub
                    ' skips the rest of the call.
                    If temp5 > 100 Or temp5 < 0 Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                        Me.Close()
                        Exit Sub
                    End If
                    ProgressBar1.Value = 100 - temp5
                    ' Label22 uses the singular only when exactly one minute is left.
                    If temp7 = 1 Then
                        Label22.Text = temp7 & " Minute Remaining"
                    Else
                        Label22.Text = temp7 & " Minutes Remaining"
                    End If
                ElseIf ComboBox1.Text = "AM" And NumericUpDown3.Value <> 12 Or ComboBox1.Text = "PM" And NumericUpDown3.Value = 12 Then
                    temp1 = NumericUpDown1.Value + (NumericUpDown3.Value * 60)
                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        first = False
                    End If
                    ' This is the same remaining-minutes sum without the 720 shift. Example: for a
                    ' 9:15 AM target at 8:50, 15 - 50 + 540 - 480 = 25.
                    temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                    temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                    temp7 = temp6 + temp4
                    temp5 = If(temp3 = 0, 0, ((temp7) / temp3) * 100)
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
                ElseIf ComboBox1.Text = "PM" And NumericUpDown3.Value <> 12 Or ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                    temp1 = NumericUpDown1.Value + (NumericUpDown3.Value * 60)
                    If first = True Then
                        temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                        temp3 = temp1 - temp2
                        ' temp1 lacks the 720 shift, so it is added to the span here and to the
                        ' remainder below. Example: for a 3:00 PM target at 14:00, 180 - 840 + 720
                        ' = 60.
                        temp3 = temp3 + 720
                        first = False
                    End If
                    temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                    temp6 = (NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)
                    temp7 = temp6 + temp4
                    temp7 = temp7 + 720
                    ' In this case a zero span closes the form with Exit Sub. The other two cases
                    ' treat a zero span as a finished run instead.
                    If temp3 = 0 Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Engine Attempted to Divide by Zero.")
                        Me.Close()
                        Exit Sub
                    Else
                        temp5 = ((temp7) / temp3) * 100
                    End If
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
                ' A negative remainder means the target time has passed. If that is already true
                ' on the first pass, span and remainder are the same negative number, such as -60
                ' and -60. temp5 is then 100 and passes the range check, so this test is what
                ' catches it.
                If temp7 < 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    Label20.Text = "Error"
                    ' A resumed run that finds its time already past closes the splash screen
                    ' first. Any exception from that close is discarded by the empty Catch.
                    If My.Settings.redundant = True Then
                        Try
                            SplashScreen1.Close()
                        Catch ex As Exception

                        End Try
                        MsgBox("The timer that was to be resumed has already ended.")
                        My.Settings.redundant = False
                    Else
                        MsgBox("You must pick a time that has not happened yet")
                    End If
                    ' The scratch values go back to their defaults, and first is set to True, so
                    ' the next start recomputes the span.
                    temp1 = Nothing
                    temp2 = Nothing
                    temp3 = Nothing
                    temp4 = Nothing
                    temp7 = Nothing
                    temp6 = Nothing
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
                    If My.Settings.redundant = True Then
                        resetbutton()
                        My.Settings.redundant = False
                        temp5 = 1
                    Else
                        Form2.Label20.Text = "Error"
                    End If
                End If
                ' temp5 reaches 0 when no minutes remain, or on a pass where the span was 0. This
                ' is the alarm's finish test.
                If temp5 = 0 Then
                    ' These are the same two finish branches as in the other modes; here Label19
                    ' is also cleared and ComboBox1 re-enabled.
                    If message = True Then
                        donetimer = True
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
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
                            If Dialog3.DialogResult = DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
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

#Region "Warning Code, September Beta"
            ' This warning check sits inside the alarm block. Once it fires it sets warning to 0,
            ' so the later copy of this check does not show Dialog2 a second time in the same
            ' call.
            If warning > 0 Then
                If RadioButton1.Checked = True And CheckBox1.Checked = True Then
                    ' Count-up warning: target minutes less elapsed minutes, with seconds ignored.
                    ' Example: a 0:30 target with 0:25:40 elapsed gives 5.
                    warningtime = NumericUpDown1.Value + (NumericUpDown3.Value * 60) - (min + (hour * 60))
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                ElseIf RadioButton2.Checked = True Then
                    ' The countdown warning adds 1 to the remaining whole minutes; for example,
                    ' 0:04:59 left gives 5.
                    warningtime = min + (hour * 60) + 1
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                ElseIf RadioButton3.Checked = True Then
                    If ComboBox1.Text = "PM" Then
                        ' These are the minutes from now to the target time of day. 12 counts as
                        ' hour 0, for PM 720 moves the entry into the afternoon, and each day to a
                        ' later target date adds 1440.
                        warningtime = NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60) - ((TimeOfDay.Minute) + (TimeOfDay.Hour * 60)) + 720 + ((alarmdate - Today).TotalDays * 24 * 60)
                    Else
                        warningtime = NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60) - ((TimeOfDay.Minute) + (TimeOfDay.Hour * 60)) + ((alarmdate - Today).TotalDays * 24 * 60)
                    End If
                    ' warningtime keeps the same value for a whole minute. Setting warning to 0
                    ' stops the dialog from being shown again on each call during that minute.
                    If warningtime = warning Then
                        Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                        Dialog2.Show()
                        warning = 0
                    End If
                End If
            End If
#End Region
        End If
#End Region

#Region "Day of Week Timer Subcode"
        ' This region handles alarm targets on a later date. Each branch mirrors a same-day case,
        ' with every whole day still to go added as 1440 minutes. Once Today reaches alarmdate
        ' this region is skipped and the same-day region takes over. first is already False by
        ' then, so temp3 keeps the span fixed here and the bar carries on from where it was.
        If alarmdate > Today And RadioButton3.Checked = True Then
            ' Label26 holds the day difference as text, and the sums below read it back as a
            ' number.
            Label26.Text = (alarmdate - Today).TotalDays
            If ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                ' For 12 AM the hour term 12 - 12 is 0, so temp1 is days * 1440 + minute. Example:
                ' one day ahead at 12:30 AM gives 1470.
                temp1 = NumericUpDown3.Value - 12 + (Label26.Text * 24 * 60) + NumericUpDown1.Value
                If first = True Then
                    temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                    temp3 = temp1 - temp2
                    first = False
                End If
                ' temp7 is the minutes left, including whole days. Example: for a 12:30 AM target
                ' tomorrow at 23:00, temp4 = 0 + 1440 - 0 and temp6 = 30 - 1380, giving 90.
                temp4 = NumericUpDown3.Value - 12 + (Label26.Text * 24 * 60) - TimeOfDay.Minute
                temp6 = NumericUpDown1.Value - (TimeOfDay.Hour * 60)
                temp7 = temp6 + temp4
                temp5 = ((temp7) / temp3) * 100
                If temp5 > 100 Or temp5 < 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                    Me.Close()
                End If
                ProgressBar1.Value = 100 - temp5
                If temp7 = 1 Then
                    Label22.Text = temp7 & " Minute Remaining"
                Else
                    Label22.Text = temp7 & " Minutes Remaining"
                End If
            ElseIf ComboBox1.Text = "AM" And NumericUpDown3.Value <> 12 Or ComboBox1.Text = "PM" And NumericUpDown3.Value = 12 Then
                ' For AM hours 1 to 11 and 12 PM, the target is days * 1440 plus the face value.
                ' Example: two days ahead at 9:15 AM gives 2880 + 555 = 3435.
                temp1 = (Label26.Text * 24 * 60) + (NumericUpDown1.Value) + (NumericUpDown3.Value * 60)
                If first = True Then
                    temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                    temp3 = temp1 - temp2
                    first = False
                End If
                temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                ' The day minutes are added to temp6 and so end up in temp7. Label22's minute
                ' count therefore already includes the whole days it also names.
                temp6 = ((NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)) + (Label26.Text * 24 * 60)
                temp7 = temp6 + temp4
                temp5 = ((temp7) / temp3) * 100
                If temp5 > 100 Or temp5 < 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Invalid PB val <0|>100.")
                    Me.Close()
                End If
                ProgressBar1.Value = 100 - temp5
                ' Label22 picks singular or plural separately for minutes and days; for example,
                ' "90 Minutes (with 1 Day) Remaining".
                If Label26.Text = 1 And temp7 = 1 Then
                    Label22.Text = temp7 & " Minute (with " & Label26.Text & " Day) Remaining"
                ElseIf temp7 = 1 Then
                    Label22.Text = temp7 & " Minute (with " & Label26.Text & " Days) Remaining"
                ElseIf Label26.Text = 1 Then
                    Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Day) Remaining"
                Else
                    Label22.Text = temp7 & " Minutes (with " & Label26.Text & " Days) Remaining"
                End If
            ElseIf ComboBox1.Text = "PM" And NumericUpDown3.Value <> 12 Or ComboBox1.Text = "AM" And NumericUpDown3.Value = 12 Then
                ' For PM hours 1 to 11, the 720 shift is added to both the span and the remainder,
                ' as in the same-day case. Example: one day ahead at 3:00 PM, with now at 14:00,
                ' gives 1440 + 180 - 840 + 720 = 1500.
                temp1 = (Label26.Text * 24 * 60) + (NumericUpDown1.Value) + (NumericUpDown3.Value * 60)
                If first = True Then
                    temp2 = (TimeOfDay.Hour * 60) + TimeOfDay.Minute
                    temp3 = temp1 - temp2
                    temp3 = temp3 + 720
                    first = False
                End If
                temp4 = NumericUpDown1.Value - TimeOfDay.Minute
                temp6 = ((NumericUpDown3.Value * 60) - (TimeOfDay.Hour * 60)) + (Label26.Text * 24 * 60)
                temp7 = temp6 + temp4
                temp7 = temp7 + 720
                If temp3 = 0 Then
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    MsgBox("There has been a fatal error, sorry. Please contact Mark Ralvimex, and he will look into the problem as soon as possible. Sorry for any inconvenience. The application will now terminate. " & vbCrLf & vbCrLf & "Error Code: Engine Attempted to Divide by Zero.")
                    Me.Close()
                Else
                    temp5 = ((temp7) / temp3) * 100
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
            ' A past target is handled the same way as in the same-day region: a message, cleared
            ' scratch values, first set back to True and idle controls.
            If temp7 < 0 Then
                Timer1.Enabled = False
                Timer2.Enabled = False
                Label20.Text = "Error"
                If My.Settings.redundant = True Then
                    Try
                        SplashScreen1.Close()
                    Catch ex As Exception

                    End Try
                    MsgBox("The timer that was to be resumed has already ended.")
                    My.Settings.redundant = False
                Else
                    MsgBox("You must pick a time that has not happened yet")
                End If
                temp1 = Nothing
                temp2 = Nothing
                temp3 = Nothing
                temp4 = Nothing
                temp7 = Nothing
                temp6 = Nothing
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
                If My.Settings.redundant = True Then
                    resetbutton()
                    My.Settings.redundant = False
                    temp5 = 1
                Else
                    Form2.Label20.Text = "Error"
                End If
            End If
            If temp5 = 0 And alarmdate = Today Then
                If message = True Then
                    donetimer = True
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    If donetimer = True And shutoff = True Then
                        Timer3.Enabled = True
                        Timer3.Interval = 1000
                        Dialog3.ShowDialog()
                        If Dialog3.DialogResult = DialogResult.OK Then
                            If forceshutdown = True Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                Me.Close()
                            ElseIf forceshutdown = False Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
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
                        If Dialog3.DialogResult = DialogResult.OK Then
                            If forceshutdown = True Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c ""Timer Scheduled Forced Shutdown""")
                                Me.Close()
                            ElseIf forceshutdown = False Then
                                Timer3.Enabled = False
                                shutval = 10
                                System.Diagnostics.Process.Start("shutdown", "-s -c ""Timer Scheduled Shutdown""")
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
#End Region

#Region "Warning Code, September Beta"
        ' This check runs for every mode after the step, so countdown sees the counters after this
        ' call's decrement. Example: on the call that displays 0:05:00, min becomes 4 and sec 59,
        ' so warningtime is 4 + 0 + 1 = 5 and a warning of 5 fires then.
        If warning > 0 Then
            If RadioButton1.Checked = True And CheckBox1.Checked = True Then
                warningtime = NumericUpDown1.Value + (NumericUpDown3.Value * 60) - (min + (hour * 60))
                If warningtime = warning Then
                    Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                    Dialog2.Show()
                    warning = 0
                End If
            ElseIf RadioButton2.Checked = True Then
                warningtime = min + (hour * 60) + 1
                If warningtime = warning Then
                    Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                    Dialog2.Show()
                    warning = 0
                End If
            ElseIf RadioButton3.Checked = True Then
                If ComboBox1.Text = "PM" Then
                    ' Example: a 3:20 PM target today at 14:50 gives 20 + 3 * 60 - 890 + 720 = 30.
                    warningtime = NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60) - ((TimeOfDay.Minute) + (TimeOfDay.Hour * 60)) + 720 + ((alarmdate - Today).TotalDays * 24 * 60)
                Else
                    ' Example: a 12:10 AM target tomorrow at 23:40 gives 10 + 0 - 1420 + 1440 =
                    ' 30.
                    warningtime = NumericUpDown1.Value + ((NumericUpDown3.Value Mod 12) * 60) - ((TimeOfDay.Minute) + (TimeOfDay.Hour * 60)) + ((alarmdate - Today).TotalDays * 24 * 60)
                End If
                If warningtime = warning Then
                    Dialog2.Label1.Text = "Your Timer Will End In " & vbCrLf & warning & " Min."
                    Dialog2.Show()
                    warning = 0
                End If
            End If
        End If
#End Region

#Region "Display Handler Subcode"
        ' Form2 is set up on the first call that finds it visible. Setting firstload to False
        ' keeps this layout step to that one call.
        If firstload = True Then
            ' In alarm mode Form2 hides its hour, minute and second labels and shows Label7 and
            ' Label8. The next block fills these with the time of day and the remaining-time text.
            If Form2.Visible = True And RadioButton3.Checked = True Then
                Form2.Label1.Visible = False
                Form2.Label2.Visible = False
                Form2.Label11.Visible = False
                Form2.Label3.Visible = False
                Form2.Label12.Visible = False
                Form2.Label7.Visible = True
                Form2.Label13.Visible = False
                Form2.Label4.Visible = False
                Form2.Label5.Visible = False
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
        ' In alarm mode the time of day, the remaining text and the bar are copied to Form2 on
        ' each call while it is visible.
        If Form2.Visible = True And RadioButton3.Checked = True Then
            Form2.Label8.Text = Label22.Text
            Form2.Label7.Text = Label19.Text
            Form2.ProgressBar1.Value = ProgressBar1.Value
        End If
        ' The counters and the bar are mirrored to Form2 on each call while it is visible, so its
        ' numbers match this form's labels.
        If Form2.Visible = True Then
            Form2.Label1.Text = Label1.Text
            Form2.Label2.Text = Label2.Text
            Form2.Label11.Text = Label11.Text
            Form2.ProgressBar1.Value = ProgressBar1.Value
        End If
        ' The tray tooltip joins the label values without padding, so 1 hour 5 minutes 9 seconds
        ' reads "Timer Time = 1:5:9".
        If RadioButton1.Checked = True Or RadioButton2.Checked = True Then
            trayicon.Text = "Timer Time = " & Label11.Text & ":" & Label1.Text & ":" & Label2.Text
        ElseIf RadioButton3.Checked = True Then
            trayicon.Text = "Timer  " & Label22.Text
        End If
#End Region

    End Sub
#End Region

End Class
