Partial Public Class MostrandoPagos
    Inherits System.Windows.Forms.Form

#Region " Start Program menu program botons "

    Private Sub ub01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub01.Click
        CloseMostrar()
    End Sub

    ''' <summary>
    ''' Prints the payments report through the shared Imprimir dialog, which returns its choice in
    ''' Variables.answer.
    ''' </summary>
    Private Sub ub2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub02.Click

        Variables.valor = "Mostrar Pagos"
        Variables.FormToPrint = ""
        Variables.FontDef = New Font(Compdata.CkFuentes, CSng(Compdata.CkPitchs))
        Variables.answer = 221

        Imprimir.ShowDialog()

        ' A returned 111 skips printing and only resets the answer and focus.
        If Variables.answer = 111 Then
            Variables.answer = 0
            UltraGrid1.Focus()
            Exit Sub
        End If

        ' Both 121 and 131 lead to the same report call.
        If Variables.answer = 121 Or Variables.answer = 131 Then
            PrintForms.PrintInformePagos()
        End If

        ' Reset to 0 so a later dialog does not read this run's choice.
        Variables.answer = 0
        UltraGrid1.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Uses the same dialog exchange, but here 121 previews UltraGrid2 and 131 prints it.
    ''' </summary>
    Private Sub ub04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub04.Click

        Variables.valor = UC(0) & Space(10)
        Variables.FormToPrint = ""
        Variables.FontDef = New Font(Compdata.CkFuentes, CSng(Compdata.CkPitchs))
        Variables.answer = 221

        Imprimir.ShowDialog()

        If Variables.answer = 121 Then
            UltraGrid2.PrintPreview(UltraGrid2.DisplayLayout)
        End If
        ' While the grid prints, answer holds 112 if Variables.x1 is set and 0 otherwise, and it
        ' is cleared afterwards.
        If Variables.answer = 131 Then
            If Variables.x1 Then
                Variables.answer = 112
            Else
                Variables.answer = 0
            End If
            UltraGrid2.Print(UltraGrid2.DisplayLayout)
        End If
        Variables.answer = 0

        UltraGrid2.Focus()

    End Sub

    ''' <summary>
    ''' Re-enables the menus and UltraGrid1 and clears the list and grid selections, so nothing
    ''' stays picked from before.
    ''' </summary>
    Private Sub ub05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub05.Click

        ' Abando la Clave de control
        Panel3.Visible = False
        Panel3.Enabled = False

        ' Habilito el menu superior
        Panel2.Enabled = True
        Panel1.Enabled = True

        ' Habilito la grilla
        UltraGrid1.Enabled = True
        UltraGrid1.Focus()

        Flaga = False
        Variables.FlagStart = False
        ListBox1.ClearSelected()
        UltraGrid1.Selected.Rows.Clear()
        ' Focus ends on ListBox1, overriding the UltraGrid1 focus above.
        ListBox1.Focus()

    End Sub

    ''' <summary>
    ''' Two buttons share this handler.
    ''' </summary>
    Private Sub ub06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub06.Click, ub07.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the deletion to MdiMain, then closes this window.
    ''' </summary>
    Private Sub ub08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub08.Click

        ' Borra Registro de Cuota Pagada
        ' ------------------------------
        MdiMain.MostrandoPagosParaBorrarlos()
        Me.Close()

    End Sub

#End Region

End Class
