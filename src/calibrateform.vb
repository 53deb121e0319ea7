''' <summary>
''' Drives a calibration run on Form1: Calibrate selects Form1's first radio button, clears
''' Form1.calibrated and starts Form1.Timer1, Button1 records completion in My.Settings, and Cancel
''' stops the timer. Load locks both buttons once My.Settings says calibration is done, and
''' FormClosing restores the starting state.
''' </summary>
Public Class calibrateform
    Public caltime As Integer = 5
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Form1.RadioButton1.Checked = True
        Form1.RadioButton2.Checked = False
        Form1.RadioButton3.Checked = False
        Form1.calibrated = 0
        Label2.Show()
        Label3.Show()
        Label4.Show()
        Label5.Show()
        Label6.Show()
        Label7.Show()
        Label8.Show()
        Label9.Show()
        Label10.Show()
        Label11.Show()
        ' Interval is in milliseconds, so the timer fires once per second.
        Form1.Timer1.Interval = 1000
        Form1.Timer1.Enabled = True
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Stops the timer first so Form1 gets no more ticks once calibration is cancelled.
        Form1.Timer1.Enabled = False
        resetbutton()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Restores the starting state so the form reopens clean; Label3 goes back to 5, the starting
    ''' value of caltime.
    ''' </summary>
    Private Sub calibrateform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        OK_Button.Text = "Calibrate"
        OK_Button.Enabled = True
        Label12.Visible = False
        Button1.Enabled = True
        Label2.Hide()
        Label3.Hide()
        Label4.Hide()
        Label5.Hide()
        Label6.Hide()
        Label7.Hide()
        Label8.Hide()
        Label9.Hide()
        Label10.Hide()
        Label11.Hide()
        Label3.Text = 5
        Label7.Text = ""
        Label8.Text = ""
    End Sub

    Private Sub calibrateform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OK_Button.Text = "Calibrate"
        OK_Button.Enabled = True
        Label12.Visible = False
        Button1.Enabled = True
        If My.Settings.calibrated = True Then
            Label12.Show()
            OK_Button.Enabled = False
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Marks calibration done only if a tick value was stored; otherwise the form closes
        ' without changing the setting.
        If My.Settings.calibrationtick <> Nothing Then
            My.Settings.calibrated = True
        End If
        Form1.RadioButton1.Checked = True
        resetbutton()
        Me.Close()
    End Sub
End Class
