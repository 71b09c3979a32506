Imports MySqlConnector
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the stored serial number for payee v in the year in use, for the return type
    ''' selected by Flag. The result goes into b, which stays empty when there is no row or the
    ''' column is null.
    ''' </summary>
    Private Sub GetNumSerieLosQueTengan()
        ' Flag values 1 to 4 select the dTipo key for 480.6A, 6B, 6C and 6SP. Any other value
        ' leaves valor12 as it was, so the query then filters on that old value.
        If Variables.Flag = 1 Then Variables.valor12 = "NumSer4806A"
        If Variables.Flag = 2 Then Variables.valor12 = "NumSer4806B"
        If Variables.Flag = 3 Then Variables.valor12 = "NumSer4806C"
        If Variables.Flag = 4 Then Variables.valor12 = "NumSer4806SP"

        sql = "SELECT dNumeroSerie FROM conotrosdetalles WHERE codigo=@cod AND dAno=@ano AND dTipo=@tipo LIMIT 1"
        b = ""
        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@cod", v)
                cmd.Parameters.AddWithValue("@ano", AnoInUse)
                cmd.Parameters.AddWithValue("@tipo", valor12)
                Using r As MySqlDataReader = cmd.ExecuteReader()
                    If r.Read() AndAlso Not IsDBNull(r("dNumeroSerie")) Then
                        b = r("dNumeroSerie").ToString()
                    End If
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Saves the contact person, position and email from valor8, valor9 and valor10 inside one
    ''' transaction. The statement has no WHERE clause, so every row of sysdat receives the values.
    ''' </summary>
    Private Sub Updatesysdata()
        Try
            Using linconn As New MySqlConnection(GetMariaConString)
                linconn.Open()
                Dim transaction As MySqlTransaction = linconn.BeginTransaction()
                Using insertCommand As MySqlCommand = linconn.CreateCommand()
                    insertCommand.Transaction = transaction
                    Try
                        sql = "UPDATE sysdat SET sPerCont=@perCont, sPerPos=@perPos, sEmail=@email"
                        insertCommand.CommandText = sql
                        insertCommand.Parameters.AddWithValue("@perCont", valor8)
                        insertCommand.Parameters.AddWithValue("@perPos", valor9)
                        insertCommand.Parameters.AddWithValue("@email", valor10)
                        insertCommand.ExecuteNonQuery()
                        transaction.Commit()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                            MsgBox(ex.Message)
                        Catch ex2 As Exception
                            MsgBox(ex2.Message)
                        End Try
                    End Try
                End Using
            End Using
        Catch ex As Exception
            valor = ex.Message
            WriteErrorLog()
        End Try
    End Sub

    ''' <summary>
    ''' Keystroke filter for text boxes. It allows space, ASCII 44 to 57 (comma, hyphen, period,
    ''' slash, digits) and the uppercase letters A to Z.
    ''' </summary>
    Private Sub SetChars2(sender As Object, e As System.EventArgs)

        ' FlagStart is raised while code fills boxes itself, so the filter leaves that text
        ' untouched.
        If FlagStart = True Then
            Exit Sub
        End If

        Dim Length As Integer
        Length = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For x = 1 To Length
            'this code checks string characters against a list of acceptable characters, doesn't allow to type some special characers
            c = Mid(sender.Text, x, 1)
            Select Case Asc(c)
                Case 32
                Case 44 To 57
                Case 65 To 90
                ' Any other character is removed and the caret put where it was. Setting Text
                ' raises the change event again, and the shortened text is checked once more.
                Case Else
                    b = sender.text
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    Exit For
            End Select
        Next x
    End Sub

    ''' <summary>
    ''' Runs the entity lookup for every code queued for printing. It stops at the first code after
    ''' which answer reads 155, shows the matching message, and leaves answer at 155 for the caller.
    ''' </summary>
    Private Sub VerificarCiertaData()
        ' Resets answer so that a 155 left over from an earlier run cannot stop the loop at once.
        answer = 0

        For i As Integer = 0 To CodigosFor480Print.Count - 1
            CodigoEnUso = CodigosFor480Print.Item(i)
            GetDatosSubContratados()
            If answer = 155 Then
                MsgId = "MagRequiereTipoInd"
                ErrMsgDialog.ShowDialog()
                answer = 155
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the left-hand list of payees for the selected return type and year, then loads the
    ''' stored confirmation and serial numbers.
    ''' </summary>
    Private Sub SearchByYear48022()
        tbNumConf19.Text = ""
        ' With no return type chosen, 480.6A is selected, so Flag always ends up between 1 and 4.
        If rbL1.Checked = False And rbL2.Checked = False And rbL3.Checked = False And rbL4.Checked = False Then
            rbL1.Checked = True
        End If
        If rbL1.Checked = True Then Flag = 1
        If rbL2.Checked = True Then Flag = 2
        If rbL3.Checked = True Then Flag = 3
        If rbL4.Checked = True Then Flag = 4

        ClearDataContratadosGrid()
        CodigosFor480Print.Clear()
        CodigosFor480.Clear()

        Dim codigosProcesados As New List(Of String)()

        ' The bounds are the year in use followed by 0101 and 1231, so the query covers the whole
        ' calendar year.
        FecC = AnoInUse & "0101"
        FecT = AnoInUse & "1231"

        Using linconn As New MySqlConnection(GetMariaConString())
            linconn.Open()
            ' DISTINCT applies to all selected columns. A code whose name, department, project or
            ' category differs between payments returns several rows, which arrive next to each
            ' other because of ORDER BY codigo.
            sql = "SELECT DISTINCT codigo, pNombre, pInicial, pApePat, pApeMat, pDepartamento, pProyecto, pCategoria " &
              "FROM pagos " &
              "WHERE pFechaSer>=@fecC AND pFechaSer<=@fecT " &
              "ORDER BY codigo"
            Using cmd As New MySqlCommand(sql, linconn)
                cmd.Parameters.AddWithValue("@fecC", FecC)
                cmd.Parameters.AddWithValue("@fecT", FecT)
                Using r As MySqlDataReader = cmd.ExecuteReader()
                    While r.Read()

                        ib = r("codigo").ToString()

                        ' Later rows for a code already handled are skipped, so each code is
                        ' listed only once.
                        Dim yaEstaEnLaLista As Boolean = False
                        For cy1 = 0 To codigosProcesados.Count - 1
                            If codigosProcesados(cy1) = ib Then
                                yaEstaEnLaLista = True
                                Exit For
                            End If
                        Next

                        If yaEstaEnLaLista Then
                            Continue While
                        End If

                        codigosProcesados.Add(ib)

                        ' Only codes found in the active or the inactive contractor list are kept;
                        ' payments to anyone else are ignored.
                        Dim existeEnContratistas As Boolean
                        existeEnContratistas = False
                        For cy1 = 0 To ConActiveList.Count - 1
                            If ConActiveList(cy1) = ib Then
                                existeEnContratistas = True
                                Exit For
                            End If
                        Next
                        If Not existeEnContratistas Then
                            For cy1 = 0 To ConInactiveList.Count - 1
                                If ConInactiveList(cy1) = ib Then
                                    existeEnContratistas = True
                                    Exit For
                                End If
                            Next
                        End If

                        If Not existeEnContratistas Then
                            Continue While
                        End If

                        row = dataTable.NewRow()
                        row("LISTADO PARA ESCOGER") = ib
                        dataTable.Rows.Add(row)

                        ' The code is stored in uppercase. It is added only once, even when the
                        ' query returns several rows for it.
                        CodigosFor480.Add(UCase(ib))
                    End While
                End Using
            End Using
        End Using

        tbNumLIzq19.Text = ug8.Rows.Count.ToString()

        ' FlagStart stays raised while tbNumConf19 is cleared and refilled, so VerifyNumConf does
        ' not filter text set by code.
        FlagStart = True
        tbNumConf19.Text = ""
        NumConfRadElectronicaExiste22()
        If SNumCRE <> "" Then tbNumConf19.Text = SNumCRE
        NumerSerieGetLast()
        tbNombre19.Focus()
        FlagStart = False
    End Sub


    ''' <summary>
    ''' When the name box gets focus, its current text is saved in CurValue and its Tag is shown as
    ''' help in the main window status strip.
    ''' </summary>
    Private Sub ShowBarraDeAyuda(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNombre19.Enter
        CurValue = Me.ActiveControl.Text
        MdiMain.ToolStripComents.Text = Me.ActiveControl.Tag
    End Sub


    ''' <summary>
    ''' Restricts the confirmation number to the digits 0 to 9 and the uppercase letters A to Z. It
    ''' does nothing while FlagStart is raised or answer is 156.
    ''' </summary>
    Private Sub VerifyNumConf(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumConf19.TextChanged
        If FlagStart = True Then
            Exit Sub
        End If
        If answer = 156 Then Exit Sub
        Dim Length As Integer
        Length = Len(sender.Text)
        If Length = 0 Then
        Else
            For x = 1 To Length
                'this code checks string characters against a list of acceptable characters, doesn't allow to type some special characers
                c = Mid(sender.Text, x, 1)
                Select Case Asc(c)
                    Case 48 To 57
                    Case 65 To 90
                    ' A disallowed character is removed and the caret put where it was. The Text
                    ' assignment raises this handler again on the shorter text.
                    Case Else
                        b = sender.text
                        Dim pos As Integer = CInt(x) - 1
                        sender.text = b.Remove(pos, 1)
                        sender.SelectionStart = pos
                        Exit For
                End Select
            Next x
        End If

        ' Lowers FlagStart after every check that runs, including the nested calls caused by
        ' trimming.
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Export button. Demo sessions and an empty ug9 are stopped with a message before
    ''' F4806Exportar480Cmd runs.
    ''' </summary>
    Private Sub F480_Click(sender As System.Object, e As System.EventArgs) Handles ub43.Click
        If SessionIsDemo Then
            MsgId = "mDemoRestricted"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        If ug9.Rows.Count - 1 < 0 Then
            MsgId = "NadieEnPrintList480"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        F4806Exportar480Cmd()

    End Sub

    Private Sub ug9_Click(sender As System.Object, e As System.EventArgs) Handles ug9.Click
        ' Hit-tests the click position. Clicks on headers or empty grid space find no cell, so no
        ' row is removed.
        Dim clickPoint As System.Drawing.Point = ug9.PointToClient(Windows.Forms.Control.MousePosition)
        Dim element As Infragistics.Win.UIElement = ug9.DisplayLayout.UIElement.ElementFromPoint(clickPoint)
        If (element Is Nothing) Then Exit Sub

        Dim clickedCell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
        If clickedCell Is Nothing Then Exit Sub
        Dim activeRow1 As Infragistics.Win.UltraWinGrid.UltraGridRow = ug9.ActiveRow
        If activeRow1 Is Nothing Then Exit Sub
        If activeRow1.IsAddRow = True Then Exit Sub
        Try
            ' Removes the active row from ug9 without a prompt and refreshes the right-hand count.
            ' Any error during the delete is ignored.
            activeRow1.Delete(False)
            tbNumLDer19.Text = ug9.Rows.Count
        Catch
        End Try
        tbNombre19.Focus()

    End Sub


    Private Sub SetNumber(ByVal sender As Object, ByVal e As System.EventArgs)
        If answer = 156 Then Exit Sub

        If FlagStart = True Then
            Exit Sub
        End If
        Dim Length As Integer
        Length = Len(sender.Text)
        If sender.text = "" Then
        Else
            ' Only an edit at the end of the text is checked; edits in the middle are left as they
            ' are.
            If Length <> sender.SelectionStart Then Exit Sub
            ' Two periods in a row count as an invalid decimal, and the last character is dropped.
            If InStr(sender.text, "..") > 0 Then
                b = sender.text
                sender.text = b.Substring(0, Length - 1)
                sender.SelectionStart = sender.MaxLength
            Else
                For x = 1 To Length
                    'this code checks string characters against a list of acceptable characters, doesn't allow to type some special characers
                    c = Mid(sender.Text, x, 1)
                    Select Case Asc(c)
                        Case 46  'Permitimos punto como decimal
                        Case 48
                        Case 48 To 57
                        Case Else
                            b = sender.text
                            sender.text = b.Substring(0, Length - 1)
                            sender.SelectionStart = sender.MaxLength
                            Exit For
                    End Select
                Next x
            End If
        End If
        FlagStart = False

    End Sub


    ''' <summary>
    ''' Moves the clicked payee from ug8 to ug9. The payee must pass the entity checks, must have a
    ''' non-zero total for the selected form, and must not already be in ug9.
    ''' </summary>
    Private Sub ug8_Click(sender As System.Object, e As System.EventArgs) Handles ug8.Click

        ' Totals and withholding are cleared first, so figures from the previously clicked payee
        ' cannot leak into this sum.
        ClearTotales()
        ClearRetencion()

        ListBox4.Items.Clear()

        If ug8.ActiveRow Is Nothing Then Exit Sub
        i2 = ug8.ActiveRow.Index
        Dim row1 As DataRow = dTable.NewRow()
        row1("PROCESAR A") = ug8.Rows(i2).Cells(0).Value
        CodigoEnUso = ug8.Rows(i2).Cells(0).Value

        GetDevengado480618()
        GetDatosSubContratados()

        ' The entity checks use valor12, Np and Nm as they stand after the lookups. Type "1" with
        ' no paternal surname, or type "2" with either surname filled, adds a warning instead of
        ' queuing the payee.
        If valor12 = "1" And Np = "" Then
            ListBox4.Items.Add("Verificar que el tipo de entidad es Individuo pero falta Apellido de " & CodigoEnUso)
        ElseIf valor12 = "2" And (Np <> "" Or Nm <> "") Then
            ListBox4.Items.Add("Verificar que el tipo de entidad es Corporacion y existe un Apellido Paterno o Materno de " & CodigoEnUso)
        Else
            ' Adds up the amount boxes that belong to the selected form. For example, with Flag 4,
            ' TSPrest 500 and TSPrestC 0 give 500, and the payee is queued. If both are 0, nothing
            ' is added.
            If Flag = 1 Then valcal = TComision + TRenta + TInt102304 + TInt102305 + TDiv + TDiv1112 + TConDeuda + TRegal + TEnergiaEle + TAguaAlcant + TCuotasCole + TEducProfOf + TMantAsocCo + TOtrPag + TRedBruto + TOtrosInter + THerramient
            If Flag = 2 Then valcal = TPagInd + TDiviSuj15p + TDivPrefe6B + TRemEqDep + TInt102304 + TInt102305 + TDivL8 + TDivLey1417 + TOtrPag
            If Flag = 3 Then valcal = TSalJor + TContrIndep + TRemEqDep + TVenProp + TDiv106211 + TDiv106208 + TDivPrefe6C + TRegal + TRegal135 + TInt102304 + TRenta + TEspec + TNoSujaReta + TNoSujaRetb
            If Flag = 4 Then valcal = TSPrest + TSPrestC
            If valcal = 0 Then Exit Sub

            ' Stops when the code is already in ug9, so the same payee is never listed twice.
            With ug9
                If .Rows.Count > 0 Then
                    For Each i5Row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                        i5 = i5Row.Index
                        If ug9.Rows(i5).Cells(0).Value = CodigoEnUso Then
                            Exit Sub
                        End If
                    Next
                End If
            End With

            dTable.Rows.Add(row1)
            tbNumLDer19.Text = ug9.Rows.Count
            Exit Sub
        End If
        ' When warnings exist, ug9 is emptied completely and Panel4 shows the list. answer = 5
        ' marks this state for the rest of the form.
        If ListBox4.Items.Count - 1 < 0 Then
        Else
            ug9.Selected.Rows.AddRange(ug9.Rows.All)
            ug9.DeleteSelectedRows(False)
            Panel4.BringToFront()
            Panel4.Visible = True
            answer = 5
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds ug9 from every payee in ug8, keeping only those with a non-zero total for the
    ''' selected form.
    ''' </summary>
    Private Sub ResetNuevosNumeros22()
        ListBox4.Items.Clear()

        ug9.Selected.Rows.AddRange(ug9.Rows.All)
        ug9.DeleteSelectedRows(False)

        With ug8
            If .Rows.Count > 0 Then
                For Each rowI As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                    ' An error on one payee shows its message, and the loop continues with the
                    ' next payee.
                    Try
                        ClearTotales()
                        ClearRetencion()

                        i2 = rowI.Index
                        Dim row1 As DataRow = dTable.NewRow()
                        row1("PROCESAR A") = ug8.Rows(i2).Cells(0).Value
                        CodigoEnUso = ug8.Rows(i2).Cells(0).Value

                        GetDevengado480618()

                        If Flag = 1 Then valcal = TComision + TEnergiaEle + TAguaAlcant + TEducProfOf + TRenta + TInt102304 + TInt102305 + TOtrosInter + TDiv + TDiv1112 + TConDeuda + TRegal + THerramient + TCuotasCole + TMantAsocCo + TOtrPag + TRedBruto
                        If Flag = 2 Then valcal = TPagInd + TDiviSuj15p + TDivPrefe6B + TRemEqDep + TInt102304 + TInt102305 + TDivL8 + TDivLey1417 + TOtrPag
                        If Flag = 3 Then valcal = TSalJor + TContrIndep + TRemEqDep + TVenProp + TDiv106211 + TDiv106208 + TDivPrefe6C + TRegal + TRegal135 + TInt102304 + TRenta + TEspec + TNoSujaReta + TNoSujaRetb
                        If Flag = 4 Then valcal = TSPrest + TSPrestC
                        ' Exit Try skips adding a payee whose total is zero.
                        If valcal = 0 Then Exit Try
                        dTable.Rows.Add(row1)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
165:
                Next

                tbNumLDer19.Text = ug9.Rows.Count

                ' When no payee qualifies, Label115 is flashed by toggling it and repainting. It
                ' ends up visible.
                If CDbl(tbNumLDer19.Text) = 0 Then
                    Label115.Visible = True
                    Me.Refresh()
                    Label115.Visible = False
                    Me.Refresh()
                    Label115.Visible = True
                    Me.Refresh()
                    Label115.Visible = False
                    Me.Refresh()
                    Label115.Visible = True
                    Me.Refresh()
                    Label115.Visible = False
                    Me.Refresh()
                    Label115.Visible = True
                    Me.Refresh()
                End If

            End If
        End With
        ' The same warning handling as in ug8_Click: ug9 is cleared, Panel4 is shown, and answer
        ' is set to 5.
        If ListBox4.Items.Count - 1 < 0 Then
        Else
            ug9.Selected.Rows.AddRange(ug9.Rows.All)
            ug9.DeleteSelectedRows(False)
            Panel4.BringToFront()
            Panel4.Visible = True
            answer = 5
        End If
    End Sub


    ''' <summary>
    ''' Puts the title, instructions, follow-up text and portal address into shared variables and
    ''' sets i5 before opening the MensajesEsp dialog.
    ''' </summary>
    Private Sub ub42_Click(sender As Object, e As System.EventArgs) Handles ub42.Click
        valor1 = "CAMBIO PARA ESTE AÑO EN LAS 480x"
        valor2 = "Desde el año 2018 las formas 480x deben ser radicadas a traves de SURI" & vbCr & vbCr &
                 "Utilice Servicios Prestados de PR para exportar la data a un archivo " & vbCr &
                 "de Excel, verifique al finalizar el proceso de exportación dónde ha" & vbCr &
                 "sido salvado ese archivo; luego vaya a SURI e importe la data utilizando " & vbCr &
                 "las instrucciones en dicha página." & vbCr & vbCr &
                 "Usted debe imprimir las 480.x con el programa de Hacienda, sin embargo" & vbCr &
                 "y para sus récords, usted puede imprimir un listado de las formas" & vbCr &
                 "exportadas con este programa, entrando el número de confirmación electrónica."

        valor3 = "Abajo el enlace para acceder el programa de Hacienda" & vbCr & vbCr &
                    "En el caso de que haya que hacer correcciones a las 480.x," & vbCr &
                    "también debe hacerlas en SURI."

        valor4 = "https://suri.hacienda.pr.gov/_/"
        i5 = 127
        MensajesEsp.ShowDialog()
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the tax portal address in the default browser.
        AbrirDireccion("https://suri.hacienda.pr.gov/_/")
    End Sub

    ''' <summary>
    ''' Converts Flag into the form suffix, using the same 1 to 4 mapping as the serial number keys.
    ''' Any other value returns "XX".
    ''' </summary>
    Private Function Get480FormTypeFromFlag(flagValue As Integer) As String
        Select Case flagValue
            Case 1 : Return "6A"
            Case 2 : Return "6B"
            Case 3 : Return "6C"
            Case 4 : Return "6SP"
            Case Else : Return "XX"
        End Select
    End Function

End Class
