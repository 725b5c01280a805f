' Stand-in for the maker's update and error-report servers (not part of the program). It listens
' on a loopback port as the HTTP proxy that the program's WebClient and My.Computer.Network use
' (http_proxy), answers plain requests and, after CONNECT, TLS requests with the certificate of the
' server names.
' Arguments: port pfx-file log-file [release-exe [release-notes text or file]]
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

''' <summary>
''' Takes one connection at a time and hands each to its own background thread, so a slow client
''' never holds up the next one. Every connection gets exactly one answer and is then closed, which
''' is why Reply always sends "Connection: close". POST bodies from parallel threads are appended to
''' the one log file under LogLock. The "id" answer chains four ZAManager hashes starting from the
''' release file: SHA384 of the file, then SHA256, MD5 and SHA512 of each previous hex text.
''' </summary>
Module UpdateServer
    Private Certificate As X509Certificate2
    Private LogFile As String
    Private Release As String
    Private Notes As String = ""
    Private ReadOnly LogLock As New Object

    Sub Main(Args As String())
        Certificate = New X509Certificate2(Args(1), "")
        LogFile = Args(2)
        If Args.Length > 3 Then Release = Path.GetFullPath(Args(3))
        If Args.Length > 4 Then Notes = If(File.Exists(Args(4)), File.ReadAllText(Args(4)), Args(4))
        Dim Listener As New TcpListener(IPAddress.Loopback, Integer.Parse(Args(0)))
        Listener.Start()
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(Sub() Serve(Client))
            Worker.IsBackground = True
            Worker.Start()
        Loop
    End Sub

    Private Sub Serve(Client As TcpClient)
        Try
            Using Client
                Dim Net As Stream = Client.GetStream()
                Dim Request As String() = ReadHead(Net)
                If Request(0) = "CONNECT" Then
                    Send(Net, Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf))
                    Dim Tls As New SslStream(Net)
                    Tls.AuthenticateAsServer(Certificate)
                    Net = Tls
                    Request = ReadHead(Net)
                End If
                Dim Body As String = ReadBody(Net, Request)
                Dim Target As Uri = New Uri(New Uri("http://localhost"), Request(1))
                Answer(Net, Request(0), Target.AbsolutePath, Web.HttpUtility.ParseQueryString(Target.Query), Body)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>Reads the request line and headers; returns method, target, then the header lines.</summary>
    Private Function ReadHead(Net As Stream) As String()
        Dim Head As New StringBuilder
        Do Until Head.ToString().EndsWith(vbCrLf & vbCrLf)
            Dim B As Integer = Net.ReadByte()
            If B < 0 Then Throw New IOException("Verbindung beendet")
            Head.Append(ChrW(B))
        Loop
        Dim Lines As String() = Head.ToString().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim First As String() = Lines(0).Split(" "c)
        Return {First(0), First(1)}.Concat(Lines.Skip(1)).ToArray()
    End Function

    Private Function ReadBody(Net As Stream, Request As String()) As String
        Dim Length As String = Request.Skip(2).Where(Function(L) L.ToLower().StartsWith("content-length:")).Select(Function(L) L.Substring(15).Trim()).FirstOrDefault()
        If Length Is Nothing Then Return ""
        Dim Data(Integer.Parse(Length) - 1) As Byte
        Dim Done As Integer = 0
        While Done < Data.Length
            Dim N As Integer = Net.Read(Data, Done, Data.Length - Done)
            If N <= 0 Then Exit While
            Done += N
        End While
        Return Encoding.UTF8.GetString(Data, 0, Done)
    End Function

    Private Sub Answer(Net As Stream, Method As String, PathName As String, Query As Specialized.NameValueCollection, Body As String)
        If Method = "POST" Then
            SyncLock LogLock
                File.AppendAllText(LogFile, PathName & " " & Web.HttpUtility.UrlDecode(Body) & vbLf)
            End SyncLock
            Reply(Net, "200 OK", Encoding.UTF8.GetBytes("1"))
        ElseIf PathName = "/appvers.php" Then
            Dim Asked As Version = Nothing
            Dim Newer As Boolean = Release IsNot Nothing AndAlso Version.TryParse(Query("v"), Asked) AndAlso AssemblyName.GetAssemblyName(Release).Version > Asked
            Reply(Net, "200 OK", Encoding.UTF8.GetBytes(If(Newer, "true", "false")))
        ElseIf PathName = "/api/appvers.php" AndAlso Query("v") = "msg" Then
            Reply(Net, "200 OK", Encoding.UTF8.GetBytes(Notes))
        ElseIf PathName = "/api/appvers.php" AndAlso Query("v") = "dwl" Then
            Reply(Net, "200 OK", Encoding.UTF8.GetBytes("http://www.zam-tools.example/downloads/ZA-Manager.exe"))
        ElseIf PathName = "/api/appvers.php" AndAlso Query("v") = "id" AndAlso Release IsNot Nothing Then
            Dim Id As String = ZAManager.ComputeHashofFile(Release, 3)
            Id = ZAManager.ComputeHashofText(Id, 2)
            Id = ZAManager.ComputeHashofText(Id, 0)
            Id = ZAManager.ComputeHashofText(Id, 4)
            Reply(Net, "200 OK", Encoding.UTF8.GetBytes(Id))
        ElseIf PathName = "/downloads/ZA-Manager.exe" AndAlso Release IsNot Nothing Then
            Reply(Net, "200 OK", File.ReadAllBytes(Release))
        Else
            Reply(Net, "404 Not Found", Encoding.UTF8.GetBytes("Not Found"))
        End If
    End Sub

    Private Sub Reply(Net As Stream, Status As String, Content As Byte())
        Send(Net, Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Length: " & Content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf))
        Send(Net, Content)
    End Sub

    Private Sub Send(Net As Stream, Data As Byte())
        Net.Write(Data, 0, Data.Length)
        Net.Flush()
    End Sub
End Module
