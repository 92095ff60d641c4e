' Stand-in for the club's web site (https://www.clubsite.example/Logger2Data/), which can't be reached here.
' Listens on 127.0.0.1 at the port given on its command line and answers a request, plain or in proxy form
' (GET http://www.clubsite.example/Logger2Data/BigBen.wav HTTP/1.1), with that file from its Logger2Data folder, or 404.
' A proxy's CONNECT for the https address is answered over TLS as www.clubsite.example (clubsite.pfx; clubsite.crt to trust).
Public Module ClubSite
    Sub Main(args As String())
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Club site stand-in serving http://127.0.0.1:" & args(0) & "/Logger2Data/")
        Serve(listener)
    End Sub

    Public Sub Serve(listener As Net.Sockets.TcpListener)
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logger2Data")
        Dim certificate As New Security.Cryptography.X509Certificates.X509Certificate2(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "clubsite.pfx"), "")
        Do
            Using client = listener.AcceptTcpClient()
                Dim stream As IO.Stream = client.GetStream()
                Dim request() As String = ReadRequest(stream)
                If request(0) = "CONNECT" Then
                    Dim established() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    stream.Write(established, 0, established.Length)
                    Dim tls As New Net.Security.SslStream(stream)
                    tls.AuthenticateAsServer(certificate)
                    stream = tls
                    request = ReadRequest(stream)
                End If
                Dim path As String = request(1)
                Dim fileName As String = IO.Path.Combine(folder, IO.Path.GetFileName(Uri.UnescapeDataString(path)))
                Dim found As Boolean = IO.File.Exists(fileName)
                Dim body() As Byte = If(found, IO.File.ReadAllBytes(fileName), New Byte() {})
                Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & If(found, "200 OK", "404 Not Found") & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    ' Reads a request line and skips its headers
    Private Function ReadRequest(stream As IO.Stream) As String()
        Dim reader As New IO.StreamReader(stream)
        Dim request() As String = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> ""
        Loop
        Return request
    End Function
End Module
