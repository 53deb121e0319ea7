Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    ''' <summary>
    ''' Both warning values are Decimal fields with no initializer, so each holds 0 until some code
    ''' assigns it. Being Public, they can be read or set from outside Form1 as well.
    ''' </summary>
    Public warning As Decimal
    Public warningtime As Decimal
    ''' <summary>
    ''' Starts True. It is Public, so code outside Form1 can read or change it as well as code in
    ''' this class.
    ''' </summary>
    Public first As Boolean = True
    ''' <summary>
    ''' No initializer, so firstload starts False; it is the only Boolean in this region that does
    ''' not start True.
    ''' </summary>
    Public firstload As Boolean
    ''' <summary>
    ''' Starts as an empty String rather than Nothing, so the field already holds a String instance
    ''' once the form is constructed.
    ''' </summary>
    Public audiofilename As String = ""
    ''' <summary>
    ''' No initializer, so calibrated starts at 0 when Form1 is built.
    ''' </summary>
    Public calibrated As Integer
    ''' <summary>
    ''' The three tick fields are Integer, the type GetTickCount returns, so a reading can be stored
    ''' in them without conversion. After the counter wraps, a stored reading can be negative.
    ''' </summary>
    Public starttick As Integer
    Public endtick As Integer
    Public resulttick As Integer
    ''' <summary>
    ''' lastsecond and thissecond are Decimal and both start at 0 until assigned.
    ''' </summary>
    Public lastsecond As Decimal
    Public thissecond As Decimal
    ''' <summary>
    ''' Starts True, like first; firstload is the only Boolean in this region that starts False.
    ''' </summary>
    Public firstmessage As Boolean = True

    ' Milliseconds since the system started, as Windows' GetTickCount gives them.
    Public Function GetTickCount() As Integer
        ' Environment.TickCount is a signed 32-bit count of milliseconds. It climbs to
        ' Int32.MaxValue, 2,147,483,647 ms or about 24.9 days of uptime, then wraps to
        ' Int32.MinValue and keeps climbing. An elapsed time is the difference of two readings:
        ' 1,000 then 4,500 gives 3,500 ms, which is 3.5 seconds.
        Return Environment.TickCount
    End Function
#End Region

#Region "Buttons/Keys"

    ''' <summary>
    ''' Runs when a key is released while Button3 has focus, so a held key acts once rather than
    ''' repeating. Button9, Button4, Button7, Button5, Button10 and Button8 have handlers with this
    ''' same body. The shortcuts therefore work whichever of these buttons has focus, and any change
    ''' to the key map has to be made in all seven.
    ''' </summary>
    Private Sub kcreset_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button3.KeyUp

        ' usekeys is read on every release, so switching it takes effect on the next key with no
        ' rewiring. With usekeys False every release falls through with no call. Button3 still
        ' reacts to Space by itself, as any Button does.
        If usekeys = True Then

            ' Both flags False means the timer is idle. Only in that state are U, D and A looked
            ' at, so the count mode cannot be switched by key while timing or paused. Every other
            ' key behaves the same in both branches.
            If running = True Or paused = True Then
                ' KeyCode is the key without its modifier bits, so S, Shift+S, Ctrl+S and S with
                ' Caps Lock on all match here. The ElseIf tests run top down and stop at the first
                ' match, so one release triggers at most one action in this chain.
                If e.KeyCode = Keys.S Then
                    ' The branch was picked before this call. If startbutton changes running or
                    ' paused, nothing else in this release reacts to the new state.
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' P does nothing while Button6 is disabled, so the key follows the same
                    ' enabled state as the button. The Exit Sub only ends the handler early;
                    ' nothing runs after this chain in either case.
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    ' M switches between this form and Form2. If neither form is visible, the key
                    ' does nothing.
                    If Me.Visible = True Then
                        ' Only taken when this form is visible; the Form2 test below is reached
                        ' only when this form is not.
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        ' traymin is cleared whenever this form is brought back from Form2 by key.
                        traymin = False
                        ' Form2 here is the project's default instance of that form, so the object
                        ' hidden now is the same one the next M press checks. Hide only makes it
                        ' invisible; the form and its controls are not disposed.
                        Form2.Hide()
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    ' The label and Cancel text are set before every showing rather than relying
                    ' on what Dialog1 last displayed.
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    ' A form shown with ShowDialog is hidden rather than disposed when it closes.
                    ' The same Dialog1 instance, with the text set above, is therefore ready for
                    ' the next C press.
                    Dialog1.ShowDialog()
                    ' ShowDialog blocks until Dialog1 closes. OK closes this form; Cancel closes
                    ' Dialog1 and leaves the timer as it was; any other result does nothing.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            Else
                ' This chain only picks a mode. It shares no key with the chain below, so at most
                ' one of the two acts on a single key press, and their order does not matter.
                If e.KeyCode = Keys.U Then
                    ' Reached only when running and paused are both False. For example, with
                    ' paused True a U release goes down the first chain, where no test matches U,
                    ' so the mode stays as it was.
                    countup()
                ElseIf e.KeyCode = Keys.D Then
                    countdown()
                ElseIf e.KeyCode = Keys.A Then
                    alarm()
                End If
                ' Same key map as the running branch above, so start, stop, pause, settings,
                ' reset, mini mode, tray and quit also work while idle.
                If e.KeyCode = Keys.S Then
                    ' While idle, a mode key and S are separate releases. Pressing D then S runs
                    ' countdown on the first release and startbutton on the second.
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    ' In this single-line form, Else If is a second If nested in the Else part.
                    ' The Cancel test is made only when the result is not OK.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button9 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kcoptions_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button9.KeyUp

        ' sender is never read, so the body acts the same whatever control raised the event. Only
        ' the Handles clause ties it to Button9, and a key reaches it only while Button9 has
        ' focus.
        If usekeys = True Then

            ' Or in VB evaluates both operands, unlike OrElse; with two Boolean fields the result
            ' is the same. Example: running False and paused True gives True, so this branch runs
            ' during a pause.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                        ' Show only makes this form visible. Its fields, such as running and
                        ' paused, keep their values across the switch.
                        Me.Show()
                    End If
                ElseIf e.KeyCode = Keys.T Then
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    ' Me.Close raises this form's FormClosing and FormClosed events, so any
                    ' closing logic attached to Form1 runs after an OK here.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            Else
                ' A key outside the map, such as a digit, matches neither this chain nor the one
                ' below. The handler then ends with no call.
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button4 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kcclose_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button4.KeyUp

        ' Bound to Button4 through its Handles clause. When focus is on a control that has none of
        ' these handlers, the letter keys do nothing through this code.
        If usekeys = True Then

            ' Both flags True also counts as active. Only the pair False, False reaches the mode
            ' keys in the Else branch.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    ' R calls resetbutton during a live or paused count. U, D and A, by contrast,
                    ' are ignored in this branch.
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
                    ' While the question is open, the modal dialog takes the input. No other
                    ' shortcut on this form can run until ShowDialog returns.
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button7 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kcminimode_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button7.KeyUp

        If usekeys = True Then

            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    ' Button6.Enabled is read at the moment of release. Whatever last enabled or
                    ' disabled that button therefore also decides whether P pauses.
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    resetbutton()
                ElseIf e.KeyCode = Keys.M Then
                    If Me.Visible = True Then
                        minimodebutton()
                    ElseIf Form2.Visible = True Then
                        ' Cleared first, so traymin is already False by the time this form is
                        ' shown again.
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            Else
                If e.KeyCode = Keys.U Then
                    ' Only this idle branch has a U test. In the branch above, the same key falls
                    ' through every test.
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button5 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kcabout_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button5.KeyUp

        If usekeys = True Then

            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    ' S calls startbutton in both states. This handler does not itself stop a
                    ' start while a count is running.
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    ' H, like S, reaches stopbutton in both states with no extra test here.
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    ' ShowDialog does not return until Dialog1 is closed, so the result test below
                    ' always sees the button the user chose.
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button10 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kcupdate_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button10.KeyUp

        ' Same gate as the other copies: nothing in the body runs while usekeys is False.
        If usekeys = True Then

            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    ' R calls resetbutton even mid-count. Unlike C, this handler asks for no
                    ' confirmation first.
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
                    ' Only OK and Cancel lead to a call. Results such as None or Abort fail both
                    ' tests and leave everything as it was.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
                    End If
                ElseIf e.KeyCode = Keys.O Then
                    settingsbutton()
                ElseIf e.KeyCode = Keys.R Then
                    ' Identical to the running branch's R test, so reset behaves the same whether
                    ' or not a count is live.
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
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same body as kcreset_Keyup, for key releases while Button8 has focus; keep the seven
    ''' handlers in step.
    ''' </summary>
    Private Sub kctray_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button8.KeyUp

        If usekeys = True Then

            ' The state test sits inside the usekeys gate, so running and paused are looked at
            ' only when shortcuts are on.
            If running = True Or paused = True Then
                If e.KeyCode = Keys.S Then
                    startbutton()
                ElseIf e.KeyCode = Keys.H Then
                    stopbutton()
                ElseIf e.KeyCode = Keys.P Then
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    ' T calls minimizetotraybutton in both states. This handler does not itself
                    ' set traymin on T; only the M path back from Form2 clears it.
                    minimizetotraybutton()
                ElseIf e.KeyCode = Keys.C Then
                    Dialog1.Label1.Text = "Did you mean to quit the Timer application?"
                    Dialog1.Cancel_Button.Text = "Return To Normal/Mini Mode"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            Else
                ' Last of the seven copies of the idle mode chain. Adding a new mode key means
                ' adding it here and in the six other handlers.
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
                    If Button6.Enabled = True Then
                        pausebutton()
                    Else
                        Exit Sub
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
                    ' Nothing more runs in this handler after the dialog returns. Whatever
                    ' Me.Close triggers is the final effect of the C key.
                    If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then Me.Close() Else If Dialog1.DialogResult = Windows.Forms.DialogResult.Cancel Then Dialog1.Close()
                End If
            End If

        End If

    End Sub

#End Region

End Class
