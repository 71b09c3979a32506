Imports System.Net.Http
Imports System.Text
Imports System.Text.Json
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class MigrarCompanias
    ''' <summary>
    ''' Set while a verification request is in flight so that pressing Enter again during the await
    ''' cannot start a second request; the Finally in VerificarAcceso always clears it.
    ''' </summary>
    Private VerificandoAcceso As Boolean = False

    ''' <summary>
    ''' One row of the checklist; Estado drives both what the row shows and whether it can be
    ''' chosen, with only "DISPONIBLE" and "MIGRADA" counted as selectable elsewhere in the form.
    ''' </summary>
    Private Class CompaniaMigracion
        Public Property Nombre As String
        Public Property BaseDatos As String
        Public Property Estado As String

        Public Overrides Function ToString() As String
            Dim Texto As String = Nombre & " [" & BaseDatos & "]"
            ' Available companies show just name and database, so any other state is visible in
            ' the row, e.g. "Acme [acme_db] - MIGRADA".
            If Estado <> "DISPONIBLE" Then Texto &= " - " & Estado
            Return Texto
        End Function
    End Class

    Private Sub MigrarCompanias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clbCompanias.CheckOnClick = True
        tbPasswordSP26.PasswordChar = "*"
        tbUsuarioSP26.Focus()
    End Sub

    ''' <summary>
    ''' Enter in either box moves focus to the first empty credential field, and only when both hold
    ''' text does it start the verification.
    ''' </summary>
    Private Sub Credenciales_KeyDown(sender As Object, e As KeyEventArgs) Handles tbUsuarioSP26.KeyDown, tbPasswordSP26.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Suppressing the key press keeps Enter from being processed further by the text box after
        ' it has been handled here.
        e.SuppressKeyPress = True
        If String.IsNullOrWhiteSpace(tbUsuarioSP26.Text) Then
            tbUsuarioSP26.Focus()
        ElseIf String.IsNullOrWhiteSpace(tbPasswordSP26.Text) Then
            tbPasswordSP26.Focus()
        Else
            VerificarAcceso()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the password between masked and plain text, then returns focus to the box so typing
    ''' can continue.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If tbPasswordSP26.PasswordChar = "*" Then
            tbPasswordSP26.PasswordChar = ""
        Else
            tbPasswordSP26.PasswordChar = "*"
        End If
        tbPasswordSP26.Focus()
    End Sub

    Private Async Sub VerificarAcceso()
        If VerificandoAcceso Then Exit Sub

        ' Only the user name is trimmed; the password is sent exactly as typed, so leading or
        ' trailing spaces count.
        Dim UsuarioSP26 As String = tbUsuarioSP26.Text.Trim()
        Dim PasswordSP26 As String = tbPasswordSP26.Text

        If UsuarioSP26 = "" Then
            tbUsuarioSP26.Focus()
            Exit Sub
        End If
        If PasswordSP26 = "" Then
            tbPasswordSP26.Focus()
            Exit Sub
        End If
        ' Every request in this form carries this token, so without it nothing can be verified,
        ' listed or migrated.
        If String.IsNullOrWhiteSpace(LoginScreen.TokenLoginCompra) Then
            DratavioErrorMsg.Show("La sesión de SP27 no está disponible. Inicie sesión nuevamente.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        VerificandoAcceso = True
        Try
            Dim Body = New With {.TokenLogin = LoginScreen.TokenLoginCompra, .UsuarioSP26 = UsuarioSP26, .ContrasenaSP26 = PasswordSP26}
            Dim json As String = JsonConvert.SerializeObject(Body)

            Using Client As New HttpClient()
                Client.Timeout = TimeSpan.FromSeconds(30)

                Using content As New StringContent(json, Encoding.UTF8, "application/json")
                    Dim url As String = My.Settings.ServidorLicencias & "vincular"
                    Using response As HttpResponseMessage = Await Client.PostAsync(url, content)
                        Dim responseBody As String = Await response.Content.ReadAsStringAsync()

                        If Not response.IsSuccessStatusCode Then
                            Dim statusCode As Integer = CInt(response.StatusCode)
                            ' A non-success response shows the server's body text as the message,
                            ' or a fixed note when the body is blank.
                            Dim detalleError As String = If(String.IsNullOrWhiteSpace(responseBody), "Sin detalles del servidor.", responseBody)
                            DratavioErrorMsg.Show(detalleError, MsgBoxStyle.Exclamation, "Atención")
                            Exit Sub
                        End If

                        Dim Resultado As JObject = JObject.Parse(responseBody)
                        ' Companies are loaded only when the response reports "vinculado" as true;
                        ' any other answer leaves the list as it was.
                        If Resultado.Value(Of Boolean)("vinculado") Then
                            Await CargarCompaniasVersionPrevia()
                        Else
                            DratavioErrorMsg.Show("No se pudo verificar el administrador.", MsgBoxStyle.Exclamation, "Atención")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            DratavioErrorMsg.Show("Error verificando acceso: " & ex.Message, MsgBoxStyle.Critical, "Atención")
        Finally
            VerificandoAcceso = False
        End Try
    End Sub

    Private Async Function CargarCompaniasVersionPrevia() As Task
        ' The list, button and counters are reset before the request, so a failed or rejected load
        ' leaves an empty, disabled list rather than stale companies from an earlier
        ' administrator.
        clbCompanias.Items.Clear()
        clbCompanias.Enabled = False
        ub02.Enabled = False
        lbTotalCompanias.Text = "0"
        lbCupos.Text = "0"

        Try
            Dim body = New With {.TokenLogin = LoginScreen.TokenLoginCompra}
            Dim json As String = JsonConvert.SerializeObject(body)

            Using http As New HttpClient()
                http.Timeout = TimeSpan.FromSeconds(60)

                Using content As New StringContent(json, Encoding.UTF8, "application/json")
                    Dim url As String = My.Settings.ServidorLicencias & "listar"

                    Using response As HttpResponseMessage = Await http.PostAsync(url, content)
                        Dim responseBody As String = Await response.Content.ReadAsStringAsync()

                        If Not response.IsSuccessStatusCode Then
                            Dim statusCode As Integer = CInt(response.StatusCode)
                            Dim detalleError As String = If(String.IsNullOrWhiteSpace(responseBody), "Sin detalles del servidor.", responseBody)
                            DratavioErrorMsg.Show(detalleError, MsgBoxStyle.Exclamation, "Atención")
                            Exit Function
                        End If

                        Dim resultado As JObject = JObject.Parse(responseBody)
                        lbTotalCompanias.Text = resultado.Value(Of Integer)("totalCompaniasSP26").ToString()
                        lbCupos.Text = resultado.Value(Of Integer)("cuposDisponibles").ToString()

                        ' Each element of "companias" becomes one row, using displayName, dbName
                        ' and estado.
                        For Each compania As JObject In CType(resultado("companias"), JArray)
                            Dim nuevaCompania As New CompaniaMigracion With {
                                .Nombre = compania.Value(Of String)("displayName"),
                                .BaseDatos = compania.Value(Of String)("dbName"),
                                .Estado = If(compania.Value(Of String)("estado").Equals("COMPLETED", StringComparison.OrdinalIgnoreCase), "MIGRADA", compania.Value(Of String)("estado"))
                            }
                            clbCompanias.Items.Add(nuevaCompania)
                        Next
                        ' The list is enabled only when at least one company came back.
                        clbCompanias.Enabled = clbCompanias.Items.Count > 0
                    End Using
                End Using
            End Using
        Catch ex As Exception
            DratavioErrorMsg.Show("Error cargando compañías: " & ex.Message, MsgBoxStyle.Critical, "Atención")
        End Try
    End Function

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so the row being toggled is read from
    ''' e.NewValue while every other row uses its current state.
    ''' </summary>
    Private Sub clbCompanias_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbCompanias.ItemCheck
        Dim cantidadNuevas As Integer = 0
        Dim cantidadSeleccionadas As Integer = 0
        Dim cuposDisponibles As Integer = CInt(Val(lbCupos.Text))

        For i As Integer = 0 To clbCompanias.Items.Count - 1
            Dim estaChequeado As Boolean = If(i = e.Index, e.NewValue = CheckState.Checked, clbCompanias.GetItemChecked(i))
            If Not estaChequeado Then Continue For

            Dim compania As CompaniaMigracion = DirectCast(clbCompanias.Items(i), CompaniaMigracion)
            If compania.Estado <> "DISPONIBLE" AndAlso compania.Estado <> "MIGRADA" Then
                ' Cancelling the new value here is what stops a row in a state other than
                ' "DISPONIBLE" or "MIGRADA" from being checked.
                If i = e.Index Then e.NewValue = CheckState.Unchecked
                Continue For
            End If

            cantidadSeleccionadas += 1
            If compania.Estado = "DISPONIBLE" Then cantidadNuevas += 1
        Next

        ' New migrations consume quota and re-migrations do not. Example: quota 2, two
        ' "DISPONIBLE" and one "MIGRADA" checked gives 3 selected and 2 new, so the button is
        ' enabled; a third "DISPONIBLE" makes 3 new and disables it.
        ub02.Enabled = cantidadSeleccionadas > 0 AndAlso cantidadNuevas <= cuposDisponibles
        ' When only already migrated rows are checked, the button reads "Migrar nuevamente".
        ub02.Text = If(cantidadNuevas = 0 AndAlso cantidadSeleccionadas > 0, "Migrar nuevamente", "Migrar")
    End Sub

    Private Sub ck01_CheckedChanged(sender As Object, e As EventArgs) Handles ck01.CheckedChanged
        For i As Integer = 0 To clbCompanias.Items.Count - 1
            Dim compania As CompaniaMigracion = DirectCast(clbCompanias.Items(i), CompaniaMigracion)
            ' Checking the box checks only "DISPONIBLE" rows, whatever the quota; unchecking it
            ' clears every row. Each SetItemChecked raises ItemCheck, so the button is recomputed
            ' and stays disabled if the new rows exceed the quota.
            clbCompanias.SetItemChecked(i, ck01.Checked AndAlso compania.Estado = "DISPONIBLE")
        Next
    End Sub

    Private Sub ub01_Click(sender As Object, e As EventArgs) Handles ub01.Click
        Me.Close()
    End Sub

    Private Async Sub ub02_Click(sender As Object, e As EventArgs) Handles ub02.Click
        Dim seleccionadas As New List(Of CompaniaMigracion)
        ' The checked rows are filtered and counted again here rather than relying on the button's
        ' enabled state.
        For Each item As Object In clbCompanias.CheckedItems
            Dim compania As CompaniaMigracion = DirectCast(item, CompaniaMigracion)
            If compania.Estado = "DISPONIBLE" OrElse compania.Estado = "MIGRADA" Then seleccionadas.Add(compania)
        Next

        If seleccionadas.Count = 0 Then Exit Sub

        Dim cuposDisponibles As Integer = CInt(Val(lbCupos.Text))
        Dim nuevas As Integer = 0
        Dim yaMigradas As Integer = 0

        For Each compania In seleccionadas
            If compania.Estado = "DISPONIBLE" Then nuevas += 1
            If compania.Estado = "MIGRADA" Then yaMigradas += 1
        Next

        If nuevas > cuposDisponibles Then
            DratavioErrorMsg.Show("No hay suficientes cupos disponibles para migrar las compañías seleccionadas.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If
        ' Re-migrating replaces existing data, so it is refused while Variables.CompOn is true.
        If yaMigradas > 0 AndAlso Variables.CompOn Then
            DratavioErrorMsg.Show("Cierre la compañía abierta antes de migrar nuevamente.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        Dim mensaje As String = "¿Está seguro que desea procesar " & seleccionadas.Count & " compañía(s)?"
        If yaMigradas > 0 Then mensaje &= vbCrLf & "Se reemplazarán los datos SP27 de " & yaMigradas & " compañía(s)."

        If DratavioErrorMsg.Show(mensaje, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atención") <> MsgBoxResult.Yes Then Exit Sub

        ' The controls are locked for the whole loop so the selection cannot change while requests
        ' are running.
        ub02.Enabled = False
        ck01.Enabled = False
        clbCompanias.Enabled = False

        Dim procesadas As Integer = 0
        Dim migradasNuevas As Integer = 0
        Dim errores As New List(Of String)

        Try
            Using http As New HttpClient()
                ' One client serves every company in turn, and each request may take up to sixty
                ' minutes.
                http.Timeout = TimeSpan.FromMinutes(60)

                For Each compania In seleccionadas
                    Dim esNueva As Boolean = compania.Estado = "DISPONIBLE"
                    Dim accion As String = If(esNueva, "migrar", "migrar-nuevamente")
                    Dim url As String = My.Settings.ServidorLicencias & accion

                    Try
                        ' Each request carries a single database name, so one company's failure
                        ' does not affect the others.
                        Dim body = New With {.TokenLogin = LoginScreen.TokenLoginCompra, .Companias = New List(Of String) From {compania.BaseDatos}}
                        Dim json As String = JsonConvert.SerializeObject(body)

                        Using content As New StringContent(json, Encoding.UTF8, "application/json")
                            Using response As HttpResponseMessage = Await http.PostAsync(url, content)
                                Dim responseBody As String = Await response.Content.ReadAsStringAsync()

                                If Not response.IsSuccessStatusCode Then
                                    Throw New Exception("HTTP " & CInt(response.StatusCode) & ": " & responseBody)
                                End If

                                Dim resultado As JObject = JObject.Parse(responseBody)
                                ' A company counts as done only with a success status and
                                ' "migrado" true; otherwise the exception is recorded below and
                                ' the loop continues with the next company.
                                If Not resultado.Value(Of Boolean)("migrado") Then Throw New Exception("El servidor no confirmó la migración.")
                            End Using
                        End Using

                        If esNueva Then migradasNuevas += 1
                        ' Marking the row "MIGRADA" means a later attempt on it uses the
                        ' repeat-migration call and no longer counts against the quota.
                        compania.Estado = "MIGRADA"
                        procesadas += 1
                    Catch ex As Exception
                        errores.Add(compania.BaseDatos & ": " & ex.Message)
                    End Try

                    ' Repaints the list after each company so the row text built from Estado can
                    ' be redrawn.
                    clbCompanias.Refresh()
                Next
            End Using
        Catch ex As Exception
            DratavioErrorMsg.Show("Error general de migración: " & ex.Message, MsgBoxStyle.Critical, "Atención")
        Finally
            ' Clearing ck01 raises its handler, which unchecks every row; the explicit loop
            ' unchecks them again. The button then stays disabled until a new selection is made.
            ck01.Checked = False
            For i As Integer = 0 To clbCompanias.Items.Count - 1
                clbCompanias.SetItemChecked(i, False)
            Next
            clbCompanias.Enabled = True
            ck01.Enabled = True
            ub02.Enabled = False
            ' The quota shown drops only by the companies that were new and succeeded, never below
            ' zero. Example: 3 shown and 2 new migrated gives 1; 0 shown and 1 migrated stays 0.
            lbCupos.Text = Math.Max(0, Val(lbCupos.Text) - migradasNuevas).ToString()
            clbCompanias.Refresh()
        End Try

        If errores.Count = 0 Then
            DratavioErrorMsg.Show("Migración completada.", MsgBoxStyle.OkOnly, "Atención")
        Else
            ' The summary lists one "database: message" line per failed company beneath the
            ' processed and failed counts.
            Dim mensajeError As String = "Compañías procesadas: " & procesadas & vbCrLf & "Compañías con errores: " & errores.Count & vbCrLf & vbCrLf & String.Join(vbCrLf, errores)
            DratavioErrorMsg.Show(mensajeError, MsgBoxStyle.Exclamation, "Atención")
        End If
    End Sub

End Class
