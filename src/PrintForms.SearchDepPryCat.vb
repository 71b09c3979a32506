Imports MySqlConnector

Partial Module PrintForms

    ''' <summary>
    ''' Counts the distinct payee codes in pagos whose service date lies in the half-open range from
    ''' valor8 up to but not including valor9, for the department, project or category picked by msg
    ''' and matched against b, and leaves the count in temp. It then turns the same range into whole
    ''' year-month bounds and sums every Totales column for rows whose tTipo equals b, copying each
    ''' non-null sum into a module-level variable. All inputs (msg, b, valor8, valor9) and all
    ''' results are shared module state, so the caller sets them first and reads the results
    ''' afterwards. Both queries run one after the other on a single connection.
    ''' </summary>
    Public Sub SearchDepPryCat()

        ' One connection serves both queries and is closed at the end of the routine.
        Dim connection As New MySqlConnection(GetMariaConString)
        connection.Open()

        ' The derived table is left open here; exactly one of the three msg branches below adds
        ' the filter on b and closes it with the alias x, which MySQL requires for a subquery in
        ' FROM.
        sql = "SELECT COUNT(*) AS Cnt FROM (SELECT DISTINCT codigo FROM pagos WHERE pFechaSer>=@valor8 AND pFechaSer<@valor9"
        If msg = "dep" Then sql = sql & " AND pDepartamento =@b) x"
        If msg = "pry" Then sql = sql & " AND pProyecto =@b) x"
        If msg = "cat" Then sql = sql & " AND pCategoria =@b) x"

        Dim command As New MySqlCommand(sql, connection)
        command.Parameters.AddWithValue("@valor8", valor8)
        command.Parameters.AddWithValue("@valor9", valor9)
        command.Parameters.AddWithValue("@b", b)
        ' COUNT over the derived table always yields exactly one row, so a single Read is enough,
        ' and the count is 0 when no payments match.
        Dim reader As MySqlDataReader = command.ExecuteReader
        reader.Read()

        temp = reader("Cnt")

        ' The reader must be closed before command3 runs, because a MySQL connection allows only
        ' one open data reader at a time.
        reader.Close()
        command.Dispose()

        valcal = 0

        ' Keeps characters 1–4 and 5–6 of valor8, so a value that starts with four year digits and
        ' two month digits becomes a yyyymm number; for example 20240315 gives 202403.
        valor1 = Mid(valor8, 1, 4) & Mid(valor8, 5, 2)

        Dim s As Integer
        ' Takes the month of valor9 plus one, so the upper bound is exclusive of the following
        ' month and still includes valor9's own month; 20240615 gives s = 7 and valor2 = 202407,
        ' so tAnoMes < 202407 stops after June. For December, s = 13 gives 202413, which still
        ' sorts between 202412 and 202501.
        s = Val(Mid(valor9, 5, 2)) + 1
        ' Pads months below 10 to two digits so valor2 keeps six digits. Str puts a leading space
        ' before positive numbers, which is why Trim is applied; 7 becomes "07".
        If s < 10 Then
            c = "0" & Trim(Str(s))
        Else
            ' For 10 through 13 the number already has two digits and is converted to a string
            ' implicitly.
            c = s
        End If

        valor2 = Mid(valor9, 1, 4) & c

        ' Filters only by tTipo = b and the month span; msg plays no part in this query. The month
        ' bounds are inserted into the text as numbers from Val, while b is a parameter. Each SUM
        ' gets an alias, and the reads below look the values up by those aliases, so renaming one
        ' means changing both places.
        sql = "SELECT SUM(tServPres) As TSPrest, SUM(tSPreCorp) AS TSPrestC, SUM(tComision) AS TComision, SUM(tRenta) AS TRenta, SUM(tDividendos) AS TDivi, SUM(TDistrSoc) AS TDistSoci, SUM(tOtrosPagos) AS TOtrPag, SUM(tRedBruto) AS TRedBruto, SUM(tPagosIndem) AS TPagInd, SUM(TVentProp) AS TVenProp, SUM(tRegalias) AS TRegal, SUM(tSalarJorn) AS TSalJor, SUM(tEspectaculos) AS TEspec, SUM(tRegalias135) AS TRegal135, SUM(tInt102305) AS TInt102305, SUM(tInt102304) AS TInt102304, SUM(tDivFoLey8) AS TDivL8, SUM(tDPlanPen) AS TDPlanPe, SUM(tRemEqDep) AS TRemEqDep, SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) AS TSPrestCR, SUM(tComisionR) AS TComisionR, SUM(tRentaR) AS TRentaR, SUM(tDividendosR) AS TDiviR, SUM(TDistrSocR) AS TDistSociR, SUM(tOtrosPagosR) AS TOtrPagR, SUM(tRedBrutoR) AS TRedBrutoR, SUM(tPagosIndemR) AS TPagIndR, SUM(TVentPropR) AS TVenPropR, SUM(tRegaliasR) AS TRegalR, SUM(tSalarJornR) AS TSalJorR, SUM(tEspectaculosR) AS TEspecR, SUM(tRegalias135R) AS TRegal135R, SUM(tInt102305R) AS TInt102305R, SUM(tInt102304R) AS TInt102304R, SUM(tDivFoLey8R) AS TDivL8R, SUM(tDPlanPenR) AS TDPlanPeR, SUM(tRemEqDepR) AS TRemEqDepR, SUM(TPrimaSeg) AS TPrimaSeg, SUM(TTelecomu) AS TTelecomu, SUM(TAnuncios) AS TAnuncios, SUM(TEnergiaEle) AS TEnergiaEle, SUM(TAguaAlcant) AS TAguaAlcant, SUM(TCuotasCole) AS TCuotasCole, SUM(TEducProfOf) AS TEducProfOf, SUM(TMantAsocCo) AS TMantAsocCo, SUM(tDivLey1417) AS tDivLey1417, SUM(TDiviSuj15p) AS TDiviSuj15p, SUM(TContrIndep) AS TContrIndep, SUM(tDivPrefe6B) AS tDivPrefe6B, SUM(tDivPrefe6C) AS tDivPrefe6C, SUM(tNoSujaReta) AS tNoSujaReta, SUM(TNoSujaRetb) AS TNoSujaRetb, SUM(TDivLey1417R) AS TDivLey1417R, SUM(TDiviSuj15pR) AS TDiviSuj15pR, SUM(TContrIndepR) AS TContrIndepR, SUM(TDivPrefe6BR) AS TDivPrefe6BR, SUM(TDivPrefe6CR) AS TDivPrefe6CR, SUM(tTotPagAd1) AS TPagoAdic1, SUM(tTotPagAd2) AS TPagoAdic2, SUM(tTotPagAd3) AS TPagoAdic3, SUM(tTotPagAd4) AS TPagoAdic4, SUM(tTotDFija1) AS TDF1, SUM(tTotDFija2) AS TDF2, SUM(tTotDFija3) AS TDF3, SUM(tTotDFija4) AS TDF4, SUM(tOtrosInter) AS TOtrosInter, SUM(tHerramient) AS THerramient FROM Totales WHERE tTipo=@b AND tAnoMes >=" & Val(valor1) & " AND tAnoMes< " & Val(valor2)

        Dim command3 As New MySqlCommand(sql, connection)
        command3.Parameters.AddWithValue("@b", b)
        Dim reader3 As MySqlDataReader
        reader3 = command3.ExecuteReader

        ' An aggregate with no GROUP BY returns one row even when nothing matches, but every sum
        ' in that row is then NULL.
        reader3.Read()

        ' Each variable is assigned only when its sum is not NULL. A NULL sum leaves whatever
        ' value the variable already held, for example from an earlier call, instead of setting it
        ' to zero.
        If Not IsDBNull(reader3("TSPrest")) Then TSPrest = Val(reader3("TSPrest"))
        If Not IsDBNull(reader3("TSPrestR")) Then TSPrestR = Val(reader3("TSPrestR"))
        If Not IsDBNull(reader3("TSPrestC")) Then TSPrestC = Val(reader3("TSPrestC"))
        If Not IsDBNull(reader3("TSPrestCR")) Then TSPrestCR = Val(reader3("TSPrestCR"))
        If Not IsDBNull(reader3("TComision")) Then TComision = Val(reader3("TComision"))
        If Not IsDBNull(reader3("TComisionR")) Then TComisionR = Val(reader3("TComisionR"))
        If Not IsDBNull(reader3("TRenta")) Then TRenta = Val(reader3("TRenta"))
        If Not IsDBNull(reader3("TRentaR")) Then TRentaR = Val(reader3("TRentaR"))
        ' The alias TDivi is stored in TDiv, so the key read here and the variable name differ.
        If Not IsDBNull(reader3("TDivi")) Then TDiv = Val(reader3("TDivi"))
        If Not IsDBNull(reader3("TDiviR")) Then TDivR = Val(reader3("TDiviR"))
        If Not IsDBNull(reader3("TDistSoci")) Then TDistSoci = Val(reader3("TDistSoci"))
        If Not IsDBNull(reader3("TDistSociR")) Then TDistSociR = Val(reader3("TDistSociR"))
        If Not IsDBNull(reader3("TOtrPag")) Then TOtrPag = Val(reader3("TOtrPag"))
        If Not IsDBNull(reader3("TOtrPagR")) Then TOtrPagR = Val(reader3("TOtrPagR"))
        If Not IsDBNull(reader3("TRedBruto")) Then TRedBruto = Val(reader3("TRedBruto"))
        If Not IsDBNull(reader3("TRedBrutoR")) Then TRedBrutoR = Val(reader3("TRedBrutoR"))
        If Not IsDBNull(reader3("TPagInd")) Then TPagInd = Val(reader3("TPagInd"))
        If Not IsDBNull(reader3("TPagIndR")) Then TPagIndR = Val(reader3("TPagIndR"))
        If Not IsDBNull(reader3("TVenProp")) Then TVenProp = Val(reader3("TVenProp"))
        If Not IsDBNull(reader3("TVenPropR")) Then TVenPropR = Val(reader3("TVenPropR"))
        If Not IsDBNull(reader3("TRegal")) Then TRegal = Val(reader3("TRegal"))
        If Not IsDBNull(reader3("TRegalR")) Then TRegalR = Val(reader3("TRegalR"))
        If Not IsDBNull(reader3("TSalJor")) Then TSalJor = Val(reader3("TSalJor"))
        If Not IsDBNull(reader3("TSalJorR")) Then TSalJorR = Val(reader3("TSalJorR"))
        If Not IsDBNull(reader3("TEspec")) Then TEspec = Val(reader3("TEspec"))
        If Not IsDBNull(reader3("TEspecR")) Then TEspecR = Val(reader3("TEspecR"))
        If Not IsDBNull(reader3("TRegal135")) Then TRegal135 = Val(reader3("TRegal135"))
        If Not IsDBNull(reader3("TRegal135R")) Then TRegal135R = Val(reader3("TRegal135R"))
        If Not IsDBNull(reader3("TInt102305")) Then TInt102305 = Val(reader3("TInt102305"))
        If Not IsDBNull(reader3("TInt102305R")) Then TInt102305R = Val(reader3("TInt102305R"))
        If Not IsDBNull(reader3("TInt102304")) Then TInt102304 = Val(reader3("TInt102304"))
        If Not IsDBNull(reader3("TInt102304R")) Then TInt102304R = Val(reader3("TInt102304R"))
        If Not IsDBNull(reader3("TDivL8")) Then TDivL8 = Val(reader3("TDivL8"))
        If Not IsDBNull(reader3("TDivL8R")) Then TDivL8R = Val(reader3("TDivL8R"))
        ' The alias TDPlanPe is stored in TDPlanPen, and its R counterpart in TDPlanPenR.
        If Not IsDBNull(reader3("TDPlanPe")) Then TDPlanPen = Val(reader3("TDPlanPe"))
        If Not IsDBNull(reader3("TDPlanPeR")) Then TDPlanPenR = Val(reader3("TDPlanPeR"))
        If Not IsDBNull(reader3("TRemEqDep")) Then TRemEqDep = Val(reader3("TRemEqDep"))
        If Not IsDBNull(reader3("TRemEqDepR")) Then TRemEqDepR = Val(reader3("TRemEqDepR"))
        If Not IsDBNull(reader3("TPrimaSeg")) Then TPrimaSeg = Val(reader3("TPrimaSeg"))
        If Not IsDBNull(reader3("TTelecomu")) Then TTelecomu = Val(reader3("TTelecomu"))
        If Not IsDBNull(reader3("TAnuncios")) Then TAnuncios = Val(reader3("TAnuncios"))
        If Not IsDBNull(reader3("TEnergiaEle")) Then TEnergiaEle = Val(reader3("TEnergiaEle"))
        If Not IsDBNull(reader3("TAguaAlcant")) Then TAguaAlcant = Val(reader3("TAguaAlcant"))
        If Not IsDBNull(reader3("TCuotasCole")) Then TCuotasCole = Val(reader3("TCuotasCole"))
        If Not IsDBNull(reader3("TEducProfOf")) Then TEducProfOf = Val(reader3("TEducProfOf"))
        If Not IsDBNull(reader3("TMantAsocCo")) Then TMantAsocCo = Val(reader3("TMantAsocCo"))
        If Not IsDBNull(reader3("TDivLey1417")) Then TDivLey1417 = Val(reader3("TDivLey1417"))
        If Not IsDBNull(reader3("TDiviSuj15p")) Then TDiviSuj15p = Val(reader3("TDiviSuj15p"))
        If Not IsDBNull(reader3("TContrIndep")) Then TContrIndep = Val(reader3("TContrIndep"))
        If Not IsDBNull(reader3("TDivPrefe6B")) Then TDivPrefe6B = Val(reader3("TDivPrefe6B"))
        If Not IsDBNull(reader3("TDivPrefe6C")) Then TDivPrefe6C = Val(reader3("TDivPrefe6C"))
        If Not IsDBNull(reader3("TNoSujaReta")) Then TNoSujaReta = Val(reader3("TNoSujaReta"))
        If Not IsDBNull(reader3("TNoSujaRetb")) Then TNoSujaRetb = Val(reader3("TNoSujaRetb"))
        ' The reads follow a different order from the SELECT list; lookup is by name, so order has
        ' no effect.
        If Not IsDBNull(reader3("TOtrosInter")) Then TOtrosInter = Val(reader3("TOtrosInter"))
        If Not IsDBNull(reader3("THerramient")) Then THerramient = Val(reader3("THerramient"))
        If Not IsDBNull(reader3("tDivLey1417R")) Then TDivLey1417R = Val(reader3("tDivLey1417R"))
        If Not IsDBNull(reader3("tDiviSuj15pR")) Then TDiviSuj15pR = Val(reader3("tDiviSuj15pR"))
        If Not IsDBNull(reader3("tContrIndepR")) Then TContrIndepR = Val(reader3("tContrIndepR"))
        If Not IsDBNull(reader3("tDivPrefe6BR")) Then TDivPrefe6BR = Val(reader3("tDivPrefe6BR"))
        If Not IsDBNull(reader3("TDivPrefe6CR")) Then TDivPrefe6CR = Val(reader3("TDivPrefe6CR"))
        ' TPagoAdic1–4 hold the sums of tTotPagAd1–4, and TDF1–4 below hold the sums of
        ' tTotDFija1–4.
        If Not IsDBNull(reader3("TPagoAdic1")) Then TPagoAdic1 = Val(reader3("TPagoAdic1"))
        If Not IsDBNull(reader3("TPagoAdic2")) Then TPagoAdic2 = Val(reader3("TPagoAdic2"))
        If Not IsDBNull(reader3("TPagoAdic3")) Then TPagoAdic3 = Val(reader3("TPagoAdic3"))
        If Not IsDBNull(reader3("TPagoAdic4")) Then TPagoAdic4 = Val(reader3("TPagoAdic4"))
        If Not IsDBNull(reader3("TDF1")) Then TDF1 = Val(reader3("TDF1"))
        If Not IsDBNull(reader3("TDF2")) Then TDF2 = Val(reader3("TDF2"))
        If Not IsDBNull(reader3("TDF3")) Then TDF3 = Val(reader3("TDF3"))
        If Not IsDBNull(reader3("TDF4")) Then TDF4 = Val(reader3("TDF4"))

        ' The second reader is closed and its command disposed before the shared connection is
        ' closed.
        reader3.Close()
        command3.Dispose()

        connection.Close()

    End Sub

End Module
