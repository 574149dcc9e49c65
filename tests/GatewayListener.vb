Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the SMS gateways for a test: it is made the proxy of every web request, records the URL
''' that each request asks for and answers with that URL.
''' </summary>
Public NotInheritable Class GatewayListener
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free port, which New reads back from LocalEndpoint.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Public ReadOnly Requests As New List(Of String)

    Public Sub New()
        listener.Start()
        ' DefaultWebProxy is process-wide, which is why test parallelization is off. After Dispose
        ' it still points at this now-closed port.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
        listener.BeginAcceptTcpClient(AddressOf Answer, Nothing)
    End Sub

    Private Sub Answer(ByVal accepted As IAsyncResult)
        ' Stop completes the pending accept, and its EndAcceptTcpClient then throws
        ' ObjectDisposedException, which is swallowed here.
        Try
            Using client = listener.EndAcceptTcpClient(accepted), stream = client.GetStream()
                ' The next accept is queued before this client is served, so later requests are
                ' still answered.
                listener.BeginAcceptTcpClient(AddressOf Answer, Nothing)
                Dim reader As New StreamReader(stream)
                Dim url = reader.ReadLine().Split(" "c)(1)
                While reader.ReadLine() <> ""
                End While
                SyncLock Requests
                    Requests.Add(url)
                End SyncLock
                Dim reply = Encoding.UTF8.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Connection: close" & vbCrLf &
                                                   "Content-Length: " & url.Length & vbCrLf & vbCrLf & url)
                stream.Write(reply, 0, reply.Length)
            End Using
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
