' Stand-in for the vendor's update server (Help > Check for Updates). The program reaches it as an
' HTTP proxy (http_proxy=http://127.0.0.1:PORT): a GET for any URL is answered with the file under
' the folder given on the command line at the URL's path, 404 where there is none.
'   mono UpdateServer.exe <folder> <port>
' A TcpListener, because Mono's HttpListener answers 400 to a proxy's request line
' (GET http://host/path) when the host is not one it listens on.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Sub Main(ByVal args() As String)
        Dim root As String = Path.GetFullPath(args(0)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine("Serving " & root & " on 127.0.0.1:" & args(1))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), root)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream, ByVal root As String)
        stream.ReadTimeout = 10000
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        ' Request line: GET http://host/path HTTP/1.1 (through a proxy) or GET /path HTTP/1.1.
        Dim parts() As String = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> ""
        Loop
        Dim target As New Uri(New Uri("http://localhost/"), parts(1))
        Dim file As String = Path.GetFullPath(Path.Combine(root, Uri.UnescapeDataString(target.AbsolutePath).TrimStart("/"c)))
        Dim body() As Byte = New Byte() {}
        Dim status As String = "404 Not Found"
        If parts(0) = "GET" AndAlso file.StartsWith(root) AndAlso IO.File.Exists(file) Then
            body = IO.File.ReadAllBytes(file)
            status = "200 OK"
        End If
        Console.WriteLine(parts(0) & " " & parts(1) & " " & status)
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf &
            "Content-Type: application/octet-stream" & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub
End Module
