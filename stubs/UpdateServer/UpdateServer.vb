' Stand-in for the update server that Check for Update asks (www.tk.example), which can't be had
' here. It listens on 127.0.0.1 at the port it is given and answers a GET whose path ends in
' /apps/chrono/version.log with the text of the version file it is given, read anew for each
' request, and 404 to anything else. The program reaches it through http_proxy, which makes
' WebClient send the request line in absolute form (GET http://www.tk.example/... HTTP/1.1).
' Use: mono UpdateServer.exe PORT VERSIONFILE
Module UpdateServer

    Sub Main(ByVal args() As String)
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        Listener.Start()
        Console.WriteLine("Update server stand-in listening on 127.0.0.1:" & args(0))
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Answer(Client.GetStream(), args(1))
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal Stream As NetworkStream, ByVal VersionFile As String)
        Dim Reader As New StreamReader(Stream, Encoding.ASCII)
        Dim Request() As String = (Reader.ReadLine() & "").Split(" "c)
        Dim Header As String = Reader.ReadLine()
        Do While Header <> ""
            Header = Reader.ReadLine()
        Loop
        Dim Status As String = "404 Not Found"
        Dim Body As String = "Not Found"
        If Request(0) = "GET" AndAlso Request.Length > 1 AndAlso Request(1).EndsWith("/apps/chrono/version.log") Then
            Status = "200 OK"
            Body = File.ReadAllText(VersionFile)
        End If
        Console.WriteLine(String.Join(" ", Request) & " -> " & Status)
        Dim Content() As Byte = Encoding.ASCII.GetBytes(Body)
        Dim Head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Type: text/plain" & vbCrLf & "Content-Length: " & Content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        Stream.Write(Head, 0, Head.Length)
        Stream.Write(Content, 0, Content.Length)
    End Sub

End Module
