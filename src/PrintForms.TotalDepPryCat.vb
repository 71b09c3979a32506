Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Excel
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic

Partial Module PrintForms

    ''' <summary>
    ''' Prints one grand-total column pair in one of three slots on the page, picked by y, which
    ''' moves forward on every call. After the third slot it starts a new page with a fresh heading.
    ''' The left column prints a TOTAL FINAL label, the TTemp count and every TT amount. It then
    ''' works out and prints the total plus extra payments, the fiscal deductions and
    ''' the final net. The right column restarts at a fixed cuy of 94 and prints the matching
    ''' R-suffixed amounts, ending with valCal10. All totals, positions and page counters are shared
    ''' module state that must be filled before this runs.
    ''' </summary>
    Public Sub PrintTotalDepPryCat()
        With Imprimir
            ' y is advanced before it is used, so each call fills the next slot instead of
            ' reprinting the current one.
            y = y + 1
            ' On wrap-around, y goes back to 1, Pan is set, PagNum grows by one and the heading is
            ' printed again. For example, a fourth call lands in slot 1 of a new page numbered
            ' PagNum+1.
            If y > 3 Then
                y = 1
                Pan = True
                PagNum = PagNum + 1
                PrintMensualesPorDepHeading()
            End If
            ' The label sits at cuy 80, just above the figures that start from 82.
            b = "TOTAL FINAL"
            cuy = 80
            ' Each slot prints the label to the right of its base column (cu1+60, cu3+48, cu5+52)
            ' and then resets cux to that base, so every amount below lines up on cu1, cu3 or cu5.
            ' If y is 0 or less after the increment, no branch runs and cux keeps whatever value
            ' it already had.
            If y = 1 Then
                cux = cu1 + 60
                .PrintText()
                cux = cu1
            End If
            If y = 2 Then
                cux = cu3 + 48
                .PrintText()
                cux = cu3
            End If
            If y = 3 Then
                cux = cu5 + 52
                .PrintText()
                cux = cu5
            End If
            cuy = 82
            ' cux is saved as text in f so the count can be printed 66 units to the right and the
            ' column's x can be put back with CInt(f) two lines below.
            f = CStr(cux) 'Captura Posicion en X
            ' The "###" pattern prints whole digits with no decimals and no leading zeros, so a
            ' TTemp of 12 prints as "12" plus two spaces, and a zero count prints as only the
            ' spaces. This row also moves cuy down by cy1, so the first amount below lands at 82
            ' plus twice cy1.
            b = Format(TTemp, "###  ") : cux = cux + 66 : cuy = cuy + cy1 'Sueldo Prestado
            .PrintText()
            cux = CInt(f)
            ' From here on, each row first moves cuy down by cy1 and then prints b right-aligned,
            ' so the order of these pairs is the order of the rows on paper. FormatNumber with 2
            ' decimals adds group separators from the regional settings, so 1234.5 prints as
            ' 1,234.50 under a comma-grouping locale.
            b = FormatNumber(TTSPrest, 2) : cuy = cuy + cy1 'Sueldo Prestado
            .PrintAlignRightWithCero()
            b = FormatNumber(TTSPrestC, 2) : cuy = cuy + cy1 'Sueldo Prestado Confianza
            .PrintAlignRightWithCero()
            b = FormatNumber(TTComision, 2) : cuy = cuy + cy1 'Comisiones
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRenta, 2) : cuy = cuy + cy1 'Renta
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDiv, 2) : cuy = cuy + cy1 'Dividendos
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDistSoci, 2) : cuy = cuy + cy1 'Distribución de las Sociedades Financieras
            .PrintAlignRightWithCero()
            b = FormatNumber(TTOtrPag, 2) : cuy = cuy + cy1 'Otros pagos por servicios personales indeterminados
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRedBruto, 2) : cuy = cuy + cy1 'Reducción por incapacidad y deducciones personales 1a. estimación
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagInd, 2) : cuy = cuy + cy1 'Pagos por indemnizaciones por separación y retiro
            .PrintAlignRightWithCero()
            b = FormatNumber(TTVenProp, 2) : cuy = cuy + cy1 'Venta de lote usado
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRegal, 2) : cuy = cuy + cy1 'Regalías
            .PrintAlignRightWithCero()
            b = FormatNumber(TTSalJor, 2) : cuy = cuy + cy1 'Otros Gastos Programables
            .PrintAlignRightWithCero()
            b = FormatNumber(TTEspec, 2) : cuy = cuy + cy1 'Otros pagos por Especie
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRegal135, 2) : cuy = cuy + cy1 'Regalías Ley 135
            .PrintAlignRightWithCero()
            b = FormatNumber(TTInt102305, 2) : cuy = cuy + cy1 'Intereses por Mutuo Hipotecario 10% Gobierno
            .PrintAlignRightWithCero()
            b = FormatNumber(TTInt102304, 2) : cuy = cuy + cy1 'Intereses por Mutuo Hipotecario 10% Particulares
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivL8, 2) : cuy = cuy + cy1 'Dividendo L8
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDPlanPen, 2) : cuy = cuy + cy1 'Deducciones de Anos Anteriores
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRemEqDep, 2) : cuy = cuy + cy1 'Remanente Equipamiento Departamentos
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPrimaSeg, 2) : cuy = cuy + cy1 'Prima de Seguros
            .PrintAlignRightWithCero()
            b = FormatNumber(TTTelecomu, 2) : cuy = cuy + cy1 'Telecomunicaciones
            .PrintAlignRightWithCero()
            b = FormatNumber(TTAnuncios, 2) : cuy = cuy + cy1 'Anuncios
            .PrintAlignRightWithCero()
            b = FormatNumber(TTEnergiaEle, 2) : cuy = cuy + cy1 'Energía Eléctrica
            .PrintAlignRightWithCero()
            b = FormatNumber(TTAguaAlcant, 2) : cuy = cuy + cy1 'Agua, incluyendo drenaje y alcantarillado
            .PrintAlignRightWithCero()
            b = FormatNumber(TTCuotasCole, 2) : cuy = cuy + cy1 'Cuotas a Colegios Profesionales Campos Profesionales Afines.
            .PrintAlignRightWithCero()
            b = FormatNumber(TTEducProfOf, 2) : cuy = cuy + cy1 'Educación de los Profesores y Oficiales
            .PrintAlignRightWithCero()
            b = FormatNumber(TTMantAsocCo, 2) : cuy = cuy + cy1 'Mantenimiento de Asociaciones de Condóminos
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivLey1417, 2) : cuy = cuy + cy1 'Dividendos L.1417
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDiviSuj15p, 2) : cuy = cuy + cy1 'Dividendos Sujetos al 15%
            .PrintAlignRightWithCero()
            b = FormatNumber(TTContrIndep, 2) : cuy = cuy + cy1 'Contrato Independiente
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivPrefe6B, 2) : cuy = cuy + cy1 'Dividendos Preferentes al 6 %  inciso B )
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivPrefe6C, 2) : cuy = cuy + cy1 'Dividendos Preferentes al 6 %  inciso C )
            .PrintAlignRightWithCero()
            b = FormatNumber(TTNoSujaReta, 2) : cuy = cuy + cy1 'Otras Partidas (Reta) No Sujetas a Retenciones
            .PrintAlignRightWithCero()
            b = FormatNumber(TTNoSujaRetb, 2) : cuy = cuy + cy1 'Otras Partidas (Retb) No Sujetas a Retenciones
            .PrintAlignRightWithCero()
            b = FormatNumber(TTOtrosInter, 2) : cuy = cuy + cy1 'Otros Intereses Reales Efectivamente Pagados por el Contribuyente Persona Física, Incluyendo Créditos de Habitación, Refaccionarios o HIpotecarios.
            .PrintAlignRightWithCero()
            b = FormatNumber(TTHerramient, 2) : cuy = cuy + cy1 'Gastos médicos por Incapacidad o Discapacidad de los Trabajadores Total de herramientas, ropa y otar similares
            .PrintAlignRightWithCero()
            ' valCal7 is printed exactly as it arrives and is not summed from the rows above here.
            ' It must already hold its total before this sub runs, and it also feeds the
            ' subtraction further down.
            b = FormatNumber(valCal7, 2) : cuy = cuy + cy1 'Total Retenciones Y Pagos
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagoAdic1, 2) : cuy = cuy + cy1 'Prestamos Personales con Interes
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagoAdic2, 2) : cuy = cuy + cy1 'Abono a Capital Mutuo Hipotecario o de Cualquier otro Crédito
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagoAdic3, 2) : cuy = cuy + cy1 'Material de Construccion
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagoAdic4, 2) : cuy = cuy + cy1 'Otras partidas No Sujetas A Retenciones
            .PrintAlignRightWithCero()
            ' valCal8 is likewise taken as given and is added to valCal7 in the next step.
            b = FormatNumber(valCal8, 2) : cuy = cuy + cy1 'Total Pagos Adicionales
            .PrintAlignRightWithCero()
            ' Recomputed on every call from the two incoming totals. For example, valCal7 of
            ' 1,000.00 and valCal8 of 250.00 give 1,250.00, the starting figure for the final net.
            valcal11 = valCal7 + valCal8
            b = FormatNumber(valcal11, 2) : cuy = cuy + cy1 'Total Retenciones Y Pagos + Total Pagos Adicionales
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDF1, 2) : cuy = cuy + cy1 'Deducciones Aut. Para Trabajar el Menor Importe de IEPS
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDF2, 2) : cuy = cuy + cy1 'Deducciones Aut. Para Consumir el Menor Importe de IVA
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDF3, 2) : cuy = cuy + cy1 'Deducciones Aut. Para Consumir el Menor Importe de IEPS
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDF4, 2) : cuy = cuy + cy1 'Deducciones Personales
            .PrintAlignRightWithCero()
            ' valCal9 is printed as supplied and is subtracted from valcal11 in the following
            ' step.
            b = FormatNumber(valCal9, 2) : cuy = cuy + cy1 'Total De Deducciones Fiscales.
            .PrintAlignRightWithCero()
            ' Continuing the example, a valCal9 of 100.00 gives 1,250.00 - 100.00 = 1,150.00. Both
            ' valcal11 and valcal are overwritten here, so any other code that reads them
            ' afterwards sees this column's figures.
            valcal = valcal11 - valCal9
            b = FormatNumber(valcal, 2) : cuy = cuy + cy1 'Total Retenciones Y Pagos + Total Pagos Adicionales - Total De Deducciones Fis.
            .PrintAlignRightWithCero()

            ' The right column uses the partner base of the same slot: cu2 with cu1, cu4 with cu3
            ' and cu6 with cu5. With y outside 1 to 3, cux stays where the left column left it.
            If y = 1 Then cux = cu2
            If y = 2 Then cux = cu4
            If y = 3 Then cux = cu6

            ' cuy is reset rather than carried on, so the right column's rows are placed from 94
            ' no matter how many rows the left column printed. Its first amount lands at 94 plus
            ' cy1.
            cuy = 94
            ' Every right-column row follows the same advance-then-print order as the left column,
            ' so a new category added here moves all later rows down by one cy1.
            b = FormatNumber(TTSPrestR, 2) : cuy = cuy + cy1 'Sueldo Prestado
            .PrintAlignRightWithCero()
            b = FormatNumber(TTSPrestCR, 2) : cuy = cuy + cy1 'Sueldo Prestado Confianza
            .PrintAlignRightWithCero()
            b = FormatNumber(TTComisionR, 2) : cuy = cuy + cy1 'Comisiones
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRentaR, 2) : cuy = cuy + cy1 'Renta
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivR, 2) : cuy = cuy + cy1 'Dividendos
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDistSociR, 2) : cuy = cuy + cy1 'Distribución de las Sociedades Financieras
            .PrintAlignRightWithCero()
            b = FormatNumber(TTOtrPagR, 2) : cuy = cuy + cy1 'Otros pagos por servicios personales indeterminados
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRedBrutoR, 2) : cuy = cuy + cy1 'Reducción por incapacidad y deducciones personales 1a. estimación
            .PrintAlignRightWithCero()
            b = FormatNumber(TTPagIndR, 2) : cuy = cuy + cy1 'Pagos por indemnizaciones por separación y retiro
            .PrintAlignRightWithCero()
            b = FormatNumber(TTVenPropR, 2) : cuy = cuy + cy1 'Venta de lote usado
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRegalR, 2) : cuy = cuy + cy1 'Regalías
            .PrintAlignRightWithCero()
            b = FormatNumber(TTSalJorR, 2) : cuy = cuy + cy1 'Otros Gastos Programables
            .PrintAlignRightWithCero()
            b = FormatNumber(TTEspecR, 2) : cuy = cuy + cy1 'Otros pagos por Especie
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRegal135R, 2) : cuy = cuy + cy1 'Regalías Ley 135
            .PrintAlignRightWithCero()
            b = FormatNumber(TTInt102305R, 2) : cuy = cuy + cy1 'Intereses por Mutuo Hipotecario 10% Gobierno
            .PrintAlignRightWithCero()
            b = FormatNumber(TTInt102304R, 2) : cuy = cuy + cy1 'Intereses por Mutuo Hipotecario 10% Particulares
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivL8R, 2) : cuy = cuy + cy1 'Dividendo L8
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDPlanPenR, 2) : cuy = cuy + cy1 'Deducciones de Anos Anteriores
            .PrintAlignRightWithCero()
            b = FormatNumber(TTRemEqDepR, 2) : cuy = cuy + cy1 'Remanente Equipamiento Departamentos
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Prima de Seguros
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Telecomunicaciones
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Anuncios
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Energía Eléctrica
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Agua, incluyendo drenaje y alcantarillado
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Cuotas a Colegios Profesionales Campos Profesionales Afines.
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Educación de los Profesores y Oficiales
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Mantenimiento de Asociaciones de Condóminos
            .PrintAlignRightWithCero()
            ' The L.1417, 15% and preferred-dividend R totals come after the block above, so their
            ' vertical position depends on how many rows precede them in this column.
            b = FormatNumber(TTDivLey1417R, 2) : cuy = cuy + cy1 'Dividendos L.1417
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDiviSuj15pR, 2) : cuy = cuy + cy1 'Dividendos Sujetos al 15%
            .PrintAlignRightWithCero()
            b = FormatNumber(TTContrIndepR, 2) : cuy = cuy + cy1 'Contrato Independiente
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivPrefe6BR, 2) : cuy = cuy + cy1 'Dividendos Preferentes al 6 %  inciso B )
            .PrintAlignRightWithCero()
            b = FormatNumber(TTDivPrefe6CR, 2) : cuy = cuy + cy1 'Dividendos Preferentes al 6 %  inciso C )
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Otras Partidas (Reta) No Sujetas a Retenciones
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Otras Partidas (Retb) No Sujetas a Retenciones
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Otros Intereses Reales Efectivamente Pagados por el Contribuyente Persona Física, Incluyendo Créditos de Habitación, Refaccionarios o HIpotecarios.
            .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 'Herramientas Virt y Tecno
            .PrintAlignRightWithCero()
            ' valCal10 is printed as supplied and closes the right column. When the sub returns,
            ' cux is left at the column's base and cuy at this last row, and the next call
            ' repositions both.
            b = FormatNumber(valCal10, 2) : cuy = cuy + cy1 'Total deducciones personales por cada trabajador
            .PrintAlignRightWithCero()
        End With
    End Sub

End Module
