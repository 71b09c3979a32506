Imports MySqlConnector
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Informes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the extra-payments report in ug1. It styles the grid, rebuilds the table schema,
    ''' reads the year's payments, keeps only those with a non-zero extra amount and binds the
    ''' result. When no row qualifies it shows the error dialog instead.
    ''' </summary>
    Private Sub ShowPagosAdicGrid()


        ug1.Visible = True
        ' Only ug1 is used by this report, so the second grid is hidden.
        ug2.Visible = False

        ug1.Height = SH  ''al pasar a horas contratados se cambió la altura

        ' Stored in the field so the three FontData assignments below share one size.
        tn = 10

        ModoHorasContratados = False

        With ug1.DisplayLayout.Bands(0)

            .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False
        End With

        With ug1.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "INFORMES DE PAGOS ADICIONALES"

                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White

                ' The report is read-only, so cell edits are blocked at the band level.
                .Override.AllowUpdate = DefaultableBoolean.False
                .Override.AllowRowSummaries = AllowRowSummaries.BasedOnDataType
                .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False

            End With

            With .Override
                .RowSelectors = DefaultableBoolean.False 'oculta las flechas apuntadoras
                .RowAppearance.BackColor = Color.WhiteSmoke
                ' Alternate rows get a light peach tint so long lists are easier to follow across
                ' wide rows.
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = HAlign.Right
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn
                .SummaryValueAppearance.FontData.SizeInPoints = tn
            End With


        End With

        ug1.DisplayLayout.Override.SummaryFooterCaptionVisible = DefaultableBoolean.False

        ' The table is shared between calls. Without clearing, each refresh would add duplicate
        ' columns and throw on the second Add of "Nombre".
        dataTable.Columns.Clear() 'Para que NO siga agregando las columnas
        dataTable.Rows.Clear() 'Para que NO siga agregando los renglones

        dataTable.Columns.Add(New DataColumn("Nombre", GetType(System.String)))
        dataTable.Columns.Add(New DataColumn("Fecha", GetType(System.String)))

        ' Dept and Proy are mutually exclusive, so the layout code below has to check which of
        ' them exists.
        If CurrentInforme = 1 Then
            dataTable.Columns.Add("Dept", GetType(System.String))
        End If

        If CurrentInforme = 2 Then
            dataTable.Columns.Add("Proy", GetType(System.String))
        End If

        ' The amount columns are typed Decimal so that Sum summaries and the "n2" format work on
        ' numbers rather than text.
        dataTable.Columns.Add("P.Adic1", GetType(System.Decimal))
        dataTable.Columns.Add("Comen1", GetType(System.String))
        dataTable.Columns.Add("P.Adic2", GetType(System.Decimal))
        dataTable.Columns.Add("Comen2", GetType(System.String))
        dataTable.Columns.Add("P.Adic3", GetType(System.Decimal))
        dataTable.Columns.Add("Comen3", GetType(System.String))
        dataTable.Columns.Add("P.Adic4", GetType(System.Decimal))
        dataTable.Columns.Add("Comen4", GetType(System.String))
        dataTable.Columns.Add("Cant Neta", GetType(System.Decimal))

        With ug1.DisplayLayout.Bands(0)
            ' Old summaries are removed first so repeated calls do not stack footer totals.
            .Summaries.Clear()
            ' PAGOS
            Dim mySummary1 As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.Adic1"))
            Dim mySummary2 As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.Adic2"))
            Dim mySummary3 As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.Adic3"))
            Dim mySummary4 As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.Adic4"))
            Dim mySummary5 As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Cant Neta"))

            ' A Formula summary on "Nombre" is used only as a label. Its DisplayFormat has no
            ' placeholder, so the footer cell always reads "Totales".
            Dim mySummary6 As SummarySettings = .Summaries.Add(SummaryType.Formula, .Columns("Nombre"))

            mySummary1.DisplayFormat = "{0:n2}"
            mySummary2.DisplayFormat = "{0:n2}"
            mySummary3.DisplayFormat = "{0:n2}"
            mySummary4.DisplayFormat = "{0:n2}"
            mySummary5.DisplayFormat = "{0:n2}"
            mySummary6.DisplayFormat = "Totales"

            mySummary1.Appearance.TextHAlign = HAlign.Right
            mySummary2.Appearance.TextHAlign = HAlign.Right
            mySummary3.Appearance.TextHAlign = HAlign.Right
            mySummary4.Appearance.TextHAlign = HAlign.Right
            mySummary5.Appearance.TextHAlign = HAlign.Right

            .Override.SummaryValueAppearance.TextHAlign = HAlign.Right
            .Override.SummaryValueAppearance.BackColor = Color.Gold
            .Override.SummaryFooterAppearance.BackColor = Color.Gold

        End With


        ' These accumulators restart at zero. Across the kept rows they add up the same values the
        ' grid footers sum.
        Variables.valcal = 0
        Variables.valCal1 = 0
        Variables.valCal2 = 0
        Variables.valCal3 = 0
        Variables.valCal4 = 0

        ' Counts the rows that pass the non-zero filter, not the rows read, so a year with only
        ' all-zero payments still counts as empty.
        Dim NoDataOnPeriod As Integer

        NoDataOnPeriod = 0

        ' The range covers the whole year in use. A year Y gives the bounds "Y0101" and "Y1231",
        ' compared against pFechaSer.
        Variables.valor = Variables.AnoInUse & "0101"
        Variables.valor1 = Variables.AnoInUse & "1231"

        ' Newest service dates come first. The bounds are bound as parameters, not concatenated
        ' into the text.
        Database.sql = "SELECT * " &
                       "FROM pagos " &
                       "WHERE pFechaSer>=@desde AND pFechaSer<=@hasta " &
                       "ORDER BY pFechaSer DESC"

        ' The nested Using blocks close the reader, command and connection even if a read or
        ' conversion throws.
        Using Conex As New MySqlConnection(Database.GetMariaConString)

            Conex.Open()

            Using Comm As New MySqlCommand(Database.sql, Conex)

                Comm.Parameters.AddWithValue("@desde", Variables.valor)
                Comm.Parameters.AddWithValue("@hasta", Variables.valor1)

                Using myReader As MySqlDataReader = Comm.ExecuteReader
                    Do While myReader.Read

                        Dim pPagAdic1, pPagAdic2, pPagAdic3, pPagAdic4 As Decimal

                        ' A NULL extra amount counts as 0D, so it neither blocks the all-zero test
                        ' below nor affects the sums.
                        pPagAdic1 = If(myReader.IsDBNull(myReader.GetOrdinal("pPagAdic1")), 0D, Convert.ToDecimal(myReader("pPagAdic1")))
                        pPagAdic2 = If(myReader.IsDBNull(myReader.GetOrdinal("pPagAdic2")), 0D, Convert.ToDecimal(myReader("pPagAdic2")))
                        pPagAdic3 = If(myReader.IsDBNull(myReader.GetOrdinal("pPagAdic3")), 0D, Convert.ToDecimal(myReader("pPagAdic3")))
                        pPagAdic4 = If(myReader.IsDBNull(myReader.GetOrdinal("pPagAdic4")), 0D, Convert.ToDecimal(myReader("pPagAdic4")))


                        '----- al parecer el problema con los pagos adic en 0, se resuelve así
                        If pPagAdic1 = 0 AndAlso pPagAdic2 = 0 AndAlso pPagAdic3 = 0 AndAlso pPagAdic4 = 0 Then

                        Else


                            ' The row qualifies when at least one of the four extras is non-zero.
                            ' For example, extras of 0, 0, 150 and 0 pass, while 0, 0, 0 and NULL
                            ' are skipped.
                            NoDataOnPeriod = NoDataOnPeriod + 1

                            Dim nomIdx = myReader.GetOrdinal("pNombre")
                            Dim iniIdx = myReader.GetOrdinal("pInicial")
                            Dim patIdx = myReader.GetOrdinal("pApePat")
                            Dim matIdx = myReader.GetOrdinal("pApeMat")

                            ' NULL name parts become empty strings and the rest are trimmed before
                            ' they go to parseNombrePropio.
                            Dim pNombre As String = If(myReader.IsDBNull(nomIdx), "", myReader.GetString(nomIdx).Trim())
                            Dim pInicial As String = If(myReader.IsDBNull(iniIdx), "", myReader.GetString(iniIdx).Trim())
                            Dim pApePat As String = If(myReader.IsDBNull(patIdx), "", myReader.GetString(patIdx).Trim())
                            Dim pApeMat As String = If(myReader.IsDBNull(matIdx), "", myReader.GetString(matIdx).Trim())

                            DratavioFunctions.parseNombrePropio(pNombre, pInicial, pApePat, pApeMat)



                            Dim dtRow As DataRow = dataTable.NewRow()

                            ' Only pNombre is written to the row. The other name parts go to
                            ' parseNombrePropio but never reach the table directly.
                            dtRow("Nombre") = pNombre
                            Dim FechaIdx = myReader.GetOrdinal("pFechaPag")
                            ' A NULL payment date shows as an empty cell; other dates are
                            ' formatted by DratavioFunctions.FormatFecha.
                            If myReader.IsDBNull(FechaIdx) Then
                                dtRow("Fecha") = ""
                            Else
                                dtRow("Fecha") = DratavioFunctions.FormatFecha(myReader("pFechaPag"))
                            End If


                            ' The department is read only when the Dept column exists, so the row
                            ' never writes to a column missing from the schema.
                            If CurrentInforme = 1 Then
                                Dim pDeptIdx = myReader.GetOrdinal("pDepartamento")
                                If myReader.IsDBNull(pDeptIdx) Then
                                    dtRow("Dept") = ""
                                Else
                                    dtRow("Dept") = myReader.GetString(pDeptIdx)
                                End If
                            End If

                            If CurrentInforme = 2 Then
                                Dim pProyIdx = myReader.GetOrdinal("pProyecto")
                                If myReader.IsDBNull(pProyIdx) Then
                                    dtRow("Proy") = ""
                                Else
                                    Dim pProyecto As String = myReader.GetString(pProyIdx)
                                    ' A project stored as "&SNP" or as an empty string is shown as
                                    ' "Ninguno". A NULL project stays empty.
                                    If pProyecto = "&SNP" Or pProyecto = "" Then pProyecto = "Ninguno"
                                    dtRow("Proy") = pProyecto
                                End If
                            End If

                            Dim ValComen As String

                            ' Comments are cut to 11 characters to fit the narrow grid. A
                            ' 15-character comment keeps only its first 11, and a NULL comment
                            ' becomes "".
                            ValComen = If(myReader.IsDBNull(myReader.GetOrdinal("pComPAdi1")), "", myReader("pComPAdi1").ToString())
                            If ValComen.Length > 11 Then
                                ValComen = ValComen.Substring(0, 11)
                            End If
                            dtRow("Comen1") = ValComen

                            dtRow("P.Adic1") = pPagAdic1

                            ValComen = If(myReader.IsDBNull(myReader.GetOrdinal("pComPAdi2")), "", myReader("pComPAdi2").ToString())
                            If ValComen.Length > 11 Then
                                ValComen = ValComen.Substring(0, 11)
                            End If
                            dtRow("Comen2") = ValComen
                            dtRow("P.Adic2") = pPagAdic2

                            ValComen = If(myReader.IsDBNull(myReader.GetOrdinal("pComPAdi3")), "", myReader("pComPAdi3").ToString())
                            If ValComen.Length > 11 Then
                                ValComen = ValComen.Substring(0, 11)
                            End If
                            dtRow("Comen3") = ValComen
                            dtRow("P.Adic3") = pPagAdic3

                            ValComen = If(myReader.IsDBNull(myReader.GetOrdinal("pComPAdi4")), "", myReader("pComPAdi4").ToString())
                            If ValComen.Length > 11 Then
                                ValComen = ValComen.Substring(0, 11)
                            End If
                            dtRow("Comen4") = ValComen
                            dtRow("P.Adic4") = pPagAdic4


                            ' The net amount comes from pPagTotal, with NULL read as 0. It is
                            ' taken as stored, not recomputed from the extras.
                            Dim pagtot As Decimal = If(myReader.IsDBNull(myReader.GetOrdinal("pPagTotal")), 0D, Convert.ToDecimal(myReader("pPagTotal")))
                            dtRow("Cant Neta") = pagtot


                            dataTable.Rows.Add(dtRow)

                            ' These running totals are added only after the row is kept, so they
                            ' match the footer sums of the bound grid.
                            Variables.valcal = Variables.valcal + pagtot
                            Variables.valCal1 = Variables.valCal1 + pPagAdic1
                            Variables.valCal2 = Variables.valCal2 + pPagAdic2
                            Variables.valCal3 = Variables.valCal3 + pPagAdic3
                            Variables.valCal4 = Variables.valCal4 + pPagAdic4
                        End If

                    Loop
                End Using

            End Using
        End Using

        ' With no qualifying row the grid is hidden and the method returns before binding, so the
        ' column layout below is skipped.
        If NoDataOnPeriod = 0 Then
            ' The message key is set before ErrMsgDialog is opened so that it is already in place
            ' when the dialog shows.
            Variables.MsgId = "NoExisteCantEsteInforme"
            ug1.Visible = False
            ErrMsgDialog.ShowDialog()
            Exit Sub

        Else

            ' Binding happens only after the reader is closed, so the grid receives the finished
            ' table in a single step.
            ug1.DataSource = dataTable
            ug1.DataBind()

            Dim col As UltraGridColumn
            With ug1.DisplayLayout.Bands(0)
                ' Every bound column allows row summaries, which lets the user add totals from the
                ' column headers as well as see the fixed sums.
                For Each col In .Columns
                    col.AllowRowSummaries = AllowRowSummaries.True
                Next
            End With

        End If

        ug1.Focus()

        '///////////////////// ANCHO Y POSICION DE COLUMNAS
        With ug1.DisplayLayout.Bands(0)

            .Columns("Nombre").Width = 260
            .Columns("Nombre").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Fecha").Width = 90
            .Columns("Fecha").CellAppearance.TextHAlign = HAlign.Center

            ' Exists is checked because the table holds at most one of Dept and Proy, depending on
            ' CurrentInforme.
            If .Columns.Exists("Dept") Then
                .Columns("Dept").Width = 140
                .Columns("Dept").CellAppearance.TextHAlign = HAlign.Left
            End If

            If .Columns.Exists("Proy") Then
                .Columns("Proy").Width = 140
                .Columns("Proy").CellAppearance.TextHAlign = HAlign.Left
            End If

            ' Comment text is left-aligned, overriding the band-wide right alignment set at the
            ' start.
            .Columns("Comen1").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen2").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen3").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Comen4").CellAppearance.TextHAlign = HAlign.Left


            ' "n2" shows two decimals with group separators. Under a culture that uses comma
            ' grouping, 1234.5 appears as "1,234.50", matching the footer format.
            .Columns("P.Adic1").Width = 80
            .Columns("P.Adic1").Format = "n2"
            .Columns("P.Adic2").Width = 80
            .Columns("P.Adic2").Format = "n2"
            .Columns("P.Adic3").Width = 80
            .Columns("P.Adic3").Format = "n2"
            .Columns("P.Adic4").Width = 80
            .Columns("P.Adic4").Format = "n2"

            .Columns("Cant Neta").Width = 90
            .Columns("Cant Neta").Format = "n2"

            ' Amounts stay right-aligned so their decimal points line up with the totals in the
            ' gold footer.
            .Columns("P.Adic1").CellAppearance.TextHAlign = HAlign.Right
            .Columns("P.Adic2").CellAppearance.TextHAlign = HAlign.Right
            .Columns("P.Adic3").CellAppearance.TextHAlign = HAlign.Right
            .Columns("P.Adic4").CellAppearance.TextHAlign = HAlign.Right
            .Columns("Cant Neta").CellAppearance.TextHAlign = HAlign.Right

        End With

        '/////////////////////////////////////////////////////////////
    End Sub


End Class
