' Wraps WebClient calls for an update check, a form POST, a GET with a query string and an error
' report. The first three share one proxy rule: an explicit proxy when a user and a server are
' given, otherwise the system proxy. CheckUpdate and ReportError turn their outcomes and
' exceptions into string codes, while the POST and GET helpers let exceptions reach the caller.
' Before posting, ReportError installs a certificate check that applies to every later request in
' the process.
Imports System.Net
Imports System.Security
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows

Public Class NetWeb
    ''' <summary>
    ''' The return codes are: "0" for skipped, offline or no update; "1" when the user declined; "2"
    ''' when WebAddress was opened; "3" when an update exists but OpenBrowser is False; and "-1" for
    ''' any exception.
    ''' </summary>
    Public Shared Function CheckUpdate(ByVal CMDNoUpdate As Boolean, ByVal OpenBrowser As Boolean, ByVal AppName As String, ByVal AppVers As String, ByVal AppDisplayName As String, ByVal WebAddress As String, ByVal ProxyU As String, ByVal ProxyP As String, ByVal ProxyS As String)
        Try
            ' A file named NoUpdate in the current directory, or CMDNoUpdate, stops the check
            ' before any network access.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CurrentDirectory & "\" & "NoUpdate") = True Or CMDNoUpdate = True Then
                Return "0"
            End If
            If My.Computer.Network.IsAvailable = False Then
                Return "0"
            End If

            Dim webBase As New WebClient
            Dim ncud As New NetworkCredential
            Dim prox As New WebProxy
            ' Nothing and "" compare equal here. So ProxyU = "u" with ProxyS = "" falls back to
            ' the system proxy, and a password is set only when one is given.
            If ProxyU = Nothing Or ProxyS = Nothing Then
                webBase.Proxy = WebRequest.GetSystemWebProxy()
            Else
                ncud.UserName = ProxyU
                If ProxyP <> Nothing Then ncud.Password = ProxyP
                ' A malformed ProxyS makes New Uri throw, and this function then returns "-1".
                prox.Address = New Uri(ProxyS)
                prox.Credentials = ncud
                prox.BypassProxyOnLocal = True
                webBase.Proxy = prox
            End If
            Dim VersWeb As String = webBase.DownloadString("https://api.vendor.example/appvers.php?a=" & AppName & "&v=" & AppVers)

            Dim stp As New Process
            ' Only the exact reply "true" counts as an update. Any other text, such as "True" or
            ' "true" with a trailing newline, yields "0".
            Select Case VersWeb
                Case "true"
                    Dim dlg As DialogResult
                    If OpenBrowser = True Then
                        dlg = MsgBox("Eine neue Version ist verfügbar!" & vbNewLine & vbNewLine & "Jetzt herunterladen?", vbYesNo, AppDisplayName)
                        If dlg = vbYes Then
                            stp.StartInfo.FileName = WebAddress
                            stp.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            stp.Start()
                            Return "2"
                        Else
                            Return "1"
                        End If

                    Else
                        Return "3"
                    End If
                Case "false"
                    Return "0"
                Case Else
                    Return "0"
            End Select
        Catch ex As Exception
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Sends Vars unchanged as a form-encoded body, so callers must escape the values. It returns
    ''' the response body and does not catch exceptions.
    ''' </summary>
    Public Shared Function HTTPStringPost(ByVal WebAddress As String, ByVal Vars As String, ByVal ProxyU As String, ByVal ProxyP As String, ByVal ProxyS As String)
        Dim wr As New WebClient
        Dim ncud As New NetworkCredential
        Dim prox As New WebProxy
        wr.Headers.Clear()
        wr.Headers.Add("Content-Type", "application/x-www-form-urlencoded")

        If ProxyU = Nothing Or ProxyS = Nothing Then
            wr.Proxy = WebRequest.GetSystemWebProxy()
        Else
            ncud.UserName = ProxyU
            If ProxyP <> Nothing Then ncud.Password = ProxyP
            prox.Address = New Uri(ProxyS)
            prox.Credentials = ncud
            prox.BypassProxyOnLocal = True
            wr.Proxy = prox
        End If
        Return wr.UploadString(WebAddress, Vars)
    End Function
    Public Shared Function HTTPStringGet(ByVal WebAddress As String, ByVal Vars As String, ByVal ProxyU As String, ByVal ProxyP As String, ByVal ProxyS As String)
        Dim wr As New WebClient
        Dim ncud As New NetworkCredential
        Dim prox As New WebProxy

        If ProxyU = Nothing Or ProxyS = Nothing Then
            wr.Proxy = WebRequest.GetSystemWebProxy()
        Else
            ncud.UserName = ProxyU
            If ProxyP <> Nothing Then ncud.Password = ProxyP
            prox.Address = New Uri(ProxyS)
            prox.Credentials = ncud
            prox.BypassProxyOnLocal = True
            wr.Proxy = prox
        End If
        ' The query is joined with "?" even when Vars is empty. For example, Vars "a=1" gives
        ' WebAddress followed by "?a=1".
        Return wr.DownloadString(WebAddress & "?" & Vars)
    End Function
    ''' <summary>
    ''' The server reply is ignored: "1" only means the upload did not throw. This method always
    ''' uses the system proxy.
    ''' </summary>
    Public Shared Function ReportError(AppName As String, RepError As String)
        Try
            If My.Computer.Network.IsAvailable = False Then Return "0"
            InternalFunctions.SetCertValidation()
            Dim webBase As New WebClient
            webBase.Proxy = WebRequest.GetSystemWebProxy()
            webBase.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            ' Each value is escaped so that "&" or "=" inside the error text cannot split the
            ' fields. For example, "a&b" is sent as "a%26b".
            Dim postData As String = "n=" & Uri.EscapeDataString(AppName) & "&e=" & Uri.EscapeDataString(RepError)
            webBase.UploadString("https://api.vendor.example/reporterror.php", postData)

            Return "1"
        Catch ex As Exception
            Return "-1"
        End Try
    End Function
End Class
Class InternalFunctions
    ''' <summary>
    ''' Accepts the server certificate only when the SSL policy check reports no errors at all.
    ''' </summary>
    Public Shared Function CertIsValid(ByVal sender As Object, ByVal cert As X509Certificate, ByVal chain As X509Chain, ByVal errors As _
         SslPolicyErrors) As Boolean
        Return errors = SslPolicyErrors.None
    End Function
    Public Shared Sub SetCertValidation()
        ' ServicePointManager is process-wide, so this callback remains in force for later
        ' requests made through WebClient, including those from CheckUpdate and the HTTPString
        ' functions.
        ServicePointManager.ServerCertificateValidationCallback = AddressOf CertIsValid
    End Sub
End Class
