' Stand-in for the seven SMS gateways, which are outside servers: an HTTP server on 127.0.0.1 that
' the adapters reach through the http_proxy setting, so the gateway addresses in the code stay as
' they are. It prints each request's gateway host and parameters, decoded, and answers with what
' that gateway accepted. It can't serve HTTPS.
' Usage: Gateway PORT
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Web

Module Gateway

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SMS gateway stand-in on 127.0.0.1:" & args(0))
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim target = reader.ReadLine().Split(" "c)(1)
                Do Until reader.ReadLine() = ""
                Loop
                Dim status = "200 OK"
                Dim reply As String
                Try
                    reply = Answer(New Uri(target))
                Catch ex As Exception
                    status = "501 Not Implemented"
                    reply = target & ": " & ex.Message
                End Try
                Console.WriteLine(reply)
                Dim body = Encoding.UTF8.GetBytes(reply)
                Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                                                   "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' The gateway's reply: its host, then each parameter it was given, one a line.
    ''' </summary>
    Private Function Answer(ByVal url As Uri) As String
        Dim query = HttpUtility.ParseQueryString(url.Query)
        Dim reply As New StringBuilder(url.Host & " accepted " & query.Count & " parameters")
        For Each name As String In query
            reply.Append(vbLf & "  " & name & " = " & query(name))
        Next
        Return reply.ToString()
    End Function

End Module
