Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ug1 with one row per payment category and then the subtotal rows. Each row comes from
    ''' setting Ds/Tot/Dt and calling SetRow. valcal sums the payment totals and valCal1 sums the
    ''' withheld amounts. The later subtotals depend on this row order and on valcal being reused,
    ''' so rows can't be reordered freely.
    ''' </summary>
    Private Sub ShowPagos()

        ProgressBar1.Visible = True
        Me.Refresh()

        ug1.BringToFront()

        ug1.Visible = True

        ' Makes the band read-only and right-aligns every cell, including the description column.
        ' The header caption is built from UC(0).
        With ug1.DisplayLayout
            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "TOTALES DE " & UC(0)
                .Header.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = DefaultableBoolean.False
            End With

            .Override.RowSelectors = DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Override.ColumnSizingArea = ColumnSizingArea.EntireColumn
            .Override.AllowColSizing = AllowColSizing.Free

        End With
        ProgressBar1.Value = 10
        ' Clearing both columns and rows lets ShowPagos run again after a reset without adding
        ' duplicate columns.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        ' Every column holds text, because SetRow stores FormatNumber output. Sorting or comparing
        ' these cells is therefore textual, not numeric. SetRow never fills columns A to F.
        Dim column As DataColumn = New DataColumn()
        column = New DataColumn("DESCRIPCION", GetType(System.String))
        dataTable.Columns.Add(column)
        dataTable.Columns(0).MaxLength = 100
        column = New DataColumn("TOTAL", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("RETENCION", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("A", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("B", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("C", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("D", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("E", GetType(System.String))
        dataTable.Columns.Add(column)
        column = New DataColumn("F", GetType(System.String))
        dataTable.Columns.Add(column)
        column = Nothing

        ProgressBar1.Value = 20
        ' This row is shown but never added to valcal, so it is left out of "Total de:
        ' Pagos/Desc". Dt is set to 0 here, but SetRow skips the withholding for this name anyway.
        Ds = "Total Subcontratados"
        Tot = Temp
        Dt = 0
        Call SetRow()

        Ds = "Servicios Prestados"
        Tot = TSPrest
        Dt = TSPrestR
        SetRow()
        ' Plain assignment, not addition. This restarts both running totals on every call, so
        ' totals from a previous display never carry over.
        valcal = TSPrest
        valCal1 = TSPrestR

        Ds = "Servicios Prest. Corp"
        Tot = TSPrestC
        Dt = TSPrestCR
        Call SetRow()
        valcal = valcal + TSPrestC
        valCal1 = valCal1 + TSPrestCR

        Ds = "Comisiones"
        Tot = TComision
        Dt = TComisionR
        Call SetRow()
        valcal = valcal + TComision
        valCal1 = valCal1 + TComisionR

        Ds = "Renta"
        Tot = TRenta
        Dt = TRentaR
        Call SetRow()
        valcal = valcal + TRenta
        valCal1 = valCal1 + TRentaR

        Ds = "Dividendos"
        Tot = TDiv
        Dt = TDivR
        Call SetRow()
        valcal = valcal + TDiv
        valCal1 = valCal1 + TDivR
        ProgressBar1.Value = 30

        Ds = "Distr Sociedades"
        Tot = TDistSoci
        Dt = TDistSociR
        Call SetRow()
        valcal = valcal + TDistSoci
        valCal1 = valCal1 + TDistSociR

        Ds = "Otros Pagos"
        Tot = TOtrPag
        Dt = TOtrPagR
        Call SetRow()
        valcal = valcal + TOtrPag
        valCal1 = valCal1 + TOtrPagR

        Ds = "Redito Bruto"
        Tot = TRedBruto
        Dt = TRedBrutoR
        Call SetRow()
        valcal = valcal + TRedBruto
        valCal1 = valCal1 + TRedBrutoR

        Ds = "Pago Indenminzación"
        Tot = TPagInd
        Dt = TPagIndR
        Call SetRow()
        valcal = valcal + TPagInd
        valCal1 = valCal1 + TPagIndR

        Ds = "Venta Propiedad"
        Tot = TVenProp
        Dt = TVenPropR
        Call SetRow()
        valcal = valcal + TVenProp
        valCal1 = valCal1 + TVenPropR
        ProgressBar1.Value = 40

        Ds = "Regalías"
        Tot = TRegal
        Dt = TRegalR
        Call SetRow()
        valcal = valcal + TRegal
        valCal1 = valCal1 + TRegalR

        Ds = "Salarios Jornales"
        Tot = TSalJor
        Dt = TSalJorR
        Call SetRow()
        valcal = valcal + TSalJor
        valCal1 = valCal1 + TSalJorR

        Ds = "Espectáculos"
        Tot = TEspec
        Dt = TEspecR
        Call SetRow()
        valcal = valcal + TEspec
        valCal1 = valCal1 + TEspecR

        Ds = "Regalías135"
        Tot = TRegal135
        Dt = TRegal135R
        Call SetRow()
        valcal = valcal + TRegal135
        valCal1 = valCal1 + TRegal135R

        Ds = "Int Ley 1023.05"
        Tot = TInt102305
        Dt = TInt102305R
        Call SetRow()
        valcal = valcal + TInt102305
        valCal1 = valCal1 + TInt102305R

        Ds = "Int Ley 1023.04"
        Tot = TInt102304
        Dt = TInt102304R
        Call SetRow()
        valcal = valcal + TInt102304
        valCal1 = valCal1 + TInt102304R
        ProgressBar1.Value = 50
        Me.Refresh()

        Ds = "Div Fomento Ley 8"
        Tot = TDivL8
        Dt = TDivL8R
        Call SetRow()
        valcal = valcal + TDivL8
        valCal1 = valCal1 + TDivL8R

        Ds = "Dist Plan Pensiones"
        Tot = TDPlanPen
        Dt = TDPlanPenR
        Call SetRow()
        valcal = valcal + TDPlanPen
        valCal1 = valCal1 + TDPlanPenR

        Ds = "Remun. Eq. Deportes"
        Tot = TRemEqDep
        Dt = TRemEqDepR
        Call SetRow()
        valcal = valcal + TRemEqDep
        valCal1 = valCal1 + TRemEqDepR

        Ds = "Div 1023.25"
        Tot = TDiv102325
        Dt = TDiv102325R
        Call SetRow()
        valcal = valcal + TDiv102325
        valCal1 = valCal1 + TDiv102325R

        Ds = "Div 1062.11"
        Tot = TDiv106211
        Dt = TDiv106211R
        Call SetRow()
        valcal = valcal + TDiv106211
        valCal1 = valCal1 + TDiv106211R

        Ds = "Div 1062.08"
        Tot = TDiv106208
        Dt = TDiv106208R
        Call SetRow()
        valcal = valcal + TDiv106208
        valCal1 = valCal1 + TDiv106208R

        ' Dt is not set here. Because SetRow zeroed it after the previous row, withholding shows
        ' 0.00. Rows like this one add only to valcal, never to valCal1.
        Ds = "Prima Seguro"
        Tot = TPrimaSeg
        Call SetRow()
        valcal = valcal + TPrimaSeg

        Ds = "Telecomunicaciones"
        Tot = TTelecomu
        Call SetRow()
        valcal = valcal + TTelecomu

        Ds = "Anuncios"
        Tot = TAnuncios
        Call SetRow()
        valcal = valcal + TAnuncios

        Ds = "Energía Eléctrica"
        Tot = TEnergiaEle
        Call SetRow()
        valcal = valcal + TEnergiaEle

        Ds = "Agua y Alcantarillado"
        Tot = TAguaAlcant
        Call SetRow()
        valcal = valcal + TAguaAlcant

        Ds = "Cuotas de Colegiación"
        Tot = TCuotasCole
        Call SetRow()
        valcal = valcal + TCuotasCole

        Ds = "Educación Cont. Prof y Oficios"
        Tot = TEducProfOf
        Call SetRow()
        valcal = valcal + TEducProfOf

        Ds = "Mantenimiento Asoc Condominios"
        Tot = TMantAsocCo
        Call SetRow()
        valcal = valcal + TMantAsocCo

        Ds = "Div bajo Ley 14-2017"
        Tot = TDivLey1417
        Dt = TDivLey1417R
        Call SetRow()
        valcal = valcal + TDivLey1417
        valCal1 = valCal1 + TDivLey1417R

        Ds = "Div Sujetos al 15%"
        Tot = TDiviSuj15p
        Dt = TDiviSuj15pR
        Call SetRow()
        valcal = valcal + TDiviSuj15p
        valCal1 = valCal1 + TDiviSuj15pR

        Ds = "Pago Contratista Independiente"
        Tot = TContrIndep
        Dt = TContrIndepR
        Call SetRow()
        valcal = valcal + TContrIndep
        valCal1 = valCal1 + TContrIndepR

        Ds = "Div Tasa Preferen. Esp(480.6B)"
        Tot = TDivPrefe6B
        Dt = TDivPrefe6BR
        Call SetRow()
        valcal = valcal + TDivPrefe6B
        valCal1 = valCal1 + TDivPrefe6BR

        Ds = "Div Tasa Preferen. Esp(480.6C)"
        Tot = TDivPrefe6C
        Dt = TDivPrefe6CR
        Call SetRow()
        valcal = valcal + TDivPrefe6C
        valCal1 = valCal1 + TDivPrefe6CR

        Ds = "Div No Suj Retención en PR"
        Tot = TNoSujaReta
        Call SetRow()
        valcal = valcal + TNoSujaReta

        Ds = "Div No Suj Retención Fuera PR"
        Tot = TNoSujaRetb
        Call SetRow()
        valcal = valcal + TNoSujaRetb

        Ds = "Otros Intereses"
        Tot = TOtrosInter
        Call SetRow()
        valcal = valcal + TOtrosInter

        Ds = "Herramientas Virtuales y Tecno"
        Tot = THerramient
        Call SetRow()
        valcal = valcal + THerramient
        ProgressBar1.Value = 60

        ' Grand total of all categories above. Example: Servicios Prestados 1000 with 100 withheld
        ' and Comisiones 500 with 50 withheld, everything else zero, gives TOTAL 1,500.00 and
        ' RETENCION 150.00.
        Ds = "Total de: Pagos/Desc"
        Tot = valcal
        Dt = valCal1
        Call SetRow()

        ' The additional-payment rows are on SetRow's excluded list. Their RETENCION cell is never
        ' written and stays empty rather than 0.00.
        Ds = "Pago Adicional 1"
        Tot = TPagoAdic1
        Dt = 0
        Call SetRow()

        Ds = "Pago Adicional 2"
        Tot = TPagoAdic2
        Dt = 0
        Call SetRow()

        Ds = "Pago Adicional 3"
        Tot = TPagoAdic3
        Dt = 0
        Call SetRow()

        Ds = "Pago Adicional 4"
        Tot = TPagoAdic4
        Dt = 0
        Call SetRow()

        ' The four additional payments are summed separately, so that valcal still holds the
        ' category total for the next step.
        valCal5 = TPagoAdic1 + TPagoAdic2 + TPagoAdic3 + TPagoAdic4

        Ds = "Total Pago Adicional"
        Tot = valCal5
        Dt = 0
        Call SetRow()

        ' Continuing the example: 1500 in categories plus 200 in additional payments gives valCal7
        ' = 1700.
        valCal7 = valcal + valCal5

        Ds = "Total más Pago Adicional"
        Tot = valCal7
        Dt = 0
        Call SetRow()
        ProgressBar1.Value = 70

        Ds = "Deducción Fija 1"
        Tot = TDF1
        Dt = 0
        Call SetRow()

        Ds = "Deducción Fija 2"
        Tot = TDF2
        Dt = 0
        Call SetRow()

        Ds = "Deducción Fija 3"
        Tot = TDF3
        Dt = 0
        Call SetRow()

        Ds = "Deducción Fija 4"
        Tot = TDF4
        Dt = 0
        Call SetRow()
        ProgressBar1.Value = 80

        ' valcal is reused for the fixed-deduction sum. From here on, the category total exists
        ' only inside valCal7.
        valcal = TDF1 + TDF2 + TDF3 + TDF4

        Ds = "Total Deducción Fija"
        Tot = valcal
        Dt = 0
        Call SetRow()

        ' Net after fixed deductions, then net minus total withholding. Continuing the example:
        ' 1700 − 300 in deductions = 1400 for TOTAL, and 1400 − 150 = 1250 for RETENCION on the
        ' last row.
        valcal = valCal7 - valcal
        valCal2 = valcal - valCal1

        Ds = "Total Menos: Ded Fija/Desc"
        Tot = valcal
        Dt = valCal2
        Call SetRow()

        ' Binding happens only after every row is added, so the grid is populated in one step.
        ug1.DataSource = dataTable
        ug1.DataBind()
        ug1.DisplayLayout.Bands(0).Columns(0).Width = 170
        ug1.Focus()

        If rbD1.Checked = False And ListBox2.SelectedItem <> "TODOS" Then
            'resalta columna
            b = valor6
            i9 = 1
            FillHeaderRowPorDep()
        End If
        ' Hides the selection panel and shows the results controls. The clear (ub5) and print
        ' (ub6) buttons appear only after a report has been built.
        ProgressBar1.Value = 100
        Panel1.Visible = False
        ProgressBar1.Visible = False
        lbPeriodo.Text = MesCubre
        lbPeriodo.Visible = True
        Label93.Visible = True
        ub5.Visible = True
        ub6.Visible = True

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Adds one row to dataTable from Ds, Tot and Dt. DESCRIPCION and TOTAL are always filled, with
    ''' TOTAL formatted to two decimals; for example, Tot = 1234.5 shows as 1,234.50 under
    ''' comma-grouping culture settings.
    ''' </summary>
    Private Sub SetRow()

        row = dataTable.NewRow()

        row("DESCRIPCION") = Ds
        row("TOTAL") = FormatNumber(Tot, 2)

        ' These are exact string matches against the descriptions ShowPagos uses. Renaming a
        ' subtotal or payment row there moves it out of this list, so it would gain a RETENCION
        ' value and start zeroing Tot and Dt. For names on this list, Tot and Dt keep their values
        ' after the call.
        If Ds <> "Total Subcontratados" And Ds <> "Deducción Fija 1" And Ds <> "Deducción Fija 2" And Ds <> "Deducción Fija 3" And Ds <> "Deducción Fija 4" And Ds <> "Pago Adicional 1" And Ds <> "Pago Adicional 2" And Ds <> "Pago Adicional 3" And Ds <> "Pago Adicional 4" And Ds <> "Total Deducción Fija" And Ds <> "Total Pago Adicional" And Ds <> "Total más Pago Adicional" Then
            row("RETENCION") = FormatNumber(Dt, 2)
            Tot = 0
            Dt = 0
        End If
        dataTable.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Records the chosen year in AnoInUse and AnoInUseDef. It also resets the month choice to the
    ''' first option ("Enero" in valor4, with MC and MT = 1), so that ub4_Click accepts the
    ''' selection.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Ignored while FlagStart is True, which ub5_Click sets during a reset, or while answer is
        ' 156.
        If FlagStart = True Or answer = 156 Then Return

        AnoInUse = ComboBox1.SelectedItem
        AnoInUseDef = AnoInUse

        Panel1.Focus()
        rbC1.Checked = True
        rbT1.Checked = True
        MC = 1
        valor4 = "Enero"
        MT = 1

    End Sub

    ''' <summary>
    ''' Checks the selection in a fixed order: months first, then a list item for the department
    ''' (rbD2), project (rbD3) or category (rbD4) mode. It shows ErrMsgDialog with a mode-specific
    ''' MsgId and stops at the first failure. Processing starts only after all checks pass.
    ''' </summary>
    Private Sub ub4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub4.Click

        If MC = 0 Or MT = 0 Then
            MsgId = "EscojaMeses"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        ' A blank ListBox2 selection is rejected only in the mode whose radio button is checked.
        ' rbD1 needs no list item.
        If rbD2.Checked = True And ListBox2.SelectedItem = "" Then
            MsgId = "EscojaDep"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        If rbD3.Checked = True And ListBox2.SelectedItem = "" Then
            MsgId = "EscojaPro"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        If rbD4.Checked = True And ListBox2.SelectedItem = "" Then
            MsgId = "EscojaCat"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        ' The year stays locked while results are shown. ub5_Click is what unlocks it again.
        ComboBox1.Enabled = False
        ProcesarContMensuales()

    End Sub

    ''' <summary>
    ''' Hides both grids and restores the selection panel and the year combo. FlagStart is True for
    ''' the duration, so ComboBox1_SelectedIndexChanged does nothing until it is cleared. FoUso
    ''' returns to 0, so the next print uses the totals path.
    ''' </summary>
    Private Sub ub5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub5.Click   'limpiar grid

        FlagStart = True
        ug1.Visible = False
        ug2.Visible = False
        Panel1.Visible = True
        ub5.Visible = False
        ub6.Visible = False
        lbPeriodo.Visible = False
        Label93.Visible = False
        ComboBox1.Enabled = True
        FlagStart = False
        FoUso = 0

    End Sub

    ''' <summary>
    ''' Prints according to FoUso. Path 1 sends "PrintRetMensuales" to Imprimir, path 2 prints ug2
    ''' through PrintDedMensuales, and otherwise the totals are printed. Every path sets valor and
    ''' FontDef first from Compdata's font settings.
    ''' </summary>
    Private Sub ub6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub6.Click 'imprimir

        valor = "Totales Mensuales"
        FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)

        If FoUso = 1 Then
            FormToPrint = "PrintRetMensuales"
            QinF = True
            Imprimir.ShowDialog()
        ElseIf FoUso = 2 Then
            QinF = True
            PrintDedMensuales()
            QinF = False
        Else
            usepage = "ContMens"
            QinF = True

            ' For a single selection, usepage is "ContMens" and FormToPrint is
            ' "PrintTotMensuales". msg carries the mode ("solo", "dep", "pry" or "cat"), and
            ' answer is set to 227 before each dialog opens.
            If rbD1.Checked = True Then
                msg = "solo"
                answer = 227
                FormToPrint = "PrintTotMensuales"
                Imprimir.ShowDialog()
            End If

            If rbD2.Checked = True And ListBox2.SelectedItem <> "TODOS" Then
                msg = "dep"
                answer = 227
                FormToPrint = "PrintTotMensuales"
                Imprimir.ShowDialog()
            End If

            If rbD3.Checked = True And ListBox2.SelectedItem <> "TODOS" Then
                msg = "pry"
                answer = 227
                FormToPrint = "PrintTotMensuales"
                Imprimir.ShowDialog()
            End If

            If rbD4.Checked = True And ListBox2.SelectedItem <> "TODOS" Then
                msg = "cat"
                answer = 227
                FormToPrint = "PrintTotMensuales"
                Imprimir.ShowDialog()
            End If

            usepage = "ContMensDep"

            If rbD2.Checked = True And ListBox2.SelectedItem = "TODOS" Then
                msg = "dep"
                answer = 227
                FormToPrint = "PrintTotMensualesDep"
                Imprimir.ShowDialog()
            End If

            If rbD3.Checked = True And ListBox2.SelectedItem = "TODOS" Then
                msg = "pry"
                answer = 227
                FormToPrint = "PrintTotMensualesDep"
                Imprimir.ShowDialog()
            End If

            If rbD4.Checked = True And ListBox2.SelectedItem = "TODOS" Then
                msg = "cat"
                answer = 227
                FormToPrint = "PrintTotMensualesDep"
                Imprimir.ShowDialog()
            End If

            ' Both outcomes clear answer back to 0 and refocus ug1. This means a leftover 227 or
            ' 111 never reaches later handlers that check answer, such as the year combo's check
            ' for 156.
            If answer = 111 Then
                answer = 0
                ug1.Focus()
                Return
            End If

            answer = 0
            ug1.Focus()

        End If

    End Sub

    Private Sub ub26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub26.Click 'CERRAR

        Close()

    End Sub

    ''' <summary>
    ''' Prints the deductions grid ug2. answer is set to 221 before Imprimir opens and is read back
    ''' afterwards: 111 returns at once, 121 shows a print preview, and 131 prints. answer always
    ''' ends at 0.
    ''' </summary>
    Private Sub PrintDedMensuales()

        valor = "Mostrando Deducciones - Mensual"
        FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)
        answer = 221
        Imprimir.ShowDialog()
        If answer = 111 Then
            answer = 0
            ug1.Focus()
            Return
        End If

        If answer = 121 Then ug2.PrintPreview(ug2.DisplayLayout, RowPropertyCategories.All)

        If answer = 131 Then
            ' Before ug2.Print runs, answer is set to 112 when x1 is True and to 0 otherwise.
            If x1 = True Then
                answer = 112
            Else
                answer = 0
            End If
            ug2.Print(ug2.DisplayLayout, RowPropertyCategories.All)
        End If
        answer = 0
        ug2.Focus()

    End Sub

    ''' <summary>
    ''' Hands the per-department, project or category processing to ProcessPorDepPryCatNow.
    ''' </summary>
    Private Sub ub7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub7.Click

        ProcessPorDepPryCatNow()

    End Sub

End Class
