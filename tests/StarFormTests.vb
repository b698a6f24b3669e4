' Runs the program as the README starts it and reads its windows with wmctrl.
Public Class StarFormTests
    ''' <summary>
    ''' Both the program's path and its working directory are resolved against this test output
    ''' folder.
    ''' </summary>
    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Private Function Run(ByVal file As String, ByVal args As String) As Process
        ' Output is redirected so callers can read what the started process prints.
        Return Process.Start(New ProcessStartInfo(file, args) With {.WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    Private Function Windows() As String
        ' wmctrl -l prints one line per window that ends in its title, so tests match a space, the
        ' title and a line feed to avoid partial title matches.
        Return Run("wmctrl", "-l").StandardOutput.ReadToEnd()
    End Function

    Private Function Start() As Process
        ' Starts the executable named part and passes part.exe as its only argument.
        Return Run(IO.Path.Combine(Folder, "part"), "part.exe")
    End Function

    ' Ends what a failed test left, starts the program and waits until setup is shown and StarForm hidden.
    Private Function StartShown() As Process
        For Each o In Process.GetProcessesByName("part") : o.Kill() : Next
        Dim p = Start()
        ' Polls at most 100 times, 200 ms apart (about 20 seconds), then returns anyway and leaves
        ' the verdict to the test's asserts.
        For i = 1 To 100
            Dim w = Windows()
            If w.Contains(" setup" & vbLf) And Not w.Contains(" Program Starts" & vbLf) Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return p
    End Function

    <Fact>
    Public Sub StartWithoutPartnerShowsSetupAndHidesStarForm()
        Using p = StartShown()
            Dim w = Windows()
            p.Kill()
            Assert.Contains(" setup" & vbLf, w)
            Assert.DoesNotContain(" Program Starts" & vbLf, w)
            Assert.DoesNotContain(" Form1" & vbLf, w)
        End Using
    End Sub

    <Fact>
    Public Sub SecondCopyEndsAndFirstGoesOn()
        Using p = StartShown(), q = Start()
            ' The second copy must end within ten seconds with exit code 0 while the first is
            ' still running.
            Dim ended = q.WaitForExit(10000)
            Dim firstRuns = Not p.HasExited
            p.Kill()
            Assert.True(ended)
            Assert.Equal(0, q.ExitCode)
            Assert.True(firstRuns)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSetupEndsProgram()
        Using p = StartShown()
            ' wmctrl -c asks the window titled setup to close, which raises setup's FormClosed
            ' handler.
            Run("wmctrl", "-c setup").WaitForExit()
            Assert.True(p.WaitForExit(10000))
        End Using
    End Sub
End Class
