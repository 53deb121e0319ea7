''' <summary>
''' Shown by Form1_Load on the first start only: OK clears My.Settings.firstrun.
''' </summary>
Public Class welcome

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.firstrun = False
        Me.Close()
    End Sub
End Class
