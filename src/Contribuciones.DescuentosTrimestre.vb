Imports MySqlConnector
Imports System.Math


Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every payment whose service date falls in the Fc–Ft window. Each row with a positive
    ''' sum of its four fixed deductions becomes a grid row through WriteLine, and its amounts are
    ''' added to the running totals valcal11 to valcal14.
    ''' </summary>
    Private Sub GetDescuentosDelMes()
        sql = "SELECT * FROM pagos WHERE pFechaSer>=@fc AND pFechaSer<=@ft;"
        Dim constring As String = GetMariaConString()
        Using con As New MySqlConnection(constring)
            con.Open()
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@fc", Fc)
                cmd.Parameters.AddWithValue("@ft", Ft)
                reader = cmd.ExecuteReader
                While reader.Read
                    ' A null name column becomes an empty string, so the name parts always hold
                    ' text when they are passed on.
                    Nn = If(IsDBNull(reader("pNombre")), "", reader("pNombre").ToString.Trim)
                    Ni = If(IsDBNull(reader("pInicial")), "", reader("pInicial").ToString.Trim)
                    Np = If(IsDBNull(reader("pApePat")), "", reader("pApePat").ToString.Trim)
                    Nm = If(IsDBNull(reader("pApeMat")), "", reader("pApeMat").ToString.Trim)
                    DratavioFunctions.parseNombrePropio(Nn, Ni, Np, Nm)
                    c = Nn
                    ' ib holds the service date after DratavioFunctions.FechaInvertBackE and is shown
                    ' in grid column 1.
                    ib = DratavioFunctions.FechaInvertBackE(reader("pFechaSer"))
                    ' Odd-numbered valor fields hold the four deduction amounts and even-numbered
                    ' ones hold the note for the amount before it. A null note becomes an empty
                    ' string.
                    valor1 = reader("pDedFij1")
                    valor2 = If(IsDBNull(reader("pDFiCom1")), "", reader("pDFiCom1").ToString.Trim)
                    valor3 = reader("pDedFij2")
                    valor4 = If(IsDBNull(reader("pDFiCom2")), "", reader("pDFiCom2").ToString.Trim)
                    valor5 = reader("pDedFij3")
                    valor6 = If(IsDBNull(reader("pDFiCom3")), "", reader("pDFiCom3").ToString.Trim)
                    valor7 = reader("pDedFij4")
                    valor8 = If(IsDBNull(reader("pDFiCom4")), "", reader("pDFiCom4").ToString.Trim)
                    ' valCal1 to valCal4 are per-row scratch values, converted with Val. For
                    ' example, deductions of 10, 0, 5.5 and 0 give a valCal10 of 15.5, so the row
                    ' is written.
                    valCal1 += Val(valor1)
                    valCal2 += Val(valor3)
                    valCal3 += Val(valor5)
                    valCal4 += Val(valor7)
                    valCal10 = valCal1 + valCal2 + valCal3 + valCal4
                    ' The test is on the sum, not on each amount. A row holding 20 and -20 sums to
                    ' 0 and is skipped, and so is a row of all zeros.
                    If valCal10 > 0 Then
                        ' WriteLine reads c, ib and valor1 to valor8, which were all set for this
                        ' row above, so it must run before the next Read replaces them.
                        WriteLine()
                        valcal11 += valCal1
                        valcal12 += valCal2
                        valcal13 += valCal3
                        valcal14 += valCal4

                    End If
                    ' The scratch values are added with +=, so they must be zeroed here or the
                    ' next row's sum would include this one.
                    valCal1 = 0
                    valCal2 = 0
                    valCal3 = 0
                    valCal4 = 0
                End While
                reader.Close()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Appends a row to band 0 and fills ten cells through Rows(i2). i2 has to equal the index of
    ''' the row just added, so it must start at the grid's current row count (0 for an empty grid)
    ''' and is advanced once per row. Amounts are shown with two decimals and notes are shown as
    ''' read.
    ''' </summary>
    Private Sub WriteLine()
        With ug2
            .DisplayLayout.Bands(0).AddNew()
            .Rows(i2).Cells(0).Value = c
            .Rows(i2).Cells(1).Value = ib
            .Rows(i2).Cells(2).Value = FormatNumber(valor1, 2)
            .Rows(i2).Cells(3).Value = valor2
            .Rows(i2).Cells(4).Value = FormatNumber(valor3, 2)
            .Rows(i2).Cells(5).Value = valor4
            .Rows(i2).Cells(6).Value = FormatNumber(valor5, 2)
            .Rows(i2).Cells(7).Value = valor6
            .Rows(i2).Cells(8).Value = FormatNumber(valor7, 2)
            .Rows(i2).Cells(9).Value = valor8

        End With
        i2 += 1
    End Sub
    ''' <summary>
    ''' Clears every withholding box and total, then runs the same sum query once for each month key
    ''' in Mss. Individual withholding goes to valCal1–3 and corporate withholding to valCal4–6, in
    ''' month order. The calling handler formats these values and builds the quarter totals. All
    ''' three queries share one open connection.
    ''' </summary>
    Private Sub GetTrimestreIncTax()
        ClearPantallaRetencion()
        Dim constring As String = GetMariaConString()
        Using con As New MySqlConnection(constring)
            con.Open()
            ' Turns null or DBNull into 0. SUM with no GROUP BY returns one row even when no rows
            ' match, and that row holds NULL. So a month with no totals rows reaches 0 through
            ' this function, not through the Else branch.
            Dim getDouble = Function(r As MySqlDataReader, col As String) As Double
                                Dim val = r(col)
                                If val Is Nothing OrElse val Is DBNull.Value Then Return 0.0
                                Return CDbl(val)
                            End Function
            ' Only rows whose tTipo is the literal text '&Total' and whose tAnoMes equals the
            ' first month key are summed.
            sql = "SELECT SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) AS TSPrestCR FROM totales WHERE tTipo='&Total' And tAnoMes =@anomes"
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@anomes", Mss(0))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    valCal1 = getDouble(reader, "TSPrestR")
                    valCal4 = getDouble(reader, "TSPrestCR")
                Else
                    valCal1 = 0D
                    valCal4 = 0D
                End If
                reader.Close()
            End Using
            ' This is the same query for the quarter's second month. It fills valCal2 for
            ' individual withholding and valCal5 for corporate withholding.
            sql = "SELECT SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) AS TSPrestCR FROM totales WHERE tTipo='&Total' And tAnoMes =@anomes"
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@anomes", Mss(1))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    valCal2 = getDouble(reader, "TSPrestR")
                    valCal5 = getDouble(reader, "TSPrestCR")
                Else
                    valCal2 = 0D
                    valCal5 = 0D
                End If
                reader.Close()
            End Using
            ' This is the same query for the quarter's third month. It fills valCal3 for
            ' individual withholding and valCal6 for corporate withholding.
            sql = "SELECT SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) AS TSPrestCR FROM totales WHERE tTipo='&Total' And tAnoMes =@anomes"
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@anomes", Mss(2))
                reader = cmd.ExecuteReader
                If reader.Read Then
                    valCal3 = getDouble(reader, "TSPrestR")
                    valCal6 = getDouble(reader, "TSPrestCR")
                Else
                    valCal3 = 0D
                    valCal6 = 0D
                End If

                reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the first quarter with keys AnoInUse plus 01, 02 and 03. GetTrimestreIncTax clears all
    ''' twelve months first, so the boxes of any quarter shown earlier go blank and only this
    ''' quarter keeps values.
    ''' </summary>
    Private Sub rbIT1_Click(sender As Object, e As EventArgs) Handles rbIT1.Click
        Mss(0) = AnoInUse & "01"
        Mss(1) = AnoInUse & "02"
        Mss(2) = AnoInUse & "03"
        GetTrimestreIncTax()
        ' Month boxes are filled in the same order as the keys in Mss. Individual withholding
        ' comes from valCal1–3 and corporate from valCal4–6.
        RetInd01.Text = FormatNumber(valCal1, 2)
        RetInd02.Text = FormatNumber(valCal2, 2)
        RetInd03.Text = FormatNumber(valCal3, 2)
        RetCor01.Text = FormatNumber(valCal4, 2)
        RetCor02.Text = FormatNumber(valCal5, 2)
        RetCor03.Text = FormatNumber(valCal6, 2)
        ' The quarter totals are the plain sums of the three months. For example, individual
        ' amounts of 100, 50.25 and 0 make RetIndT1 show 150.25.
        valCal8 = valCal1 + valCal2 + valCal3
        valCal9 = valCal4 + valCal5 + valCal6
        RetIndT1.Text = FormatNumber(valCal8, 2)
        TotCor1.Text = FormatNumber(valCal9, 2)
    End Sub

    ''' <summary>
    ''' Loads the second quarter with months 04 to 06. The results go to the 04–06 boxes and to
    ''' RetIndT2 and TotCor2.
    ''' </summary>
    Private Sub rbIT2_Click(sender As Object, e As EventArgs) Handles rbIT2.Click
        Mss(0) = AnoInUse & "04"
        Mss(1) = AnoInUse & "05"
        Mss(2) = AnoInUse & "06"
        GetTrimestreIncTax()
        RetInd04.Text = FormatNumber(valCal1, 2)
        RetInd05.Text = FormatNumber(valCal2, 2)
        RetInd06.Text = FormatNumber(valCal3, 2)
        RetCor04.Text = FormatNumber(valCal4, 2)
        RetCor05.Text = FormatNumber(valCal5, 2)
        RetCor06.Text = FormatNumber(valCal6, 2)
        valCal8 = valCal1 + valCal2 + valCal3
        valCal9 = valCal4 + valCal5 + valCal6
        RetIndT2.Text = FormatNumber(valCal8, 2)
        TotCor2.Text = FormatNumber(valCal9, 2)
    End Sub

    ''' <summary>
    ''' Loads the third quarter with months 07 to 09. The results go to the 07–09 boxes and to
    ''' RetIndT3 and TotCor3.
    ''' </summary>
    Private Sub rbIT3_Click(sender As Object, e As EventArgs) Handles rbIT3.Click
        Mss(0) = AnoInUse & "07"
        Mss(1) = AnoInUse & "08"
        Mss(2) = AnoInUse & "09"
        GetTrimestreIncTax()
        RetInd07.Text = FormatNumber(valCal1, 2)
        RetInd08.Text = FormatNumber(valCal2, 2)
        RetInd09.Text = FormatNumber(valCal3, 2)
        RetCor07.Text = FormatNumber(valCal4, 2)
        RetCor08.Text = FormatNumber(valCal5, 2)
        RetCor09.Text = FormatNumber(valCal6, 2)
        valCal8 = valCal1 + valCal2 + valCal3
        valCal9 = valCal4 + valCal5 + valCal6
        RetIndT3.Text = FormatNumber(valCal8, 2)
        TotCor3.Text = FormatNumber(valCal9, 2)

    End Sub

    ''' <summary>
    ''' Loads the fourth quarter with months 10 to 12. The results go to the 10–12 boxes and to
    ''' RetIndT4 and TotCor4.
    ''' </summary>
    Private Sub rbIT4_Click(sender As Object, e As EventArgs) Handles rbIT4.Click
        Mss(0) = AnoInUse & "10"
        Mss(1) = AnoInUse & "11"
        Mss(2) = AnoInUse & "12"
        GetTrimestreIncTax()
        RetInd10.Text = FormatNumber(valCal1, 2)
        RetInd11.Text = FormatNumber(valCal2, 2)
        RetInd12.Text = FormatNumber(valCal3, 2)
        RetCor10.Text = FormatNumber(valCal4, 2)
        RetCor11.Text = FormatNumber(valCal5, 2)
        RetCor12.Text = FormatNumber(valCal6, 2)
        valCal8 = valCal1 + valCal2 + valCal3
        valCal9 = valCal4 + valCal5 + valCal6
        RetIndT4.Text = FormatNumber(valCal8, 2)
        TotCor4.Text = FormatNumber(valCal9, 2)
    End Sub
    ''' <summary>
    ''' Blanks the twelve monthly boxes and four quarter totals for both individual and corporate
    ''' withholding. It also zeroes valCal1–6, valCal8 and valCal9, so every quarter starts from
    ''' zero and a failed or empty query cannot show the previous quarter's numbers.
    ''' </summary>
    Private Sub ClearPantallaRetencion()
        RetInd01.Text = ""
        RetInd02.Text = ""
        RetInd03.Text = ""
        RetInd04.Text = ""
        RetInd05.Text = ""
        RetInd06.Text = ""
        RetInd07.Text = ""
        RetInd08.Text = ""
        RetInd09.Text = ""
        RetInd10.Text = ""
        RetInd11.Text = ""
        RetInd12.Text = ""
        RetCor01.Text = ""
        RetCor02.Text = ""
        RetCor03.Text = ""
        RetCor04.Text = ""
        RetCor05.Text = ""
        RetCor06.Text = ""
        RetCor07.Text = ""
        RetCor08.Text = ""
        RetCor09.Text = ""
        RetCor10.Text = ""
        RetCor11.Text = ""
        RetCor12.Text = ""
        RetIndT1.Text = ""
        RetIndT2.Text = ""
        RetIndT3.Text = ""
        RetIndT4.Text = ""
        TotCor1.Text = ""
        TotCor2.Text = ""
        TotCor3.Text = ""
        TotCor4.Text = ""
        valCal1 = 0
        valCal2 = 0
        valCal3 = 0
        valCal4 = 0
        valCal5 = 0
        valCal6 = 0
        valCal8 = 0
        valCal9 = 0
    End Sub

End Class
