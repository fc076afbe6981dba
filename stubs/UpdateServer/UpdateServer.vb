' Stand-in for the maker's update web server (the version-up check's page and the new exe).
' Usage: UpdateServer.exe PORT FOLDER. Listens on 127.0.0.1:PORT and answers every GET with the
' file of FOLDER named by the request's path, whatever host the request names (so it also
' serves as the program's http_proxy); 404 when there is no such file. A TcpListener, since
' Mono's HttpListener answers 400 for a host that its prefix does not name.
Module UpdateServer

    Sub Main(ByVal args() As String)
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient(), stream As System.Net.Sockets.NetworkStream = client.GetStream()
                Dim reader As New System.IO.StreamReader(stream)
                Dim strLine As String = reader.ReadLine()
                If strLine Is Nothing Then Continue Do
                Dim strTarget As String = strLine.Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim strPath As String = New Uri(New Uri("http://localhost/"), strTarget).AbsolutePath
                Dim strFile As String = System.IO.Path.Combine(args(1), Uri.UnescapeDataString(strPath).TrimStart("/"c))
                Dim data() As Byte = New Byte() {}
                Dim strStatus As String = "404 Not Found"
                Console.WriteLine(strTarget)
                If System.IO.File.Exists(strFile) Then
                    data = System.IO.File.ReadAllBytes(strFile)
                    strStatus = "200 OK"
                End If
                Dim head() As Byte = System.Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & strStatus & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(data, 0, data.Length)
            End Using
        Loop
    End Sub

End Module
