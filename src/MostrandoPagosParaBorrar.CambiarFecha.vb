Imports MySqlConnector

Partial Public Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves payments from the old date in valor2 to the new date in valor1. Both the payment date
    ''' and the service date are changed inside one transaction, so they either both change or
    ''' neither does.
    ''' </summary>
    Private Sub CambiarFechaDePagosFechaSeleccionada()

        Dim Ffecha1, Ffecha2, Dfecha1, Dfecha2 As String
        Ffecha2 = valor2                'fecha que ya databa del pago y se quiere cambiar
        Ffecha1 = valor1                'la nueva fecha
        ' The service-date form of each value moves its last four characters to the front, so
        ' "12312024" becomes "20241231"; pFechaSer is matched and written in this reordered form.
        Dfecha2 = Mid(valor2, 5, 4) + Mid(valor2, 1, 4)
        Dfecha1 = Mid(valor1, 5, 4) + Mid(valor1, 1, 4)

        'esta sub cambia la fecha de pago
        If Ffecha2 = "" OrElse Ffecha1 = "" Then Exit Sub
        ' Identical dates would change nothing, so no connection is opened.
        If Ffecha2 = Ffecha1 Then Exit Sub

        'abro la conexion
        Using dcon As New MySqlConnection(GetMariaConString)
            dcon.Open()
            ' Both commands are created with this transaction, so neither update is committed
            ' until the Commit below.
            Dim dtr As MySqlTransaction = dcon.BeginTransaction()
            Try
                '1- cambiando en la table Pagos
                '-----------------------------
                sql = "UPDATE Pagos SET pFechaPag=@FechaNueva WHERE pFechaPag=@FechaVieja"
                Using dcmdPag As New MySqlCommand(sql, dcon, dtr)
                    dcmdPag.Parameters.AddWithValue("@FechaNueva", Ffecha1)
                    dcmdPag.Parameters.AddWithValue("@FechaVieja", Ffecha2)
                    Dim nr = dcmdPag.ExecuteNonQuery()
                End Using

                '2- cambiando en la table Pagos
                '-----------------------------
                sql = "UPDATE Pagos SET pFechaSer=@FechaNueva WHERE pFechaSer=@FechaVieja"
                ' This matches every row whose service date equals the old date, whatever its
                ' payment date.
                Using dcmdPag As New MySqlCommand(sql, dcon, dtr)
                    dcmdPag.Parameters.AddWithValue("@FechaNueva", Dfecha1)
                    dcmdPag.Parameters.AddWithValue("@FechaVieja", Dfecha2)
                    Dim nr = dcmdPag.ExecuteNonQuery()
                End Using

                ' Reached only when both updates ran without an exception.
                dtr.Commit()
                ' Pasados a otro mes, totales se vuelven a sumar de pagos con la rutina de Mantenimiento.
                If Mid(Dfecha1, 1, 6) <> Mid(Dfecha2, 1, 6) Then
                    Mantenimiento.ReconstruirTotales()
                End If
                'hubo exito
                '----------
            Catch ex As Exception
                ' A failing rollback is ignored here, so the original error is still logged and
                ' shown.
                Try
                    dtr.Rollback()
                Catch
                End Try

                valor = ex.Message
                WriteErrorLog()
                MsgId = "ErrorSystemaEmp"
                ErrMsgDialog.ShowDialog()
            End Try
        End Using

        ' Runs on success and on failure: the new-date panel closes and the date list is reloaded.
        Panel3.Visible = False
        ShowFechas()
    End Sub

    Private Sub mFecIng_Leave(sender As Object, e As EventArgs) Handles mFecIng.Leave
        CheckFecha()
    End Sub

    ''' <summary>
    ''' Validates the typed date when focus leaves the box. An empty box is accepted, and an invalid
    ''' entry reverts to CurValue with focus kept in the box.
    ''' </summary>
    Private Sub CheckFecha()

        If FlagStart Then Exit Sub

        c = FormatDateTime(Today, DateFormat.ShortDate)
        c = FechaCorrec(c, 0)
        ' AnoInUse takes four characters starting at index 6 of today's short date, after
        ' FechaCorrec.
        AnoInUse = c.Substring(6, 4)
        c = ""

        f = mFecIng.Text
        If f = "" Then Exit Sub

        ' Any length other than 6 or 8 characters is rejected before the date checks run.
        If Not Len(f) = 6 And Not Len(f) = 8 Then GoTo DateError

        VerificarFecha(f)
        If tr = 255 Then GoTo DateError

        tr = CByte(VerifyFechaFutura(f))
        If tr = 255 Then GoTo DateError
        ' Writes f back into the box once both checks pass.
        mFecIng.Text = f
        Exit Sub

DateError:
        mFecIng.Text = CurValue
        mFecIng.Focus()
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        ProgressBar1.Value = 0
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If FlagStart Then Exit Sub
        PrepararParaBorrar()
    End Sub

    ''' <summary>
    ''' A right click on an item selects it, clears the new-date box and opens the panel for
    ''' entering that item's replacement date.
    ''' </summary>
    Private Sub ListBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDown
        Dim indexOfItemUnderMouseToDrag As Integer

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If FlagStart Then Exit Sub
            mFecIng.Text = "" : CurValue = ""
            indexOfItemUnderMouseToDrag = ListBox1.IndexFromPoint(e.Location)
            ' IndexFromPoint gives a negative index when the click is not on an item, so the panel
            ' stays closed.
            If indexOfItemUnderMouseToDrag < 0 Then Exit Sub

            ListBox1.SelectedIndex = indexOfItemUnderMouseToDrag
            Panel3.Visible = True
            mFecIng.Focus()
            Me.Refresh()
        End If
    End Sub

    Private Sub UltraGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        ' Hide the 'PIDN' column
        Try
            ' The catch keeps the row from failing when the grid has no PIDN column.
            e.Row.Cells("PIDN").Column.Hidden = True
        Catch
        End Try
    End Sub

    Private Sub ub01_Click(sender As Object, e As EventArgs) Handles ub01.Click
        'regresar
        '---------
        CloseMostrar()
    End Sub

    Private Sub ub02_Click(sender As Object, e As EventArgs) Handles ub02.Click, ub04.Click

        'regresar
        '---------
        Me.Close()

    End Sub

    ''' <summary>
    ''' Deleting needs a selected date and a confirmation; only answer 1 goes ahead, after which the
    ''' list is rebuilt.
    ''' </summary>
    Private Sub ub03_Click(sender As Object, e As EventArgs) Handles ub03.Click

        If ListBox1.SelectedItems.Count = 0 Then
            ListBox1.Focus()
            Exit Sub
        End If

        'borrar
        '---------
        MsgId = "SeguroBorrarPagos"
        ErrMsgDialog.ShowDialog()
        If answer = 1 Then
            BorrarPagosTodasLasFechas()
            'regreso otra vez a mostrarla fecha
            Panel2.Visible = False
            ShowFechas()
        End If
    End Sub

    Private Sub ub05_Click(sender As Object, e As EventArgs) Handles ub05.Click
        MdiMain.MostrarPagosTrabajados()
    End Sub

    Private Sub ub06_Click(sender As Object, e As EventArgs) Handles ub06.Click

        valor1 = mFecIng.Text
        ' The selected date has its slashes removed so it can be compared with the unformatted
        ' value stored in pFechaPag.
        valor2 = ListBox1.SelectedItem.ToString()
        valor2 = Replace(valor2, "/", "")
        CambiarFechaDePagosFechaSeleccionada()

    End Sub

    Private Sub mFecIng_KeyDown(sender As Object, e As KeyEventArgs) Handles mFecIng.KeyDown
        ' Enter moves focus onward, which raises Leave and so runs CheckFecha.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub ub07_Click(sender As Object, e As EventArgs) Handles ub07.Click
        ' Cancels the date change and closes the panel without touching the database.
        Panel3.Visible = False
        ListBox1.Focus()
    End Sub
End Class
