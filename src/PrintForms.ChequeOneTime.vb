Imports Gnostice.PDFOne.Writer
Imports Infragistics.Win.UltraWinGrid

Partial Module PrintForms

#Region "Get Cheque Lines"
    ''' <summary>
    ''' Turns one check-template field into printed text: the field name in f picks a Select Case
    ''' branch, which reads the matching value from the Pagos payment form into c. The tail of the
    ''' method then copies c into b and calls Imprimir.PrintText at the current cuy position. Most
    ''' amounts come in pairs, a bare value for one placeholder and a labelled line for another, so
    ''' a template picks its layout by the placeholder it uses. Income-type amounts are read from
    ''' vcl after SeleccionarLineaDePago runs. The tax ID, address and dates come from shared
    ''' variables (valor9 to valor14, fca) that must be set before each call, along with f and cuy.
    ''' </summary>
    Public Sub GetChequeOneTime()
        Dim CantidadPagos As String = ""
        Dim pys As Pagos = Pagos
        valor1 = Trim(pys.tbNombre.Text)
        valor2 = Trim(pys.tbInicial.Text)
        valor3 = Trim(pys.tbApePat.Text)
        valor4 = Trim(pys.tbApeMat.Text)
        valor5 = Val(pys.tbPorcRet.Text)
        ' Clearing c first means any field name that matches no Case leaves c empty, and the
        ' method then returns without printing anything.
        c = ""
        Select Case f
            Case "Código Subcontratado - - - - - -"
                c = pys.tbCodigo.Text

            Case "Nombre Subcontratado- - - - - -"
                ' Joins the name parts with single spaces and skips an empty initial or second
                ' surname. For example, "Juan", "", "Pérez", "" builds "Juan Pérez ", and the Trim
                ' below removes the trailing space.
                c = valor1 & " "
                If valor2 <> "" Then c += valor2 & " "
                c += valor3 & " "
                If valor4 <> "" Then c += valor4

                c = Trim(c)
            Case "Seg Soc Subcontratado"
                ' valor14 is not assigned in this method, so it must already hold the tax ID. When
                ' it holds the number 123456789, the mask gives "123-45-6789" (a String would print
                ' the mask itself, so it goes through Val as in the batch checks).
                c = Format(Val(valor14), "###-##-####")
            Case "DireccionToda"
                ' Stores the field name itself as a marker. The print step below checks for this
                ' marker and prints the multi-line address from valor9 to valor13 instead of c.
                c = f

            Case "Departamento--------"
                c = pys.cb1.SelectedItem

            Case "Proyecto------------"
                c = pys.cb2.SelectedItem

            Case "Categoría-----------"
                c = pys.cb3.SelectedItem

            Case "Cantidad Alfabética"
                ' Val turns the final total text into a number, and the String variable then holds
                ' its text form before the conversion to words. Val reads empty or non-numeric
                ' text as 0.
                CantidadPagos = Val(pys.tbTotPagoFinal.Text)
                c = CantToPalabra(CantidadPagos)
                ' A "#Error#" result is blanked, so the amount in words is left off rather than
                ' printing the error marker.
                If c = "#Error#" Then c = ""
            Case "Porciento-----------"
                c = pys.tbDesc7.Text
            Case "100,000.cn"
                c = pys.tbTotPagoFinal.Text

            Case "FechaNom"
                ' The raw fca value prints for "FechaNom", while the period line below passes fca
                ' through DratavioFunctions.FormatFecha first.
                c = fca
            Case "Período Termina en mm/dd/yy"
                c = "Período Termina en " & DratavioFunctions.FormatFecha(fca)
            Case "Fecha Ck"
                c = pys.mbFecImp.Text : c = DratavioFunctions.FormatFecha(c)

            ' The hour-rate fields come in bare and labelled pairs for rate 1 (tbHSR), rate 2
            ' (tbHDR) and rate 3 (tbHMR). Each rate has a first and second box, and the "a"
            ' placeholders read the second box.
            Case "001.00000"
                c = pys.tbHSR1.Text
            Case "Tipo p/Hora 1--: 001.00000"
                c = "Tipo p/Hora 1--: " & pys.tbHSR1.Text
            Case "001.0000a"
                c = pys.tbHSR2.Text
            Case "Tipo p/Hora 1--: 001.0000a"
                c = "Tipo p/Hora 1--: " & pys.tbHSR2.Text
            Case "002.00000"
                c = pys.tbHDR1.Text
            Case "Tipo p/Hora 2--: 002.00000"
                c = "Tipo p/Hora 2--: " & pys.tbHDR1.Text
            Case "002.0000a"
                c = pys.tbHDR2.Text
            Case "Tipo p/Hora 2--: 002.0000a"
                c = "Tipo p/Hora 2--: " & pys.tbHDR2.Text
            Case "003.0000"
                c = pys.tbHMR1.Text
            Case "Tipo p/Hora 3--: 003.00000"
                c = "Tipo p/Hora 3--:" & pys.tbHMR1.Text
            Case "003.0000a"
                c = pys.tbHMR2.Text
            Case "Tipo p/Hora 3--: 003.00000a"
                c = "Tipo p/Hora 3--:" & pys.tbHMR2.Text
            Case "Num Ck"
                c = pys.tbCkNum.Text
            ' Hours and their totals follow the same pattern: the short code prints only the box
            ' text, and the long placeholder prints a label followed by it. Boxes ending in 1 and
            ' 2 are the first and second lines of single, double and time-and-a-half hours.
            Case "120.00hs"            'Horas sencillas
                c = pys.tbPHS1.Text
            Case "Horas Sencillas----: 120.00"
                c = "Horas Sencillas----: " & pys.tbPHS1.Text
            Case "120.0hs1"            'Horas sencillas
                c = pys.tbPHS2.Text
            Case "Horas Sencillas1---: 120.00"
                c = "Horas Sencillas1---: " & pys.tbPHS2.Text

            Case "240.00hd"            'Horas dobles
                c = pys.tbPHD1.Text
            Case "Horas Dobles------: 130.00"
                c = "Horas Dobles------: " & pys.tbPHD1.Text
            Case "240.0hd1"            'Horas dobles
                c = pys.tbPHD2.Text
            Case "Horas Dobles1-----: 130.00"
                c = "Horas Dobles1-----: " & pys.tbPHD2.Text

            Case "140.00t½"      'Horas tiempo y media
                c = pys.tbPHM1.Text
            Case "Horas Tiempo ½--: 140.00"
                c = "Horas Tiempo ½--: " & pys.tbPHM1.Text
            Case "140.0t½1"            'Horas tiempo y media
                c = pys.tbPHM2.Text
            Case "Horas Tiempo ½-1: 140.00"
                c = "Horas Tiempo ½-1: " & pys.tbPHM2.Text
            Case "100,000.ts"
                c = pys.tbTHS1.Text
            Case "Total Sencillo----$100,000.00"
                c = "Total Sencillo----$" & pys.tbTHS1.Text
            Case "100,00.ts1"
                c = pys.tbTHS2.Text
            Case "Total Sencillo1---$100,000.00"
                c = "Total Sencillo1---$" & pys.tbTHS2.Text
            Case "100,000.td"
                c = pys.tbTHD1.Text
            Case "Total Doble-------$200,000.00"
                c = "Total Doble-------$" & pys.tbTHD1.Text
            Case "100,00.td1"
                c = pys.tbTHD2.Text
            Case "Total Doble1------$200,000.00"
                c = "Total Doble1------$" & pys.tbTHD2.Text

            Case "100,000.t½"
                c = pys.tbTHM1.Text
            Case "Total Tiempo ½--$150,000.00"
                c = "Total Tiempo ½--$" & pys.tbTHM1.Text
            Case "100,00.t½1"
                c = pys.tbTHM2.Text
            Case "Total Tiempo ½-1$150,000.00"
                c = "Total Tiempo ½-1$" & pys.tbTHM2.Text
            Case "100,000.tph"
                c = pys.tbTotHora.Text
            Case "Total Por Hora--$150,000.00"
                c = "Total Por Hora--$" & pys.tbTotHora.Text
            Case "100,000.sp"
                c = pys.tbTSp.Text
            Case "Serv Prestados ----$100,000.00"
                c = "Serv Prestados ----$" & pys.tbTSp.Text
            Case "100,000.spc"
                ' Every income-type case calls SeleccionarLineaDePago before it reads vcl, so what
                ' prints is whatever that call leaves in vcl. Indexes 0 to 19 are used, one per
                ' income type, in the order of these cases.
                SeleccionarLineaDePago()
                c = vcl(0)
            Case "Serv Prest Corp---$100,000.00"
                SeleccionarLineaDePago()
                c = "Serv Prest Corp----$" & vcl(0)
            Case "100,000.co"
                SeleccionarLineaDePago()
                c = vcl(1)
            Case "Comisiones--------$100,000.00"
                SeleccionarLineaDePago()
                c = "Comisiones----------$" & vcl(1)
            Case "100,000.ren"
                SeleccionarLineaDePago()
                c = vcl(2)
            Case "Rentas--------------$100,000.00"
                SeleccionarLineaDePago()
                c = "Rentas--------------$" & vcl(2)
            Case "100,000.dv"
                SeleccionarLineaDePago()
                c = vcl(3)
            Case "Dividendos---------$100,000.00"
                SeleccionarLineaDePago()
                c = "Dividendos---------$" & vcl(3)
            Case "100,000Dso"
                SeleccionarLineaDePago()
                c = vcl(4)
            Case "Distr Sociedades-$100,000.00"
                SeleccionarLineaDePago()
                c = "Distr Sociedades-$" & vcl(4)
            Case "100,000Opa"
                SeleccionarLineaDePago()
                c = vcl(5)
            Case "Otros Pagos-------$100,000.00"
                SeleccionarLineaDePago()
                c = "Otros Pagos-------$" & vcl(5)

            Case "100,000.rbr"
                SeleccionarLineaDePago()
                c = vcl(6)
            Case "Redito Bruto------$100,000.00"
                SeleccionarLineaDePago()
                c = "Redito Bruto------$" & vcl(6)
            Case "100,000.pin"
                SeleccionarLineaDePago()
                c = vcl(7)
            Case "Pag Indemnización-$100,000.00"
                SeleccionarLineaDePago()
                c = "Pag Indemnización-$" & vcl(7)
            Case "100,000Vpr"
                SeleccionarLineaDePago()
                c = vcl(8)
            Case "Venta Propiedad---$100,000.00"
                SeleccionarLineaDePago()
                c = "Venta Propiedad---$" & vcl(8)
            Case "100,000reg"
                SeleccionarLineaDePago()
                c = vcl(9)
            Case "Regalías----------$100,000.00"
                SeleccionarLineaDePago()
                c = "Regalías----------$" & vcl(9)

            Case "100,000135"
                SeleccionarLineaDePago()
                c = vcl(10)
            Case "Regalías Ley 135--$100,000.00"
                SeleccionarLineaDePago()
                c = "Regalías Ley 135--$" & vcl(10)

            Case "100,000Sjo"
                SeleccionarLineaDePago()
                c = vcl(11)
            Case "Salarios Jornales---$100,000.00"
                SeleccionarLineaDePago()
                c = "Salarios Jornales---$" & vcl(11)

            Case "100,000Epe"
                SeleccionarLineaDePago()
                c = vcl(12)
            Case "Espectáculos------$100,000.00"
                SeleccionarLineaDePago()
                c = "Espectáculos------$" & vcl(12)

            Case "100,000305"
                SeleccionarLineaDePago()
                c = vcl(13)

            Case "Inter Sec 1023.05-$100,000.00"
                SeleccionarLineaDePago()
                c = "Inter Sec 1023.05-$" & vcl(13)

            Case "100,000F08"
                SeleccionarLineaDePago()
                c = vcl(14)
            Case "Div Fomento Ley 8--$100,000.00"
                SeleccionarLineaDePago()
                c = "Div Fomento Ley 8--$" & vcl(14)

            Case "100,000Dpp"
                SeleccionarLineaDePago()
                c = vcl(15)
            Case "Dt Plan Pensiones-$100,000.00"
                SeleccionarLineaDePago()
                c = "Dt Plan Pensiones-$" & vcl(15)

            Case "100,000Rqd"
                SeleccionarLineaDePago()
                c = vcl(16)
            Case "Remun Eq. Deports-$100,000.00"
                SeleccionarLineaDePago()
                c = "Remun Eq. Deports-$" & vcl(16)
            Case "100,000230"
                SeleccionarLineaDePago()
                c = vcl(17)
            Case "Inter Sec 1023.04-$100,000.00"
                SeleccionarLineaDePago()
                c = "Inter Sec 1023.04-$" & vcl(17)
            Case "100,00.noi"
                SeleccionarLineaDePago()
                c = vcl(18)
            Case "Otros Intereses--$100,000.00"
                SeleccionarLineaDePago()
                c = "Otros Inereses----$" & vcl(18)
            Case "100,00.hvt"
                SeleccionarLineaDePago()
                c = vcl(19)
            Case "Herramientas Virtuales y Technolog"
                SeleccionarLineaDePago()
                c = "Herramientas Virt-$" & vcl(19)
            Case "100,000Cpa"
                c = pys.tbDesc7.Text
            Case "Cant Porc Aplcdo-$100,000.00"
                ' Builds the withholding line from the rounded percentage and the withheld amount.
                ' For example, tbPorcRet "10" and tbDesc7 "150.00" print "Porc Retenido: 10% ---
                ' $150.00".
                c = "Porc Retenido: " + FormatNumber(valor5, 0) + "% --- $" + pys.tbDesc7.Text
            Case "100,00.Df1"
                c = pys.tbDF1.Text
            Case "Deducción Fija 1--$100,000.00"
                c = "Deducción Fija 1--$" + pys.tbDF1.Text
            Case "100,00.Df2"
                c = pys.tbDF2.Text
            Case "Deducción Fija 2--$100,000.00"
                c = "Deducción Fija 2--$" + pys.tbDF2.Text
            Case "100,00.Df3"
                c = pys.tbDF3.Text
            Case "Deducción Fija 3--$100,000.00"
                c = "Deducción Fija 3--$" + pys.tbDF3.Text
            Case "100,00.Df4"
                c = pys.tbDF4.Text
            Case "Deducción Fija 4--$100,000.00"
                c = "Deducción Fija 4--$" + pys.tbDF4.Text

            Case "100,00.PA1"
                c = pys.tbPA1.Text
            Case "Pago Adicional 1--$100,000.00"
                c = "Pago Adicional 1--$" + pys.tbPA1.Text
            Case "100,00.PA2"
                c = pys.tbPA2.Text
            Case "Pago Adicional 2--$100,000.00"
                c = "Pago Adicional 2--$" + pys.tbPA2.Text
            Case "100,00.PA3"
                c = pys.tbPA3.Text
            Case "Pago Adicional 3--$100,000.00"
                c = "Pago Adicional 3--$" + pys.tbPA3.Text
            Case "100,00.PA4"
                c = pys.tbPA4.Text
            Case "Pago Adicional 4--$100,000.00"
                c = "Pago Adicional 4--$" + pys.tbPA4.Text

            Case "100,00.tdf"
                ' Sums the four fixed-deduction boxes, with Val reading an empty box as 0. For
                ' example, "10", "", "5.5", "" give 15.5, and the next line formats that number as
                ' text.
                c = Val(pys.tbDF1.Text) + Val(pys.tbDF2.Text) + Val(pys.tbDF3.Text) + Val(pys.tbDF4.Text)
                c = FormatNumber(c, , 2)
            Case "100,00.tpa"
                ' Same sum-and-format steps for the four extra-payment boxes.
                c = Val(pys.tbPA1.Text) + Val(pys.tbPA2.Text) + Val(pys.tbPA3.Text) + Val(pys.tbPA4.Text)
                c = FormatNumber(c, , 2)

            ' The comment fields print the description text exactly as typed, and an empty
            ' description prints nothing.
            Case "Comentario Adicional"        : c = pys.tbCom.Text

            Case "Comentario Ded Fija 1"       : c = pys.tbDFDes1.Text
            Case "Comentario Ded Fija 2"       : c = pys.tbDFDes2.Text
            Case "Comentario Ded Fija 3"       : c = pys.tbDFDes3.Text
            Case "Comentario Ded Fija 4"       : c = pys.tbDFDes4.Text

            Case "Comentario Pago Adic 1"     : c = pys.tbPADes1.Text
            Case "Comentario Pago Adic 2"     : c = pys.tbPADes2.Text
            Case "Comentario Pago Adic 3"     : c = pys.tbPADes3.Text
            Case "Comentario Pago Adic 4"     : c = pys.tbPADes4.Text

            Case "100,000.Tp"  'Total de pagos
                c = pys.tbTPagos.Text
            Case "Total de Pagos----$100,000.00"
                c = "Total de Pagos----$" & pys.tbTPagos.Text
            Case "100,000Pad"         'Pagos antes de Deducciones
                c = pys.tbTotPagNeto.Text
            Case "Pag antes Ded-----$100,000.00"
                c = "Pag antes Ded-----$" & pys.tbTotPagNeto.Text

            Case "Compañía"
                c = UC(0)

            Case "Totales Fecha (YTD)"
                ' This case only stores the provider code in v and lets GetAndPrintTotales print
                ' the year-to-date block. c stays empty, so the method returns right after the
                ' Select and prints nothing more.
                v = pys.tbCodigo.Text : GetAndPrintTotales()
        End Select

        pys = Nothing

        ' An empty value skips printing and leaves Pas unchanged. This covers unknown field names,
        ' empty boxes, the "#Error#" case and the year-to-date case.
        If c = "" Then Exit Sub

        Pas = True
        Dim im As Imprimir = Imprimir
        ' Prints up to three address lines at 12-unit steps. Starting at cuy 100, valor9 prints at
        ' 100, valor10 prints at 112 when it is not empty, and the city line prints at 124. cuy
        ' stays at its advanced value when the method returns.
        If c = "DireccionToda" Then
            b = valor9 : cuy = cuy : im.PrintText()
            x = 12
            b = valor10
            If b <> "" Then cuy += x : im.PrintText()
            ' The last address line joins valor11, valor12 and valor13 with single spaces between
            ' them.
            b = valor11 & " " & valor12 & " " & valor13
            If b <> "" Then cuy += x : im.PrintText()
        Else
            ' pys was already set to Nothing, so the check number is read from Pagos directly.
            If f = "Num Ck" Then c = Pagos.tbCkNum.Text
            b = c : im.PrintText() : im = Nothing
        End If
    End Sub
#End Region

End Module
