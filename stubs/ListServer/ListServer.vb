' Stand-in for the room-list site www.corvanek.example, which can't be had here. It serves the files
' of one folder over HTTP on 127.0.0.1 only. XATS reaches it through http_proxy, so a request comes
' in proxy form too: "GET http://www.corvanek.example/xats.txt HTTP/1.1" is answered with the file
' xats.txt of the folder; anything else gets 404.
' Usage: mono ListServer.exe PORT FOLDER
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module ListServer
    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim request() As String = Split(reader.ReadLine(), " ")
                While reader.ReadLine() <> ""
                End While
                Dim file As String = Path.Combine(args(1), Path.GetFileName(New Uri(New Uri("http://localhost"), request(1)).AbsolutePath))
                Dim body() As Byte = New Byte() {}
                Dim status As String = "404 Not Found"
                If request(0) = "GET" AndAlso System.IO.File.Exists(file) Then
                    body = System.IO.File.ReadAllBytes(file)
                    status = "200 OK"
                End If
                Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
