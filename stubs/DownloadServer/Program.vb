Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates

' Stand-in for the download servers that the programs reach (www.kitportal.example,
' www.connectivity-check.example, www.deploykit.example). It listens on a loopback port and is
' reached as the programs' HTTP proxy: it answers CONNECT host:443, then speaks TLS with the given
' certificate and serves HTTP itself. GET / answers 200; the kit's two addresses serve the kit file
' with its Content-Length; anything else is 404. Its port is printed on the first line.
' Usage: DownloadServer.exe <certificate.pfx> <kit file>
Module Program

    Private Certificate As X509Certificate2
    Private KitFile As String
    Private ReadOnly KitPaths As String() = {"/portail/download/2/", "/downloads/Deployment_IumKit_x64_SFX.exe"}

    Sub Main(args As String())
        Certificate = New X509Certificate2(args(0), "")
        KitFile = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Console.WriteLine(CType(listener.LocalEndpoint, IPEndPoint).Port)
        Console.Out.Flush()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim request As String() = ReadRequest(stream)
                If request Is Nothing Then Return
                Dim words As String() = request(0).Split(" "c)
                If words(0) = "CONNECT" Then
                    Answer(stream, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    Dim tls As New SslStream(stream)
                    tls.AuthenticateAsServer(Certificate, False, SslProtocols.Tls12, False)
                    stream = tls
                    request = ReadRequest(stream)
                End If
                While request IsNot Nothing
                    Dim keepOpen As Boolean = Respond(stream, request)
                    If Not keepOpen Then Exit While
                    request = ReadRequest(stream)
                End While
            End Using
        Catch ex As Exception ' a connection that fails or is cut ends alone; the server goes on
            Console.WriteLine("connection ended: " & ex.Message)
        End Try
    End Sub

    ''' <summary>The request line and headers, up to the blank line; Nothing when the peer closed.</summary>
    Private Function ReadRequest(stream As Stream) As String()
        Dim lines As New List(Of String)
        Dim line As New Text.StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return Nothing
            If b = 10 Then
                If line.Length = 0 Then Return lines.ToArray()
                lines.Add(line.ToString())
                line.Clear()
            ElseIf b <> 13 Then
                line.Append(ChrW(b))
            End If
        Loop
    End Function

    Private Sub Answer(stream As Stream, message As String)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(message)
        stream.Write(bytes, 0, bytes.Length)
        stream.Flush()
    End Sub

    ''' <summary>Answers one GET; returns whether the connection stays open.</summary>
    Private Function Respond(stream As Stream, request As String()) As Boolean
        Dim words As String() = request(0).Split(" "c)
        Dim target As String = If(words.Length > 1, words(1), "/")
        Console.WriteLine(request(0))
        Dim body As Byte(), status As String, type As String = "text/html"
        If words(0) <> "GET" Then
            status = "405 Method Not Allowed" : body = Text.Encoding.ASCII.GetBytes("<html><body>405</body></html>")
        ElseIf target = "/" Then
            status = "200 OK" : body = Text.Encoding.ASCII.GetBytes("<html><body>OK</body></html>")
        ElseIf KitPaths.Contains(target) Then
            status = "200 OK" : body = File.ReadAllBytes(KitFile) : type = "application/octet-stream"
        Else
            status = "404 Not Found" : body = Text.Encoding.ASCII.GetBytes("<html><body>404 Not Found</body></html>")
        End If
        Answer(stream, "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
               "Content-Length: " & body.Length & vbCrLf & vbCrLf)
        stream.Write(body, 0, body.Length)
        stream.Flush()
        Return Not request.Any(Function(h) h.ToLowerInvariant() = "connection: close")
    End Function

End Module
