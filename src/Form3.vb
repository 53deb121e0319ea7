''' <summary>
''' The options window: shutdown at the end, the warning before the end, the timing engine,
''' calibration and the background colour.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Checking a radio button here fires engine_CheckedChanged, which writes the flags back and
    ''' sets Button1. When both flags are set, systemon wins and kernelengine is left as it was.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.systemon = True Then
            RadioButton3.Checked = True
        ElseIf My.Settings.kernelengine = True Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each option control writes straight into the main window's field as it changes, so the
        ' choice takes effect at once, with no OK step.
        Form1.shutoff = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Form1.forceshutdown = CheckBox2.Checked
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Form1.warning = NumericUpDown1.Value
    End Sub

    ' Software: neither flag; kernel: kernelengine; system: systemon, which Timer1_Tick tests last.
    Private Sub engine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        ' A switch between buttons raises this handler for both the unchecked and the checked
        ' button. Whichever call runs last sees the final Checked states, so the saved flags end
        ' up matching the selection.
        If RadioButton3.Checked = True Then
            My.Settings.systemon = True
        Else
            My.Settings.systemon = False
            My.Settings.kernelengine = RadioButton2.Checked
        End If
        ' Calibration is offered only while the software engine is picked.
        Button1.Enabled = RadioButton1.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        calibrateform.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clears the flag that Save and Exit in the calibration window sets.
        My.Settings.calibrated = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Seeds the dialog with the saved colour; on Cancel nothing changes.
        ColorDialog1.Color = My.Settings.backcolour
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.backcolour = ColorDialog1.Color
            Form1.BackColor = My.Settings.backcolour
            Form2.BackColor = My.Settings.backcolour
            Me.BackColor = My.Settings.backcolour
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Hidden rather than closed, so this instance keeps its control values for the next
        ' opening.
        Me.Hide()
    End Sub
End Class
