Imports MySqlConnector
Imports Newtonsoft.Json
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets valz to 11 when the selected combo's label is one of the listed categories, and leaves
    ''' it at -1 otherwise.
    ''' </summary>
    Private Sub VerifySiLlevaRetencion()
        ' Set before any branch so that both the early exit and an unmatched label produce -1.
        valz = -1
        ' For example, a value of 5 reads cbo04.SelectedItem.
        If ib = 2 Then
            c = cbo01.SelectedItem
        ElseIf ib = 3 Then
            c = cbo02.SelectedItem
        ElseIf ib = 4 Then
            c = cbo03.SelectedItem
        ElseIf ib = 5 Then
            c = cbo04.SelectedItem
        ElseIf ib = 6 Then
            c = cbo05.SelectedItem
        ElseIf ib = 7 Then
            c = cbo06.SelectedItem
        ElseIf ib = 8 Then
            c = cbo07.SelectedItem
        ElseIf ib = 9 Then
            c = cbo08.SelectedItem
        Else
            Exit Sub
        End If

        ' A label must match exactly, including accents and punctuation, to set 11.
        If c = "Servicios Prestados Corp" Then
            valz = 11
        ElseIf c = "Pago Indemnización Extrajudicial" Then
            valz = 11
        ElseIf c = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            valz = 11
        ElseIf c = "Intereses Sección 1023.04 (no IRA)" Then
            valz = 11
        ElseIf c = "Intereses Sección 1023.05(b)" Then
            valz = 11
        ElseIf c = "Dividendos Ing Fomento Ley 8" Then
            valz = 11
        ElseIf c = "Dividendos bajo ley 14-2017" Then
            valz = 11
        ElseIf c = "Otros Pagos" Then
            valz = 11
        ElseIf c = "Salarios, Jornales y Compensación" Then
            valz = 11
        ElseIf c = "Serv. Prest. Contratistas Indepen." Then
            valz = 11
        ElseIf c = "Venta de Propiedad" Then
            valz = 11
        ElseIf c = "Div Sección 1062.11" Then
            valz = 11
        ElseIf c = "Div Sección 1062.08" Then
            valz = 11
        ElseIf c = "Regalías" Then
            valz = 11
        ElseIf c = "Intereses Sección 1023.04 (no IRA)" Then
            valz = 11
        ElseIf c = "Espectáculos" Then
            valz = 11
        ElseIf c = "Serv. Prest. Contratistas Indepen." Then
            valz = 11
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection and sums the payee's amounts subject to withholding for the
    ''' calendar year of FechaEnUso.
    ''' </summary>
    Private Sub CalMax()
        Max = 0
        MaxO = 0
        ' With FechaEnUso "20240315", FIn becomes "20240101" and FFi becomes "20241231". A value
        ' shorter than four characters throws here, outside the Try.
        FIn = FechaEnUso.Substring(0, 4) & "0101"
        FFi = FechaEnUso.Substring(0, 4) & "1231"
        sql = "SELECT SUM(pPagSujRet) AS MAXX FROM pagos WHERE codigo=@codigo AND pFechaSer>=@fin AND pFechaSer<=@ffi"
        Try
            Using conn As New MySqlConnection(GetMariaConString())
                conn.Open()
                Using cmd As New MySqlCommand(sql, conn)
                    cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                    cmd.Parameters.AddWithValue("@fin", FIn)
                    cmd.Parameters.AddWithValue("@ffi", FFi)
                    Using dr As MySqlDataReader = cmd.ExecuteReader
                        ' SUM yields NULL when no rows match, and that case is treated as 0.
                        If dr.Read AndAlso IsDBNull(dr.Item("MAXX")) = False Then
                            Max = CDbl(dr.Item("MAXX"))
                            MaxO = Max
                        Else
                            Max = 0
                            MaxO = 0
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Exit skips the subtraction below, so after an error Max and MaxO stay at 0.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If ModoEntry = 2 Then
            ' Removes the edited row's own amount from the total. A stored sum of 1500 with 200 in
            ' tbSujRet gives 1300.
            Max -= Val(tbSujRet.Text)
            MaxO = Max
        End If
    End Sub
    ''' <summary>
    ''' Same calculation, run on the caller's open connection and transaction so the sum includes
    ''' that transaction's uncommitted changes.
    ''' </summary>
    Private Sub CalMaxModeEntry(conn As MySqlConnection, tran As MySqlTransaction)
        Max = 0
        MaxO = 0
        FIn = FechaEnUso.Substring(0, 4) & "0101"
        FFi = FechaEnUso.Substring(0, 4) & "1231"
        sql = "SELECT SUM(pPagSujRet) FROM pagos WHERE codigo=@codigo AND pFechaSer>=@fin AND pFechaSer<=@ffi"
        Try
            Using cmd As New MySqlCommand(sql, conn, tran)
                cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                cmd.Parameters.AddWithValue("@fin", FIn)
                cmd.Parameters.AddWithValue("@ffi", FFi)
                Dim result = cmd.ExecuteScalar()

                ' ExecuteScalar returns Nothing when there is no row and DBNull when SUM finds
                ' nothing. Both count as 0.
                If result Is Nothing OrElse result Is DBNull.Value Then
                    Max = 0
                    MaxO = 0
                Else
                    Max = Convert.ToDouble(result)
                    MaxO = Max
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
        ' Same edit-mode subtraction as in CalMax. It runs only when the query succeeded.
        If ModoEntry = 2 Then
            Max -= Val(tbSujRet.Text)
            MaxO = Max
        End If

    End Sub

End Class
