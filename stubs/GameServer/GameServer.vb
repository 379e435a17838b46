' Stand-in for the game's web server, not the game itself: it answers a GET for index.cgi,
' ranking.cgi or map.cgi with the file of that name from a folder, as it is, and 404 otherwise.
' Usage: mono GameServer.exe PORT FOLDER   (listens on 127.0.0.1:PORT)
' The program reaches it as an HTTP proxy (http_proxy=http://127.0.0.1:PORT), so a request names
' the game's absolute URL, e.g. "GET http://turbo1.example/game/ranking.cgi HTTP/1.1".
Imports System.Net
Imports System.Net.Sockets

Public Module GameServer
    Public ReadOnly Pages As String() = {"index.cgi", "ranking.cgi", "map.cgi"}

    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("GameServer: 127.0.0.1:" & args(0) & " serving " & args(1))
        Serve(listener, args(1))
    End Sub

    ''' <summary>
    ''' Answers the listener's connections one at a time, for ever, reading the pages afresh each
    ''' time so that a changed file is served at once.
    ''' </summary>
    Public Sub Serve(ByVal listener As TcpListener, ByVal folder As String)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New IO.StreamReader(stream, Text.Encoding.ASCII)
                Dim requestLine As String = reader.ReadLine()
                Console.WriteLine("GameServer: " & requestLine)
                Dim header As String = requestLine
                Do Until String.IsNullOrEmpty(header)
                    header = reader.ReadLine()
                Loop
                Dim target As String = If(requestLine, "").Split(" "c).Skip(1).FirstOrDefault()
                Dim path As String = If(target, "")
                If Uri.IsWellFormedUriString(path, UriKind.Absolute) Then path = New Uri(path).AbsolutePath
                Dim page As String = Array.Find(Pages, Function(p) path.EndsWith("/" & p) OrElse path = p)
                Dim file As String = If(page Is Nothing, "", IO.Path.Combine(folder, page))
                Dim status As String = "200 OK"
                Dim body As Byte()
                If page IsNot Nothing AndAlso IO.File.Exists(file) Then
                    body = IO.File.ReadAllBytes(file)
                Else
                    status = "404 Not Found"
                    body = Text.Encoding.ASCII.GetBytes("Not Found")
                End If
                Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & _
                    "Content-Type: text/html; charset=utf-8" & vbCrLf & _
                    "Content-Length: " & body.Length & vbCrLf & _
                    "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
                stream.Flush()
            End Using
        Loop
    End Sub
End Module
