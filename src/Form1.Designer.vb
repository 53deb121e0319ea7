<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.stimer = New System.Windows.Forms.Timer(Me.components)
        Me.trayopen = New System.Windows.Forms.MenuItem
        Me.trayabout = New System.Windows.Forms.MenuItem
        Me.trayexit = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(316, 66)
        Me.MonthCalendar1.Visible = False
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'RadioButton1
        '
        Me.RadioButton1.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton1.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton1.Text = "Count Up"
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 1
        '
        'RadioButton2
        '
        Me.RadioButton2.Size = New System.Drawing.Size(100, 17)
        Me.RadioButton2.Location = New System.Drawing.Point(110, 12)
        Me.RadioButton2.Text = "Count Down"
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 2
        '
        'RadioButton3
        '
        Me.RadioButton3.Size = New System.Drawing.Size(130, 17)
        Me.RadioButton3.Location = New System.Drawing.Point(215, 12)
        Me.RadioButton3.Text = "Time Of Day Alarm"
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 44)
        Me.Label14.Text = "Hours:"
        Me.Label14.Name = "Label14"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(56, 42)
        Me.NumericUpDown3.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(116, 44)
        Me.Label15.Text = "Min.:"
        Me.Label15.Name = "Label15"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(152, 42)
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(212, 44)
        Me.Label16.Text = "Sec.:"
        Me.Label16.Name = "Label16"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(256, 42)
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.TabIndex = 6
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(256, 42)
        Me.ComboBox1.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox1.Items.AddRange(New Object() {"AM", "PM"})
        Me.ComboBox1.Visible = False
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 7
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(212, 66)
        Me.Button12.Size = New System.Drawing.Size(50, 23)
        Me.Button12.Text = "0 Min."
        Me.Button12.Name = "Button12"
        Me.Button12.TabIndex = 8
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(316, 40)
        Me.Button11.Size = New System.Drawing.Size(90, 23)
        Me.Button11.Text = "Pick Date"
        Me.Button11.Name = "Button11"
        Me.Button11.TabIndex = 9
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 70)
        Me.CheckBox1.Text = "Count Up To This End Time"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 10
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(416, 12)
        Me.TextBox1.Size = New System.Drawing.Size(170, 90)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Text = "Type Text Here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Have It Appear When The Timer Ends" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click Anywhere To Enter Text"
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 11
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 100)
        Me.Label21.Text = "Current:"
        Me.Label21.Visible = False
        Me.Label21.Name = "Label21"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 118)
        Me.Label13.Text = "Hour:"
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 132)
        Me.Label11.Text = "0"
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(96, 132)
        Me.Label12.Text = ":"
        Me.Label12.Name = "Label12"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(160, 118)
        Me.Label4.Text = "Min.:"
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(150, 132)
        Me.Label1.Text = "0"
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(234, 132)
        Me.Label3.Text = ":"
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 118)
        Me.Label5.Text = "Seconds:"
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(285, 132)
        Me.Label2.Text = "0"
        Me.Label2.Name = "Label2"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 132)
        Me.Label19.Visible = False
        Me.Label19.Name = "Label19"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(345, 138)
        Me.Label26.Text = "0"
        Me.Label26.Visible = False
        Me.Label26.Name = "Label26"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 212)
        Me.Label22.Visible = False
        Me.Label22.Name = "Label22"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 236)
        Me.Label20.Text = "Not Running"
        Me.Label20.Name = "Label20"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(480, 240)
        Me.Label18.Text = "Timer Running"
        Me.Label18.Visible = False
        Me.Label18.Name = "Label18"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 262)
        Me.ProgressBar1.Size = New System.Drawing.Size(574, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 298)
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.Text = "Start"
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 13
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(118, 298)
        Me.Button6.Size = New System.Drawing.Size(100, 23)
        Me.Button6.Text = "Pause"
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 14
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(224, 298)
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.Text = "Stop"
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 15
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(330, 298)
        Me.Button3.Size = New System.Drawing.Size(100, 23)
        Me.Button3.Text = "Reset"
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 16
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(436, 298)
        Me.Button9.Size = New System.Drawing.Size(100, 23)
        Me.Button9.Text = "Options"
        Me.Button9.Name = "Button9"
        Me.Button9.TabIndex = 17
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(12, 327)
        Me.Button7.Size = New System.Drawing.Size(100, 23)
        Me.Button7.Text = "Mini Mode"
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 18
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(118, 327)
        Me.Button8.Size = New System.Drawing.Size(120, 23)
        Me.Button8.Text = "Minimize To Tray"
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 19
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(244, 327)
        Me.Button13.Size = New System.Drawing.Size(100, 23)
        Me.Button13.Text = "Sound..."
        Me.Button13.Name = "Button13"
        Me.Button13.TabIndex = 20
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(350, 327)
        Me.Button14.Size = New System.Drawing.Size(120, 23)
        Me.Button14.Text = "Quick Select Sound"
        Me.Button14.Name = "Button14"
        Me.Button14.TabIndex = 21
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 356)
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.Text = "About"
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 22
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(118, 356)
        Me.Button10.Size = New System.Drawing.Size(120, 23)
        Me.Button10.Text = "Check For Updates"
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 23
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(486, 356)
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.Text = "Quit"
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 24
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(12, 390)
        Me.CheckBox2.Text = "Always On Top"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 25
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(130, 390)
        Me.CheckBox3.Text = "Use Keyboard Controls"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 26
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(290, 392)
        Me.Label25.Text = "Keyboard Shortcuts"
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(486, 392)
        Me.Label24.Text = "00:00:00"
        Me.Label24.Name = "Label24"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 416)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timer"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents stimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
