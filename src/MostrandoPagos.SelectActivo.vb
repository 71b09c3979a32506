Imports System.Data.SqlClient
Imports MySqlConnector
Imports Infragistics.Win.UltraWinGrid
Partial Public Class MostrandoPagos


    ''' <summary>
    ''' Handles a click on the payment list: it takes the key cells of the last selected row, reads
    ''' the matching record from the pagos table and builds a detail grid in UltraGrid2, then locks
    ''' the list and shows Panel3 on top. The grid is built one row at a time: three fixed header
    ''' rows, then one row for each amount column whose value is non-null and above zero, always in
    ''' the same order. The shared counter i2 must always equal the number of rows added so far, so
    ''' that Rows(i2) reaches the row that AddNew just created. The third header row holds the
    ''' withholding percentage, and later amount blocks can rewrite or blank it through com2, so the
    ''' last block that touches that row decides what it shows.
    ''' </summary>
    Private Sub SelectActivo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraGrid1.Click
        ' Once the header rows exist, com2 holds the index of the percentage row, so amount blocks
        ' far below can reach back and change its cells 4 and 5. Until then it is empty.
        Dim com2 As String = ""
        ' The wait cursor is set before the selection check. It is set back to Default in the
        ' Catch path and after the query.
        Me.Cursor = Cursors.WaitCursor
        ' FlagStart is raised before anything can fail, so it is still True when the handler
        ' leaves early from the Catch below.
        FlagStart = True

        Dim sr As Infragistics.Win.UltraWinGrid.Selected
        ' Selected lists the rows selected in UltraGrid1 at the moment of the click. A click that
        ' lands on no row can leave this collection empty.
        sr = UltraGrid1.Selected

        ' With no selected row the handler stops here: no query runs, the detail grid is not
        ' cleared and the panels keep their state.
        If sr.Rows.Count > 0 Then
            Dim Sroow As Infragistics.Win.UltraWinGrid.UltraGridRow

            ' Each pass overwrites valor and valor2, so when several rows are selected only the
            ' last one in the Selected collection is shown.
            For Each Sroow In sr.Rows
                ' Here i2 holds the selected row's position in its collection, which is used to
                ' look the row up again in UltraGrid1.Rows. Further down the same field is reset
                ' and reused as the detail-row counter.
                i2 = Sroow.Index
                Try
                    ' Column 1 of the list supplies the Codigo value and column 0 the pID value.
                    ' Both are bound as query parameters below, so swapping these cells or
                    ' reordering the list's columns would query the wrong record.
                    valor = UltraGrid1.Rows(i2).Cells(1).Value
                    valor2 = UltraGrid1.Rows(i2).Cells(0).Value
                Catch ex As Exception
                    ' If either cell can't be read, the cursor is restored, focus returns to the
                    ' list and the handler exits. This happens before the clear and the query, so
                    ' the detail grid, Flaga and the panels are left unchanged.
                    Me.Cursor = Cursors.Default
                    UltraGrid1.Focus()
                    Exit Sub
                End Try
            Next

            Label5.Text = UC(0)
            ' ClearGridSelectActivo runs before the first AddNew. The indexing below starts at
            ' Rows(0), so it relies on the detail grid holding no rows when the first header row
            ' is added. If rows were left over, every Rows(i2) write would land on an old row
            ' instead of the new one.
            ClearGridSelectActivo()
            ' Flaga is set only on the path where the selection was read and the clear has run.
            ' The Catch exit above never reaches this line.
            Flaga = True

            ' Every bare .Rows and .DisplayLayout reference from here to End With refers to
            ' UltraGrid2, the detail grid, and not to the payment list.
            With UltraGrid2

                ' The connection is opened for this single query. The nested Using blocks dispose
                ' the connection, command and reader even when a column read below throws partway
                ' through building the grid.
                Using cn As New MySqlConnection(GetMariaConString)
                    cn.Open()

                    ' The record is keyed by Codigo together with pID. SELECT * is used because
                    ' the blocks below read dozens of columns by name. Each name read through
                    ' dr(...) must exist in the result, or the indexer throws and the grid is left
                    ' with only the rows added so far.
                    Using cmd As New MySqlCommand("SELECT * FROM pagos WHERE Codigo=@codigo AND pID=@pid", cn)
                        ' The list values are passed as parameters rather than pasted into the SQL
                        ' text, so quotes or other characters in the code cannot change the
                        ' statement.
                        cmd.Parameters.AddWithValue("@codigo", valor)
                        cmd.Parameters.AddWithValue("@pid", valor2)
                        Using dr As MySqlDataReader = cmd.ExecuteReader()
                            ' Only the first matching row is read, and every dr(...) below reads
                            ' from it. Any further rows with the same Codigo and pID are ignored.
                            If Not dr.Read() Then
                                Me.Cursor = Cursors.Default
                                UltraGrid1.Focus()
                                Exit Sub
                            End If
                            ' From here on i2 counts detail rows. It starts at 0 for the first
                            ' header row, and the list index stored in it during the loop above is
                            ' no longer needed.
                            i2 = 0

                            ' Rows are created with AddNew on band 0. The alignment lines rely on
                            ' the grid making the new row its ActiveRow, while values are written
                            ' through Rows(i2), so the two must refer to the same row.
                            .DisplayLayout.Bands(0).AddNew()
                            AlignDetailGrid()
                            ' After AlignDetailGrid, all six cells of the first header row are set
                            ' to left alignment explicitly. The second and third header rows skip
                            ' AlignDetailGrid and get only their own explicit settings.
                            .DisplayLayout.ActiveRow.Cells(0).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(1).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(2).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(3).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(4).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(5).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            ' Header rows hold three label/value pairs: labels in cells 0, 2 and 4
                            ' and values in cells 1, 3 and 5. This first row carries department,
                            ' project and category.
                            .Rows(i2).Cells(0).Value = "Departamento"
                            .Rows(i2).Cells(1).Value = dr("pDepartamento")
                            ' When pProyecto is exactly the literal &SNP, the project cell is
                            ' shown empty; any other value is copied unchanged. The variable f
                            ' carries the value to cell 3 and is then reused for the category.
                            If dr("pProyecto") = "&SNP" Then
                                f = ""
                            Else
                                f = dr("pProyecto")
                            End If


                            .Rows(i2).Cells(2).Value = "Proyecto"
                            .Rows(i2).Cells(3).Value = f
                            ' Category follows the same rule as project: the literal &SNC becomes
                            ' an empty cell and anything else is shown as stored.
                            If dr("pCategoria") = "&SNC" Then
                                f = ""
                            Else
                                f = dr("pCategoria")
                            End If


                            .Rows(i2).Cells(4).Value = "Categoría"
                            .Rows(i2).Cells(5).Value = f

                            ' Second header row, index 1: check number, service date and check
                            ' print date.
                            i2 += 1
                            .DisplayLayout.Bands(0).AddNew()
                            .DisplayLayout.ActiveRow.Cells(0).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(1).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(2).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(3).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(4).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(5).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .Rows(i2).Cells(0).Value = "Número de Ck"
                            ' The check number is copied as stored, with no formatting or null
                            ' check.
                            .Rows(i2).Cells(1).Value = dr("pNumeroCk")

                            .Rows(i2).Cells(2).Value = "Fecha Servicio"
                            ' The service date goes through DratavioFunctions.FechaInvertBackE, while the
                            ' print and payment dates go through DratavioFunctions.FormatFecha, so the
                            ' three dates are converted by different helpers. valor is overwritten
                            ' here, so from this line on it no longer holds the Codigo used in the
                            ' query.
                            valor = DratavioFunctions.FechaInvertBackE(dr("pFechaSer"))
                            .Rows(i2).Cells(3).Value = valor
                            .Rows(i2).Cells(4).Value = "Fecha Impresión Del Ck"
                            valor = DratavioFunctions.FormatFecha(dr("pFecImp"))
                            .Rows(i2).Cells(5).Value = valor


                            ' Third header row, index 2: the free-text comment, the payment date
                            ' and the withholding percentage.
                            i2 += 1
                            .DisplayLayout.Bands(0).AddNew()
                            .DisplayLayout.ActiveRow.Cells(0).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(1).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(2).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(3).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            .DisplayLayout.ActiveRow.Cells(4).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                            ' Only this header row centres cell 5, where the percentage sits.
                            ' Amount rows further down get their alignment only from
                            ' AlignDetailGrid or AlignDetailGrid2.
                            .DisplayLayout.ActiveRow.Cells(5).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                            .Rows(i2).Cells(0).Value = "Comentario"
                            .Rows(i2).Cells(1).Value = dr("pComAdic")

                            .Rows(i2).Cells(2).Value = "Fecha Pago"
                            valor = DratavioFunctions.FormatFecha(dr("pFechaPag"))
                            .Rows(i2).Cells(3).Value = valor
                            .Rows(i2).Cells(4).Value = "Porciento Retención"


                            ' pPorcRet is written as stored, without FormatNumber, unlike the
                            ' amounts below. It is only the starting value: later blocks may
                            ' replace it with another percentage, the literal 15% or an empty
                            ' cell.
                            .Rows(i2).Cells(5).Value = dr("pPorcRet")
                            ' com2 saves the index of this row. Worked example: i2 was reset to 0
                            ' and incremented once after the first header and once after the
                            ' second, so it is 2 here. Every later .Rows(com2) therefore reaches
                            ' this third row, however many amount rows follow.
                            com2 = i2

                            ' From here each block adds a row only for a non-null amount above
                            ' zero, and i2 advances only inside that branch, so a skipped amount
                            ' leaves no gap. Example: if only pHrsSencB and pComision are above
                            ' zero, Horas Sencillas B lands at index 3 and Comisiones at index 4,
                            ' and i2 ends at 5.
                            i2 += 1
                            ' IsDBNull is tested first so Val only ever receives a non-null value.
                            ' A stored zero or a negative amount fails the Val test and is skipped
                            ' just like a null.
                            If Not (IsDBNull(dr("pHrsSencA"))) Then

                                If Val(dr("pHrsSencA")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    ' Hour rows use all three pairs: the hours in cell 1, the
                                    ' total in cell 3 and the hour type in cell 5, each formatted
                                    ' to two decimals. For example 12.5 shows as 12.50, with
                                    ' separators following the current culture.
                                    .Rows(i2).Cells(0).Value = "Horas Sencillas  A"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsSencA"), 2)
                                    .Rows(i2).Cells(2).Value = "Total Sencillo A"
                                    ' Only pHrsSencA decides whether this row appears. The total
                                    ' and type columns beside it are formatted without a null
                                    ' check of their own.
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotSenA"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora Sencillo A"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra1"), 2)
                                    i2 += 1
                                End If
                            End If

                            ' The B, double and TMedio hour blocks repeat the A pattern. Each one
                            ' is gated only by its own hours column and pairs it with the next
                            ' pTipoHra column, numbered 2 to 6 in the order the blocks appear.
                            If Not (IsDBNull(dr("pHrsSencB"))) Then
                                If Val(dr("pHrsSencB")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = "Horas Sencillas  B"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsSencB"), 2)
                                    .Rows(i2).Cells(2).Value = "Total Sencillo B"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotSenB"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora Sencillo B"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra2"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pHrsDoblA"))) Then
                                If Val(dr("pHrsDoblA")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = "Horas Dobles  A"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsDoblA"), 2)
                                    .Rows(i2).Cells(2).Value = "Total Doble A"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotDobA"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora Doble A"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra3"), 2)
                                    i2 += 1
                                End If
                            End If
                            If Not (IsDBNull(dr("pHrsDoblB"))) Then
                                If Val(dr("pHrsDoblB")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = "Horas Dobles  B"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsDoblB"), 2)
                                    .Rows(i2).Cells(2).Value = "Total Doble B"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotDobB"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora Doble B"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra4"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pHrsTMeA"))) Then
                                If Val(dr("pHrsTMeA")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = "Horas TMedio A"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsTMeA"), 2)
                                    .Rows(i2).Cells(2).Value = "Total TMedio A"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotTMeA"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora TMedio A"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra5"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pHrsTMeB"))) Then
                                If Val(dr("pHrsTMeB")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = "Horas TMedio B"
                                    .Rows(i2).Cells(1).Value = FormatNumber(dr("pHrsTMeB"), 2)
                                    .Rows(i2).Cells(2).Value = "Total TMedio B"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTotTMeB"), 2)
                                    .Rows(i2).Cells(4).Value = "Tipo Hora TMedio B"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pTipoHra6"), 2)
                                    i2 += 1
                                End If
                            End If


                            ' From here on, income rows leave the first pair empty, put the amount
                            ' in cell 3 and its withholding in cell 5. Only the amount column is
                            ' tested, so a withholding column such as pServPresR still shows, for
                            ' example as 0.00, when it is zero.
                            If Not (IsDBNull(dr("pTServPres"))) Then
                                If Val(dr("pTServPres")) > 0 Then

                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Serv Prestados"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTServPres"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Serv Prestados"
                                    ' The withholding is read straight from pServPresR. Nothing
                                    ' here checks it against the amount or the percentage shown in
                                    ' the third row.
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pServPresR"), 2)

                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pSPresCorp"))) Then
                                If Val(dr("pSPresCorp")) > 0 Then

                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Serv Prestatos Corp"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pSPresCorp"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Serv Prest Corp"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pSPresCorpR"), 2)

                                    i2 += 1
                                End If
                            End If

                            ' The commission, rent, dividend, partnership, other-payment,
                            ' gross-interest, indemnity, property-sale, royalty, wage and show
                            ' blocks that follow all use the same amount-plus-withholding layout,
                            ' and none of them touches the percentage row.
                            If Not (IsDBNull(dr("pComision"))) Then
                                If Val(dr("pComision")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Comisiones"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pComision"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Comisiones"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pComisionR"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pRenta"))) Then
                                If Val(dr("pRenta")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Renta"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pRenta"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Renta"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pRentaR"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDividendos"))) Then
                                If Val(dr("pDividendos")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDividendos"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Dividendos"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDividendosR"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDistSocie"))) Then
                                If Val(dr("pDistSocie")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Distribución Sociedades"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDistSocie"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Dist Sociedades"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDistSocieR"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pOtrosPagos"))) Then
                                If Val(dr("pOtrosPagos")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Otros Pagos"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pOtrosPagos"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Otros Pagos"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pOtrosPagosR"), 2)
                                    i2 += 1
                                End If
                            End If


                            ' Each block reads its amount column twice, once for the Val test and
                            ' once for FormatNumber, so both reads see the same value from the
                            ' single row the reader holds.
                            If Not (IsDBNull(dr("pReditoBruto"))) Then
                                If Val(dr("pReditoBruto")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "ReditoBruto"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pReditoBruto"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención ReditoBruto"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pReditoBrutoR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pPagIndem"))) Then
                                If Val(dr("pPagIndem")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Pago Indemnización"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPagIndem"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Indemnización"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pPagIndemR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pVentaPropi"))) Then
                                If Val(dr("pVentaPropi")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Venta Propiedades"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pVentaPropi"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Venta Propiedades"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pVentaPropiR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pRegalias"))) Then
                                If Val(dr("pRegalias")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Regalías"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pRegalias"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Regalías"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pRegaliasR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pSalarJorn"))) Then
                                If Val(dr("pSalarJorn")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Jornales"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pSalarJorn"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Jornales"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pSalarJornR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pEspectaculos"))) Then
                                If Val(dr("pEspectaculos")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Espectáculos"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pEspectaculos"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Espectáculos"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pEspectaculosR"), 2)
                                    i2 += 1
                                End If
                            End If

                            ' Besides its own row, the Regalías Ley 135 block rewrites the third
                            ' row through com2, replacing pPorcRet with pRegalia135p formatted to
                            ' two decimals, unless a later block overwrites that row again.
                            If Not (IsDBNull(dr("pRegalias135"))) Then
                                If Val(dr("pRegalias135")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Regalías Ley 135"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pRegalias135"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Regalías Ley 135"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pRegalias135R"), 2)
                                    ' The label in cell 4 of the percentage row is written again
                                    ' together with the new value, so the pair stays consistent
                                    ' even if an earlier block had blanked it.
                                    .Rows(com2).Cells(4).Value = "Porciento Retención"
                                    .Rows(com2).Cells(5).Value = FormatNumber(dr("pRegalia135p"), 2)
                                    i2 += 1
                                End If
                            End If


                            ' The interest, plan-distribution, sports-team and dividend-by-law
                            ' blocks that follow again show the amount with its withholding and
                            ' leave the percentage row as it is.
                            If Not (IsDBNull(dr("pInt102305"))) Then
                                If Val(dr("pInt102305")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Intereses Ley 1023.05"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pInt102305"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Int. Ley 1023.05"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pInt102305R"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pInt102304"))) Then
                                If Val(dr("pInt102304")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Intereses Ley 1023.04"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pInt102304"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Int. Ley 1023.04"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pInt102304R"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pDivFoLey8"))) Then
                                If Val(dr("pDivFoLey8")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos Ley 8"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDivFoLey8"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Dividendos Ley 8"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDivFoLey8R"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDistPlnPen"))) Then
                                If Val(dr("pDistPlnPen")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Distribucion Plan Pensiones"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDistPlnPen"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Dist. Plan Pensiones"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDistPlnPenR"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pRemEQDep"))) Then
                                If Val(dr("pRemEQDep")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Remuneración Equipos Deportivos"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pRemEQDep"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Remuneración Eq Dep"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pRemEQDepR"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pDiv102325"))) Then
                                If Val(dr("pDiv102325")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos Ley 1023.25"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDiv102325"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Ley 1023.25"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDiv102325R"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pDiv106211"))) Then
                                If Val(dr("pDiv106211")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos Ley 1062.11"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDiv106211"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Ley 1062.11"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDiv106211R"), 2)
                                    i2 += 1
                                End If
                            End If


                            If Not (IsDBNull(dr("pDiv106208"))) Then
                                If Val(dr("pDiv106208")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos Ley 1062.08"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDiv106208"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Ley 1062.08"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDiv106208R"), 2)
                                    i2 += 1
                                End If
                            End If


                            ' Dividendos Ley 1112 shows no withholding pair: cells 4 and 5 of its
                            ' own row are set empty. Unlike the blocks that follow, it leaves the
                            ' percentage row unchanged.
                            If Not (IsDBNull(dr("pDiv1112"))) Then
                                If Val(dr("pDiv1112")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Dividendos Ley 1112"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDiv1112"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            ' From here, many amounts that carry no withholding blank both cells
                            ' of the percentage row through com2. Worked example: with
                            ' pRegalias135 at 100 and pConDeuda at 50, the Regalías block first
                            ' writes pRegalia135p into row 2, then this block clears it, so the
                            ' third row ends with no percentage at all.
                            If Not (IsDBNull(dr("pConDeuda"))) Then
                                If Val(dr("pConDeuda")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Condonación de Deudas"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pConDeuda"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pGasRem1"))) Then
                                If Val(dr("pGasRem1")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Gastos Reembolsados"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pGasRem1"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            ' pGasRem2 uses the same label as pGasRem1, so two rows titled Gastos
                            ' Reembolsados can appear. They can be told apart only by their order,
                            ' pGasRem1 first.
                            If Not (IsDBNull(dr("pGasRem2"))) Then
                                If Val(dr("pGasRem2")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Gastos Reembolsados"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pGasRem2"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pPrimaSeg"))) Then
                                If Val(dr("pPrimaSeg")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Primas de Seguros"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPrimaSeg"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pTelecomu"))) Then
                                If Val(dr("pTelecomu")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Telecomunicaciones"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pTelecomu"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pAnuncios"))) Then
                                If Val(dr("pAnuncios")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Gastos Anuncios"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pAnuncios"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If


                            ' Aportación Ley 48 and Responsabilidad Serv Salud below follow the
                            ' same pattern: no withholding pair on their own row and a blanked
                            ' percentage row.
                            If Not (IsDBNull(dr("pAportL48"))) Then
                                If Val(dr("pAportL48")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Aportación Ley 48"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pAportL48"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pResProvS"))) Then
                                If Val(dr("pResProvS")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Responsabilidad Serv Salud"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pResProvS"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            ' Additional payments pair the amount with a comment. Cell 5 receives
                            ' the pComPAdi column as stored, without FormatNumber, and these four
                            ' blocks leave the percentage row alone.
                            If Not (IsDBNull(dr("pPagAdic1"))) Then
                                If Val(dr("pPagAdic1")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Pago Adicional 1"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPagAdic1"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Pago Adic 1"
                                    ' The comment is read without its own null test; only a
                                    ' non-null amount above zero in pPagAdic1 gates the row.
                                    .Rows(i2).Cells(5).Value = dr("pComPAdi1")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pPagAdic2"))) Then
                                If Val(dr("pPagAdic2")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Pago Adicional 2"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPagAdic2"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Pago Adic 2"
                                    .Rows(i2).Cells(5).Value = dr("pComPAdi2")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pPagAdic3"))) Then
                                If Val(dr("pPagAdic3")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Pago Adicional 3"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPagAdic3"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Pago Adic 3"
                                    .Rows(i2).Cells(5).Value = dr("pComPAdi3")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pPagAdic4"))) Then
                                If Val(dr("pPagAdic4")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Pago Adicional 4"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pPagAdic4"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Pago Adic 4"
                                    .Rows(i2).Cells(5).Value = dr("pComPAdi4")
                                    i2 += 1
                                End If
                            End If

                            ' Fixed deductions call AlignDetailGrid2 for their new row instead of
                            ' AlignDetailGrid. Like the additional payments, they show the
                            ' matching pDFiCom comment unformatted in cell 5.
                            If Not (IsDBNull(dr("pDedFij1"))) Then
                                If Val(dr("pDedFij1")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Deducción Fija 1"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDedFij1"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Ded Fija 1"
                                    .Rows(i2).Cells(5).Value = dr("pDFiCom1")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDedFij2"))) Then
                                If Val(dr("pDedFij2")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Deducción Fija 2"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDedFij2"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Ded Fija 2"
                                    .Rows(i2).Cells(5).Value = dr("pDFiCom2")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDedFij3"))) Then
                                If Val(dr("pDedFij3")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Deducción Fija 3"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDedFij3"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Ded Fija 3"
                                    .Rows(i2).Cells(5).Value = dr("pDFiCom3")
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDedFij4"))) Then
                                If Val(dr("pDedFij4")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Deducción Fija 4"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDedFij4"), 2)
                                    .Rows(i2).Cells(4).Value = "Comentario Ded Fija 4"
                                    .Rows(i2).Cells(5).Value = dr("pDFiCom4")
                                    i2 += 1
                                End If
                            End If

                            ' The energy, water, fee, education and condominium amounts below
                            ' carry no withholding. Any one of them above zero blanks the
                            ' percentage row, hiding whatever percentage an earlier block wrote.
                            If Not (IsDBNull(dr("pEnergiaEle"))) Then
                                If Val(dr("pEnergiaEle")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Energía Eléctrica"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pEnergiaEle"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pAguaAlcant"))) Then
                                If Val(dr("pAguaAlcant")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Agua y Alcantarillado"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pAguaAlcant"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pCuotasCole"))) Then
                                If Val(dr("pCuotasCole")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Cuota de Colegiación"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pCuotasCole"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pEducProfOf"))) Then
                                If Val(dr("pEducProfOf")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Educ. Continua Profesiones y Oficios"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pEducProfOf"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pMantAsocCo"))) Then
                                If Val(dr("pMantAsocCo")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Cuota Mantenimiento Asoc Condominios"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pMantAsocCo"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            ' Ley 14-2017 dividends show their own withholding from pDivLey1417R
                            ' and do not change the percentage row, so the value left by earlier
                            ' blocks stays.
                            If Not (IsDBNull(dr("pDivLey1417"))) Then
                                If Val(dr("pDivLey1417")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Div Suj Ley 14-2017"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDivLey1417"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Ley 14-17"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDivLey1417R"), 2)
                                    i2 += 1
                                End If
                            End If

                            ' This block writes the literal 15% into the percentage row instead of
                            ' a column value. Order matters: if pDivPrefe6B or pDivPrefe6C is also
                            ' above zero, their blocks run later and replace it with their own
                            ' percentage. If pNoSujaReta, pNoSujaRetb, pOtrosInter or pHerramient
                            ' is above zero, the cell ends up empty.
                            If Not (IsDBNull(dr("pDiviSuj15p"))) Then
                                If Val(dr("pDiviSuj15p")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Div Suj Preferencial Sujeto al 15%"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDiviSuj15p"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Sujetos al 15%"

                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDiviSuj15pR"), 2)
                                    .Rows(com2).Cells(4).Value = "Porciento de Retención"
                                    .Rows(com2).Cells(5).Value = "15%"
                                    i2 += 1
                                End If
                            End If

                            ' This row shows pContrIndep in cell 3 and pContrIndepR in cell 5, and
                            ' it leaves the percentage row unchanged.
                            If Not (IsDBNull(dr("pContrIndep"))) Then
                                If Val(dr("pContrIndep")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Contratista Independiente"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pContrIndep"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Contratista Independiente"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pContrIndepR"), 2)
                                    i2 += 1
                                End If
                            End If

                            ' The 6.B and 6.C blocks each set the percentage row from their own p
                            ' column, formatted to two decimals. When both are present, 6.C runs
                            ' last and its value is the one shown, unless a later blanking block
                            ' clears it.
                            If Not (IsDBNull(dr("pDivPrefe6B"))) Then
                                If Val(dr("pDivPrefe6B")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Div Suj Preferencial Legislación Esp. B"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDivPrefe6B"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Suj Legislación Esp (6.B)"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDivPrefe6BR"), 2)
                                    .Rows(com2).Cells(4).Value = "Porciento Retención"
                                    .Rows(com2).Cells(5).Value = FormatNumber(dr("pDivPrefe6Bp"), 2)
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pDivPrefe6C"))) Then
                                If Val(dr("pDivPrefe6C")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Div Suj Preferencial Legislación Esp. C"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pDivPrefe6C"), 2)
                                    .Rows(i2).Cells(4).Value = "Retención Div Suj Legislación Esp (6.C)"
                                    .Rows(i2).Cells(5).Value = FormatNumber(dr("pDivPrefe6CR"), 2)
                                    .Rows(com2).Cells(4).Value = "Porciento Retención"
                                    .Rows(com2).Cells(5).Value = FormatNumber(dr("pDivPrefe6Cp"), 2)
                                    i2 += 1
                                End If
                            End If


                            ' The two not-subject rows fill only cells 2 and 3 of their new row.
                            ' Cells 4 and 5 of that row are not assigned here, while the
                            ' percentage row is blanked.
                            If Not (IsDBNull(dr("pNoSujaReta"))) Then
                                If Val(dr("pNoSujaReta")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Otros No Pagos Sujetos Ret."
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pNoSujaReta"), 2)
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pNoSujaRetb"))) Then
                                If Val(dr("pNoSujaRetb")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid2()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Otros No Sujetos Ret. Fuera PR"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pNoSujaRetb"), 2)
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If


                            ' The last two blocks switch back to AlignDetailGrid and also blank
                            ' the percentage row. Because they are the last to write through com2,
                            ' either one, when present, overrides every earlier percentage choice.
                            If Not (IsDBNull(dr("pOtrosInter"))) Then
                                If Val(dr("pOtrosInter")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Otros Intereses"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pOtrosInter"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If

                            If Not (IsDBNull(dr("pHerramient"))) Then
                                If Val(dr("pHerramient")) > 0 Then
                                    .DisplayLayout.Bands(0).AddNew()
                                    AlignDetailGrid()
                                    .Rows(i2).Cells(0).Value = ""
                                    .Rows(i2).Cells(1).Value = ""
                                    .Rows(i2).Cells(2).Value = "Herramientas Virtuales y Tecno"
                                    .Rows(i2).Cells(3).Value = FormatNumber(dr("pHerramient"), 2)
                                    .Rows(i2).Cells(4).Value = ""
                                    .Rows(i2).Cells(5).Value = ""
                                    .Rows(com2).Cells(4).Value = ""
                                    .Rows(com2).Cells(5).Value = ""
                                    i2 += 1
                                End If
                            End If


                            ' The reader and connection are closed explicitly before the Using
                            ' blocks end. Disposal at End Using closes them anyway, so code added
                            ' after these lines must not use dr or cn.
                            dr.Close()
                            cn.Close()
                            ' On the normal path the cursor is reset here and again after the
                            ' Using blocks. An exception thrown by a column read skips both resets
                            ' and leaves the handler.
                            Me.Cursor = Cursors.Default
                        End Using
                    End Using
                End Using

                Me.Cursor = Cursors.Default
            End With


            With UltraGrid2
                ' Columns are auto-sized from the rows currently visible, so text in rows scrolled
                ' out of view does not widen them. After that, dataTable2 is assigned as the
                ' DataSource and bound explicitly.
                .DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
                .DataSource = dataTable2
                UltraGrid2.DataBind()
            End With
            ' Panel1, Panel2 and the payment list are disabled while the detail is shown. With
            ' UltraGrid1 disabled, this Click handler cannot run again, and nothing in this
            ' handler enables these controls again.
            Panel1.Enabled = False
            Panel2.Enabled = False
            UltraGrid1.Enabled = False
            ' Panel3 is made visible and brought to the front so it draws over the disabled
            ' panels. Focus then moves to the detail grid so keyboard input goes there rather than
            ' to the locked list.
            Panel3.Visible = True
            Panel3.BringToFront()
            UltraGrid2.Focus()


        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
