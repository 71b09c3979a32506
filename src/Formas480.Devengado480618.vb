Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals the payments in the pagos table for client CodigoEnUso over the calendar year
    ''' AnoInUse and adds them into the form's running total fields. It runs two aggregate queries
    ''' one after the other, each on its own connection. Nearly every total is raised with += rather
    ''' than assigned, so the caller must clear those fields before each run. Otherwise a second
    ''' call for the same client and year counts the year twice. TTasaPreB, TDiv15 and TDiv15R are
    ''' the exceptions and hold only this call's result.
    ''' </summary>
    Public Sub GetDevengado480618()

        ' Processes pending window messages before the flag check, so any handler that sets flagi
        ' during this pass gets to run first and can stop the work.
        System.Windows.Forms.Application.DoEvents()
        ' When flagi is True, the method returns before any query runs, so no total is touched on
        ' that call.
        If flagi = True Then
            Exit Sub
        End If

        ' Builds the start bound as the year followed by "0101". For a year Y, FecC is "Y0101" and
        ' FecT is "Y1231". Because the form is a fixed eight digits, year then month then day,
        ' these values order the same way as the dates they name.
        FecC = AnoInUse & "0101"
        ' Both bounds are compared inclusively in the WHERE clause, so payments dated on the first
        ' and the last day of the year are counted.
        FecT = AnoInUse & "1231"

        ' ========== PAGOS NO SALARIALES ==========
        sql = "SELECT SUM(pTServPres)        AS TSPrest, " _
                & "SUM(pSPresCorp)        AS TSPrestC, " _
                & "SUM(pComision)         AS TComis, " _
                & "SUM(pRenta)            AS TRenta, " _
                & "SUM(pDividendos)       AS TDiv, " _
                & "SUM(pDistSocie)        AS TDistSoc, " _
                & "SUM(pOtrosPagos)       AS TOtrPag, " _
                & "SUM(pReditoBruto)      AS TRedBru, " _
                & "SUM(pPagIndem)         AS TPagInd, " _
                & "SUM(pVentaPropi)       AS TVenProp, " _
                & "SUM(pRegalias)         AS TRegal, " _
                & "SUM(pSalarJorn)        AS TSalJor, " _
                & "SUM(pEspectaculos)     AS TEspec, " _
                & "SUM(pRegalias135)      AS TRegal135, " _
                & "SUM(pInt102305)        AS TInt102305, " _
                & "SUM(pInt102304)        AS TInt102304, " _
                & "SUM(pDivFoLey8)        AS TDivL8, " _
                & "SUM(pDistPlnPen)       AS TDPlanPen, " _
                & "SUM(pRemEqDep)         AS TRemEqDep, " _
                & "SUM(pServPresR)        AS TSPrestR, " _
                & "SUM(pSPresCorpR)       AS TSPrestCR, " _
                & "SUM(pComisionR)        AS TComisionR, " _
                & "SUM(pRentaR)           AS TRentaR, " _
                & "SUM(pDividendosR)      AS TDivR, " _
                & "SUM(pDistSocieR)       AS TDistSociR, " _
                & "SUM(pOtrosPagosR)      AS TOtrPagR, " _
                & "SUM(pReditoBrutoR)     AS TRedBrutoR, " _
                & "SUM(pPagIndemR)        AS TPagIndR, " _
                & "SUM(pVentaPropiR)      AS TVenPropR, " _
                & "SUM(pRegaliasR)        AS TRegalR, " _
                & "SUM(pSalarJornR)       AS TSalJorR, " _
                & "SUM(pEspectaculosR)    AS TEspecR, " _
                & "SUM(pRegalias135R)     AS TRegal135R, " _
                & "SUM(pInt102305R)       AS TInt102305R, " _
                & "SUM(pDivFoLey8R)       AS TDivL8R, " _
                & "SUM(pDistPlnPenR)      AS TDPlanPenR, " _
                & "SUM(pInt102304R)       AS TInt102304R, " _
                & "SUM(pRemEqDepR)        AS TRemEqDepR, " _
                & "SUM(pDiv102325)        AS TDiv102325, " _
                & "SUM(pDiv106211)        AS TDiv106211, " _
                & "SUM(pDiv106208)        AS TDiv106208, " _
                & "SUM(pDiv102325R)       AS TDiv102325R, " _
                & "SUM(pDiv106211R)       AS TDiv106211R, " _
                & "SUM(pDiv106208R)       AS TDiv106208R, " _
                & "SUM(pPagTotal)         AS TPagTot, " _
                & "SUM(pDiv1112)          AS TDiv1112, " _
                & "SUM(pConDeuda)         AS TConDeuda, " _
                & "SUM(pGasRem1)          AS TGasRem1, " _
                & "SUM(pGasRem2)          AS TGasRem2, " _
                & "SUM(pPrimaSeg)         AS TPrimaSeg, " _
                & "SUM(pTelecomu)         AS TTelecomu, " _
                & "SUM(pAnuncios)         AS TAnuncios, " _
                & "SUM(pAportL48)         AS TAportL48, " _
                & "SUM(pResProvS)         AS TResProvS, " _
                & "SUM(pEnergiaEle)       AS TEnergiaEle, " _
                & "SUM(pAguaAlcant)       AS TAguaAlcant, " _
                & "SUM(pCuotasCole)       AS TCuotasCole, " _
                & "SUM(pEducProfOf)       AS TEducProfOf, " _
                & "SUM(pMantAsocCo)       AS TMantAsocCo, " _
                & "SUM(pDivPrefe6B)       AS TDivPrefe6B, " _
                & "SUM(pDivPrefe6C)       AS TDivPrefe6C, " _
                & "SUM(pDivLey1417)       AS TDivLey1417, " _
                & "SUM(pDiviSuj15p)       AS TDiviSuj15p, " _
                & "SUM(pContrIndep)       AS TContrIndep, " _
                & "SUM(pNoSujaReta)       AS TNoSujaReta, " _
                & "SUM(pNoSujaRetb)       AS TNoSujaRetb, " _
                & "SUM(pDiviSuj15pR)      AS TDiviSuj15pR, " _
                & "SUM(pDivPrefe6BR)      AS TDivPrefe6BR, " _
                & "SUM(pDivLey1417R)      AS TDivLey1417R, " _
                & "SUM(pContrIndepR)      AS TContrIndepR, " _
                & "SUM(pDivPrefe6CR)      AS TDivPrefe6CR, " _
                & "SUM(pDivPrefe6Bp)      AS TTasaPreB, " _
                & "SUM(pOtrosInter)       AS TOtrosInter, " _
                & "SUM(pHerramient)       AS THerramient " _
                & "FROM pagos " _
                & "WHERE codigo=@Codigo " _
                & "AND pFechaSer>=@FecC AND pFechaSer<=@FecT;"

        ' Opens a fresh connection from GetMariaConString for this query. The nested Using blocks
        ' close the reader, command and connection even when an exception is thrown, and any
        ' exception passes on to the caller because nothing here catches it.
        Using cn As New MySqlConnector.MySqlConnection(GetMariaConString)
            cn.Open()
            Using cm As New MySqlConnector.MySqlCommand(sql, cn)
                ' The client code and both date bounds are bound as parameters rather than pasted
                ' into the SQL text. The second query reuses the same three values, so both read
                ' exactly the same set of rows.
                cm.Parameters.AddWithValue("@Codigo", CodigoEnUso)
                cm.Parameters.AddWithValue("@FecC", FecC)
                cm.Parameters.AddWithValue("@FecT", FecT)
                ' The query has aggregates and no GROUP BY, so it yields a single row holding one
                ' sum per alias.
                Using dr As MySqlConnector.MySqlDataReader = cm.ExecuteReader
                    ' An aggregate query with no GROUP BY always returns one row, even when the
                    ' client has no payments that year. In that case every SUM is NULL, and the
                    ' IsDBNull guards below leave the matching totals unchanged.
                    If dr.Read Then
                        ' Each line adds the year's sum onto the field's current value after
                        ' converting it with CDec. For example, a field holding 100 with a column
                        ' sum of 250.50 ends at 350.50.
                        If Not IsDBNull(dr("TSPrest")) Then TSPrest += CDec(dr("TSPrest"))
                        If Not IsDBNull(dr("TSPrestC")) Then TSPrestC += CDec(dr("TSPrestC"))
                        ' A few aliases differ from the fields they feed: TComis goes into
                        ' TComision, TDistSoc into TDistSoci and TRedBru into TRedBruto. Renaming
                        ' one means changing both the SQL alias and the reader key.
                        If Not IsDBNull(dr("TComis")) Then TComision += CDec(dr("TComis"))
                        If Not IsDBNull(dr("TRenta")) Then TRenta += CDec(dr("TRenta"))
                        If Not IsDBNull(dr("TDiv")) Then TDiv += CDec(dr("TDiv"))
                        If Not IsDBNull(dr("TDistSoc")) Then TDistSoci += CDec(dr("TDistSoc"))
                        If Not IsDBNull(dr("TOtrPag")) Then TOtrPag += CDec(dr("TOtrPag"))
                        If Not IsDBNull(dr("TRedBru")) Then TRedBruto += CDec(dr("TRedBru"))
                        If Not IsDBNull(dr("TPagInd")) Then TPagInd += CDec(dr("TPagInd"))
                        If Not IsDBNull(dr("TVenProp")) Then TVenProp += CDec(dr("TVenProp"))
                        If Not IsDBNull(dr("TRegal")) Then TRegal += CDec(dr("TRegal"))
                        If Not IsDBNull(dr("TSalJor")) Then TSalJor += CDec(dr("TSalJor"))
                        If Not IsDBNull(dr("TEspec")) Then TEspec += CDec(dr("TEspec"))
                        If Not IsDBNull(dr("TRegal135")) Then TRegal135 += CDec(dr("TRegal135"))
                        If Not IsDBNull(dr("TInt102305")) Then TInt102305 += CDec(dr("TInt102305"))
                        If Not IsDBNull(dr("TInt102304")) Then TInt102304 += CDec(dr("TInt102304"))
                        If Not IsDBNull(dr("TDivL8")) Then TDivL8 += CDec(dr("TDivL8"))
                        If Not IsDBNull(dr("TDPlanPen")) Then TDPlanPen += CDec(dr("TDPlanPen"))
                        If Not IsDBNull(dr("TRemEqDep")) Then TRemEqDep += CDec(dr("TRemEqDep"))
                        If Not IsDBNull(dr("TDiv102325")) Then TDiv102325 += CDec(dr("TDiv102325"))
                        If Not IsDBNull(dr("TDiv106211")) Then TDiv106211 += CDec(dr("TDiv106211"))
                        If Not IsDBNull(dr("TDiv106208")) Then TDiv106208 += CDec(dr("TDiv106208"))

                        ' The R-suffixed sums are read the same way, each into the field of the
                        ' same name. They are kept apart from their plain counterparts, which were
                        ' read above.
                        If Not IsDBNull(dr("TSPrestR")) Then TSPrestR += CDec(dr("TSPrestR"))
                        If Not IsDBNull(dr("TSPrestCR")) Then TSPrestCR += CDec(dr("TSPrestCR"))
                        If Not IsDBNull(dr("TComisionR")) Then TComisionR += CDec(dr("TComisionR"))
                        If Not IsDBNull(dr("TRentaR")) Then TRentaR += CDec(dr("TRentaR"))
                        If Not IsDBNull(dr("TDivR")) Then TDivR += CDec(dr("TDivR"))
                        If Not IsDBNull(dr("TDistSociR")) Then TDistSociR += CDec(dr("TDistSociR"))
                        If Not IsDBNull(dr("TOtrPagR")) Then TOtrPagR += CDec(dr("TOtrPagR"))
                        If Not IsDBNull(dr("TRedBrutoR")) Then TRedBrutoR += CDec(dr("TRedBrutoR"))
                        If Not IsDBNull(dr("TPagIndR")) Then TPagIndR += CDec(dr("TPagIndR"))
                        If Not IsDBNull(dr("TVenPropR")) Then TVenPropR += CDec(dr("TVenPropR"))
                        If Not IsDBNull(dr("TRegalR")) Then TRegalR += CDec(dr("TRegalR"))
                        If Not IsDBNull(dr("TSalJorR")) Then TSalJorR += CDec(dr("TSalJorR"))
                        If Not IsDBNull(dr("TEspecR")) Then TEspecR += CDec(dr("TEspecR"))
                        If Not IsDBNull(dr("TRegal135R")) Then TRegal135R += CDec(dr("TRegal135R"))
                        If Not IsDBNull(dr("TInt102305R")) Then TInt102305R += CDec(dr("TInt102305R"))
                        If Not IsDBNull(dr("TInt102304R")) Then TInt102304R += CDec(dr("TInt102304R"))
                        If Not IsDBNull(dr("TDivL8R")) Then TDivL8R += CDec(dr("TDivL8R"))
                        If Not IsDBNull(dr("TDPlanPenR")) Then TDPlanPenR += CDec(dr("TDPlanPenR"))
                        If Not IsDBNull(dr("TRemEqDepR")) Then TRemEqDepR += CDec(dr("TRemEqDepR"))
                        If Not IsDBNull(dr("TDiv102325R")) Then TDiv102325R += CDec(dr("TDiv102325R"))
                        If Not IsDBNull(dr("TDiv106211R")) Then TDiv106211R += CDec(dr("TDiv106211R"))
                        If Not IsDBNull(dr("TDiv106208R")) Then TDiv106208R += CDec(dr("TDiv106208R"))
                        ' The remaining categories follow, mixing plain and R-suffixed columns.
                        ' The reader looks each column up by alias, so the order of these lines
                        ' does not need to match the SELECT list.
                        If Not IsDBNull(dr("TDiv1112")) Then TDiv1112 += CDec(dr("TDiv1112"))
                        If Not IsDBNull(dr("TConDeuda")) Then TConDeuda += CDec(dr("TConDeuda"))
                        If Not IsDBNull(dr("TGasRem1")) Then TGasRem1 += CDec(dr("TGasRem1"))
                        If Not IsDBNull(dr("TGasRem2")) Then TGasRem2 += CDec(dr("TGasRem2"))
                        If Not IsDBNull(dr("TPrimaSeg")) Then TPrimaSeg += CDec(dr("TPrimaSeg"))
                        If Not IsDBNull(dr("TTelecomu")) Then TTelecomu += CDec(dr("TTelecomu"))
                        If Not IsDBNull(dr("TAnuncios")) Then TAnuncios += CDec(dr("TAnuncios"))
                        If Not IsDBNull(dr("TAportL48")) Then TAportL48 += CDec(dr("TAportL48"))
                        If Not IsDBNull(dr("TResProvS")) Then TResProvS += CDec(dr("TResProvS"))
                        If Not IsDBNull(dr("TEnergiaEle")) Then TEnergiaEle += CDec(dr("TEnergiaEle"))
                        If Not IsDBNull(dr("TAguaAlcant")) Then TAguaAlcant += CDec(dr("TAguaAlcant"))
                        If Not IsDBNull(dr("TCuotasCole")) Then TCuotasCole += CDec(dr("TCuotasCole"))
                        If Not IsDBNull(dr("TEducProfOf")) Then TEducProfOf += CDec(dr("TEducProfOf"))
                        If Not IsDBNull(dr("TMantAsocCo")) Then TMantAsocCo += CDec(dr("TMantAsocCo"))
                        If Not IsDBNull(dr("TDivLey1417")) Then TDivLey1417 += CDec(dr("TDivLey1417"))
                        If Not IsDBNull(dr("TDiviSuj15p")) Then TDiviSuj15p += CDec(dr("TDiviSuj15p"))
                        If Not IsDBNull(dr("TDivPrefe6B")) Then TDivPrefe6B += CDec(dr("TDivPrefe6B"))
                        If Not IsDBNull(dr("TDivPrefe6C")) Then TDivPrefe6C += CDec(dr("TDivPrefe6C"))
                        If Not IsDBNull(dr("TContrIndep")) Then TContrIndep += CDec(dr("TContrIndep"))
                        If Not IsDBNull(dr("TOtrosInter")) Then TOtrosInter += CDec(dr("TOtrosInter"))
                        If Not IsDBNull(dr("THerramient")) Then THerramient += CDec(dr("THerramient"))
                        If Not IsDBNull(dr("TNoSujaReta")) Then TNoSujaReta += CDec(dr("TNoSujaReta"))
                        If Not IsDBNull(dr("TNoSujaRetb")) Then TNoSujaRetb += CDec(dr("TNoSujaRetb"))
                        If Not IsDBNull(dr("TDiviSuj15pR")) Then TDiviSuj15pR += CDec(dr("TDiviSuj15pR"))
                        If Not IsDBNull(dr("TDivLey1417R")) Then TDivLey1417R += CDec(dr("TDivLey1417R"))
                        If Not IsDBNull(dr("TContrIndepR")) Then TContrIndepR += CDec(dr("TContrIndepR"))
                        If Not IsDBNull(dr("TDivPrefe6BR")) Then TDivPrefe6BR += CDec(dr("TDivPrefe6BR"))
                        If Not IsDBNull(dr("TDivPrefe6CR")) Then TDivPrefe6CR += CDec(dr("TDivPrefe6CR"))
                        ' Unlike the lines above, this one assigns instead of adding, so TTasaPreB
                        ' holds only this call's sum of pDivPrefe6Bp. A previous 5 and a current
                        ' sum of 7 give 7, not 12. When the sum is NULL, the earlier value is
                        ' kept.
                        If Not IsDBNull(dr("TTasaPreB")) Then TTasaPreB = CDec(dr("TTasaPreB"))

                    End If
                End Using
            End Using
        End Using

        ' ========== DIVIDENDOS RECIBIDOS ==========
        TDiv15 = Nothing
        ' TDiv15 and TDiv15R are cleared before the query, so they end up holding only this year's
        ' sums instead of adding onto earlier runs. If the query returns NULL, they stay cleared.
        TDiv15R = Nothing

        ' Uses the same filter as the first query and sums pDividendos and pDividendosR again.
        ' Since TDiv15 starts cleared, it ends equal to the amount this call added to TDiv, and
        ' TDiv15R likewise equals the amount added to TDivR.
        sql = "SELECT SUM(pDividendos) AS TDiv15, " &
              "SUM(pDividendosR) AS TDiv15R " &
              "FROM pagos " &
              "WHERE codigo=@Codigo " &
              "AND pFechaSer>=@FecC AND pFechaSer<=@FecT;"

        ' The first connection has already been closed by its Using block, so this query opens a
        ' new connection with the same connection string.
        Using rs As New MySqlConnector.MySqlConnection(GetMariaConString)
            rs.Open()
            Using rt As New MySqlConnector.MySqlCommand(sql, rs)
                rt.Parameters.AddWithValue("@Codigo", CodigoEnUso)
                rt.Parameters.AddWithValue("@FecC", FecC)
                rt.Parameters.AddWithValue("@FecT", FecT)
                Using ru As MySqlConnector.MySqlDataReader = rt.ExecuteReader()
                    If ru.Read Then
                        ' With no payments in the year, both sums are NULL, and the fields keep
                        ' the cleared value set just above.
                        If Not IsDBNull(ru("TDiv15")) Then TDiv15 += CDec(ru("TDiv15"))
                        If Not IsDBNull(ru("TDiv15R")) Then TDiv15R += CDec(ru("TDiv15R"))
                    End If
                End Using
            End Using
        End Using

    End Sub

End Class
