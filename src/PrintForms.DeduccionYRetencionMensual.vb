Partial Module PrintForms

    ''' <summary>
    ''' Starts the deductions report. ReDim without Preserve clears vlr to 101 empty slots, the page
    ''' counter goes back to 1, and rows begin at y 200, below the heading. The heading must print
    ''' before Contribuciones.PrintDeduccionMensuales is called.
    ''' </summary>
    Public Sub PrintDeduccionMensual()
        ReDim vlr(100)
        PagNum = 1
        Pan = False
        cuy = 200
        PrintMensualesPorDedHeading()
        Contribuciones.PrintDeduccionMensuales()
    End Sub

    ''' <summary>
    ''' Prints one row from vlr(0) to vlr(3) at fixed x positions and then moves down 10 units, so
    ''' each call relies on the cuy left by the previous one.
    ''' </summary>
    Public Sub PrintDeduccionMensualLine()
        With Imprimir
            ' The totals line gets 4 extra units of space. If the last row printed at 200, cuy is
            ' 210 and the totals print at 214.
            If vlr(0) = "TOTALES" Then
                cuy = cuy + 4
            End If
            cux = 20
            b = vlr(0)
            .PrintText3()
            cux = 134
            b = vlr(1)
            .PrintText3()
            cux = 134
            b = vlr(2)
            .PrintAlignRightWithCeroFont8()
            cux = 220
            b = vlr(3)
            .PrintText3()

            cux = 284
            b = vlr(4)
            .PrintAlignRightWithCeroFont8()
            cux = 370
            b = vlr(5)
            .PrintText3()
            cux = 424
            b = vlr(6)
            .PrintAlignRightWithCeroFont8()
            cux = 510
            b = vlr(7)
            .PrintText3()
            cux = 564
            b = vlr(8)
            .PrintAlignRightWithCeroFont8()
            cux = 650
            b = vlr(9)
            .PrintText3()

            cuy = cuy + 10
        End With
    End Sub

    ''' <summary>
    ''' Prints the yearly summary in two passes over the same rows: first the month labels at x 140
    ''' from y 80 in steps of 14, then the amounts at x 270. Month n sits at 80 + (n - 1) * 14, so
    ''' December is at 234 and the year total label at 248.
    ''' </summary>
    Public Sub PrintRetencionMensual()
        ReDim vlr(100)
        PagNum = 1
        Pan = False
        PrintMensualesRetencionHeading()
        With Imprimir
            cux = 140 : cuy = 80 : cy1 = 14
            b = "ENERO............................................... " : .PrintText()
            cuy = cuy + cy1
            b = "FEBRERO.........................................." : .PrintText()
            cuy = cuy + cy1
            b = "MARZO.............................................." : .PrintText()
            cuy = cuy + cy1
            b = "ABRIL................................................." : .PrintText()
            cuy = cuy + cy1
            b = "MAYO................................................." : .PrintText()
            cuy = cuy + cy1
            b = "JUNIO................................................" : .PrintText()
            cuy = cuy + cy1
            b = "JULIO................................................." : .PrintText()
            cuy = cuy + cy1
            b = "AGOSTO............................................" : .PrintText()
            cuy = cuy + cy1
            b = "SEPTIEMBRE...................................." : .PrintText()
            cuy = cuy + cy1
            b = "OCTUBRE.........................................." : .PrintText()
            cuy = cuy + cy1
            b = "NOVIEMBRE......................................" : .PrintText()
            cuy = cuy + cy1
            b = "DICIEMBRE........................................" : .PrintText()
            cuy = cuy + cy1
            b = "TOTAL DEL AÑO..............................." : .PrintText()
            ' Going back to y 80 lines each amount vt(n) up with its month label; vt(0) is not
            ' printed.
            cuy = 80 : cux = 270
            ' FormatNumber with 2 gives two decimals in the current culture, e.g. 1234.5 becomes
            ' 1,234.50 under en-US.
            b = FormatNumber(vt(1), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(2), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(3), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(4), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(5), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(6), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(7), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(8), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(9), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(10), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(11), 2) : .PrintAlignRight()
            cuy = cuy + cy1
            b = FormatNumber(vt(12), 2) : .PrintAlignRight()
            ' A single rule at 238 sits between December at 234 and the total at 250. The rules at
            ' 252 and 254 form a double underline under valCal1.
            cuy = 238 : cux = 300
            b = StrDup(10, "_") : .PrintText()
            cuy = 250 : cux = 270
            b = FormatNumber(valCal1, 2) : .PrintAlignRight()
            cux = 300 : cuy = 252
            b = StrDup(10, "_") : .PrintText()
            cuy = 254
            b = StrDup(10, "_") : .PrintText()
            .PrintNowFoxit()
        End With
    End Sub

End Module
