' The update check against a stand-in update server on loopback: Python's http.server on the port of the tests' App.config.
Public Class UpdateTests

    ' Serves version (none when Nothing), clicks "Rechercher des mise a jours" and gives answer to the message box that comes,
    ' or its last button when it has no such answer.
    ' Gives back the box's caption and buttons, then the server's log.
    Private Shared Function CheckForUpdates(version As String, answer As String) As String()
        ' The server serves the random parent folder, so every file requested appears under
        ' /FRtoTN_Traductor/ in its log.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "FRtoTN_Traductor")).FullName
        If version IsNot Nothing Then
            File.WriteAllText(Path.Combine(folder, "version.txt"), version)
            File.WriteAllText(Path.Combine(folder, "updateDiscreption.txt"), "Nouveaux mots")
            File.WriteAllText(Path.Combine(folder, "Update.exe"), "update")
        End If
        Dim port As Integer = New Uri(ConfigurationManager.AppSettings("UpdateServer")).Port
        Dim box As String = Nothing
        ' -u keeps output unbuffered; the request log goes to standard error and is read after the
        ' server is killed.
        Using server As Process = Process.Start(New ProcessStartInfo("python3", "-u -m http.server " & port & " --bind 127.0.0.1 --directory """ & Path.GetDirectoryName(folder) & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Blocks until http.server prints its start line, so the check cannot run before the
            ' port is listening.
            server.StandardOutput.ReadLine()
            Try
                Using form As New WindowsForm1_f, timer As New Timer With {.Interval = 200}
                    ' Runs on the UI thread and takes the first open form other than
                    ' WindowsForm1_f as the box.
                    AddHandler timer.Tick, Sub()
                                               Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not TypeOf f Is WindowsForm1_f)
                                               If shown Is Nothing Then Return
                                               Dim buttons As Button() = shown.Controls.OfType(Of Button).ToArray()
                                               ' Rewritten on every tick that finds a box, so the
                                               ' last box seen is the one returned.
                                               box = shown.Text & ": " & String.Join(" ", buttons.Select(Function(b) b.Text))
                                               ' Two-argument If falls back to the last button, so
                                               ' "OK" answers a Yes No box with No.
                                               Dim chosen As Button = If(buttons.FirstOrDefault(Function(b) b.Text = answer), buttons.Last())
                                               chosen.PerformClick()
                                           End Sub
                    form.Show()
                    timer.Start()
                    form.button3.PerformClick()
                End Using
            Finally
                ' Killed even when the form throws, which also lets ReadToEnd below finish instead
                ' of waiting on an open stream.
                server.Kill()
            End Try
            Return {box, server.StandardError.ReadToEnd()}
        End Using
    End Function

    <Fact>
    Public Sub SameVersionIsTheLatest()
        Dim result As String() = CheckForUpdates(GetType(WindowsForm1_f).Assembly.GetName().Version.ToString(), "OK")
        Assert.Equal("FRtoTN Traductor: OK", result(0))
        Assert.Contains("/FRtoTN_Traductor/version.txt", result(1))
        Assert.DoesNotContain("updateDiscreption.txt", result(1))
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "version.txt")))
        ' A trailing line feed on the served version still counts as the same version.
        Assert.Equal("FRtoTN Traductor: OK", CheckForUpdates(GetType(WindowsForm1_f).Assembly.GetName().Version.ToString() & vbLf, "OK")(0))
    End Sub

    <Fact>
    Public Sub GreaterVersionIsOfferedAndRefused()
        Dim result As String() = CheckForUpdates("9.0.0.0", "No")
        Assert.Equal("FRtoTN Traductor: Yes No", result(0))
        Assert.Contains("/FRtoTN_Traductor/updateDiscreption.txt", result(1))
        ' Refusing means Update.exe is never fetched.
        Assert.DoesNotContain("Update.exe", result(1))
    End Sub

    <Fact>
    Public Sub ServerWithoutVersionFileEndsInTheErrorBox()
        Dim result As String() = CheckForUpdates(Nothing, "OK")
        ' Failure shows a box captioned FRtoTN instead of FRtoTN Traductor, with only an OK
        ' button.
        Assert.Equal("FRtoTN: OK", result(0))
        Assert.Contains("/FRtoTN_Traductor/version.txt HTTP/1.1"" 404", result(1))
    End Sub
End Class
