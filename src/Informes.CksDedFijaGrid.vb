Imports System.Data.Sql
Imports Infragistics.Win.UltraWinGrid

Imports MySqlConnector
Imports Infragistics.Win
Imports System.Media
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class Informes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the cheques report: it styles ug1, rebuilds dataTable with eight columns, adds footer
    ''' sums, then reads the year's payments that have a cheque number and binds the result. It also
    ''' leaves the net and withholding totals in TSPrest and TSPrestC.
    ''' </summary>
    Private Sub ShowCksGrid()

        ug1.Visible = True
        ug2.Visible = False
        ug1.Height = SH
        tn = 10

        ModoHorasContratados = False

        Dim band As UltraGridBand = ug1.DisplayLayout.Bands(0)
        Dim dc As DataColumn

        With ug1.DisplayLayout


            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "INFORMES DE CHEQUES DE PAGOS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = DefaultableBoolean.[False]
                ' Row summaries are turned off for the band here and turned back on only for the
                ' two money columns further down.
                .Override.AllowRowSummaries = AllowRowSummaries.False
            End With

            With .Override
                .RowSelectors = DefaultableBoolean.False
                .RowAppearance.BackColor = Color.WhiteSmoke
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
                .CellAppearance.TextHAlign = HAlign.Right
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn
                .SummaryValueAppearance.FontData.SizeInPoints = tn
            End With

        End With


        ' Dropping the previous report's columns first keeps columns from the deductions report
        ' from lingering in this schema.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        dc = New DataColumn()

        dc = New DataColumn("Nombre")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Fecha")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Departamento")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Proyecto")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Categoria")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Ck Número")
        dc.DataType = System.Type.GetType("System.String")
        dataTable.Columns.Add(dc)

        ' The money columns are typed Decimal so the grid's Sum summaries can add them.
        dc = New DataColumn("Cant Neta")
        dc.DataType = System.Type.GetType("System.Decimal")
        dataTable.Columns.Add(dc)

        dc = New DataColumn("Retención")
        dc.DataType = System.Type.GetType("System.Decimal")
        dataTable.Columns.Add(dc)

        dc = Nothing

        ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        ' Clearing first keeps summaries from piling up each time the report is rebuilt on the
        ' same band.
        band.Summaries.Clear()

        Dim sumFactura As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("Cant Neta"))
        Dim sumValor As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("Retención"))
        ' A Count on Nombre is used only as a label: its DisplayFormat "Totales" has no
        ' placeholder, so the footer shows that word instead of a number.
        Dim sumItem As Infragistics.Win.UltraWinGrid.SummarySettings = band.Summaries.Add(UltraWinGrid.SummaryType.Count, band.Columns("Nombre"))

        sumFactura.DisplayFormat = "{0:n}"
        sumValor.DisplayFormat = "{0:n}"

        sumFactura.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        sumValor.Appearance.TextHAlign = Infragistics.Win.HAlign.Right

        sumItem.DisplayFormat = "Totales"

        With band

            .Override.SummaryFooterCaptionAppearance.BackColor = Color.Gold
            .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold

            .Columns("Cant Neta").AllowRowSummaries = AllowRowSummaries.True
            .Columns("Retención").AllowRowSummaries = AllowRowSummaries.True

        End With

        ' These columns are addressed by position, so indexes 0 to 5 are Nombre, Fecha,
        ' Departamento, Proyecto, Categoria and Ck Número in the order they were added above.
        ' Reordering the Add calls would style the wrong columns.
        With ug1.DisplayLayout.Bands(0)
            .Columns(0).CellAppearance.TextHAlign = HAlign.Left
            .Columns(0).Width = 220
            .Columns(1).CellAppearance.TextHAlign = HAlign.Center
            .Columns(1).Width = 90
            .Columns(2).CellAppearance.TextHAlign = HAlign.Left
            .Columns(3).CellAppearance.TextHAlign = HAlign.Left
            .Columns(4).CellAppearance.TextHAlign = HAlign.Left
            .Columns(5).CellAppearance.TextHAlign = HAlign.Left
        End With
        ' Running totals for the whole report; TSPrest collects net amounts and TSPrestC collects
        ' withholdings, so both start from zero.
        TSPrestC = 0
        TSPrest = 0
        ' Appending "0101" and "1231" to the year in use gives the inclusive lower and upper
        ' bounds for pFechaSer, covering the whole year.
        valor = AnoInUse + "0101"
        valor1 = AnoInUse + "1231"
        ' Rows with an empty pNumeroCk are excluded, leaving only payments that have a cheque.
        sql = "SELECT * FROM pagos WHERE pFechaSer>=@desde" & " AND pFechaSer<=@hasta" & " AND pNumeroCk<>''" & " ORDER BY " & ColSort & " DESC"
        Using mCon As MySqlConnection = New MySqlConnection(GetMariaConString())
            mCon.Open()
            Using command As MySqlCommand = New MySqlCommand(sql, mCon)
                command.Parameters.AddWithValue("@desde", valor)
                command.Parameters.AddWithValue("@hasta", valor1)
                Using reader As MySqlDataReader = command.ExecuteReader
                    Do While reader.Read()

                        ' Val reads leading digits only, so a cheque number that is "0" or starts
                        ' with a letter gives 0 and the row is skipped. A number such as "12A"
                        ' gives 12 and the row is kept.
                        If Val(reader("pNumeroCk")) < 1 Then
                        Else

                            ' Null name parts become empty strings before they go to
                            ' parseNombrePropio.
                            Nn = If(reader.IsDBNull(reader.GetOrdinal("pNombre")), "", reader("pNombre").ToString())
                            Ni = If(reader.IsDBNull(reader.GetOrdinal("pInicial")), "", reader("pInicial").ToString())
                            Np = If(reader.IsDBNull(reader.GetOrdinal("pApePat")), "", reader("pApePat").ToString())
                            Nm = If(reader.IsDBNull(reader.GetOrdinal("pApeMat")), "", reader("pApeMat").ToString())

                            parseNombrePropio(Nn, Ni, Np, Nm)

                            Dim row As DataRow = dataTable.NewRow()
                            row("Nombre") = Nn
                            row("Fecha") = FormatFecha(reader("pFechaPag"))
                            row("Departamento") = reader("pDepartamento")

                            ' The literal marker "&SNP" is shown as "Ninguno"; any other project
                            ' value is copied as is.
                            If reader("pProyecto").ToString() = "&SNP" Then
                                row("Proyecto") = "Ninguno"
                            Else
                                row("Proyecto") = reader("pProyecto")
                            End If

                            ' Same handling for category, using the marker "&SNC".
                            If reader("pCategoria").ToString() = "&SNC" Then
                                row("Categoria") = "Ninguno"
                            Else
                                row("Categoria") = reader("pCategoria")
                            End If

                            row("Ck Número") = reader("pNumeroCk")
                            ' FormatNumber rounds the net amount to two decimals as text, which
                            ' the Decimal column then holds as a number.
                            row("Cant Neta") = FormatNumber(If(reader.IsDBNull(reader.GetOrdinal("pPagTotal")), 0, reader("pPagTotal")), 2, TriState.True)

                            ' The withholding for a cheque is the sum of 22 withholding columns,
                            ' each read with Val, so non-numeric text counts as 0. For example,
                            ' pServPresR 10.5 and pRentaR 4.5 with all others 0 gives valcal 15,
                            ' shown as 15.00.
                            valcal = Val(reader("pServPresR")) + Val(reader("pSPresCorpR")) + Val(reader("pComisionR")) + Val(reader("pRentaR")) + Val(reader("pDividendosR")) + Val(reader("pDistSocieR")) + Val(reader("pOtrosPagosR")) + Val(reader("pReditoBrutoR")) + Val(reader("pPagIndemR")) + Val(reader("pVentaPropiR")) + Val(reader("pRegaliasR")) _
                                        + Val(reader("pSalarJornR")) + Val(reader("pEspectaculosR")) + Val(reader("pRegalias135R")) + Val(reader("pInt102305R")) + Val(reader("pDivFoLey8R")) + Val(reader("pDistPlnPenR")) + Val(reader("pRemEqDepR")) + Val(reader("pInt102304R")) + Val(reader("pDiv102325R")) + Val(reader("pDiv106211R")) + Val(reader("pDiv106208R"))

                            row("Retención") = FormatNumber(valcal, 2, TriState.True)

                            dataTable.Rows.Add(row)

                            ' Totals are accumulated only for rows that were added, so skipped
                            ' cheques do not count.
                            TSPrest = CDec(TSPrest) + If(reader.IsDBNull(reader.GetOrdinal("pPagTotal")), 0, Val(reader("pPagTotal")))
                            TSPrestC = (TSPrestC) + valcal

                        End If

                    Loop

                End Using

            End Using

        End Using

        ' Binding happens after the table is fully filled, so the footer sums cover every added
        ' row.
        ug1.DataSource = dataTable
        ug1.DataBind()
        ug1.Focus()


    End Sub

    ''' <summary>
    ''' Builds the deductions report. It lists each payment of the year that has at least one of
    ''' four fixed deductions, together with the first 11 characters of each deduction's note and
    ''' the net amount. An optional department or project column is added, depending on
    ''' CurrentInforme. If no payment qualifies, it shows a message and leaves ug1 hidden.
    ''' </summary>
    Private Sub ShowPagosDedFijaGrid()


        ug1.Visible = True
        ug2.Visible = False
        ug1.Height = SH
        tn = 9
        ModoHorasContratados = False


        Dim band As UltraGridBand = ug1.DisplayLayout.Bands(0)


        With ug1.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "INFORMES DE DEDUCCIONES FIJAS "
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = DefaultableBoolean.[False]
            End With

            With .Override
                .RowSelectors = DefaultableBoolean.False
                .RowAppearance.BackColor = Color.WhiteSmoke
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
                .CellAppearance.TextHAlign = HAlign.Right
                ' Summaries are off at the layout level here; after binding, the loop near the end
                ' turns them on column by column.
                .AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn
                .SummaryValueAppearance.FontData.SizeInPoints = tn
            End With
        End With


        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        dataTable.Columns.Add(New DataColumn("Nombre", GetType(String)))
        dataTable.Columns.Add(New DataColumn("Fecha", GetType(String)))

        ' The Dept and Proy columns are added before the deduction columns, so when present they
        ' sit right after Fecha.
        If CurrentInforme = 3 Then
            dataTable.Columns.Add(New DataColumn("Dept", GetType(String)))
        End If

        If CurrentInforme = 4 Then
            dataTable.Columns.Add(New DataColumn("Proy", GetType(String)))
        End If

        ' Each deduction amount is paired with its note column: D.Adic1 with Comen1, and so on up
        ' to 4.
        dataTable.Columns.Add(New DataColumn("D.Adic1", GetType(Decimal)))
        dataTable.Columns.Add(New DataColumn("Comen1", GetType(String)))

        dataTable.Columns.Add(New DataColumn("D.Adic2", GetType(Decimal)))
        dataTable.Columns.Add(New DataColumn("Comen2", GetType(String)))

        dataTable.Columns.Add(New DataColumn("D.Adic3", GetType(Decimal)))
        dataTable.Columns.Add(New DataColumn("Comen3", GetType(String)))

        dataTable.Columns.Add(New DataColumn("D.Adic4", GetType(Decimal)))
        dataTable.Columns.Add(New DataColumn("Comen4", GetType(String)))

        dataTable.Columns.Add(New DataColumn("Cant Neta", GetType(Decimal)))

        ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        band.Summaries.Clear()

        ' One Sum for each deduction and one for the net amount; all are formatted with two
        ' decimals.
        Dim sumDedAdic1 As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("D.Adic1"))
        Dim sumDedAdic2 As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("D.Adic2"))
        Dim sumDedAdic3 As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("D.Adic3"))
        Dim sumDedAdic4 As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("D.Adic4"))

        Dim sumCantNeta As SummarySettings = band.Summaries.Add(SummaryType.Sum, band.Columns("Cant Neta"))


        sumDedAdic1.DisplayFormat = "{0:n2}"
        sumDedAdic2.DisplayFormat = "{0:n2}"
        sumDedAdic3.DisplayFormat = "{0:n2}"
        sumDedAdic4.DisplayFormat = "{0:n2}"

        sumCantNeta.DisplayFormat = "{0:n2}"

        ' Set alignment of the footer summaries
        sumDedAdic1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        sumDedAdic2.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        sumDedAdic3.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        sumDedAdic4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right


        sumCantNeta.Appearance.TextHAlign = Infragistics.Win.HAlign.Right

        band.Override.SummaryValueAppearance.TextHAlign = HAlign.Right


        band.SummaryFooterCaption = ""

        With band
            .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold
        End With

        ' valcal collects net amounts, and valCal1 to valCal4 collect deductions 1 to 4, across
        ' the rows added below.
        valcal = 0
        valCal1 = 0
        valCal2 = 0
        valCal3 = 0
        valCal4 = 0


        ' Counts the rows actually added, so an empty result can be detected after the loop.
        Dim myNumReg As Integer = 0
        valor = AnoInUse + "0101"
        valor1 = AnoInUse + "1231"

        ' Unlike the cheques query, this one reads all of the year's payments, newest service date
        ' first; rows are filtered in the loop.
        sql = "SELECT * FROM pagos WHERE pFechaSer>=@desde" & " AND pFechaSer<=@hasta" & " ORDER BY pFechaSer DESC "

        Using mCon As MySqlConnection = New MySqlConnection(GetMariaConString())
            mCon.Open()

            Using command As MySqlCommand = New MySqlCommand(sql, mCon)
                command.Parameters.AddWithValue("@desde", valor)
                command.Parameters.AddWithValue("@hasta", valor1)

                Using reader As MySqlDataReader = command.ExecuteReader()

                    While reader.Read()

                        ' A null deduction is read as "0". Otherwise Val parses the text, so
                        ' "125.50" becomes 125.5 and text that does not start with a number
                        ' becomes 0.
                        Dim pDedFij1 As Decimal = Val(If(reader.IsDBNull(reader.GetOrdinal("pDedFij1")), "0", reader("pDedFij1").ToString()))
                        Dim pDedFij2 As Decimal = Val(If(reader.IsDBNull(reader.GetOrdinal("pDedFij2")), "0", reader("pDedFij2").ToString()))
                        Dim pDedFij3 As Decimal = Val(If(reader.IsDBNull(reader.GetOrdinal("pDedFij3")), "0", reader("pDedFij3").ToString()))
                        Dim pDedFij4 As Decimal = Val(If(reader.IsDBNull(reader.GetOrdinal("pDedFij4")), "0", reader("pDedFij4").ToString()))

                        ' A payment with all four deductions at zero is left out of the report and
                        ' out of the totals.
                        If pDedFij1 = 0 AndAlso pDedFij2 = 0 AndAlso pDedFij3 = 0 AndAlso pDedFij4 = 0 Then
                            Continue While
                        End If


                        myNumReg = myNumReg + 1

                        ' These locals hide the form fields of the same names, so this report does
                        ' not change the shared Nn, Ni, Np and Nm. A null value's ToString gives
                        ' an empty string.
                        Dim Nn As String = reader("pNombre").ToString().Trim()
                        Dim Ni As String = reader("pInicial").ToString().Trim()
                        Dim Np As String = reader("pApePat").ToString().Trim()
                        Dim Nm As String = reader("pApeMat").ToString().Trim()

                        parseNombrePropio(Nn, Ni, Np, Nm)

                        Dim row As DataRow = dataTable.NewRow()
                        Dim strx As String
                        Dim tCant As Decimal


                        row("Nombre") = Nn


                        ' A payment with no payment date shows an empty Fecha instead of a
                        ' formatted one.
                        If reader.IsDBNull(reader.GetOrdinal("pFechaPag")) Then
                            row("Fecha") = ""
                        Else
                            row("Fecha") = FormatFecha(reader("pFechaPag"))
                        End If

                        If CurrentInforme = 3 Then
                            row("Dept") = If(reader.IsDBNull(reader.GetOrdinal("pDepartamento")), "", reader("pDepartamento").ToString())

                        End If

                        If CurrentInforme = 4 Then
                            Dim proy As String = If(reader.IsDBNull(reader.GetOrdinal("pProyecto")), "", reader("pProyecto").ToString())

                            ' Both the "&SNP" marker and an empty project are shown as "Ninguno".
                            If proy = "&SNP" Or proy = "" Then
                                row("Proy") = "Ninguno"
                            Else
                                row("Proy") = proy
                            End If
                        End If


                        ' Each note is cut to its first 11 characters to keep the note columns
                        ' narrow; "Cuota mensual" (13 characters) becomes "Cuota mensu". Shorter
                        ' notes are kept as they are.
                        strx = If(reader.IsDBNull(reader.GetOrdinal("pDFiCom1")), "", reader("pDFiCom1").ToString())

                        If strx.Length > 11 Then
                            strx = strx.Substring(0, 11)
                        End If

                        row("Comen1") = strx
                        row("D.Adic1") = pDedFij1

                        strx = If(reader.IsDBNull(reader.GetOrdinal("pDFiCom2")), "", reader("pDFiCom2").ToString())

                        If strx.Length > 11 Then
                            strx = strx.Substring(0, 11)
                        End If

                        row("Comen2") = strx
                        row("D.Adic2") = pDedFij2

                        strx = If(reader.IsDBNull(reader.GetOrdinal("pDFiCom3")), "", reader("pDFiCom3").ToString())

                        If strx.Length > 11 Then
                            strx = strx.Substring(0, 11)
                        End If

                        row("Comen3") = strx
                        row("D.Adic3") = pDedFij3

                        strx = If(reader.IsDBNull(reader.GetOrdinal("pDFiCom4")), "", reader("pDFiCom4").ToString())

                        If strx.Length > 11 Then
                            strx = strx.Substring(0, 11)
                        End If

                        row("Comen4") = strx
                        row("D.Adic4") = pDedFij4

                        ' A null net amount counts as 0, so the row is still listed with a zero
                        ' Cant Neta.
                        tCant = Val(If(reader.IsDBNull(reader.GetOrdinal("pPagTotal")), "0", reader("pPagTotal").ToString()))
                        row("Cant Neta") = tCant


                        dataTable.Rows.Add(row)

                        ' Totals are updated only after the row is added, so they match the grid's
                        ' footer sums.
                        valcal = valcal + tCant

                        valCal1 = valCal1 + pDedFij1
                        valCal2 = valCal2 + pDedFij2
                        valCal3 = valCal3 + pDedFij3
                        valCal4 = valCal4 + pDedFij4


                    End While


                End Using

            End Using

        End Using


        ' When no payment has a fixed deduction, MsgId is set, the grid is hidden and ErrMsgDialog
        ' is shown modally. The method then returns without binding, so dataTable keeps its new
        ' columns but has no rows on screen.
        If myNumReg = 0 Then
            MsgId = "NoExisteCantEsteInforme"
            ug1.Visible = False
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        ug1.DataSource = dataTable
        ug1.DataBind()

        ' Summaries are turned on for every column only after DataBind, once the band's columns
        ' reflect the new table.
        Dim mcol1 As Infragistics.Win.UltraWinGrid.ColumnEnumerator
        Dim mcol1Band As UltraGridBand = ug1.DisplayLayout.Bands(0)
        mcol1 = mcol1Band.Columns.GetEnumerator()

        While (mcol1.MoveNext())
            mcol1.Current.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
        End While

        ug1.Focus()

        With ug1.DisplayLayout.Bands(0)

            .Columns("Nombre").Width = 300
            .Columns("Nombre").CellAppearance.TextHAlign = HAlign.Left

            .Columns("Fecha").CellAppearance.TextHAlign = HAlign.Center


            ' Dept and Proy exist only for CurrentInforme 3 and 4, so their existence is checked
            ' before styling them; the other columns are always present.
            If .Columns.Exists("Dept") Then
                .Columns("Dept").Width = 120
                .Columns("Dept").CellAppearance.TextHAlign = HAlign.Left
            End If

            If .Columns.Exists("Proy") Then
                .Columns("Proy").Width = 120
                .Columns("Proy").CellAppearance.TextHAlign = HAlign.Left
            End If


            .Columns("Comen1").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen2").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen3").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen4").CellAppearance.TextHAlign = HAlign.Left


            ' The deduction and net columns are formatted with two decimals, to match their footer
            ' sums.
            .Columns("D.Adic1").Width = 80
            .Columns("D.Adic1").CellAppearance.TextHAlign = HAlign.Right
            .Columns("D.Adic1").Format = "n2"

            .Columns("D.Adic2").Width = 80
            .Columns("D.Adic2").CellAppearance.TextHAlign = HAlign.Right
            .Columns("D.Adic2").Format = "n2"

            .Columns("D.Adic3").Width = 80
            .Columns("D.Adic3").CellAppearance.TextHAlign = HAlign.Right
            .Columns("D.Adic3").Format = "n2"

            .Columns("D.Adic4").Width = 80
            .Columns("D.Adic4").CellAppearance.TextHAlign = HAlign.Right
            .Columns("D.Adic4").Format = "n2"

            .Columns("Cant Neta").Width = 90
            .Columns("Cant Neta").CellAppearance.TextHAlign = HAlign.Right
            .Columns("Cant Neta").Format = "n2"


        End With


    End Sub


End Class
