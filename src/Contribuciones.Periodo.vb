Imports System.Drawing.Printing
Imports MySqlConnector
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ComboBox1 with selectable years and builds FontDef from the company font settings;
    ''' GetAnoMasReciente must run first because it sets the two date strings read below.
    ''' </summary>
    Private Sub GetLaFechaMasReciente()
        GetAnoMasReciente()

        ' Characters 7 to 10 of each date string are taken as the four-digit year; the older year
        ' becomes the lower bound of the loop.
        valor1 = Mid$(FechaMasReciente, 7, 4)
        valor2 = Mid$(FechaMasVieja, 7, 4)

        ComboBox1.Items.Clear()

        Dim i As Integer

        ' Years are listed from AnoInUse down to the oldest, so index 0 is the year in use; if the
        ' oldest year were after AnoInUse the list would stay empty and setting SelectedIndex to 0
        ' would throw.
        For i = AnoInUse To valor2 Step -1
            ComboBox1.Items.Add(i.ToString)
        Next
        ComboBox1.SelectedIndex = 0

        FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)
    End Sub

    Private Sub rbD1_Click(sender As Object, e As EventArgs) Handles rbD1.Click
        ' While FlagStart is set the click is ignored, so nothing is hidden and no setting is
        ' saved.
        If FlagStart Then Exit Sub
        ListBox2.Visible = False
        ' CMTot codes follow the buttons: 1 total, 2 department, 3 project, 4 category; each
        ' choice is saved at once through CompdataXmlSaveNormal.
        Compdata.CMTot = 1
        CompdataXmlSaveNormal()
    End Sub

    Private Sub rbD2_Click(sender As Object, e As EventArgs) Handles rbD2.Click
        If FlagStart Then Exit Sub
        FillDep()
    End Sub

    Private Sub rbD3_Click(sender As Object, e As EventArgs) Handles rbD3.Click
        If FlagStart Then Exit Sub
        FillProy()
    End Sub

    Private Sub rbD4_Click(sender As Object, e As EventArgs) Handles rbD4.Click
        If FlagStart Then Exit Sub
        FillCat()
    End Sub

    Private Sub FillDep()
        ListBox2.Items.Clear()

        ListBox2.Items.Add("TODOS")

        ' Sorting reorders the shared DepList itself, not a copy.
        DepList.Sort()
        Dim cdepm1 = DepList.Count - 1

        For i = 0 To cdepm1
            ListBox2.Items.Add(DepList(i))
        Next

        ListBox2.Visible = True
        ListBox2.SelectedIndex = 0

        Compdata.CMTot = 2
        CompdataXmlSaveNormal()
    End Sub

    Private Sub FillProy()
        ListBox2.Items.Clear()
        ListBox2.Items.Add("TODOS")

        ProyList.Sort()
        Dim cproym1 = ProyList.Count - 1

        For i = 0 To cproym1
            ' The entry "&SNP" is never offered as a choice.
            If ProyList(i) = "&SNP" Then Continue For
            ListBox2.Items.Add(ProyList(i))
        Next

        ListBox2.Visible = True
        ListBox2.SelectedIndex = 0

        Compdata.CMTot = 3
        CompdataXmlSaveNormal()
    End Sub

    Private Sub FillCat()
        ListBox2.Items.Clear()
        ListBox2.Items.Add("TODOS")

        CatList.Sort()
        Dim ccatm1 = CatList.Count - 1

        For i = 0 To ccatm1
            ' The entry "&SNC" is never offered as a choice.
            If CatList(i) = "&SNC" Then Continue For
            ListBox2.Items.Add(CatList(i))
        Next

        ListBox2.Visible = True
        ListBox2.SelectedIndex = 0

        Compdata.CMTot = 4
        CompdataXmlSaveNormal()
    End Sub

    Private Sub GetMesComienzo(sender As Object, e As EventArgs) _
        Handles rbC1.Click, rbC2.Click, rbC3.Click, rbC4.Click,
                rbC5.Click, rbC6.Click, rbC7.Click, rbC8.Click,
                rbC9.Click, rbC10.Click, rbC11.Click, rbC12.Click, rbIT2.Click, rbIT3.Click, rbIT4.Click

        GetItNow()
    End Sub

    ''' <summary>
    ''' Sets MC and its Spanish month name in valor4 from whichever rbC button is checked; if none
    ''' is checked, both keep their previous values.
    ''' </summary>
    Private Sub GetItNow()
        If rbC1.Checked Then
            MC = 1
            valor4 = "Enero"
        End If
        If rbC2.Checked Then
            MC = 2
            valor4 = "Febrero"
        End If
        If rbC3.Checked Then
            MC = 3
            valor4 = "Marzo"
        End If
        If rbC4.Checked Then
            MC = 4
            valor4 = "Abril"
        End If
        If rbC5.Checked Then
            MC = 5
            valor4 = "Mayo"
        End If
        If rbC6.Checked Then
            MC = 6
            valor4 = "Junio"
        End If
        If rbC7.Checked Then
            MC = 7
            valor4 = "Julio"
        End If
        If rbC8.Checked Then
            MC = 8
            valor4 = "Agosto"
        End If
        If rbC9.Checked Then
            MC = 9
            valor4 = "Septiembre"
        End If
        If rbC10.Checked Then
            MC = 10
            valor4 = "Octubre"
        End If
        If rbC11.Checked Then
            MC = 11
            valor4 = "Noviembre"
        End If
        If rbC12.Checked Then
            MC = 12
            valor4 = "Diciembre"
        End If

        ' Only when no end month exists yet does the end default to the start month, so a
        ' one-month period is ready without a second click.
        If MT = 0 Then
            If MC = 1 Then
                MT = 1
                ' Setting Checked in code does not raise Click, so GetMesTermina does not run here
                ' and valor5 keeps its previous value.
                rbT1.Checked = True
            End If
            If MC = 2 Then
                MT = 2
                rbT2.Checked = True
            End If
            If MC = 3 Then
                MT = 3
                rbT3.Checked = True
            End If
            If MC = 4 Then
                MT = 4
                rbT4.Checked = True
            End If
            If MC = 5 Then
                MT = 5
                rbT5.Checked = True
            End If
            If MC = 6 Then
                MT = 6
                rbT6.Checked = True
            End If
            If MC = 7 Then
                MT = 7
                rbT7.Checked = True
            End If
            If MC = 8 Then
                MT = 8
                rbT8.Checked = True
            End If
            If MC = 9 Then
                MT = 9
                rbT9.Checked = True
            End If
            If MC = 10 Then
                MT = 10
                rbT10.Checked = True
            End If
            If MC = 11 Then
                MT = 11
                rbT11.Checked = True
            End If
            If MC = 12 Then
                MT = 12
                rbT12.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets MT and its Spanish month name in valor5 from the checked rbT button; it never changes
    ''' MC.
    ''' </summary>
    Private Sub GetMesTermina(sender As Object, e As EventArgs) _
        Handles rbT1.Click, rbT2.Click, rbT3.Click, rbT4.Click,
                rbT5.Click, rbT6.Click, rbT7.Click, rbT8.Click,
                rbT9.Click, rbT10.Click, rbT11.Click, rbT12.Click

        If rbT1.Checked Then
            MT = 1
            valor5 = "Enero"
        End If
        If rbT2.Checked Then
            MT = 2
            valor5 = "Febrero"
        End If
        If rbT3.Checked Then
            MT = 3
            valor5 = "Marzo"
        End If
        If rbT4.Checked Then
            MT = 4
            valor5 = "Abril"
        End If
        If rbT5.Checked Then
            MT = 5
            valor5 = "Mayo"
        End If
        If rbT6.Checked Then
            MT = 6
            valor5 = "Junio"
        End If
        If rbT7.Checked Then
            MT = 7
            valor5 = "Julio"
        End If
        If rbT8.Checked Then
            MT = 8
            valor5 = "Agosto"
        End If
        If rbT9.Checked Then
            MT = 9
            valor5 = "Septiembre"
        End If
        If rbT10.Checked Then
            MT = 10
            valor5 = "Octubre"
        End If
        If rbT11.Checked Then
            MT = 11
            valor5 = "Noviembre"
        End If
        If rbT12.Checked Then
            MT = 12
            valor5 = "Diciembre"
        End If
    End Sub

    ''' <summary>
    ''' Builds the period codes valor1 and valor2 as two-digit month followed by year, plus the
    ''' caption MesCubre. For example, MC 11, MT 2 and year Y give valor1 "11Y" and valor2 "02"
    ''' followed by Y+1.
    ''' </summary>
    Private Sub GetMesesQueCubre()
        valor1 = MC
        If MC < 10 Then
            valor1 = "0" & valor1 & AnoInUse
        Else
            valor1 &= AnoInUse
        End If

        valor2 = MT
        If MT < 10 Then
            valor2 = "0" & valor2
        End If

        ' An end month before the start month means the period wraps into the next year.
        If MT < MC Then
            valor2 &= AnoInUse + 1
        Else
            valor2 &= AnoInUse
        End If

        MesCubre = "Cubre de " & CambiarNumericoAMes(MC, False) & " " & AnoInUse

        If MT < MC Then
            valor6 = AnoInUse + 1
        Else
            valor6 = AnoInUse
        End If

        valor6 = " hasta " & CambiarNumericoAMes(MT, False) & " " & valor6

        MesCubre &= valor6
    End Sub

    Private Sub ProcesarContMensuales()
        Me.UseWaitCursor = True
        GetMesesQueCubre()

        ug1.Enabled = True
        ' The grid is emptied and its layouts reset so columns from a previous report do not
        ' remain.
        ug1.DataSource = ""
        ug1.ResetLayouts()

        If rbD1.Checked Then
            valor6 = "TOTAL"
            ProcesarUnaSolaColumna()
        ElseIf rbD2.Checked And ListBox2.SelectedItem <> "TODOS" Then
            valor6 = ListBox2.SelectedItem
            ProcesarUnaSolaColumna()
        ElseIf rbD3.Checked And ListBox2.SelectedItem <> "TODOS" Then
            valor6 = ListBox2.SelectedItem
            ProcesarUnaSolaColumna()
        ElseIf rbD4.Checked And ListBox2.SelectedItem <> "TODOS" Then
            valor6 = ListBox2.SelectedItem
            ProcesarUnaSolaColumna()
        Else
            valor6 = ListBox2.Items(ListBox2.SelectedIndex)

            ' Reorders MMYYYY into YYYYMM plus a day. Start November and end February with year Y
            ' give "Y1101" and "(Y+1)0232". The day 32 together with the strict < in the query
            ' keeps every day 01 to 31 of the end month inside the range.
            valor8 = Mid$(valor1, 3, 4) & Mid$(valor1, 1, 2) & "01"
            valor9 = Mid$(valor2, 3, 4) & Mid$(valor2, 1, 2) & "32"

            If rbD2.Checked Then
                ' DISTINCT returns each group once, sorted; only groups with a payment in the
                ' period are listed, so groups without payments get no column.
                sql = "SELECT DISTINCT pDepartamento FROM pagos " &
                        "WHERE pFechaSer>=@desde AND pFechaSer<@hasta ORDER BY pDepartamento;"
            End If
            If rbD3.Checked Then
                sql = "SELECT DISTINCT pProyecto FROM pagos " &
                        "WHERE pFechaSer>=@desde AND pFechaSer<@hasta ORDER BY pProyecto;"
            End If
            If rbD4.Checked Then
                sql = "SELECT DISTINCT pCategoria FROM pagos " &
                        "WHERE pFechaSer>=@desde AND pFechaSer<@hasta ORDER BY pCategoria;"
            End If

            ' The totals and the group list are cleared first so a rerun does not add to the
            ' previous results.
            ClearGTotal()
            DepListForRep.Clear()

            Using MariaClient As MySqlConnection = New MySqlConnection(GetMariaConString)
                MariaClient.Open()
                Using cmd As MySqlCommand = New MySqlCommand(sql, MariaClient)
                    cmd.Parameters.AddWithValue("@desde", valor8)
                    cmd.Parameters.AddWithValue("@hasta", valor9)
                    ' The field reader is opened and closed within this block; only the column for
                    ' the checked breakdown is added to DepListForRep.
                    reader = cmd.ExecuteReader()
                    While reader.Read()
                        If rbD2.Checked Then
                            DepListForRep.Add(reader("pDepartamento").ToString)
                        End If
                        If rbD3.Checked Then
                            DepListForRep.Add(reader("pProyecto").ToString)
                        End If
                        If rbD4.Checked Then
                            DepListForRep.Add(reader("pCategoria").ToString)
                        End If
                    End While
                    reader.Close()
                End Using
            End Using

            ' No group with payments in the period: the NoExisteData message is shown through
            ' MsgId and ErrMsgDialog, and the year selector is enabled again.
            If DepListForRep.Count - 1 < 0 Then
                MsgId = "NoExisteData"
                ErrMsgDialog.ShowDialog()
                ComboBox1.Enabled = True
            Else
                ProgressBar1.Visible = True
                ProgressBar1.Value = 10
                ' Refresh paints the progress bar before the long processing starts.
                Refresh()

                ShowHeadingForTodos()
                ' The expression is 80 divided by the group count, then minus 1. Four groups give
                ' 19, three give 25.67 which rounds to 26, and 100 give -0.2 which rounds to 0 and
                ' is raised to the minimum of 1.
                pv = (80 / DepListForRep.Count - 1)
                If pv < 1 Then
                    pv = 1
                End If
                ' Counters and flags are reset before ProcessPorDepPryCatNow reads them.
                ic = 0
                Flg = False
                i4 = 0
                Flg1 = False

                ProcessPorDepPryCatNow()
            End If
        End If

        ' The wait cursor is cleared only after every path through the method has finished.
        Me.UseWaitCursor = False
    End Sub
End Class
