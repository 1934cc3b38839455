' Stand-in for the download servers that the products' addresses name, which can't be reached
' here. Usage: download-server.exe PORT FOLDER. It listens on 127.0.0.1:PORT as the proxy that
' http_proxy names, so each request line holds the full address, and answers with the file in
' FOLDER named as the last segment of the address's path, or 404 when there is none.
Module Server

    Sub Main(ByVal args As String())
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient(), stream As System.Net.Sockets.NetworkStream = client.GetStream()
                Dim reader As New System.IO.StreamReader(stream)
                Dim requestLine As String = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                Dim file As String = System.IO.Path.Combine(args(1), System.IO.Path.GetFileName(New System.Uri(requestLine.Split(" "c)(1)).AbsolutePath))
                Dim found As Boolean = System.IO.File.Exists(file)
                Dim body As Byte() = If(found, System.IO.File.ReadAllBytes(file), New Byte() {})
                Dim status As String = If(found, "200 OK", "404 Not Found")
                Dim head As Byte() = System.Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
