Imports MySqlConnector
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Runtime.InteropServices
Imports System.Drawing

Partial Public Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after Load: the year list and the empty placeholder grid appear at once, and the wait
    ''' cursor stays on until Timer1_Tick finishes the real load.
    ''' </summary>
    Private Sub MostarTotPagosFec_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        GetLaFechaMasReciente()
        ShowStartGrid()
        ' FlagStart is set True in Load and cleared only here, after the start grid is built.
        FlagStart = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' The real data load runs here, so a slow query does not delay the form's first paint in
        ' Shown.
        ShowPagosFecha()
        Me.ug1.Focus()
        ' Restores the cursor set to WaitCursor in the Shown handler.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MostarTotPagosFec_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' FlagStart is True from here until the Shown handler has built the start grid.
        FlagStart = True
        UseForm = "MostarTotPagosFec"
        Me.WindowState = FormWindowState.Maximized
        Me.ck18.Checked = False
        ' The checkbox starts unchecked unless Mdesde is 1.
        If Compdata.Mdesde = 1 Then
            Me.ck18.Checked = True
        End If
        ' The sort order is reset to ascending on every open, so ShowPagosFecha uses ASC unless
        ' MosAscDes is changed to 2 later.
        Compdata.MosAscDes = 1
        ' Called only after the Compdata fields above have been changed.
        CompdataXmlSaveNormal()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with the selectable years and sets AnoInUse from AnoInUseDef when there is
    ''' one.
    ''' </summary>
    Private Sub GetLaFechaMasReciente()

        GetAnoMasReciente()

        ' If either bounding date is empty, the year list, AnoInUse and FontDef stay unchanged.
        If FechaMasReciente = "" OrElse FechaMasVieja = "" Then Exit Sub

        ' The year is taken from characters 7 to 10 of the date text.
        valor1 = Mid(FechaMasReciente, 7, 4)
        valor2 = Mid(FechaMasVieja, 7, 4)

        ComboBox1.Items.Clear()
        ' Years are listed newest first, from AnoInUse down to the oldest year; for AnoInUse 2024
        ' and oldest 2021 the items are 2024, 2023, 2022, 2021.
        For xj As Integer = AnoInUse To valor2 Step -1
            ComboBox1.Items.Add(xj.ToString)
        Next

        ' A stored default year wins over the list order; otherwise the first item, AnoInUse
        ' itself, is selected.
        If AnoInUseDef <> "" Then
            ComboBox1.Text = AnoInUseDef
            AnoInUse = AnoInUseDef
        Else
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            End If
        End If

        FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)

    End Sub

    ''' <summary>
    ''' Shows an empty read-only grid of seven generic columns and eleven blank rows while the real
    ''' query waits for Timer1.
    ''' </summary>
    Private Sub ShowStartGrid()

        ' Clears saved layouts so the band is styled afresh here.
        Me.ug1.Layouts.Clear()

        Dim column As System.Data.DataColumn
        Dim row As System.Data.DataRow

        With Me.ug1.DisplayLayout
            Dim band As UltraGridBand = .Bands(0)
            band.HeaderVisible = True
            band.Header.Caption = "MostarTotPagosFec"
            band.Header.Appearance.BackColor = Color.CornflowerBlue
            band.Header.Appearance.ForeColor = Color.White
            ' Rows can't be edited; the grid is display only.
            band.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False

            With .Override

                .RowSelectors = DefaultableBoolean.False

                'Pongamos un color a las filas
                .RowAppearance.BackColor = Color.WhiteSmoke

                ' and then the same with the alternate rows
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            End With

        End With
        ' Columns and rows are cleared so the table can be rebuilt whatever it held before.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        column = New DataColumn()
        column = New DataColumn("Columna1", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna2", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna3", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna4", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna5", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna6", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("Columna7", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = Nothing

        Me.ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        row = dataTable.NewRow

        'Inserta filas en el datatable
        For i As Integer = 0 To 10 'numero de registros
            dataTable.Rows.Add(New Object() {""})
        Next

        Me.ug1.DataSource = dataTable
        Me.ug1.DataBind()

    End Sub

    ''' <summary>
    ''' Builds the per-date report: defines the columns, lists the distinct payment dates of the
    ''' year, runs one aggregate query per date, appends a TOTAL row, binds the grid and styles that
    ''' last row.
    ''' </summary>
    Private Sub ShowPagosFecha()

        ' Called first, before the columns are defined: c1, c2 and c3 are read below to choose the
        ' extra columns and the extra withholding terms.
        GetColAdicional()

        Dim Band As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.ug1.DisplayLayout.Bands(0)
        Dim column As System.Data.DataColumn

        With Me.ug1.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "MostarTotPagosFec TOTALES POR FECHAS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
                ' Enables the grid's own row summaries on the band.
                .Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            End With

            With .Override

                .RowSelectors = DefaultableBoolean.True

                .RowSelectorAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.None

                .RowSelectorAppearance.BackColor = Color.Khaki

                'Pongamos un color a las filas
                .RowAppearance.BackColor = Color.WhiteSmoke

                ' and then the same with the alternate rows
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            End With

        End With

        ' The placeholder columns from ShowStartGrid are removed here before the report columns
        ' are added.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        column = New DataColumn("Fecha Pago", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Contr", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Serv Prs", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Comisión", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Renta", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Dividendos", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Distri Soc", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Otr Pagos", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Red Bruto", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        ' Extra columns go between T.Red Bruto and T.Pagos, in c1, c2, c3 order.
        If c1 > 0 Then
            AddColExtra(c1)
        End If
        If c2 > 0 Then
            AddColExtra(c2)
        End If
        If c3 > 0 Then
            AddColExtra(c3)
        End If

        column = New DataColumn("T.Pagos", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("T.Retenido", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = New DataColumn("Total Neto", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        Me.ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        ' The withheld field of each chosen code, joined into the withheld sum below.
        valor7 = RetExtra(c1)
        valor8 = RetExtra(c2)
        valor9 = RetExtra(c3)

        FecPagoList.Clear()

        ' Dates are compared as yyyymmdd text, which sorts the same as calendar order; for year
        ' 2024 the range is "20240101" to "20241231".
        Dim desfec = AnoInUse & "0101"

        Dim hastafec As String

        ' Checked means every date from January 1 of the chosen year onward, later years included.
        If Me.ck18.Checked = True Then
            hastafec = "99991231"
        Else
            hastafec = AnoInUse & "1231"
        End If

        Dim miorden As String = "ASC"

        If Compdata.MosAscDes = 2 Then
            miorden = "DESC"
        End If

        ' One connection serves the date list and every per-date query; each reader is disposed
        ' before the next command runs, since a connection carries one open reader at a time.
        Using connection As New MySqlConnection(GetMariaConString)
            connection.Open()
            ' Only the literal ASC or DESC is concatenated; the dates go in as parameters.
            sql = "SELECT DISTINCT pFechaSer FROM pagos WHERE pFechaSer>=@desde AND pFechaSer<=@hasta ORDER BY pFechaSer " & miorden & ";"
            Using command As New MySqlCommand(sql, connection)
                command.Parameters.AddWithValue("@desde", desfec)
                command.Parameters.AddWithValue("@hasta", hastafec)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        FecPagoList.Add(reader("pFechaSer").ToString())
                    End While
                End Using
            End Using

            Dim obj1 As String = ""

            ' obj1 grows with each extra code present, so with c1 and c2 set it becomes "+" &
            ' valor7 & "+" & valor8, appended to the withheld sum below.
            If c1 > 0 Then
                obj1 = "+" & Variables.valor7
            End If
            If c2 > 0 Then
                obj1 = "+" & Variables.valor7 & "+" & Variables.valor8
            End If
            If c3 > 0 Then
                obj1 = "+" & Variables.valor7 & "+" & Variables.valor8 & "+" & Variables.valor9
            End If

            For i As Integer = 0 To FecPagoList.Count - 1 Step +1

                ' Sums every income category for one date in a single aggregate query; COUNT(*) is
                ' the number of payment rows on that date.
                sql = "SELECT COUNT(*) as Ct, SUM(pTServPres) as SumTotSPI, SUM(pSPresCorp) as SumTotSPC, SUM(pComision) as SumTotCom, " &
                           "SUM(pRenta) as SumTotRen, SUM(pDividendos) as SumTotDiv, SUM(pDistSocie) as SumTotDist, SUM(pOtrosPagos) as SumTotOP, " &
                           "SUM(pReditoBruto) as SumTotRB, SUM(pPagIndem) as SumTotPI, SUM(pVentaPropi) as SumTotVP, SUM(pRegalias+pRegalias135) as SumTotRe, " &
                           "SUM(pSalarJorn) as SumTotSJ, SUM(pEspectaculos) as SumTotEs, SUM(pInt102305) as SumTot15, SUM(pInt102304) as SumTot14, " &
                           "SUM(pDistPlnPen) as SumTotDP, SUM(pRemEqDep) as SumTotED, SUM(pPrimaSeg) as SumTotPS, SUM(pTelecomu) as SumTotTE, " &
                           "SUM(pAnuncios) as SumTotAN, SUM(pPagTotal) as SumPagTot, SUM(pDiv102325) as SumPag102325, SUM(pDiv106211) as SumPag106211, " &
                           "SUM(pDiv106208) as SumPag106208, SUM(pOtrosInter) as SumPagOtrosInt, SUM(pHerramient) as SumPagHerram, " &
                          "SUM(pServPresR+PSPresCorpR+pComisionR+pRentaR+pDividendosR+pDistSocieR+pOtrosPagosR+pReditoBrutoR" & obj1 & ") as SumTotRet" &
                         " FROM pagos WHERE pFechaSer=@fecha;"
                Using command1 As New MySqlCommand(sql, connection)
                    command1.Parameters.AddWithValue("@fecha", FecPagoList(i))

                    Using datareader1 As MySqlDataReader = command1.ExecuteReader

                        ' A single Read is enough, since an aggregate query without GROUP BY
                        ' returns exactly one row.
                        datareader1.Read()
                        Dim Row1 As DataRow
                        Row1 = dataTable.NewRow

                        ' Turns "20240315" into "03/15/2024" for display.
                        valor = Mid(FecPagoList(i), 5, 2) & "/" & Mid(FecPagoList(i), 7, 2) & "/" & Mid(FecPagoList(i), 1, 4)

                        Row1("Fecha Pago") = valor
                        Row1("Contr") = datareader1("Ct")
                        ' Shown values are rounded to two decimals; pSPresCorp and the categories
                        ' not chosen have no column of their own here but count in T.Pagos.
                        Row1("T.Serv Prs") = FormatNumber(datareader1("SumTotSPI"), 2)
                        Row1("T.Comisión") = FormatNumber(datareader1("SumTotCom"), 2)
                        Row1("T.Renta") = FormatNumber(datareader1("SumTotRen"), 2)
                        Row1("T.Dividendos") = FormatNumber(datareader1("SumTotDiv"), 2)
                        Row1("T.Distri Soc") = FormatNumber(datareader1("SumTotDist"), 2)
                        Row1("T.Otr Pagos") = FormatNumber(datareader1("SumTotOP"), 2)
                        Row1("T.Red Bruto") = FormatNumber(datareader1("SumTotRB"), 2)
                        ' The extra columns follow T.Red Bruto in c1, c2, c3 order, each filled
                        ' from its code's sum.
                        Dim k As Integer = 9
                        For Each c As Byte In {c1, c2, c3}
                            If c > 0 Then Row1(k) = FormatNumber(datareader1(SumExtra(c)), 2) : k += 1
                        Next

                        ' T.Pagos adds all twenty-five category sums; with services 100,
                        ' commission 50 and the rest 0, it is 150.
                        valcal = Val(datareader1("SumTotSPI")) + Val(datareader1("SumTotSPC")) + Val(datareader1("SumTotCom")) + Val(datareader1("SumTotRen")) +
                            Val(datareader1("SumTotDiv")) + Val(datareader1("SumTotDist")) + Val(datareader1("SumTotOP")) + Val(datareader1("SumTotRB")) +
                            Val(datareader1("SumTotPI")) + Val(datareader1("SumTotVP")) + Val(datareader1("SumTotRe")) + Val(datareader1("SumTotSJ")) +
                            Val(datareader1("SumTotEs")) + Val(datareader1("SumTot15")) + Val(datareader1("SumTot14")) + Val(datareader1("SumTotDP")) +
                            Val(datareader1("SumTotED")) + Val(datareader1("SumTotPS")) + Val(datareader1("SumTotTE")) + Val(datareader1("SumTotAN")) +
                            Val(datareader1("SumPag102325")) + Val(datareader1("SumPag106211")) + Val(datareader1("SumPag106208")) +
                            Val(datareader1("SumPagOtrosInt")) + Val(datareader1("SumPagHerram"))

                        Row1("T.Pagos") = FormatNumber(valcal, 2)

                        Row1("T.Retenido") = FormatNumber(datareader1("SumTotRet"), 2)

                        ' Total Neto is the sum of the stored pPagTotal, not T.Pagos minus
                        ' T.Retenido.
                        Row1("Total Neto") = FormatNumber(datareader1("SumPagTot"), 2)

                        dataTable.Rows.Add(Row1)
                    End Using
                End Using
            Next

        End Using

        'SubTotales Finales
        If dataTable.Rows.Count > 0 Then
            ' Totals are summed before the TOTAL row is added, so that row does not count itself;
            ' it is added only when at least one date produced a row.
            Dim Totalz, TotalSPI, TotalSPC, TotalCom, TotalRen, TotalDiv, TotalDist, TotalOP, TotalRB, TotalPag, TotalRet As Decimal
            Totalz = 0
            TotalSPI = 0
            TotalSPC = 0
            TotalCom = 0
            TotalRen = 0
            TotalDiv = 0
            TotalDist = 0
            TotalOP = 0
            TotalRB = 0
            TotalPag = 0
            TotalRet = 0

            For Each row As DataRow In dataTable.Rows
                Totalz += Val(row("Contr"))
                TotalSPI += Val(row("T.Serv Prs"))
                TotalSPC += Val(row("T.Comisión"))
                TotalCom += Val(row("T.Renta"))
                TotalRen += Val(row("T.Dividendos"))
                TotalDiv += Val(row("T.Distri Soc"))
                TotalDist += Val(row("T.Otr Pagos"))
                TotalOP += Val(row("T.Red Bruto"))
                TotalRB += Val(row("T.Pagos"))
                TotalPag += Val(row("T.Retenido"))
                TotalRet += Val(row("Total Neto"))
            Next

            'Construido como columna en table []
            Dim filax As DataRow
            filax = dataTable.NewRow

            ' The label marks the last row, which the styling after DataBind relies on.
            filax("Fecha Pago") = "TOTAL"
            filax("Contr") = Totalz
            filax("T.Serv Prs") = TotalSPI
            filax("T.Comisión") = +TotalSPC
            filax("T.Renta") = TotalCom
            filax("T.Dividendos") = TotalRen
            filax("T.Distri Soc") = +TotalDiv
            filax("T.Otr Pagos") = +TotalDist
            filax("T.Red Bruto") = +TotalOP
            ' Each extra column's total over the date rows.
            For k As Integer = 9 To dataTable.Columns.Count - 4
                filax(k) = dataTable.Compute("SUM([" & dataTable.Columns(k).ColumnName & "])", "")
            Next
            filax("T.Pagos") = +TotalRB
            filax("T.Retenido") = +TotalPag
            filax("Total Neto") = +TotalRet

            dataTable.Rows.Add(filax)

        End If

        Me.ug1.DataSource = dataTable
        Me.ug1.DataBind()

        'COLOCAR FORMATO DE NUMERO CON DOS DECIMALES EN LA FILA DE TOTALES
        Dim obh As Integer = Me.ug1.Rows.Count - 1

        If obh >= 0 Then
            Dim obj As Integer = Me.ug1.DisplayLayout.Bands(0).Columns.Count - 1

            ' Starts at 1 to leave the Fecha Pago label untouched; each cell is reformatted to two
            ' decimals with a leading zero.
            For i As Integer = 1 To obj
                Me.ug1.Rows(obh).Cells(i).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                Me.ug1.Rows(obh).Cells(i).Value = FormatNumber(Val(Me.ug1.Rows(obh).Cells(i).Value), 2, TriState.True)
            Next

            ' Gold background sets the totals row apart from the alternating row colors.
            Me.ug1.Rows(obh).Appearance.BackColor = Color.Gold
        End If

        ShowPagoFechaResume()

        Me.ug1.Focus()

    End Sub

    ''' <summary>
    ''' For each extra-category code, 1 to 17 (0 is none), the sum in ShowPagosFecha's query that fills
    ''' its column and the field added to T.Retenido, as Informes' Totales por Fecha maps the codes.
    ''' </summary>
    Private ReadOnly SumExtra() As String = {"", "SumTotPI", "SumTotVP", "SumTotRe", "SumTotSJ", "SumTotEs", "SumTot15", "SumTot14", "SumTotDP",
        "SumTotED", "SumPag102325", "SumPag106211", "SumPag106208", "SumTotPS", "SumTotTE", "SumTotAN", "SumPagOtrosInt", "SumPagHerram"}
    Private ReadOnly RetExtra() As String = {"", "pPagIndemR", "pVentaPropiR", "pRegaliasR", "pSalarJornR", "pEspectaculosR", "pInt102305R", "pInt102304R",
        "pDistPlnPenR", "pRemEqDepR", "pDiv102325R", "pDiv106211R", "pDiv106208R", "pPrimaSeg", "pTelecomu", "pAnuncios", "pOtrosInter", "pHerramient"}

    ''' <summary>
    ''' Adds the column for one extra-category code; the codes 1 to 17 each add one named Decimal
    ''' column, and any other value adds nothing.
    ''' </summary>
    Private Sub AddColExtra(ByVal v As Integer)

        Select Case v
            Case 1
                dataTable.Columns.Add("T.Indemniza", GetType(System.Decimal))
            Case 2
                dataTable.Columns.Add("T.Venta Pro", GetType(System.Decimal))
            Case 3
                dataTable.Columns.Add("T.Regalías", GetType(System.Decimal))
            Case 4
                dataTable.Columns.Add("T.Sal/Jorn", GetType(System.Decimal))
            Case 5
                dataTable.Columns.Add("T.Espectac", GetType(System.Decimal))
            Case 6
                dataTable.Columns.Add("T.Int1023.05", GetType(System.Decimal))
            Case 7
                dataTable.Columns.Add("T.Int1023.04", GetType(System.Decimal))
            Case 8
                dataTable.Columns.Add("T.Plan Pens", GetType(System.Decimal))
            Case 9
                dataTable.Columns.Add("T.Eq. Depor", GetType(System.Decimal))
            Case 10
                dataTable.Columns.Add("T.Div1023.25", GetType(System.Decimal))
            Case 11
                dataTable.Columns.Add("T.Div1062.11", GetType(System.Decimal))
            Case 12
                dataTable.Columns.Add("T.Div1062.08", GetType(System.Decimal))
            Case 13
                dataTable.Columns.Add("T.Prima Seg", GetType(System.Decimal))
            Case 14
                dataTable.Columns.Add("T.Telecomu", GetType(System.Decimal))
            Case 15
                dataTable.Columns.Add("T.Anuncios", GetType(System.Decimal))
            Case 16
                dataTable.Columns.Add("T.Otr Inter", GetType(System.Decimal))
            Case 17
                dataTable.Columns.Add("T.Herramien", GetType(System.Decimal))
        End Select

    End Sub

End Class
