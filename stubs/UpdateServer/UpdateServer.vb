' Stand-in for Check5's update web server www.Lorsaren.net. Usage: mono UpdateServer.exe <folder> [port]
' Listens on 127.0.0.1 (default port 8089); the program reaches it through http_proxy, so requests come
' in proxy form ("GET http://www.Lorsaren.net/Check5/Builds/ProgVersion.txt HTTP/1.1"). Serves
' <folder>/<url path> byte for byte (200) or 404; runs until killed. Mono's HttpListener rejects
' proxy-form requests ("Invalid host"), hence a TcpListener.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Handles one request per connection on a thread-pool worker: reads the request line, discards the
''' headers, resolves the path under root (a path that escapes root gets 404), and replies with
''' Connection: close, sending no body for HEAD.
''' </summary>
Module UpdateServer
    Private root As String

    Function Main(args As String()) As Integer
        If args.Length < 1 OrElse Not Directory.Exists(args(0)) Then
            Console.Error.WriteLine("usage: mono UpdateServer.exe <folder> [port]") : Return 2
        End If
        root = Path.GetFullPath(args(0)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 8089))
        listener.Start()
        Console.WriteLine("UpdateServer serving " & root & " on " & listener.LocalEndpoint.ToString())
        Do
            Dim client = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Function

    Private Sub Serve(client As TcpClient)
        Try
            Using stream = client.GetStream(), reader As New StreamReader(stream, Encoding.ASCII)
                stream.ReadTimeout = 5000
                Dim request = reader.ReadLine()
                If request Is Nothing Then Return
                Do : Loop Until String.IsNullOrEmpty(reader.ReadLine())  ' skip the headers
                Dim parts = request.Split(" "c), status = "404 Not Found", body As Byte() = {}
                If parts.Length >= 2 Then
                    Dim target = parts(1)
                    If Not target.StartsWith("/") Then target = New Uri(target).AbsolutePath
                    target = Uri.UnescapeDataString(target.Split("?"c, "#"c)(0)).TrimStart("/"c)
                    Dim file = Path.GetFullPath(Path.Combine(root, target))
                    If file.StartsWith(root, StringComparison.Ordinal) AndAlso IO.File.Exists(file) Then
                        status = "200 OK" : body = IO.File.ReadAllBytes(file)
                    End If
                End If
                Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                If parts(0) <> "HEAD" Then stream.Write(body, 0, body.Length)
                Console.WriteLine(request & " -> " & status)
            End Using
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub
End Module
