' Runs the timer that has an end time set, when RadioButton1 and CheckBox1 are both checked.
' systemengine turns the hour, minute and second spinners into a target instant. It reads back the
' remaining time that stimer_Tick writes into Label11, Label1 and Label2, and shows it as a
' percentage on ProgressBar1. When the sec, min and hour fields equal the spinners, it stops
' Timer1 and Timer2, may offer a shutdown through Dialog3, shows donemessage and zeroes the
' controls. State moves through shared form fields such as temp1 to temp7, sendtime and errorrep,
' and through the label texts, which systemengine converts to numbers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the Button14 handler just before soundselecter runs.
    ''' </summary>
    Public quickselect As Boolean

    Public Sub systemengine()
        If RadioButton1.Checked = True And CheckBox1.Checked = True Then 'watch for time stamping when converting from idle to active
            ' Target length in seconds: spinner 3 holds hours, spinner 1 minutes and spinner 2
            ' seconds, so 1 h 2 m 5 s gives 5 + 3600 + 120 = 3725.
            temp1 = NumericUpDown2.Value + (NumericUpDown3.Value * 60) * 60 + NumericUpDown1.Value * 60
            ' sendtime is the instant stimer_Tick counts down to, and it is rebuilt from the
            ' current clock on each call of systemengine.
            sendtime = Date.Now.AddSeconds(temp1)

            'sends time until done, writes it to temp1
            If CheckBox1.Checked = True Then
                ' temp1 is reused here and now holds the minutes label rather than the total
                ' above; the label texts are implicitly converted to numbers, so they must hold
                ' digits.
                temp1 = Label1.Text
                temp2 = Label2.Text
                temp4 = NumericUpDown1.Value
                temp5 = NumericUpDown2.Value
                temp6 = Label11.Text
                temp7 = NumericUpDown3.Value
                'gets values, sends them to stimer to give a time left reading in stimer.tick

                'sets values to proper variables, writes errors if endtime = 0
                If temp4 = 0 And temp5 = 0 And temp7 = 0 And CheckBox1.Checked Then
                    ' A zero target would make the divisor below zero, so the end-time feature is
                    ' switched off instead; temp3 then keeps whatever value it held before this
                    ' call.
                    Timer1.Enabled = False
                    errorrep = 1
                    MsgBox("You Cannot End The Timer At Zero!" & vbCrLf & vbCrLf & "Error Code 1")
                    CheckBox1.Checked = False
                    Timer1.Enabled = True
                    ProgressBar1.Value = 0
                    Timer2.Enabled = False
                    Label20.Text = "Error 1, Running in safe mode"
                    'disallow user to have end time of zero.
                Else
                    ' Remaining seconds from the labels divided by target seconds, as a
                    ' percentage: a target of 0:01:30 is 90 s, and labels showing 0:00:45 give 45
                    ' / 90 * 100 = 50.
                    temp3 = ((temp6 * 3600) + (temp1 * 60) + temp2) / ((temp7 * 3600) + (temp4 * 60) + temp5) * 100
                End If
                'Big conversion equations, doesnt use VB.NET Hour function because it
                'only reads clock time, instead of what user wants.

                If temp3 > 100 Or temp3 < 0 Then
                    ' Any result outside 0 to 100 is not written to ProgressBar1; the end-time
                    ' feature is turned off and error 4 is recorded instead.
                    Timer1.Enabled = False
                    errorrep = 4
                    MsgBox("There has been an error. You most likely changed the end time while the timer was running. The timer will continue, but with the end time feature diabled." & vbCrLf & vbCrLf & "Error Code 4")
                    CheckBox1.Checked = False
                    Timer2.Enabled = False
                    Label20.Text = "Error 4, Running in safe mode"
                    Timer1.Enabled = True
                ElseIf errorrep <= 0 Then

                    ' The bar is updated only while errorrep is zero or below, so after error 1 or
                    ' 4 it stays frozen. The Double result is implicitly converted to an integer
                    ' here.
                    ProgressBar1.Value = temp3
                End If
                'makes sure result is under 100% and above 0%

                If sec = NumericUpDown2.Value And min = NumericUpDown1.Value And hour = NumericUpDown3.Value Then
                    ' message only chooses between the user's TextBox1 text and a fixed default;
                    ' the two branches otherwise repeat the same stop, shutdown and reset steps.
                    If message = True Then
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        donetimer = True
                        ' donetimer was just set True, so shutoff alone decides whether the
                        ' shutdown dialog appears.
                        If donetimer = True And shutoff = True Then
                            Timer3.Enabled = True
                            Timer3.Interval = 1000

                            ' ShowDialog blocks here until the user answers, while Timer3 ticks
                            ' each second; every outcome below disables Timer3 and sets shutval to
                            ' 10.
                            Dialog3.ShowDialog()
                            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                If forceshutdown = True Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    ' -f forces applications closed, -t 10 waits ten seconds and
                                    ' -c sets the comment shown; the form then closes. The
                                    ' non-forced call below passes no -t, so the default delay
                                    ' applies.
                                    Process.Start("shutdown", (" -f -s -t 10 -c " & Chr(34) & "Timer Scheduled Forced Shutdown" & Chr(34)))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", ("-s -c " & Chr(34) & "Timer Scheduled Shutdown" & Chr(34)))
                                    Me.Close()
                                End If
                            Else
                                ' On cancel the form stays open and carries on into the finished
                                ' message and reset below.
                                Timer3.Enabled = False
                                shutval = 10
                                MsgBox("The Shutdown Was Aborted")
                            End If
                        End If
                        ' This runs after the shutdown dialog whatever the user answered, even
                        ' after Me.Close has been called above.
                        donemessage.TextBox1.Text = TextBox1.Text
                        donemessage.Show()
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
                        min = 0
                        hour = 0
                        sec = 0
                        Label1.Text = "0"
                        Label2.Text = "0"
                        Label11.Text = "0"
                        ProgressBar1.Value = 0
                        Label20.Text = "Not Running"
                        Form2.Label20.Text = "Not Running"
                        ' stopbutton is called last, after the fields, labels and progress bar
                        ' have been zeroed.
                        stopbutton()
                        'enables items, sets all values to zero, and if message checked, sends message.
                    Else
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
                                    Process.Start("shutdown", (" -f -s -t 10 -c " & Chr(34) & "Timer Scheduled Forced Shutdown" & Chr(34)))
                                    Me.Close()
                                ElseIf forceshutdown = False Then
                                    Timer3.Enabled = False
                                    shutval = 10
                                    Process.Start("shutdown", ("-s -c " & Chr(34) & "Timer Scheduled Shutdown" & Chr(34)))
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
        End If
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        soundselect.Show()
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        quickselect = True
        soundselecter()
        soundselect.RadioButton2.Checked = True

    End Sub
    Private Sub stimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stimer.Tick
        ' Time left until sendtime; once that instant has passed, the components become negative.
        stimeleft = sendtime - Date.Now
        Label1.Text = stimeleft.Minutes
        Label2.Text = stimeleft.Seconds
        ' Hours is only the hours component of the TimeSpan, so whole days beyond 24 hours are
        ' left out of the labels.
        Label11.Text = stimeleft.Hours
        'this tick sends in time remaining to systemengine.
    End Sub
End Class
