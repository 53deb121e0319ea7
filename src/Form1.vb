' Main window of a timer with three modes: RadioButton1 counts up to an end time, RadioButton2
' runs without the end-time option, and RadioButton3 sets an alarm at a 12-hour clock time. Timer1
' drives a run. It hands each tick to softwareengine or kernelengine unless the system engine
' applies; in that case it derives the counted time from sendtime, updates the labels and progress
' bar, and at the end offers a shutdown, shows donemessage and calls stopbutton. Timer2 animates
' the status label, Timer3 counts down a pending shutdown, and Timer4 shows the clock. State is
' shared through public fields such as running, message, errorrep and shutval, and through
' My.Settings. My.Settings also carries a running alarm across a restart: FormClosing saves it,
' and Form1_Load restores it and calls startbutton.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ' Variables used By the Timer
    Public sec As Decimal
    ''' <summary>
    ''' min and hour, with sec, hold the counted time shown in Label1, Label11 and Label2, and are
    ''' compared with the end-time inputs to end the run.
    ''' </summary>
    Public min As Decimal
    ''' <summary>
    ''' True when TextBox1 holds a typed note; at the end it picks between that note and a fixed
    ''' text for donemessage.
    ''' </summary>
    Public message As Boolean
    ''' <summary>
    ''' temp1 to temp7 are scratch values for Timer1_Tick. temp1 first holds the share left and is
    ''' then reused for the minutes label; temp2 and temp6 hold seconds and hours; temp4, temp5 and
    ''' temp7 hold the minute, second and hour inputs; temp3 holds the elapsed share.
    ''' </summary>
    Public temp1 As Decimal
    Public temp2 As Decimal
    Public temp3 As Decimal
    Public temp4 As Decimal
    Public temp5 As Decimal
    Public temp6 As Decimal
    Public temp7 As Decimal
    Public hour As Decimal
    ''' <summary>
    ''' True during a run. While it is set, editing the inputs or the note no longer switches on
    ''' CheckBox1 or message, and closing in alarm mode offers to save the alarm.
    ''' </summary>
    Public running As Boolean
    Public anim As Decimal
    ''' <summary>
    ''' Error code from Timer1_Tick: 1 for an all-zero end time, 4 for a share outside 0 to 100. Any
    ''' value above 0 stops the progress bar from following the elapsed share.
    ''' </summary>
    Public errorrep As Integer
    ''' <summary>
    ''' Picks which window the tray icon brings back: Form2 when True, this form otherwise.
    ''' </summary>
    Public traymin As Boolean
    Public donetimer As Boolean
    ''' <summary>
    ''' shutoff asks for the shutdown prompt when the run ends; forceshutdown picks the variant with
    ''' -f.
    ''' </summary>
    Public shutoff As Boolean
    ''' <summary>
    ''' Seconds left before an unanswered shutdown prompt shuts the machine down; set back to 10
    ''' whenever a prompt ends.
    ''' </summary>
    Public shutval As Integer = 10
    Public forceshutdown As Boolean
    ''' <summary>
    ''' Day of a pending alarm, saved and restored together with the other alarm settings.
    ''' </summary>
    Public alarmdate As Date

    ''' <summary>
    ''' Time left until sendtime, recomputed on each Timer1 tick in the system-engine case.
    ''' </summary>
    Public stimeleft As TimeSpan
    Public sendtime As DateTime

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Created here with New, unlike the other controls, and set up in Form1_Load.
    ''' </summary>
    Friend WithEvents trayicon As New System.Windows.Forms.NotifyIcon
    Friend WithEvents traymenu As System.Windows.Forms.ContextMenu
    Friend WithEvents trayopen As System.Windows.Forms.MenuItem
    Friend WithEvents trayexit As System.Windows.Forms.MenuItem
    Friend WithEvents trayabout As System.Windows.Forms.MenuItem

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The system engine runs only count up to an end time, as startbutton sets it up; every
        ' other mode keeps the software or kernel engine that startbutton set its tick for.
        Dim systemrun As Boolean = My.Settings.systemon And RadioButton1.Checked And CheckBox1.Checked
        If My.Settings.kernelengine = False And systemrun = False Then
            softwareengine()
            Exit Sub
        ElseIf My.Settings.kernelengine = True And systemrun = False Then
            kernelengine()
            Exit Sub
        ElseIf My.Settings.systemon = True Then
            If RadioButton1.Checked = True And CheckBox1.Checked = True Then
                ' Goes negative once sendtime has passed.
                stimeleft = sendtime - Date.Now
                ' The time counted so far is the end time less the time left, to the nearest
                ' second, so the end comes on the last tick before sendtime.
                Dim elapsed As TimeSpan = TimeSpan.FromSeconds((NumericUpDown3.Value * 3600) + (NumericUpDown1.Value * 60) + NumericUpDown2.Value - Math.Round(stimeleft.TotalSeconds))
                sec = elapsed.Seconds
                min = elapsed.Minutes
                ' TotalHours is floored instead of reading Hours, so a 30-hour run compares as 30
                ' against NumericUpDown3 rather than wrapping to 6 after a day.
                hour = Math.Floor(elapsed.TotalHours)
                Label2.Text = sec
                Label1.Text = min
                Label11.Text = hour

                ' Share of the whole run still left, in percent. With an end time of 0:01:30 (90
                ' s) and 30 s left: 30 / 90 * 100 = 33.3.
                temp1 = ((stimeleft.Hours * 3600) + (stimeleft.Minutes * 60) + stimeleft.Seconds) / ((NumericUpDown3.Value * 3600) + (NumericUpDown1.Value * 60) + NumericUpDown2.Value) * 100

                ' Keeps the value within 0 to 100 before assigning it; the Decimal becomes an
                ' Integer on assignment, so 33.3 shows as 33.
                If ((temp1) <= 100) And ((temp1) >= 0) Then

                    ProgressBar1.Value = (temp1)

                End If

                ' Once sendtime has passed, nothing more happens on this tick; the checks and the
                ' end handling run only while time is left.
                If stimeleft <= TimeSpan.Zero Then

                ElseIf stimeleft > TimeSpan.Zero Then
                    If CheckBox1.Checked = True And RadioButton1.Checked = True Then
                        temp1 = Label1.Text
                        temp2 = Label2.Text
                        temp4 = NumericUpDown1.Value
                        temp5 = NumericUpDown2.Value
                        temp6 = Label11.Text
                        temp7 = NumericUpDown3.Value

                        ' An all-zero end time would divide by zero in temp3's formula, so it is
                        ' refused. The end-time option is switched off, Timer2's animation stops,
                        ' and errorrep = 1 keeps the bar from being set again. Timer1 is off while
                        ' the MsgBox is open, so no further tick fires meanwhile.
                        If temp4 = 0 And temp5 = 0 And temp7 = 0 And CheckBox1.Checked = True Then

                            Timer1.Enabled = False
                            errorrep = 1
                            MsgBox("You Cannot End The Timer At Zero!" & vbNewLine & vbNewLine & "Error Code 1")
                            CheckBox1.Checked = False
                            Timer1.Enabled = True
                            ProgressBar1.Value = 0
                            Timer2.Enabled = False
                            Label20.Text = "Error 1, Running in safe mode"
                        Else
                            ' Elapsed share in percent, read back from the labels. Continuing the
                            ' 90 s example, the labels show 0 h 1 min 0 s: (0 + 60 + 0) / 90 * 100
                            ' = 66.7. In the error-1 case temp3 keeps its value from an earlier
                            ' tick.
                            temp3 = ((temp6 * 3600) + (temp1 * 60) + (temp2)) / ((temp7 * 3600) + (temp4 * 60) + (temp5)) * 100

                        End If

                        ' A share outside 0 to 100 means the labels and the inputs disagree. For
                        ' example, if the end is changed to 0:00:30 after 60 s were counted, the
                        ' share is 200 %. The run then goes on without the end-time option, with
                        ' errorrep = 4.
                        If temp3 > 100 Or temp3 < 0 Then

                            Timer1.Enabled = False
                            errorrep = 4
                            MsgBox("There has been an error. You most likely changed the end time while the timer was running. The timer will continue, but with the end time feature diabled." & vbNewLine & vbNewLine & "Error Code 4")
                            CheckBox1.Checked = False
                            Timer2.Enabled = False
                            Label20.Text = "Error 4, Running in safe mode"
                            Timer1.Enabled = True
                        ElseIf errorrep <= 0 Then
                            ProgressBar1.Value = temp3
                        End If

                        ' The run ends when the sec, min and hour fields equal the three end-time
                        ' inputs.
                        If sec = NumericUpDown2.Value And min = NumericUpDown1.Value And hour = NumericUpDown3.Value Then

                            ' When message is True, the typed note goes to donemessage; the Else
                            ' branch runs the same ending with a fixed text.
                            If message = True Then
                                ' Both timers stop first, so no later tick repeats this ending
                                ' while the dialogs below are open.
                                Timer1.Enabled = False
                                Timer2.Enabled = False
                                donetimer = True
                                ' donetimer was just set, so this tests only shutoff.
                                If donetimer = True And shutoff = True Then
                                    ' Timer3 starts before the modal Dialog3, so its countdown
                                    ' from shutval keeps running and updating the dialog; reaching
                                    ' 0 shuts down without an answer. Every way out stops Timer3
                                    ' and resets shutval to 10 for the next prompt.
                                    Timer3.Enabled = True
                                    Timer3.Interval = 1000
                                    Dialog3.ShowDialog()
                                    If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                                        If forceshutdown = True Then
                                            Timer3.Enabled = False
                                            shutval = 10
                                            ' shutdown -s shuts the machine down, -f forces open
                                            ' programs to close, -t 10 waits 10 seconds, and -c
                                            ' sets the comment shown.
                                            System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c """ & "Timer Scheduled Forced Shutdown" & """")
                                            Me.Close()
                                        ElseIf forceshutdown = False Then
                                            Timer3.Enabled = False
                                            shutval = 10
                                            ' Unforced form: there is no -f, and no -t value is
                                            ' passed.
                                            System.Diagnostics.Process.Start("shutdown", "-s -c """ & "Timer Scheduled Shutdown" & """")
                                            Me.Close()
                                        End If
                                    Else
                                        Timer3.Enabled = False
                                        shutval = 10
                                        MsgBox("The Shutdown Was Aborted")
                                    End If
                                End If

                                ' Returns to the idle setup: the inputs and mode choices are
                                ' re-enabled, the counters and labels are zeroed, and the status
                                ' is shown on both this form and Form2. stopbutton is called last,
                                ' after this state is reset.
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
                                Call stopbutton()
                            Else
                                ' Same ending as the branch above; only the text given to
                                ' donemessage differs.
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
                                            System.Diagnostics.Process.Start("shutdown", " -f -s -t 10 -c """ & "Timer Scheduled Forced Shutdown" & """")
                                            Me.Close()
                                        ElseIf forceshutdown = False Then
                                            Timer3.Enabled = False
                                            shutval = 10
                                            System.Diagnostics.Process.Start("shutdown", "-s -c """ & "Timer Scheduled Shutdown" & """")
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
                                Call stopbutton()
                            End If

                        End If
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call startbutton()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call stopbutton()
    End Sub


    ''' <summary>
    ''' Clears the placeholder prompt on click so the user types into an empty box; typed text is
    ''' left alone.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If TextBox1.Text = "Type Text Here" & vbNewLine & "To Have It Appear When The Timer Ends" & vbNewLine & vbNewLine & "Click Anywhere To Enter Text" Then
            TextBox1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box empty puts the prompt back and turns off the note, so empty text is never
    ''' marked for display. Setting the prompt raises TextChanged, which ignores it.
    ''' </summary>
    Private Sub TextBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.MouseLeave
        If TextBox1.Text = "" Then
            TextBox1.Text = "Type Text Here" & vbNewLine & "To Have It Appear When The Timer Ends" & vbNewLine & vbNewLine & "Click Anywhere To Enter Text"
            CheckBox1.Checked = False
            message = False
        End If
    End Sub

    ''' <summary>
    ''' Typed text switches on message and CheckBox1, but only while no run is going, so edits
    ''' during a run leave the end options unchanged. Both the prompt and empty text are skipped.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If running = False Then
            If Not TextBox1.Text = "Type Text Here" & vbNewLine & "To Have It Appear When The Timer Ends" & vbNewLine & vbNewLine & "Click Anywhere To Enter Text" Then
                If Not TextBox1.Text = "" Then
                    message = True
                    CheckBox1.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Resets the Timer
        Call resetbutton()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Quits The Timer and closes the form
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Shows The About Box
        Call aboutbutton()
    End Sub

    ''' <summary>
    ''' Runs for every uncheck, including those made by code in Timer1_Tick and the mode handlers.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = False Then
            ProgressBar1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Only a running alarm (RadioButton3) is offered for saving. On OK, its minute, hour, AM/PM,
    ''' note and day go to My.Settings with redundant = True, which Form1_Load checks on the next
    ''' start.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If RadioButton3.Checked = True And running = True Then

            redundancymessage.ShowDialog()

            If redundancymessage.DialogResult = Windows.Forms.DialogResult.OK Then
                My.Settings.redmin = NumericUpDown1.Value
                My.Settings.redhour = NumericUpDown3.Value
                My.Settings.redampm = ComboBox1.Text
                My.Settings.redmessage = TextBox1.Text
                My.Settings.redday = alarmdate
                My.Settings.redundant = True
            End If
        End If
    End Sub

    Private Sub Form1_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        helpform.Show()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Mono makes no help request from F1, so the key itself raises one (KeyPreview is on).
        If e.KeyCode = Keys.F1 Then
            ' Handled keeps the focused control from also acting on F1; the raised event reaches
            ' Form1_HelpRequested, which shows helpform.
            e.Handled = True
            OnHelpRequested(New HelpEventArgs(MousePosition))
        End If
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts as today; a saved alarm below replaces it.
        alarmdate = Today
        ' The saved colour is applied to Form2 and Form3 as well.
        BackColor = My.Settings.backcolour
        Form2.BackColor = My.Settings.backcolour
        Form3.BackColor = My.Settings.backcolour

        ' Checking RadioButton1 runs its handler, which sets up the end-time mode with zeroed
        ' inputs and CheckBox1 off.
        RadioButton1.Checked = True

        ' Adding trayicon to components ties it to the form's component container.
        Me.components.Add(trayicon)
        traymenu = New ContextMenu()
        trayicon.Icon = My.Resources.timernew6
        trayicon.Text = "Timer"
        trayicon.Visible = True
        ' The menu shows View, About and Exit, in that order; their texts are set below.
        traymenu.MenuItems.AddRange(New MenuItem() {trayopen, _
        trayabout, trayexit})
        trayicon.ContextMenu = traymenu

        trayopen.Text = "View"
        trayabout.Text = "About"
        trayexit.Text = "Exit"



        ' Shows the clock at once; Timer4 then refreshes it each second.
        Label24.Text = TimeOfDay
        Timer4.Enabled = True
        Timer4.Interval = 1000

        ' Pause (Button6) and stop (Button2) stay disabled until a run starts.
        Button6.Enabled = False
        Button2.Enabled = False


        Form2.Button3.Enabled = False

        If My.Settings.kbcontrol = True Then
            CheckBox3.Checked = True

        End If
        ' welcome is modal, so the rest of Load waits until it closes.
        If My.Settings.firstrun = True Then
            welcome.ShowDialog()
        End If

        ' Restores an alarm saved by Form1_FormClosing. Checking RadioButton3 first runs its
        ' handler, which suggests a time and sets the hour range to 1 to 12. The saved values must
        ' follow it to overwrite the suggestion, and the saved hour must fit that range.
        ' startbutton then resumes the alarm.
        If My.Settings.redundant = True Then
            RadioButton3.Checked = True
            NumericUpDown1.Value = My.Settings.redmin
            NumericUpDown3.Value = My.Settings.redhour
            ComboBox1.Text = My.Settings.redampm
            TextBox1.Text = My.Settings.redmessage
            alarmdate = My.Settings.redday
            startbutton()


        End If


        ' Both titles carry the version text from AboutBox1.
        Me.Text = "Timer" & " " & "[" & AboutBox1.LabelVersion.Text & "]"
        Form2.Text = "Timer" & " " & "[" & AboutBox1.LabelVersion.Text & "]" & " " & "[Mini Mode]"

    End Sub

    ''' <summary>
    ''' Sets up the mode without the end-time option: the counter labels and seconds input are
    ''' shown, and the AM/PM box and CheckBox1 are hidden. This handler and RadioButton1's do not
    ''' test Checked, so they also run when their button is unchecked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ComboBox1.Visible = False
        Label13.Visible = True
        Label4.Visible = True
        Label5.Visible = True

        Label11.Visible = True

        Label12.Visible = True
        Label1.Visible = True
        Label3.Visible = True
        Label2.Visible = True
        Label19.Visible = False

        NumericUpDown2.Visible = True
        CheckBox1.Visible = False
        Label16.Text = "Sec.:"
        Form2.Button3.Enabled = False
        ' The hour range is widened back from the alarm's 1 to 12 before Value is set to 0; with
        ' Minimum still 1, assigning 0 would throw.
        NumericUpDown3.Maximum = 99
        NumericUpDown3.Minimum = 0

        ' Any input that changes here raises its ValueChanged handler, which checks CheckBox1
        ' while not running, so CheckBox1 may end up checked though hidden.
        NumericUpDown1.Value = 0
        NumericUpDown3.Value = 0
        NumericUpDown2.Value = 0
        Label5.Text = "Seconds:"
        Button11.Enabled = False
        Label5.Left = 289


    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2_CheckedChanged, but CheckBox1 stays visible for the end-time
    ''' option.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ComboBox1.Visible = False
        Label13.Visible = True
        Label4.Visible = True
        Label5.Visible = True

        Label11.Visible = True

        Label12.Visible = True
        Label1.Visible = True
        Label3.Visible = True
        Label2.Visible = True
        Label19.Visible = False

        CheckBox1.Visible = True
        Label16.Text = "Sec.:"
        NumericUpDown2.Visible = True
        Form2.Button3.Enabled = False
        ' As in RadioButton2_CheckedChanged, the range is reset before Value = 0 so that 0 is
        ' allowed.
        NumericUpDown3.Maximum = 99
        NumericUpDown3.Minimum = 0

        NumericUpDown1.Value = 0
        NumericUpDown3.Value = 0
        NumericUpDown2.Value = 0
        Label5.Text = "Seconds:"
        Button11.Enabled = False
        Label5.Left = 289
        ' Unchecked last, after the zeroed inputs have triggered their ValueChanged handlers. A
        ' new run therefore starts without the end-time option until an input is edited or a note
        ' is typed.
        CheckBox1.Checked = False

    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call pausebutton()
    End Sub
    ''' <summary>
    ''' While idle, editing any end-time input switches on the end-time option; during a run, edits
    ''' leave it as it is.
    ''' </summary>
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        If running = False Then
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the minute input.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If running = False Then
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the seconds input.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        If running = False Then
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Moves a &gt;&gt;&gt;&gt; marker across the status label, one step per tick. anim runs 1 to
    ''' 38; on the 39th tick no case matches, so the empty text stays for a second tick before anim
    ''' is reset to 0, giving a 39-tick cycle.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        anim = anim + 1

        If anim = 1 Then

            Label20.Text = ">"
        ElseIf anim = 2 Then
            Label20.Text = ">>"
        ElseIf anim = 3 Then
            Label20.Text = ">>>"
        ElseIf anim = 4 Then
            Label20.Text = ">>>>"
        ElseIf anim = 5 Then
            Label20.Text = "   >>>>"
        ElseIf anim = 6 Then
            Label20.Text = "      >>>>"
        ElseIf anim = 7 Then
            Label20.Text = "         >>>>"
        ElseIf anim = 8 Then
            Label20.Text = "            >>>>"
        ElseIf anim = 9 Then
            Label20.Text = "               >>>>"
        ElseIf anim = 10 Then
            Label20.Text = "                  >>>>"
        ElseIf anim = 11 Then
            Label20.Text = "                     >>>>"
        ElseIf anim = 12 Then
            Label20.Text = "                        >>>>"
        ElseIf anim = 13 Then
            Label20.Text = "                           >>>>"
        ElseIf anim = 14 Then
            Label20.Text = "                              >>>>"
        ElseIf anim = 15 Then
            Label20.Text = "                                 >>>>"
        ElseIf anim = 16 Then
            Label20.Text = "                                    >>>>"
        ElseIf anim = 17 Then
            Label20.Text = "                                       >>>>"
        ElseIf anim = 18 Then
            Label20.Text = "                                          >>>>"
        ElseIf anim = 19 Then
            Label20.Text = "                                             >>>>"
        ElseIf anim = 20 Then
            Label20.Text = "                                                >>>>"
        ElseIf anim = 21 Then
            Label20.Text = "                                                   >>>>"
        ElseIf anim = 22 Then
            Label20.Text = "                                                      >>>>"
        ElseIf anim = 23 Then
            Label20.Text = "                                                         >>>>"
        ElseIf anim = 24 Then
            Label20.Text = "                                                            >>>>"
        ElseIf anim = 25 Then
            Label20.Text = "                                                               >>>>"
        ElseIf anim = 26 Then
            Label20.Text = "                                                                  >>>>"
        ElseIf anim = 27 Then
            Label20.Text = "                                                                     >>>>"
        ElseIf anim = 28 Then
            Label20.Text = "                                                                        >>>>"
        ElseIf anim = 29 Then
            Label20.Text = "                                                                           >>>>"
        ElseIf anim = 30 Then
            Label20.Text = "                                                                              >>>>"
        ElseIf anim = 31 Then
            Label20.Text = "                                                                                 >>>>"
        ElseIf anim = 32 Then
            Label20.Text = "                                                                                    >>>>"
        ElseIf anim = 33 Then
            Label20.Text = "                                                                                       >>>>"
        ElseIf anim = 34 Then
            Label20.Text = "                                                                                          >>>>"
        ElseIf anim = 35 Then
            Label20.Text = "                                                                                           >>>"
        ElseIf anim = 36 Then
            Label20.Text = "                                                                                            >>"
        ElseIf anim = 37 Then
            Label20.Text = "                                                                                             >"
        ElseIf anim = 38 Then
            Label20.Text = ""
        End If
        If anim > 38 Then
            anim = 0
        End If

        ' Mirrors the animation to Form2 only while it is shown.
        If Form2.Visible = True Then
            Form2.Label20.Text = Label20.Text
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The Timer goes into mini mode
        Call minimodebutton()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Keeps the window above other windows while CheckBox2 is checked.
        If CheckBox2.Checked = True Then
            Me.TopMost = True
        ElseIf CheckBox2.Checked = False Then
            Me.TopMost = False
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Minimizes the Timer to the system tray
        Call minimizetotraybutton()

    End Sub

    Private Sub trayicon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trayicon.DoubleClick
        ' traymin decides whether a double-click brings back Form2 (mini mode) or this form.
        If traymin = True Then
            Form2.Show()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub trayopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayopen.Click
        If traymin = True Then
            Form2.Show()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub trayabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayabout.Click
        AboutBox1.Show()
    End Sub

    Private Sub trayexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayexit.Click

        ' Dialog1 is shared with mini mode. Its wording is switched to the tray question here and
        ' set back to the mini-mode wording afterwards, whichever answer was given.
        Dialog1.Label1.Text = "Did you mean to quit the Timer application," & vbNewLine & "or exit tray mode and return to normal/mini mode?"
        Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
        Dialog1.ShowDialog()
        ' OK quits the application; Cancel brings back the window that traymin points to.
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Close()

        ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
            If traymin = True Then
                Form2.Show()
            Else
                Me.Show()
            End If
        End If
        Dialog1.Label1.Text = "Did you mean to quit the Timer application," & vbNewLine & "or exit mini mode and return to normal mode?"
        Dialog1.Cancel_Button.Text = "Return To Normal Mode"
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Only the checking side acts here; when RadioButton3 is unchecked, the newly checked
        ' mode's handler restores the layout and ranges.
        If RadioButton3.Checked = True Then
            Button11.Enabled = True
            NumericUpDown2.Visible = False
            ComboBox1.Visible = True
            Label16.Text = "AM/PM"
            Label13.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Label11.Visible = False
            Label12.Visible = False
            Label1.Visible = False
            Label3.Visible = False
            Label2.Visible = False
            Label19.Visible = True
            CheckBox1.Visible = False
            ' Alarm hours use 1 to 12; a current value outside that range is pulled into it by
            ' NumericUpDown.
            NumericUpDown3.Maximum = 12
            NumericUpDown3.Minimum = 1
            Form2.Button3.Enabled = False

            ' Suggests an alarm one minute after the current time. At :59 the minute rolls over to
            ' 0 and the hour to the next.
            Dim suggested As Date = TimeOfDay.AddMinutes(1)
            NumericUpDown1.Value = suggested.Minute

            ' Converts the suggested hour from the 24-hour clock to 12-hour. Hour 0 becomes 12 AM,
            ' 1-11 stay as they are with AM, 12 is PM, and 14 becomes 2 with PM.
            If suggested.Hour <= 12 Then
                If suggested.Hour = 0 Then
                    NumericUpDown3.Value = 12
                Else
                    NumericUpDown3.Value = suggested.Hour
                End If
                ComboBox1.Text = If(suggested.Hour = 12, "PM", "AM")
            End If
            ' Hours 13 to 23 drop by 12 and are always PM.
            If suggested.Hour > 12 Then
                NumericUpDown3.Value = suggested.Hour - 12
                ComboBox1.Text = "PM"
            End If
        End If

    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Call settingsbutton()


    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Counts down once per second while Dialog3 waits for an answer, showing the seconds left
        ' in Dialog3.Label4. At 0 it starts an unforced shutdown with a 10-second delay and closes
        ' the form.
        shutval = shutval - 1
        Dialog3.Label4.Text = shutval
        If shutval = 0 Then
            Timer3.Enabled = False
            System.Diagnostics.Process.Start("shutdown", "-s -t 10")
            Me.Close()
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Refreshes the clock label every second.
        Label24.Text = TimeOfDay
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Shows the update page in webupdateform4 and tells the user the running version, read
        ' from AboutBox1.
        webupdateform4.Show()
        webupdateform4.WebBrowser1.Navigate("http://timer-updates.example/timer-updates-1")
        MsgBox("Check this page for a more up-to-date version of Timer. The version that you are currently running is" & " " & AboutBox1.LabelVersion.Text & "." & vbNewLine & "Download and install the new version by clicking the download link, and clicking run." & vbNewLine & "Close Timer once the Update Wizard starts.")
    End Sub
End Class
