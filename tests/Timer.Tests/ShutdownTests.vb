Imports System.IO

Public Class ShutdownTests
    Inherits ProgramTest

    ''' <summary>Counts down 2 s with the shutdown option set and waits for Dialog3.</summary>
    Private Function EndWithShutdown(ByVal force As Boolean) As Timer.Dialog3
        ShowMain()
        Ui.Run(Sub()
                   Forms.Form3.CheckBox1.Checked = True
                   Forms.Form3.CheckBox2.Checked = force
                   Main.RadioButton2.Checked = True
                   Main.NumericUpDown2.Value = 2
                   Main.Button1.PerformClick()
               End Sub)
        Return Ui.Shown(Of Timer.Dialog3)()
    End Function

    <Fact>
    Public Sub Shut_down_now_counts_down_then_starts_the_forced_shutdown_command()
        ' A recording shutdown command first on PATH, before stubs/, tells what the program started.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The script is named shutdown with no extension, so a lookup on PATH finds it first. It
        ' writes the arguments it gets to a .log file beside it.
        Dim recorder = Path.Combine(folder, "shutdown")
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo ""$*"" > """ & recorder & ".log""" & vbLf)
        Process.Start("chmod", "+x " & recorder).WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        ' Unix PATH entries are separated by a colon.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searchPath)
        Try
            Dim warning = EndWithShutdown(True)
            ' Main is captured now: once that window is disposed, My.Forms would hand out a new
            ' Form1.
            Dim closing = Ui.Run(Function() Main)
            Assert.True(Ui.WaitFor(Function() warning.Label4.Text = "9", 3), "Timer3 counts down from 10")
            Ui.Post(Sub() warning.OK_Button.PerformClick())
            Assert.True(Ui.WaitFor(Function() File.Exists(recorder & ".log")))
            Threading.Thread.Sleep(200)
            ' The -f appears because force is True. The -t 10 matches the 10-second countdown of
            ' Timer3.
            Assert.Equal("-f -s -t 10 -c Timer Scheduled Forced Shutdown", File.ReadAllText(recorder & ".log").Trim())
            ' After closing, the end of the run goes on without an error.
            Threading.Thread.Sleep(500)
            Assert.Empty(Ui.TakeErrors())
            Assert.True(Ui.Run(Function() Closed(closing)))
        Finally
            ' PATH is restored even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub Abort_says_the_shutdown_was_aborted_and_the_run_still_ends()
        Dim warning = EndWithShutdown(False)
        ' Cancel opens a modal message box, so the click is posted.
        Ui.Post(Sub() warning.Cancel_Button.PerformClick())
        Ui.CloseMessage("The Shutdown Was Aborted")
        Dim ended = Ui.Shown(Of Timer.donemessage)()
        Assert.Equal("The Timer has ended!", Text(Function() ended.TextBox1))
        ' After the abort, shutval reads 10.
        Assert.Equal(10, Ui.Run(Function() Main.shutval))
    End Sub
End Class
