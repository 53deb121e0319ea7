<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class helpform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "Timer Help" & vbCrLf & vbCrLf & _
            "Modes" & vbCrLf & _
            "Count Up counts hours, minutes and seconds from zero. Tick 'Count Up To This End Time' and set the hours, minutes and seconds to end at that time; the progress bar rises to it." & vbCrLf & _
            "Count Down counts down from the hours, minutes and seconds you set and ends at 0:0:0." & vbCrLf & _
            "Time Of Day Alarm ends at the hour, minute and AM/PM you set; Pick Date chooses a later day. The time left is shown in minutes, and in days for a later date." & vbCrLf & vbCrLf & _
            "Buttons" & vbCrLf & _
            "Start, Pause/Resume and Stop run the timer; Stop keeps your times and Reset clears them, the message, the options and the sound choice." & vbCrLf & _
            "Type a message in the text box to have it appear when the timer ends; otherwise 'The Timer has ended!' is shown." & vbCrLf & _
            "Sound... chooses the end sound, its volume and how often it plays; Quick Select Sound picks a file at once." & vbCrLf & _
            "Mini Mode shows a small window; Minimize To Tray hides both windows (double-click the tray icon to bring them back); Always On Top keeps the window in front." & vbCrLf & _
            "About shows the version, Check For Updates opens the update page and Quit closes Timer. A running alarm can be saved on quit and resumes at the next start." & vbCrLf & vbCrLf & _
            "Options" & vbCrLf & _
            "Shut down the computer when the timer ends (optionally forced), after a 10-second countdown that you can abort. Warn a number of minutes before the end. Choose the software, kernel or system engine; Calibrate tunes the software engine and Reset Calibration undoes it. Background Colour sets the colour of the windows." & vbCrLf & vbCrLf & _
            "Keyboard" & vbCrLf & _
            "With 'Use Keyboard Controls' ticked: S Start, H Stop, P Pause, O Options, R Reset, M Mini Mode, T Minimize To Tray, U Count Up, D Count Down, A Time Of Day Alarm, C Close."
        '
        'helpform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 380)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "helpform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timer Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
