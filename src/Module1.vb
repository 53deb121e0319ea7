''' <summary>
''' Drives the timer's buttons by reading and writing the controls and public fields of Form1, Form2
''' and Form3 directly, so every routine here works on shared form state rather than on parameters
''' or return values. startbutton checks the inputs for the mode selected by RadioButton1 (count
''' up), RadioButton2 (count down) or RadioButton3 (alarm). It then picks the Timer1 tick interval
''' from My.Settings and starts Timer1 and Timer2. pausebutton stops or restarts those timers, and
''' stopbutton and resetbutton stop them and clear the counters, the temp fields and the controls.
''' The flags running and paused carry the state from one call to the next, and Form2's mini view is
''' kept in step by copying label text and progress from Form1.
''' </summary>
Module Module1

    Sub startbutton()
        'Warning: This sub holds the code that starts the timer 
        Form1.NumericUpDown1.Enabled = False
        Form1.NumericUpDown2.Enabled = False
        Form1.NumericUpDown3.Enabled = False
        Form1.Button1.Enabled = False
        Form1.firstload = True
        ' A second Start while running only warns. Start while paused acts as Resume by handing
        ' off to pausebutton. So the setup in the final Else runs only from a stopped state, and
        ' both early paths skip the Pause captions below but still reach the Form2 status copy at
        ' the end.
        If Form1.running = True And Form1.paused = False Then
            MsgBox("The Timer Is Already Running")
        ElseIf Form1.paused = True Then
            Call pausebutton()
        Else
            ' Count-up mode: CheckBox1 decides whether an end time is required. Without it the
            ' count simply starts.
            If Form1.RadioButton1.Checked = True Then
                Form1.RadioButton2.Enabled = False
                Form1.RadioButton3.Enabled = False
                Form1.Button6.Enabled = True
                Form1.Button2.Enabled = True
                Form2.Button3.Enabled = True
                Form1.Label18.Show()
                Form1.CheckBox1.Hide()
                Form1.Label22.Hide()
                Form1.Label21.Show()
                Form1.Button12.Enabled = False
                If Form1.CheckBox1.Checked = True Then
                    ' All three fields at zero count as no end time. This branch stops both timers
                    ' and undoes every control change made above, so the window returns to its
                    ' pre-Start state. running is left as it was, because it was never set on this
                    ' path.
                    If Form1.NumericUpDown1.Value = 0 And Form1.NumericUpDown2.Value = 0 And Form1.NumericUpDown3.Value = 0 Then
                        Form1.Timer1.Enabled = False
                        Form1.Timer2.Enabled = False
                        Form1.Label20.Text = "Error"
                        Form1.Label21.Hide()
                        MsgBox("The End Time Is Not Set!")
                        Form1.RadioButton1.Enabled = True
                        Form1.RadioButton2.Enabled = True
                        Form1.RadioButton3.Enabled = True
                        Form1.NumericUpDown1.Enabled = True
                        Form1.NumericUpDown2.Enabled = True
                        Form1.NumericUpDown3.Enabled = True
                        Form1.Label18.Hide()
                        Form1.CheckBox1.Visible = True
                        Form1.Button6.Enabled = False
                        Form1.Button12.Enabled = True
                        Form1.Button2.Enabled = False
                        Form2.Button3.Enabled = False
                        Form1.Button1.Enabled = True
                    Else
                        Form1.running = True
                        ' Timer1's interval comes from the engine settings. With neither engine it
                        ' uses the calibrated tick from My.Settings.calibrationtick, or 1000 ms
                        ' when not calibrated. kernelengine alone gives 60 ms. systemon calls
                        ' Form1.systemengine first and uses 15 ms, whatever kernelengine says.
                        ' This is the only start path in this module that looks at systemon.
                        If My.Settings.kernelengine = False And My.Settings.systemon = False Then
                            If My.Settings.calibrated = True Then
                                Form1.Timer1.Interval = My.Settings.calibrationtick
                            Else
                                Form1.Timer1.Interval = 1000
                            End If
                        ElseIf My.Settings.kernelengine = True And My.Settings.systemon = False Then
                            Form1.Timer1.Interval = 60
                        ElseIf My.Settings.systemon = True Then
                            Form1.systemengine()
                            Form1.Timer1.Interval = 15
                        End If
                        ' Both timers are enabled together. Timer2's interval is set to 50 ms just
                        ' after it is enabled, the same order as every other start path here.
                        Form1.Timer1.Enabled = True
                        Form1.Timer2.Enabled = True
                        Form1.Timer2.Interval = 50
                    End If
                Else
                    ' With no end time required, count-up starts at once and checks only
                    ' kernelengine and calibration, not systemon.
                    Form1.running = True
                    If My.Settings.kernelengine = False Then
                        If My.Settings.calibrated = True Then
                            Form1.Timer1.Interval = My.Settings.calibrationtick
                        Else
                            Form1.Timer1.Interval = 1000
                        End If
                    ElseIf My.Settings.kernelengine = True Then
                        Form1.Timer1.Interval = 60
                    End If
                    Form1.Timer1.Enabled = True
                    Form1.Timer2.Enabled = True
                    Form1.Timer2.Interval = 50
                End If
            ElseIf Form1.RadioButton2.Checked = True Then
                'This does the same as the count up timer but with count down


                Form1.RadioButton1.Enabled = False
                Form1.RadioButton3.Enabled = False
                Form1.Button6.Enabled = True
                Form1.Button2.Enabled = True
                Form2.Button3.Enabled = True
                Form1.Label18.Show()
                Form1.CheckBox1.Hide()
                Form1.Label21.Show()
                Form1.Button12.Enabled = False

                ' Count down copies the three fields into min, sec and hour. It also shows them
                ' on Label1, Label2 and Label11 as the starting values.
                Form1.min = Form1.NumericUpDown1.Value
                Form1.sec = Form1.NumericUpDown2.Value
                Form1.hour = Form1.NumericUpDown3.Value
                Form1.Label1.Text = Form1.min
                Form1.Label2.Text = Form1.sec
                Form1.Label11.Text = Form1.hour
                Form1.Label22.Hide()

                ' running and both timers are switched on before the zero check at the end of this
                ' branch. An all-zero start switches them off again and sets running back to
                ' False.
                Form1.running = True
                If My.Settings.kernelengine = False Then
                    If My.Settings.calibrated = True Then
                        Form1.Timer1.Interval = My.Settings.calibrationtick
                    Else
                        Form1.Timer1.Interval = 1000
                    End If
                ElseIf My.Settings.kernelengine = True Then
                    Form1.Timer1.Interval = 60
                End If
                Form1.Timer1.Enabled = True
                Form1.Timer2.Enabled = True
                Form1.Timer2.Interval = 50
                If Form1.NumericUpDown1.Value = 0 And Form1.NumericUpDown2.Value = 0 And Form1.NumericUpDown3.Value = 0 Then ' If the timer is set to start at 0 seconds then it cant start and the timer checks to see if the start time is 0
                    Form1.Timer1.Enabled = False
                    Form1.Timer2.Enabled = False
                    Form1.Label20.Text = "Error" 'Displays the error message here
                    Form1.Label21.Hide()
                    MsgBox("The Start Time Is Not Set!")
                    Form1.RadioButton1.Enabled = True
                    Form1.RadioButton2.Enabled = True
                    Form1.RadioButton3.Enabled = True
                    Form1.NumericUpDown1.Enabled = True
                    Form1.Button12.Enabled = True
                    Form1.NumericUpDown2.Enabled = True
                    Form1.NumericUpDown3.Enabled = True
                    Form1.Label18.Hide()
                    ' Unlike the count-up error branch, this one must clear running, because it
                    ' was already set to True above.
                    Form1.running = False
                    Form1.Label1.Text = "0"
                    Form1.Label2.Text = "0"
                    Form1.Label11.Text = "0"
                    Form1.Button6.Enabled = False
                    Form1.Button2.Enabled = False
                    Form2.Button3.Enabled = False
                    Form1.Button1.Enabled = True
                End If
            ElseIf Form1.RadioButton3.Checked = True Then
                'alarm code here

                If Form1.ComboBox1.Text <> "AM" And Form1.ComboBox1.Text <> "PM" Then
                    MsgBox("There is an unknown value in the 'AM/PM' field. Please select either AM or PM from the drop down list.")
                    Form1.Label20.Text = "Error"
                    Form1.running = False
                    Form1.NumericUpDown1.Enabled = True
                    Form1.NumericUpDown3.Enabled = True
                    Form1.RadioButton1.Enabled = True
                    Form1.RadioButton2.Enabled = True
                    Form1.Label18.Hide()
                    Form1.Label22.Text = ""
                    Form1.Button6.Enabled = False
                    Form1.Button12.Enabled = True
                    Form1.Button2.Enabled = False
                    Form2.Button3.Enabled = False
                    Form1.Button1.Enabled = True
                ElseIf Form1.ComboBox1.Text = "PM" And ((Form1.NumericUpDown3.Value Mod 12) * 60) + Form1.NumericUpDown1.Value + 720 = (Hour(TimeOfDay) * 60 + Minute(TimeOfDay)) And My.Settings.redundant = False Then
                    MsgBox("The time you set is the current time. Please change the end time to a time in the future.")
                    Form1.Label20.Text = "Error"
                    Form1.running = False
                    Form1.NumericUpDown1.Enabled = True
                    Form1.NumericUpDown3.Enabled = True
                    Form1.RadioButton1.Enabled = True
                    Form1.RadioButton2.Enabled = True
                    Form1.Label18.Hide()
                    Form1.Label22.Text = ""
                    Form1.Button6.Enabled = False
                    Form1.Button12.Enabled = True
                    Form1.Button2.Enabled = False
                    Form2.Button3.Enabled = False
                    Form1.Button1.Enabled = True
                ElseIf Form1.ComboBox1.Text = "PM" And ((Form1.NumericUpDown3.Value Mod 12) * 60) + Form1.NumericUpDown1.Value + 720 = (Hour(TimeOfDay) * 60 + Minute(TimeOfDay)) And My.Settings.redundant = True And My.Settings.redday = Today Then
                    MsgBox("The timer that was set to resume has just ended.")
                    My.Settings.redundant = False
                    resetbutton()
                ElseIf Form1.ComboBox1.Text = "AM" And ((Form1.NumericUpDown3.Value Mod 12) * 60) + Form1.NumericUpDown1.Value = (Hour(TimeOfDay) * 60 + Minute(TimeOfDay)) And My.Settings.redundant = False Then
                    MsgBox("The time you set is the current time. Please change the end time to a time in the future.")
                    Form1.Label20.Text = "Error"
                    Form1.running = False
                    Form1.NumericUpDown1.Enabled = True
                    Form1.NumericUpDown3.Enabled = True
                    Form1.Button12.Enabled = True
                    Form1.RadioButton1.Enabled = True
                    Form1.RadioButton2.Enabled = True
                    Form1.Label18.Hide()
                    Form1.Label22.Text = ""
                    Form1.Button6.Enabled = False
                    Form1.Button2.Enabled = False
                    Form2.Button3.Enabled = False
                    Form1.Button1.Enabled = True

                ElseIf Form1.ComboBox1.Text = "AM" And ((Form1.NumericUpDown3.Value Mod 12) * 60) + Form1.NumericUpDown1.Value = (Hour(TimeOfDay) * 60 + Minute(TimeOfDay)) And My.Settings.redundant = True And My.Settings.redday = Today Then
                    MsgBox("The timer that was set to resume has just ended.")
                    Form1.running = False
                    resetbutton()
                ElseIf Form1.NumericUpDown1.Value = 0 And Form1.NumericUpDown3.Value = 0 Then
                    MsgBox("You must set a timer end time")
                    Form1.Label20.Text = "Error" 'Displays the error message here
                    Form1.running = False
                    Form1.NumericUpDown1.Enabled = True
                    Form1.NumericUpDown3.Enabled = True
                    Form1.RadioButton1.Enabled = True
                    Form1.Button12.Enabled = True
                    Form1.RadioButton2.Enabled = True
                    Form1.Label18.Hide()
                    Form1.Label22.Text = ""
                    Form1.Button6.Enabled = False
                    Form1.Button2.Enabled = False
                    Form2.Button3.Enabled = False
                    Form1.Button1.Enabled = True
                ElseIf Today > My.Settings.redday And My.Settings.redundant = True Then
                    MsgBox("The timer that was set to resume has already ended.")
                    Form1.running = False
                    resetbutton()
                Else

                    ' A later alarmdate than today switches to the smaller 36 pt
                    ' layout with "Days Remaining:". Today keeps the 48 pt layout with the seconds
                    ' caption hidden.
                    If Form1.alarmdate > Today Then
                        Form1.Label19.Font = New Font("Microsoft Sans Serif", 36, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Form2.Label7.Font = New Font("Microsoft Sans Serif", 36, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        ' Label5 moves to x = 340 to sit beside Label26 for the day count. The
                        ' today layout puts it back at 289.
                        Form1.Label5.Left = 340
                        Form1.Label26.Show()
                        Form1.Label5.Text = "Days Remaining:"
                        Form1.Label5.Show()
                    End If


                    ' An alarmdate earlier than today matches neither test and keeps whatever
                    ' layout is already showing.
                    If Form1.alarmdate = Today Then
                        Form1.Label19.Font = New Font("Microsoft Sans Serif", 48, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Form2.Label7.Font = New Font("Microsoft Sans Serif", 48, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Form1.Label5.Left = 289
                        Form1.Label26.Hide()
                        Form1.Label5.Text = "Seconds:"
                        Form1.Label5.Hide()
                    End If
                    Form1.RadioButton1.Enabled = False
                    Form1.RadioButton2.Enabled = False
                    ' Timers are enabled before their intervals are set, and running is set only
                    ' near the end of this branch. Button11 stays disabled until stopbutton
                    ' enables it again in alarm mode.
                    Form1.Timer1.Enabled = True
                    Form1.Timer2.Enabled = True
                    Form1.Button11.Enabled = False
                    If My.Settings.kernelengine = False Then
                        If My.Settings.calibrated = True Then
                            Form1.Timer1.Interval = My.Settings.calibrationtick
                        Else
                            Form1.Timer1.Interval = 1000
                        End If
                    ElseIf My.Settings.kernelengine = True Then
                        Form1.Timer1.Interval = 60
                    End If
                    Form1.Timer2.Interval = 50
                    Form1.running = True
                    Form1.NumericUpDown1.Enabled = False
                    Form1.NumericUpDown3.Enabled = False
                    Form1.Label22.Visible = True
                    Form1.NumericUpDown3.Enabled = False
                    Form1.ComboBox1.Enabled = False
                    Form1.Button2.Enabled = True
                    Form1.Button12.Enabled = False
                End If
            End If
            ' Every fresh start, including the error branches, leaves both pause buttons reading
            ' Pause and paused cleared, so the next Start press takes the normal path.
            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.paused = False
        End If

        ' Runs after every outcome, including the warning and resume paths, so Form2's status
        ' label ends up matching Form1's.
        Form2.Label20.Text = Form1.Label20.Text
    End Sub


    ''' <summary>
    ''' Stops both timers and returns the window to idle while keeping the user's setup. The
    ''' NumericUpDown values, TextBox1, audiofilename and the selected mode are left alone, unlike
    ''' in resetbutton.
    ''' </summary>
    Sub stopbutton()
        'This is the code for the stop button for the form
        Form1.firstload = True
        ' This disables the labels and buttons that are ment to be disabled
        Form1.Timer1.Enabled = False
        Form1.Timer2.Enabled = False
        Form1.Button6.Enabled = False
        Form1.Button2.Enabled = False
        Form2.Button3.Enabled = False
        ' anim is cleared on stop, on every resume and on reset, so each run starts without it.
        Form1.anim = Nothing
        Form1.Label20.Text = "Not Running"
        Form1.running = False
        Form1.RadioButton1.Enabled = True
        Form1.RadioButton2.Enabled = True
        Form1.RadioButton3.Enabled = True
        Form1.Label18.Hide()
        Form1.Button6.Text = "Pause"
        Form2.Button3.Text = "Pause"
        ' Start hides CheckBox1 in both count modes, but it is shown again only when count-up is
        ' selected.
        If Form1.RadioButton1.Checked = True Then
            Form1.CheckBox1.Show()
        End If
        Form1.ComboBox1.Enabled = True
        Form1.Label21.Hide()
        Form1.Label22.Text = ""
        Form1.Label19.Text = ""

        'resets the values to 0 with the timer labels in form 1 and form 2
        Form1.Label1.Text = "0"
        Form1.Label2.Text = "0"
        Form1.Label11.Text = "0"
        Form2.Label1.Text = "0"
        Form2.Label2.Text = "0"
        Form2.Label11.Text = "0"
        'readys the values that will be added to the timer (zeros them)
        Form1.sec = Nothing
        Form1.hour = Nothing
        Form1.min = Nothing
        Form1.ProgressBar1.Value = 0
        ' resets the timer to 0 when the reset button is pressed and enableds them
        Form1.NumericUpDown1.Enabled = True
        Form1.NumericUpDown2.Enabled = True
        Form1.NumericUpDown3.Enabled = True
        Form1.trayicon.Text = "Timer"

        Form2.Label20.Text = Form1.Label20.Text 'copies the Form1 status across to the progress screen label
        ' temp1 to temp7, first and paused are reset together, here and in resetbutton, so the
        ' next start begins with them cleared and first set to True.
        Form1.temp1 = Nothing
        Form1.temp2 = Nothing
        Form1.temp3 = Nothing
        Form1.temp4 = Nothing
        Form1.temp5 = Nothing
        Form1.temp6 = Nothing
        Form1.temp7 = Nothing
        Form1.first = True
        Form1.paused = False
        Form1.Button12.Enabled = True

        Form1.Button1.Enabled = True
        Form1.Label26.Hide()

        ' In alarm mode the day-count caption is hidden, and Button11, which was disabled at alarm
        ' start, is enabled again.
        If Form1.RadioButton3.Checked = True Then
            Form1.Label5.Hide()
        End If
        Form1.Button1.Focus()
        If Form1.RadioButton3.Checked = True Then
            Form1.Button11.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Toggles on paused. If not paused, it stops both timers and shows Paused. Otherwise it
    ''' resumes, and Form1.errorrep decides how.
    ''' </summary>
    Sub pausebutton()
        'This is the pause button code 
        If Form1.paused = False Then
            Form1.Timer1.Enabled = False
            Form1.Timer2.Enabled = False
            Form1.Label20.Text = "Paused"
            Form1.Button6.Text = "Resume"
            Form2.Button3.Text = "Resume"
            Form1.paused = True
        ElseIf Form1.errorrep = 1 Then
            Form1.anim = Nothing
            Form1.Label20.Text = "Error 1, Running in safe mode"
            Form1.Timer1.Enabled = True
            Form1.Timer2.Enabled = False
            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.paused = False
        ElseIf Form1.errorrep = 2 Then
            Form1.anim = Nothing
            Form1.Label20.Text = "Error 2, Running in safe mode"
            Form1.Timer1.Enabled = True
            Form1.Timer2.Enabled = False
            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.paused = False
        ElseIf Form1.errorrep = 4 Then
            Form1.anim = Nothing
            Form1.Label20.Text = "Error 4, Running in safe mode"
            Form1.Timer1.Enabled = True
            Form1.Timer2.Enabled = False
            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.paused = False
        Else
            ' Any other errorrep value resumes both timers normally.
            Form1.anim = Nothing
            Form1.Timer1.Enabled = True
            Form1.Timer2.Enabled = True
            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.paused = False
            ' The system engine counts from the wall clock, so its end moves on by the time paused.
            Form1.sendtime = Date.Now + Form1.stimeleft
            ' lastsecond restarts from the current tick count in seconds. The '/' operator gives a
            ' Double, so 123456 ms becomes 123.456 before it is converted to lastsecond's type.
            Form1.lastsecond = (Form1.GetTickCount() / 1000)
        End If
    End Sub


    ''' <summary>
    ''' Stops everything and also wipes the user's setup: the audio file, quick select, Form3's
    ''' options, the time fields, the message text, AM/PM, and the mode, which goes back to
    ''' count-up. The alarm branch also puts alarmdate back to today and hides the day-count labels.
    ''' The non-alarm branch instead restores the Pause captions.
    ''' </summary>
    Sub resetbutton()
        'this includes the code that will reset everything to 0
        Form1.audiofilename = ""
        Form1.quickselect = False
        Form3.CheckBox1.Checked = False
        Form3.CheckBox2.Checked = False
        Form3.NumericUpDown1.Value = 0
        Form1.firstload = True


        If Form1.RadioButton3.Checked = True Then ' this code is the reset for the alarm
            Form1.alarmdate = Today
            Form1.message = False
            Form1.Timer1.Enabled = False
            Form1.Timer2.Enabled = False
            Form1.anim = Nothing
            Form1.Label20.Text = "Not Running"
            ' Puts back the placeholder prompt that asks the user to click and type the end
            ' message.
            Form1.TextBox1.Text = "Type Text Here" & vbCrLf & "To Have It Appear When The Timer Ends" & vbCrLf & vbCrLf & "Click Anywhere To Enter Text"
            Form1.NumericUpDown1.Value = 0
            Form1.NumericUpDown2.Value = 0
            ' Minimum is lowered to 0 before Value is set to 0, because a NumericUpDown throws
            ' when Value is set below its Minimum.
            Form1.NumericUpDown3.Minimum = 0
            Form1.NumericUpDown3.Value = 0
            ' Assigning the integer 0 to Text stores the string "0".
            Form1.Label1.Text = 0
            Form1.Label2.Text = 0
            Form1.Label11.Text = 0 'this releases the label.text variables
            Form1.ProgressBar1.Value = 0
            Form1.min = Nothing
            Form1.sec = Nothing
            Form1.hour = Nothing
            Form1.running = False
            Form1.paused = False
            Form1.RadioButton1.Enabled = True
            Form1.RadioButton2.Enabled = True
            ' Selecting RadioButton1 switches the window back to count-up mode. The RadioButton3
            ' tests further down run after this change.
            Form1.RadioButton1.Checked = True
            Form1.RadioButton3.Enabled = True
            Form1.CheckBox1.Show()
            Form1.CheckBox1.Checked = False
            Form1.Label18.Hide()
            Form1.Label21.Hide()
            Form1.NumericUpDown1.Enabled = True
            Form1.NumericUpDown2.Enabled = True
            Form1.NumericUpDown3.Enabled = True

            Form1.trayicon.Text = "Timer"
            Form1.Label22.Visible = False
            Form1.Button6.Enabled = False
            Form1.Button2.Enabled = False
            Form1.Button12.Enabled = True
            Form2.Button3.Enabled = False
            Form2.Label20.Text = Form1.Label20.Text ' copies the form1 values back to form 2


            Form1.ComboBox1.Enabled = True
            Form1.temp1 = Nothing
            Form1.temp2 = Nothing
            Form1.temp3 = Nothing
            Form1.temp4 = Nothing
            Form1.temp5 = Nothing
            Form1.temp6 = Nothing
            Form1.temp7 = Nothing
            Form1.first = True
            Form1.ComboBox1.Text = "AM"
            Form1.Button1.Enabled = True
            Form1.Label26.Hide()

            If Form1.RadioButton3.Checked = True Then
                Form1.Label5.Hide()
            End If

            'alarm clock
            If Form2.Visible = True And Form1.RadioButton3.Checked = True Then
                Form2.Label1.Visible = False
                Form2.Label2.Visible = False
                Form2.Label11.Visible = False
                Form2.Label7.Visible = True
                Form2.Label13.Visible = False
                Form2.Label4.Visible = False
                Form2.Label5.Visible = False
                Form2.Label8.Visible = True
                Form2.Label8.Text = Form1.Label22.Text
                Form2.Label7.Text = Form1.Label19.Text
                Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
            ElseIf Form2.Visible = True Then

                Form2.Label1.Text = Form1.Label1.Text
                Form2.Label2.Text = Form1.Label2.Text
                Form2.Label11.Text = Form1.Label11.Text
                Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
            End If
        Else
            Form1.message = False
            Form1.Timer1.Enabled = False
            Form1.Timer2.Enabled = False
            Form1.anim = Nothing
            Form1.Label20.Text = "Not Running"
            Form1.TextBox1.Text = "Type Text Here" & vbCrLf & "To Have It Appear When The Timer Ends" & vbCrLf & vbCrLf & "Click Anywhere To Enter Text"
            Form1.NumericUpDown1.Value = 0
            Form1.NumericUpDown2.Value = 0
            Form1.NumericUpDown3.Value = 0
            Form1.Label1.Text = 0
            Form1.Label2.Text = 0
            Form1.Label11.Text = 0 'this releases the label.text variables
            Form1.ProgressBar1.Value = 0
            Form1.min = Nothing
            Form1.sec = Nothing
            Form1.hour = Nothing
            Form1.running = False
            Form1.paused = False
            Form1.RadioButton1.Enabled = True
            Form1.Button12.Enabled = True
            Form1.RadioButton2.Enabled = True
            Form1.RadioButton1.Checked = True
            Form1.RadioButton3.Enabled = True
            Form1.CheckBox1.Show()
            Form1.CheckBox1.Checked = False
            Form1.Label18.Hide()
            Form1.Label21.Hide()
            Form1.NumericUpDown1.Enabled = True
            Form1.NumericUpDown2.Enabled = True
            Form1.NumericUpDown3.Enabled = True

            Form1.trayicon.Text = "Timer"
            Form1.Label22.Visible = False
            Form1.Button6.Enabled = False
            Form1.Button2.Enabled = False
            Form2.Button3.Enabled = False
            Form2.Label20.Text = Form1.Label20.Text ' copies the form1 values back to form 2

            Form1.Button6.Text = "Pause"
            Form2.Button3.Text = "Pause"
            Form1.temp1 = Nothing
            Form1.temp2 = Nothing
            Form1.temp3 = Nothing
            Form1.temp4 = Nothing
            Form1.temp5 = Nothing
            Form1.temp6 = Nothing
            Form1.temp7 = Nothing
            Form1.first = True
            Form1.ComboBox1.Text = "AM"
            Form1.Button1.Enabled = True
            'alarm clock
            If Form2.Visible = True And Form1.RadioButton3.Checked = True Then
                Form2.Label1.Visible = False
                Form2.Label2.Visible = False
                Form2.Label11.Visible = False
                Form2.Label7.Visible = True
                Form2.Label13.Visible = False
                Form2.Label4.Visible = False
                Form2.Label5.Visible = False
                Form2.Label8.Visible = True
                Form2.Label8.Text = Form1.Label22.Text
                Form2.Label7.Text = Form1.Label19.Text
                Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
            ElseIf Form2.Visible = True Then

                Form2.Label1.Text = Form1.Label1.Text
                Form2.Label2.Text = Form1.Label2.Text
                Form2.Label11.Text = Form1.Label11.Text
                Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
            End If
        End If
    End Sub

    Sub settingsbutton()
        ' The saved background colour is applied before Form3 is shown, so it never appears in its
        ' designer colour.
        Form3.BackColor = My.Settings.backcolour
        Form3.Show()
    End Sub

    ''' <summary>
    ''' Shows Form2 first so the Visible tests below are true. It then lays out Form2's labels for
    ''' alarm or counter mode, copies the current values from Form1, and finally hides Form1 and
    ''' sets traymin.
    ''' </summary>
    Sub minimodebutton()
        Form2.Show()
        Form1.firstload = True
        If Form2.Visible = True And Form1.RadioButton3.Checked = True Then
            ' Same day-count choice as startbutton, applied to Form2.Label26: 36 pt with Days
            ' Remaining for a later date, and 48 pt hidden for today.
            If Form1.alarmdate > Today Then
                Form2.Label26.Font = New Font("Microsoft Sans Serif", 36, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Form2.Label26.Show()
                Form2.Label5.Text = "Days Remaining:"
                Form2.Label5.Show()
            End If


            If Form1.alarmdate = Today Then
                Form2.Label26.Font = New Font("Microsoft Sans Serif", 48, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Form2.Label26.Hide()
                Form2.Label5.Text = "Seconds:"
                Form2.Label5.Hide()
            End If


            ' Alarm mode hides the hour, minute and second labels and their captions, and shows
            ' Label7 and Label8 holding Form1's clock and status text.
            Form2.Label1.Visible = False
            Form2.Label3.Visible = False
            Form2.Label2.Visible = False
            Form2.Label11.Visible = False
            Form2.Label7.Visible = True
            Form2.Label12.Visible = False
            Form2.Label13.Visible = False
            Form2.Label4.Visible = False

            Form2.Label8.Visible = True
            Form2.Label8.Text = Form1.Label22.Text
            Form2.Label7.Text = Form1.Label19.Text
            Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
        ElseIf Form2.Visible = True Then
            ' Counter modes show the hour, minute and second labels and hide the alarm labels,
            ' including Label26.
            Form2.Label1.Visible = True
            Form2.Label3.Visible = True
            Form2.Label12.Visible = True
            Form2.Label2.Visible = True
            Form2.Label11.Visible = True
            Form2.Label26.Visible = False
            Form2.Label7.Visible = False
            Form2.Label13.Visible = True
            Form2.Label4.Visible = True
            Form2.Label5.Visible = True
            Form2.Label8.Visible = False

            Form2.Label1.Text = Form1.Label1.Text
            Form2.Label2.Text = Form1.Label2.Text
            Form2.Label11.Text = Form1.Label11.Text
            Form2.ProgressBar1.Value = Form1.ProgressBar1.Value
        End If
        Form1.traymin = True
        Form1.Hide()
    End Sub
    Sub minimizetotraybutton()
        'this below code hides both forms for the minimize to system tray button
        Form1.Hide()
        Form2.Hide()
    End Sub
    Sub aboutbutton()
        AboutBox1.Show()
    End Sub

    Sub countup()
        ' These three only select a mode and start nothing. startbutton reads the choice when it
        ' is pressed.
        Form1.RadioButton1.Checked = True
    End Sub
    Sub countdown()
        Form1.RadioButton2.Checked = True
    End Sub
    Sub alarm()
        Form1.RadioButton3.Checked = True
    End Sub

    Sub soundselecter()
        ' Opens a file picker for audio files, starting in the current directory. A cancelled
        ' dialog keeps the previous audiofilename.
        Form1.OpenFileDialog1.InitialDirectory = Environment.CurrentDirectory
        Form1.OpenFileDialog1.Title = "Select Audio File"
        Form1.OpenFileDialog1.Filter = "Audio Files (*.mp3,*.wma,*.wav)|*.mp3;*.wma;*.wav|MP3 Files (*.mp3)|*.mp3|WMA Files (*.wma)|*.wma|WAV Files (*.wav)|*.wav"
        Form1.OpenFileDialog1.FilterIndex = 1
        ' RestoreDirectory makes the dialog put the process's current directory back after it
        ' closes, so the next call still starts from the same Environment.CurrentDirectory.
        Form1.OpenFileDialog1.RestoreDirectory = True
        Form1.OpenFileDialog1.FileName = ""

        If Form1.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Form1.audiofilename = Form1.OpenFileDialog1.FileName
        End If
        ' When the soundselect window is not visible, donemessage's player volume is set to 100.
        ' While it is visible, nothing more happens here.
        If soundselect.Visible = True Then
        Else
            donemessage.AxWindowsMediaPlayer1.settings.volume = 100

        End If
    End Sub
End Module
