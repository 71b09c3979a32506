Imports System.Data.SqlServerCe
Imports MySqlConnector
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports System.Net.Http
Imports System.Text.Json
Imports Newtonsoft.Json

Imports System.Linq
Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds up to four group columns per call for the report. For each nonblank entry of
    ''' DepListForRep from index ic on, it counts distinct codigo values in pagos for the date
    ''' range, sums the totales columns whose tTipo equals the group, and writes gross, additional,
    ''' deducted, net and withheld figures into the next column of ug1. Both queries share one
    ''' connection, and the form-level reader is closed after each one so the next command can run.
    ''' Progress is kept in shared state: valor12 names the current column, i3 counts columns
    ''' filled, and ic is reassigned before an early return. The arrow display and
    ''' ProcesarTotPorDepPryCat are reached only when the loop runs out of groups.
    ''' </summary>
    Private Sub ProcessPorDepPryCatNow()


        ' reader is a form-level field that both queries below reuse. Nothing else in this method
        ' closes a reader left open by an earlier call, for example one that stopped on an
        ' exception between ExecuteReader and Close, so it is closed first.
        If reader IsNot Nothing Then
            If Not reader.IsClosed Then reader.Close()
        End If
        Dim conStr As String = Database.GetMariaConString()

        ' Both queries run on this one connection. A MySQL connection carries only one open reader
        ' at a time, so each reader must be closed before the next ExecuteReader. The Using block
        ' disposes the connection on every exit, including the early Return when four columns are
        ' filled.
        Using VarMariaDBCon As New MySqlConnection(conStr)
            VarMariaDBCon.Open()


            ' Runs once per call, before any group is handled, not once per group.
            ClearForNextOrPrevDep()

            With ug1
                ' The loop starts at ic, not zero, so a call picks up from the index held in ic.
                ' If ic is past the last index the body never runs and control goes straight to
                ' the checks after the Using block.
                For i = ic To DepListForRep.Count - 1
                    Variables.b = DepListForRep(i)
                    ' Blank entries are skipped before any state changes, so they advance neither
                    ' valor12, i3, i4 nor the progress bar, and they take no column.
                    If Variables.b = "" Then Continue For

                    ' i9 grows by two for every nonblank group, before FillHeaderRowPorDep runs,
                    ' and is not reset in this method.
                    Variables.i9 += 2
                    ' For each nonblank group, FillHeaderRowPorDep, ClearTotales and
                    ' ClearRetencion all run before either query, so anything they reset is reset
                    ' before this group's sums are read in.
                    FillHeaderRowPorDep()
                    Variables.ClearTotales()
                    Variables.ClearRetencion()

                    ' valor6 carries the group value into both queries: as @valor to filter pagos
                    ' on the selected grouping column, and as @tipo to filter totales.
                    Variables.valor6 = DepListForRep(i)

                    ' Count
                    sql = "SELECT COUNT(*) AS Cnt FROM (SELECT DISTINCT codigo FROM pagos WHERE pFechaSer>=@fechaDesde AND pFechaSer<@fechaHasta"
                    ' The inner SELECT DISTINCT drops repeated codigo values, so a supplier with
                    ' many payments counts once. Dates are half-open: from valor8 inclusive to
                    ' valor9 exclusive. One of rbD2, rbD3 or rbD4 must be checked, because the
                    ' chosen line both adds the grouping filter and closes the derived table with
                    ' the alias x that MySQL requires for it.
                    If rbD2.Checked = True Then sql = sql & " AND pDepartamento =@valor) x"
                    If rbD3.Checked = True Then sql = sql & " AND pProyecto =@valor) x"
                    If rbD4.Checked = True Then sql = sql & " AND pCategoria =@valor) x"

                    Using VarConsulta As New MySqlCommand(sql, VarMariaDBCon)
                        ' The dates and the group text go in as parameter values, never as part of
                        ' the count SQL text.
                        VarConsulta.Parameters.AddWithValue("@fechaDesde", Variables.valor8)
                        VarConsulta.Parameters.AddWithValue("@fechaHasta", Variables.valor9)
                        VarConsulta.Parameters.AddWithValue("@valor", Variables.valor6)
                        reader = VarConsulta.ExecuteReader
                        ' COUNT over a derived table always returns exactly one row, even when no
                        ' payment matches. temp is therefore set on every pass, to 0 for an empty
                        ' group, rather than keeping the previous group's count.
                        If reader.Read Then
                            Variables.temp = reader("Cnt")
                        End If
                        ' Must close before the totales command runs on the same connection.
                        reader.Close()
                    End Using

                    ' SUM table 1 (totales)
                    Variables.valcal = 0
                    ' totales is keyed by a numeric year-month, so the range is rebuilt from the
                    ' date strings. Characters 1–4 and 5–6 of valor8 form the start, which
                    ' requires valor8 to begin with a four-digit year followed directly by a
                    ' two-digit month. A valor8 beginning 202403 gives valor1 202403.
                    Variables.valor1 = Mid(Variables.valor8, 1, 4) & Mid(Variables.valor8, 5, 2)
                    ' The upper bound is the month after valor9's month, so the strict < in the
                    ' query still takes that last month in full. Val turns the month text into a
                    ' number: 06 gives 6, so val1 is 7. For December val1 is 13, and tAnoMes <
                    ' YYYY13 still admits YYYY12 because the comparison is numeric.
                    Dim val1 As Integer = Val(Mid(Variables.valor9, 5, 2)) + 1

                    ' Str puts a leading space before a positive number, and Trim drops it. The
                    ' prefixed 0 keeps the month at two digits, so 7 becomes 07 and the bound
                    ' reads 202407, not 20247.
                    If val1 < 10 Then
                        Variables.c = "0" & Trim(Str(val1))
                    Else
                        Variables.c = val1.ToString
                    End If

                    ' The year comes from valor9 unchanged, and only the month is replaced. A
                    ' valor9 starting 202406 gives valor2 202407.
                    Variables.valor2 = Mid(Variables.valor9, 1, 4) & Variables.c

                    ' The range bounds are joined into the text through Val, so only their numeric
                    ' value reaches MySQL, while the group goes through @tipo. Each category with
                    ' a withheld twin is summed twice: the plain column for the amount and its R
                    ' column for the withholding. Some categories have no R column and are filled
                    ' with fixed zeros later. With no GROUP BY this returns a single row, whose
                    ' sums read 0 when no row matches.
                    sql = "SELECT " &
                          "IFNULL(SUM(tServPres),0) As TSPrest, IFNULL(SUM(tSPreCorp),0) AS TSPrestC, IFNULL(SUM(tComision),0) AS TComision, IFNULL(SUM(tRenta),0) AS TRenta, IFNULL(SUM(tDividendos),0) AS TDivi, IFNULL(SUM(TDistrSoc),0) AS TDistSoci, IFNULL(SUM(tOtrosPagos),0) AS TOtrPag, IFNULL(SUM(tRedBruto),0) AS TRedBruto, IFNULL(SUM(tPagosIndem),0) AS TPagInd, IFNULL(SUM(TVentProp),0) AS TVenProp, IFNULL(SUM(tRegalias),0) AS TRegal, IFNULL(SUM(tSalarJorn),0) AS TSalJor, IFNULL(SUM(tEspectaculos),0) AS TEspec, IFNULL(SUM(tRegalias135),0) AS TRegal135, IFNULL(SUM(tInt102305),0) AS TInt102305, IFNULL(SUM(tInt102304),0) AS TInt102304, IFNULL(SUM(tDivFoLey8),0) AS TDivL8, IFNULL(SUM(tDPlanPen),0) AS TDPlanPe, IFNULL(SUM(tRemEqDep),0) AS TRemEqDep, IFNULL(SUM(tPrimaSeg),0) AS TPrimaSeg, IFNULL(SUM(tTelecomu),0) AS TTelecomu, IFNULL(SUM(TAnuncios),0) AS TAnuncios, " &
                          "IFNULL(SUM(tServPresR),0) As TSPrestR, IFNULL(SUM(tSPreCorpR),0) AS TSPrestCR, IFNULL(SUM(tComisionR),0) AS TComisionR, IFNULL(SUM(tRentaR),0) AS TRentaR, IFNULL(SUM(tDividendosR),0) AS TDiviR, IFNULL(SUM(TDistrSocR),0) AS TDistSociR, IFNULL(SUM(tOtrosPagosR),0) AS TOtrPagR, IFNULL(SUM(tRedBrutoR),0) AS TRedBrutoR, IFNULL(SUM(tPagosIndemR),0) AS TPagIndR, IFNULL(SUM(TVentPropR),0) AS TVenPropR, IFNULL(SUM(tRegaliasR),0) AS TRegalR, IFNULL(SUM(tSalarJornR),0) AS TSalJorR, IFNULL(SUM(tEspectaculosR),0) AS TEspecR, IFNULL(SUM(tRegalias135R),0) AS TRegal135R, IFNULL(SUM(tInt102305R),0) AS TInt102305R, IFNULL(SUM(tInt102304R),0) AS TInt102304R, IFNULL(SUM(tDivFoLey8R),0) AS TDivL8R, IFNULL(SUM(tDPlanPenR),0) AS TDPlanPeR, IFNULL(SUM(tRemEqDepR),0) AS TRemEqDepR, " &
                          "IFNULL(SUM(tTotPagAd1),0) AS TPagoAdic1, IFNULL(SUM(tTotPagAd2),0) AS TPagoAdic2, IFNULL(SUM(tTotPagAd3),0) AS TPagoAdic3, IFNULL(SUM(tTotPagAd4),0) AS TPagoAdic4, IFNULL(SUM(tTotDFija1),0) AS TDF1, IFNULL(SUM(tTotDFija2),0) AS TDF2, IFNULL(SUM(tTotDFija3),0) AS TDF3, IFNULL(SUM(tTotDFija4),0) AS TDF4, " &
                          "IFNULL(SUM(TDiv102325),0) AS TDiv102325, IFNULL(SUM(TDiv106211),0) AS TDiv106211, IFNULL(SUM(TDiv106208),0) AS TDiv106208, IFNULL(SUM(TDiv102325R),0) AS TDiv102325R, IFNULL(SUM(TDiv106211R),0) AS TDiv106211R, IFNULL(SUM(TDiv106208R),0) AS TDiv106208R, " &
                          "IFNULL(SUM(tEnergiaEle),0) AS TEnergiaEle, IFNULL(SUM(tAguaAlcant),0) AS TAguaAlcant, IFNULL(SUM(tCuotasCole),0) AS TCuotasCole, IFNULL(SUM(tEducProfOf),0) AS TEducProfOf, IFNULL(SUM(tMantAsocCo),0) AS TMantAsocCo, IFNULL(SUM(tDivPrefe6B),0) AS TDivPrefe6B, IFNULL(SUM(tDivPrefe6C),0) AS TDivPrefe6C, IFNULL(SUM(tDivLey1417),0) AS TDivLey1417, IFNULL(SUM(tDiviSuj15p),0) AS TDiviSuj15p, IFNULL(SUM(tContrIndep),0) AS TContrIndep, IFNULL(SUM(tNoSujaReta),0) AS TNoSujaReta, IFNULL(SUM(tNoSujaRetb),0) AS TNoSujaRetb, " &
                          "IFNULL(SUM(tDiviSuj15pR),0) AS TDiviSuj15pR, IFNULL(SUM(tDivPrefe6BR),0) AS TDivPrefe6BR, IFNULL(SUM(tDivLey1417R),0) AS TDivLey1417R, IFNULL(SUM(tContrIndepR),0) AS TContrIndepR, IFNULL(SUM(tDivPrefe6CR),0) AS TDivPrefe6CR, IFNULL(SUM(tOtrosInter),0) AS TOtrosInter, IFNULL(SUM(tHerramient),0) AS THerramient" &
                          " FROM totales WHERE tTipo=@tipo AND tAnoMes >=" & Val(Variables.valor1) & " AND tAnoMes< " & Val(Variables.valor2)

                    ' @tipo is matched against tTipo whatever radio button is checked. The count
                    ' query, by contrast, switches between three grouping columns.
                    Using VarConsulta As New MySqlCommand(sql, VarMariaDBCon)
                        VarConsulta.Parameters.AddWithValue("@tipo", Variables.valor6)
                        reader = VarConsulta.ExecuteReader
                        ' Each alias is copied into a Variables field by name. A few aliases
                        ' differ from their fields, such as TDivi into TDiv and TDPlanPe into
                        ' TDPlanPen. An alias renamed in the SQL above must be renamed here too.
                        If reader.Read Then
                            Variables.TSPrest = Val(reader.Item("TSPrest"))
                            Variables.TSPrestR = Val(reader.Item("TSPrestR"))
                            Variables.TSPrestC = Val(reader.Item("TSPrestC"))
                            Variables.TSPrestCR = Val(reader.Item("TSPrestCR"))
                            Variables.TComision = Val(reader.Item("TComision"))
                            Variables.TComisionR = Val(reader.Item("TComisionR"))
                            Variables.TRenta = Val(reader.Item("TRenta"))
                            Variables.TRentaR = Val(reader.Item("TRentaR"))
                            Variables.TDiv = Val(reader.Item("TDivi"))
                            Variables.TDivR = Val(reader.Item("TDiviR"))
                            Variables.TDistSoci = Val(reader.Item("TDistSoci"))
                            Variables.TDistSociR = Val(reader.Item("TDistSociR"))
                            Variables.TOtrPag = Val(reader.Item("TOtrPag"))
                            Variables.TOtrPagR = Val(reader.Item("TOtrPagR"))
                            Variables.TRedBruto = Val(reader.Item("TRedBruto"))
                            Variables.TRedBrutoR = Val(reader.Item("TRedBrutoR"))
                            Variables.TPagInd = Val(reader.Item("TPagInd"))
                            Variables.TPagIndR = Val(reader.Item("TPagIndR"))
                            Variables.TVenProp = Val(reader.Item("TVenProp"))
                            Variables.TVenPropR = Val(reader.Item("TVenPropR"))
                            Variables.TRegal = Val(reader.Item("TRegal"))
                            Variables.TRegalR = Val(reader.Item("TRegalR"))
                            Variables.TSalJor = Val(reader.Item("TSalJor"))
                            Variables.TSalJorR = Val(reader.Item("TSalJorR"))
                            Variables.TEspec = Val(reader.Item("TEspec"))
                            Variables.TEspecR = Val(reader.Item("TEspecR"))
                            Variables.TRegal135 = Val(reader.Item("TRegal135"))
                            Variables.TRegal135R = Val(reader.Item("TRegal135R"))
                            Variables.TInt102305 = Val(reader.Item("TInt102305"))
                            Variables.TInt102305R = Val(reader.Item("TInt102305R"))
                            Variables.TInt102304 = Val(reader.Item("TInt102304"))
                            Variables.TInt102304R = Val(reader.Item("TInt102304R"))
                            Variables.TDivL8 = Val(reader.Item("TDivL8"))
                            Variables.TDivL8R = Val(reader.Item("TDivL8R"))
                            Variables.TDPlanPen = Val(reader.Item("TDPlanPe"))
                            Variables.TDPlanPenR = Val(reader.Item("TDPlanPeR"))
                            Variables.TRemEqDep = Val(reader.Item("TRemEqDep"))
                            Variables.TRemEqDepR = Val(reader.Item("TRemEqDepR"))
                            Variables.TPagoAdic1 = Val(reader.Item("TPagoAdic1"))
                            Variables.TPagoAdic2 = Val(reader.Item("TPagoAdic2"))
                            Variables.TPagoAdic3 = Val(reader.Item("TPagoAdic3"))
                            Variables.TPagoAdic4 = Val(reader.Item("TPagoAdic4"))
                            Variables.TDF1 = Val(reader.Item("TDF1"))
                            Variables.TDF2 = Val(reader.Item("TDF2"))
                            Variables.TDF3 = Val(reader.Item("TDF3"))
                            Variables.TDF4 = Val(reader.Item("TDF4"))
                            Variables.TDiv102325 = Val(reader.Item("TDiv102325"))
                            Variables.TDiv102325R = Val(reader.Item("TDiv102325R"))
                            Variables.TDiv106211 = Val(reader.Item("TDiv106211"))
                            Variables.TDiv106211R = Val(reader.Item("TDiv106211R"))
                            Variables.TDiv106208 = Val(reader.Item("TDiv106208"))
                            Variables.TDiv106208R = Val(reader.Item("TDiv106208R"))
                            Variables.TPrimaSeg = Val(reader.Item("TPrimaSeg"))
                            Variables.TTelecomu = Val(reader.Item("TTelecomu"))
                            Variables.TAnuncios = Val(reader.Item("TAnuncios"))
                            Variables.TEnergiaEle = Val(reader.Item("tEnergiaEle"))
                            Variables.TAguaAlcant = Val(reader.Item("tAguaAlcant"))
                            Variables.TCuotasCole = Val(reader.Item("tCuotasCole"))
                            Variables.TEducProfOf = Val(reader.Item("tEducProfOf"))
                            Variables.TMantAsocCo = Val(reader.Item("tMantAsocCo"))
                            Variables.TDivLey1417 = Val(reader.Item("tDivLey1417"))
                            Variables.TDiviSuj15p = Val(reader.Item("tDiviSuj15p"))
                            Variables.TContrIndep = Val(reader.Item("tContrIndep"))
                            Variables.TDivPrefe6B = Val(reader.Item("tDivPrefe6B"))
                            Variables.TDivPrefe6C = Val(reader.Item("tDivPrefe6C"))
                            Variables.TNoSujaReta = Val(reader.Item("tNoSujaReta"))
                            Variables.TNoSujaRetb = Val(reader.Item("tNoSujaRetb"))
                            Variables.TOtrosInter = Val(reader.Item("tOtrosInter"))
                            Variables.THerramient = Val(reader.Item("tHerramient"))
                            Variables.TDivLey1417R = Val(reader.Item("tDivLey1417R"))
                            Variables.TDiviSuj15pR = Val(reader.Item("tDiviSuj15pR"))
                            Variables.TContrIndepR = Val(reader.Item("tContrIndepR"))
                            Variables.TDivPrefe6BR = Val(reader.Item("tDivPrefe6BR"))
                            Variables.TDivPrefe6CR = Val(reader.Item("tDivPrefe6CR"))
                        End If
                        ' Closed before the grid writes, so no reader is open on the connection
                        ' when the next group's count runs.
                        reader.Close()
                    End Using


                    ' valcal is the group's gross total, the sum of the category amounts. It feeds
                    ' both the running TotV1 and row 40 of the group's column.
                    Variables.valcal = Variables.TSPrest + Variables.TSPrestC + Variables.TComision + Variables.TRenta + Variables.TDiv + Variables.TDistSoci + Variables.TOtrPag + Variables.TRedBruto + Variables.TPagInd + Variables.TVenProp + Variables.TRegal + Variables.TSalJor + Variables.TEspec + Variables.TRegal135 + Variables.TInt102305 + Variables.TInt102304 + Variables.TDivL8 + Variables.TDPlanPen + Variables.TRemEqDep + Variables.TDiv102325 + Variables.TDiv106211 + Variables.TDiv106208 + Variables.TPrimaSeg + Variables.TTelecomu + Variables.TAnuncios + Variables.TEnergiaEle + Variables.TAguaAlcant + Variables.TCuotasCole + Variables.TEducProfOf + Variables.TMantAsocCo + Variables.TDivPrefe6B + Variables.TDivPrefe6C + Variables.TDivLey1417 + Variables.TDiviSuj15p + Variables.TContrIndep + Variables.TNoSujaReta + Variables.TNoSujaRetb + Variables.TOtrosInter + Variables.THerramient
                    ' TotV1 has to take valcal here, before valcal is reused for the deduction
                    ' total further down. Moved after that reuse, it would add deductions instead.
                    ' This method only ever adds to TotV1, so it builds up across groups and
                    ' calls.
                    Variables.TotV1 = Variables.TotV1 + Variables.valcal
                    ' valCal1 adds up the withheld R amounts. It is written only to row 40 of the
                    ' withholding column chosen by year.
                    Variables.valCal1 = Variables.TSPrestR + Variables.TSPrestCR + Variables.TComisionR + Variables.TRentaR + Variables.TDivR + Variables.TDistSociR + Variables.TOtrPagR + Variables.TRedBrutoR + Variables.TPagIndR + Variables.TVenPropR + Variables.TRegalR + Variables.TSalJorR + Variables.TEspecR + Variables.TRegal135R + Variables.TInt102305R + Variables.TInt102304R + Variables.TDivL8R + Variables.TDPlanPenR + Variables.TRemEqDepR + Variables.TDiviSuj15pR + Variables.TDivPrefe6BR + Variables.TDivLey1417R + Variables.TContrIndepR + Variables.TDivPrefe6CR

                    ' valor12 names the target column and moves one step per nonblank group. The
                    ' checks run from C back to 1 so each value moves only once: testing 1 first
                    ' would carry 1 to A, then A to B, and so on to D in a single pass. Starting
                    ' from 1, four groups fill A, B, C and D. D has no rule and stays D.
                    If Variables.valor12 = "C" Then
                        Variables.valor12 = "D"
                    End If
                    If Variables.valor12 = "B" Then
                        Variables.valor12 = "C"
                    End If
                    If Variables.valor12 = "A" Then
                        Variables.valor12 = "B"
                    End If
                    If Variables.valor12 = "1" Then
                        Variables.valor12 = "A"
                    End If


                    ' Row 0 holds the distinct supplier count, and rows 1 to 39 hold one category
                    ' each. ug1 must already have at least 53 rows and a column named by valor12.
                    ' FormatNumber returns text with two decimals and, through TriState.True, a
                    ' leading zero, so 0.5 becomes 0.50.
                    ug1.Rows(0).Cells(Variables.valor12).Value = Variables.temp
                    ug1.Rows(1).Cells(Variables.valor12).Value = FormatNumber(Variables.TSPrest, 2, TriState.True)
                    ug1.Rows(2).Cells(Variables.valor12).Value = FormatNumber(Variables.TSPrestC, 2, TriState.True)
                    ug1.Rows(3).Cells(Variables.valor12).Value = FormatNumber(Variables.TComision, 2, TriState.True)
                    ug1.Rows(4).Cells(Variables.valor12).Value = FormatNumber(Variables.TRenta, 2, TriState.True)
                    ug1.Rows(5).Cells(Variables.valor12).Value = FormatNumber(Variables.TDiv, 2, TriState.True)
                    ug1.Rows(6).Cells(Variables.valor12).Value = FormatNumber(Variables.TDistSoci, 2, TriState.True)
                    ug1.Rows(7).Cells(Variables.valor12).Value = FormatNumber(Variables.TOtrPag, 2, TriState.True)
                    ug1.Rows(8).Cells(Variables.valor12).Value = FormatNumber(Variables.TRedBruto, 2, TriState.True)
                    ug1.Rows(9).Cells(Variables.valor12).Value = FormatNumber(Variables.TPagInd, 2, TriState.True)
                    ug1.Rows(10).Cells(Variables.valor12).Value = FormatNumber(Variables.TVenProp, 2, TriState.True)
                    ug1.Rows(11).Cells(Variables.valor12).Value = FormatNumber(Variables.TRegal, 2, TriState.True)
                    ug1.Rows(12).Cells(Variables.valor12).Value = FormatNumber(Variables.TSalJor, 2, TriState.True)
                    ug1.Rows(13).Cells(Variables.valor12).Value = FormatNumber(Variables.TEspec, 2, TriState.True)
                    ug1.Rows(14).Cells(Variables.valor12).Value = FormatNumber(Variables.TRegal135, 2, TriState.True)
                    ug1.Rows(15).Cells(Variables.valor12).Value = FormatNumber(Variables.TInt102305, 2, TriState.True)
                    ug1.Rows(16).Cells(Variables.valor12).Value = FormatNumber(Variables.TInt102304, 2, TriState.True)
                    ug1.Rows(17).Cells(Variables.valor12).Value = FormatNumber(Variables.TDivL8, 2, TriState.True)
                    ug1.Rows(18).Cells(Variables.valor12).Value = FormatNumber(Variables.TDPlanPen, 2, TriState.True)
                    ug1.Rows(19).Cells(Variables.valor12).Value = FormatNumber(Variables.TRemEqDep, 2, TriState.True)
                    ' Rows 20 to 22 show three dividend sums, which valcal also adds into the
                    ' gross total in row 40.
                    ug1.Rows(20).Cells(Variables.valor12).Value = FormatNumber(Variables.TDiv102325, 2, TriState.True)
                    ug1.Rows(21).Cells(Variables.valor12).Value = FormatNumber(Variables.TDiv106211, 2, TriState.True)
                    ug1.Rows(22).Cells(Variables.valor12).Value = FormatNumber(Variables.TDiv106208, 2, TriState.True)
                    ug1.Rows(23).Cells(Variables.valor12).Value = FormatNumber(Variables.TPrimaSeg, 2, TriState.True)
                    ug1.Rows(24).Cells(Variables.valor12).Value = FormatNumber(Variables.TTelecomu, 2, TriState.True)
                    ug1.Rows(25).Cells(Variables.valor12).Value = FormatNumber(Variables.TAnuncios, 2, TriState.True)
                    ug1.Rows(26).Cells(Variables.valor12).Value = FormatNumber(Variables.TEnergiaEle, 2, TriState.True)
                    ug1.Rows(27).Cells(Variables.valor12).Value = FormatNumber(Variables.TAguaAlcant, 2, TriState.True)
                    ug1.Rows(28).Cells(Variables.valor12).Value = FormatNumber(Variables.TCuotasCole, 2, TriState.True)
                    ug1.Rows(29).Cells(Variables.valor12).Value = FormatNumber(Variables.TEducProfOf, 2, TriState.True)
                    ug1.Rows(30).Cells(Variables.valor12).Value = FormatNumber(Variables.TMantAsocCo, 2, TriState.True)
                    ug1.Rows(31).Cells(Variables.valor12).Value = FormatNumber(Variables.TDivLey1417, 2, TriState.True)
                    ug1.Rows(32).Cells(Variables.valor12).Value = FormatNumber(Variables.TDiviSuj15p, 2, TriState.True)
                    ug1.Rows(33).Cells(Variables.valor12).Value = FormatNumber(Variables.TContrIndep, 2, TriState.True)
                    ug1.Rows(34).Cells(Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6B, 2, TriState.True)
                    ug1.Rows(35).Cells(Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6C, 2, TriState.True)
                    ug1.Rows(36).Cells(Variables.valor12).Value = FormatNumber(Variables.TNoSujaReta, 2, TriState.True)
                    ug1.Rows(37).Cells(Variables.valor12).Value = FormatNumber(Variables.TNoSujaRetb, 2, TriState.True)
                    ug1.Rows(38).Cells(Variables.valor12).Value = FormatNumber(Variables.TOtrosInter, 2, TriState.True)
                    ug1.Rows(39).Cells(Variables.valor12).Value = FormatNumber(Variables.THerramient, 2, TriState.True)
                    ' Row 40 is the gross total. Row 45 is the sum of the four additional
                    ' payments, and row 46 adds those to the gross.
                    ug1.Rows(40).Cells(Variables.valor12).Value = FormatNumber(Variables.valcal, 2, TriState.True)
                    ug1.Rows(41).Cells(Variables.valor12).Value = FormatNumber(Variables.TPagoAdic1, 2, TriState.True)
                    ug1.Rows(42).Cells(Variables.valor12).Value = FormatNumber(Variables.TPagoAdic2, 2, TriState.True)
                    ug1.Rows(43).Cells(Variables.valor12).Value = FormatNumber(Variables.TPagoAdic3, 2, TriState.True)
                    ug1.Rows(44).Cells(Variables.valor12).Value = FormatNumber(Variables.TPagoAdic4, 2, TriState.True)
                    ' With a gross of 1,000.00 and additional payments of 50 + 50 + 0 + 100 =
                    ' 200.00, row 45 shows 200.00 and row 46 shows 1,200.00.
                    Variables.valCal5 = Variables.TPagoAdic1 + Variables.TPagoAdic2 + Variables.TPagoAdic3 + Variables.TPagoAdic4
                    ug1.Rows(45).Cells(Variables.valor12).Value = FormatNumber(Variables.valCal5, 2, TriState.True)
                    Variables.valCal7 = Variables.valcal + Variables.valCal5
                    ug1.Rows(46).Cells(Variables.valor12).Value = FormatNumber(Variables.valCal7, 2, TriState.True)
                    ug1.Rows(47).Cells(Variables.valor12).Value = FormatNumber(Variables.TDF1, 2, TriState.True)
                    ug1.Rows(48).Cells(Variables.valor12).Value = FormatNumber(Variables.TDF2, 2, TriState.True)
                    ug1.Rows(49).Cells(Variables.valor12).Value = FormatNumber(Variables.TDF3, 2, TriState.True)
                    ug1.Rows(50).Cells(Variables.valor12).Value = FormatNumber(Variables.TDF4, 2, TriState.True)
                    ' valcal is reused for the deduction total. This works only because TotV1 and
                    ' row 40 have already taken the gross value.
                    Variables.valcal = Variables.TDF1 + Variables.TDF2 + Variables.TDF3 + Variables.TDF4
                    ug1.Rows(51).Cells(Variables.valor12).Value = FormatNumber(Variables.valcal, 2, TriState.True)
                    ' Row 52 is gross plus additional minus deductions. With 1,200.00 in row 46
                    ' and deductions of 150.00, the net is 1,050.00.
                    Variables.valCal7 = Variables.valCal7 - Variables.valcal
                    ug1.Rows(52).Cells(Variables.valor12).Value = FormatNumber(Variables.valCal7, 2, TriState.True)

                    ' Withholding goes to a column named after the group column, such as 10% de A.
                    ' The two year tests exclude each other and together cover every integer year,
                    ' so exactly one column set is written. ug1 must have the matching named
                    ' columns for the year in use.
                    If Variables.AnoInUse >= 2019 Then
                        ' Row 0 is left blank because the supplier count carries no withholding.
                        ug1.Rows(0).Cells("10% de " & Variables.valor12).Value = ""
                        ug1.Rows(1).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TSPrestR, 2, TriState.True)
                        ug1.Rows(2).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TSPrestCR, 2, TriState.True)
                        ug1.Rows(3).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TComisionR, 2, TriState.True)
                        ug1.Rows(4).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TRentaR, 2, TriState.True)
                        ug1.Rows(5).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDivR, 2, TriState.True)
                        ug1.Rows(6).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDistSociR, 2, TriState.True)
                        ug1.Rows(7).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TOtrPagR, 2, TriState.True)
                        ug1.Rows(8).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TRedBrutoR, 2, TriState.True)
                        ug1.Rows(9).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TPagIndR, 2, TriState.True)
                        ug1.Rows(10).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TVenPropR, 2, TriState.True)
                        ug1.Rows(11).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TRegalR, 2, TriState.True)
                        ug1.Rows(12).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TSalJorR, 2, TriState.True)
                        ug1.Rows(13).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TEspecR, 2, TriState.True)
                        ug1.Rows(14).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TRegal135R, 2, TriState.True)
                        ug1.Rows(15).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TInt102305R, 2, TriState.True)
                        ug1.Rows(16).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TInt102304R, 2, TriState.True)
                        ug1.Rows(17).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDivL8R, 2, TriState.True)
                        ug1.Rows(18).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDPlanPenR, 2, TriState.True)
                        ug1.Rows(19).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TRemEqDepR, 2, TriState.True)
                        ug1.Rows(20).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv102325R, 2, TriState.True)
                        ug1.Rows(21).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv106211R, 2, TriState.True)
                        ug1.Rows(22).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv106208R, 2, TriState.True)
                        ' Categories with no R sum in the query get a fixed 0.00 in the
                        ' withholding column.
                        ug1.Rows(23).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(24).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(25).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(28).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(29).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(30).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(31).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDivLey1417R, 2, TriState.True)
                        ug1.Rows(32).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDiviSuj15pR, 2, TriState.True)
                        ug1.Rows(33).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TContrIndepR, 2, TriState.True)
                        ug1.Rows(34).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6BR, 2, TriState.True)
                        ug1.Rows(35).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6CR, 2, TriState.True)
                        ug1.Rows(36).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(37).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(38).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(39).Cells("10% de " & Variables.valor12).Value = "0.00"
                        ' Row 40 takes valCal1. Rows 41 to 52 are never written in the withholding
                        ' column.
                        ug1.Rows(40).Cells("10% de " & Variables.valor12).Value = FormatNumber(Variables.valCal1, 2, TriState.True)
                    End If

                    ' Same layout as the branch above, written to the 7% de column instead. The
                    ' values come from the same R sums, so the percentage appears only in the
                    ' column name and is never applied here.
                    If Variables.AnoInUse <= 2018 Then
                        ug1.Rows(0).Cells("7% de " & Variables.valor12).Value = ""
                        ug1.Rows(1).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TSPrestR, 2, TriState.True)
                        ug1.Rows(2).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TSPrestCR, 2, TriState.True)
                        ug1.Rows(3).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TComisionR, 2, TriState.True)
                        ug1.Rows(4).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TRentaR, 2, TriState.True)
                        ug1.Rows(5).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDivR, 2, TriState.True)
                        ug1.Rows(6).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDistSociR, 2, TriState.True)
                        ug1.Rows(7).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TOtrPagR, 2, TriState.True)
                        ug1.Rows(8).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TRedBrutoR, 2, TriState.True)
                        ug1.Rows(9).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TPagIndR, 2, TriState.True)
                        ug1.Rows(10).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TVenPropR, 2, TriState.True)
                        ug1.Rows(11).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TRegalR, 2, TriState.True)
                        ug1.Rows(12).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TSalJorR, 2, TriState.True)
                        ug1.Rows(13).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TEspecR, 2, TriState.True)
                        ug1.Rows(14).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TRegal135R, 2, TriState.True)
                        ug1.Rows(15).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TInt102305R, 2, TriState.True)
                        ug1.Rows(16).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TInt102304R, 2, TriState.True)
                        ug1.Rows(17).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDivL8R, 2, TriState.True)
                        ug1.Rows(18).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDPlanPenR, 2, TriState.True)
                        ug1.Rows(19).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TRemEqDepR, 2, TriState.True)
                        ug1.Rows(20).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv102325R, 2, TriState.True)
                        ug1.Rows(21).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv106211R, 2, TriState.True)
                        ug1.Rows(22).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDiv106208R, 2, TriState.True)
                        ug1.Rows(23).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(24).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(25).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(26).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(27).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(28).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(29).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(30).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(31).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDivLey1417R, 2, TriState.True)
                        ug1.Rows(32).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDiviSuj15pR, 2, TriState.True)
                        ug1.Rows(33).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TContrIndepR, 2, TriState.True)
                        ug1.Rows(34).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6BR, 2, TriState.True)
                        ug1.Rows(35).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.TDivPrefe6CR, 2, TriState.True)
                        ug1.Rows(36).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(37).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(38).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(39).Cells("7% de " & Variables.valor12).Value = "0.00"
                        ug1.Rows(40).Cells("7% de " & Variables.valor12).Value = FormatNumber(Variables.valCal1, 2, TriState.True)
                    End If

                    ' The bar grows by pv for each nonblank group and is no longer increased once
                    ' it reaches 100.
                    If Not ProgressBar1.Value >= 100 Then
                        ProgressBar1.Value += pv
                    End If
                    ' i4 counts nonblank groups and is not reset in this method, so it keeps
                    ' counting across calls. It decides below whether the totals step runs.
                    Variables.i4 = Variables.i4 + 1

                    ' TTemp adds up supplier counts across groups only while Flg1 is False.
                    If Flg1 = False Then
                        Variables.TTemp = Variables.TTemp + Variables.temp
                    End If

                    ' When i3 is 4, the column just filled ends this call. The connection is
                    ' closed, ub7 is shown, Flg and ic are set, and the method returns, so the
                    ' code after the Using block does not run on this path. Otherwise i3 moves on
                    ' and the loop takes the next group.
                    If Variables.i3 = 4 Then
                        VarMariaDBCon.Close()
                        ub7.Visible = True
                        Flg = True
                        ic = Variables.i + 1
                        ug1.Focus()
                        Return
                    Else
                        Variables.i3 = Variables.i3 + 1
                    End If
                Next
            End With
        End Using

        ' Reached only when the loop runs out of groups. Flg may have been set by an earlier
        ' call's early return, in which case the left arrow and its label are shown.
        If Flg = True Then
            FlechaLeft.Visible = True
            lbFlechaLeft.Visible = True
            ug1.Focus()
        End If
        ' The totals step runs once i4 is not below the list count minus one. With six entries in
        ' DepListForRep, it runs when i4 is 5 or more.
        If Not Variables.i4 < DepListForRep.Count - 1 Then
            ProcesarTotPorDepPryCat()
        End If
    End Sub


End Class
