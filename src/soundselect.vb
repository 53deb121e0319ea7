''' <summary>
''' The end sound: the default sound, a file of one's own with its volume and play count, or none.
''' donemessage_Load reads the choice when the end window opens.
''' </summary>
Public Class soundselect

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        soundselecter()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub
End Class
