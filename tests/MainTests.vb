' Main's start-up checks, run as the start command runs the program: through a copy of the Mono runtime named FRtoTN.
Public Class MainTests

    ''' <summary>
    ''' Copies the running runtime into a fresh temp folder as FRtoTN so the started process bears
    ''' that name, then passes it the quoted assembly path followed by the arguments; the caller
    ''' must end the process.
    ''' </summary>
    Private Shared Function StartFRtoTN(registry As String, ParamArray arguments As String()) As Process
        Dim run As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.Copy(Process.GetCurrentProcess().MainModule.FileName, Path.Combine(run, "FRtoTN"))
        Dim program As String = GetType(WindowsForm1_f).Assembly.Location
        Dim start As New ProcessStartInfo(Path.Combine(run, "FRtoTN"), """" & program & """ " & String.Join(" ", arguments)) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(program)}
        ' Mono reads its emulated registry from this folder, so each test chooses which keys the
        ' program finds.
        start.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        Return Process.Start(start)
    End Function

    <Fact>
    Public Sub SecondInstanceIsKilledWhileOneRuns()
        Dim registry As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "registry")
        Using first As Process = StartFRtoTN(registry, "first", "start")
            ' Lets the first instance start before the second one runs.
            Threading.Thread.Sleep(4000)
            Using second As Process = StartFRtoTN(registry)
                Assert.True(second.WaitForExit(10000))
            End Using
            Assert.False(first.HasExited)
            first.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub WithoutNetFramework35TheMessageShowsAndTheProgramEnds()
        Dim emptyRegistry As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The second resource runs xdotool, which waits for a visible window titled exactly
        ' "FRtoTN Traductor" and presses Return in it.
        Using program As Process = StartFRtoTN(emptyRegistry),
              answer As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name ""^FRtoTN Traductor$"" key --window %1 Return") With {.UseShellExecute = False})
            ' AndAlso waits for the program only after xdotool has ended in time.
            Dim ended As Boolean = answer.WaitForExit(15000) AndAlso program.WaitForExit(10000)
            ' Killed before the assertion, so a failure leaves no process running.
            For Each running As Process In {answer, program}
                If Not running.HasExited Then running.Kill()
            Next
            Assert.True(ended)
        End Using
    End Sub
End Class
