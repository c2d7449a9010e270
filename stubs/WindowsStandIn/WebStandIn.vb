' Stand-in for the web sites the program reads: a plain HTTP server on 127.0.0.1, reached through
' http_proxy, that answers "GET http://host/path" with the file <folder>/host/path (the query is
' left out), or 404 when there is no such file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Serves proxied GETs on a background thread, one request per connection, from folder/host/path;
''' Stop closes the listener, which makes the blocked accept throw and ends the loop.
''' </summary>
Public Class WebStandIn
    Private Shared listener As TcpListener

    Public Shared Function Start(ByVal folder As String, ByVal port As Integer) As Thread
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim server As New Thread(Sub() Serve(listener, folder)) With {.IsBackground = True}
        server.Start()
        Return server
    End Function

    Public Shared Sub [Stop]()
        listener.Stop()
    End Sub

    Private Shared Sub Serve(ByVal own As TcpListener, ByVal folder As String)
        Try
            Do
                Using client As TcpClient = own.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Dim uri As New Uri(reader.ReadLine().Split(" "c)(1))
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim file As String = Path.Combine(folder, uri.Host & Uri.UnescapeDataString(uri.AbsolutePath))
                    Dim body As Byte() = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), New Byte() {})
                    Dim head As String = If(IO.File.Exists(file), "200 OK", "404 Not Found")
                    Dim header As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & head & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(header, 0, header.Length)
                    stream.Write(body, 0, body.Length)
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub
End Class
