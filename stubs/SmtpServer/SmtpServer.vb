' Stand-in for the mail server the contact page sends through (smtp.live.com, SSL, with credentials):
' a small SMTP server on this machine that offers STARTTLS with its own certificate and AUTH, and
' writes each message it accepts to a folder as received.
'   dotnet SmtpServer.dll <folder> <port> <certificate.pfx>
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

Module SmtpServer

    Sub Main(args As String())
        Dim folder As String = args(0)
        Dim certificate As X509Certificate2 = X509CertificateLoader.LoadPkcs12FromFile(args(2), "")
        Directory.CreateDirectory(folder)
        ' It listens on the loopback address only, so only this machine can send to it.
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.Tasks.Task.Run(Sub() Serve(client, folder, certificate))
        Loop
    End Sub

    Private Sub Serve(client As TcpClient, folder As String, certificate As X509Certificate2)
        Using client
            Dim stream As Stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim writer As New StreamWriter(stream, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
            Dim secure As Boolean = False
            Dim authenticated As Boolean = False
            Dim from As String = Nothing
            Dim recipients As New List(Of String)
            writer.WriteLine("220 smtp.live.com ESMTP ready")
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                Select Case verb
                    Case "EHLO", "HELO"
                        writer.WriteLine("250-smtp.live.com")
                        If Not secure Then writer.WriteLine("250-STARTTLS")
                        writer.WriteLine("250 AUTH LOGIN PLAIN")
                    Case "STARTTLS"
                        writer.WriteLine("220 Ready to start TLS")
                        Dim ssl As New SslStream(stream)
                        ssl.AuthenticateAsServer(certificate, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12 Or SslProtocols.Tls13, False)
                        stream = ssl
                        reader = New StreamReader(ssl, Encoding.ASCII)
                        writer = New StreamWriter(ssl, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                        secure = True
                        authenticated = False
                    Case "AUTH"
                        Dim parts As String() = line.Split(" "c)
                        If Not secure Then
                            writer.WriteLine("538 Encryption required for requested authentication mechanism")
                            Continue Do
                        End If
                        ' Any credentials are accepted, including none: the replies to the prompts
                        ' are read and dropped, and any mechanism ends in success. A real server
                        ' checks them.
                        If parts(1).ToUpperInvariant() = "LOGIN" Then
                            writer.WriteLine("334 VXNlcm5hbWU6")
                            reader.ReadLine()
                            writer.WriteLine("334 UGFzc3dvcmQ6")
                            reader.ReadLine()
                        ElseIf parts.Length < 3 Then
                            writer.WriteLine("334 ")
                            reader.ReadLine()
                        End If
                        authenticated = True
                        writer.WriteLine("235 2.7.0 Authentication successful")
                    Case "MAIL"
                        If Not authenticated Then
                            writer.WriteLine("530 5.7.0 Authentication required")
                        Else
                            from = Address(line)
                            recipients.Clear()
                            writer.WriteLine("250 OK")
                        End If
                    Case "RCPT"
                        If from Is Nothing Then
                            writer.WriteLine("503 5.5.1 Need MAIL command")
                        Else
                            recipients.Add(Address(line))
                            writer.WriteLine("250 OK")
                        End If
                    Case "DATA"
                        If recipients.Count = 0 Then
                            writer.WriteLine("503 5.5.1 Need RCPT command")
                            Continue Do
                        End If
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim message As New StringBuilder()
                        Do
                            Dim data As String = reader.ReadLine()
                            If data Is Nothing OrElse data = "." Then Exit Do
                            message.Append(If(data.StartsWith(".."), data.Substring(1), data)).Append(vbCrLf)
                        Loop
                        ' Nothing is relayed. Each message goes to its own file, with the envelope
                        ' sender and recipients written as headers above it. Names start with the
                        ' UTC ticks and end with a fresh GUID, so they sort by time of receipt and
                        ' two messages don't share a name.
                        File.WriteAllText(Path.Combine(folder, Date.UtcNow.Ticks & "-" & Guid.NewGuid().ToString("N") & ".eml"),
                            "X-Envelope-From: " & from & vbCrLf & "X-Envelope-To: " & String.Join(", ", recipients) & vbCrLf & message.ToString())
                        from = Nothing
                        recipients.Clear()
                        writer.WriteLine("250 OK: queued")
                    Case "RSET"
                        from = Nothing
                        recipients.Clear()
                        writer.WriteLine("250 OK")
                    Case "NOOP"
                        writer.WriteLine("250 OK")
                    Case "QUIT"
                        writer.WriteLine("221 Bye")
                        Exit Do
                    Case Else
                        writer.WriteLine("502 5.5.2 Command not recognized")
                End Select
            Loop
        End Using
    End Sub

    ''' <summary>The address between the angle brackets of a MAIL FROM or RCPT TO line.</summary>
    Private Function Address(line As String) As String
        Dim start As Integer = line.IndexOf("<"c)
        Return line.Substring(start + 1, line.IndexOf(">"c) - start - 1)
    End Function

End Module
