Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the shared Variables.rv in place: on entry it holds a printable field name, and on
    ''' exit it holds the sample text previewed for that field. When vx is not 1, the result is a
    ''' short unlabelled sample. When vx = 1, most amount, hour and date fields get a caption
    ''' followed by a value instead. A name with no matching Case leaves rv exactly as it came in.
    ''' vx is cleared at the end on every path, so a caller that wants the captioned form must set
    ''' vx = 1 again before each call.
    ''' </summary>
    Private Sub ChangeCampoPrintUnCk() 'este es para la configuracion de Comprobantes
        ' Each Case must equal the incoming field name exactly, accents, spaces and punctuation
        ' included. For example, "Categoria" without the accent or "Direccion 1" matches nothing
        ' and comes back unchanged.
        Select Case Variables.rv
            Case "Departamento"
                ' These four text fields are padded with dashes to the same width:
                ' "Departamento--------", "Proyecto------------", "Categoría-----------" and
                ' "Porciento-----------" are all 20 characters. Their placeholders therefore line
                ' up in the preview, whatever the length of the name. None of the four has a vx =
                ' 1 variant.
                Variables.rv = "Departamento--------"
            Case "Proyecto"
                Variables.rv = "Proyecto------------"
            Case "Categoría"
                Variables.rv = "Categoría-----------"
            Case "Porciento"
                Variables.rv = "Porciento-----------"
            Case "Fecha del Cheque"
                ' The check date only ever gets the short token "Fecha Ck". The payroll date below
                ' is the only date field with a captioned form.
                Variables.rv = "Fecha Ck"
            Case "Fecha de Nómina"
                Variables.rv = "FechaNom"
                ' With vx = 1, the "FechaNom" token is replaced by a period-end caption that
                ' carries an mm/dd/yy mask rather than a concrete date.
                If vx = 1 Then
                    Variables.rv = "Período Termina en mm/dd/yy"
                End If
            Case "Número Ck"
                Variables.rv = "Num Ck"
            Case "Código Subcontratado"
                ' Subcontractor code and name use spaced dashes rather than solid ones, so these
                ' placeholders run longer than the 20-character department-style fields above.
                Variables.rv = "Código Subcontratado - - - - - -"
            Case "Nombre Subcontratado"
                Variables.rv = "Nombre Subcontratado- - - - - -"
            Case "DireccionToda"
                ' The full-address field maps to its own name, so the result is the same text as
                ' the input. The comment fields and Compañía further down follow the same pattern.
                Variables.rv = "DireccionToda"
            Case "Dirección 1"
                Variables.rv = "Dirección #1 - - - - - - - - -"
            Case "Dirección 2"
                Variables.rv = "Dirección #2 - - - - - - - - -"
            Case "Ciudad"
                Variables.rv = "Ciudad- - - - -"
            Case "País"
                Variables.rv = "País- - - - - -"
            Case "Zona Postal"
                ' The postal code sample is nine characters ("Zip Code-"), a fixed width like the
                ' other short address placeholders.
                Variables.rv = "Zip Code-"
            Case "Cantidad Alfabética"
                ' The amount in words and the numeric amount have no captioned variant, so vx has
                ' no effect on them. The numeric sample "100,000.cn" puts a two-letter tag where
                ' the cents would go.
                Variables.rv = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
            Case "Cantidad Numérica"
                Variables.rv = "100,000.cn"

            ' Every short hour sample is 8 characters. "120.00hs", "240.00hd" and "140.00t½" keep
            ' two decimals. The "1" variants ("120.0hs1", "240.0hd1", "140.0t½1") drop one decimal
            ' to fit the extra tag character in the same 8 positions. The differing tag also tells
            ' the two fields apart on the layout.
            Case "Horas Sencillas"
                Variables.rv = "120.00hs"
                ' The captioned form is a dash-padded label, a colon and a value, as in "Horas
                ' Sencillas----: 120.00". Its value is written independently of the short sample,
                ' so the two forms need not show the same number.
                If vx = 1 Then
                    Variables.rv = "Horas Sencillas----: 120.00"
                End If
            Case "Horas Sencillas1"
                Variables.rv = "120.0hs1"
                If vx = 1 Then
                    Variables.rv = "Horas Sencillas1---: 120.00"
                End If
            Case "Horas Dobles"
                Variables.rv = "240.00hd"
                If vx = 1 Then
                    Variables.rv = "Horas Dobles------: 130.00"
                End If
            Case "Horas Dobles1"
                Variables.rv = "240.0hd1"
                If vx = 1 Then
                    Variables.rv = "Horas Dobles1-----: 130.00"
                End If
            Case "Horas Tiempo y ½"
                Variables.rv = "140.00t½"
                If vx = 1 Then
                    Variables.rv = "Horas Tiempo ½--: 140.00"
                End If
            Case "Horas Tiempo y ½1"
                Variables.rv = "140.0t½1"
                If vx = 1 Then
                    Variables.rv = "Horas Tiempo ½-1: 140.00"
                End If

                'VALORES DE TIPO DE HORAS
            Case "Tipo Hora 1"
                ' Rate samples are 9 characters: "001.00000" for the base field and "001.0000a"
                ' for the "a" field, where the letter replaces the last digit to keep the width.
                Variables.rv = "001.00000"
                If vx = 1 Then
                    ' The base and "a" rate fields share the same caption, "Tipo p/Hora 1--:", so
                    ' in the captioned form only the final character of the value distinguishes
                    ' them. The same holds for types 2 and 3.
                    Variables.rv = "Tipo p/Hora 1--: 001.00000"
                End If
            Case "Tipo Hora 1a"
                Variables.rv = "001.0000a"
                If vx = 1 Then
                    Variables.rv = "Tipo p/Hora 1--: 001.0000a"
                End If
            Case "Tipo Hora 2"
                Variables.rv = "002.00000"
                If vx = 1 Then
                    Variables.rv = "Tipo p/Hora 2--: 002.00000"
                End If
            Case "Tipo Hora 2a"
                Variables.rv = "002.0000a"
                If vx = 1 Then
                    Variables.rv = "Tipo p/Hora 2--: 002.0000a"
                End If
            Case "Tipo Hora 3"
                Variables.rv = "003.00000"
                If vx = 1 Then
                    Variables.rv = "Tipo p/Hora 3--: 003.00000"
                End If
            Case "Tipo Hora 3a"
                Variables.rv = "003.0000a"
                If vx = 1 Then
                    Variables.rv = "Tipo p/Hora 3--: 003.0000a"
                End If

                'TOTALES POR TIPO HORA Y Más
            Case "Total Sencillo"
                ' Totals by hour type use "100,000" plus a dot and a tag. "100,000.ts" is 10
                ' characters, and "100,00.ts1" also stays at 10 by dropping a zero to make room
                ' for the "1". "100,000.tph" runs to 11.
                Variables.rv = "100,000.ts"
                If vx = 1 Then
                    ' Captioned totals pad the label with dashes up to a "$" amount. For example,
                    ' "Total Sencillo----" and "Total Doble-------" are both 18 characters before
                    ' "$100,000.00", so their amounts start in the same column.
                    Variables.rv = "Total Sencillo----$100,000.00"
                End If
            Case "Total Sencillo1"
                Variables.rv = "100,00.ts1"
                If vx = 1 Then
                    Variables.rv = "Total Sencillo1---$100,000.00"
                End If
            Case "Total Doble"
                Variables.rv = "100,000.td"
                If vx = 1 Then
                    Variables.rv = "Total Doble-------$200,000.00"
                End If
            Case "Total Doble1"
                Variables.rv = "100,00.td1"
                If vx = 1 Then
                    Variables.rv = "Total Doble1------$200,000.00"
                End If
            Case "Total Tmpo½"
                Variables.rv = "100,000.t½"
                If vx = 1 Then
                    Variables.rv = "Total Tiempo ½--$150,000.00"
                End If
            Case "Total Tmpo½1"
                Variables.rv = "100,00.t½1"
                If vx = 1 Then
                    Variables.rv = "Total Tiempo ½-1$150,000.00"
                End If
            Case "Total por Hora"
                Variables.rv = "100,000.tph"
                If vx = 1 Then
                    ' "Total por Hora" is a fixed sample like every other value here. It is not
                    ' derived from the rate or hour samples above it, and no Case reads another
                    ' field's value.
                    Variables.rv = "Total Por Hora--$150,000.00"
                End If
                'pagos
            Case "Serv Prestados"
                ' Each income-type field follows one pattern: a short "100,000" sample with a
                ' distinct 2–3 character tag, either after a dot ("100,000.sp") or appended
                ' directly ("100,000Dso"). With vx = 1 the sample becomes a dash-padded label plus
                ' "$100,000.00".
                Variables.rv = "100,000.sp"
                If vx = 1 Then
                    Variables.rv = "Serv Prestados ----$100,000.00"
                End If
            Case "Serv Prestados Corp"
                Variables.rv = "100,000.spc"
                If vx = 1 Then
                    Variables.rv = "Serv Prest Corp---$100,000.00"
                End If
            Case "Comisiones"
                Variables.rv = "100,000.co"
                If vx = 1 Then
                    Variables.rv = "Comisiones--------$100,000.00"
                End If
            Case "Rentas"
                Variables.rv = "100,000.ren"
                If vx = 1 Then
                    Variables.rv = "Rentas--------------$100,000.00"
                End If
            Case "Distr Sociedades"
                Variables.rv = "100,000Dso"
                If vx = 1 Then
                    Variables.rv = "Distr Sociedades-$100,000.00"
                End If
            Case "Dividendos"
                Variables.rv = "100,000.dv"
                If vx = 1 Then
                    Variables.rv = "Dividendos---------$100,000.00"
                End If
            Case "Otros Pagos"
                Variables.rv = "100,000Opa"
                If vx = 1 Then
                    Variables.rv = "Otros Pagos-------$100,000.00"
                End If
            Case "Redito Bruto"
                Variables.rv = "100,000.rbr"
                If vx = 1 Then
                    Variables.rv = "Redito Bruto------$100,000.00"
                End If
            Case "Espectaculos"
                Variables.rv = "100,000Epe"
                If vx = 1 Then
                    Variables.rv = "Espectáculos------$100,000.00"
                End If
            Case "Venta de Propiedad"
                Variables.rv = "100,000Vpr"
                If vx = 1 Then
                    Variables.rv = "Venta Propiedad---$100,000.00"
                End If
            Case "Regalías"
                Variables.rv = "100,000reg"
                If vx = 1 Then
                    Variables.rv = "Regalías----------$100,000.00"
                End If
            Case "Regalías135"
                ' The tag here is the digits "135", so the short sample "100,000135" reads as a
                ' single run of digits rather than an amount followed by letters.
                ' "Intereses10305R" and "Intereses10230R" below work the same way with "305" and
                ' "230".
                Variables.rv = "100,000135"
                If vx = 1 Then
                    Variables.rv = "Regalías Ley 135--$100,000.00"
                End If
            Case "Pagos Indemnización"
                Variables.rv = "100,000.pin"
                If vx = 1 Then
                    Variables.rv = "Pag Indemnización-$100,000.00"
                End If

            Case "Div Fomento Ley 8"
                Variables.rv = "100,000F08"
                If vx = 1 Then
                    Variables.rv = "Div Fomento Ley 8--$100,000.00"
                End If
            Case "Intereses10305R"
                Variables.rv = "100,000305"
                If vx = 1 Then
                    Variables.rv = "Inter Sec 1023.05-$100,000.00"
                End If
            Case "Intereses10230R"
                Variables.rv = "100,000230"
                If vx = 1 Then
                    Variables.rv = "Inter Sec 1023.04-$100,000.00"
                End If
            Case "Pagos Remuneracion EQ"
                Variables.rv = "100,000Rqd"
                If vx = 1 Then
                    Variables.rv = "Remun Eq. Deports-$100,000.00"
                End If
            Case "Dist Plan Pensiones"
                Variables.rv = "100,000Dpp"
                If vx = 1 Then
                    Variables.rv = "Dt Plan Pensiones-$100,000.00"
                End If
            Case "Salarios Jornales"
                Variables.rv = "100,000Sjo"
                If vx = 1 Then
                    Variables.rv = "Salarios Jornales---$100,000.00"
                End If
            Case "Pagos antes Deducciones"
                Variables.rv = "100,000Pad"
                If vx = 1 Then
                    Variables.rv = "Pag antes Ded-----$100,000.00"
                End If
            Case "Cant Porc Aplicado"
                Variables.rv = "100,000Cpa"
                If vx = 1 Then
                    Variables.rv = "Cant Porc Aplcdo-$100,000.00"
                End If
            Case "Div 1062.11"
                Variables.rv = "100,000D21"
                If vx = 1 Then
                    Variables.rv = "Div Ley 1062.11--$100,000.00"
                End If
            Case "Div 1062.08"
                Variables.rv = "100,000D08"
                If vx = 1 Then
                    Variables.rv = "Div Ley 1062.08--$100,000.00"
                End If
            Case "Div 1023.25"
                Variables.rv = "100,000D25"
                If vx = 1 Then
                    Variables.rv = "Div Ley 1023.25--$100,000.00"
                End If
            Case "Div 1112.01"
                Variables.rv = "100,000D01"
                If vx = 1 Then
                    Variables.rv = "Div Ley 1112.01--$100,000.00"
                End If
            Case "Condonacion Deuda"
                Variables.rv = "100,000CDe"
                If vx = 1 Then
                    Variables.rv = "Cdonación Deuda--$100,000.00"
                End If
            Case "Prima Seg Pagada"
                Variables.rv = "100,000Pse"
                If vx = 1 Then
                    Variables.rv = "Prima Seg Pag----$100,000.00"
                End If
            Case "Serv Telecom"
                Variables.rv = "100,000Ste"
                If vx = 1 Then
                    Variables.rv = "Telecomunica-----$100,000.00"
                End If
            Case "Anuncios Pagados"
                Variables.rv = "100,000Anu"
                If vx = 1 Then
                    Variables.rv = "Anuncios Pag-----$100,000.00"
                End If
                'TOTAL DE PAGOS & DEDUCCIONES
            Case "Total de Pagos"
                ' The total of payments is a constant like the individual payment samples. It is
                ' not computed from them, so adding a new payment Case does not change it.
                Variables.rv = "100,000.Tp"
                If vx = 1 Then
                    Variables.rv = "Total de Pagos----$100,000.00"
                End If
                'Deducciones
            Case "Deducción Fija 1"
                ' Deductions, additional payments and the categories after the comment fields use
                ' the shorter "100,00." prefix with a three-character tag, which keeps most of
                ' these short samples at 10 characters ("100,00.Df1", "100,00.PA1", "100,00.eel").
                Variables.rv = "100,00.Df1"
                If vx = 1 Then
                    Variables.rv = "Deducción Fija 1--$100,000.00"
                End If
            Case "Deducción Fija 2"
                Variables.rv = "100,00.Df2"
                If vx = 1 Then
                    Variables.rv = "Deducción Fija 2--$100,000.00"
                End If
            Case "Deducción Fija 3"
                Variables.rv = "100,00.Df3"
                If vx = 1 Then
                    Variables.rv = "Deducción Fija 3--$100,000.00"
                End If
            Case "Deducción Fija 4"
                Variables.rv = "100,00.Df4"
                If vx = 1 Then
                    Variables.rv = "Deducción Fija 4--$100,000.00"
                End If
            ' "Total Ded Fija" and "Total Pag Adic" are fixed samples. They do not add up the four
            ' fixed deductions or the four additional payments above them.
            Case "Total Ded Fija"
                Variables.rv = "100,00.tdf"
                If vx = 1 Then
                    Variables.rv = "Total Ded Fija----$100,000.00"
                End If
            Case "Pago Adicional 1"
                Variables.rv = "100,00.PA1"
                If vx = 1 Then
                    Variables.rv = "Pago Adicional 1--$100,000.00"
                End If
            Case "Pago Adicional 2"
                Variables.rv = "100,00.PA2"
                If vx = 1 Then
                    Variables.rv = "Pago Adicional 2--$100,000.00"
                End If
            Case "Pago Adicional 3"
                Variables.rv = "100,00.PA3"
                If vx = 1 Then
                    Variables.rv = "Pago Adicional 3--$100,000.00"
                End If
            Case "Pago Adicional 4"
                Variables.rv = "100,00.PA4"
                If vx = 1 Then
                    Variables.rv = "Pago Adicional 4--$100,000.00"
                End If
            Case "Total Pag Adic"
                Variables.rv = "100,00.tpa"
                If vx = 1 Then
                    Variables.rv = "Total Pago Adici--$100,000.00"
                End If
            Case "Comentario Adicional"
                ' The comment fields return their own names, so the preview shows the field
                ' caption itself. None of them has a vx = 1 variant, and they are unaffected by
                ' vx.
                Variables.rv = "Comentario Adicional"

            Case "Comentario Ded Fija 1"
                Variables.rv = "Comentario Ded Fija 1"
            Case "Comentario Ded Fija 2"
                Variables.rv = "Comentario Ded Fija 2"
            Case "Comentario Ded Fija 3"
                Variables.rv = "Comentario Ded Fija 3"
            Case "Comentario Ded Fija 4"
                Variables.rv = "Comentario Ded Fija 4"
            ' Only the first two additional-payment comment fields have a Case. Any other name of
            ' this kind falls through and keeps its incoming value.
            Case "Comentario Pago Adic 1"
                Variables.rv = "Comentario Pago Adic 1"
            Case "Comentario Pago Adic 2"
                Variables.rv = "Comentario Pago Adic 2"
            ' From here the cases return to amount fields and follow the same two-form rule: a
            ' short "100,00." tag sample, or, when vx = 1, a dash-padded label with "$100,000.00".
            Case "Energía Eléctrica"
                Variables.rv = "100,00.eel"
                If vx = 1 Then
                    Variables.rv = "Energía Eléctrica-$100,000.00"
                End If
            Case "Agua y Alcantarillado"
                Variables.rv = "100,00.aal"
                If vx = 1 Then
                    Variables.rv = "Agua y Alcantari--$100,000.00"
                End If
            Case "Cuotas de Colegiación"
                Variables.rv = "100,00.cdc"
                If vx = 1 Then
                    Variables.rv = "Cuota Colgiación--$100,000.00"
                End If
            Case "Educ Cont Prof y Ofcios"
                Variables.rv = "100,00.ecp"
                If vx = 1 Then
                    Variables.rv = "Ed Cont Prof Ofi--$100,000.00"
                End If
            Case "Cuota Mant Asoc Cond"
                Variables.rv = "100,00.cma"
                If vx = 1 Then
                    Variables.rv = "Cuota Mant Condo--$100,000.00"
                End If
            ' The "B" and "C" dividend fields differ only in their last letter, both in the short
            ' tag ("dsb" and "dsc") and in the caption, so that letter is what tells them apart on
            ' the layout.
            Case "Div Suj Pref Esp-480.6B"
                Variables.rv = "100,00.dsb"
                If vx = 1 Then
                    Variables.rv = "Div Su Tsa Pref B-$100,000.00"
                End If
            Case "Div Suj Pref Esp-480.6C"
                Variables.rv = "100,00.dsc"
                If vx = 1 Then
                    Variables.rv = "Div Su Tsa Pref C-$100,000.00"
                End If
            Case "Div Sujetos al 15%"
                Variables.rv = "100,00.d15"
                If vx = 1 Then
                    Variables.rv = "Div Sujetos 15%---$100,000.00"
                End If
            Case "Div bajo ley 14-2017"
                Variables.rv = "100,00.ds1"
                If vx = 1 Then
                    Variables.rv = "Div Ley 14-2017---$100,000.00"
                End If
            Case "S.Prest. Contr Ind"
                Variables.rv = "100,00.sci"
                If vx = 1 Then
                    Variables.rv = "S.Pres C Indepen--$100,000.00"
                End If
            Case "P. No Sujetos Retención"
                Variables.rv = "100,00.nsr"
                If vx = 1 Then
                    Variables.rv = "Pag No Suj Reten--$100,000.00"
                End If
            Case "P. No Suj Ret. Fuera PR"
                Variables.rv = "100,00.nfp"
                If vx = 1 Then
                    Variables.rv = "Pag NoSuj Fra PR-$100,000.00"
                End If
            Case "Otros Intereses"
                Variables.rv = "100,00.noi"
                If vx = 1 Then
                    Variables.rv = "Otros Intereses--$100,000.00"
                End If
            ' This Case name is long, but the captioned form is cut to "Herramientas Vir" so that
            ' the amount still fits the same dollar-amount layout as the other captioned fields.
            Case "Herramientas Virtuales y Technolog"
                Variables.rv = "100,00.hvt"
                If vx = 1 Then
                    Variables.rv = "Herramientas Vir-$100,000.00"
                End If
            ' The company field maps to its own name and has no captioned form. It is the last
            ' Case, so any name not listed above leaves rv untouched.
            Case "Compañía"
                Variables.rv = "Compañía"
        End Select
        ' Clearing vx here ends the captioned mode after a single call. The reset runs whether or
        ' not a Case matched, so a caller cannot carry vx = 1 into a later call by accident.
        vx = 0
    End Sub
End Class
