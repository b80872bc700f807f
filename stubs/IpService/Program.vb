' Stand-in for the IP address service that AeroForm asks for the caller's address, which no machine
' here reaches. It listens on 127.0.0.1 on the port given as its argument and answers each HTTP
' request with 200 and a text/plain body holding the address of the connection's remote end, as the
' real service answers with the address it sees. The program reaches it as its HTTP proxy.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program

    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("listening on " & listener.LocalEndpoint.ToString())
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client)
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        ' The request line and headers end at the first empty line; a GET has no body.
        Do While Not String.IsNullOrEmpty(reader.ReadLine())
        Loop
        Dim body As Byte() = Encoding.ASCII.GetBytes(CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString())
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf &
            "Content-Type: text/plain" & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

End Module
