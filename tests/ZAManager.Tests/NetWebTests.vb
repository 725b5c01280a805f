''' <summary>
''' Checks the update check, the error report and the full self-update against local HTTP servers,
''' reached by setting http_proxy to the address that an environment variable names. ZAM_SERVER_SAME
''' and ZAM_SERVER_NEWER answer for a release of the same version and of a newer one. ZAM_SERVER_LOG
''' is the file where the server logs POST bodies, and ZAM_SERVER_RELEASE is the executable it hands
''' out.
''' </summary>
Public Class NetWebTests
    ''' <summary>Runs Body with http_proxy pointed at one of the stand-in servers that tests/run.sh starts.</summary>
    Private Function ThroughServer(Server As String, Body As Func(Of Object)) As String
        ' The previous proxy is put back in Finally, even when Body throws, so later tests are not
        ' sent through this server.
        Dim Old = Environment.GetEnvironmentVariable("http_proxy")
        Environment.SetEnvironmentVariable("http_proxy", Environment.GetEnvironmentVariable(Server))
        ' The runtime's DownloadFile uses the default proxy, which Mono reads from http_proxy only once.
        Net.WebRequest.DefaultWebProxy = Net.WebRequest.GetSystemWebProxy()
        Try
            Return CStr(Body())
        Finally
            Environment.SetEnvironmentVariable("http_proxy", Old)
            Net.WebRequest.DefaultWebProxy = Net.WebRequest.GetSystemWebProxy()
        End Try
    End Function

    <Fact>
    Public Sub CheckUpdateAsksTheUpdateServer()
        Dim Version = GetType(ZAManager.Main).Assembly.GetName().Version.ToString()
        Dim Check = Function(NoUpdate As Boolean) Function() NetWeb.CheckUpdate(NoUpdate, False, "za-manager", Version, "ZA-Manager", "http://www.zam-tools.example/?g=za-manager", "", "", "")
        ' With a server holding the same version, CheckUpdate answers "0".
        Assert.Equal("0", ThroughServer("ZAM_SERVER_SAME", Check(False)))
        ' NoUpdate set gives "0" even though this server offers a newer version.
        Assert.Equal("0", ThroughServer("ZAM_SERVER_NEWER", Check(True)))
    End Sub

    <Fact>
    Public Sub ReportErrorReachesTheServer()
        Dim Report = "Fehler " & Guid.NewGuid().ToString("N")
        ' The server answers "1" to any POST and appends the decoded body to its log, so the
        ' unique GUID proves that this particular report arrived.
        Assert.Equal("1", ThroughServer("ZAM_SERVER_NEWER", Function() NetWeb.ReportError("za-manager", Report)))
        Assert.Contains(Report, File.ReadAllText(Environment.GetEnvironmentVariable("ZAM_SERVER_LOG")))
    End Sub

    <Fact>
    Public Sub UpdateDownloadsVerifiesAndRestarts()
        Run(Sub()
                Reset()
                Dim Target = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".exe")
                ' The release-notes box is answered Yes once the file-dialog answer is queued;
                ' ChooseFile queues an OK answer for the window after Save, just before clicking
                ' Save.
                Answer(Sub(Notes)
                           ChooseFile(Target, Sub() AnswerWith(DialogResult.OK))
                           Notes.DialogResult = DialogResult.Yes
                       End Sub)
                Dim M As ZAManager.Main = Nothing
                ' Main starts inside ThroughServer so that its check at startup and the download
                ' both use the newer server; the loop waits up to 30 seconds for Main to close
                ' itself.
                ThroughServer("ZAM_SERVER_NEWER", Function()
                                                      M = StartMain()
                                                      Dim Until = Now.AddSeconds(30)
                                                      Do Until M.IsDisposed Or Now > Until
                                                          Pump(100)
                                                      Loop
                                                      Return Nothing
                                                  End Function)
                Assert.True(M.IsDisposed)
                Assert.Equal(File.ReadAllBytes(Environment.GetEnvironmentVariable("ZAM_SERVER_RELEASE")), File.ReadAllBytes(Target))

                ' The new version runs: started with the downloaded file, it makes its (hidden) main window.
                Dim NewVersion = Process.GetProcesses().Single(Function(P) File.Exists("/proc/" & P.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains(Target))
                Dim Window As Byte() = {}
                Dim Started = Now.AddSeconds(30)
                ' Polls xdotool for a window titled exactly ZA-Manager until it is found, the
                ' process ends or 30 seconds pass.
                Do Until Window.Length > 0 Or NewVersion.HasExited Or Now > Started
                    Window = Command("xdotool", "search --name ^ZA-Manager$")
                Loop
                If Not NewVersion.HasExited Then NewVersion.Kill()
                NewVersion.WaitForExit()
                File.Delete(Target)
                Assert.NotEmpty(Window)
                ' The restart keeps the stored list, also with "Textliste beim Beenden speichern" off.
                Assert.True(File.Exists(Path.Combine(AppDataPath, "AppRestartStore", "Text.zam")))
            End Sub)
    End Sub
End Class
