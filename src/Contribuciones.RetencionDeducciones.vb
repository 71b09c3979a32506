Imports Infragistics.Win
Imports MySqlConnector
Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs twelve monthly queries in calendar order, then rebuilds ug1 with one row per month and
    ''' a year-total row, and swaps the panel and progress labels for the grid and the ub5 and ub6
    ''' buttons.
    ''' </summary>
    Private Sub ProcesarRetencionMensual()
        Me.Label93.Visible = False
        Me.lbPeriodo.Visible = False
        Me.ComboBox1.Enabled = False
        Me.lbProcTM.Visible = True
        Me.lbProcTMN.Visible = True
        ug1.Enabled = True
        '-------------------------------
        valCal1 = 0
        FoUso = 1

        ' Indexes 1 to 12 hold January to December; index 0 and 13 are left unused.
        ReDim vt(13)
        '-------------------------------
        Try
        ' The label names the month being queried, and the Refresh after each month repaints it
        ' while the queries run on the UI thread.
        Me.lbProcTMN.Text = "ENERO"
        ' valor8 and valor9 are the range bounds GetRetencionDelMes binds as @desde and @hasta;
        ' each is the year followed by MMDD.
        valor8 = (AnoInUse + "0101")
        valor9 = AnoInUse + "0131"
        GetRetencionDelMes()
        ' valcal holds only this month's sum, so it is copied to vt before the next call resets
        ' it.
        vt(1) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "FEBRERO"
        valor8 = (AnoInUse + "0201")
        valor9 = AnoInUse + "0229"
        GetRetencionDelMes()
        vt(2) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "MARZO"
        valor8 = (AnoInUse + "0301")
        valor9 = AnoInUse + "0331"
        GetRetencionDelMes()
        vt(3) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "ABRIL"
        valor8 = (AnoInUse + "0401")
        valor9 = AnoInUse + "0430"
        GetRetencionDelMes()
        vt(4) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "MAYO"
        valor8 = (AnoInUse + "0501")
        valor9 = AnoInUse + "0531"
        GetRetencionDelMes()
        vt(5) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "JUNIO"
        valor8 = (AnoInUse + "0601")
        valor9 = AnoInUse + "0630"
        GetRetencionDelMes()
        vt(6) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "JULIO"
        valor8 = (AnoInUse + "0701")
        valor9 = AnoInUse + "0731"
        GetRetencionDelMes()
        vt(7) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "AGOSTO"
        valor8 = (AnoInUse + "0801")
        valor9 = AnoInUse + "0831"
        GetRetencionDelMes()
        vt(8) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "SEPTIEMBRE"
        valor8 = (AnoInUse + "0901")
        valor9 = AnoInUse + "0930"
        GetRetencionDelMes()
        vt(9) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "OCTUBRE"
        valor8 = (AnoInUse + "1001")
        valor9 = AnoInUse + "1031"
        GetRetencionDelMes()
        vt(10) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "NOVIEMBRE"
        valor8 = (AnoInUse + "1101")
        valor9 = AnoInUse + "1130"
        GetRetencionDelMes()
        vt(11) = valcal
        Me.Refresh()
        '-------------------------------
        Me.lbProcTMN.Text = "DICIEMBRE"
        valor8 = (AnoInUse + "1201")
        valor9 = AnoInUse + "1231"
        GetRetencionDelMes()
        vt(12) = valcal
        Me.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.lbProcTM.Visible = False
            Me.lbProcTMN.Visible = False
            Me.Label93.Visible = True
            Me.lbPeriodo.Visible = True
            Me.ComboBox1.Enabled = True
            Exit Sub
        End Try
        '-------------------------------
        ug1.Selected.Rows.AddRange(DirectCast((ug1.Rows.All), UltraWinGrid.UltraGridRow()))
        ug1.DeleteSelectedRows(False)
        Dim columns As DataColumn
        With ug1.DisplayLayout
            Dim band As UltraWinGrid.UltraGridBand = .Bands(0)
            band.HeaderVisible = True
            band.Header.Caption = "RETENCION POR MES"
            band.Header.Appearance.BackColor = Color.CornflowerBlue
            band.Header.Appearance.ForeColor = Color.White
            band.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        End With

        With ug1.DisplayLayout
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.DefaultRowHeight = 30
            .Override.ColumnSizingArea = UltraWinGrid.ColumnSizingArea.EntireColumn
            .Override.AllowColSizing = UltraWinGrid.AllowColSizing.Synchronized
            .Override.HeaderAppearance.FontData.SizeInPoints = 11
        End With
        ' Clearing columns and rows rebuilds the table schema from scratch on every run.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()
        columns = New DataColumn
        ' All three columns are strings, so the amounts written later are stored as already
        ' formatted text.
        columns = New DataColumn("MES", GetType(String))
        dataTable.Columns.Add(columns)
        dataTable.Columns(0).MaxLength = 30
        columns = New DataColumn("CANTIDAD", GetType(String))
        dataTable.Columns.Add(columns)
        dataTable.Columns(1).MaxLength = 50
        columns = New DataColumn("NADA", GetType(String))
        dataTable.Columns.Add(columns)
        dataTable.Columns(2).MaxLength = 300
        columns = Nothing
        ' Row order matters: row n-1 holds month n and row 12 the year total, matching the fixed
        ' indexes used below.
        row = dataTable.NewRow()
        row("MES") = "ENERO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "FEBRERO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "MARZO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "ABRIL"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "MAYO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "JUNIO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "JULIO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "AGOSTO"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "SEPTIEMBRE"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "OCTUBRE"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "NOVIEMBRE"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "DICIEMBRE"
        dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("MES") = "TOTAL DEL AÑO"
        dataTable.Rows.Add(row)
        ug1.DataSource = dataTable
        ug1.DataBind()
        With ug1
            ' Each cell gets the month sum formatted with two decimals; for example vt(3) goes to
            ' row 2, the MARZO row.
            .Rows().Item(0).Cells(1).Value = FormatNumber((vt(1)), 2)
            .Rows().Item(1).Cells(1).Value = FormatNumber((vt(2)), 2)
            .Rows().Item(2).Cells(1).Value = FormatNumber((vt(3)), 2)
            .Rows().Item(3).Cells(1).Value = FormatNumber((vt(4)), 2)
            .Rows().Item(4).Cells(1).Value = FormatNumber((vt(5)), 2)
            .Rows().Item(5).Cells(1).Value = FormatNumber((vt(6)), 2)
            .Rows().Item(6).Cells(1).Value = FormatNumber((vt(7)), 2)
            .Rows().Item(7).Cells(1).Value = FormatNumber((vt(8)), 2)
            .Rows().Item(8).Cells(1).Value = FormatNumber((vt(9)), 2)
            .Rows().Item(9).Cells(1).Value = FormatNumber((vt(10)), 2)
            .Rows().Item(10).Cells(1).Value = FormatNumber((vt(11)), 2)
            .Rows().Item(11).Cells(1).Value = FormatNumber((vt(12)), 2)
            ' The total row shows valCal1, accumulated during the queries rather than summed from
            ' the grid cells.
            .Rows().Item(12).Cells(1).Value = FormatNumber((valCal1), 2)
        End With

        Me.Panel1.Visible = False
        Me.lbProcTM.Visible = False
        Me.lbProcTMN.Visible = False
        Me.ub5.Visible = True
        Me.ub6.Visible = True
        ug1.BringToFront()
        ug1.Visible = True
        ug1.Focus()
    End Sub

    ''' <summary>
    ''' Sums twenty-two withheld-amount columns over all payments whose pFechaSer falls in the
    ''' valor8 to valor9 range, stores the result in valcal and adds it to the year total in
    ''' valCal1.
    ''' </summary>
    Private Sub GetRetencionDelMes()
        valcal = 0

        ' SUM yields a single row, so one Read is enough; dates are compared as the year-plus-MMDD
        ' strings built by the caller.
        Database.sql = "SELECT SUM(pServPresR + pSPresCorpR + pComisionR + pRentaR + pDividendosR + pDistSocieR + pOtrosPagosR + pReditoBrutoR + pPagIndemR + pVentaPropiR + pRegaliasR + pSalarJornR + pEspectaculosR + pRegalias135R + pInt102305R + pDivFoLey8R + pDistPlnPenR + pInt102304R + pRemEqDepR + pDiv102325R + pDiv106211R + pDiv106208R) AS TSPrestR FROM pagos" _
            + " WHERE pFechaSer >= @desde" _
            + " AND pFechaSer <= @hasta;"

        Dim scon1 As String = Database.GetMariaConString()
        Using con As MySqlConnection = New MySqlConnection(scon1)
            con.Open()

            Using cm As MySqlCommand = New MySqlCommand(Database.sql, con)
                ' The bounds are sent as parameters rather than joined into the SQL text.
                cm.Parameters.AddWithValue("@desde", valor8)
                cm.Parameters.AddWithValue("@hasta", valor9)
                reader = cm.ExecuteReader()
                If reader.Read() AndAlso Not IsDBNull(reader("TSPrestR")) Then
                    valcal = Val(reader("TSPrestR"))
                    ' The year total grows only when the month has payments, so a month with no
                    ' result (a NULL sum) adds nothing and shows 0.
                    valCal1 = valCal1 + valcal
                End If
                ' Closing the reader before the Using blocks end frees the connection for the next
                ' month's query.
                reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Binds ug2 to an empty dataTable2 with ten text columns: name, date, then four pairs of fixed
    ''' deduction and its comment; cells are right-aligned and the grid is read-only.
    ''' </summary>
    Private Sub SetDetailGridForDed()
        Dim columns As DataColumn
        With ug2.DisplayLayout
            Dim band As UltraWinGrid.UltraGridBand = .Bands(0)
            band.HeaderVisible = True
            band.Header.Caption = "DETALLE DE DEDUCCIONES"
            band.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        End With

        With ug2.DisplayLayout
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With

        ' Clearing columns and rows lets the schema be rebuilt without duplicate column names.
        dataTable2.Columns.Clear()
        dataTable2.Rows.Clear()

        columns = New DataColumn
        columns = New DataColumn("Nombre", GetType(String))
        dataTable2.Columns.Add(columns)
        columns = New DataColumn("Fecha", GetType(String))
        dataTable2.Columns.Add(columns)

        columns = New DataColumn("Ded Fija 1", GetType(String))
        dataTable2.Columns.Add(columns)
        columns = New DataColumn("Comentario DF1", GetType(String))
        dataTable2.Columns.Add(columns)

        columns = New DataColumn("Ded Fija 2", GetType(String))
        dataTable2.Columns.Add(columns)
        columns = New DataColumn("Comentario DF2", GetType(String))
        dataTable2.Columns.Add(columns)

        columns = New DataColumn("Ded Fija 3", GetType(String))
        dataTable2.Columns.Add(columns)
        columns = New DataColumn("Comentario DF3", GetType(String))
        dataTable2.Columns.Add(columns)

        columns = New DataColumn("Ded Fija 4", GetType(String))
        dataTable2.Columns.Add(columns)
        columns = New DataColumn("Comentario DF4", GetType(String))
        dataTable2.Columns.Add(columns)

        columns = Nothing

        ug2.DataSource = dataTable2
        ug2.DataBind()
    End Sub

    ''' <summary>
    ''' Processes the deduction report for the months from MC through MT, stops with a message when
    ''' all four deduction totals are zero, and otherwise adds a totals line and shows ug2.
    ''' </summary>
    Private Sub ProcesarInformeDeducciones()
        Me.UseWaitCursor = True
        FlagStart = True
        GetItNow()
        GetMesesQueCubre()
        FoUso = 2
        ' The running totals are reset here so nothing carries over from a previous run; valcal11
        ' to valcal14 are the four totals tested and written below.
        valCal1 = 0
        valCal2 = 0
        valCal3 = 0
        valCal4 = 0
        valCal10 = 0
        '------------
        valcal11 = 0
        valcal12 = 0
        valcal13 = 0
        valcal14 = 0
        '-------------------------------
        ug2.Selected.Rows.AddRange(DirectCast((ug2.Rows.All), UltraWinGrid.UltraGridRow()))
        ug2.DeleteSelectedRows(False)
        ComboBox1.Enabled = False
        lbProcTM.Visible = False
        lbProcTMN.Visible = False
        ub5.Visible = True
        ub6.Visible = True
        i2 = 0
        ' Each block runs only when MC equals its month and MT is at least that month, and then
        ' advances MC; for example MC 3 and MT 5 run March, April and May, and the June test fails
        ' because MT is below 6.
        If MC = 1 And MT >= 1 Then
            Fc = AnoInUse + "0101"
            Ft = AnoInUse + "0131"
            GetDescuentosDelMes()

            MC = 2
        End If
        If MC = 2 And MT >= 2 Then
            Fc = AnoInUse + "0201"
            Ft = AnoInUse + "0229"
            GetDescuentosDelMes()

            MC = 3
        End If
        If MC = 3 And MT >= 3 Then
            Fc = AnoInUse + "0301"
            Ft = AnoInUse + "0331"
            GetDescuentosDelMes()

            MC = 4
        End If
        If MC = 4 And MT >= 4 Then
            Fc = AnoInUse + "0401"
            Ft = AnoInUse + "0430"
            GetDescuentosDelMes()

            MC = 5
        End If
        If MC = 5 And MT >= 5 Then
            Fc = AnoInUse + "0501"
            Ft = AnoInUse + "0531"
            GetDescuentosDelMes()

            MC = 6
        End If
        If MC = 6 And MT >= 6 Then
            Fc = AnoInUse + "0601"
            Ft = AnoInUse + "0630"
            GetDescuentosDelMes()

            MC = 7
        End If
        If MC = 7 And MT >= 7 Then
            Fc = AnoInUse + "0701"
            Ft = AnoInUse + "0731"
            GetDescuentosDelMes()

            MC = 8
        End If
        If MC = 8 And MT >= 8 Then
            Fc = AnoInUse + "0801"
            Ft = AnoInUse + "0831"
            GetDescuentosDelMes()
            MC = 9
        End If
        If MC = 9 And MT >= 9 Then
            Fc = AnoInUse + "0901"
            Ft = AnoInUse + "0930"
            GetDescuentosDelMes()

            MC = 10
        End If
        If MC = 10 And MT >= 10 Then
            Fc = AnoInUse + "1001"
            Ft = AnoInUse + "1031"
            GetDescuentosDelMes()

            MC = 11
        End If
        If MC = 11 And MT >= 11 Then
            Fc = AnoInUse + "1101"
            Ft = AnoInUse + "1130"
            GetDescuentosDelMes()
            MC = 12
        End If
        ' The December block needs MT to equal exactly 12 and leaves MC at 12.
        If (MC = 12) And MT = 12 Then
            Fc = AnoInUse + "1201"
            Ft = AnoInUse + "1231"
            GetDescuentosDelMes()
        End If
        ' A zero sum of the four deduction totals means none of the covered months had deductions.
        valcal = valcal11 + valcal12 + valcal13 + valcal14
        If valcal = 0 Then
            ' The flag and wait cursor are restored before the early exit, since the normal end of
            ' the procedure is not reached.
            FlagStart = False
            Me.UseWaitCursor = False
            MsgId = "NoExitenDedEsosMeses"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' Shared fields are set for a TOTALES line before WriteLine: valor1, valor3, valor5 and
        ' valor7 get the four totals, and the label and the other value fields are blanked.
        c = "TOTALES"
        ib = ""
        valor2 = ""
        valor4 = ""
        valor6 = ""
        valor8 = ""

        valor1 = valcal11
        valor3 = valcal12
        valor5 = valcal13
        valor7 = valcal14


        WriteLine()

        With ug2
            ' Columns are sized to the visible rows before rebinding so the new rows fit their
            ' content.
            .DisplayLayout.PerformAutoResizeColumns(True, UltraWinGrid.PerformAutoSizeType.VisibleRows)
            .DataSource = dataTable2
            .DataBind()
        End With

        Me.Panel1.Visible = False
        ' Only one grid is active at a time; ug1 is disabled while the deduction report is shown.
        ug1.Enabled = False
        ug2.Enabled = True
        ug2.Visible = True
        ug2.BringToFront()
        ug2.Focus()
        FlagStart = False
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Copies ug2 rows into vlr and passes each one to PrintForms.PrintDeduccionMensualLine, then
    ''' sends the result to Imprimir.PrintNowFoxit; an empty grid exits before any printing.
    ''' </summary>
    Public Sub PrintDeduccionMensuales()
        If ug2.Rows.Count = 0 Then
            Exit Sub
        End If
        With ug2
            ' x1 stays False unless the loop section is reached, and the check after the Try block
            ' uses it to decide whether to print.
            x1 = False
            ' cuy starts at 80 and goes back to 80 whenever a new heading is printed.
            cuy = 80
            Try
                If (.Rows.Count > -1) Then
                    x1 = True
                    Dim x As UltraWinGrid.UltraGridRow
                    valz = 0
                    For Each x In .Rows
                        valz = valz + 1
                        ' A heading is printed when the counter reaches 50, then the counter
                        ' resets; for example rows 50 and 100 each trigger a heading before they
                        ' are printed.
                        If valz = 50 Then
                            PrintForms.PrintMensualesPorDedHeading()
                            valz = 0
                            cuy = 80
                        End If
                        i2 = x.Index

                        ' The first cell is the Nombre column; the first row with an empty name
                        ' ends the loop, and later rows are not printed.
                        vlr(0) = .Rows(i2).Cells(0).Value
                        If vlr(0) = "" Then
                            Exit For
                        End If
                        ' Cells 1 to 9 are Fecha, then Ded Fija 1 to 4 each with its Comentario, in
                        ' the column order set by SetDetailGridForDed.
                        vlr(1) = .Rows(i2).Cells(1).Value
                        vlr(2) = .Rows(i2).Cells(2).Value
                        vlr(3) = .Rows(i2).Cells(3).Value
                        vlr(4) = .Rows(i2).Cells(4).Value
                        vlr(5) = .Rows(i2).Cells(5).Value
                        vlr(6) = .Rows(i2).Cells(6).Value
                        vlr(7) = .Rows(i2).Cells(7).Value
                        vlr(8) = .Rows(i2).Cells(8).Value
                        vlr(9) = .Rows(i2).Cells(9).Value
                        PrintForms.PrintDeduccionMensualLine()
                    Next
                End If
            Catch ex As Exception
                ' Any error while reading or printing lines shows its message, sets answer to 5
                ' and returns before PrintNowFoxit is called.
                MsgBox(ex.Message)
                answer = 5
                Exit Sub
            End Try
120:
            If x1 = False Then
                Exit Sub
            End If

            ' Reached only when x1 is True, after all lines have been passed to PrintForms.
            Imprimir.PrintNowFoxit()
        End With
    End Sub
End Class
