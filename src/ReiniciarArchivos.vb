Imports MySqlConnector
Imports Infragistics.Win

Public Class ReiniciarArchivos
    ''' <summary>
    ''' Cancelling closes the form without touching any data.
    ''' </summary>
    Private Sub ub01_Click(sender As Object, e As EventArgs) Handles ub01.Click
        Me.Close()
    End Sub

    Private Sub ub02_Click(sender As Object, e As EventArgs) Handles ub02.Click
        MsgId = "SeguroContinuarReiniciar"
        ErrMsgDialog.ShowDialog()

        ' The reset runs only when the confirmation dialog leaves Variables.answer at 1; any other
        ' answer leaves the data unchanged.
        If Variables.answer = 1 Then
            ReiniciarProcess()
        End If
    End Sub

    Private Sub ReiniciarProcess()
        Using cn As New MySqlConnection(Database.GetMariaConString)
            cn.Open()
            ' The commands run on this one transaction, and the commit comes only after all
            ' succeed.
            Dim tx As MySqlTransaction = cn.BeginTransaction()
            Try
                Dim err As String = "DELETE FROM Pagos"
                Using cmd As New MySqlCommand(err, cn, tx)
                    cmd.ExecuteNonQuery()
                End Using

                err = "UPDATE contratados SET cBorrar = 0"
                Using cmd As New MySqlCommand(err, cn, tx)
                    cmd.ExecuteNonQuery()
                End Using

                err = "DELETE FROM totales"
                Using cmd As New MySqlCommand(err, cn, tx)
                    cmd.ExecuteNonQuery()
                End Using

                tx.Commit()
            Catch ex As Exception
                ' A failed rollback is swallowed so that the original exception is rethrown
                ' instead, which also skips the completion message and the return to the opening
                ' forms.
                Try : tx.Rollback() : Catch : End Try
                Throw
            End Try
        End Using

        ' This point is reached only after the commit succeeds.
        MsgId = "ReinicioTerminado"
        ErrMsgDialog.ShowDialog()
        Me.Close()
        MdiMain.SetUpOpeningForms()
    End Sub
End Class
