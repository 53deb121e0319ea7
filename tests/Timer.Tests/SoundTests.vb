Imports System.IO

Public Class SoundTests
    Inherits ProgramTest

    ''' <summary>Answers the program's file dialog with a new sound file, as a user picks one.</summary>
    Private Function PickNewFile() As String
        Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".wav")
        IO.File.WriteAllBytes(file, New Byte(43) {})
        Dim dialog = Ui.Window("Select Audio File")
        Ui.Run(Sub()
                   Dim controls = Ui.AllControls(dialog)
                   ' The exact type test leaves out controls derived from ComboBox. The last plain
                   ' ComboBox is the one that takes the file name.
                   controls.Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = file
                   Ui.Raise(controls.OfType(Of Button).First(Function(b) b.Text = "Open"), "Click", EventArgs.Empty)
               End Sub)
        Return file
    End Function

    ''' <summary>Counts down one second to the end window and returns its player.</summary>
    Private Function PlayerAtTheEnd() As AxWMPLib.AxWindowsMediaPlayer
        Ui.Run(Sub()
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown2.Value = 1
                   Main.Button1.PerformClick()
               End Sub)
        Return Ui.Shown(Of Timer.donemessage)().AxWindowsMediaPlayer1
    End Function

    <Fact>
    Public Sub An_own_file_plays_at_the_chosen_volume_and_count()
        ShowMain()
        Ui.Run(Sub() Main.Button13.PerformClick())
        Dim sound = Ui.Shown(Of Timer.soundselect)()
        Ui.Run(Sub()
                   sound.RadioButton2.Checked = True
                   ' A TrackBar value of 7 comes out as a player volume of 70, and 3 as the play
                   ' count.
                   sound.TrackBar1.Value = 7
                   sound.NumericUpDown1.Value = 3
               End Sub)
        ' Button1 opens the modal file dialog, so the click is posted.
        Ui.Post(Sub() sound.Button1.PerformClick())
        Dim file = PickNewFile()
        Ui.Run(Sub() sound.Button2.PerformClick())
        ' Button2 hides the sound window.
        Assert.False(Ui.Run(Function() sound.Visible))
        Dim player = PlayerAtTheEnd()
        Assert.Equal({file, "70", "3"}, Ui.Run(Function() {player.URL, CStr(player.settings.volume), CStr(player.settings.playCount)}))
    End Sub

    <Fact>
    Public Sub No_sound_gives_the_player_nothing_and_the_default_plays_10_times_at_full_volume()
        ShowMain()
        ' RadioButton3 picks no sound, and the player then gets an empty URL.
        Ui.Run(Sub() Forms.soundselect.RadioButton3.Checked = True)
        Dim silent = PlayerAtTheEnd()
        Assert.Equal("", Ui.Run(Function() silent.URL))
        ' Fresh resets the sound choice, so the default sound applies in the second run.
        Ui.Fresh()
        ShowMain()
        Dim player = PlayerAtTheEnd()
        Assert.Equal({"C:\Windows\Media\notify.wav", "100", "10"}, Ui.Run(Function() {player.URL, CStr(player.settings.volume), CStr(player.settings.playCount)}))
    End Sub

    <Fact>
    Public Sub Quick_select_plays_the_picked_file_whatever_the_sound_window_says()
        ShowMain()
        Ui.Run(Sub() Forms.soundselect.RadioButton3.Checked = True)
        ' Button14 opens the file dialog. The picked file sets quickselect and audiofilename.
        Ui.Post(Sub() Main.Button14.PerformClick())
        Dim file = PickNewFile()
        Assert.True(Ui.WaitFor(Function() Main.quickselect And Main.audiofilename = file))
        Dim player = PlayerAtTheEnd()
        ' Quick select plays at 100 even though the sound window says no sound.
        Assert.Equal({file, "100"}, Ui.Run(Function() {player.URL, CStr(player.settings.volume)}))
    End Sub
End Class
