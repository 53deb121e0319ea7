' Maps single-letter key presses to the timer's actions and lets the user pick an alarm date from
' a pop-up calendar. Every KeyUp handler here runs the same two-level map, and the whole map is
' switched on or off by usekeys. While running or paused, only the control keys S, H, P, O, R, M,
' T and C act; when idle, U, D and A are accepted as well. The handlers share form-level state
' with the rest of Form1 (usekeys, running, paused, traymin, alarmdate) and drive Form2 and
' Dialog1 directly. Button11 shows MonthCalendar1, a selection is copied into alarmdate and raised
' to today if it is earlier, and the calendar hides when the mouse leaves it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on MonthCalendar1_DateSelected and
    ''' MonthCalendar1_MouseLeave can bind to its events.
    ''' </summary>
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar

    ''' <summary>
    ''' Keyboard shortcut handler on CheckBox2's KeyUp. It does nothing unless usekeys is True. The
    ''' same key map is wired to CheckBox1, so shortcuts work whichever of these has focus; the
    ''' radio buttons' KeyUp is handled in Form1.KeyboardControls.vb. A change to the map has to be
    ''' made in all the handlers.
    ''' </summary>
    Private Sub kctop_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox2.KeyUp
        ' With usekeys False the handler ignores every key, so the shortcuts can be switched off
        ' without unhooking the event.
        If usekeys = True Then
            ' Or evaluates both flags, and either one being True selects the in-progress map. That
            ' map leaves out U, D and A, so no countup, countdown or alarm call can happen while
            ' running or paused.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' P is ignored while Button6 is disabled, so the shortcut reaches pausebutton
                    ' only when Button6 itself could be clicked.
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' M acts as a toggle. From this form it calls minimodebutton, and when this
                    ' form is hidden but Form2 is showing it swaps back. If neither form is
                    ' visible, M does nothing.
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        ' traymin is set False only on this swap-back path; the minimodebutton
                        ' path leaves it unchanged.
                        traymin = False
                        ' Form2 is hidden before this form is shown, so the two forms are never on
                        ' screen together during the swap.
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    ' Dialog1 is shared, so its label and Cancel text are rewritten on every C
                    ' press. Without this, whatever text another caller last left on it would show
                    ' here.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    ' ShowDialog blocks until Dialog1 closes, so DialogResult is read only after
                    ' the user has answered.
                    Dialog1.ShowDialog()
                    ' OK closes this form even when it is hidden and Form2 is showing. Cancel only
                    ' closes Dialog1, and any other result leaves everything as it was.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' The idle map uses two separate If chains. This first one picks countup,
                ' countdown or alarm, and the next one handles the control keys.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If
                ' This is a new If rather than an ElseIf, so every key is tested again here.
                ' Because U, D and A never appear below, one key still triggers at most one
                ' action. For example, S when idle misses the first chain and calls startbutton
                ' here.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' The Button6 gate applies when idle too, so P does nothing whenever Button6
                    ' is disabled, whatever the timer state.
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map as kctop_Keyup. It handles no event: RadioButton3's KeyUp is handled by kcalarm_Keyup.
    ''' </summary>
    Private Sub kchour_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' With no Handles clause, this runs only if it is attached with AddHandler or called
        ' directly. When it does run, usekeys gates it exactly as in kctop_Keyup.
        If usekeys = True Then
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Tracing D while idle: this chain calls countdown, then the second chain finds no
                ' match. No start happens until S is pressed separately.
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
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map as kctop_Keyup. It handles no event: RadioButton1's KeyUp is handled by kccountup_Keyup.
    ''' </summary>
    Private Sub kcmin_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If usekeys = True Then
            ' paused being True is enough to take this branch even when running is False, and U, D
            ' and A are then ignored.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Tracing U while idle: countup is called here and nothing else, since U is absent
                ' from the control chain that follows.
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
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key map as kctop_Keyup. It handles no event: RadioButton2's KeyUp is handled by kccountdown_Keyup.
    ''' </summary>
    Private Sub kcsec_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If usekeys = True Then
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' If this form and Form2 are both visible, minimodebutton runs instead of the
                    ' swap back, because Me.Visible is tested first.
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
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
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    ' As in the other handlers, the prompt text is reset before each showing, and
                    ' only an OK answer closes this form.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles CheckBox1.KeyUp. Keys outside the map, such as Enter or digits, fall through every
    ''' branch with no effect. e.Handled is never set, so the key's normal processing is left as it
    ''' is.
    ''' </summary>
    Private Sub kcend_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox1.KeyUp
        If usekeys = True Then
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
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
                ' Idle control keys are checked here after the U/D/A chain. Pressing R calls
                ' resetbutton even when the timer has not been started.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then pausebutton()
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The calendar opens only while running is False; a click during a run is ignored, so
    ''' alarmdate cannot be changed through this path mid-run.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If running = False Then MonthCalendar1.Show()
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' SelectionEnd is the last day of the selected range, so a range keeps its end date.
        ' Its Date drops any time of day, so alarmdate holds midnight and compares cleanly with
        ' Today.
        alarmdate = MonthCalendar1.SelectionEnd.Date
        ' Only dates strictly before today are rejected. Picking today keeps today; picking
        ' yesterday shows the message and sets alarmdate to Today.
        If alarmdate < Today Then
            MsgBox("The Date you selected was in the past. You must select a date in the future. The date has been reset to today.")
            ' Only alarmdate is reset here; MonthCalendar1's own selection is not changed. A later
            ' selection goes through this check again.
            alarmdate = Today
        End If
    End Sub
    ''' <summary>
    ''' Moving the pointer off the calendar is what hides it. Hiding does not touch alarmdate, so a
    ''' date already chosen is kept.
    ''' </summary>
    Private Sub MonthCalendar1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthCalendar1.MouseLeave
        MonthCalendar1.Hide()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' 0 must lie between NumericUpDown1's Minimum and Maximum, or the Value setter throws
        ' ArgumentOutOfRangeException. ValueChanged fires only if the value was not already 0.
        NumericUpDown1.Value = 0
    End Sub
End Class
