''' <summary>
''' Drives the autotyper program end to end. One test starts the built executable under mono and
''' polls xdotool until a visible window titled exactly "Registration Form" appears. It then sends
''' Escape and expects exit code 0. The other test points the serial server settings at environment
''' variables and clicks OK with an invalid serial. It then checks the refusal text, ListBox1's
''' contents, the server's usedserials.txt and that no local serial files exist. A timer closes the
''' message box so its text can be read.
''' </summary>
Public Class LoginForm1Tests

    ''' <summary>
    ''' Returns only the trimmed first line of output; for an xdotool search that is the first
    ''' matching window id, or an empty string when nothing matches.
    ''' </summary>
    Private Shared Function Run(ByVal file As String, ByVal arguments As String) As String
        Dim child = Process.Start(New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = child.StandardOutput.ReadToEnd()
        child.WaitForExit()
        Return output.Split(vbLf(0))(0).Trim()
    End Function

    <Fact>
    Public Sub StartsToRegistrationFormAndEscEndsIt()
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "autotyper.exe")
        Dim app = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
        Try
            Dim window = ""
            ' Polls at most 150 times at 200 ms apart, giving the window about 30 seconds to
            ' appear.
            For i = 1 To 150
                window = Run("xdotool", "search --onlyvisible --name ""^Registration Form$""")
                If window <> "" Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.NotEqual("", window)
            Run("xdotool", "windowfocus " & window & " key Escape")
            Assert.True(app.WaitForExit(30000))
            Assert.Equal(0, app.ExitCode)
        Finally
            ' Kills the app if it is still running, so a failed assertion leaves no process
            ' behind.
            If Not app.HasExited Then app.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub OkRefusesTheSerialAndRecordsItAsUsed()
        Dim server = Environment.GetEnvironmentVariable("SERIALS_URL")
        auto_typer.My.MySettings.Default("SerialsUrl") = server
        auto_typer.My.MySettings.Default("SerialsFtpUrl") = Environment.GetEnvironmentVariable("SERIALS_FTP_URL")
        Dim used = New Net.WebClient().DownloadString(server & "usedserials.txt")
        Dim message As String = Nothing
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box.GetType().Name = "MessageBoxForm" Then
                                            message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Dim form = auto_typer.My.MyProject.Forms.LoginForm1
        form.Show()
        Try
            form.PasswordTextBox.Text = "NOT-A-SERIAL"
            closer.Start()
            form.OK.PerformClick()
            closer.Stop()
            Assert.Equal("Serial is in Use or Key is Invalid, please type the serial the same as it was sent to you", message)
            ' ListBox1 must hold the text before the first comma of each nonempty line from the
            ' download taken before the click, in file order.
            Assert.Equal(used.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(line) line.Split(","c)(0)), form.ListBox1.Items.Cast(Of String)())
            Assert.Empty(form.ListBox2.Items)
            ' The rejected serial must now be the last line on the server.
            Assert.EndsWith(vbLf & "NOT-A-SERIAL", New Net.WebClient().DownloadString(server & "usedserials.txt").TrimEnd())
            Assert.False(IO.File.Exists("C:\usedserials.txt") OrElse IO.File.Exists("C:\allowedserials.txt"))
        Finally
            form.Hide()
            Application.DoEvents()
        End Try
    End Sub
End Class
