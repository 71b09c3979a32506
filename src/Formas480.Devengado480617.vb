Imports MySqlConnector
Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

#Region "Variables"
#Region "Vars Devengado"

    ''' <summary>
    ''' Runs two aggregate queries against the pagos table for the codigo value in f, and adds the
    ''' results into form-level total fields that other code reads afterward. The first query sums
    ''' every payment column over the whole year in AnoInUse. The second sums only the two dividend
    ''' columns from January through June. Both reuse the shared FecC, FecT and sql fields,
    ''' rebuilding them before each use, and each query opens and disposes its own connection.
    ''' </summary>
    Public Sub GetDevengado480617()
        ' Pumps pending window messages so the form stays responsive before the blocking database
        ' work; any event handler that runs here can change flagi before the check below.
        Application.DoEvents()
        ' When flagi is true nothing is queried or changed, so every total keeps its previous
        ' value.
        If flagi Then Exit Sub
        ' Bounds are built as compact text, AnoInUse followed by month and day, so a year YYYY
        ' gives YYYY0101 and YYYY1231. Both ends are inclusive in the WHERE clause, so payments
        ' dated on the last day still count.
        FecC = AnoInUse & "0101"
        FecT = AnoInUse & "1231"
        ' An aggregate with no GROUP BY always returns exactly one row; when no payment matches,
        ' every SUM is NULL rather than zero. Each alias here must match the name read below,
        ' since reading a column name the reader lacks throws.
        sql = "SELECT " &
              "SUM(pTServPres)        AS TSPrest, " &
              "SUM(pSPresCorp)        AS TSPrestC, " &
              "SUM(pComision)         AS TComis, " &
              "SUM(pRenta)            AS TRenta, " &
              "SUM(pDividendos)       AS TDiv, " &
              "SUM(pDistSocie)        AS TDistSoc, " &
              "SUM(pOtrosPagos)       AS TOtrPag, " &
              "SUM(pReditoBruto)      AS TRedBru, " &
              "SUM(pPagIndem)         AS TPagInd, " &
              "SUM(pVentaPropi)       AS TVenProp, " &
              "SUM(pRegalias)         AS TRegal, " &
              "SUM(pSalarJorn)        AS TSalJor, " &
              "SUM(pEspectaculos)     AS TEspec, " &
              "SUM(pRegalias135)      AS TRegal135, " &
              "SUM(pInt102305)        AS TInt102305, " &
              "SUM(pInt102304)        AS TInt102304, " &
              "SUM(pDivFoLey8)        AS TDivL8, " &
              "SUM(pDistPlnPen)       AS TDPlanPen, " &
              "SUM(pRemEqDep)         AS TRemEqDep, " &
              "SUM(pServPresR)        AS TSPrestR, " &
              "SUM(pSPresCorpR)       AS TSPrestCR, " &
              "SUM(pComisionR)        AS TComisionR, " &
              "SUM(pRentaR)           AS TRentaR, " &
              "SUM(pDividendosR)      AS TDivR, " &
              "SUM(pDistSocieR)       AS TDistSociR, " &
              "SUM(pOtrosPagosR)      AS TOtrPagR, " &
              "SUM(pReditoBrutoR)     AS TRedBrutoR, " &
              "SUM(pPagIndemR)        AS TPagIndR, " &
              "SUM(pVentaPropiR)      AS TVenPropR, " &
              "SUM(pRegaliasR)        AS TRegalR, " &
              "SUM(pSalarJornR)       AS TSalJorR, " &
              "SUM(pEspectaculosR)    AS TEspecR, " &
              "SUM(pRegalias135R)     AS TRegal135R, " &
              "SUM(pInt102305R)       AS TInt102305R, " &
              "SUM(pDivFoLey8R)       AS TDivL8R, " &
              "SUM(pDistPlnPenR)      AS TDPlanPenR, " &
              "SUM(pInt102304R)       AS TInt102304R, " &
              "SUM(pRemEqDepR)        AS TRemEqDepR, " &
              "SUM(pDiv102325)        AS TDiv102325, " &
              "SUM(pDiv106211)        AS TDiv106211, " &
              "SUM(pDiv106208)        AS TDiv106208, " &
              "SUM(pDiv102325R)       AS TDiv102325R, " &
              "SUM(pDiv106211R)       AS TDiv106211R, " &
              "SUM(pDiv106208R)       AS TDiv106208R, " &
              "SUM(pPagTotal)         AS TPagTot, " &
              "SUM(pDiv1112)          AS TDiv1112, " &
              "SUM(pConDeuda)         AS TConDeud, " &
              "SUM(pGasRem1)          AS TGasRem1, " &
              "SUM(pGasRem2)          AS TGasRem2 " &
              "FROM pagos WHERE codigo=@Cod AND pFechaSer>=@FecC AND pFechaSer<=@FecT;"
        ' The Using blocks close the reader, command and connection even if a query or conversion
        ' throws. The exception then reaches the caller, and any totals already added stay in
        ' place.
        Using conDBa As New MySqlConnection(GetMariaConString())
            conDBa.Open()
            Using command As New MySqlCommand(sql, conDBa)
                ' Values are bound as parameters rather than concatenated into the SQL text.
                command.Parameters.AddWithValue("@Cod", f)
                command.Parameters.AddWithValue("@FecC", FecC)
                command.Parameters.AddWithValue("@FecT", FecT)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    ' Read returns true for the single aggregate row, so this If only guards the
                    ' reader itself.
                    If reader.Read() Then

                        ' Each total is added to the field's current value instead of assigned, so
                        ' a field ends as its prior value plus this sum. For example, rows with
                        ' pTServPres 100, 250 and NULL give SUM 350, and TSPrest grows by 350; a
                        ' NULL sum leaves the field as it was.
                        If Not IsDBNull(reader("TSPrest")) Then TSPrest = TSPrest + Convert.ToDecimal(reader("TSPrest"))
                        If Not IsDBNull(reader("TSPrestC")) Then TSPrestC = TSPrestC + Convert.ToDecimal(reader("TSPrestC"))
                        ' Some aliases differ from the field they feed: TComis goes into
                        ' TComision, TDistSoc into TDistSoci and TRedBru into TRedBruto. Renaming
                        ' only one side breaks the pairing.
                        If Not IsDBNull(reader("TComis")) Then TComision = TComision + Convert.ToDecimal(reader("TComis"))
                        If Not IsDBNull(reader("TRenta")) Then TRenta = TRenta + Convert.ToDecimal(reader("TRenta"))
                        If Not IsDBNull(reader("TDiv")) Then TDiv = TDiv + Convert.ToDecimal(reader("TDiv"))
                        If Not IsDBNull(reader("TDistSoc")) Then TDistSoci = TDistSoci + Convert.ToDecimal(reader("TDistSoc"))
                        If Not IsDBNull(reader("TOtrPag")) Then TOtrPag = TOtrPag + Convert.ToDecimal(reader("TOtrPag"))
                        If Not IsDBNull(reader("TRedBru")) Then TRedBruto = TRedBruto + Convert.ToDecimal(reader("TRedBru"))
                        If Not IsDBNull(reader("TPagInd")) Then TPagInd = TPagInd + Convert.ToDecimal(reader("TPagInd"))
                        If Not IsDBNull(reader("TVenProp")) Then TVenProp = TVenProp + Convert.ToDecimal(reader("TVenProp"))
                        If Not IsDBNull(reader("TRegal")) Then TRegal = TRegal + Convert.ToDecimal(reader("TRegal"))
                        If Not IsDBNull(reader("TSalJor")) Then TSalJor = TSalJor + Convert.ToDecimal(reader("TSalJor"))
                        If Not IsDBNull(reader("TEspec")) Then TEspec = TEspec + Convert.ToDecimal(reader("TEspec"))
                        If Not IsDBNull(reader("TRegal135")) Then TRegal135 = TRegal135 + Convert.ToDecimal(reader("TRegal135"))
                        If Not IsDBNull(reader("TInt102305")) Then TInt102305 = TInt102305 + Convert.ToDecimal(reader("TInt102305"))
                        If Not IsDBNull(reader("TInt102304")) Then TInt102304 = TInt102304 + Convert.ToDecimal(reader("TInt102304"))
                        If Not IsDBNull(reader("TDivL8")) Then TDivL8 = TDivL8 + Convert.ToDecimal(reader("TDivL8"))
                        If Not IsDBNull(reader("TDPlanPen")) Then TDPlanPen = TDPlanPen + Convert.ToDecimal(reader("TDPlanPen"))
                        If Not IsDBNull(reader("TRemEqDep")) Then TRemEqDep = TRemEqDep + Convert.ToDecimal(reader("TRemEqDep"))
                        If Not IsDBNull(reader("TDiv102325")) Then TDiv102325 = TDiv102325 + Convert.ToDecimal(reader("TDiv102325"))
                        If Not IsDBNull(reader("TDiv106211")) Then TDiv106211 = TDiv106211 + Convert.ToDecimal(reader("TDiv106211"))
                        If Not IsDBNull(reader("TDiv106208")) Then TDiv106208 = TDiv106208 + Convert.ToDecimal(reader("TDiv106208"))

                        ' The R-suffixed sums follow the same add-only-when-not-NULL pattern into
                        ' their own fields.
                        If Not IsDBNull(reader("TSPrestR")) Then TSPrestR = TSPrestR + Convert.ToDecimal(reader("TSPrestR"))
                        If Not IsDBNull(reader("TSPrestCR")) Then TSPrestCR = TSPrestCR + Convert.ToDecimal(reader("TSPrestCR"))
                        If Not IsDBNull(reader("TComisionR")) Then TComisionR = TComisionR + Convert.ToDecimal(reader("TComisionR"))
                        If Not IsDBNull(reader("TRentaR")) Then TRentaR = TRentaR + Convert.ToDecimal(reader("TRentaR"))
                        If Not IsDBNull(reader("TDivR")) Then TDivR = TDivR + Convert.ToDecimal(reader("TDivR"))
                        If Not IsDBNull(reader("TDistSociR")) Then TDistSociR = TDistSociR + Convert.ToDecimal(reader("TDistSociR"))
                        If Not IsDBNull(reader("TOtrPagR")) Then TOtrPagR = TOtrPagR + Convert.ToDecimal(reader("TOtrPagR"))
                        If Not IsDBNull(reader("TRedBrutoR")) Then TRedBrutoR = TRedBrutoR + Convert.ToDecimal(reader("TRedBrutoR"))
                        If Not IsDBNull(reader("TPagIndR")) Then TPagIndR = TPagIndR + Convert.ToDecimal(reader("TPagIndR"))
                        If Not IsDBNull(reader("TVenPropR")) Then TVenPropR = TVenPropR + Convert.ToDecimal(reader("TVenPropR"))
                        If Not IsDBNull(reader("TRegalR")) Then TRegalR = TRegalR + Convert.ToDecimal(reader("TRegalR"))
                        If Not IsDBNull(reader("TSalJorR")) Then TSalJorR = TSalJorR + Convert.ToDecimal(reader("TSalJorR"))
                        If Not IsDBNull(reader("TEspecR")) Then TEspecR = TEspecR + Convert.ToDecimal(reader("TEspecR"))
                        If Not IsDBNull(reader("TRegal135R")) Then TRegal135R = TRegal135R + Convert.ToDecimal(reader("TRegal135R"))
                        If Not IsDBNull(reader("TInt102305R")) Then TInt102305R = TInt102305R + Convert.ToDecimal(reader("TInt102305R"))
                        If Not IsDBNull(reader("TInt102304R")) Then TInt102304R = TInt102304R + Convert.ToDecimal(reader("TInt102304R"))
                        If Not IsDBNull(reader("TDivL8R")) Then TDivL8R = TDivL8R + Convert.ToDecimal(reader("TDivL8R"))
                        If Not IsDBNull(reader("TDPlanPenR")) Then TDPlanPenR = TDPlanPenR + Convert.ToDecimal(reader("TDPlanPenR"))
                        If Not IsDBNull(reader("TRemEqDepR")) Then TRemEqDepR = TRemEqDepR + Convert.ToDecimal(reader("TRemEqDepR"))
                        If Not IsDBNull(reader("TDiv102325R")) Then TDiv102325R = TDiv102325R + Convert.ToDecimal(reader("TDiv102325R"))
                        If Not IsDBNull(reader("TDiv106211R")) Then TDiv106211R = TDiv106211R + Convert.ToDecimal(reader("TDiv106211R"))
                        If Not IsDBNull(reader("TDiv106208R")) Then TDiv106208R = TDiv106208R + Convert.ToDecimal(reader("TDiv106208R"))
                        If Not IsDBNull(reader("TPagTot")) Then TPagTot = TPagTot + Convert.ToDecimal(reader("TPagTot"))
                        If Not IsDBNull(reader("TDiv1112")) Then TDiv1112 = TDiv1112 + Convert.ToDecimal(reader("TDiv1112"))
                        ' TConDeud feeds TConDeuda, another alias that differs from its field
                        ' name.
                        If Not IsDBNull(reader("TConDeud")) Then TConDeuda = TConDeuda + Convert.ToDecimal(reader("TConDeud"))
                        If Not IsDBNull(reader("TGasRem1")) Then TGasRem1 = TGasRem1 + Convert.ToDecimal(reader("TGasRem1"))

                        ' This is the last read of the yearly row; all yearly sums are in their
                        ' fields once the reader closes.
                        If Not IsDBNull(reader("TGasRem2")) Then TGasRem2 = TGasRem2 + Convert.ToDecimal(reader("TGasRem2"))

                    End If ' reader.Read()
                End Using ' reader
            End Using ' command
        End Using ' conDBa

        ' Unlike the yearly totals, the half-year dividend pair is zeroed first. After the
        ' additions below it holds exactly this call's sum, or zero when no rows match.
        TDiv15 = 0 : TDiv15R = 0
        FecC = AnoInUse & "0101"
        ' The upper bound narrows to YYYY0630 inclusive, so a payment dated the thirtieth of June
        ' counts and one dated the first of July does not.
        FecT = AnoInUse & "0630"
        ' This overwrites the shared sql field, whose first query text is no longer needed at this
        ' point.
        sql = "SELECT " &
              "SUM(pDividendos) AS TDiv15, " &
              "SUM(pDividendosR) AS TDiv15R " &
              "FROM pagos WHERE codigo=@Cod AND pFechaSer>=@FecC AND pFechaSer<=@FecT;"
        ' A fresh connection is needed because the first one was disposed when its Using block
        ' ended.
        Using conDBb As New MySqlConnection(GetMariaConString())
            conDBb.Open()
            Using command As New MySqlCommand(sql, conDBb)
                command.Parameters.AddWithValue("@Cod", f)
                command.Parameters.AddWithValue("@FecC", FecC)
                command.Parameters.AddWithValue("@FecT", FecT)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    If reader.Read() Then
                        ' Adding onto the zeroed field has the same effect as assigning the sum,
                        ' and it keeps the pattern used above.
                        If Not IsDBNull(reader("TDiv15")) Then TDiv15 = TDiv15 + Convert.ToDecimal(reader("TDiv15"))
                        If Not IsDBNull(reader("TDiv15R")) Then TDiv15R = TDiv15R + Convert.ToDecimal(reader("TDiv15R"))
                    End If ' reader.Read()
                End Using ' reader
            End Using ' command
        End Using ' conDBb

    End Sub

#End Region
#End Region

End Class
