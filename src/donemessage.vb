''' <summary>
''' Completion dialog that, on load, picks a sound from the soundselect form's radio buttons and
''' loads it into the embedded Windows Media Player. It reads and may overwrite Form1.audiofilename,
''' which other forms share. When Form1.quickselect is True, it plays that shared name unchanged.
''' </summary>
Public Class donemessage

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.Enter

    End Sub
    Private Sub donemessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Forms.Form1.quickselect = False Then
            If My.Forms.soundselect.RadioButton1.Checked = True Then

                ' The first option forces the system notify sound, with the player hidden, full
                ' volume and ten plays.
                My.Forms.Form1.audiofilename = "C:\Windows\Media\notify.wav"
                AxWindowsMediaPlayer1.settings.playCount = 10
                AxWindowsMediaPlayer1.settings.volume = 100
                AxWindowsMediaPlayer1.Visible = False
            ElseIf My.Forms.soundselect.RadioButton2.Checked = True Then
                ' The second option applies volume and play count only for a custom file; an empty
                ' name or the notify default keeps the current player settings.
                If My.Forms.Form1.audiofilename = "" Or My.Forms.Form1.audiofilename = "C:\Windows\Media\notify.wav" Then
                Else
                    ' The track bar value is scaled by ten, so 7 gives volume 70.
                    AxWindowsMediaPlayer1.settings.volume = My.Forms.soundselect.TrackBar1.Value * 10
                    AxWindowsMediaPlayer1.settings.playCount = CInt(My.Forms.soundselect.NumericUpDown1.Value)
                    AxWindowsMediaPlayer1.Visible = True
                End If
            ElseIf My.Forms.soundselect.RadioButton3.Checked = True Then
                AxWindowsMediaPlayer1.Visible = False
                ' The third option clears the shared name, so no URL is assigned below.
                My.Forms.Form1.audiofilename = ""
            End If
            If My.Forms.Form1.audiofilename = "" Then
            Else
                AxWindowsMediaPlayer1.URL = My.Forms.Form1.audiofilename
            End If
        Else
            If My.Forms.Form1.audiofilename = "" Then
            Else
                AxWindowsMediaPlayer1.URL = My.Forms.Form1.audiofilename
            End If
        End If
    End Sub
End Class
