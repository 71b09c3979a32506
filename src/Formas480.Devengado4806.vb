Imports MySqlConnector
Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds this payee's yearly sums for every payment column of the pagos table into form-level
    ''' totals, then recomputes the first-half dividend totals. Only TDiv15 and TDiv15R are reset
    ''' here. Every other total is added to what it already holds, so those totals must be zeroed
    ''' before a fresh run. Calling the method twice for the same payee doubles them.
    ''' </summary>
    Public Sub GetDevengado4806()

        ' Processes pending window messages before the database work starts, so the form can
        ' repaint. Any event handler that runs during this pump sees the totals before this payee
        ' is added.
        Application.DoEvents()

        ' When flagi is True the method returns before any query, leaving every total and
        ' FecC/FecT exactly as they were.
        If flagi = True Then Exit Sub

        ' The four-digit year followed by month and day gives a yyyyMMdd string. For a year Y,
        ' FecC becomes Y0101 and FecT becomes Y1231, and both ends are inclusive in the WHERE
        ' clause below.
        FecC = AnoInUse & "0101"
        FecT = AnoInUse & "1231"
        ' Aggregates without GROUP BY, so the query yields one row even when the payee has no
        ' payments in the range. In that case every SUM is NULL. Each alias here must match the
        ' name read from the reader below, or Reader.Item throws at run time.
        sql = "SELECT SUM(pTServPres)  AS TSPrest, " &
              "SUM(pSPresCorp)  AS TSPrestC, " &
              "SUM(pComision)   AS TComis, " &
              "SUM(pRenta)      AS TRenta, " &
              "SUM(pDividendos) AS TDiv, " &
              "SUM(pDistSocie)  AS TDistSoc, " &
              "SUM(pOtrosPagos) AS TOtrPag, " &
              "SUM(pReditoBruto) AS TRedBru, " &
              "SUM(pPagIndem)   AS TPagInd, " &
              "SUM(pVentaPropi) AS TVenProp, " &
              "SUM(pRegalias)   AS TRegal, " &
              "SUM(pSalarJorn)  AS TSalJor, " &
              "SUM(pEspectaculos) AS TEspec, " &
              "SUM(pRegalias135) AS TRegal135, " &
              "SUM(pInt102305)  AS TInt102305, " &
              "SUM(pInt102304)  AS TInt102304, " &
              "SUM(pDivFoLey8)  AS TDivL8, " &
              "SUM(pDistPlnPen) AS TDPlanPen, " &
              "SUM(pRemEqDep)   AS TRemEqDep, " &
              "SUM(pServPresR)  AS TSPrestR, " &
              "SUM(pSPresCorpR) AS TSPrestCR, " &
              "SUM(pComisionR)  AS TComisionR, " &
              "SUM(pRentaR)     AS TRentaR, " &
              "SUM(pDividendosR) AS TDivR, " &
              "SUM(pDistSocieR) AS TDistSociR, " &
              "SUM(pOtrosPagosR) AS TOtrPagR, " &
              "SUM(pReditoBrutoR) AS TRedBrutoR, " &
              "SUM(pPagIndemR)  AS TPagIndR, " &
              "SUM(pVentaPropiR) AS TVenPropR, " &
              "SUM(pRegaliasR)  AS TRegalR, " &
              "SUM(pSalarJornR) AS TSalJorR, " &
              "SUM(pEspectaculosR) AS TEspecR, " &
              "SUM(pRegalias135R) AS TRegal135R, " &
              "SUM(pInt102305R) AS TInt102305R, " &
              "SUM(pDivFoLey8R) AS TDivL8R, " &
              "SUM(pDistPlnPenR) AS TDPlanPenR, " &
              "SUM(pInt102304R) AS TInt102304R, " &
              "SUM(pRemEqDepR)  AS TRemEqDepR, " &
              "SUM(pDiv102325)  AS TDiv102325, " &
              "SUM(pDiv106211)  AS TDiv106211, " &
              "SUM(pDiv106208)  AS TDiv106208, " &
              "SUM(pDiv102325R) AS TDiv102325R, " &
              "SUM(pDiv106211R) AS TDiv106211R, " &
              "SUM(pDiv106208R) AS TDiv106208R, " &
              "SUM(pPagTotal)   AS TPagTot " &
              "FROM pagos WHERE codigo = @codigo AND pFechaSer >= @fecC AND pFechaSer <= @fecT"

        ' Each query opens its own connection, and the Using blocks dispose the reader, command
        ' and connection even if a read or conversion throws.
        Using conn As New MySqlConnector.MySqlConnection(GetMariaConString)
            conn.Open()
            Using Comm As New MySqlConnector.MySqlCommand(sql, conn)
                ' The payee key and both date bounds go in as parameters rather than being
                ' concatenated into the SQL text. The value in f is what @codigo matches against
                ' the codigo column.
                Comm.Parameters.AddWithValue("@codigo", f)
                Comm.Parameters.AddWithValue("@fecC", FecC)
                Comm.Parameters.AddWithValue("@fecT", FecT)
                Using Reader As MySqlConnector.MySqlDataReader = Comm.ExecuteReader()
                    ' Read is true for the single aggregate row. The IsDBNull checks below, not
                    ' this test, handle a payee with no payments.
                    If Reader.Read Then
                        ' Each sum is added only when it is not NULL. For example, two matching
                        ' rows of 100.00 and 50.25 raise TSPrest by 150.25. With no matching rows
                        ' the column is NULL and TSPrest is left unchanged instead of failing in
                        ' Convert.ToDecimal.
                        If IsDBNull(Reader.Item("TSPrest")) = False Then
                            TSPrest = TSPrest + Convert.ToDecimal(Reader.Item("TSPrest"))
                        End If
                        If IsDBNull(Reader.Item("TSPrestC")) = False Then
                            TSPrestC = TSPrestC + Convert.ToDecimal(Reader.Item("TSPrestC"))
                        End If
                        If IsDBNull(Reader.Item("TComis")) = False Then
                            ' The alias and the field differ here (TComis feeds TComision), so
                            ' renaming either side means editing both the SELECT list and this
                            ' read.
                            TComision = TComision + Convert.ToDecimal(Reader.Item("TComis"))
                        End If
                        If IsDBNull(Reader.Item("TRenta")) = False Then
                            TRenta = TRenta + Convert.ToDecimal(Reader.Item("TRenta"))
                        End If
                        If IsDBNull(Reader.Item("TDiv")) = False Then
                            TDiv = TDiv + Convert.ToDecimal(Reader.Item("TDiv"))
                        End If
                        If IsDBNull(Reader.Item("TDistSoc")) = False Then
                            ' The alias TDistSoc feeds the field TDistSoci. The names differ in
                            ' the same way as TRedBru and TRedBruto below.
                            TDistSoci = TDistSoci + Convert.ToDecimal(Reader.Item("TDistSoc"))
                        End If
                        If IsDBNull(Reader.Item("TOtrPag")) = False Then
                            TOtrPag = TOtrPag + Convert.ToDecimal(Reader.Item("TOtrPag"))
                        End If
                        If IsDBNull(Reader.Item("TRedBru")) = False Then
                            TRedBruto = TRedBruto + Convert.ToDecimal(Reader.Item("TRedBru"))
                        End If
                        If IsDBNull(Reader.Item("TPagInd")) = False Then
                            TPagInd = TPagInd + Convert.ToDecimal(Reader.Item("TPagInd"))
                        End If
                        If IsDBNull(Reader.Item("TVenProp")) = False Then
                            TVenProp = TVenProp + Convert.ToDecimal(Reader.Item("TVenProp"))
                        End If
                        If IsDBNull(Reader.Item("TRegal")) = False Then
                            TRegal = TRegal + Convert.ToDecimal(Reader.Item("TRegal"))
                        End If
                        If IsDBNull(Reader.Item("TSalJor")) = False Then
                            TSalJor = TSalJor + Convert.ToDecimal(Reader.Item("TSalJor"))
                        End If
                        If IsDBNull(Reader.Item("TEspec")) = False Then
                            TEspec = TEspec + Convert.ToDecimal(Reader.Item("TEspec"))
                        End If
                        If IsDBNull(Reader.Item("TRegal135")) = False Then
                            TRegal135 = TRegal135 + Convert.ToDecimal(Reader.Item("TRegal135"))
                        End If
                        If IsDBNull(Reader.Item("TInt102305")) = False Then
                            TInt102305 = TInt102305 + Convert.ToDecimal(Reader.Item("TInt102305"))
                        End If
                        If IsDBNull(Reader.Item("TInt102304")) = False Then
                            TInt102304 = TInt102304 + Convert.ToDecimal(Reader.Item("TInt102304"))
                        End If
                        If IsDBNull(Reader.Item("TDivL8")) = False Then
                            TDivL8 = TDivL8 + Convert.ToDecimal(Reader.Item("TDivL8"))
                        End If
                        If IsDBNull(Reader.Item("TDPlanPen")) = False Then
                            TDPlanPen = TDPlanPen + Convert.ToDecimal(Reader.Item("TDPlanPen"))
                        End If
                        If IsDBNull(Reader.Item("TRemEqDep")) = False Then
                            TRemEqDep = TRemEqDep + Convert.ToDecimal(Reader.Item("TRemEqDep"))
                        End If

                        ' These three dividend columns come after pRemEqDep in the SELECT list but
                        ' are read here in their own group. Columns are fetched by alias, so the
                        ' order of reads need not follow the SELECT.
                        If IsDBNull(Reader.Item("TDiv102325")) = False Then
                            TDiv102325 = TDiv102325 + Convert.ToDecimal(Reader.Item("TDiv102325"))
                        End If
                        If IsDBNull(Reader.Item("TDiv106211")) = False Then
                            TDiv106211 = TDiv106211 + Convert.ToDecimal(Reader.Item("TDiv106211"))
                        End If
                        If IsDBNull(Reader.Item("TDiv106208")) = False Then
                            TDiv106208 = TDiv106208 + Convert.ToDecimal(Reader.Item("TDiv106208"))
                        End If

                        ' The R-suffixed sums mirror the columns read above one for one and follow
                        ' the same NULL rule, each into its own R-suffixed total.
                        If IsDBNull(Reader.Item("TSPrestR")) = False Then
                            TSPrestR = TSPrestR + Convert.ToDecimal(Reader.Item("TSPrestR"))
                        End If
                        If IsDBNull(Reader.Item("TSPrestCR")) = False Then
                            TSPrestCR = TSPrestCR + Convert.ToDecimal(Reader.Item("TSPrestCR"))
                        End If
                        If IsDBNull(Reader.Item("TComisionR")) = False Then
                            TComisionR = TComisionR + Convert.ToDecimal(Reader.Item("TComisionR"))
                        End If
                        If IsDBNull(Reader.Item("TRentaR")) = False Then
                            TRentaR = TRentaR + Convert.ToDecimal(Reader.Item("TRentaR"))
                        End If
                        If IsDBNull(Reader.Item("TDivR")) = False Then
                            TDivR = TDivR + Convert.ToDecimal(Reader.Item("TDivR"))
                        End If
                        If IsDBNull(Reader.Item("TDistSociR")) = False Then
                            TDistSociR = TDistSociR + Convert.ToDecimal(Reader.Item("TDistSociR"))
                        End If
                        If IsDBNull(Reader.Item("TOtrPagR")) = False Then
                            TOtrPagR = TOtrPagR + Convert.ToDecimal(Reader.Item("TOtrPagR"))
                        End If
                        If IsDBNull(Reader.Item("TRedBrutoR")) = False Then
                            TRedBrutoR = TRedBrutoR + Convert.ToDecimal(Reader.Item("TRedBrutoR"))
                        End If
                        If IsDBNull(Reader.Item("TPagIndR")) = False Then
                            TPagIndR = TPagIndR + Convert.ToDecimal(Reader.Item("TPagIndR"))
                        End If
                        If IsDBNull(Reader.Item("TVenPropR")) = False Then
                            TVenPropR = TVenPropR + Convert.ToDecimal(Reader.Item("TVenPropR"))
                        End If
                        If IsDBNull(Reader.Item("TRegalR")) = False Then
                            TRegalR = TRegalR + Convert.ToDecimal(Reader.Item("TRegalR"))
                        End If
                        If IsDBNull(Reader.Item("TSalJorR")) = False Then
                            TSalJorR = TSalJorR + Convert.ToDecimal(Reader.Item("TSalJorR"))
                        End If
                        If IsDBNull(Reader.Item("TEspecR")) = False Then
                            TEspecR = TEspecR + Convert.ToDecimal(Reader.Item("TEspecR"))
                        End If
                        If IsDBNull(Reader.Item("TRegal135R")) = False Then
                            TRegal135R = TRegal135R + Convert.ToDecimal(Reader.Item("TRegal135R"))
                        End If
                        ' TInt102304R is read before TInt102305R, the reverse of the SELECT order.
                        ' Lookup by name makes this harmless.
                        If IsDBNull(Reader.Item("TInt102304R")) = False Then
                            TInt102304R = TInt102304R + Convert.ToDecimal(Reader.Item("TInt102304R"))
                        End If
                        If IsDBNull(Reader.Item("TInt102305R")) = False Then
                            TInt102305R = TInt102305R + Convert.ToDecimal(Reader.Item("TInt102305R"))
                        End If
                        If IsDBNull(Reader.Item("TDivL8R")) = False Then
                            TDivL8R = TDivL8R + Convert.ToDecimal(Reader.Item("TDivL8R"))
                        End If
                        If IsDBNull(Reader.Item("TDPlanPenR")) = False Then
                            TDPlanPenR = TDPlanPenR + Convert.ToDecimal(Reader.Item("TDPlanPenR"))
                        End If
                        If IsDBNull(Reader.Item("TRemEqDepR")) = False Then
                            TRemEqDepR = TRemEqDepR + Convert.ToDecimal(Reader.Item("TRemEqDepR"))
                        End If

                        ' The R counterparts of the three dividend columns above, again added only
                        ' when the sum is not NULL.
                        If IsDBNull(Reader.Item("TDiv102325R")) = False Then
                            TDiv102325R = TDiv102325R + Convert.ToDecimal(Reader.Item("TDiv102325R"))
                        End If
                        If IsDBNull(Reader.Item("TDiv106211R")) = False Then
                            TDiv106211R = TDiv106211R + Convert.ToDecimal(Reader.Item("TDiv106211R"))
                        End If
                        If IsDBNull(Reader.Item("TDiv106208R")) = False Then
                            TDiv106208R = TDiv106208R + Convert.ToDecimal(Reader.Item("TDiv106208R"))
                        End If

                    End If
                End Using
            End Using
        End Using

        ' Unlike the yearly totals, these two start from zero on every call. They therefore hold
        ' only the payee passed in this call, even when the yearly totals carry earlier amounts.
        TDiv15 = 0
        TDiv15R = 0

        ' FecC and FecT are overwritten, so after this method returns they hold the half-year
        ' range, Y0101 to Y0630, not the full year. Any code reading them afterwards sees these
        ' values.
        FecC = AnoInUse & "0101"
        FecT = AnoInUse & "0630"
        ' Sums the same pDividendos and pDividendosR columns as the first query over a window that
        ' lies inside the full year. For one call, the half-year result can never exceed what that
        ' call added to TDiv and TDivR.
        sql = "SELECT SUM(pDividendos) AS TDiv15, " &
              "SUM(pDividendosR) AS TDiv15R FROM pagos " &
              "WHERE codigo = @codigo AND pFechaSer >= @fecC AND pFechaSer <= @fecT"

        ' A second connection is opened instead of reusing the first, which the earlier Using
        ' block has already disposed.
        Using conn As New MySqlConnector.MySqlConnection(GetMariaConString)
            conn.Open()
            Using Comm As New MySqlConnector.MySqlCommand(sql, conn)
                Comm.Parameters.AddWithValue("@codigo", f)
                Comm.Parameters.AddWithValue("@fecC", FecC)
                Comm.Parameters.AddWithValue("@fecT", FecT)
                Using Reader As MySqlConnector.MySqlDataReader = Comm.ExecuteReader()
                    ' Same single-row shape as before. A payee with no dividend rows in the first
                    ' half yields NULL sums, and both totals stay at zero.
                    If Reader.Read Then
                        If IsDBNull(Reader.Item("TDiv15")) = False Then
                            ' The total was just set to zero, so this addition amounts to
                            ' assigning the half-year sum.
                            TDiv15 = TDiv15 + Convert.ToDecimal(Reader.Item("TDiv15"))
                        End If
                        ' TDiv15R is filled from pDividendosR by the same NULL-guarded addition,
                        ' starting from its own reset to zero above.
                        If IsDBNull(Reader.Item("TDiv15R")) = False Then
                            TDiv15R = TDiv15R + Convert.ToDecimal(Reader.Item("TDiv15R"))
                        End If
                    End If
                End Using
            End Using
        End Using

    End Sub

End Class
