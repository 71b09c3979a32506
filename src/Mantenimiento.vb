Imports MySqlConnector

''' <summary>
''' "Verificar y Reconstruir Base de Datos". Verifica las tablas de la compañía en uso (CHECK TABLE y
''' las tablas que el programa necesita), aplica Database.AlterTableOneTime y reconstruye la tabla
''' totales a partir de pagos: por mes (tAnoMes = los seis primeros caracteres de pFechaSer) en las
''' filas que Pagos.SaveTotales mantiene: "&amp;TOTAL", el departamento (si lo hay), el proyecto o
''' "&amp;SNP" y la categoría o "&amp;SNC".
''' </summary>
Public Class Mantenimiento

    ' Tablas sin las cuales la compañía no puede trabajar
    Private ReadOnly TablasRequeridas As String() = {"sysdat", "contratados", "pagos", "totales"}

    ' Columna de totales = columna de pagos que suma (el mismo orden que Pagos.SaveNewRep)
    Private Const MapaTotales As String =
        "tServPres=pTServPres tSPreCorp=pSPresCorp tComision=pComision tRenta=pRenta tDividendos=pDividendos " &
        "tDistrSoc=pDistSocie tOtrosPagos=pOtrosPagos tRedBruto=pReditoBruto tPagosIndem=pPagIndem tVentProp=pVentaPropi " &
        "tRegalias=pRegalias tSalarJorn=pSalarJorn tEspectaculos=pEspectaculos tRegalias135=pRegalias135 tInt102305=pInt102305 " &
        "tDivFoLey8=pDivFoLey8 tDPlanPen=pDistPlnPen tRemEqDep=pRemEqDep tInt102304=pInt102304 tCanPorApl=pCanPorApl " &
        "tPagSujRet=pPagSujRet tPagNSujRet=pPagNSujRet tTotPagAd1=pPagAdic1 tTotPagAd2=pPagAdic2 tTotPagAd3=pPagAdic3 " &
        "tTotPagAd4=pPagAdic4 tTotDFija1=pDedFij1 tTotDFija2=pDedFij2 tTotDFija3=pDedFij3 tTotDFija4=pDedFij4 " &
        "tServPresR=pServPresR tSPreCorpR=pSPresCorpR tComisionR=pComisionR tRentaR=pRentaR tDividendosR=pDividendosR " &
        "tDistrSocR=pDistSocieR tOtrosPagosR=pOtrosPagosR tRedBrutoR=pReditoBrutoR tPagosIndemR=pPagIndemR tVentPropR=pVentaPropiR " &
        "tRegaliasR=pRegaliasR tSalarJornR=pSalarJornR tEspectaculosR=pEspectaculosR tRegalias135R=pRegalias135R " &
        "tInt102305R=pInt102305R tDivFoLey8R=pDivFoLey8R tDPlanPenR=pDistPlnPenR tRemEqDepR=pRemEqDepR tInt102304R=pInt102304R " &
        "tDiv106211=pDiv106211 tDiv106208=pDiv106208 tDiv102325=pDiv102325 tDiv106211R=pDiv106211R tDiv106208R=pDiv106208R " &
        "tDiv102325R=pDiv102325R tDiv1112=pDiv1112 tConDeuda=pConDeuda tGasRem1=pGasRem1 tGasRem2=pGasRem2 tPrimaSeg=pPrimaSeg " &
        "tTelecomu=pTelecomu tAnuncios=pAnuncios tAportL48=pAportL48 tResProvS=pResProvS tEnergiaEle=pEnergiaEle " &
        "tAguaAlcant=pAguaAlcant tCuotasCole=pCuotasCole tEducProfOf=pEducProfOf tMantAsocCo=pMantAsocCo tDivLey1417=pDivLey1417 " &
        "tDiviSuj15p=pDiviSuj15p tContrIndep=pContrIndep tDivPrefe6B=pDivPrefe6B tDivPrefe6C=pDivPrefe6C tNoSujaReta=pNoSujaReta " &
        "tNoSujaRetb=pNoSujaRetb tDivLey1417R=pDivLey1417R tDiviSuj15pR=pDiviSuj15pR tContrIndepR=pContrIndepR " &
        "tDivPrefe6BR=pDivPrefe6BR tDivPrefe6CR=pDivPrefe6CR tOtrosInter=pOtrosInter tHerramient=pHerramient"

    ' La instancia por defecto se vuelve a mostrar: no se enseña el resultado de la vez anterior
    Private Sub Mantenimiento_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then lbResultado.Items.Clear()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnProceder_Click(sender As Object, e As EventArgs) Handles btnProceder.Click
        lbResultado.Items.Clear()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' OrElse short-circuits, so a failed table check skips AlterTableOneTime, and either
            ' failure stops here before totales is touched.
            If Not VerificarTablas() OrElse Not Database.AlterTableOneTime() Then
                ' The cursor is reset before the modal error dialog, so the wait cursor does not
                ' stay while the user reads it.
                Me.Cursor = Cursors.Default
                lbResultado.Items.Add("La verificación encontró problemas.")
                Variables.MsgId = "ErrorCorrupcion"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If

            ' The count is whatever the INSERT reports: one row per (month, tipo) group built from
            ' pagos. Zero means pagos had no row with a usable date.
            Dim filas As Integer = ReconstruirTotales()
            lbResultado.Items.Add("Totales reconstruidos: " & filas & " filas.")
            Me.Cursor = Cursors.Default
            DratavioErrorMsg.Show("La verificación y reconstrucción de la base de datos terminó correctamente.", MsgBoxStyle.Information, "Atención")
        Catch ex As Exception
            ' Exceptions from SHOW TABLES, CHECK TABLE, AlterTableOneTime or the rebuild all end
            ' here. The message goes both to the list and to a dialog, and no totals count is
            ' shown.
            Me.Cursor = Cursors.Default
            lbResultado.Items.Add("Error: " & ex.Message)
            DratavioErrorMsg.Show("No se pudo completar la reconstrucción: " & ex.Message, MsgBoxStyle.Critical, "Atención")
        End Try
    End Sub

    ''' <summary>
    ''' CHECK TABLE de cada tabla de la compañía; False si alguna reporta error o falta una requerida.
    ''' </summary>
    Private Function VerificarTablas() As Boolean
        ' ok starts True and is only ever set to False, so every table is still checked and listed
        ' after the first problem is found.
        Dim ok As Boolean = True
        Dim tablas As New List(Of String)
        Using cn As New MySqlConnection(Database.GetMariaConString())
            cn.Open()
            ' SHOW TABLES lists the default database of the GetMariaConString connection, and its
            ' first column holds each table name.
            Using cmd As New MySqlCommand("SHOW TABLES;", cn)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        tablas.Add(r.GetString(0))
                    End While
                End Using
            End Using

            ' The required names are matched case-insensitively. A missing one adds a "no existe"
            ' line but does not stop the CHECK TABLE pass below.
            For Each req In TablasRequeridas
                If Not tablas.Exists(Function(t) t.Equals(req, StringComparison.OrdinalIgnoreCase)) Then
                    lbResultado.Items.Add(req & ": no existe")
                    ok = False
                End If
            Next

            For Each tbl In tablas
                Dim estado As String = "OK"
                ' Backticks inside the name are doubled, so the name stays a single quoted
                ' identifier. For example, a`b becomes `a``b`.
                Using cmd As New MySqlCommand("CHECK TABLE `" & tbl.Replace("`", "``") & "`;", cn)
                    Using r = cmd.ExecuteReader()
                        ' CHECK TABLE can return several rows for one table. Any error row, or any
                        ' status row other than OK or "already up to date", marks the table. When
                        ' several rows do, the last one's text is kept.
                        While r.Read()
                            Dim tipo As String = r("Msg_type").ToString()
                            Dim texto As String = r("Msg_text").ToString()
                            If tipo.Equals("error", StringComparison.OrdinalIgnoreCase) OrElse
                               (tipo.Equals("status", StringComparison.OrdinalIgnoreCase) AndAlso
                                Not texto.Equals("OK", StringComparison.OrdinalIgnoreCase) AndAlso
                                Not texto.StartsWith("Table is already up to date", StringComparison.OrdinalIgnoreCase)) Then
                                estado = texto
                                ok = False
                            End If
                        End While
                    End Using
                End Using
                ' Each table gets one line, which reads OK when none of its rows were flagged.
                lbResultado.Items.Add(tbl & ": " & estado)
            Next
        End Using
        Return ok
    End Function

    ''' <summary>
    ''' Borra totales y los vuelve a sumar de pagos, todo en una transacción. Devuelve las filas creadas.
    ''' </summary>
    Friend Shared Function ReconstruirTotales() As Integer
        ' MapaTotales is split into name=name pairs, and tCols(i) and pCols(i) stay aligned by
        ' index. Each space-separated token must hold exactly one equals sign.
        Dim tCols As New List(Of String)
        Dim pCols As New List(Of String)
        For Each par In MapaTotales.Split(" "c)
            Dim p = par.Split("="c)
            tCols.Add(p(0))
            pCols.Add(p(1))
        Next

        ' The inner SELECTs rename each pagos column to its totales name, so the sums work on
        ' those aliases. For example, pTServPres AS tServPres feeds SUM(IFNULL(tServPres,0)), and
        ' a null payment counts as 0.
        Dim sumas As String = String.Join(", ", tCols.Select(Function(t) "SUM(IFNULL(" & t & ",0))"))
        Dim origen As String = String.Join(", ", pCols.Select(Function(p, i) p & " AS " & tCols(i)))
        ' The outer WHERE drops any row whose pFechaSer is null or empty, so that payment is
        ' counted in no month.
        Dim mes As String = "LEFT(pFechaSer,6) AS mes"
        ' UNION ALL keeps duplicates, so one payment feeds up to four groups in its month. A
        ' payment with a blank department, project P1 and a blank category adds to &TOTAL, P1 and
        ' &SNC. It is left out of the department branch.
        Dim sql As String =
            "INSERT INTO totales (tAnoMes, tTipo, " & String.Join(", ", tCols) & ") " &
            "SELECT mes, tipo, " & sumas & " FROM (" &
            "SELECT " & mes & ", '&TOTAL' AS tipo, " & origen & " FROM pagos " &
            "UNION ALL SELECT " & mes & ", TRIM(pDepartamento), " & origen & " FROM pagos WHERE TRIM(IFNULL(pDepartamento,''))<>'' " &
            "UNION ALL SELECT " & mes & ", IFNULL(NULLIF(TRIM(pProyecto),''),'&SNP'), " & origen & " FROM pagos " &
            "UNION ALL SELECT " & mes & ", IFNULL(NULLIF(TRIM(pCategoria),''),'&SNC'), " & origen & " FROM pagos" &
            ") x WHERE mes IS NOT NULL AND mes<>'' GROUP BY mes, tipo"

        ' The DELETE and the INSERT share one connection and one transaction, so the rebuild is
        ' applied as a whole.
        Using cn As New MySqlConnection(Database.GetMariaConString())
            cn.Open()
            Using tx As MySqlTransaction = cn.BeginTransaction()
                Using cmd As New MySqlCommand("DELETE FROM totales", cn, tx)
                    cmd.ExecuteNonQuery()
                End Using
                Dim n As Integer
                Using cmd As New MySqlCommand(sql, cn, tx)
                    n = cmd.ExecuteNonQuery()
                End Using
                ' Commit is reached only after both statements succeed. On an exception, the Using
                ' blocks dispose the transaction without Commit, so the emptied table is not kept.
                tx.Commit()
                Return n
            End Using
        End Using
    End Function

End Class
