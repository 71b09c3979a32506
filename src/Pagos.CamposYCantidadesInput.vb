Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports Gnostice.PDFOne

Partial Public Class Pagos
    Inherits Form

    ''' <summary>
    ''' Rebuilds the per-category figures from the eight category rows of the form. First vlc and
    ''' vlr are zeroed. Then combo boxes cbo01 to cbo08 are checked in turn against every category
    ''' label. A match copies that row's paid amount into vlc, its withholding into vlr and, for
    ''' three categories, its rate text into vlp. Combo cboNN reads the boxes numbered one higher,
    ''' so cbo01 pairs with tb02, tbR02 and tbP02. Rows run in order, so a category picked on two
    ''' rows keeps the later row's values, not their sum.
    ''' </summary>
    Private Sub GetCamposYCantidadesInput()
        Dim I As Integer
        ' vlc and vlr keep the amounts as text with '.' as the decimal separator whatever the
        ' user's culture, so the Val that reads them later keeps the cents.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        ' Every vlc slot is reset, index 0 included, so a category chosen on an earlier call but
        ' no longer selected reads 0 instead of its old amount. UBound lets the loop follow
        ' whatever size vlc was declared with.
        For I = 0 To UBound(vlc)
            vlc(I) = 0
        Next I
        ' vlr is cleared the same way. Neither loop touches vlp, so a rate stored earlier stays in
        ' vlp(1) to vlp(3) until one of the rate branches below overwrites it.
        For I = 0 To UBound(vlr)
            vlr(I) = 0
        Next I

        ' Each label gets its own If rather than an ElseIf, so every label is compared for every
        ' row. Since the labels are distinct, at most one branch fires per row. A combo with
        ' nothing selected matches no label and adds nothing. The selected item must equal the
        ' label exactly, accents and punctuation included, or the row is skipped without any
        ' message.
        If cbo01.SelectedItem = "Servicios Prestados Corp" Then
            ' Val reads the leading number of the text, skips blanks, and stops at the first
            ' character it cannot use. It always takes the period as the decimal point. So
            ' "1500.75" gives 1500.75, "1,500" gives 1, and an empty or non-numeric box gives 0.
            vlc(1) = Val(tb02.Text)
            ' For slots 1 to 21 the withholding goes to the same index in vlr, so vlc(n) and
            ' vlr(n) describe the same category throughout that range.
            vlr(1) = Val(tbR02.Text)
        End If
        ' Slot numbers follow the order in which the labels are tested, from Servicios Prestados
        ' Corp at 1 to Herramientas Virtuales y Technolog at 40. All eight rows use the same
        ' number for the same label.
        If cbo01.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb02.Text)
            vlr(2) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Renta" Then
            vlc(3) = Val(tb02.Text)
            vlr(3) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb02.Text)
            vlr(4) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb02.Text)
            vlr(5) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb02.Text)
            vlr(6) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb02.Text)
            vlr(7) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb02.Text)
            vlr(8) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb02.Text)
            vlr(9) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb02.Text)
            vlr(10) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb02.Text)
            vlr(11) = Val(tbR02.Text)
            ' Regalías Ley 135 is the only category in slots 1 to 21 that also records a rate. The
            ' rate goes to vlp(3), assigned straight from the rate box without Val.
            vlp(3) = tbP02.Text
        End If
        If cbo01.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb02.Text)
            vlr(12) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb02.Text)
            vlr(13) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb02.Text)
            vlr(14) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb02.Text)
            vlr(15) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb02.Text)
            vlr(16) = Val(tbR02.Text)
        End If
        ' Several labels are abbreviated strings such as this one. If an item's text differs from
        ' the string here, that category is never collected from any row.
        If cbo01.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb02.Text)
            vlr(17) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb02.Text)
            vlr(18) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb02.Text)
            vlr(19) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb02.Text)
            vlr(20) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb02.Text)
            vlr(21) = Val(tbR02.Text)
        End If
        If cbo01.SelectedItem = "Div Sección 1112.01" Then
            ' Categories 22 to 26 carry only a paid amount, and none of their branches writes vlr.
            ' From here on the vlr indexes no longer track the vlc indexes: vlr(22) belongs to a
            ' different category further down.
            vlc(22) = Val(tb02.Text)
        End If
        If cbo01.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb02.Text)
        End If
        If cbo01.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb02.Text)
        End If
        If cbo01.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb02.Text)
        End If
        If cbo01.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb02.Text)
        End If
        'Servicios Publicos
        If cbo01.SelectedItem = "Energía Eléctrica" Then
            ' From slot 27 on, the amount is assigned from the text box directly instead of
            ' through Val. Any conversion into vlc's element type is therefore VB's implicit one,
            ' not Val's prefix parsing used in the branches above.
            vlc(27) = tb02.Text
        End If
        If cbo01.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb02.Text
        End If
        If cbo01.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb02.Text
        End If
        If cbo01.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb02.Text
        End If
        If cbo01.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb02.Text
        End If
        If cbo01.SelectedItem = "Dividendos bajo ley 14-2017" Then
            ' Categories 32 to 36 keep their withholding in vlr(22) to vlr(26), ten places below
            ' their vlc slot. Pairing vlc(n) with vlr(n) therefore only works up to 21. For
            ' example, vlc(32) goes with vlr(22), and Dividendos Sujetos al 15% pairs vlc(33) with
            ' vlr(23).
            vlc(32) = tb02.Text
            vlr(22) = tbR02.Text
        End If
        If cbo01.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb02.Text
            vlr(23) = tbR02.Text
        End If
        If cbo01.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb02.Text
            vlr(24) = tbR02.Text
        End If
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb02.Text
            vlr(25) = tbR02.Text
            ' The 480.6B and 480.6C dividend categories each save a rate, in vlp(1) and vlp(2).
            ' Together with vlp(3) from Regalías Ley 135, these are the only rate slots this
            ' method writes.
            vlp(1) = tbP02.Text
        End If
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb02.Text
            vlr(26) = tbR02.Text
            ' A row's rate box is read only inside the three rate branches. A rate typed on a row
            ' whose category has no rate is never collected.
            vlp(2) = tbP02.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo01.SelectedItem = "Pagos No Sujetos a Retención" Then
            ' Categories 37 to 40 record only a paid amount, with no vlr or vlp entry on any row.
            vlc(37) = tb02.Text
        End If
        If cbo01.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb02.Text
        End If
        If cbo01.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb02.Text
        End If
        If cbo01.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb02.Text
        End If

        ' The second row repeats the first row's table, using cbo02 with tb03, tbR03 and tbP03 and
        ' writing into the same slots. Because it runs later, choosing a category already chosen
        ' on row 1 leaves row 2's figures. For example, row 1 "Renta" with 100 and row 2 "Renta"
        ' with 250 end with vlc(3) = 250, not 350.
        If cbo02.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb03.Text)
            ' Each row has its own withholding box, so vlr(1) here comes from tbR03, not tbR02.
            vlr(1) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb03.Text)
            vlr(2) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Renta" Then
            vlc(3) = Val(tb03.Text)
            vlr(3) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb03.Text)
            vlr(4) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb03.Text)
            vlr(5) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb03.Text)
            vlr(6) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb03.Text)
            vlr(7) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb03.Text)
            vlr(8) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb03.Text)
            vlr(9) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb03.Text)
            vlr(10) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb03.Text)
            vlr(11) = Val(tbR03.Text)
            ' If two rows both pick Regalías Ley 135, vlp(3) ends with the later row's rate. This
            ' matches how vlc(11) and vlr(11) are overwritten.
            vlp(3) = tbP03.Text
        End If
        If cbo02.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb03.Text)
            vlr(12) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb03.Text)
            vlr(13) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb03.Text)
            vlr(14) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb03.Text)
            vlr(15) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb03.Text)
            vlr(16) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb03.Text)
            vlr(17) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb03.Text)
            vlr(18) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb03.Text)
            vlr(19) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb03.Text)
            vlr(20) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb03.Text)
            vlr(21) = Val(tbR03.Text)
        End If
        If cbo02.SelectedItem = "Div Sección 1112.01" Then
            ' As in the first row, slots 22 to 26 get no vlr write. Choosing one of them leaves
            ' vlr(22) to vlr(26) with whatever a dividend or contractor branch of any row put
            ' there.
            vlc(22) = Val(tb03.Text)
        End If
        If cbo02.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb03.Text)
        End If
        If cbo02.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb03.Text)
        End If
        If cbo02.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb03.Text)
        End If
        If cbo02.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb03.Text)
        End If
        'Servicios Publicos
        If cbo02.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb03.Text
        End If
        If cbo02.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb03.Text
        End If
        If cbo02.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb03.Text
        End If
        If cbo02.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb03.Text
        End If
        If cbo02.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb03.Text
        End If
        If cbo02.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb03.Text
            vlr(22) = tbR03.Text
        End If
        If cbo02.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb03.Text
            vlr(23) = tbR03.Text
        End If
        If cbo02.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            ' Example: cbo02 set to "Serv. Prest. Contratistas Indepen." with tb03 "2000" and
            ' tbR03 "200" assigns "2000" to vlc(34) and "200" to vlr(24), without Val.
            vlc(34) = tb03.Text
            vlr(24) = tbR03.Text
        End If
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb03.Text
            vlr(25) = tbR03.Text
            vlp(1) = tbP03.Text
        End If
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb03.Text
            vlr(26) = tbR03.Text
            vlp(2) = tbP03.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo02.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb03.Text
        End If
        If cbo02.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb03.Text
        End If
        If cbo02.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb03.Text
        End If
        If cbo02.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb03.Text
        End If

        ' The third row uses cbo03 with tb04, tbR04 and tbP04. The slot layout is identical to the
        ' rows above. Adding a category means adding the same branch, with the same slot numbers,
        ' to all eight rows. A row left without the branch ignores that category without any
        ' message.
        If cbo03.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb04.Text)
            vlr(1) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb04.Text)
            vlr(2) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Renta" Then
            vlc(3) = Val(tb04.Text)
            vlr(3) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb04.Text)
            vlr(4) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb04.Text)
            vlr(5) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb04.Text)
            vlr(6) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb04.Text)
            vlr(7) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb04.Text)
            vlr(8) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb04.Text)
            vlr(9) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb04.Text)
            vlr(10) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb04.Text)
            vlr(11) = Val(tbR04.Text)
            ' vlp(3) here comes from tbP04, the rate box on this row, so the rate always travels
            ' with this row's amount and withholding.
            vlp(3) = tbP04.Text
        End If
        If cbo03.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb04.Text)
            vlr(12) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb04.Text)
            vlr(13) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb04.Text)
            vlr(14) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb04.Text)
            vlr(15) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb04.Text)
            vlr(16) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb04.Text)
            vlr(17) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb04.Text)
            ' Example: cbo03 set to "Intereses Sección 1023.04 (no IRA)" with tb04 "500" and an
            ' empty tbR04 gives vlc(18) = 500 and vlr(18) = 0, because Val of empty text is 0.
            vlr(18) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb04.Text)
            vlr(19) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb04.Text)
            vlr(20) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb04.Text)
            vlr(21) = Val(tbR04.Text)
        End If
        If cbo03.SelectedItem = "Div Sección 1112.01" Then
            vlc(22) = Val(tb04.Text)
        End If
        If cbo03.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb04.Text)
        End If
        If cbo03.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb04.Text)
        End If
        If cbo03.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb04.Text)
        End If
        If cbo03.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb04.Text)
        End If
        'Servicios Publicos
        If cbo03.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb04.Text
        End If
        If cbo03.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb04.Text
        End If
        If cbo03.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb04.Text
        End If
        If cbo03.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb04.Text
        End If
        If cbo03.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb04.Text
        End If
        If cbo03.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb04.Text
            ' vlr(22) here holds the withholding for Dividendos bajo ley 14-2017. It is not linked
            ' to Div Sección 1112.01, whose amount sits in vlc(22).
            vlr(22) = tbR04.Text
        End If
        If cbo03.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb04.Text
            vlr(23) = tbR04.Text
        End If
        If cbo03.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb04.Text
            vlr(24) = tbR04.Text
        End If
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb04.Text
            vlr(25) = tbR04.Text
            vlp(1) = tbP04.Text
        End If
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb04.Text
            vlr(26) = tbR04.Text
            vlp(2) = tbP04.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo03.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb04.Text
        End If
        If cbo03.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb04.Text
        End If
        If cbo03.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb04.Text
        End If
        If cbo03.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb04.Text
        End If

        ' The fourth row uses cbo04 with tb05, tbR05 and tbP05. A branch fires even when the
        ' amount box is empty or non-numeric. In slots 1 to 26, Val turns such text into 0, which
        ' overwrites any amount an earlier row stored for the same category.
        If cbo04.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb05.Text)
            vlr(1) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb05.Text)
            vlr(2) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Renta" Then
            vlc(3) = Val(tb05.Text)
            vlr(3) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb05.Text)
            vlr(4) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb05.Text)
            vlr(5) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb05.Text)
            vlr(6) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb05.Text)
            vlr(7) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb05.Text)
            vlr(8) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb05.Text)
            vlr(9) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb05.Text)
            vlr(10) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb05.Text)
            vlr(11) = Val(tbR05.Text)
            vlp(3) = tbP05.Text
        End If
        If cbo04.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb05.Text)
            vlr(12) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb05.Text)
            vlr(13) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb05.Text)
            vlr(14) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb05.Text)
            vlr(15) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb05.Text)
            vlr(16) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb05.Text)
            vlr(17) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb05.Text)
            vlr(18) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb05.Text)
            vlr(19) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb05.Text)
            vlr(20) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb05.Text)
            vlr(21) = Val(tbR05.Text)
        End If
        If cbo04.SelectedItem = "Div Sección 1112.01" Then
            ' Example: cbo04 set to "Div Sección 1112.01" with tb05 "3 000" stores 3000 in
            ' vlc(22), because Val skips the blank inside the number.
            vlc(22) = Val(tb05.Text)
        End If
        If cbo04.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb05.Text)
        End If
        If cbo04.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb05.Text)
        End If
        If cbo04.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb05.Text)
        End If
        If cbo04.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb05.Text)
        End If
        'Servicios Publicos
        If cbo04.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb05.Text
        End If
        If cbo04.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb05.Text
        End If
        If cbo04.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb05.Text
        End If
        If cbo04.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb05.Text
        End If
        If cbo04.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb05.Text
        End If
        If cbo04.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb05.Text
            ' Any vlr(22) left by an earlier row's Dividendos bajo ley 14-2017 is replaced here. A
            ' row picking Div Sección 1112.01 never touches vlr(22), even though both categories
            ' use index 22 in their own array.
            vlr(22) = tbR05.Text
        End If
        If cbo04.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb05.Text
            vlr(23) = tbR05.Text
        End If
        If cbo04.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb05.Text
            vlr(24) = tbR05.Text
        End If
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb05.Text
            ' vlr(25) and vlp(1) are set in the same branch, so the 480.6B withholding and rate
            ' always come from the same row.
            vlr(25) = tbR05.Text
            vlp(1) = tbP05.Text
        End If
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb05.Text
            vlr(26) = tbR05.Text
            vlp(2) = tbP05.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo04.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb05.Text
        End If
        If cbo04.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb05.Text
        End If
        If cbo04.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb05.Text
        End If
        If cbo04.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb05.Text
        End If

        ' The fifth row uses cbo05 with tb06, tbR06 and tbP06. Row order matters only when two
        ' rows share a category. Otherwise each row fills its own slot, and the result is the same
        ' in any order.
        If cbo05.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb06.Text)
            vlr(1) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb06.Text)
            vlr(2) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Renta" Then
            vlc(3) = Val(tb06.Text)
            ' Example: cbo05 set to "Renta" with tb06 "1200.50" and tbR06 "84.04" gives vlc(3) =
            ' 1200.5 and vlr(3) = 84.04.
            vlr(3) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb06.Text)
            vlr(4) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb06.Text)
            vlr(5) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb06.Text)
            vlr(6) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb06.Text)
            vlr(7) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb06.Text)
            vlr(8) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb06.Text)
            vlr(9) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb06.Text)
            vlr(10) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb06.Text)
            vlr(11) = Val(tbR06.Text)
            vlp(3) = tbP06.Text
        End If
        If cbo05.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb06.Text)
            vlr(12) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb06.Text)
            vlr(13) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb06.Text)
            vlr(14) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb06.Text)
            vlr(15) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb06.Text)
            vlr(16) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb06.Text)
            vlr(17) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb06.Text)
            vlr(18) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb06.Text)
            vlr(19) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb06.Text)
            vlr(20) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb06.Text)
            vlr(21) = Val(tbR06.Text)
        End If
        If cbo05.SelectedItem = "Div Sección 1112.01" Then
            vlc(22) = Val(tb06.Text)
        End If
        If cbo05.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb06.Text)
        End If
        If cbo05.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb06.Text)
        End If
        If cbo05.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb06.Text)
        End If
        If cbo05.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb06.Text)
        End If
        'Servicios Publicos
        If cbo05.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb06.Text
        End If
        If cbo05.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb06.Text
        End If
        If cbo05.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb06.Text
        End If
        If cbo05.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb06.Text
        End If
        If cbo05.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            ' Cuota Mant Asoc Res Condominios closes the Servicios Publicos group. Slots 27 to 31
            ' never receive a vlr entry on any row.
            vlc(31) = tb06.Text
        End If
        If cbo05.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb06.Text
            vlr(22) = tbR06.Text
        End If
        If cbo05.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb06.Text
            vlr(23) = tbR06.Text
        End If
        If cbo05.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb06.Text
            vlr(24) = tbR06.Text
        End If
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb06.Text
            vlr(25) = tbR06.Text
            vlp(1) = tbP06.Text
        End If
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb06.Text
            vlr(26) = tbR06.Text
            vlp(2) = tbP06.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo05.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb06.Text
        End If
        If cbo05.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb06.Text
        End If
        If cbo05.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb06.Text
        End If
        If cbo05.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb06.Text
        End If

        ' The sixth row uses cbo06 with tb07, tbR07 and tbP07. Val keeps a leading sign, so "-200"
        ' is stored as -200. Nothing in this method limits the range of an amount or withholding.
        If cbo06.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb07.Text)
            vlr(1) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Comisiones y Honorarios" Then
            ' Example: cbo06 set to "Comisiones y Honorarios" with tb07 "800" and tbR07 "56" gives
            ' vlc(2) = 800 and vlr(2) = 56.
            vlc(2) = Val(tb07.Text)
            vlr(2) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Renta" Then
            vlc(3) = Val(tb07.Text)
            vlr(3) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb07.Text)
            vlr(4) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb07.Text)
            vlr(5) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb07.Text)
            vlr(6) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb07.Text)
            vlr(7) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb07.Text)
            vlr(8) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb07.Text)
            vlr(9) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb07.Text)
            vlr(10) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb07.Text)
            vlr(11) = Val(tbR07.Text)
            ' The rate for Regalías Ley 135 on this row comes from tbP07. Because vlp(3) is one
            ' shared slot, only one Regalías Ley 135 rate survives the whole call, taken from the
            ' last row that picked it.
            vlp(3) = tbP07.Text
        End If
        If cbo06.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb07.Text)
            vlr(12) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb07.Text)
            vlr(13) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb07.Text)
            vlr(14) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb07.Text)
            vlr(15) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb07.Text)
            vlr(16) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb07.Text)
            vlr(17) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb07.Text)
            vlr(18) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb07.Text)
            vlr(19) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb07.Text)
            vlr(20) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb07.Text)
            vlr(21) = Val(tbR07.Text)
        End If
        If cbo06.SelectedItem = "Div Sección 1112.01" Then
            vlc(22) = Val(tb07.Text)
        End If
        If cbo06.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb07.Text)
        End If
        If cbo06.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb07.Text)
        End If
        If cbo06.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb07.Text)
        End If
        If cbo06.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb07.Text)
        End If
        'Servicios Publicos
        If cbo06.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb07.Text
        End If
        If cbo06.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb07.Text
        End If
        If cbo06.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb07.Text
        End If
        If cbo06.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb07.Text
        End If
        If cbo06.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb07.Text
        End If
        If cbo06.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb07.Text
            vlr(22) = tbR07.Text
        End If
        If cbo06.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb07.Text
            vlr(23) = tbR07.Text
        End If
        If cbo06.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb07.Text
            vlr(24) = tbR07.Text
        End If
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb07.Text
            vlr(25) = tbR07.Text
            vlp(1) = tbP07.Text
        End If
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb07.Text
            vlr(26) = tbR07.Text
            vlp(2) = tbP07.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo06.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb07.Text
        End If
        If cbo06.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb07.Text
        End If
        If cbo06.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb07.Text
        End If
        If cbo06.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb07.Text
        End If

        ' The seventh row uses cbo07 with tb08, tbR08 and tbP08. Only the selected label decides
        ' which slot is written; the row's position on the form does not affect the index.
        If cbo07.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb08.Text)
            vlr(1) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb08.Text)
            vlr(2) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Renta" Then
            vlc(3) = Val(tb08.Text)
            vlr(3) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb08.Text)
            vlr(4) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb08.Text)
            vlr(5) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb08.Text)
            vlr(6) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb08.Text)
            vlr(7) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb08.Text)
            vlr(8) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb08.Text)
            vlr(9) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb08.Text)
            vlr(10) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb08.Text)
            vlr(11) = Val(tbR08.Text)
            vlp(3) = tbP08.Text
        End If
        If cbo07.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb08.Text)
            vlr(12) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb08.Text)
            vlr(13) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb08.Text)
            vlr(14) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb08.Text)
            vlr(15) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb08.Text)
            vlr(16) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb08.Text)
            vlr(17) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb08.Text)
            vlr(18) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb08.Text)
            vlr(19) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb08.Text)
            vlr(20) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb08.Text)
            vlr(21) = Val(tbR08.Text)
        End If
        If cbo07.SelectedItem = "Div Sección 1112.01" Then
            vlc(22) = Val(tb08.Text)
        End If
        If cbo07.SelectedItem = "Condonacion de Deuda" Then
            ' This label is spelled without an accent on Condonacion, unlike most labels here. The
            ' selected item must be spelled the same way for the row to count.
            vlc(23) = Val(tb08.Text)
        End If
        If cbo07.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb08.Text)
        End If
        If cbo07.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb08.Text)
        End If
        If cbo07.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb08.Text)
        End If
        'Servicios Publicos
        If cbo07.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb08.Text
        End If
        If cbo07.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb08.Text
        End If
        If cbo07.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb08.Text
        End If
        If cbo07.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb08.Text
        End If
        If cbo07.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb08.Text
        End If
        If cbo07.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb08.Text
            vlr(22) = tbR08.Text
        End If
        If cbo07.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb08.Text
            ' Example: cbo07 set to "Dividendos Sujetos al 15%" with tb08 "10000" and tbR08 "1500"
            ' assigns "10000" to vlc(33) and "1500" to vlr(23).
            vlr(23) = tbR08.Text
        End If
        If cbo07.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb08.Text
            vlr(24) = tbR08.Text
        End If
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb08.Text
            vlr(25) = tbR08.Text
            vlp(1) = tbP08.Text
        End If
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb08.Text
            vlr(26) = tbR08.Text
            vlp(2) = tbP08.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo07.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb08.Text
        End If
        If cbo07.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb08.Text
        End If
        If cbo07.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb08.Text
        End If
        If cbo07.SelectedItem = "Herramientas Virtuales y Technolog" Then
            vlc(40) = tb08.Text
        End If

        ' The eighth and last row uses cbo08 with tb09, tbR09 and tbP09. Because it runs last, its
        ' values replace those of any earlier row that picked the same category.
        If cbo08.SelectedItem = "Servicios Prestados Corp" Then
            vlc(1) = Val(tb09.Text)
            vlr(1) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Comisiones y Honorarios" Then
            vlc(2) = Val(tb09.Text)
            vlr(2) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Renta" Then
            vlc(3) = Val(tb09.Text)
            vlr(3) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Dividendos" Then
            vlc(4) = Val(tb09.Text)
            vlr(4) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Distribuciones de Sociedades" Then
            vlc(5) = Val(tb09.Text)
            vlr(5) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Otros Pagos" Then
            vlc(6) = Val(tb09.Text)
            vlr(6) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Redito Bruto" Then
            vlc(7) = Val(tb09.Text)
            vlr(7) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Pago Indemnización Extrajudicial" Then
            vlc(8) = Val(tb09.Text)
            vlr(8) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Venta de Propiedad" Then
            vlc(9) = Val(tb09.Text)
            vlr(9) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Regalías" Then
            vlc(10) = Val(tb09.Text)
            vlr(10) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Regalías Ley 135" Then
            vlc(11) = Val(tb09.Text)
            vlr(11) = Val(tbR09.Text)
            vlp(3) = tbP09.Text
        End If
        If cbo08.SelectedItem = "Salarios, Jornales y Compensación" Then
            vlc(12) = Val(tb09.Text)
            vlr(12) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Espectáculos" Then
            vlc(13) = Val(tb09.Text)
            vlr(13) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Intereses Sección 1023.05(b)" Then
            vlc(14) = Val(tb09.Text)
            vlr(14) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
            vlc(15) = Val(tb09.Text)
            vlr(15) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Dist Plan de Pensiones" Then
            vlc(16) = Val(tb09.Text)
            vlr(16) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
            vlc(17) = Val(tb09.Text)
            vlr(17) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
            vlc(18) = Val(tb09.Text)
            vlr(18) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Div Sección 1062.11" Then
            vlc(19) = Val(tb09.Text)
            vlr(19) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Div Sección 1062.08" Then
            vlc(20) = Val(tb09.Text)
            vlr(20) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Div Sección 1023.25" Then
            vlc(21) = Val(tb09.Text)
            vlr(21) = Val(tbR09.Text)
        End If
        If cbo08.SelectedItem = "Div Sección 1112.01" Then
            vlc(22) = Val(tb09.Text)
        End If
        If cbo08.SelectedItem = "Condonacion de Deuda" Then
            vlc(23) = Val(tb09.Text)
        End If
        If cbo08.SelectedItem = "Prima Seguros Pagados" Then
            vlc(24) = Val(tb09.Text)
        End If
        If cbo08.SelectedItem = "Servicios Telecomunicaciones" Then
            vlc(25) = Val(tb09.Text)
        End If
        If cbo08.SelectedItem = "Anuncios Pagados" Then
            vlc(26) = Val(tb09.Text)
        End If
        'Servicios Publicos
        If cbo08.SelectedItem = "Energía Eléctrica" Then
            vlc(27) = tb09.Text
        End If
        If cbo08.SelectedItem = "Agua y Alcantarillado" Then
            vlc(28) = tb09.Text
        End If
        If cbo08.SelectedItem = "Cuotas de Colegiación" Then
            vlc(29) = tb09.Text
        End If
        If cbo08.SelectedItem = "Educación Continua para Prof y Oficios" Then
            vlc(30) = tb09.Text
        End If
        If cbo08.SelectedItem = "Cuota Mant Asoc Res Condominios" Then
            vlc(31) = tb09.Text
        End If
        If cbo08.SelectedItem = "Dividendos bajo ley 14-2017" Then
            vlc(32) = tb09.Text
            ' The withholdings in vlr(22) to vlr(26) are assigned from tbR09's text without Val,
            ' like the amounts in this part of the table.
            vlr(22) = tbR09.Text
        End If
        If cbo08.SelectedItem = "Dividendos Sujetos al 15%" Then
            vlc(33) = tb09.Text
            vlr(23) = tbR09.Text
        End If
        If cbo08.SelectedItem = "Serv. Prest. Contratistas Indepen." Then
            vlc(34) = tb09.Text
            vlr(24) = tbR09.Text
        End If
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            vlc(35) = tb09.Text
            vlr(25) = tbR09.Text
            vlp(1) = tbP09.Text
        End If
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            vlc(36) = tb09.Text
            vlr(26) = tbR09.Text
            ' This is the last write to vlp(2). The rate left for later steps comes from the last
            ' row that picked 480.6C: this one if it did, otherwise an earlier row, or the value
            ' vlp(2) held before the call.
            vlp(2) = tbP09.Text
        End If
        'Otros Pagos No Sujetos a retencion
        If cbo08.SelectedItem = "Pagos No Sujetos a Retención" Then
            vlc(37) = tb09.Text
        End If
        If cbo08.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then
            vlc(38) = tb09.Text
        End If
        If cbo08.SelectedItem = "Otros Intereses" Then
            vlc(39) = tb09.Text
        End If
        If cbo08.SelectedItem = "Herramientas Virtuales y Technolog" Then
            ' vlc(40) is the highest slot written. vlc must therefore have an upper bound of at
            ' least 40, vlr at least 26 and vlp at least 3, or these assignments throw
            ' IndexOutOfRangeException when that category is selected.
            vlc(40) = tb09.Text
        End If
        Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior
    End Sub

End Class
