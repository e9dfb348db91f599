''' <summary>
''' Help > Check for updates against the update-service stand-in, and the Help button.
''' </summary>
Public Class UpdateAndHelpTests

    ''' <summary>
    ''' The test output folder. The service executable and the help file are both located from it.
    ''' </summary>
    Private Shared ReadOnly Output As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' A shell script in a temp folder that appends its arguments, one a line, to record.txt there.
    ''' </summary>
    Private Shared Function Recorder(ByVal name As String, ByRef record As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "PelriLioUpdateAndHelp")
        Directory.CreateDirectory(folder)
        record = Path.Combine(folder, name & ".txt")
        File.Delete(record)
        Dim script = Path.Combine(folder, name & ".sh")
        ' The script appends each argument it receives on its own line, so a program that launches
        ' it leaves a readable record.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> '" & record & "'" & vbLf)
        ' The script must be executable to be run through the BROWSER and MONO_HELP_VIEWER
        ' variables.
        Process.Start("chmod", "+x " & script).WaitForExit()
        Return script
    End Function

    ''' <summary>
    ''' Polls for up to 10 s for the record to appear, then waits 300 ms more so the script can
    ''' finish writing. Returns an empty array if the record never appears.
    ''' </summary>
    Private Shared Function WaitForLines(ByVal record As String) As String()
        Dim until = Now.AddSeconds(10)
        Do Until File.Exists(record) OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(300)
        Return If(File.Exists(record), File.ReadAllLines(record), {})
    End Function

    <Fact>
    Public Sub CheckForUpdatesOffersWhatTheServiceHas()
        ' Port 0 makes the system pick a free port. The listener is stopped at once so the service
        ' can bind that port.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' The program's service URL is pointed at the chosen local port.
        PelriLio.My.MySettings.Default("PelriLio_SBSvcLive_SBSvc") = "http://127.0.0.1:" & port & "/SBSvc.asmx"
        Dim record As String = Nothing
        ' Opening a download page then runs the recorder, which writes the page address to the
        ' record.
        Environment.SetEnvironmentVariable("BROWSER", Recorder("browser", record))
        Dim exe = Path.GetFullPath(Path.Combine(Output, "..", "..", "..", "..", "stubs", "UpdateService", "bin", "Debug", "net48", "UpdateService.exe"))
        Using main As New PelriLio.MainFormDesign
            main.Show()
            Dim check = Function(versions As String, answers() As Object) As List(Of String)
                            ' Starts the service under mono with the port and the versions it
                            ' should report.
                            Dim service = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2}", exe, port, versions)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                            Try
                                ' Blocks until the service writes its first line, and only then
                                ' clicks the menu.
                                service.StandardOutput.ReadLine()
                                Using dialogs As New Dialogs(answers)
                                    main.CheckForUpdatesToolStripMenuItem.PerformClick()
                                    Return dialogs.Texts
                                End Using
                            Finally
                                ' Killing and waiting frees the port before the next check starts
                                ' a new service on it.
                                service.Kill()
                                service.WaitForExit()
                            End Try
                        End Function

            ' Premium and free: declining premium leads to the free offer.
            Dim texts = check("premium=2.0 free=1.1", {DialogResult.No, DialogResult.No})
            Assert.Equal(2, texts.Count)
            Assert.StartsWith("Updates Available: There is a new premium version", texts(0))
            Assert.Contains("as well as free fixes", texts(0))
            Assert.StartsWith("Update Available: Would you like to download the version containing the free fixes", texts(1))

            ' Free only: Yes hands its download page to the browser.
            texts = check("free=1.1", {DialogResult.Yes})
            Assert.StartsWith("Updates Available: There are free fixes and updates available", Assert.Single(texts))
            Assert.Equal({"http://www.updates.example/Download.aspx?Version=1.1"}, WaitForLines(record))

            ' Nothing newer than 1.0.
            texts = check("premium=1.0 free=0.9", {DialogResult.OK})
            Assert.Equal("No Updates Available: There are no updates available at this time.", Assert.Single(texts))

            ' The service is stopped now.
            Using dialogs As New Dialogs(DialogResult.OK)
                main.CheckForUpdatesToolStripMenuItem.PerformClick()
                Assert.StartsWith("Error Checking Update: There was an error checking for updates.", Assert.Single(dialogs.Texts))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HelpButtonOpensTheHelpFileInTheViewer()
        Dim record As String = Nothing
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Recorder("viewer", record))
        ' Setting the current directory to the output folder lets the help file be found there;
        ' the recorded path must resolve to it.
        Directory.SetCurrentDirectory(Output)
        Using main As New PelriLio.MainFormDesign, dialogs As New Dialogs()
            main.Show()
            main.btnHelp.PerformClick()
            Dim chm = Path.GetFullPath(Assert.Single(WaitForLines(record)))
            Assert.Equal(Path.Combine(Output, "PelriLio.chm"), chm)
            Assert.True(File.Exists(chm))
            ' A working Help button shows no message box.
            Assert.Empty(dialogs.Texts)
        End Using
    End Sub
End Class
