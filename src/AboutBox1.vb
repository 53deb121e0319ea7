''' <summary>
''' The about box. LabelVersion is filled when the box is made, since Form1_Load and
''' SplashScreen1_Load read it before the box is shown.
''' </summary>
Public Class AboutBox1

    Public Sub New()
        InitializeComponent()
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
