Partial Public NotInheritable Class SplashScreen1

#Region "Form code"

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        ' An empty title falls back to the assembly name without extension.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.ApplicationTitle.Text = ApplicationTitle

        ' Replaces the designer placeholder so the version matches the about box.
        Version.Text = AboutBox1.LabelVersion.Text
        Copyright.Text = Chr(169) & " Copyright 2009 Sample Software Company," & vbNewLine & "John Doe"
    End Sub

#End Region

End Class
