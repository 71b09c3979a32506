Imports System.Diagnostics.Eventing
Imports System.Diagnostics.Eventing.Reader
Imports System.Net.Mail
Imports MySqlConnector
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports System.Media


Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks that payment rows exist for the selected month range and filter, and only then sums
    ''' the totals table for the same range into the form's amount and withholding variables and
    ''' calls ShowPagos. It reads valor1, valor2 and valor6 as inputs, and as it goes it overwrites
    ''' valor1, valor2, valor8, valor9, temp and, for rbD1, valor6, so callers see those changed
    ''' values afterwards. A zero count shows the "NoExisteData" dialog. An exception in the totals
    ''' stage shows "ResetTableTot" instead; errors in the verification stage are not caught here.
    ''' </summary>
    Private Sub ProcesarUnaSolaColumna()
        ' -- Cerrar cualquier lector abierto antes de empezar
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()

        ' -- Limpieza inicial
        ClearTotales()
        ' All four clear calls run before any query, so a variable that the totals stage leaves
        ' unassigned (a NULL sum, an early exit or a failure) keeps whatever these calls leave in
        ' it.
        ClearGTotal()
        ClearRetencion()
        ClearGRetencion()

        ' -- Definir las fechas (Formato YYYYMMDD)
        valor8 = Mid(valor1, 3, 4) & Mid(valor1, 1, 2) & "01"
        ' valor1 and valor2 are read as MMYYYY: characters 3-6 give the year and 1-2 the month.
        ' With valor1 "032024" and valor2 "052024", valor8 becomes "20240301" and valor9 becomes
        ' "20240532". Day 32 makes the exclusive bound pFechaSer < "20240532" cover every day of
        ' May up to the 31st.
        valor9 = Mid(valor2, 3, 4) & Mid(valor2, 1, 2) & "32"

        ' Counts the distinct codigo values in pagos inside the date range. The inner select is
        ' left open so that the radio-button branch below can add its filter and close the derived
        ' table, which MySQL requires to carry an alias (x).
        sql = "SELECT COUNT(*) AS Cnt FROM (SELECT DISTINCT codigo FROM pagos WHERE pFechaSer>=@desde AND pFechaSer<@hasta"

        If Me.rbD1.Checked = True Then
            sql &= ") x"
        End If
        ' Each of these branches narrows the count to rows whose department, project or category
        ' column equals valor6 before closing the derived table.
        If Me.rbD2.Checked = True Then
            sql &= " AND pDepartamento=@tipo) x"
        End If
        If Me.rbD3.Checked = True Then
            sql &= " AND pProyecto=@tipo) x"
        End If
        If Me.rbD4.Checked = True Then
            sql &= " AND pCategoria=@tipo) x"
        End If

        ' Both queries share this one connection. The Using block closes it on every exit,
        ' including the Exit Sub after the no-data dialog and the path through the Catch.
        Dim mariaCon As String = Database.GetMariaConString()

        Using mariaConnection1 As New MySqlConnection(mariaCon)
            mariaConnection1.Open()

            ' A. VERIFICACION
            Using command As New MySqlCommand(sql, mariaConnection1)
                ' @desde and @hasta receive the YYYYMMDD strings built above, so the pagos range
                ' is inclusive of day 01 of the first month and exclusive of day 32 of the last.
                command.Parameters.AddWithValue("@desde", valor8)
                command.Parameters.AddWithValue("@hasta", valor9)
                command.Parameters.AddWithValue("@tipo", valor6)
                reader = command.ExecuteReader()
                If reader.Read Then
                    ' COUNT(*) always returns exactly one row, so Read succeeds and temp receives
                    ' the number of distinct codigo values, which is zero when nothing matches.
                    temp = reader.Item("Cnt")
                End If
                ' Closed here so the totals command below can open its own reader on the same
                ' connection.
                reader.Close()
            End Using

            ' A count of zero means there are no payments for the range and filter. The totals
            ' query is then skipped, ComboBox1 is enabled again and the method leaves with the
            ' totals as the clear calls left them.
            If temp = 0 Then
                MsgId = "NoExisteData"
                ErrMsgDialog.ShowDialog()
                ComboBox1.Enabled = True
                Exit Sub

            Else
                ' Only the totals stage is guarded: any exception from here through ShowPagos
                ' lands in the Catch below.
                Try
                    If Me.rbD1.Checked = True Then
                        ' With no filter chosen, totals rows are selected by the tTipo value
                        ' "&TOTAL" instead of by a department, project or category. This replaces
                        ' valor6 only after the count has used it, and the new value stays on the
                        ' form.
                        valor6 = "&TOTAL"
                    End If
                    ' The totals table is filtered on YYYYMM months, so valor1 is rebuilt from
                    ' valor8: "20240301" gives "202403".
                    valor1 = Mid(valor8, 1, 4) & Mid(valor8, 5, 2)

                    ' The last month is advanced by one to form an exclusive bound. valor9
                    ' "20240532" gives month 5, inc 6, c "06" and valor2 "202406", so tAnoMes <
                    ' "202406" still includes May. December gives "202413", which still compares
                    ' above "202412", so no year rollover is needed.
                    Dim inc As Integer = Val(Mid(valor9, 5, 2)) + 1
                    If (inc < 10) Then
                        ' Str puts a leading space before positive numbers, so Trim is needed
                        ' before the single digit is zero-padded.
                        c = "0" & Trim(Str(inc))
                    Else
                        c = inc.ToString
                    End If
                    valor2 = Mid(valor9, 1, 4) & c

                    ' B. CONSULTA TABLA TOTALES
                    sql = "SELECT SUM(tServPres) As TSPrest, SUM(tSPreCorp) AS TSPrestC, SUM(tComision) AS TComision, SUM(tRenta) AS TRenta, SUM(tDividendos) AS TDivi, SUM(TDistrSoc) AS TDistSoci, SUM(tOtrosPagos) AS TOtrPag, SUM(tRedBruto) AS TRedBruto, SUM(tPagosIndem) AS TPagInd, SUM(TVentProp) AS TVenProp, SUM(tRegalias) AS TRegal, SUM(tSalarJorn) AS TSalJor, SUM(tEspectaculos) AS TEspec, SUM(tRegalias135) AS TRegal135, SUM(tInt102305) AS TInt102305, SUM(tInt102304) AS TInt102304, SUM(tDivFoLey8) AS TDivL8, SUM(tDPlanPen) AS TDPlanPe, SUM(tRemEqDep) AS TRemEqDep, " &
                    "SUM(tPrimaSeg) AS TPrimaSeg, SUM(tTelecomu) AS TTelecomu, SUM(TAnuncios) AS TAnuncios, " &
                    "SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) AS TSPrestCR, SUM(tComisionR) AS TComisionR, SUM(tRentaR) AS TRentaR, SUM(tDividendosR) AS TDiviR, SUM(TDistrSocR) AS TDistSociR, SUM(tOtrosPagosR) AS TOtrPagR, SUM(tRedBrutoR) AS TRedBrutoR, SUM(tPagosIndemR) AS TPagIndR, SUM(TVentPropR) AS TVenPropR, SUM(tRegaliasR) AS TRegalR, SUM(tSalarJornR) AS TSalJorR, SUM(tEspectaculosR) AS TEspecR, SUM(tRegalias135R) AS TRegal135R, SUM(tInt102305R) AS TInt102305R, SUM(tInt102304R) AS TInt102304R, SUM(tDivFoLey8R) AS TDivL8R, SUM(tDPlanPenR) AS TDPlanPeR, SUM(tRemEqDepR) AS TRemEqDepR, " &
                    "SUM(tTotPagAd1) AS TPagoAdic1, SUM(tTotPagAd2) AS TPagoAdic2, SUM(tTotPagAd3) AS TPagoAdic3, SUM(tTotPagAd4) AS TPagoAdic4, " &
                    "SUM(tTotDFija1) AS TDF1, SUM(tTotDFija2) AS TDF2, SUM(tTotDFija3) AS TDF3, SUM(tTotDFija4) AS TDF4, " &
                    "SUM(TDiv102325) AS TDiv102325, SUM(TDiv106211) AS TDiv106211, SUM(TDiv106208) AS TDiv106208, " &
                    "SUM(TDiv102325R) AS TDiv102325R, SUM(TDiv106211R) AS TDiv106211R, SUM(TDiv106208R) AS TDiv106208R, SUM(tEnergiaEle) AS TEnergiaEle, SUM(tAguaAlcant) AS TAguaAlcant, SUM(tCuotasCole) AS TCuotasCole, SUM(tEducProfOf) AS TEducProfOf, SUM(tMantAsocCo) AS TMantAsocCo, SUM(tDivPrefe6B) AS TDivPrefe6B, SUM(tDivPrefe6C) AS TDivPrefe6C, SUM(tDivLey1417) AS TDivLey1417, SUM(tDiviSuj15p) AS TDiviSuj15p, SUM(tContrIndep) AS TContrIndep, SUM(tNoSujaReta) AS TNoSujaReta, SUM(tNoSujaRetb) AS TNoSujaRetb, SUM(tDiviSuj15pR) AS TDiviSuj15pR, SUM(tDivPrefe6BR) AS TDivPrefe6BR, SUM(tDivLey1417R) AS TDivLey1417R, SUM(tContrIndepR) AS TContrIndepR, SUM(tDivPrefe6CR) AS TDivPrefe6CR, SUM(tOtrosInter) AS TOtrosInter, SUM(tHerramient) AS THerramient FROM totales" &
                    " WHERE tTipo=@tipo AND tAnoMes >=@desde AND tAnoMes< @hasta"

                    ' Each aggregate sums one concept column of totals over all rows that match
                    ' the tipo and the month range. SUM over no matching rows, or over only NULL
                    ' values, yields NULL, and the IsDBNull checks below then leave that variable
                    ' untouched.
                    Using command25 As New MySqlCommand(sql, mariaConnection1)
                        command25.Parameters.AddWithValue("@tipo", valor6)
                        command25.Parameters.AddWithValue("@desde", valor1)
                        command25.Parameters.AddWithValue("@hasta", valor2)
                        ' An aggregate query without GROUP BY always returns one row, so Read
                        ' succeeds even when no months match, and the null checks decide what is
                        ' assigned.
                        reader = command25.ExecuteReader()
                        If reader.Read Then
                            ' Paired concepts read the amount and its R withholding column
                            ' together, gated only by the amount column being non-null.
                            If IsDBNull(reader.Item("TSPrest")) = False Then
                                TSPrest = reader.Item("TSPrest")
                                TSPrestR = reader.Item("TSPrestR")
                            End If
                            If IsDBNull(reader.Item("TSPrestC")) = False Then
                                TSPrestC = reader.Item("TSPrestC")
                                TSPrestCR = reader.Item("TSPrestCR")
                            End If
                            If IsDBNull(reader.Item("TComision")) = False Then
                                TComision = reader.Item("TComision")
                                TComisionR = reader.Item("TComisionR")
                            End If
                            If IsDBNull(reader.Item("TRenta")) = False Then
                                TRenta = reader.Item("TRenta")
                                TRentaR = reader.Item("TRentaR")
                            End If
                            If IsDBNull(reader.Item("TDivi")) = False Then
                                ' The alias TDivi lands in TDiv, and TDPlanPe below lands in
                                ' TDPlanPen. Alias and variable names differ in these spots, so
                                ' renaming one side must keep the other in step.
                                TDiv = reader.Item("TDivi")
                                TDivR = reader.Item("TDiviR")
                            End If
                            If IsDBNull(reader.Item("TDistSoci")) = False Then
                                TDistSoci = reader.Item("TDistSoci")
                                TDistSociR = reader.Item("TDistSociR")
                            End If
                            If IsDBNull(reader.Item("TOtrPag")) = False Then
                                TOtrPag = reader.Item("TOtrPag")
                                TOtrPagR = reader.Item("TOtrPagR")
                            End If
                            If IsDBNull(reader.Item("TRedBruto")) = False Then
                                TRedBruto = reader.Item("TRedBruto")
                                TRedBrutoR = reader.Item("TRedBrutoR")
                            End If
                            If IsDBNull(reader.Item("TPagInd")) = False Then
                                TPagInd = reader.Item("TPagInd")
                                TPagIndR = reader.Item("TPagIndR")
                            End If
                            If IsDBNull(reader.Item("TVenProp")) = False Then
                                TVenProp = reader.Item("TVenProp")
                                TVenPropR = reader.Item("TVenPropR")
                            End If
                            If IsDBNull(reader.Item("TRegal")) = False Then
                                TRegal = reader.Item("TRegal")
                                TRegalR = reader.Item("TRegalR")
                            End If
                            If IsDBNull(reader.Item("TSalJor")) = False Then
                                TSalJor = reader.Item("TSalJor")
                                TSalJorR = reader.Item("TSalJorR")
                            End If
                            If IsDBNull(reader.Item("TEspec")) = False Then
                                TEspec = reader.Item("TEspec")
                                TEspecR = reader.Item("TEspecR")
                            End If
                            If IsDBNull(reader.Item("TRegal135")) = False Then
                                TRegal135 = reader.Item("TRegal135")
                                TRegal135R = reader.Item("TRegal135R")
                            End If
                            If IsDBNull(reader.Item("TInt102305")) = False Then
                                TInt102305 = reader.Item("TInt102305")
                                TInt102305R = reader.Item("TInt102305R")
                            End If
                            If IsDBNull(reader.Item("TInt102304")) = False Then
                                TInt102304 = reader.Item("TInt102304")
                                TInt102304R = reader.Item("TInt102304R")
                            End If
                            If IsDBNull(reader.Item("TDivL8")) = False Then
                                TDivL8 = reader.Item("TDivL8")
                                TDivL8R = reader.Item("TDivL8R")
                            End If
                            If IsDBNull(reader.Item("TDPlanPe")) = False Then
                                TDPlanPen = reader.Item("TDPlanPe")
                                TDPlanPenR = reader.Item("TDPlanPeR")
                            End If
                            If IsDBNull(reader.Item("TRemEqDep")) = False Then
                                TRemEqDep = reader.Item("TRemEqDep")
                                TRemEqDepR = reader.Item("TRemEqDepR")
                            End If

                            ' The additional-payment and TDF totals have no withholding column and
                            ' are read on their own.
                            If IsDBNull(reader.Item("TPagoAdic1")) = False Then
                                TPagoAdic1 = reader.Item("TPagoAdic1")
                            End If
                            If IsDBNull(reader.Item("TPagoAdic2")) = False Then
                                TPagoAdic2 = reader.Item("TPagoAdic2")
                            End If
                            If IsDBNull(reader.Item("TPagoAdic3")) = False Then
                                TPagoAdic3 = reader.Item("TPagoAdic3")
                            End If
                            If IsDBNull(reader.Item("TPagoAdic4")) = False Then
                                TPagoAdic4 = reader.Item("TPagoAdic4")
                            End If
                            If IsDBNull(reader.Item("TDF1")) = False Then
                                TDF1 = reader.Item("TDF1")
                            End If
                            If IsDBNull(reader.Item("TDF2")) = False Then
                                TDF2 = reader.Item("TDF2")
                            End If
                            If IsDBNull(reader.Item("TDF3")) = False Then
                                TDF3 = reader.Item("TDF3")
                            End If
                            If IsDBNull(reader.Item("TDF4")) = False Then
                                TDF4 = reader.Item("TDF4")
                            End If
                            If IsDBNull(reader.Item("TDiv102325")) = False Then
                                TDiv102325 = reader.Item("TDiv102325")
                                TDiv102325R = reader.Item("TDiv102325R")
                            End If
                            If IsDBNull(reader.Item("TDiv106211")) = False Then
                                TDiv106211 = reader.Item("TDiv106211")
                                TDiv106211R = reader.Item("TDiv106211R")
                            End If
                            If IsDBNull(reader.Item("TDiv106208")) = False Then
                                TDiv106208 = reader.Item("TDiv106208")
                                TDiv106208R = reader.Item("TDiv106208R")
                            End If

                            'nuevo
                            If IsDBNull(reader.Item("TPrimaSeg")) = False Then
                                ' From here on, each column is checked on its own, and the R
                                ' columns further down are read even when their amount column is
                                ' null.
                                TPrimaSeg = reader.Item("TPrimaSeg")
                            End If
                            If IsDBNull(reader.Item("TTelecomu")) = False Then
                                TTelecomu = reader.Item("TTelecomu")
                            End If

                            If IsDBNull(reader.Item("TAnuncios")) = False Then
                                TAnuncios = reader.Item("TAnuncios")
                            End If

                            ' These lookups spell the names with a lowercase t while the aliases
                            ' start with T. MySqlConnector resolves column names without regard to
                            ' case, so they still find the aliased columns.
                            If IsDBNull(reader.Item("tEnergiaEle")) = False Then
                                TEnergiaEle = reader.Item("tEnergiaEle")
                            End If

                            If IsDBNull(reader.Item("tAguaAlcant")) = False Then
                                TAguaAlcant = reader.Item("tAguaAlcant")
                            End If

                            If IsDBNull(reader.Item("tCuotasCole")) = False Then
                                TCuotasCole = reader.Item("tCuotasCole")
                            End If

                            If IsDBNull(reader.Item("tEducProfOf")) = False Then
                                TEducProfOf = reader.Item("tEducProfOf")
                            End If

                            If IsDBNull(reader.Item("tMantAsocCo")) = False Then
                                TMantAsocCo = reader.Item("tMantAsocCo")
                            End If

                            If IsDBNull(reader.Item("tDivLey1417")) = False Then
                                TDivLey1417 = reader.Item("tDivLey1417")
                            End If

                            If IsDBNull(reader.Item("tDiviSuj15p")) = False Then
                                TDiviSuj15p = reader.Item("tDiviSuj15p")
                            End If

                            If IsDBNull(reader.Item("tContrIndep")) = False Then
                                TContrIndep = reader.Item("tContrIndep")
                            End If

                            If IsDBNull(reader.Item("tDivPrefe6B")) = False Then
                                TDivPrefe6B = reader.Item("tDivPrefe6B")
                            End If
                            If IsDBNull(reader.Item("tDivPrefe6C")) = False Then
                                TDivPrefe6C = reader.Item("tDivPrefe6C")
                            End If

                            If IsDBNull(reader.Item("tNoSujaReta")) = False Then
                                TNoSujaReta = reader.Item("tNoSujaReta")
                            End If
                            If IsDBNull(reader.Item("tNoSujaRetb")) = False Then
                                TNoSujaRetb = reader.Item("tNoSujaRetb")
                            End If

                            ' These withholding totals are gated by their own null check,
                            ' separately from the matching amount columns read above.
                            If IsDBNull(reader.Item("tDivLey1417R")) = False Then
                                TDivLey1417R = reader.Item("tDivLey1417R")
                            End If

                            If IsDBNull(reader.Item("tDiviSuj15pR")) = False Then
                                TDiviSuj15pR = reader.Item("tDiviSuj15pR")
                            End If

                            If IsDBNull(reader.Item("tContrIndepR")) = False Then
                                TContrIndepR = reader.Item("tContrIndepR")
                            End If

                            If IsDBNull(reader.Item("tDivPrefe6BR")) = False Then
                                TDivPrefe6BR = reader.Item("tDivPrefe6BR")
                            End If
                            If IsDBNull(reader.Item("tDivPrefe6CR")) = False Then
                                TDivPrefe6CR = reader.Item("tDivPrefe6CR")
                            End If

                            If IsDBNull(reader.Item("tOtrosInter")) = False Then
                                TOtrosInter = reader.Item("tOtrosInter")
                            End If

                            If IsDBNull(reader.Item("tHerramient")) = False Then
                                THerramient = reader.Item("tHerramient")
                            End If
                        End If
                        ' Closed before ShowPagos runs, so no reader is left open on the
                        ' connection when the display code starts.
                        reader.Close()
                    End Using

                    ' Called only after every total has been read from this query and the reader
                    ' has been closed.
                    ShowPagos()

                Catch
                    ' A failure in the totals query, in the reads or in ShowPagos ends here.
                    ' Values assigned before the failure remain in their variables.
                    MsgId = "ResetTableTot"
                    ErrMsgDialog.ShowDialog()
                End Try
            End If
        End Using
    End Sub


End Class
