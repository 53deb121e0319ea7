' Acts as a small control window for a timer whose state lives on Form1's default instance. Its
' buttons quit through Dialog1, return to Form1, pause or resume Form1's Timer1 and Timer2, hide
' this window, and toggle this window's TopMost. Every handler reads or writes Form1 fields
' directly (paused, running, usekeys, traymin, errorrep, anim, sendtime, stimeleft), so the two
' forms share one state, and Form1.Button6 and Button3 are given matching captions. Five KeyUp
' handlers repeat one keyboard map that calls shared routines such as startbutton and pausebutton,
' so shortcuts work from whichever control has focus.
Option Strict On
Public Class Form2
    ''' <summary>
    ''' Quit prompt: Dialog1 is shown modally, and the handler then reads its DialogResult property,
    ''' which holds the same value ShowDialog returns. OK closes this form and then Form1. Cancel
    ''' hides this form and brings Form1 back with traymin cleared. Any other result leaves both
    ''' windows as they are.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Close()
            Form1.Close()
        ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Me.Hide()
            Form1.Show()
            ' Cleared here as in Button1_Click and the M key path, each of which also returns to
            ' Form1.
            Form1.traymin = False
        End If
    End Sub

    ''' <summary>
    ''' Returns to the full window: clears Form1.traymin first, hides this form, then shows Form1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.traymin = False
        Me.Hide()
        ' Setting TopMost to True around Show pushes Form1 in front of other windows. Setting it
        ' back to False right after keeps it from staying pinned above them.
        Form1.TopMost = True
        Form1.Show()
        Form1.TopMost = False
    End Sub

    ''' <summary>
    ''' Toggles pause on Form1's timers, choosing the branch from Form1.paused. Button3 and
    ''' Form1.Button6 always get the same caption, so either window shows the current state.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Form1.paused = False Then
            ' Pausing stops both timers regardless of errorrep; the resume branches below decide
            ' which timers come back.
            Form1.Timer1.Enabled = False
            Form1.Timer2.Enabled = False
            Label20.Text = "Paused"
            Form1.Button6.Text = "Resume"
            Button3.Text = "Resume"
            Form1.paused = True
        Else
            ' anim is reset to 0 on every resume, before any of the four branches is chosen.
            Form1.anim = 0
            ' errorrep values 1, 2 and 4 each resume in the reduced mode: only Timer1 restarts,
            ' Timer2 stays off, Label20 names the error, and sendtime is left unchanged. Any other
            ' value, such as 0 or 3, falls through to the Else and restarts both timers.
            If Form1.errorrep = 1 Then
                Label20.Text = "Error 1, Running in safe mode"
                Form1.Timer1.Enabled = True
                Form1.Timer2.Enabled = False
                Form1.Button6.Text = "Pause"
                Button3.Text = "Pause"
                Form1.paused = False
            ElseIf Form1.errorrep = 2 Then
                Label20.Text = "Error 2, Running in safe mode"
                Form1.Timer1.Enabled = True
                Form1.Timer2.Enabled = False
                Form1.Button6.Text = "Pause"
                Button3.Text = "Pause"
                Form1.paused = False
            ElseIf Form1.errorrep = 4 Then
                Label20.Text = "Error 4, Running in safe mode"
                Form1.Timer1.Enabled = True
                Form1.Timer2.Enabled = False
                Form1.Button6.Text = "Pause"
                Button3.Text = "Pause"
                Form1.paused = False
            Else
                ' Full resume. Worked example: if stimeleft holds 90 seconds and the user resumes
                ' at time T, sendtime becomes T plus 90 seconds, so the remaining time is carried
                ' over intact.
                Form1.Timer1.Enabled = True
                Form1.Timer2.Enabled = True
                Form1.Button6.Text = "Pause"
                Button3.Text = "Pause"
                Form1.paused = False
                ' The system engine counts from the wall clock, so its end moves on by the time paused.
                Form1.sendtime = Date.Now + Form1.stimeleft
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps this form's TopMost equal to the check box. The two branches cover both states, so the
    ''' window pins or unpins as soon as the box changes.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Me.TopMost = True
        ElseIf CheckBox1.Checked = False Then
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Only hides this form. Form1's visibility and traymin are untouched, so if Form1 is also
    ''' hidden, neither window stays on screen until other code shows one.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts while Button1 has focus. The same map is attached to Button2, Button3,
    ''' Button4 and CheckBox1, so a change to one handler must be copied to the other four to keep
    ''' the keys consistent. Keys act only when Form1.usekeys is True.
    ''' </summary>
    Private Sub kcnormal_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If Form1.usekeys = True Then
            ' While a count is running or paused, only S, H, P, O, R, M, T and C are honoured. U,
            ' D and A, which call countup, countdown and alarm, are accepted only in the Else
            ' branch, when neither flag is set.
            If Form1.running = True Or Form1.paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' P is ignored while Form1.Button6 is disabled, so the key follows the
                    ' availability of the on-screen pause button.
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    ' M switches view. If Form1 is showing, it calls minimodebutton. Otherwise, if
                    ' this form is showing, it returns to Form1 exactly as Button1_Click does. If
                    ' neither form is visible, the key does nothing.
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    ' C asks for confirmation, relabelling Dialog1's message and its Cancel button
                    ' before showing it modally.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' OK quits as Button2's OK path does: this form closes first, then Form1.
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        ' Cancel here only closes the dialog and leaves both windows as they were.
                        ' Button2's Cancel, by contrast, hides this form and shows Form1.
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Mode keys are checked in their own If, ahead of the shared chain below. Because
                ' U, D and A do not appear in that chain, one key press triggers at most one
                ' action.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' From here the chain repeats the running/paused branch above, key for key.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map as kcnormal_Keyup, attached to Button2's KeyUp so shortcuts still work while
    ''' the quit button has focus.
    ''' </summary>
    Private Sub kcclose_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button2.KeyUp
        If Form1.usekeys = True Then
            If Form1.running = True Or Form1.paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' U, D and A reach countup, countdown and alarm only from this branch, when Form1
                ' is neither running nor paused.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map, bound to Button3's KeyUp. P here goes through pausebutton, subject to
    ''' Form1.Button6 being enabled, and does not go through Button3_Click.
    ''' </summary>
    Private Sub kcpause_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button3.KeyUp
        If Form1.usekeys = True Then
            If Form1.running = True Or Form1.paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' A disabled Button6 blocks the key even though Button3 itself has focus.
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map for Button4's KeyUp. Pressing T calls minimizetotraybutton, not Button4_Click,
    ''' which only hides this form.
    ''' </summary>
    Private Sub kctray_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button4.KeyUp
        If Form1.usekeys = True Then
            If Form1.running = True Or Form1.paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    ' M behaves as in kcnormal_Keyup: it calls minimodebutton when Form1 is
                    ' visible, and otherwise takes the Button1_Click return path.
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map for CheckBox1's KeyUp, the last of the five handlers that share it.
    ''' </summary>
    Private Sub kctop_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox1.KeyUp
        If Form1.usekeys = True Then
            If Form1.running = True Or Form1.paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' As in the other handlers, these mode keys act only when neither running nor
                ' paused is set.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Form1.Button6.Enabled = True Then
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()


                ElseIf e.KeyCode = Keys.M Then
                    If Form1.Visible = True Then
                        minimodebutton()
                    ElseIf Me.Visible = True Then
                        Form1.traymin = False
                        Me.Hide()
                        Form1.TopMost = True
                        Form1.Show()
                        Form1.TopMost = False
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                        Form1.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
End Class
