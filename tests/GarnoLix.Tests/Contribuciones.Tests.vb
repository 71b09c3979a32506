' Contribuciones Mensuales (jobs.md §6): totales del período normal y por grupo, retención y
' deducciones por mes, retención trimestral, Imprimir; sobre pagos/totales hechos como Pagos.SaveTotales.
Imports System.IO

Public Class ContribucionesTests

    ''' <summary>
    ''' Compañía con dos contratados y tres pagos de 2025 (enero: C001 y C002; febrero: C001), y sus
    ''' filas de totales por mes para "&TOTAL", el departamento, el proyecto y la categoría.
    ''' </summary>
    Friend Shared Function Datos(prefijo As String) As String
        Sesion()
        Dim db = Compania(prefijo)
        For Each c As String() In New String()() {New String() {"C001", "JUAN", "DEL", "PUEBLO", "VENTAS", "P1", "A"}, New String() {"C002", "MARIA", "LOPEZ", "RIVERA", "ADMIN", "P2", "B"}}
            Ejecutar($"INSERT INTO `{db}`.contratados (codigo,cActivo,cNombre,cApePat,cApeMat,cDepartamento,cProyecto,cCategoria,cSegSoc,cFechaIng,cSueldo,cTipo1,cTipo2,cTipo3) VALUES (@c,0,@n,@p,@m,@d,@y,@k,'581111111','01022024','1000','12.5','0','0')",
                     "@c", c(0), "@n", c(1), "@p", c(2), "@m", c(3), "@d", c(4), "@y", c(5), "@k", c(6))
        Next
        Pago(db, "C001", "20250115", "VENTAS", "P1", "A", 1000D, 100D, 50D, 20D, 10D, "101")
        Pago(db, "C002", "20250120", "ADMIN", "P2", "B", 2000D, 200D, 0D, 30D, 20D, "102")
        Pago(db, "C001", "20250210", "VENTAS", "P1", "A", 500D, 50D, 0D, 20D, 5D, "103")
        Return db
    End Function

    ''' <summary>Un pago y lo que SaveTotales le suma a totales (fila nueva o sumada) por mes y tipo.</summary>
    Friend Shared Sub Pago(db As String, cod As String, fecha As String, dep As String, proy As String, cat As String,
                           serv As Decimal, ret As Decimal, adic As Decimal, ded As Decimal, horas As Decimal, ck As String)
        Dim n = Valores($"SELECT CONCAT(cNombre,'|',cApePat,'|',cApeMat) FROM `{db}`.contratados WHERE codigo=@c", "@c", cod)(0).Split("|"c)
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pNombre,pApePat,pApeMat,pDepartamento,pProyecto,pCategoria,pFechaSer,pFechaPag,pNumeroCk,pServPres,pTServPres,pServPresR,pPagAdic1,pDedFij1,pHrsSencA,pTotSenA,pPagTotal,pPagSujRet) " &
                 "VALUES (@c,@n,@p,@m,@d,@y,@k,@f,@fp,@ck,@s,@s,@r,@a,@e,@h,@s,@t,@s)",
                 "@c", cod, "@n", n(0), "@p", n(1), "@m", n(2), "@d", dep, "@y", proy, "@k", cat, "@f", fecha,
                 "@fp", fecha.Substring(4, 4) & fecha.Substring(0, 4), "@ck", ck, "@s", serv, "@r", ret, "@a", adic, "@e", ded, "@h", horas,
                 "@t", serv - ret + adic - ded)
        For Each tipo As String In {"&TOTAL", dep, proy, cat}
            Dim m = fecha.Substring(0, 6)
            If Valor($"SELECT 1 FROM `{db}`.totales WHERE tTipo=@t AND tAnoMes=@m", "@t", tipo, "@m", m) Is Nothing Then
                Ejecutar($"INSERT INTO `{db}`.totales (tAnoMes,tTipo) VALUES (@m,@t)", "@m", m, "@t", tipo)
            End If
            Ejecutar($"UPDATE `{db}`.totales SET tServPres=tServPres+@s, tServPresR=tServPresR+@r, tTotPagAd1=tTotPagAd1+@a, tTotDFija1=tTotDFija1+@e, tPagSujRet=tPagSujRet+@s WHERE tTipo=@t AND tAnoMes=@m",
                     "@s", serv, "@r", ret, "@a", adic, "@e", ded, "@t", tipo, "@m", m)
        Next
    End Sub

    ''' <summary>
    ''' La forma por defecto (My.Forms), la misma que MdiMain muestra desde la cinta y el mosaico, tras
    ''' leer los contratados como al abrir la compañía.
    ''' </summary>
    Friend Shared Function Abrir(nombre As String) As Form
        Dim db = Variables.CompanyInUse
        FilesDef.ReadCompanyDefaults()
        Variables.CompanyInUse = db
        Database.ReadContratado()
        Variables.AnoInUseDef = ""
        Dim formas = MisFormas()
        Dim f As Form = formas.GetType().GetProperty(nombre).GetValue(formas)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Texto de la columna col de ug en cada fila, "descripción=valor".</summary>
    Friend Shared Function Filas(ug As Object, col As Object) As List(Of String)
        Dim l As New List(Of String)
        For Each r As Object In ug.Rows
            l.Add(r.Cells(0).Value & "=" & r.Cells(col).Value)
        Next
        Return l
    End Function

    ''' <summary>Pulsa el botón y contesta "Imprimir" en la forma Imprimir; devuelve el nombre y el texto del PDF nuevo.</summary>
    Friend Shared Function ImprimirPdf(boton As Object, Optional contestar As String = "Imprimir") As String
        Dim carpeta = IO.Path.Combine(Variables.AppDir, "Impresos")
        Dim antes = If(IO.Directory.Exists(carpeta), IO.Directory.GetFiles(carpeta, "*.pdf").ToList(), New List(Of String))
        Using c As New Contestador(contestar)
            Clic(boton)
            Assert.True(c.Todo.StartsWith("Imprimir"), c.Todo)
        End Using
        Dim nuevo = IO.Directory.GetFiles(carpeta, "*.pdf").Except(antes).Single()
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & nuevo & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim texto = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return IO.Path.GetFileName(nuevo) & vbLf & texto
    End Function

    ''' <summary>Las palabras del PDF (pdftotext -bbox): texto, página y caja en puntos; cada página da antes una fila "" con su ancho en X1.</summary>
    Friend Shared Function Palabras(archivo As String) As List(Of (Texto As String, Pag As Integer, X0 As Double, Y0 As Double, X1 As Double, Y1 As Double))
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & archivo & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim html = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Dim l As New List(Of (Texto As String, Pag As Integer, X0 As Double, Y0 As Double, X1 As Double, Y1 As Double))
        Dim n = 0
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(html, "<page width=""([\d.]+)""|<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)</word>")
            Dim g = m.Groups
            If g(1).Success Then
                n += 1
                l.Add(("", n, 0, 0, Val(g(1).Value), 0))
            Else
                l.Add((Net.WebUtility.HtmlDecode(g(6).Value), n, Val(g(2).Value), Val(g(3).Value), Val(g(4).Value), Val(g(5).Value)))
            End If
        Next
        Return l
    End Function

    ''' <summary>Pares de palabras de una misma línea cuyas cajas se tocan o se montan (las reglas de "_" aparte).</summary>
    Friend Shared Function Encimadas(archivo As String) As List(Of String)
        Dim w = Palabras(archivo).Where(Function(x) x.Texto.Trim("_"c) <> "").ToList()
        Dim l As New List(Of String)
        For i = 0 To w.Count - 1
            For j = i + 1 To w.Count - 1
                Dim a = w(i), b = w(j)
                If a.Pag = b.Pag AndAlso Math.Min(a.Y1, b.Y1) - Math.Max(a.Y0, b.Y0) > (a.Y1 - a.Y0) / 2 AndAlso Math.Min(a.X1, b.X1) - Math.Max(a.X0, b.X0) > -0.5 Then l.Add(a.Texto & " / " & b.Texto)
            Next
        Next
        Return l
    End Function

    ''' <summary>El texto del PDF que la impresora (cups-pdf, compartida) dejó desde entonces con ese texto; espera hasta 30 s.</summary>
    Friend Shared Function ImpresoraPdf(desde As Date, contiene As String) As String
        Dim carpeta = If(Environment.GetEnvironmentVariable("IMPRESORA_PDF"), "/tmp/impresora-pdf")
        Dim hasta = Now.AddSeconds(30)
        Do
            For Each a In IO.Directory.GetFiles(carpeta, "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) >= desde.AddSeconds(-1))
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & a & """ -") With {.RedirectStandardOutput = True, .RedirectStandardError = True, .UseShellExecute = False})
                Dim t = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If t.Contains(contiene) Then Return t
            Next
            Threading.Thread.Sleep(250)
        Loop Until Now > hasta
        Return ""
    End Function

    <Fact>
    Public Sub TotalesMensualesDelPeriodoEImprimir()
        Dim db = Datos("contr")
        Ejecutar($"UPDATE `{db}`.totales SET tDivLey1417=400, tDivLey1417R=40 WHERE tAnoMes='202501'")
        Dim f = Abrir("Contribuciones")
        Try
            ' "Normal (Sin Sorteo)": la agrupación escogida antes queda guardada en Compdata.CMTot.
            Clic(Campo(f, "rbD1"))
            Clic(Campo(f, "rbC1")) : Clic(Campo(f, "rbT2"))
            Using c As New Contestador()
                Clic(Campo(f, "ub4"))
                Assert.Equal("", c.Todo)
            End Using
            Dim l = Filas(Campo(f, "ug1"), "TOTAL")
            Assert.Contains("Total Subcontratados=2.00", l)
            Assert.Contains("Servicios Prestados=3,500.00", l)
            Assert.Contains("Total Pago Adicional=50.00", l)
            Assert.Contains("Total Deducción Fija=70.00", l)
            Assert.Contains("Total Menos: Ded Fija/Desc=3,880.00", l)
            Assert.Contains("Servicios Prestados=350.00", Filas(Campo(f, "ug1"), "RETENCION"))
            Dim pdf = ImprimirPdf(Campo(f, "ub6"))
            Assert.StartsWith("PrintTotalesMensualesUnaLinea_", pdf)
            Assert.Contains("3,500.00", pdf)
            Assert.Contains("350.00", pdf)
            ' Cada retención en la fila de su categoría: la de Div bajo Ley 14-2017 no baja a otra.
            Assert.Matches("Div bajo Ley 14-2017 +400.00 +40.00", pdf)
            ' Este informe (la variante Foxit) se mide en puntos de la página: "Página 1", en x 550, cae cerca del margen derecho.
            Dim w = Palabras(IO.Path.Combine(Variables.AppDir, "Impresos", pdf.Split(CChar(vbLf))(0)))
            Assert.InRange(w.First(Function(x) x.Texto = "Página").X0 / w(0).X1, 0.85, 0.95)
            ' Un mes con pagos y sin filas de totales, tras uno con Regalías Ley 135: nada queda del anterior.
            Ejecutar($"UPDATE `{db}`.totales SET tRegalias135=300, tRegalias135R=36 WHERE tAnoMes='202501'")
            Ejecutar($"DELETE FROM `{db}`.totales WHERE tAnoMes='202502'")
            For Each mes In {"1", "2"}
                Clic(Campo(f, "ub5")) : Clic(Campo(f, "rbC" & mes)) : Clic(Campo(f, "rbT" & mes))
                Using c As New Contestador()
                    Clic(Campo(f, "ub4"))
                End Using
            Next
            Assert.Contains("Regalías135=0.00", Filas(Campo(f, "ug1"), "RETENCION"))
            Assert.DoesNotContain("36.00", ImprimirPdf(Campo(f, "ub6")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TotalesPorDepartamentoEImprimir()
        Dim db = Datos("contr")
        ' ADMIN (enero) con Regalías 1,000/100, Regalías Ley 135 300/36 y Div bajo Ley 14-2017 400/40: cada una en su fila.
        Ejecutar($"UPDATE `{db}`.totales SET tRegalias=1000, tRegaliasR=100, tRegalias135=300, tRegalias135R=36, tDivLey1417=400, tDivLey1417R=40 WHERE tAnoMes='202501' AND tTipo IN ('&TOTAL','ADMIN','P2','B')")
        ' Un departamento solo, impreso antes: sus totales de retención no pasan al informe de TODOS.
        Dim f = Abrir("Contribuciones")
        Clic(Campo(f, "rbC1")) : Clic(Campo(f, "rbT2"))
        Clic(Campo(f, "rbD2"))
        CType(Campo(f, "ListBox2"), ListBox).SelectedItem = "ADMIN"
        Using c As New Contestador()
            Clic(Campo(f, "ub4"))
        End Using
        Dim una = ImprimirPdf(Campo(f, "ub6"))
        Assert.StartsWith("PrintTotalesMensualesUnaLinea_", una)
        Assert.Matches("Regalías +1,000.00 +100.00", una)
        Assert.Matches("Regalías Ley 135 +300.00 +36.00", una)
        f.Close()
        f = Abrir("Contribuciones")
        Try
            Clic(Campo(f, "rbC1")) : Clic(Campo(f, "rbT2"))
            Clic(Campo(f, "rbD2"))
            Dim lista As ListBox = Campo(f, "ListBox2")
            Assert.Equal({"TODOS", "ADMIN", "VENTAS"}, lista.Items.Cast(Of String)())
            Using c As New Contestador()
                Clic(Campo(f, "ub4"))
                Assert.Equal("", c.Todo)
            End Using
            ' Una columna por departamento con pagos (A = ADMIN, B = VENTAS) y C con el total.
            Assert.Contains("Servicios Prestados=2,000.00", Filas(Campo(f, "ug1"), "A"))
            Assert.Contains("Servicios Prestados=1,500.00", Filas(Campo(f, "ug1"), "B"))
            Assert.Contains("Servicios Prestados=3,500.00", Filas(Campo(f, "ug1"), "C"))
            Assert.Contains("Total Menos Ded Fija=1,510.00", Filas(Campo(f, "ug1"), "B"))
            Assert.Contains("Servicios Prestados=150.00", Filas(Campo(f, "ug1"), "10% de B"))
            Dim pdf = ImprimirPdf(Campo(f, "ub6"))
            Assert.StartsWith("PrintTotalesMensualesPorDep_", pdf)
            Assert.Matches("ADMIN +VENTAS +TOTAL FINAL", pdf)
            Assert.Matches("Servicios Prestados +2,000.00 +200.00 +1,500.00 +150.00 +3,500.00 +350.00", pdf)
            ' El período, la retención de cada departamento en la fila del total y el TOTAL FINAL con sus pagos adicionales y deducciones.
            Assert.Contains("Cubre de Enero 2025 hasta Febrero 2025", pdf)
            Assert.Matches("Regalías +1,000.00 +100.00 +0.00 +0.00 +1,000.00 +100.00", pdf)
            Assert.Matches("Regalías Ley 135 +300.00 +36.00 +0.00 +0.00 +300.00 +36.00", pdf)
            Assert.Matches("Div bajo Ley 14-2017 +400.00 +40.00 +0.00 +0.00 +400.00 +40.00", pdf)
            Assert.Matches("Total de Pagos +3,700.00 +376.00 +1,500.00 +150.00 +5,200.00 +526.00", pdf)
            Assert.Contains("5,250.00", pdf)
            Assert.Matches("Deducción Fija 1 +30.00 +40.00 +70.00", pdf)
            Assert.Matches("Total Menos Ded Fija *3,670.00 +1,510.00 +5,180.00", pdf)
        Finally
            f.Close()
        End Try
    End Sub

    ' Por departamento: los Dividendos 1023.25 entran en el Total de Pagos de su columna y del TOTAL
    ' FINAL; y un mes con pagos pero sin filas de totales da ceros, sin error.
    <Fact>
    Public Sub PorDepartamentoDividendosYMesSinTotales()
        Dim db = Datos("contr")
        Ejecutar($"UPDATE `{db}`.totales SET tDiv102325=400 WHERE tAnoMes='202501' AND tTipo IN ('&TOTAL','ADMIN')")
        Ejecutar($"DELETE FROM `{db}`.totales WHERE tAnoMes='202502'")
        Dim f = Abrir("Contribuciones")
        Try
            Clic(Campo(f, "rbD2"))
            CType(Campo(f, "ListBox2"), ListBox).SelectedItem = "TODOS"
            For Each mes In {"1", "2"}
                Clic(Campo(f, "rbC" & mes)) : Clic(Campo(f, "rbT" & mes))
                Using c As New Contestador()
                    Clic(Campo(f, "ub4"))
                    Assert.Equal("", c.Todo)
                End Using
                If mes = "1" Then
                    Assert.Contains("Total de Pagos=2,400.00", Filas(Campo(f, "ug1"), "A"))
                    Assert.Contains("Total de Pagos=3,400.00", Filas(Campo(f, "ug1"), "C"))
                    Clic(Campo(f, "ub5"))
                End If
            Next
            Assert.Contains("Servicios Prestados=0.00", Filas(Campo(f, "ug1"), "A"))
            Assert.Contains("Total de Pagos=0.00", Filas(Campo(f, "ug1"), "B"))
        Finally
            f.Close()
        End Try
    End Sub

    ' Un pago del último día del mes cuenta en la retención de ese mes.
    <Fact>
    Public Sub RetencionMensualUltimoDiaDelMes()
        Dim db = Datos("contr")
        Pago(db, "C002", "20250131", "ADMIN", "P2", "B", 1000D, 100D, 0D, 0D, 0D, "104")
        Dim f = Abrir("Contribuciones")
        Try
            Using c As New Contestador()
                Clic(Campo(f, "ub40"))
            End Using
            Dim l = Filas(Campo(f, "ug1"), 1)
            Assert.Contains("ENERO=400.00", l)
            Assert.Contains("TOTAL DEL AÑO=450.00", l)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RetencionMensualEImprimir()
        Datos("contr")
        Dim f = Abrir("Contribuciones")
        Try
            Using c As New Contestador()
                Clic(Campo(f, "ub40"))
                Assert.Equal("", c.Todo)
            End Using
            Dim l = Filas(Campo(f, "ug1"), 1)
            Assert.Equal({"ENERO=300.00", "FEBRERO=50.00", "MARZO=0.00", "TOTAL DEL AÑO=350.00"}, l.Where(Function(x) x.StartsWith("ENERO") OrElse x.StartsWith("FEBRERO") OrElse x.StartsWith("MARZO") OrElse x.StartsWith("TOTAL")))
            Dim pdf = ImprimirPdf(Campo(f, "ub6"))
            Assert.StartsWith("PrintRetencionMensual_", pdf)
            Assert.Matches("ENERO\.*\s+300\.00", pdf)
            Assert.Matches("TOTAL DEL AÑO\.*\s+350\.00", pdf)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeduccionesPorMesEImprimir()
        Dim db = Datos("contr")
        Ejecutar($"UPDATE `{db}`.pagos SET pDedFij3=5, pDedFij4=7 WHERE pNumeroCk='103'")
        Dim f = Abrir("Contribuciones")
        Try
            Clic(Campo(f, "rbC1")) : Clic(Campo(f, "rbT2"))
            Using c As New Contestador()
                Clic(Campo(f, "ub41"))
                Assert.Equal("", c.Todo)
            End Using
            Dim ug = Campo(f, "ug2")
            Dim l As New List(Of String)
            For Each r As Object In ug.Rows
                Dim cs As New List(Of String)
                For Each cc As Object In r.Cells : cs.Add(CStr(cc.Value)) : Next
                l.Add(String.Join("|", cs))
            Next
            Assert.Equal({"JUAN DEL PUEBLO|01/15/2025|20.00||0.00||0.00||0.00|", "MARIA LOPEZ RIVERA|01/20/2025|30.00||0.00||0.00||0.00|",
                          "JUAN DEL PUEBLO|02/10/2025|20.00||0.00||5.00||7.00|", "TOTALES||70.00||0.00||5.00||7.00|"}, l)
            ' El grid de deducciones se ve (no queda dentro del Panel1 que se esconde).
            Assert.True(CType(ug, Control).Visible)
            Dim desde = Now
            Dim pdf = ImprimirPdf(Campo(f, "ub6"))
            Assert.StartsWith("PrintDeduccionMensuales_", pdf)
            ' Cada deducción en su columna: DF1 70.00, DF2 en cero, DF3 5.00 y DF4 7.00.
            Assert.Matches("TOTALES +70.00 +0.00 +5.00 +7.00", pdf)
            ' "Imprimir" también manda el grid a la impresora: con su título, los encabezados y las celdas.
            Dim impreso = ImpresoraPdf(desde, "DETALLE DE DEDUCCIONES")
            Assert.Contains("Ded Fija 1", impreso)
            Assert.Matches("MARIA LOPEZ RIVERA +01/20/2025 +30.00", impreso)
            Assert.Matches("TOTALES +70.00", impreso)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RetencionTrimestral()
        Datos("contr")
        Dim f = Abrir("Contribuciones")
        Try
            Clic(Campo(f, "rbIT1"))
            Assert.Equal({"300.00", "50.00", "0.00", "350.00"}, {"RetInd01", "RetInd02", "RetInd03", "RetIndT1"}.Select(Function(n) CStr(Campo(f, n).Text)))
        Finally
            f.Close()
        End Try
    End Sub

    ' Lo que el formulario rehúsa: sin meses (totales y deducciones), por departamento sin escoger
    ' uno, y un período sin pagos.
    <Fact>
    Public Sub RehusaSinMesesSinGrupoOSinData()
        Datos("contr")
        Dim f = Abrir("Contribuciones")
        Try
            For Each b As String In {"ub4", "ub41"}
                Using c As New Contestador()
                    Clic(Campo(f, b))
                    Assert.Contains("Escoja el mes de comienzo y de terminación", c.Todo)
                End Using
            Next
            Clic(Campo(f, "rbC1")) : Clic(Campo(f, "rbD2"))
            CType(Campo(f, "ListBox2"), ListBox).SelectedIndex = -1
            Using c As New Contestador()
                Clic(Campo(f, "ub4"))
                Assert.Equal("EscojaDep", Variables.MsgId)
            End Using
            Clic(Campo(f, "rbD1")) : Clic(Campo(f, "rbC3")) : Clic(Campo(f, "rbT3"))
            Using c As New Contestador()
                Clic(Campo(f, "ub4"))
                Assert.Contains("No existe Data para el período escogido", c.Todo)
            End Using
            Assert.False(CType(Campo(f, "ug1"), Control).Visible)
        Finally
            f.Close()
        End Try
    End Sub
End Class
