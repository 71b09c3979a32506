Imports System.Globalization
Imports System.IO
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Lets the user choose an extra-company tier, an extra-user tier or quantity, and a backup plan,
''' and shows the price total as en-US currency text. The purchase button reads that total back,
''' reads the chosen quantities, then makes two calls to the licensing server in sequence: a session
''' call that exchanges the login token for a temporary purchase token, and an order call that
''' returns an order id, a tracking token and a PayPal link. After the link passes a host check, it
''' opens in a separate browser window and a timer starts. The timer polls the order state every
''' three seconds; once the state reads COMPLETED, it closes the browser and the form.
''' </summary>
Public Class OrdenarComp
    ''' <summary>
    ''' Holds the temporary token returned by the session call. It is cleared before each attempt
    ''' and again once the order call has used it.
    ''' </summary>
    Private TokenSesionCompra As String = ""
    ''' <summary>
    ''' The order id and tracking token below are both set by the order call. The timer does nothing
    ''' until both have values.
    ''' </summary>
    Private OrdenIdSeguimiento As Long = 0
    Private TokenSeguimiento As String = ""
    ''' <summary>
    ''' Polls every 3000 ms. It is started only after the PayPal link opens, and stopped on
    ''' completion or on an exception.
    ''' </summary>
    Private WithEvents TimerSeguimiento As New Timer With {
        .Interval = 3000
    }
    ''' <summary>
    ''' Guards against overlapping ticks. An await inside the tick handler returns control to the
    ''' message loop, so a slow request could otherwise let the next tick send a second status
    ''' query.
    ''' </summary>
    Private ConsultandoEstado As Boolean = False
    ''' <summary>
    ''' Holds the launched browser process so it can be closed on completion. It is Nothing when the
    ''' link was opened through the shell instead.
    ''' </summary>
    Private ProcesoPayPal As Process = Nothing

    ''' <summary>
    ''' Replaces the designer's day entries with the integers 5 to 100. DropDownList stops typed
    ''' text, so SelectedItem is always one of these integers and Convert.ToInt32 on it cannot fail.
    ''' The designer pre-checks the zero-cost options, so the first total shows $0.00.
    ''' </summary>
    Private Sub OrdenarComp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Llenar el combobox con los valores desde 5 hasta 100.
        ComboBox1.Items.Clear()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        Dim i As Integer
        For i = 5 To 100
            ComboBox1.Items.Add(i)
        Next
        ComboBox1.SelectedIndex = -1

        tbTotal.ReadOnly = True
        ActualizarTotal()
    End Sub

    ''' <summary>
    ''' Keeps the combobox quantity and the four fixed user options exclusive. Unchecking the
    ''' options here raises this handler again, but none of them is checked on that pass, so the
    ''' combobox is not cleared and the calls end.
    ''' </summary>
    Private Sub Opciones_CheckedChanged(sender As Object, e As EventArgs) _
    Handles rb01.CheckedChanged, rb02.CheckedChanged, rb03.CheckedChanged, rb04.CheckedChanged,
            rbU01.CheckedChanged, rbU02.CheckedChanged, rbU03.CheckedChanged, rbU04.CheckedChanged, rbU05.CheckedChanged,
            ComboBox1.SelectedIndexChanged, rbB02.CheckedChanged, rbB03.CheckedChanged

        If sender Is ComboBox1 Then
            ' Si seleccionó un valor del combobox, apagar las opciones.
            If ComboBox1.SelectedIndex >= 0 Then
                rbU01.Checked = False
                rbU02.Checked = False
                rbU03.Checked = False
                rbU04.Checked = False
            End If
        Else
            ' Si seleccionó un usuario adicional, desmarcar el combobox.
            If rbU01.Checked OrElse rbU02.Checked OrElse rbU03.Checked OrElse rbU04.Checked Then ComboBox1.SelectedIndex = -1
        End If

        ActualizarTotal()
    End Sub

    ''' <summary>
    ''' Adds one company tier, one user choice and one backup plan, each picked through an ElseIf
    ''' chain so only one price per group counts. For example, rb02 (45), rbU03 (237) and rbB02
    ''' (19.95) give 301.95, shown as "$301.95". The purchase step validates this text, so it is the
    ''' amount gate for ordering.
    ''' </summary>
    Private Sub ActualizarTotal()
        Dim total As Decimal = 0

        ' Precio por 10 compañías adicionales: $35
        If rb01.Checked Then
            total += 35
            ' Precio por 20 compañías adicionales: $45
        ElseIf rb02.Checked Then
            total += 45
            ' Precio por 40 compañías adicionales: $70
        ElseIf rb03.Checked Then
            total += 70
            ' Precio por 100 compañías adicionales: $99
        ElseIf rb04.Checked Then
            total += 99
        End If

        ' Precio por 1 usuario adicional: $99
        ' Precio por 2 usuarios adicionales: $178 (89 por comprar 2 usuarios).
        ' Precio por 3 usuarios adicionales: $237 (79 por comprar 3 usuarios).
        ' Precio por 4 usuarios adicionales: $276 (69 por comprar 4 usuarios).
        ' Si se escoge un valor en el combobox, el costo por cada usuario adicional sera de $59.
        If rbU01.Checked Then
            total += 99
        ElseIf rbU02.Checked Then
            total += 178
        ElseIf rbU03.Checked Then
            total += 237
        ElseIf rbU04.Checked Then
            total += 276
        ElseIf rbU05.Checked AndAlso ComboBox1.SelectedIndex >= 0 Then
            ' The per-user price applies only while rbU05 is checked. For example, 12 chosen in
            ' the combobox adds 12 × 59 = 708.
            total += Convert.ToInt32(ComboBox1.SelectedItem) * 59
        End If

        If rbB02.Checked Then
            total += 19.95D
        ElseIf rbB03.Checked Then
            total += 24.95D
        End If

        ' Formats with the en-US culture so that the purchase step can parse the text back with
        ' the same culture, whatever the machine's regional settings.
        tbTotal.Text = total.ToString("$#,##0.00", CultureInfo.GetCultureInfo("en-US"))
    End Sub

    ''' <summary>
    ''' Maps the checked company option to the quantity its price in ActualizarTotal covers. It
    ''' returns 0 when the "no companies" option is checked.
    ''' </summary>
    Private Function ObtenerCantidadCompanias() As Integer
        If rb01.Checked Then Return 10
        If rb02.Checked Then Return 20
        If rb03.Checked Then Return 40
        If rb04.Checked Then Return 100
        Return 0
    End Function

    ''' <summary>
    ''' Checks the fixed user options first and then the selected combobox quantity. It returns 0
    ''' when neither applies.
    ''' </summary>
    Private Function ObtenerCantidadUsuarios() As Integer
        If rbU01.Checked Then Return 1
        If rbU02.Checked Then Return 2
        If rbU03.Checked Then Return 3
        If rbU04.Checked Then Return 4
        If rbU05.Checked AndAlso ComboBox1.SelectedIndex >= 0 Then Return Convert.ToInt32(ComboBox1.SelectedItem)
        Return 0
    End Function

    ''' <summary>
    ''' Looks for a browser executable at four fixed install paths, in order, and pairs the first
    ''' one found with that browser's private-window flag. It also creates a new, uniquely named
    ''' profile folder under the temp path for each call, so this window runs apart from any browser
    ''' already open.
    ''' </summary>
    Private Sub AbrirPayPal(url As String)
        Dim chromeSystem As String =
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles),
                         "Google\Chrome\Application\chrome.exe")

        Dim chromeUser As String =
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86),
                         "Google\Chrome\Application\chrome.exe")

        Dim edgeX86 As String =
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86),
                         "Microsoft\Edge\Application\msedge.exe")

        Dim edge64 As String =
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles),
                         "Microsoft\Edge\Application\msedge.exe")

        Dim browserPath As String = ""
        Dim privateArg As String = ""

        If File.Exists(chromeSystem) Then
            browserPath = chromeSystem
            privateArg = "--incognito"
        ElseIf File.Exists(chromeUser) Then
            browserPath = chromeUser
            privateArg = "--incognito"
        ElseIf File.Exists(edgeX86) Then
            browserPath = edgeX86
            privateArg = "--inprivate"
        ElseIf File.Exists(edge64) Then
            browserPath = edge64
            privateArg = "--inprivate"
        End If

        ' When no known browser is found, the URL goes to the shell's default handler, and there
        ' is no process left to close later.
        If browserPath = "" Then
            ProcesoPayPal = Nothing
            AbrirDireccion(url)
        Else
            Dim perfilTemp As String =
                Path.Combine(Path.GetTempPath(), "DratavioPayPal-" & Guid.NewGuid().ToString("N"))

            ' Quotes the profile path and the URL so that spaces or ampersands stay inside single
            ' arguments.
            Dim args As String =
                $"--user-data-dir=""{perfilTemp}"" " &
                $"--new-window {privateArg} ""{url}"""

            ProcesoPayPal = Process.Start(New ProcessStartInfo(browserPath, args) _
                                              With {.UseShellExecute = True})
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without setting DialogResult.
    ''' </summary>
    Private Sub ub01_Click(sender As Object, e As EventArgs) Handles ub01.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole purchase start. It validates the total and the login token, creates the
    ''' session, then creates the order, opens PayPal and starts polling. Any failure along the way
    ''' shows one message. The purchase button is disabled only while this runs.
    ''' </summary>
    Private Async Function ProcesarOrdenPayPalAsync() As Task
        ' Validar monto.
        Dim totalOrden As Decimal
        ' Parses the displayed text, including the "$" and group separators, back to a number; for
        ' example, "$1,234.50" gives 1234.50. A result of "$0.00", or anything that does not
        ' parse, stops the purchase with a message.
        If Not Decimal.TryParse(tbTotal.Text,
                            NumberStyles.Currency,
                            CultureInfo.GetCultureInfo("en-US"),
                            totalOrden) OrElse totalOrden <= 0 Then

            DratavioErrorMsg.Show("Debe seleccionar compañías o usuarios.",
                             MsgBoxStyle.Exclamation,
                             "Atención")
            Exit Function
        End If

        Dim tokenLogin As String = LoginScreen.TokenLoginCompra
        Dim companias As Integer = ObtenerCantidadCompanias()
        Dim usuarios As Integer = ObtenerCantidadUsuarios()

        ' The login token must be exactly 64 hexadecimal characters. Because of this check, the
        ' token can be put into the JSON text below without escaping.
        If String.IsNullOrWhiteSpace(tokenLogin) OrElse
       Not Regex.IsMatch(tokenLogin, "^[A-Fa-f0-9]{64}$") Then

            DratavioErrorMsg.Show("No existe una sesión válida para realizar la compra.",
                             MsgBoxStyle.Exclamation,
                             "Atención")
            Exit Function
        End If

        ub02.Enabled = False
        TokenSesionCompra = ""

        Try
            ' =========================================================
            ' Crear sesión temporal segura en el servidor de licencias.
            ' El token real no viaja hacia la pasarela de pago.
            ' =========================================================
            Dim urlSesion As String =
            My.Settings.ServidorCheckout & "CrearSesion"

            ' Builds the request JSON by hand. Only the hex token goes into it.
            Dim bodySesion As String =
            "{""TokenLogin"":""" & tokenLogin & """}"

            Using clienteSesion As New HttpClient()
                Using contenidoSesion As New StringContent(bodySesion,
                                                       Encoding.UTF8,
                                                       "application/json")

                    Dim respuestaSesion As HttpResponseMessage =
                    Await clienteSesion.PostAsync(urlSesion, contenidoSesion)

                    Dim textoSesion As String =
                    Await respuestaSesion.Content.ReadAsStringAsync()

                    ' Reports only the status code for this call; the order call below includes
                    ' the response body in its error instead.
                    If Not respuestaSesion.IsSuccessStatusCode Then _
                    Throw New Exception(
                        "No se pudo validar la sesión de compra. " &
                        respuestaSesion.StatusCode.ToString()
                    )

                    ' Extracts the token with a regex instead of a JSON parser. The "token" key is
                    ' matched case-sensitively, and the value must be 64 hex characters.
                    Dim matchSesion As Match = Regex.Match(
                    textoSesion,
                    """token""\s*:\s*""([A-Fa-f0-9]{64})"""
                )

                    If Not matchSesion.Success Then _
                    Throw New Exception("El servidor no devolvió un token válido.")

                    TokenSesionCompra = matchSesion.Groups(1).Value

                End Using
            End Using

            If String.IsNullOrWhiteSpace(TokenSesionCompra) Then _
            Throw New Exception("No se pudo iniciar la compra.")

            ' =========================================================
            ' Enviar únicamente el token temporal al servidor de pagos.
            ' =========================================================
            Dim urlOrden As String =
            My.Settings.ServidorCheckout & "CrearOrden"

            ' The quantities go in as bare JSON numbers, for example
            ' {"TokenCompra":"…","Companias":20,"Usuarios":3}.
            Dim body As String =
            "{" &
            """TokenCompra"":""" & TokenSesionCompra & """," &
            """Companias"":" & companias & "," &
            """Usuarios"":" & usuarios &
            "}"

            Using cliente As New HttpClient()
                Using contenido As New StringContent(body,
                                                 Encoding.UTF8,
                                                 "application/json")

                    Dim respuesta As HttpResponseMessage =
                    Await cliente.PostAsync(urlOrden, contenido)

                    Dim texto As String =
                    Await respuesta.Content.ReadAsStringAsync()

                    If Not respuesta.IsSuccessStatusCode Then _
                    Throw New Exception("No se pudo crear la orden: " & texto)

                    ' Obtener OrdenId desde la respuesta JSON.
                    Dim matchOrden As Match = Regex.Match(
                    texto,
                    """ordenId""\s*:\s*(\d+)"
                )

                    If Not matchOrden.Success Then _
                    Throw New Exception("El servidor no devolvió un número de orden válido.")

                    OrdenIdSeguimiento =
                    Long.Parse(matchOrden.Groups(1).Value)

                    ' Obtener TokenSeguimiento desde la respuesta JSON.
                    Dim matchTokenSeguimiento As Match = Regex.Match(
                    texto,
                    """tokenSeguimiento""\s*:\s*""([A-Fa-f0-9]{64})"""
                )

                    If Not matchTokenSeguimiento.Success Then _
                    Throw New Exception("El servidor no devolvió el token de seguimiento.")

                    TokenSeguimiento = matchTokenSeguimiento.Groups(1).Value

                    Dim matchPayPal As Match =
                    System.Text.RegularExpressions.Regex.Match(
                        texto,
                        """urlPayPal""\s*:\s*""([^""]+)"""
                    )

                    If Not matchPayPal.Success Then _
                    Throw New Exception("El servidor no devolvió el enlace de PayPal.")

                    Dim urlPayPal As String = matchPayPal.Groups(1).Value

                    Dim uriPayPal As Uri = Nothing

                    ' Accepts only an absolute https URL whose host is exactly paypal.com or ends
                    ' in ".paypal.com". Requiring the dot rejects a host such as "notpaypal.com".
                    If Not Uri.TryCreate(urlPayPal,
                                            UriKind.Absolute,
                                            uriPayPal) OrElse
                        uriPayPal.Scheme <> Uri.UriSchemeHttps OrElse
                        (uriPayPal.Host <> "paypal.com" AndAlso
                        Not uriPayPal.Host.EndsWith(".paypal.com")) Then

                        Throw New Exception("El enlace recibido no pertenece a PayPal.")
                    End If

                    ' The temporary token is dropped once the order exists. The timer starts last,
                    ' after the order id and tracking token are set, so its first tick passes the
                    ' guard.
                    TokenSesionCompra = ""
                    AbrirPayPal(urlPayPal)
                    TimerSeguimiento.Start()
                End Using
            End Using

        Catch ex As Exception
            DratavioErrorMsg.Show("Error iniciando la compra: " & ex.Message,
                             MsgBoxStyle.Critical,
                             "Atención")
        Finally
            ub02.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' Each tick sends one status query. On a non-success status, or a state other than COMPLETED,
    ''' it leaves through Exit Sub; the timer keeps running, and Finally still resets the overlap
    ''' guard.
    ''' </summary>
    Private Async Sub TimerSeguimiento_Tick(sender As Object,
                                            e As EventArgs) _
        Handles TimerSeguimiento.Tick

        If ConsultandoEstado OrElse
       OrdenIdSeguimiento <= 0 OrElse
       TokenSeguimiento = "" Then

            Exit Sub
        End If

        ConsultandoEstado = True

        Try
            Dim url As String =
            My.Settings.ServidorCheckout & "ConsultarEstadoOrden"

            Dim body As String =
            "{""TokenSeguimiento"":""" & TokenSeguimiento & """,""OrdenId"":" & OrdenIdSeguimiento & "}"

            Using cliente As New HttpClient()
                Using contenido As New StringContent(body,
                                                 Encoding.UTF8,
                                                 "application/json")

                    Dim respuesta As HttpResponseMessage =
                    Await cliente.PostAsync(url, contenido)

                    If Not respuesta.IsSuccessStatusCode Then Exit Sub

                    Dim texto As String =
                    Await respuesta.Content.ReadAsStringAsync()

                    ' Matches the completed state case-insensitively, so "completed" also counts.
                    If Not Regex.IsMatch(texto,
                                 """estado""\s*:\s*""COMPLETED""",
                                 RegexOptions.IgnoreCase) Then Exit Sub

                End Using
            End Using

            ' Stops the timer before the browser closes and the dialog shows, so no further ticks
            ' fire.
            TimerSeguimiento.Stop()

            ' Asks the browser to close its window. Errors, for example from a process that has
            ' already ended, are ignored, and the process object is released either way.
            If ProcesoPayPal IsNot Nothing Then
                Try
                    If Not ProcesoPayPal.HasExited Then _
                    ProcesoPayPal.CloseMainWindow()
                Catch
                End Try

                ProcesoPayPal.Dispose()
                ProcesoPayPal = Nothing
            End If

            ' Puts this form in front of the browser window while the message is shown, then
            ' restores the normal z-order.
            Me.TopMost = True
            Me.Activate()
            Me.BringToFront()

            DratavioErrorMsg.ShowOwned(Me,
        "Su orden fue completada correctamente. " &
        "Las compañías y/o usuarios fueron añadidos." & vbCrLf & vbCrLf &
        "Si el navegador se quedó abierto, por favor ciérrelo a su discreción.",
        MsgBoxStyle.Information,
        "Atención")

            Me.TopMost = False

            ' Setting DialogResult to OK tells a caller that used ShowDialog that the order
            ' completed.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' Any exception, unlike a non-success status, ends polling for this order.
            TimerSeguimiento.Stop()

            DratavioErrorMsg.Show(
            "No se pudo verificar el estado de la compra: " & ex.Message,
                             MsgBoxStyle.Exclamation,
                             "Atención")
        Finally
            ConsultandoEstado = False
        End Try
    End Sub

    ''' <summary>
    ''' Awaits the purchase routine, which catches its own exceptions and re-enables this button
    ''' when it finishes.
    ''' </summary>
    Private Async Sub ub02_Click(sender As Object, e As EventArgs) Handles ub02.Click
        Await ProcesarOrdenPayPalAsync()
    End Sub
End Class
