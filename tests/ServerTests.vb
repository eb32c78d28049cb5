Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The update check and the error report against the stand-in server (stubs/StandInServer), which the
''' program reaches through the proxy named in http_proxy, as the README starts them.
''' </summary>
Public Class ServerTests

    ''' <summary>
    ''' The start page's Update tile against served versions newer, equal (3.0.0.0 is installed) and
    ''' older than the installed one, part by part, then with the server down.
    ''' </summary>
    <Fact>
    Public Sub UpdateTileComparesServedVersion()
        Dim cases As New Dictionary(Of String, String) From {
            {"4.0.0.0", "An updated version is available."}, {"3.1.0.0", "An updated version is available."},
            {"3.0.1.0", "An updated version is available."}, {"3.0.0.1", "An updated version is available."},
            {"3.0.0.0", "You have the latest version."}, {"2.9.9.9", "You have the latest version."}}
        WithServer(Sub(server, versionFile, reports)
                       Dim seen As New List(Of String)
                       Dim clickTile = Sub()
                                           Ui.Answer(Of FormUpdate)(Sub(d) seen.Add(d.LabelUpdateAvailable.Text & "|" & d.LabelLatestVersion.Text & "|" & d.ButtonGetUpdate.Visible), DialogResult.OK)
                                           Ui.Run(Sub() Workspace.Main().TabControlPanelStart.Controls.OfType(Of UStartPage)().Single().MetroTileItemUpdate.RaiseClick())
                                       End Sub
                       For Each c In cases
                           IO.File.WriteAllText(versionFile, c.Key & ".2025-06-01")
                           clickTile()
                           Assert.Equal(c.Value & "|Latest version available:   " & c.Key & "|" & c.Value.StartsWith("An"), seen.Last())
                       Next
                       server.Kill()
                       server.WaitForExit()
                       clickTile()
                       Assert.Equal("|Unable to retrieve version information.|False", seen.Last())
                       Assert.True(Ui.AllAnswered())
                   End Sub)
    End Sub

    ''' <summary>
    ''' An error raised through the main window's testing dialog reaches FormExceptions; Send puts the
    ''' report with the user's note and e-mail in the server's folder, and "NoEmailAddress" when the
    ''' e-mail is left empty; when the server can't be reached, Send says so and the report stays open.
    ''' </summary>
    <Fact>
    Public Sub ErrorReportReachesServer()
        WithServer(Sub(server, versionFile, reports)
                       For Each email As String In {"teacher@school.example", " "}
                           Ui.Answer(Of FormApplicationTesting)(Sub(d) d.CheckBoxGenerateError.Checked = True, DialogResult.OK)
                           Ui.Answer(Function(f)
                                         Dim d = TryCast(f, FormExceptions)
                                         If d Is Nothing Then Return False
                                         d.TextBoxAdditional.Text = "Clicked Testing."
                                         d.TextBoxEmail.Text = email
                                         d.ButtonSend.PerformClick()
                                         Return True
                                     End Function)
                           Ui.Run(Sub() Workspace.Main().ButtonItemTesting.RaiseClick())
                           Assert.True(Ui.AllAnswered())
                       Next
                       Dim sent = IO.Directory.GetFiles(reports).Select(Function(p) IO.File.ReadAllText(p).Replace(vbCr, "")).ToList()
                       Assert.Equal(2, sent.Count)
                       Assert.Single(sent, Function(r) r.Contains("Email: teacher@school.example" & vbLf))
                       Assert.Single(sent, Function(r) r.Contains("Email: NoEmailAddress" & vbLf))
                       For Each report As String In sent
                           Assert.Contains("This error was raised from the testing dialog.", report)
                           Assert.Contains("ADDITIONAL INFO FROM USER: Clicked Testing.", report)
                           Assert.Matches("STACK: .*FormWorkspace\.ButtonItemTesting_Click", report)
                       Next

                       ' With the server gone, Send says so and leaves the report open to copy or send again.
                       server.Kill()
                       server.WaitForExit()
                       Dim seen As New List(Of String)
                       Dim stillOpen As Boolean
                       Ui.Answer(Of FormApplicationTesting)(Sub(d) d.CheckBoxGenerateError.Checked = True, DialogResult.OK)
                       Ui.AnswerMessage("OK", seen)
                       Ui.Answer(Function(f)
                                     Dim d = TryCast(f, FormExceptions)
                                     If d Is Nothing Then Return False
                                     ' Clicked after this answer returns, so that the message box it opens is answered.
                                     d.BeginInvoke(Sub()
                                                       d.ButtonSend.PerformClick()
                                                       stillOpen = d.Visible
                                                       d.Close()
                                                   End Sub)
                                     Return True
                                 End Function)
                       Ui.Run(Sub() Workspace.Main().ButtonItemTesting.RaiseClick())
                       Assert.True(Ui.AllAnswered())
                       Assert.Equal({"The error report could not be sent."}, seen)
                       Assert.True(stillOpen)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Starts the stand-in server on a free 127.0.0.1 port with a temporary version file and reports
    ''' folder, points http_proxy at it for the test and restores it and stops the server afterwards.
    ''' </summary>
    Private Sub WithServer(ByVal test As Action(Of Process, String, String), <Runtime.CompilerServices.CallerFilePath> Optional ByVal sourceFile As String = "")
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim versionFile As String = IO.Path.Combine(folder, "version.txt")
        Dim reports As String = IO.Path.Combine(folder, "reports")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(versionFile, "3.0.0.0.2025-06-01")
        Ui.Run(Sub() Workspace.Main())
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = {GetType(ServerTests).Assembly.Location, sourceFile}.
            SelectMany(Function(d) Ancestors(d)).Select(Function(d) IO.Path.Combine(d, "stubs", "StandInServer", "bin", "Debug", "StandInServer.exe")).First(AddressOf IO.File.Exists)
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" ""{3}""", exe, port, versionFile, reports)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim oldProxy As String = Environment.GetEnvironmentVariable("http_proxy")
        Try
            Assert.StartsWith("Listening on", server.StandardOutput.ReadLine())
            Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
            ' Mono derives the default proxy from http_proxy once per process; this derives it again.
            WebRequest.DefaultWebProxy = WebRequest.GetSystemWebProxy()
            test(server, versionFile, reports)
        Finally
            If Not server.HasExited Then server.Kill()
            server.WaitForExit()
            Environment.SetEnvironmentVariable("http_proxy", oldProxy)
            WebRequest.DefaultWebProxy = WebRequest.GetSystemWebProxy()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    Private Function Ancestors(ByVal folder As String) As IEnumerable(Of String)
        Return If(folder Is Nothing, Enumerable.Empty(Of String)(), {folder}.Concat(Ancestors(IO.Path.GetDirectoryName(folder))))
    End Function

End Class
