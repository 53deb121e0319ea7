' Adds keyboard shortcuts to the main timer form. When the keyboard option is on, releasing a
' letter key while CheckBox3, one of the three radio buttons, or Button1, Button2 or Button6 has
' focus calls the routine for that action, such as startbutton, pausebutton or minimodebutton.
' CheckBox3 sets the shared usekeys flag and copies it into the kbcontrol user setting, and each
' KeyUp handler checks that flag first. Each handler then branches on running and paused: during
' an active or paused run only S, H, P, O, R, M, T and C act, and when idle U, D and A also choose
' the counting mode. Label25 works as a help link that lists the keys.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read together with running by every KeyUp handler here. When either one is True, the mode
    ''' keys U, D and A are ignored.
    ''' </summary>
    Public paused As Boolean
    ''' <summary>
    ''' Master switch for the shortcuts. In this file only CheckBox3_CheckedChanged sets it, and
    ''' while it is False every KeyUp handler returns without doing anything.
    ''' </summary>
    Public usekeys As Boolean
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can attach its Click, MouseEnter and
    ''' MouseLeave handlers.
    ''' </summary>
    Friend WithEvents Label25 As System.Windows.Forms.Label

    ''' <summary>
    ''' Handles key release on CheckBox3, so the box that turns shortcuts on also accepts them as
    ''' soon as it is ticked. KeyUp fires once on release, so a key held down with autorepeat
    ''' triggers its action only once.
    ''' </summary>
    Private Sub kc_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CheckBox3.KeyUp
        If usekeys = True Then
            ' Or evaluates both flags, and either being True counts as an active run. For example,
            ' running=False with paused=True still takes this branch, so U, D and A do nothing
            ' while paused.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' P is ignored while Button6 is disabled, so the keyboard cannot pause when
                    ' the on-screen pause button is unavailable. Exit Sub leaves the handler at
                    ' once.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' M switches both ways. From the visible main form it calls minimodebutton. If
                    ' this form is hidden and Form2 is showing, it returns to this form instead.
                    ' When neither form is visible, nothing happens.
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        ' traymin is cleared before Form2 is hidden and this form is shown again.
                        traymin = False
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    ' The shared Dialog1 instance is reworded as a quit prompt on each press.
                    ' ShowDialog then blocks until the user picks a button.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()

                    ' Once ShowDialog returns, its DialogResult decides the outcome. OK closes
                    ' this form, Cancel closes the dialog and leaves the current view as it was,
                    ' and any other result does nothing.
                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Idle branch. U, D and A pick the counting mode first. The chain below is tested
                ' separately, so pressing U runs countup() and then matches nothing further down.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' This is the same control-key dispatch as the active branch, so S, H, P, O, R, M,
                ' T and C behave the same whether or not a run is in progress.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the shortcut list as help. This text is the only listing of the key mappings in this
    ''' file, so it must be edited whenever a key is added or changed in the handlers.
    ''' </summary>
    Private Sub Label25_Click(sender As Object, e As System.EventArgs) Handles Label25.Click
        MsgBox("When the 'Use Keyboard Controls' box is checked, you can use the following buttons on the keyboard to control Timer. Timer must be the active window for the keys to work. Note that this setting is persistent." & vbNewLine & "S = Start" & vbNewLine & "H = Stop" & vbNewLine & "P = Pause" & vbNewLine & "O = Options/Settings" & vbNewLine & "R = Reset" & vbNewLine & "M = Mini Mode" & vbNewLine & "T = Minimize To Tray" & vbNewLine & "U = Count Up" & vbNewLine & "D = Count Down" & vbNewLine & "A = Time Of Day Alarm" & vbNewLine & "C = Close")
    End Sub

    ''' <summary>
    ''' Turns the label text blue on hover so it reads like a clickable link.
    ''' </summary>
    Private Sub Label25_Mouseenter(sender As Object, e As System.EventArgs) Handles Label25.MouseEnter
        Label25.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Restores black text and sets the background to WhiteSmoke. MouseEnter changes only the text
    ''' colour, so the background is set only here.
    ''' </summary>
    Private Sub Label25_MouseLeave(sender As Object, e As System.EventArgs) Handles Label25.MouseLeave
        Label25.ForeColor = Color.Black
        Label25.BackColor = Color.WhiteSmoke
    End Sub
    ''' <summary>
    ''' Keeps usekeys and My.Settings.kbcontrol in step with the checkbox. In WinForms,
    ''' CheckedChanged also fires when Checked is changed from code, so loading the setting into the
    ''' box sets usekeys too.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            usekeys = True
            My.Settings.kbcontrol = True
        ElseIf CheckBox3.Checked = False Then
            usekeys = False
            My.Settings.kbcontrol = False
        End If
    End Sub

    ''' <summary>
    ''' Same shortcut dispatch as kc_Keyup, attached to RadioButton1's KeyUp so the keys keep
    ''' working after focus moves onto that radio button.
    ''' </summary>
    Private Sub kccountup_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RadioButton1.KeyUp
        If usekeys = True Then
            ' An active or paused run skips the mode keys. For example, pressing D during a run
            ' falls through every test here and does nothing.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' The disabled state of Button6 blocks the P shortcut here as well.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' Goes to mini mode from the main form, or back from Form2 when that is the
                    ' visible window.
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
                    ' Quit confirmation. Only an OK result closes this form.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' When idle, the mode keys are checked first, then the control keys below in a
                ' separate If chain.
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
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dispatch again, for RadioButton2's KeyUp, so focus on that radio button does not stop
    ''' the shortcuts from working.
    ''' </summary>
    Private Sub kccountdown_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RadioButton2.KeyUp
        If usekeys = True Then
            ' With running or paused set, only the control keys are handled, and U, D and A are
            ' left out.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' Pausing by key follows Button6's enabled state, as in the other handlers.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' Me.Visible is checked before Form2, so the main form wins if both happen to
                    ' be visible.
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
                    ' ShowDialog is modal, so nothing below runs until Dialog1 is dismissed.
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Idle case. For example, pressing A with running and paused both False calls
                ' alarm() and nothing else.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' After the mode keys, the control keys are dispatched exactly as in the active
                ' branch.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch, wired to RadioButton3's KeyUp, so shortcuts still respond while that radio
    ''' button has focus.
    ''' </summary>
    Private Sub kcalarm_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RadioButton3.KeyUp
        If usekeys = True Then
            ' Mode keys are unreachable in this branch, which keeps the counting mode fixed during
            ' an active or paused run.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' If Button6 is disabled, P exits the handler without pausing.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' Calls minimodebutton when this form is visible, otherwise restores it from
                    ' Form2.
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

                    ' OK closes the main form, and Cancel only closes the dialog.
                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' When nothing is running or paused, U, D and A call countup, countdown and alarm.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' Control keys are tested after the mode keys. Since the two sets share no
                ' letters, at most one action runs per key release.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch, wired to Button1's KeyUp, so the shortcuts still work after focus lands on
    ''' that button.
    ''' </summary>
    Private Sub kcstart_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If usekeys = True Then
            ' Either flag True selects the active branch, and both False selects the idle branch
            ' below.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' P respects Button6's enabled state here too, and Exit Sub skips the rest of
                    ' the handler.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' Enters mini mode from this form, or leaves it when Form2 is the form on
                    ' screen.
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
                    ' The dialog's text is set just before showing it, so it always reads as a
                    ' quit prompt when opened by C.
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' Idle only: choose count up, count down or alarm mode by key.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' The control keys follow, handled the same way as during a run.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dispatch, wired to Button2's KeyUp, so pressing a shortcut while that button has focus
    ''' still reaches the timer actions.
    ''' </summary>
    Private Sub kcstop_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Button2.KeyUp
        If usekeys = True Then
            ' During a run or pause, only the control keys apply here.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' A disabled Button6 makes the P key a no-op.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' If the main form is hidden and Form2 is not visible either, M does nothing.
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
                    ' Prompts before quitting, so a stray C press cannot close the timer without
                    ' confirmation.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' The idle path also accepts the mode keys before the shared control-key chain.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' Control keys in the idle path. S, for example, calls startbutton() whether or
                ' not a run is active.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dispatch, wired to Button6's KeyUp, which is the pause button whose enabled state the P
    ''' key checks.
    ''' </summary>
    Private Sub kcpause_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Button6.KeyUp
        If usekeys = True Then
            ' Active or paused runs take this branch and ignore U, D and A.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' Button6's enabled state is read here as well, so P behaves the same in every
                    ' handler.
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' Switches between the main form and Form2 depending on which one is visible.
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
                    ' ShowDialog blocks here, and the DialogResult read afterwards decides whether
                    ' the form closes.
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            Else
                ' When idle, the mode keys come first. For example, pressing D calls countdown()
                ' and then matches nothing in the chain below.
                If e.KeyCode = Keys.U Then
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If

                ' The final control-key chain is the same as in every other handler, so a change
                ' to one key mapping has to be made in all seven handlers and in the Label25 help
                ' text.
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = False Then
                        Exit Sub
                    Else
                        pausebutton()
                    End If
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

                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    ElseIf Dialog1.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                        Dialog1.Close()
                    End If
                End If
            End If
        End If
    End Sub
End Class
