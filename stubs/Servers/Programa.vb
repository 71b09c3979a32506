' Stand-in for the outside servers the program calls, all on 127.0.0.1: the update server
' (port 8027, files of www/), the licence server's upgrade API (8028, always refuses), the
' checkout API (8029, orders stay unpaid) and SMTP with STARTTLS (587, ServidorSmtp.vb).
' Arguments: the folder holding www/ and cert/, then the folder that keeps received mail.
Module Programa

    Private Www As String

    Sub Main(args As String())
        Dim carpeta = If(args.Length > 0, args(0), AppContext.BaseDirectory)
        Dim correo = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "correo-smtp"))
        Www = Path.GetFullPath(Path.Combine(carpeta, "www"))
        Dim http As New HttpListener()
        For Each puerto In {8027, 8028, 8029}
            http.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        Next
        http.Start()
        Call New ServidorSmtp(Path.Combine(carpeta, "cert"), correo).Iniciar()
        Console.WriteLine("Servidores en 127.0.0.1: 8027, 8028, 8029, 587; correo en " & correo)
        While True
            Dim ctx = http.GetContext()
            Task.Run(Sub() Atender(ctx))
        End While
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        Dim estado = 200
        Dim tipo = "application/json; charset=utf-8"
        Dim datos As Byte() = Nothing
        Try
            Dim ruta = ctx.Request.Url.AbsolutePath
            Dim texto = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
            Dim respuesta As String = Nothing
            Select Case ctx.Request.Url.Port
                Case 8027
                    datos = Archivo(ruta, estado)
                    tipo = If(ruta.EndsWith(".txt"), "text/plain", "application/octet-stream")
                Case 8028
                    respuesta = Licencias.Responder(ruta, texto, estado)
                Case Else
                    respuesta = Checkout.Responder(ctx.Request.HttpMethod, ruta, texto, estado)
            End Select
            If respuesta IsNot Nothing Then datos = Encoding.UTF8.GetBytes(respuesta)
        Catch ex As Exception
            ' A body that is not the JSON the call expects.
            estado = 400
            datos = Encoding.UTF8.GetBytes(ex.Message)
            tipo = "text/plain; charset=utf-8"
        End Try
        Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.Url.ToString() & " -> " & estado)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = tipo
        ctx.Response.ContentLength64 = datos.Length
        ctx.Response.OutputStream.Write(datos, 0, datos.Length)
        ctx.Response.Close()
    End Sub

    ' GET of a file under www/, for example /SP27/version.txt.
    Private Function Archivo(ruta As String, ByRef estado As Integer) As Byte()
        Dim f = Path.GetFullPath(Path.Combine(Www, Uri.UnescapeDataString(ruta).TrimStart("/"c)))
        If f.StartsWith(Www & Path.DirectorySeparatorChar) AndAlso File.Exists(f) Then Return File.ReadAllBytes(f)
        estado = 404
        Return Encoding.UTF8.GetBytes("No encontrado")
    End Function

    Public Function Json(valor As Object) As String
        Return JsonSerializer.Serialize(valor)
    End Function

    Public Function Campo(cuerpo As JsonElement, nombre As String) As JsonElement
        Dim v As JsonElement
        If cuerpo.ValueKind <> JsonValueKind.Object OrElse Not cuerpo.TryGetProperty(nombre, v) Then
            Throw New Exception("Falta " & nombre)
        End If
        Return v
    End Function

End Module
