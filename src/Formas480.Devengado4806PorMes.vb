Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MySqlConnector
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlServerCe
Imports Infragistics.Win.UltraWinToolbars


Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums every accrued and withheld payment column in pagos for payee f, with pFechaSer between
    ''' FecC and FecT inclusive, and adds each sum into a matching form-level total. Flag then picks
    ''' which of those totals count for the beneficiary kind: valcal is built from the accrued
    ''' totals and valCal1 from the withheld ones. The totals are incremented rather than assigned,
    ''' so they carry over between calls. Repeated calls with different ranges add up each range's
    ''' sums, and the caller must clear the totals before starting a new payee. The connection
    ''' string comes from GetMariaConString.
    ''' </summary>
    Public Sub GetDevengado4806PorMes()
        ' Pending window messages are processed before flagi is read, so a value set while they
        ' run is seen here and stops the query. On that early exit the totals, valcal and valCal1
        ' keep whatever they already held.
        Application.DoEvents()
        If flagi Then
            Exit Sub
        End If

        ' An aggregate without GROUP BY returns exactly one row even when nothing matches, and
        ' each SUM is NULL then or when every value in its column is NULL. Several aliases differ
        ' from the total they feed: TComis feeds TComision, TDistSoc feeds TDistSoci and TRedBru
        ' feeds TRedBruto. Renaming either side therefore needs the other changed too. The bounds
        ' use >= and <=, so payments dated exactly on FecC or FecT are counted.
        sql = "SELECT SUM(pTServPres)  AS TSPrest, SUM(pSPresCorp)  AS TSPrestC, SUM(pComision)   AS TComis, SUM(pRenta)      AS TRenta, SUM(pDividendos) AS TDiv, SUM(pDistSocie)  AS TDistSoc, SUM(pOtrosPagos) AS TOtrPag, SUM(pReditoBruto) AS TRedBru, SUM(pPagIndem)   AS TPagInd, " &
            "SUM(pVentaPropi) AS TVenProp, SUM(pRegalias)   AS TRegal, SUM(pSalarJorn)  AS TSalJor, SUM(pEspectaculos) AS TEspec, SUM(pRegalias135) AS TRegal135, SUM(pInt102305)  AS TInt102305, " &
            "SUM(pInt102304)  AS TInt102304, SUM(pDivFoLey8)  AS TDivL8, SUM(pDistPlnPen) AS TDPlanPen, SUM(pRemEqDep)   AS TRemEqDep, SUM(pServPresR)  AS TSPrestR, SUM(pSPresCorpR) AS TSPrestCR, SUM(pComisionR)  AS TComisionR, SUM(pRentaR)     AS TRentaR, SUM(pDividendosR) AS TDivR, " &
            "SUM(pDistSocieR) AS TDistSociR, SUM(pOtrosPagosR) AS TOtrPagR, SUM(pReditoBrutoR) AS TRedBrutoR, SUM(pPagIndemR)  AS TPagIndR, SUM(pVentaPropiR) AS TVenPropR, SUM(pRegaliasR)  AS TRegalR, SUM(pSalarJornR) AS TSalJorR, SUM(pEspectaculosR) AS TEspecR, SUM(pRegalias135R) AS TRegal135R, " &
            "SUM(pInt102305R) AS TInt102305R, SUM(pDivFoLey8R) AS TDivL8R, SUM(pDistPlnPenR) AS TDPlanPenR, SUM(pInt102304R) AS TInt102304R, SUM(pRemEqDepR)  AS TRemEqDepR, SUM(pPagTotal)   AS TPagTot, SUM(pDiv102325)  AS TDiv102325, SUM(pDiv106211)  AS TDiv106211, SUM(pDiv106208)  AS TDiv106208, " &
             "SUM(pDiv102325R) AS TDiv102325R, SUM(pDiv106211R) AS TDiv106211R, SUM(pDiv106208R) AS TDiv106208R " &
            "FROM pagos WHERE codigo = @codigo AND pFechaSer >= @FecC AND pFechaSer <= @FecT"

        ' The Using blocks close the reader, command and connection even if the query or a
        ' conversion throws. There is no catch, so an exception part way through leaves the totals
        ' already added in place.
        Using connection As New MySqlConnection(GetMariaConString)
            connection.Open()
            Using command As New MySqlCommand(sql, connection)
                ' The payee code and both dates go in as parameters rather than being joined into
                ' the SQL text, so they need no quoting or date formatting.
                command.Parameters.AddWithValue("@codigo", f)
                command.Parameters.AddWithValue("@FecC", FecC)
                command.Parameters.AddWithValue("@FecT", FecT)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    ' With one aggregate row this test passes on every normal run and only guards
                    ' against an empty result.
                    If reader.Read() Then
                        ' A NULL sum is skipped rather than converted, so a range with no payments
                        ' leaves each total at its previous value. Otherwise the sum is added in
                        ' decimal, keeping cents exact. For example, if TSPrest already holds 500
                        ' and the range sums to 120.50, it becomes 620.50.
                        If Not IsDBNull(reader("TSPrest")) Then
                            TSPrest += Convert.ToDecimal(reader("TSPrest"))
                        End If
                        If Not IsDBNull(reader("TSPrestC")) Then
                            TSPrestC += Convert.ToDecimal(reader("TSPrestC"))
                        End If
                        If Not IsDBNull(reader("TComis")) Then
                            TComision += Convert.ToDecimal(reader("TComis"))
                        End If
                        If Not IsDBNull(reader("TRenta")) Then
                            TRenta += Convert.ToDecimal(reader("TRenta"))
                        End If
                        If Not IsDBNull(reader("TDiv")) Then
                            TDiv += Convert.ToDecimal(reader("TDiv"))
                        End If
                        If Not IsDBNull(reader("TDistSoc")) Then
                            TDistSoci += Convert.ToDecimal(reader("TDistSoc"))
                        End If
                        If Not IsDBNull(reader("TOtrPag")) Then
                            TOtrPag += Convert.ToDecimal(reader("TOtrPag"))
                        End If
                        If Not IsDBNull(reader("TRedBru")) Then
                            TRedBruto += Convert.ToDecimal(reader("TRedBru"))
                        End If
                        If Not IsDBNull(reader("TPagInd")) Then
                            TPagInd += Convert.ToDecimal(reader("TPagInd"))
                        End If
                        If Not IsDBNull(reader("TVenProp")) Then
                            TVenProp += Convert.ToDecimal(reader("TVenProp"))
                        End If
                        If Not IsDBNull(reader("TRegal")) Then
                            TRegal += Convert.ToDecimal(reader("TRegal"))
                        End If
                        If Not IsDBNull(reader("TSalJor")) Then
                            TSalJor += Convert.ToDecimal(reader("TSalJor"))
                        End If
                        If Not IsDBNull(reader("TEspec")) Then
                            TEspec += Convert.ToDecimal(reader("TEspec"))
                        End If
                        If Not IsDBNull(reader("TRegal135")) Then
                            TRegal135 += Convert.ToDecimal(reader("TRegal135"))
                        End If
                        If Not IsDBNull(reader("TInt102304")) Then
                            TInt102304 += Convert.ToDecimal(reader("TInt102304"))
                        End If
                        If Not IsDBNull(reader("TInt102305")) Then
                            TInt102305 += Convert.ToDecimal(reader("TInt102305"))
                        End If
                        If Not IsDBNull(reader("TDivL8")) Then
                            TDivL8 += Convert.ToDecimal(reader("TDivL8"))
                        End If
                        If Not IsDBNull(reader("TDPlanPen")) Then
                            TDPlanPen += Convert.ToDecimal(reader("TDPlanPen"))
                        End If
                        If Not IsDBNull(reader("TRemEqDep")) Then
                            TRemEqDep += Convert.ToDecimal(reader("TRemEqDep"))
                        End If
                        If Not IsDBNull(reader("TDiv102325")) Then
                            TDiv102325 += Convert.ToDecimal(reader("TDiv102325"))
                        End If
                        If Not IsDBNull(reader("TDiv106211")) Then
                            TDiv106211 += Convert.ToDecimal(reader("TDiv106211"))
                        End If
                        If Not IsDBNull(reader("TDiv106208")) Then
                            TDiv106208 += Convert.ToDecimal(reader("TDiv106208"))
                        End If

                        ''Retenido
                        If Not IsDBNull(reader("TSPrestR")) Then
                            ' The withheld totals follow the same pattern as the accrued ones.
                            ' Here each R alias feeds the field of the same name.
                            TSPrestR += Convert.ToDecimal(reader("TSPrestR"))
                        End If
                        If Not IsDBNull(reader("TSPrestCR")) Then
                            TSPrestCR += Convert.ToDecimal(reader("TSPrestCR"))
                        End If
                        If Not IsDBNull(reader("TComisionR")) Then
                            TComisionR += Convert.ToDecimal(reader("TComisionR"))
                        End If
                        If Not IsDBNull(reader("TRentaR")) Then
                            TRentaR += Convert.ToDecimal(reader("TRentaR"))
                        End If
                        If Not IsDBNull(reader("TDivR")) Then
                            TDivR += Convert.ToDecimal(reader("TDivR"))
                        End If
                        If Not IsDBNull(reader("TDistSociR")) Then
                            TDistSociR += Convert.ToDecimal(reader("TDistSociR"))
                        End If
                        If Not IsDBNull(reader("TOtrPagR")) Then
                            TOtrPagR += Convert.ToDecimal(reader("TOtrPagR"))
                        End If
                        If Not IsDBNull(reader("TRedBrutoR")) Then
                            TRedBrutoR += Convert.ToDecimal(reader("TRedBrutoR"))
                        End If
                        If Not IsDBNull(reader("TPagIndR")) Then
                            TPagIndR += Convert.ToDecimal(reader("TPagIndR"))
                        End If
                        If Not IsDBNull(reader("TVenPropR")) Then
                            TVenPropR += Convert.ToDecimal(reader("TVenPropR"))
                        End If
                        If Not IsDBNull(reader("TRegalR")) Then
                            TRegalR += Convert.ToDecimal(reader("TRegalR"))
                        End If
                        If Not IsDBNull(reader("TSalJorR")) Then
                            TSalJorR += Convert.ToDecimal(reader("TSalJorR"))
                        End If
                        If Not IsDBNull(reader("TEspecR")) Then
                            TEspecR += Convert.ToDecimal(reader("TEspecR"))
                        End If
                        If Not IsDBNull(reader("TRegal135R")) Then
                            TRegal135R += Convert.ToDecimal(reader("TRegal135R"))
                        End If
                        If Not IsDBNull(reader("TInt102304R")) Then
                            TInt102304R += Convert.ToDecimal(reader("TInt102304R"))
                        End If
                        If Not IsDBNull(reader("TInt102305R")) Then
                            TInt102305R += Convert.ToDecimal(reader("TInt102305R"))
                        End If
                        If Not IsDBNull(reader("TDivL8R")) Then
                            TDivL8R += Convert.ToDecimal(reader("TDivL8R"))
                        End If
                        If Not IsDBNull(reader("TDPlanPenR")) Then
                            TDPlanPenR += Convert.ToDecimal(reader("TDPlanPenR"))
                        End If
                        If Not IsDBNull(reader("TRemEqDepR")) Then
                            TRemEqDepR += Convert.ToDecimal(reader("TRemEqDepR"))
                        End If
                        If Not IsDBNull(reader("TDiv102325R")) Then
                            TDiv102325R += Convert.ToDecimal(reader("TDiv102325R"))
                        End If
                        If Not IsDBNull(reader("TDiv106211R")) Then
                            TDiv106211R += Convert.ToDecimal(reader("TDiv106211R"))
                        End If
                        If Not IsDBNull(reader("TDiv106208R")) Then
                            TDiv106208R += Convert.ToDecimal(reader("TDiv106208R"))
                        End If
                    End If
                End Using
            End Using
        End Using

        ''Segun tipo de Beneficiario
        If Flag = 1 Then
            ' Only Flag values 1, 2 and 3 are handled, and any other value leaves valcal and
            ' valCal1 as they were before the call. Kind 1 is the only one that adds TComision and
            ' TRedBruto. Example: TSPrest 1000, TComision 200, TRenta 300 and all others zero give
            ' valcal 1500.
            valcal = TSPrest + TSPrestC + TComision + TRenta + TInt102304 + TDiv + TDistSoci + TOtrPag + TRedBruto
        End If
        If Flag = 2 Then
            ' Kind 2 is the only one that adds TPagInd, TInt102305 and TDivL8, and it leaves out
            ' TComision, TRenta and TRedBruto. Example: the totals above plus TPagInd 250 give
            ' 1000 + 250 = 1250, since commission and rent are not counted.
            valcal = TSPrest + TSPrestC + TPagInd + TDiv + TRemEqDep + TInt102305 + TInt102304 + TDivL8 + TDistSoci + TOtrPag
        End If
        If Flag = 3 Then
            ' Kind 3 leaves out both service totals, TSPrest and TSPrestC. It is the only kind
            ' that adds TSalJor, TVenProp, TRegal, TRegal135, TEspec, TDiv102325, TDiv106211 and
            ' TDiv106208. TDiv, TDistSoci, TOtrPag and TInt102304 are counted for all three kinds.
            valcal = TSalJor + TRemEqDep + TVenProp + TDiv + TRegal + TRegal135 + TInt102304 + TRenta + TEspec + TDistSoci + TOtrPag + TDiv102325 + TDiv106211 + TDiv106208
        End If
        If Flag = 1 Then
            ' For each kind the withheld result uses exactly the same category list as the accrued
            ' one. A category added to or removed from one formula must be changed in its R
            ' counterpart too, to keep valcal and valCal1 in step.
            valCal1 = TSPrestR + TSPrestCR + TComisionR + TRentaR + TInt102304R + TDivR + TDistSociR + TOtrPagR + TRedBrutoR
        End If
        If Flag = 2 Then
            valCal1 = TSPrestR + TSPrestCR + TPagIndR + TDivR + TRemEqDepR + TInt102305R + TInt102304R + TDivL8R + TDistSociR + TOtrPagR
        End If
        If Flag = 3 Then
            ' valCal1 is assigned, not added to, but it reads the cumulative totals. For kind 3
            ' with TSalJorR 80, TRentaR 20 and the rest zero, it is 100 only when the totals were
            ' cleared before this call.
            valCal1 = TSalJorR + TRemEqDepR + TVenPropR + TDivR + TRegalR + TRegal135R + TInt102304R + TRentaR + TEspecR + TDistSociR + TOtrPagR + TDiv102325R + TDiv106211R + TDiv106208R
        End If

    End Sub

End Class
