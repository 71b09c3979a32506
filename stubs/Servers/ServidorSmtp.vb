' Stand-in for the SMTP server (Database.WithAWS, PrintForms.SendEmails): 127.0.0.1:587 with
' STARTTLS (certificate cert/smtp.crt + cert/smtp.key, made by certificado.sh) and AUTH PLAIN or
' LOGIN after it. Each message it accepts is kept as a .eml file in the mail folder.
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security
Imports System.Security.Cryptography.X509Certificates

Public Class ServidorSmtp

    Private ReadOnly Certificado As X509Certificate2
    Private ReadOnly Carpeta As String
    Private Shared Contador As Integer

    Public Sub New(carpetaCert As String, carpetaCorreo As String)
        Certificado = X509Certificate2.CreateFromPemFile(Path.Combine(carpetaCert, "smtp.crt"), Path.Combine(carpetaCert, "smtp.key"))
        Carpeta = carpetaCorreo
        Directory.CreateDirectory(Carpeta)
    End Sub

    Public Sub Iniciar()
        Dim escucha As New TcpListener(IPAddress.Loopback, 587)
        escucha.Start()
        Task.Run(Sub()
                     While True
                         Dim cliente = escucha.AcceptTcpClient()
                         Task.Run(Sub() Atender(cliente))
                     End While
                 End Sub)
    End Sub

    Private Sub Atender(cliente As TcpClient)
        Dim flujo As Stream = cliente.GetStream()
        Dim lector As New StreamReader(flujo, Encoding.Latin1)
        Dim escritor As New StreamWriter(flujo, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
        Dim tls = False, autenticado = False
        Dim remitente As String = Nothing
        Dim destinos As New List(Of String)
        Try
            escritor.WriteLine("220 127.0.0.1 ESMTP")
            Do
                Dim linea = lector.ReadLine()
                If linea Is Nothing Then Exit Do
                Dim orden = linea.Split(" "c)(0).ToUpperInvariant()
                Select Case orden
                    Case "EHLO"
                        escritor.WriteLine("250-127.0.0.1")
                        escritor.WriteLine(If(tls, "250-AUTH PLAIN LOGIN", "250-STARTTLS"))
                        escritor.WriteLine("250 8BITMIME")
                    Case "HELO", "NOOP"
                        escritor.WriteLine("250 OK")
                    Case "STARTTLS"
                        escritor.WriteLine("220 2.0.0 Listo para TLS")
                        Dim ssl As New SslStream(flujo)
                        ssl.AuthenticateAsServer(Certificado, False, Authentication.SslProtocols.Tls Or Authentication.SslProtocols.Tls12, False)
                        flujo = ssl
                        lector = New StreamReader(flujo, Encoding.Latin1)
                        escritor = New StreamWriter(flujo, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                        tls = True
                    Case "AUTH"
                        ' Neither the credentials nor a repeated AUTH are checked here: every
                        ' accepted mechanism ends in 235, even with an AUTH PLAIN initial response
                        ' that is not read at all. A server following the SMTP AUTH standard
                        ' answers 535 to wrong credentials and 503 to a second AUTH in the same
                        ' session.
                        If Not tls Then escritor.WriteLine("530 5.7.0 Debe usar STARTTLS primero") : Continue Do
                        Dim partes = linea.Split(" "c)
                        Dim mecanismo = If(partes.Length > 1, partes(1).ToUpperInvariant(), "")
                        If mecanismo = "PLAIN" Then
                            If partes.Length < 3 Then escritor.WriteLine("334 ") : lector.ReadLine()
                        ElseIf mecanismo = "LOGIN" Then
                            If partes.Length < 3 Then escritor.WriteLine("334 VXNlcm5hbWU6") : lector.ReadLine()
                            escritor.WriteLine("334 UGFzc3dvcmQ6") : lector.ReadLine()
                        Else
                            escritor.WriteLine("504 5.5.4 Mecanismo no admitido") : Continue Do
                        End If
                        autenticado = True
                        escritor.WriteLine("235 2.7.0 Autenticado")
                    Case "MAIL"
                        If Not autenticado Then escritor.WriteLine("530 5.7.0 Autenticación requerida") : Continue Do
                        remitente = Direccion(linea) : destinos.Clear()
                        escritor.WriteLine("250 OK")
                    Case "RCPT"
                        If remitente Is Nothing Then escritor.WriteLine("503 5.5.1 Falta MAIL") : Continue Do
                        destinos.Add(Direccion(linea))
                        escritor.WriteLine("250 OK")
                    Case "DATA"
                        If destinos.Count = 0 Then escritor.WriteLine("503 5.5.1 Falta RCPT") : Continue Do
                        escritor.WriteLine("354 Termine con <CRLF>.<CRLF>")
                        Dim mensaje As New StringBuilder()
                        mensaje.Append("X-Envelope-From: " & remitente & vbCrLf)
                        mensaje.Append("X-Envelope-To: " & String.Join(", ", destinos) & vbCrLf)
                        Do
                            Dim l = lector.ReadLine()
                            If l Is Nothing OrElse l = "." Then Exit Do
                            If l.StartsWith("..") Then l = l.Substring(1)
                            mensaje.Append(l & vbCrLf)
                        Loop
                        Guardar(mensaje.ToString())
                        remitente = Nothing : destinos.Clear()
                        escritor.WriteLine("250 2.0.0 Mensaje guardado")
                    Case "RSET"
                        remitente = Nothing : destinos.Clear()
                        escritor.WriteLine("250 OK")
                    Case "QUIT"
                        escritor.WriteLine("221 2.0.0 Adiós")
                        Exit Do
                    Case Else
                        escritor.WriteLine("502 5.5.2 Orden no reconocida")
                End Select
            Loop
        Catch ex As Exception
            Console.WriteLine("SMTP: " & ex.GetBaseException().Message)
        Finally
            cliente.Close()
        End Try
    End Sub

    ' "MAIL FROM:<a@b>" or "RCPT TO:<a@b>" gives a@b.
    Private Shared Function Direccion(linea As String) As String
        Dim i = linea.IndexOf("<"c), j = linea.IndexOf(">"c)
        If i >= 0 AndAlso j > i Then Return linea.Substring(i + 1, j - i - 1)
        Return linea.Substring(linea.IndexOf(":"c) + 1).Trim()
    End Function

    ' Written under another name first, so a reader never sees half a message.
    Private Sub Guardar(mensaje As String)
        Dim n = Threading.Interlocked.Increment(Contador)
        Dim nombre = Path.Combine(Carpeta, Date.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & n.ToString("0000") & ".eml")
        File.WriteAllText(nombre & ".tmp", mensaje, Encoding.Latin1)
        File.Move(nombre & ".tmp", nombre)
        Console.WriteLine("SMTP: " & nombre)
    End Sub

End Class
