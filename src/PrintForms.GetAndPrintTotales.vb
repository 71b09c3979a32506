Imports MySqlConnector

Partial Module PrintForms

    ''' <summary>
    ''' PCo selects the page section being printed: 1 prints at cuy as it stands, 2 shifts cuy down
    ''' 260 first, and 3 shifts it down 520 first. Each procedure below branches on it the same way.
    ''' </summary>
    Private PCo As Byte
    Private v As String

    ''' <summary>
    ''' Applies the PCo section offset to cuy and then calls Imprimir.PrintText once. Any PCo value
    ''' other than 1, 2 or 3 prints nothing. The offset is added to cuy and left there. For example,
    ''' cuy 100 with PCo 2 leaves cuy at 360 after printing.
    ''' </summary>
    Public Sub VerifyPartAndPrint()


        If PCo = 1 Then 'Se esta empezando la Hoja

            Imprimir.PrintText()

        End If

        If PCo = 2 Then 'Se Continua

            cuy = cuy + 260 'Cambiamos de Hoja

            Imprimir.PrintText()

        End If

        If PCo = 3 Then

            cuy = cuy + 520

            Imprimir.PrintText()

        End If

    End Sub

    Public Sub GetContratadoDir()
        Dim tabla As New DataTable
        Dim qTxt As String
        Dim da As MySqlConnector.MySqlDataAdapter

        ' The Using block closes the connection even if Fill throws. The adapter opens no
        ' connection of its own here, because cn is already open.
        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            cn.Open()

            qTxt = "SELECT * FROM contratados WHERE codigo=@codigo"

            da = New MySqlConnector.MySqlDataAdapter(qTxt, cn)
            ' Variables.b must hold the contractor code when this runs. GetAndPrintTotales later
            ' overwrites Variables.b with print text, so this lookup has to run before it.
            da.SelectCommand.Parameters.AddWithValue("@codigo", Variables.b)

            da.Fill(tabla)

        End Using

        ' With no matching contractor, the procedure returns and leaves RowContratadoActual and
        ' Variables.valor9 to valor15 holding whatever an earlier call stored.
        If tabla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Only the first row is used; any further rows with the same codigo are ignored.
        RowContratadoActual = tabla.Rows(0)

        Variables.valor9 = RowContratadoActual("cDir1").ToString
        Variables.valor10 = RowContratadoActual("cDir2").ToString
        Variables.valor11 = RowContratadoActual("cCiud").ToString
        Variables.valor12 = RowContratadoActual("cPais").ToString
        ' Zip and social security values pass through DratavioFunctions helpers before storing, while
        ' the other fields are copied as text.
        Variables.valor13 = DratavioFunctions.ZipChange(RowContratadoActual("cZip").ToString)
        Variables.valor14 = DratavioFunctions.SSFormatE(RowContratadoActual("cSegSoc").ToString)
        Variables.valor15 = RowContratadoActual("cEmail").ToString

    End Sub

    Public Sub GetAndPrintTotales()


        ' A SUM with no GROUP BY returns exactly one row even when no payment matches, with each
        ' sum NULL. The aliases named here are the keys read through DBNum below.
        Dim SQLBuscar As String = "SELECT SUM(pTotPHora) AS TPHora, SUM(pTServPres) As TSPrest, SUM(pSPresCorp) AS TSPrestC, SUM(pComision) AS TComis, SUM(pRenta) AS TRentas, SUM(pDividendos) AS TDiv, SUM(pDistSocie) AS TDistSoc, SUM(pOtrosPagos) AS TOtrPag, SUM(pReditoBruto) AS TRedBru, SUM(pPagIndem) AS TPagInd, SUM(pVentaPropi) AS TVenProp, SUM(pRegalias) AS TRegal, SUM(PSalarJorn) AS TSalJor, SUM(pEspectaculos) AS TEspec, SUM(pRegalias135) AS TReg135, SUM(pInt102305) AS TInt10305, SUM(pDivFoLey8) AS TDivFo8, SUM(pDistPlnPen) AS TDPlan, SUM(pRemEqDep) AS TRemEq, SUM(PInt102304) AS TInt102304, SUM(pPagTotal) AS TPagoTot, SUM(pPagSujRet) AS TPagSuj, SUM(pPagNSujRet) AS TPagNSuj, SUM(pDedFij1) AS TDed1, SUM(pDedFij2) AS TDed2, SUM(pDedFij3) AS TDed3, SUM(pDedFij4) AS TDed4, SUM(pPagAdic1) AS TPag1, SUM(pPagAdic2) AS TPag2, SUM(pPagAdic3) AS TPag3, SUM(pPagAdic4) AS TPag4, SUM(pOtrosInter) AS TOtrI, SUM(pHerramient) AS THer FROM pagos WHERE codigo=@codigo AND pFechaSer BETWEEN @desde AND @hasta"

        Dim cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
        cn.Open()
        Dim cmd As New MySqlConnector.MySqlCommand(SQLBuscar, cn)
        cmd.Parameters.AddWithValue("@codigo", v)
        ' The year is turned into inclusive bounds by appending fixed month-day text. A year YYYY
        ' gives YYYY0101 to YYYY1231, and BETWEEN includes both ends, so the whole calendar year
        ' is covered.
        cmd.Parameters.AddWithValue("@desde", AnoInUse & "0101")
        cmd.Parameters.AddWithValue("@hasta", AnoInUse & "1231")
        Dim dr As MySqlConnector.MySqlDataReader
        dr = cmd.ExecuteReader
        If dr.Read = False Then
            dr.Close()
            cmd.Dispose()
            cn.Close()
        Else

            ' The four fixed deductions are combined into valCal2 and the four additional payments
            ' into valCal3. Both totals are appended at the end of the line, after every
            ' individual category.
            Variables.valCal2 = DBNum(dr, "TDed1") + DBNum(dr, "TDed2") + DBNum(dr, "TDed3") + DBNum(dr, "TDed4")
            Variables.valCal3 = DBNum(dr, "TPag1") + DBNum(dr, "TPag2") + DBNum(dr, "TPag3") + DBNum(dr, "TPag4")

            ' The line starts with the YTD prefix. Each category with a positive total then
            ' appends a label and the amount formatted to two decimals. Categories that are zero
            ' or negative are left out entirely.
            Variables.b = "YTD: "
            ' After every append, CheckLineLong decides whether the text has grown past 100
            ' characters and must be printed and started over.
            If DBNum(dr, "TPHora") > 0.0 Then

                Variables.b = Variables.b & "TPHora" & " $ " & FormatNumber(DBNum(dr, "TPHora"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TSPrest") > 0.0 Then

                Variables.b = Variables.b & " Serv Prestados" & " $ " & FormatNumber(DBNum(dr, "TSPrest"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TSPrestC") > 0.0 Then

                Variables.b = Variables.b & " Serv Prestados Corp" & " $ " & FormatNumber(DBNum(dr, "TSPrestC"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TComis") > 0.0 Then

                Variables.b = Variables.b & " Comisiones" & " $ " & FormatNumber(DBNum(dr, "TComis"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TRentas") > 0.0 Then

                Variables.b = Variables.b & " Renta" & " $ " & FormatNumber(DBNum(dr, "TRentas"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TDiv") > 0.0 Then

                Variables.b = Variables.b & " Dividendos" & " $ " & FormatNumber(DBNum(dr, "TDiv"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TDistSoc") > 0.0 Then

                Variables.b = Variables.b & " Dist Sociedades" & " $ " & FormatNumber(DBNum(dr, "TDistSoc"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TOtrPag") > 0.0 Then

                Variables.b = Variables.b & " Otros pagos" & " $ " & FormatNumber(DBNum(dr, "TOtrPag"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TRedBru") > 0.0 Then

                Variables.b = Variables.b & " Redito Bruto" & " $ " & FormatNumber(DBNum(dr, "TRedBru"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TPagInd") > 0.0 Then

                Variables.b = Variables.b & " Pagos Indemnización" & " $ " & FormatNumber(DBNum(dr, "TPagInd"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TVenProp") > 0.0 Then

                Variables.b = Variables.b & " Venta Propiedad" & " $ " & FormatNumber(DBNum(dr, "TVenProp"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TRegal") > 0.0 Then

                Variables.b = Variables.b & " Regalías" & " $ " & FormatNumber(DBNum(dr, "TRegal"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TSalJor") > 0.0 Then

                Variables.b = Variables.b & " Salarios/Jornales" & " $ " & FormatNumber(DBNum(dr, "TSalJor"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TEspec") > 0.0 Then

                Variables.b = Variables.b & " Espectáculos" & " $ " & FormatNumber(DBNum(dr, "TEspec"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TReg135") > 0.0 Then

                Variables.b = Variables.b & " Regalías Ley 135-97" & " $ " & FormatNumber(DBNum(dr, "TReg135"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TInt10305") > 0.0 Then

                Variables.b = Variables.b & " Intereses Ley 1023.05" & " $ " & FormatNumber(DBNum(dr, "TInt10305"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TDivFo8") > 0.0 Then

                Variables.b = Variables.b & " Ley 8 Fomento Industrial" & " $ " & FormatNumber(DBNum(dr, "TDivFo8"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TDPlan") > 0.0 Then

                Variables.b = Variables.b & " Dist Plan Pensiones" & " $ " & FormatNumber(DBNum(dr, "TDPlan"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TRemEq") > 0.0 Then

                Variables.b = Variables.b & " Remun. Eq Deportes" & " $ " & FormatNumber(DBNum(dr, "TRemEq"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TInt102304") > 0.0 Then

                Variables.b = Variables.b & " Intereses Ley 1023.04" & " $ " & FormatNumber(DBNum(dr, "TInt102304"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TPagSuj") > 0.0 Then

                Variables.b = Variables.b & " Pagos Sujetos Retencion" & " $ " & FormatNumber(DBNum(dr, "TPagSuj"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TPagNSuj") > 0.0 Then

                Variables.b = Variables.b & " Pagos No Sujetos Retencion" & " $ " & FormatNumber(DBNum(dr, "TPagNSuj"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "TOtrI") > 0.0 Then

                Variables.b = Variables.b & " Otros Intereses" & " $ " & FormatNumber(DBNum(dr, "TOtrI"), 2)

                CheckLineLong()

            End If

            If DBNum(dr, "THer") > 0.0 Then

                Variables.b = Variables.b & " Herramientas Virtual y Tec" & " $ " & FormatNumber(DBNum(dr, "THer"), 2)

                CheckLineLong()

            End If

            ' These two totals go through the same append-and-check step as the categories, so
            ' they can also spill onto a new line.
            If valCal2 > 0 Then

                Variables.b = Variables.b & " Total Deduciones Fijas" & " $ " & FormatNumber(valCal2, 2)

                CheckLineLong()

            End If

            If valCal3 > 0 Then

                Variables.b = Variables.b & " Total Pagos Adicionales" & " $ " & FormatNumber(valCal3, 2)

                CheckLineLong()

            End If

            ' The text left over since the last wrap is printed with the same section offset that
            ' CheckLineLong and VerifyPartAndPrint use.
            If PCo = 2 Then

                cuy = cuy + 260 'Cambiamos de Hoja

            End If

            If PCo = 3 Then

                cuy = cuy + 520

            End If

            ' This call runs after all the categories are appended, even when the line is short.
            ' That is how the tail of the text, or the bare prefix when nothing qualified, reaches
            ' the page.
            Imprimir.PrintText()

            dr.Close()
            cmd.Dispose()
            cn.Close()

        End If

    End Sub


    ''' <summary>
    ''' Flushes the text once it is over 100 characters, clears it, and moves cuy down to the next
    ''' line position.
    ''' </summary>
    Public Sub CheckLineLong()


        ' Short text returns at once, so everything below runs only for text longer than 100
        ' characters.
        If Len(Variables.b) < 101 Then Exit Sub

        If Len(Variables.b) > 100 Then


            If PCo = 2 Then

                cuy = cuy + 260 'Cambiamos de Hoja

            End If

            If PCo = 3 Then

                cuy = cuy + 520

            End If

            Imprimir.PrintText()

            ' The text is cleared after printing, so the next append starts a fresh line with no
            ' prefix.
            Variables.b = ""

        End If

        ' The step after a flush depends on the section. PCo 0 or 1 moves 12. PCo 2 and 3 take
        ' back the offset added before printing and move 12, so the next print lands one line lower.
        If PCo < 2 Then

            cuy = cuy + 12

        ElseIf PCo = 2 Then

            cuy = cuy - 260 + 12

        ElseIf PCo = 3 Then

            cuy = cuy - 520 + 12

        End If


    End Sub

    ''' <summary>
    ''' Writes the check number in valor7 to the payment whose pID equals valx, inside a
    ''' transaction.
    ''' </summary>
    Public Sub saveNumCkAlContratado()

        Dim cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
        cn.Open()
        ' The command is bound to this transaction, so the update is kept only when Commit
        ' succeeds.
        Dim tr As MySqlConnector.MySqlTransaction = cn.BeginTransaction()
        Dim cm As MySqlConnector.MySqlCommand = cn.CreateCommand()
        cm.Transaction = tr

        Try

            Dim qTxt As String = "UPDATE pagos SET pNumeroCk=@numero WHERE pID=@id"

            cm.CommandText = qTxt
            cm.Parameters.AddWithValue("@numero", valor7)
            ' The id is sent as its string form, and the server compares it against pID.
            cm.Parameters.AddWithValue("@id", CStr(valx))
            cm.ExecuteNonQuery()
            tr.Commit()
            cn.Close()
            tr.Dispose()
            cm.Dispose()

        Catch ex As Exception
            ' If any step fails, including ExecuteNonQuery, the update is rolled back and the
            ' exception message is shown to the user instead of being rethrown.
            tr.Rollback()
            cn.Close()
            tr.Dispose()
            cm.Dispose()
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
