Public Class NetWebTests
    ''' <summary>Runs Body with http_proxy pointed at one of the stand-in servers that tests/run.sh starts.</summary>
    Private Function ThroughServer(Server As String, Body As Func(Of Object)) As String
        Dim Old = Environment.GetEnvironmentVariable("http_proxy")
        Environment.SetEnvironmentVariable("http_proxy", Environment.GetEnvironmentVariable(Server))
        Try
            Return CStr(Body())
        Finally
            Environment.SetEnvironmentVariable("http_proxy", Old)
        End Try
    End Function

    <Fact>
    Public Sub CheckUpdateAsksTheUpdateServer()
        Dim Version = GetType(ZAManager.Main).Assembly.GetName().Version.ToString()
        Dim Check = Function(NoUpdate As Boolean) Function() NetWeb.CheckUpdate(NoUpdate, False, "za-manager", Version, "ZA-Manager", "http://www.zam-tools.example/?g=za-manager", "", "", "")
        Assert.Equal("3", ThroughServer("ZAM_SERVER_NEWER", Check(False)))
        Assert.Equal("0", ThroughServer("ZAM_SERVER_SAME", Check(False)))
        Assert.Equal("0", ThroughServer("ZAM_SERVER_NEWER", Check(True)))
    End Sub

    <Fact>
    Public Sub ReportErrorReachesTheServer()
        Dim Report = "Fehler " & Guid.NewGuid().ToString("N")
        Assert.Equal("1", ThroughServer("ZAM_SERVER_NEWER", Function() NetWeb.ReportError("za-manager", Report)))
        Assert.Contains(Report, File.ReadAllText(Environment.GetEnvironmentVariable("ZAM_SERVER_LOG")))
    End Sub
End Class
