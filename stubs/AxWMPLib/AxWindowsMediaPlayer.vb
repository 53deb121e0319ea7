' Stand-in for the Windows Media Player control (AxWMPLib.AxWindowsMediaPlayer), which needs COM and
' Windows. It plays nothing: setting URL writes one line to standard output with the file, the
' volume and the play count, so a run shows what would play.
Public Class AxWindowsMediaPlayer
    Inherits System.Windows.Forms.Control
    Implements System.ComponentModel.ISupportInitialize

    Private _url As String = ""

    Public ReadOnly Property settings As New PlayerSettings

    Public Property OcxState As System.Windows.Forms.AxHost.State

    Public Property URL As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
            System.Console.WriteLine("player: " & value & " volume " & settings.volume & " playCount " & settings.playCount)
        End Set
    End Property

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class

' The player's settings that the program sets: volume from 0 to 100 and how many times it plays.
Public Class PlayerSettings
    Public Property volume As Integer = 50
    Public Property playCount As Integer = 1
End Class
