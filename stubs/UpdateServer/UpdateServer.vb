' Stand-in for the update server named in the programs' code (https://updates.example/CE-Updates/SE/),
' which can't be had here. It serves netsims.xml, one product/productinfo entry per program (name,
' version "a.b.c", date, build, download link), and the download itself, over https on this machine.
' stubs/update-server.sh makes its certificate and points the host name at 127.0.0.1, then starts it:
'   UpdateServer.exe newer|same <certificate.pfx> <programs folder> [seconds to run, 0 = until stopped]
' "same" offers each program the version of its .exe in the programs folder, "newer" the next minor
' version (3.9.0 gives 3.10.0).
' The download is this .exe itself: started without arguments (as the programs start a downloaded
' installer) it only says that it stands in for the installer, and ends.
Module UpdateServer
    Private products(,) As String = {{"NetplusLabSim", "Networkpluslabsim-demo.exe"}, {"NetplusCBT", "MiveMex.exe"}}
    Private strxml As String
    Private certificate As X509Certificate2
    Private stopper As Timer

    Sub Main(ByVal args As String())
        If args.Length = 0 Then
            MsgBox("This is the update server's stand-in for the downloaded installer: nothing is installed.", MsgBoxStyle.Information, "Update")
            Return
        End If
        certificate = New X509Certificate2(args(1), "")
        strxml = "<?xml version=""1.0""?>" & vbLf & "<product>" & vbLf
        For i As Integer = 0 To products.GetUpperBound(0)
            Dim strexe As String = Path.Combine(args(2), products(i, 1))
            If File.Exists(strexe) Then
                Dim ver As Version = AssemblyName.GetAssemblyName(strexe).Version
                If args(0) = "newer" Then ver = New Version(ver.Major, ver.Minor + 1, 0, 0)
                strxml &= "  <productinfo><name>" & products(i, 0) & "</name><version>" & ver.ToString(3) & "</version><date>" & Format(Now, "yyyy-MM-dd") & "</date><build>" & ver.ToString() & "</build><link>https://updates.example/CE-Updates/SE/" & products(i, 0) & "-setup.exe</link></productinfo>" & vbLf
            End If
        Next
        strxml &= "</product>" & vbLf
        Dim listener As New TcpListener(IPAddress.Loopback, 443)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Console.WriteLine("update server stand-in: https://updates.example/CE-Updates/SE/netsims.xml (" & args(0) & ")")
        Console.Write(strxml)
        If args.Length > 3 AndAlso Val(args(3)) > 0 Then
            stopper = New Timer(Sub(s) Environment.Exit(0), Nothing, CInt(Val(args(3)) * 1000), Timeout.Infinite)
        End If
        Do
            ThreadPool.QueueUserWorkItem(AddressOf serve_client, listener.AcceptTcpClient())
        Loop
    End Sub

    ' Answers one GET request: netsims.xml, or the download (sent in 20 parts over about
    ' 4 seconds, so that a download shows its progress and can be cancelled), or 404.
    Private Sub serve_client(ByVal state As Object)
        Dim client As TcpClient = state
        Try
            Using ssl As New SslStream(client.GetStream())
                ssl.AuthenticateAsServer(certificate)
                Dim reader As New StreamReader(ssl, Encoding.ASCII)
                Dim strline As String = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                Dim strpath As String = strline.Split(" "c)(1)
                Dim body() As Byte = Nothing
                If strpath = "/CE-Updates/SE/netsims.xml" Then
                    body = Encoding.UTF8.GetBytes(strxml)
                ElseIf strpath.StartsWith("/CE-Updates/SE/") AndAlso strpath.EndsWith("-setup.exe") Then
                    body = File.ReadAllBytes(Assembly.GetExecutingAssembly().Location)
                End If
                Dim strstatus As String = If(body Is Nothing, "404 Not Found", "200 OK")
                If body Is Nothing Then body = New Byte() {}
                Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & strstatus & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                ssl.Write(head, 0, head.Length)
                If strpath.EndsWith(".exe") Then
                    Dim intpartsize As Integer = body.Length \ 20 + 1
                    For ind As Integer = 0 To body.Length - 1 Step intpartsize
                        ssl.Write(body, ind, Math.Min(intpartsize, body.Length - ind))
                        ssl.Flush()
                        Thread.Sleep(200)
                    Next
                Else
                    ssl.Write(body, 0, body.Length)
                End If
                Console.WriteLine("GET " & strpath & " -> " & strstatus)
            End Using
        Catch ex As Security.Authentication.AuthenticationException
            ' a connection closed before any request (a check that the server is up)
        Catch ex As Exception
            Console.WriteLine("request failed: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub
End Module
