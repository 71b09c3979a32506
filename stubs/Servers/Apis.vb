' Stand-in for the licence server's upgrade API and the checkout API (MigrarCompanias,
' OrdenarComp). The licence API links no account and migrates nothing. The checkout API keeps
' sessions and orders in memory; an order stays CREATED: only a test's own POST to
' /prueba/EstadoOrden changes its state.
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions

Module Licencias

    Public Function Responder(ruta As String, texto As String, ByRef estado As Integer) As String
        Dim cuerpo = JsonDocument.Parse(texto).RootElement
        ' TokenLogin only has to be present; its value is never compared with any session, so any
        ' string passes.
        Campo(cuerpo, "TokenLogin")
        Select Case ruta
            Case "/api/servicios/upgrade/vincular"
                Campo(cuerpo, "UsuarioSP26") : Campo(cuerpo, "ContrasenaSP26")
                Return Json(New With {.vinculado = False})
            Case "/api/servicios/upgrade/listar", "/api/servicios/upgrade/migrar", "/api/servicios/upgrade/migrar-nuevamente"
                estado = 403
                Return "No hay una cuenta de la versión anterior vinculada a esta sesión."
        End Select
        estado = 404
        Return "No encontrado"
    End Function

End Module

Module Checkout

    Private Class Orden
        Public Property ordenId As Long
        Public Property tokenSeguimiento As String
        Public Property companias As Integer
        Public Property usuarios As Integer
        Public Property estado As String = "CREATED"
    End Class

    Private ReadOnly Sesiones As New HashSet(Of String)
    Private ReadOnly Ordenes As New List(Of Orden)

    Private Function NuevoToken() As String
        Return Convert.ToHexString(RandomNumberGenerator.GetBytes(32)).ToLowerInvariant()
    End Function

    Public Function Responder(metodo As String, ruta As String, texto As String, ByRef estado As Integer) As String
        SyncLock Ordenes
            If metodo = "GET" AndAlso ruta = "/prueba/Ordenes" Then Return Json(Ordenes)
            Dim cuerpo = JsonDocument.Parse(texto).RootElement
            Select Case ruta
                Case "/api/ServiciosCheckout/CrearSesion"
                    ' Any 64-character hex string counts as a login here; no login is looked up.
                    If Not Regex.IsMatch(Campo(cuerpo, "TokenLogin").GetString(), "^[A-Fa-f0-9]{64}$") Then
                        estado = 401 : Return "Sesión no válida"
                    End If
                    Dim token = NuevoToken()
                    Sesiones.Add(token)
                    Return Json(New With {.token = token})
                Case "/api/ServiciosCheckout/CrearOrden"
                    ' A purchase session serves one order.
                    If Not Sesiones.Remove(Campo(cuerpo, "TokenCompra").GetString()) Then
                        estado = 401 : Return "Sesión de compra no válida"
                    End If
                    ' Order ids count from 1 in each run of this process, because orders live only
                    ' in this in-memory list.
                    Dim o As New Orden With {.ordenId = Ordenes.Count + 1, .tokenSeguimiento = NuevoToken(),
                        .companias = Campo(cuerpo, "Companias").GetInt32(), .usuarios = Campo(cuerpo, "Usuarios").GetInt32()}
                    Ordenes.Add(o)
                    Return Json(New With {o.ordenId, o.tokenSeguimiento, o.estado,
                        .urlPayPal = "https://www.sandbox.paypal.com/checkoutnow?token=" & o.tokenSeguimiento.Substring(0, 17)})
                Case "/api/ServiciosCheckout/ConsultarEstadoOrden", "/prueba/EstadoOrden"
                    Dim id = Campo(cuerpo, "OrdenId").GetInt64()
                    Dim o = Ordenes.Find(Function(x) x.ordenId = id)
                    If o IsNot Nothing AndAlso ruta = "/prueba/EstadoOrden" Then
                        o.estado = Campo(cuerpo, "Estado").GetString()
                    ElseIf o Is Nothing OrElse o.tokenSeguimiento <> Campo(cuerpo, "TokenSeguimiento").GetString() Then
                        estado = 404 : Return "Orden no encontrada"
                    End If
                    Return Json(New With {o.ordenId, o.estado})
            End Select
            estado = 404
            Return "No encontrado"
        End SyncLock
    End Function

End Module
