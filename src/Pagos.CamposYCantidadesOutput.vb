#Region "Imports"

Imports System
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports LAR
Imports Newtonsoft.Json.Linq
Imports System.Text.Json
#End Region

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills eight payment lines from their category combos: each of cbo01 to cbo08 is compared
    ''' with forty fixed labels, and the matching label picks which entries of vlc, vlr and vlp go
    ''' through FN into that line's tb, tbR and tbP boxes. Each combo writes to the boxes numbered
    ''' one higher, so cbo01 feeds tb02, tbR02 and tbP02, and cbo08 feeds tb09. A label's position
    ''' in the list is its vlc index, while vlr and vlp use their own shorter numbering, so all
    ''' three must be loaded before this runs. Nothing is cleared first, and rate boxes are only
    ''' ever disabled here.
    ''' </summary>
    Private Sub GetCamposYCantidadesOutput()
        ' Line one. For the first 21 labels the vlc and vlr indices are equal, so "Renta" reads
        ' vlc(3) for tb02 and vlr(3) for tbR02. These are separate If statements, not ElseIf, so
        ' all forty tests run on every call. Because no two labels are equal, at most one of them
        ' fires for a given combo.
        If cbo01.SelectedItem = "Servicios Prestados Corp" Then tb02.Text = FN(vlc(1)) : tbR02.Text = FN(vlr(1))
        If cbo01.SelectedItem = "Comisiones y Honorarios" Then tb02.Text = FN(vlc(2)) : tbR02.Text = FN(vlr(2))
        If cbo01.SelectedItem = "Renta" Then tb02.Text = FN(vlc(3)) : tbR02.Text = FN(vlr(3))
        If cbo01.SelectedItem = "Dividendos" Then tb02.Text = FN(vlc(4)) : tbR02.Text = FN(vlr(4))
        If cbo01.SelectedItem = "Distribuciones de Sociedades" Then tb02.Text = FN(vlc(5)) : tbR02.Text = FN(vlr(5))
        If cbo01.SelectedItem = "Otros Pagos" Then tb02.Text = FN(vlc(6)) : tbR02.Text = FN(vlr(6))
        If cbo01.SelectedItem = "Redito Bruto" Then tb02.Text = FN(vlc(7)) : tbR02.Text = FN(vlr(7))
        If cbo01.SelectedItem = "Pago Indemnización Extrajudicial" Then tb02.Text = FN(vlc(8)) : tbR02.Text = FN(vlr(8))
        If cbo01.SelectedItem = "Venta de Propiedad" Then tb02.Text = FN(vlc(9)) : tbR02.Text = FN(vlr(9))
        If cbo01.SelectedItem = "Regalías" Then tb02.Text = FN(vlc(10)) : tbR02.Text = FN(vlr(10))
        ' Besides the two usual boxes, "Regalías Ley 135" fills tbP02 from vlp(3). Its vlp index
        ' does not follow its place in the list: vlp(1) and vlp(2) belong to the two 480.6
        ' dividend labels further down, so the three preferential values must be loaded in that
        ' order.
        If cbo01.SelectedItem = "Regalías Ley 135" Then tb02.Text = FN(vlc(11)) : tbR02.Text = FN(vlr(11)) : tbP02.Text = FN(vlp(3))
        If cbo01.SelectedItem = "Salarios, Jornales y Compensación" Then tb02.Text = FN(vlc(12)) : tbR02.Text = FN(vlr(12))
        If cbo01.SelectedItem = "Espectáculos" Then tb02.Text = FN(vlc(13)) : tbR02.Text = FN(vlr(13))
        If cbo01.SelectedItem = "Intereses Sección 1023.05(b)" Then tb02.Text = FN(vlc(14)) : tbR02.Text = FN(vlr(14))
        If cbo01.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb02.Text = FN(vlc(15)) : tbR02.Text = FN(vlr(15))
        If cbo01.SelectedItem = "Dist Plan de Pensiones" Then tb02.Text = FN(vlc(16)) : tbR02.Text = FN(vlr(16))
        If cbo01.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb02.Text = FN(vlc(17)) : tbR02.Text = FN(vlr(17))
        If cbo01.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb02.Text = FN(vlc(18)) : tbR02.Text = FN(vlr(18))
        If cbo01.SelectedItem = "Div Sección 1062.11" Then tb02.Text = FN(vlc(19)) : tbR02.Text = FN(vlr(19))
        If cbo01.SelectedItem = "Div Sección 1062.08" Then tb02.Text = FN(vlc(20)) : tbR02.Text = FN(vlr(20))
        If cbo01.SelectedItem = "Div Sección 1023.25" Then tb02.Text = FN(vlc(21)) : tbR02.Text = FN(vlr(21))
        ' Labels 22 and 23 write only the control number. tbR02 is neither filled nor disabled for
        ' them, so it keeps the text and Enabled state left by whatever was selected before.
        If cbo01.SelectedItem = "Div Sección 1112.01" Then tb02.Text = FN(vlc(22))
        If cbo01.SelectedItem = "Condonacion de Deuda" Then tb02.Text = FN(vlc(23))
        ' From here the no-withholding labels disable tbR02 instead of filling it, and its Text is
        ' not cleared, so an earlier rate stays visible in the greyed box. Labels 22 to 31 use vlc
        ' slots but no vlr slot. That is why vlr numbering falls ten behind vlc for the labels
        ' after this group.
        If cbo01.SelectedItem = "Prima Seguros Pagados" Then tb02.Text = FN(vlc(24)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Servicios Telecomunicaciones" Then tb02.Text = FN(vlc(25)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Anuncios Pagados" Then tb02.Text = FN(vlc(26)) : tbR02.Enabled = False

        ' The disabled-rate rule runs on to "Cuota Mant Asoc Res Condominios" at vlc(31). This
        ' method only ever sets Enabled to False. So picking one of these labels and then a
        ' withholding label such as "Renta" fills tbR02 with vlr(3) while leaving the box
        ' disabled.
        If cbo01.SelectedItem = "Energía Eléctrica" Then tb02.Text = FN(vlc(27)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Agua y Alcantarillado" Then tb02.Text = FN(vlc(28)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Cuotas de Colegiación" Then tb02.Text = FN(vlc(29)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Educación Continua para Prof y Oficios" Then tb02.Text = FN(vlc(30)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb02.Text = FN(vlc(31)) : tbR02.Enabled = False
        ' Worked index: "Dividendos bajo ley 14-2017" is label 32, and ten earlier labels (22 to
        ' 31) took no vlr slot, so its rate is vlr(32 − 10) = vlr(22). The same offset of ten
        ' gives vlr(23) to vlr(26) for labels 33 to 36. Inserting a label anywhere above would
        ' shift every one of these pairings.
        If cbo01.SelectedItem = "Dividendos bajo ley 14-2017" Then tb02.Text = FN(vlc(32)) : tbR02.Text = FN(vlr(22))
        If cbo01.SelectedItem = "Dividendos Sujetos al 15%" Then tb02.Text = FN(vlc(33)) : tbR02.Text = FN(vlr(23))
        If cbo01.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb02.Text = FN(vlc(34)) : tbR02.Text = FN(vlr(24))
        ' The two 480.6 dividend labels fill all three boxes: label 35 reads vlc(35), vlr(25) and
        ' vlp(1), and label 36 reads vlc(36), vlr(26) and vlp(2). Only these two and "Regalías Ley
        ' 135" ever write tbP02. Every other label leaves the preferential box as it was.
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb02.Text = FN(vlc(35)) : tbR02.Text = FN(vlr(25)) : tbP02.Text = FN(vlp(1))
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb02.Text = FN(vlc(36)) : tbR02.Text = FN(vlr(26)) : tbP02.Text = FN(vlp(2))
        ' Labels 37 to 40 return to the disabled-rate rule. Across the whole list vlc is read at 1
        ' to 40, vlr at 1 to 26 and vlp at 1 to 3, and index 0 of each is never used.
        If cbo01.SelectedItem = "Pagos No Sujetos a Retención" Then tb02.Text = FN(vlc(37)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb02.Text = FN(vlc(38)) : tbR02.Enabled = False
        If cbo01.SelectedItem = "Otros Intereses" Then tb02.Text = FN(vlc(39)) : tbR02.Enabled = False
        ' The label must match the combo item text exactly as written, including the spelling
        ' "Technolog". An item whose text differs in wording, accents or punctuation matches none
        ' of the forty tests and leaves tb02 untouched.
        If cbo01.SelectedItem = "Herramientas Virtuales y Technolog" Then tb02.Text = FN(vlc(40)) : tbR02.Enabled = False

        ' Line two repeats the same label-to-index table, with cbo02 writing tb03, tbR03 and
        ' tbP03. Only the control names change between the eight blocks, so a label that is added
        ' or renumbered must be changed in all eight places to keep the lines consistent.
        If cbo02.SelectedItem = "Servicios Prestados Corp" Then tb03.Text = FN(vlc(1)) : tbR03.Text = FN(vlr(1))
        If cbo02.SelectedItem = "Comisiones y Honorarios" Then tb03.Text = FN(vlc(2)) : tbR03.Text = FN(vlr(2))
        If cbo02.SelectedItem = "Renta" Then tb03.Text = FN(vlc(3)) : tbR03.Text = FN(vlr(3))
        If cbo02.SelectedItem = "Dividendos" Then tb03.Text = FN(vlc(4)) : tbR03.Text = FN(vlr(4))
        If cbo02.SelectedItem = "Distribuciones de Sociedades" Then tb03.Text = FN(vlc(5)) : tbR03.Text = FN(vlr(5))
        If cbo02.SelectedItem = "Otros Pagos" Then tb03.Text = FN(vlc(6)) : tbR03.Text = FN(vlr(6))
        If cbo02.SelectedItem = "Redito Bruto" Then tb03.Text = FN(vlc(7)) : tbR03.Text = FN(vlr(7))
        If cbo02.SelectedItem = "Pago Indemnización Extrajudicial" Then tb03.Text = FN(vlc(8)) : tbR03.Text = FN(vlr(8))
        If cbo02.SelectedItem = "Venta de Propiedad" Then tb03.Text = FN(vlc(9)) : tbR03.Text = FN(vlr(9))
        If cbo02.SelectedItem = "Regalías" Then tb03.Text = FN(vlc(10)) : tbR03.Text = FN(vlr(10))
        ' On line two, "Regalías Ley 135" sets tb03 from vlc(11), tbR03 from vlr(11) and tbP03
        ' from vlp(3). It is the only label among the first 23 that touches the preferential box.
        If cbo02.SelectedItem = "Regalías Ley 135" Then tb03.Text = FN(vlc(11)) : tbR03.Text = FN(vlr(11)) : tbP03.Text = FN(vlp(3))
        If cbo02.SelectedItem = "Salarios, Jornales y Compensación" Then tb03.Text = FN(vlc(12)) : tbR03.Text = FN(vlr(12))
        If cbo02.SelectedItem = "Espectáculos" Then tb03.Text = FN(vlc(13)) : tbR03.Text = FN(vlr(13))
        If cbo02.SelectedItem = "Intereses Sección 1023.05(b)" Then tb03.Text = FN(vlc(14)) : tbR03.Text = FN(vlr(14))
        If cbo02.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb03.Text = FN(vlc(15)) : tbR03.Text = FN(vlr(15))
        If cbo02.SelectedItem = "Dist Plan de Pensiones" Then tb03.Text = FN(vlc(16)) : tbR03.Text = FN(vlr(16))
        If cbo02.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb03.Text = FN(vlc(17)) : tbR03.Text = FN(vlr(17))
        If cbo02.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb03.Text = FN(vlc(18)) : tbR03.Text = FN(vlr(18))
        If cbo02.SelectedItem = "Div Sección 1062.11" Then tb03.Text = FN(vlc(19)) : tbR03.Text = FN(vlr(19))
        If cbo02.SelectedItem = "Div Sección 1062.08" Then tb03.Text = FN(vlc(20)) : tbR03.Text = FN(vlr(20))
        If cbo02.SelectedItem = "Div Sección 1023.25" Then tb03.Text = FN(vlc(21)) : tbR03.Text = FN(vlr(21))
        ' Trace for line two: choosing "Div Sección 1112.01" writes FN(vlc(22)) into tb03 and
        ' reads no vlr value at all, leaving tbR03 as the previous selection left it. This is the
        ' first label where the vlc and vlr numbering part ways.
        If cbo02.SelectedItem = "Div Sección 1112.01" Then tb03.Text = FN(vlc(22))
        If cbo02.SelectedItem = "Condonacion de Deuda" Then tb03.Text = FN(vlc(23))
        ' Each of these labels disables tbR03. Every test reads SelectedItem afresh, so a call
        ' made after the user switches cbo02 reflects only the new choice. The disabled state set
        ' by the old choice, however, persists.
        If cbo02.SelectedItem = "Prima Seguros Pagados" Then tb03.Text = FN(vlc(24)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Servicios Telecomunicaciones" Then tb03.Text = FN(vlc(25)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Anuncios Pagados" Then tb03.Text = FN(vlc(26)) : tbR03.Enabled = False

        If cbo02.SelectedItem = "Energía Eléctrica" Then tb03.Text = FN(vlc(27)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Agua y Alcantarillado" Then tb03.Text = FN(vlc(28)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Cuotas de Colegiación" Then tb03.Text = FN(vlc(29)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Educación Continua para Prof y Oficios" Then tb03.Text = FN(vlc(30)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb03.Text = FN(vlc(31)) : tbR03.Enabled = False
        ' Trace for line two: "Dividendos Sujetos al 15%" is label 33, so tb03 gets FN(vlc(33))
        ' and tbR03 gets FN(vlr(23)), which is 33 less the ten labels without a rate slot.
        If cbo02.SelectedItem = "Dividendos bajo ley 14-2017" Then tb03.Text = FN(vlc(32)) : tbR03.Text = FN(vlr(22))
        If cbo02.SelectedItem = "Dividendos Sujetos al 15%" Then tb03.Text = FN(vlc(33)) : tbR03.Text = FN(vlr(23))
        If cbo02.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb03.Text = FN(vlc(34)) : tbR03.Text = FN(vlr(24))
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb03.Text = FN(vlc(35)) : tbR03.Text = FN(vlr(25)) : tbP03.Text = FN(vlp(1))
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb03.Text = FN(vlc(36)) : tbR03.Text = FN(vlr(26)) : tbP03.Text = FN(vlp(2))
        ' The two "Pagos No Sujetos" labels differ only by the "(Fuera PR)" suffix and are
        ' separate entries. Label 37 reads vlc(37), label 38 reads vlc(38), and both disable
        ' tbR03.
        If cbo02.SelectedItem = "Pagos No Sujetos a Retención" Then tb03.Text = FN(vlc(37)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb03.Text = FN(vlc(38)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Otros Intereses" Then tb03.Text = FN(vlc(39)) : tbR03.Enabled = False
        If cbo02.SelectedItem = "Herramientas Virtuales y Technolog" Then tb03.Text = FN(vlc(40)) : tbR03.Enabled = False

        ' Line three: cbo03 feeds tb04, tbR04 and tbP04. Each block reads only its own combo, so
        ' one line's choice never changes another line's boxes. Yet every call rewrites, one after
        ' the other, every line whose combo holds a listed label.
        If cbo03.SelectedItem = "Servicios Prestados Corp" Then tb04.Text = FN(vlc(1)) : tbR04.Text = FN(vlr(1))
        If cbo03.SelectedItem = "Comisiones y Honorarios" Then tb04.Text = FN(vlc(2)) : tbR04.Text = FN(vlr(2))
        If cbo03.SelectedItem = "Renta" Then tb04.Text = FN(vlc(3)) : tbR04.Text = FN(vlr(3))
        If cbo03.SelectedItem = "Dividendos" Then tb04.Text = FN(vlc(4)) : tbR04.Text = FN(vlr(4))
        If cbo03.SelectedItem = "Distribuciones de Sociedades" Then tb04.Text = FN(vlc(5)) : tbR04.Text = FN(vlr(5))
        If cbo03.SelectedItem = "Otros Pagos" Then tb04.Text = FN(vlc(6)) : tbR04.Text = FN(vlr(6))
        ' Worked case on line three: "Redito Bruto" is label 7, still in the range where both
        ' indices agree, so tb04 gets FN(vlc(7)) and tbR04 gets FN(vlr(7)).
        If cbo03.SelectedItem = "Redito Bruto" Then tb04.Text = FN(vlc(7)) : tbR04.Text = FN(vlr(7))
        If cbo03.SelectedItem = "Pago Indemnización Extrajudicial" Then tb04.Text = FN(vlc(8)) : tbR04.Text = FN(vlr(8))
        If cbo03.SelectedItem = "Venta de Propiedad" Then tb04.Text = FN(vlc(9)) : tbR04.Text = FN(vlr(9))
        If cbo03.SelectedItem = "Regalías" Then tb04.Text = FN(vlc(10)) : tbR04.Text = FN(vlr(10))
        ' For line three, tbP04 receives FN(vlp(3)) here. After a later switch to, say,
        ' "Regalías", tbP04 still shows this value, because no label clears it.
        If cbo03.SelectedItem = "Regalías Ley 135" Then tb04.Text = FN(vlc(11)) : tbR04.Text = FN(vlr(11)) : tbP04.Text = FN(vlp(3))
        If cbo03.SelectedItem = "Salarios, Jornales y Compensación" Then tb04.Text = FN(vlc(12)) : tbR04.Text = FN(vlr(12))
        If cbo03.SelectedItem = "Espectáculos" Then tb04.Text = FN(vlc(13)) : tbR04.Text = FN(vlr(13))
        If cbo03.SelectedItem = "Intereses Sección 1023.05(b)" Then tb04.Text = FN(vlc(14)) : tbR04.Text = FN(vlr(14))
        If cbo03.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb04.Text = FN(vlc(15)) : tbR04.Text = FN(vlr(15))
        If cbo03.SelectedItem = "Dist Plan de Pensiones" Then tb04.Text = FN(vlc(16)) : tbR04.Text = FN(vlr(16))
        If cbo03.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb04.Text = FN(vlc(17)) : tbR04.Text = FN(vlr(17))
        If cbo03.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb04.Text = FN(vlc(18)) : tbR04.Text = FN(vlr(18))
        If cbo03.SelectedItem = "Div Sección 1062.11" Then tb04.Text = FN(vlc(19)) : tbR04.Text = FN(vlr(19))
        If cbo03.SelectedItem = "Div Sección 1062.08" Then tb04.Text = FN(vlc(20)) : tbR04.Text = FN(vlr(20))
        If cbo03.SelectedItem = "Div Sección 1023.25" Then tb04.Text = FN(vlc(21)) : tbR04.Text = FN(vlr(21))
        If cbo03.SelectedItem = "Div Sección 1112.01" Then tb04.Text = FN(vlc(22))
        ' The label "Condonacion de Deuda" is written without an accent. The combo item must carry
        ' the same spelling for tb04 to receive FN(vlc(23)), and tbR04 is left alone either way.
        If cbo03.SelectedItem = "Condonacion de Deuda" Then tb04.Text = FN(vlc(23))
        If cbo03.SelectedItem = "Prima Seguros Pagados" Then tb04.Text = FN(vlc(24)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Servicios Telecomunicaciones" Then tb04.Text = FN(vlc(25)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Anuncios Pagados" Then tb04.Text = FN(vlc(26)) : tbR04.Enabled = False

        If cbo03.SelectedItem = "Energía Eléctrica" Then tb04.Text = FN(vlc(27)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Agua y Alcantarillado" Then tb04.Text = FN(vlc(28)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Cuotas de Colegiación" Then tb04.Text = FN(vlc(29)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Educación Continua para Prof y Oficios" Then tb04.Text = FN(vlc(30)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb04.Text = FN(vlc(31)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Dividendos bajo ley 14-2017" Then tb04.Text = FN(vlc(32)) : tbR04.Text = FN(vlr(22))
        If cbo03.SelectedItem = "Dividendos Sujetos al 15%" Then tb04.Text = FN(vlc(33)) : tbR04.Text = FN(vlr(23))
        ' Label 34, "Serv. Prest. Contratistas Indepen.", takes vlr(24), which is 34 minus ten.
        ' The abbreviations and periods are part of the string being compared.
        If cbo03.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb04.Text = FN(vlc(34)) : tbR04.Text = FN(vlr(24))
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb04.Text = FN(vlc(35)) : tbR04.Text = FN(vlr(25)) : tbP04.Text = FN(vlp(1))
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb04.Text = FN(vlc(36)) : tbR04.Text = FN(vlr(26)) : tbP04.Text = FN(vlp(2))
        If cbo03.SelectedItem = "Pagos No Sujetos a Retención" Then tb04.Text = FN(vlc(37)) : tbR04.Enabled = False
        ' For line three these four labels fill tb04 from vlc(37) to vlc(40) and disable tbR04.
        ' None of them writes tbP04.
        If cbo03.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb04.Text = FN(vlc(38)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Otros Intereses" Then tb04.Text = FN(vlc(39)) : tbR04.Enabled = False
        If cbo03.SelectedItem = "Herramientas Virtuales y Technolog" Then tb04.Text = FN(vlc(40)) : tbR04.Enabled = False

        ' Line four: cbo04 feeds tb05, tbR05 and tbP05. As in every block, all forty labels write
        ' the control number. The rate box is filled by 26 labels, disabled by 12 and left alone
        ' by 2.
        If cbo04.SelectedItem = "Servicios Prestados Corp" Then tb05.Text = FN(vlc(1)) : tbR05.Text = FN(vlr(1))
        If cbo04.SelectedItem = "Comisiones y Honorarios" Then tb05.Text = FN(vlc(2)) : tbR05.Text = FN(vlr(2))
        If cbo04.SelectedItem = "Renta" Then tb05.Text = FN(vlc(3)) : tbR05.Text = FN(vlr(3))
        If cbo04.SelectedItem = "Dividendos" Then tb05.Text = FN(vlc(4)) : tbR05.Text = FN(vlr(4))
        If cbo04.SelectedItem = "Distribuciones de Sociedades" Then tb05.Text = FN(vlc(5)) : tbR05.Text = FN(vlr(5))
        If cbo04.SelectedItem = "Otros Pagos" Then tb05.Text = FN(vlc(6)) : tbR05.Text = FN(vlr(6))
        If cbo04.SelectedItem = "Redito Bruto" Then tb05.Text = FN(vlc(7)) : tbR05.Text = FN(vlr(7))
        If cbo04.SelectedItem = "Pago Indemnización Extrajudicial" Then tb05.Text = FN(vlc(8)) : tbR05.Text = FN(vlr(8))
        If cbo04.SelectedItem = "Venta de Propiedad" Then tb05.Text = FN(vlc(9)) : tbR05.Text = FN(vlr(9))
        If cbo04.SelectedItem = "Regalías" Then tb05.Text = FN(vlc(10)) : tbR05.Text = FN(vlr(10))
        If cbo04.SelectedItem = "Regalías Ley 135" Then tb05.Text = FN(vlc(11)) : tbR05.Text = FN(vlr(11)) : tbP05.Text = FN(vlp(3))
        If cbo04.SelectedItem = "Salarios, Jornales y Compensación" Then tb05.Text = FN(vlc(12)) : tbR05.Text = FN(vlr(12))
        If cbo04.SelectedItem = "Espectáculos" Then tb05.Text = FN(vlc(13)) : tbR05.Text = FN(vlr(13))
        If cbo04.SelectedItem = "Intereses Sección 1023.05(b)" Then tb05.Text = FN(vlc(14)) : tbR05.Text = FN(vlr(14))
        If cbo04.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb05.Text = FN(vlc(15)) : tbR05.Text = FN(vlr(15))
        If cbo04.SelectedItem = "Dist Plan de Pensiones" Then tb05.Text = FN(vlc(16)) : tbR05.Text = FN(vlr(16))
        If cbo04.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb05.Text = FN(vlc(17)) : tbR05.Text = FN(vlr(17))
        If cbo04.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb05.Text = FN(vlc(18)) : tbR05.Text = FN(vlr(18))
        If cbo04.SelectedItem = "Div Sección 1062.11" Then tb05.Text = FN(vlc(19)) : tbR05.Text = FN(vlr(19))
        If cbo04.SelectedItem = "Div Sección 1062.08" Then tb05.Text = FN(vlc(20)) : tbR05.Text = FN(vlr(20))
        If cbo04.SelectedItem = "Div Sección 1023.25" Then tb05.Text = FN(vlc(21)) : tbR05.Text = FN(vlr(21))
        ' Labels 22 and 23 on line four write tb05 from vlc(22) or vlc(23) and neither fill nor
        ' disable tbR05, so a rate shown there still comes from an earlier selection.
        If cbo04.SelectedItem = "Div Sección 1112.01" Then tb05.Text = FN(vlc(22))
        If cbo04.SelectedItem = "Condonacion de Deuda" Then tb05.Text = FN(vlc(23))
        ' Line four trace: "Prima Seguros Pagados" (label 24) writes FN(vlc(24)) to tb05 and
        ' disables tbR05. No vlr index is consumed, so the vlr count stays at 21.
        If cbo04.SelectedItem = "Prima Seguros Pagados" Then tb05.Text = FN(vlc(24)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Servicios Telecomunicaciones" Then tb05.Text = FN(vlc(25)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Anuncios Pagados" Then tb05.Text = FN(vlc(26)) : tbR05.Enabled = False

        If cbo04.SelectedItem = "Energía Eléctrica" Then tb05.Text = FN(vlc(27)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Agua y Alcantarillado" Then tb05.Text = FN(vlc(28)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Cuotas de Colegiación" Then tb05.Text = FN(vlc(29)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Educación Continua para Prof y Oficios" Then tb05.Text = FN(vlc(30)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb05.Text = FN(vlc(31)) : tbR05.Enabled = False
        ' Line four trace: "Dividendos bajo ley 14-2017" gives tb05 = FN(vlc(32)) and tbR05 =
        ' FN(vlr(22)), the first vlr slot after the 21 shared ones.
        If cbo04.SelectedItem = "Dividendos bajo ley 14-2017" Then tb05.Text = FN(vlc(32)) : tbR05.Text = FN(vlr(22))
        If cbo04.SelectedItem = "Dividendos Sujetos al 15%" Then tb05.Text = FN(vlc(33)) : tbR05.Text = FN(vlr(23))
        If cbo04.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb05.Text = FN(vlc(34)) : tbR05.Text = FN(vlr(24))
        ' Label 35 sets tbP05 from vlp(1), and label 36 sets it from vlp(2). No label blanks
        ' tbP05, so switching between these two simply overwrites the value, and switching away
        ' from both leaves the last one showing.
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb05.Text = FN(vlc(35)) : tbR05.Text = FN(vlr(25)) : tbP05.Text = FN(vlp(1))
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb05.Text = FN(vlc(36)) : tbR05.Text = FN(vlr(26)) : tbP05.Text = FN(vlp(2))
        If cbo04.SelectedItem = "Pagos No Sujetos a Retención" Then tb05.Text = FN(vlc(37)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb05.Text = FN(vlc(38)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Otros Intereses" Then tb05.Text = FN(vlc(39)) : tbR05.Enabled = False
        If cbo04.SelectedItem = "Herramientas Virtuales y Technolog" Then tb05.Text = FN(vlc(40)) : tbR05.Enabled = False

        ' Line five: cbo05 feeds tb06, tbR06 and tbP06. If cbo05 has no selection, or its item is
        ' not one of the forty labels, none of these tests is true and all three boxes keep their
        ' previous contents.
        If cbo05.SelectedItem = "Servicios Prestados Corp" Then tb06.Text = FN(vlc(1)) : tbR06.Text = FN(vlr(1))
        If cbo05.SelectedItem = "Comisiones y Honorarios" Then tb06.Text = FN(vlc(2)) : tbR06.Text = FN(vlr(2))
        If cbo05.SelectedItem = "Renta" Then tb06.Text = FN(vlc(3)) : tbR06.Text = FN(vlr(3))
        ' "Dividendos" (label 4) and the other dividend labels are distinct strings. A plain
        ' "Dividendos" item never triggers the 480.6 or Sección tests, because only exact
        ' whole-string equality selects a branch.
        If cbo05.SelectedItem = "Dividendos" Then tb06.Text = FN(vlc(4)) : tbR06.Text = FN(vlr(4))
        If cbo05.SelectedItem = "Distribuciones de Sociedades" Then tb06.Text = FN(vlc(5)) : tbR06.Text = FN(vlr(5))
        If cbo05.SelectedItem = "Otros Pagos" Then tb06.Text = FN(vlc(6)) : tbR06.Text = FN(vlr(6))
        If cbo05.SelectedItem = "Redito Bruto" Then tb06.Text = FN(vlc(7)) : tbR06.Text = FN(vlr(7))
        If cbo05.SelectedItem = "Pago Indemnización Extrajudicial" Then tb06.Text = FN(vlc(8)) : tbR06.Text = FN(vlr(8))
        If cbo05.SelectedItem = "Venta de Propiedad" Then tb06.Text = FN(vlc(9)) : tbR06.Text = FN(vlr(9))
        If cbo05.SelectedItem = "Regalías" Then tb06.Text = FN(vlc(10)) : tbR06.Text = FN(vlr(10))
        If cbo05.SelectedItem = "Regalías Ley 135" Then tb06.Text = FN(vlc(11)) : tbR06.Text = FN(vlr(11)) : tbP06.Text = FN(vlp(3))
        If cbo05.SelectedItem = "Salarios, Jornales y Compensación" Then tb06.Text = FN(vlc(12)) : tbR06.Text = FN(vlr(12))
        If cbo05.SelectedItem = "Espectáculos" Then tb06.Text = FN(vlc(13)) : tbR06.Text = FN(vlr(13))
        If cbo05.SelectedItem = "Intereses Sección 1023.05(b)" Then tb06.Text = FN(vlc(14)) : tbR06.Text = FN(vlr(14))
        If cbo05.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb06.Text = FN(vlc(15)) : tbR06.Text = FN(vlr(15))
        If cbo05.SelectedItem = "Dist Plan de Pensiones" Then tb06.Text = FN(vlc(16)) : tbR06.Text = FN(vlr(16))
        If cbo05.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb06.Text = FN(vlc(17)) : tbR06.Text = FN(vlr(17))
        ' Label 18, "Intereses Sección 1023.04 (no IRA)", uses 18 for both indices, giving tb06 =
        ' FN(vlc(18)) and tbR06 = FN(vlr(18)).
        If cbo05.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb06.Text = FN(vlc(18)) : tbR06.Text = FN(vlr(18))
        If cbo05.SelectedItem = "Div Sección 1062.11" Then tb06.Text = FN(vlc(19)) : tbR06.Text = FN(vlr(19))
        If cbo05.SelectedItem = "Div Sección 1062.08" Then tb06.Text = FN(vlc(20)) : tbR06.Text = FN(vlr(20))
        If cbo05.SelectedItem = "Div Sección 1023.25" Then tb06.Text = FN(vlc(21)) : tbR06.Text = FN(vlr(21))
        If cbo05.SelectedItem = "Div Sección 1112.01" Then tb06.Text = FN(vlc(22))
        If cbo05.SelectedItem = "Condonacion de Deuda" Then tb06.Text = FN(vlc(23))
        ' For line five, labels 24 to 26 disable tbR06. The blank line that follows splits the
        ' group visually, but the disabled-rate rule continues through label 31.
        If cbo05.SelectedItem = "Prima Seguros Pagados" Then tb06.Text = FN(vlc(24)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Servicios Telecomunicaciones" Then tb06.Text = FN(vlc(25)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Anuncios Pagados" Then tb06.Text = FN(vlc(26)) : tbR06.Enabled = False

        If cbo05.SelectedItem = "Energía Eléctrica" Then tb06.Text = FN(vlc(27)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Agua y Alcantarillado" Then tb06.Text = FN(vlc(28)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Cuotas de Colegiación" Then tb06.Text = FN(vlc(29)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Educación Continua para Prof y Oficios" Then tb06.Text = FN(vlc(30)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb06.Text = FN(vlc(31)) : tbR06.Enabled = False
        ' Labels 32 to 34 on line five read vlr(22) to vlr(24) into tbR06, each ten below its vlc
        ' index, and leave tbP06 alone.
        If cbo05.SelectedItem = "Dividendos bajo ley 14-2017" Then tb06.Text = FN(vlc(32)) : tbR06.Text = FN(vlr(22))
        If cbo05.SelectedItem = "Dividendos Sujetos al 15%" Then tb06.Text = FN(vlc(33)) : tbR06.Text = FN(vlr(23))
        If cbo05.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb06.Text = FN(vlc(34)) : tbR06.Text = FN(vlr(24))
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb06.Text = FN(vlc(35)) : tbR06.Text = FN(vlr(25)) : tbP06.Text = FN(vlp(1))
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb06.Text = FN(vlc(36)) : tbR06.Text = FN(vlr(26)) : tbP06.Text = FN(vlp(2))
        If cbo05.SelectedItem = "Pagos No Sujetos a Retención" Then tb06.Text = FN(vlc(37)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb06.Text = FN(vlc(38)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Otros Intereses" Then tb06.Text = FN(vlc(39)) : tbR06.Enabled = False
        If cbo05.SelectedItem = "Herramientas Virtuales y Technolog" Then tb06.Text = FN(vlc(40)) : tbR06.Enabled = False

        ' Line six: cbo06 feeds tb07, tbR07 and tbP07. The vlc index is just the label's position
        ' in this list, from "Servicios Prestados Corp" at 1 to "Herramientas Virtuales y
        ' Technolog" at 40.
        If cbo06.SelectedItem = "Servicios Prestados Corp" Then tb07.Text = FN(vlc(1)) : tbR07.Text = FN(vlr(1))
        If cbo06.SelectedItem = "Comisiones y Honorarios" Then tb07.Text = FN(vlc(2)) : tbR07.Text = FN(vlr(2))
        If cbo06.SelectedItem = "Renta" Then tb07.Text = FN(vlc(3)) : tbR07.Text = FN(vlr(3))
        If cbo06.SelectedItem = "Dividendos" Then tb07.Text = FN(vlc(4)) : tbR07.Text = FN(vlr(4))
        If cbo06.SelectedItem = "Distribuciones de Sociedades" Then tb07.Text = FN(vlc(5)) : tbR07.Text = FN(vlr(5))
        If cbo06.SelectedItem = "Otros Pagos" Then tb07.Text = FN(vlc(6)) : tbR07.Text = FN(vlr(6))
        If cbo06.SelectedItem = "Redito Bruto" Then tb07.Text = FN(vlc(7)) : tbR07.Text = FN(vlr(7))
        ' Trace on line six: "Pago Indemnización Extrajudicial" is label 8, giving tb07 =
        ' FN(vlc(8)) and tbR07 = FN(vlr(8)).
        If cbo06.SelectedItem = "Pago Indemnización Extrajudicial" Then tb07.Text = FN(vlc(8)) : tbR07.Text = FN(vlr(8))
        If cbo06.SelectedItem = "Venta de Propiedad" Then tb07.Text = FN(vlc(9)) : tbR07.Text = FN(vlr(9))
        If cbo06.SelectedItem = "Regalías" Then tb07.Text = FN(vlc(10)) : tbR07.Text = FN(vlr(10))
        If cbo06.SelectedItem = "Regalías Ley 135" Then tb07.Text = FN(vlc(11)) : tbR07.Text = FN(vlr(11)) : tbP07.Text = FN(vlp(3))
        If cbo06.SelectedItem = "Salarios, Jornales y Compensación" Then tb07.Text = FN(vlc(12)) : tbR07.Text = FN(vlr(12))
        If cbo06.SelectedItem = "Espectáculos" Then tb07.Text = FN(vlc(13)) : tbR07.Text = FN(vlr(13))
        If cbo06.SelectedItem = "Intereses Sección 1023.05(b)" Then tb07.Text = FN(vlc(14)) : tbR07.Text = FN(vlr(14))
        If cbo06.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb07.Text = FN(vlc(15)) : tbR07.Text = FN(vlr(15))
        If cbo06.SelectedItem = "Dist Plan de Pensiones" Then tb07.Text = FN(vlc(16)) : tbR07.Text = FN(vlr(16))
        If cbo06.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb07.Text = FN(vlc(17)) : tbR07.Text = FN(vlr(17))
        If cbo06.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb07.Text = FN(vlc(18)) : tbR07.Text = FN(vlr(18))
        If cbo06.SelectedItem = "Div Sección 1062.11" Then tb07.Text = FN(vlc(19)) : tbR07.Text = FN(vlr(19))
        If cbo06.SelectedItem = "Div Sección 1062.08" Then tb07.Text = FN(vlc(20)) : tbR07.Text = FN(vlr(20))
        If cbo06.SelectedItem = "Div Sección 1023.25" Then tb07.Text = FN(vlc(21)) : tbR07.Text = FN(vlr(21))
        ' These two labels leave tbR07's Enabled state as it was. So after "Anuncios Pagados" on
        ' this line, choosing "Condonacion de Deuda" keeps tbR07 disabled.
        If cbo06.SelectedItem = "Div Sección 1112.01" Then tb07.Text = FN(vlc(22))
        If cbo06.SelectedItem = "Condonacion de Deuda" Then tb07.Text = FN(vlc(23))
        If cbo06.SelectedItem = "Prima Seguros Pagados" Then tb07.Text = FN(vlc(24)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Servicios Telecomunicaciones" Then tb07.Text = FN(vlc(25)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Anuncios Pagados" Then tb07.Text = FN(vlc(26)) : tbR07.Enabled = False

        If cbo06.SelectedItem = "Energía Eléctrica" Then tb07.Text = FN(vlc(27)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Agua y Alcantarillado" Then tb07.Text = FN(vlc(28)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Cuotas de Colegiación" Then tb07.Text = FN(vlc(29)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Educación Continua para Prof y Oficios" Then tb07.Text = FN(vlc(30)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb07.Text = FN(vlc(31)) : tbR07.Enabled = False
        ' On line six, labels 32 to 36 are the only ones after 21 that write tbR07, reading
        ' vlr(22) through vlr(26) in order.
        If cbo06.SelectedItem = "Dividendos bajo ley 14-2017" Then tb07.Text = FN(vlc(32)) : tbR07.Text = FN(vlr(22))
        If cbo06.SelectedItem = "Dividendos Sujetos al 15%" Then tb07.Text = FN(vlc(33)) : tbR07.Text = FN(vlr(23))
        If cbo06.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb07.Text = FN(vlc(34)) : tbR07.Text = FN(vlr(24))
        ' Trace: "Dividendos Suj Tasa Pref Esp(480.6B)" on line six gives tb07 = FN(vlc(35)),
        ' tbR07 = FN(vlr(25)) and tbP07 = FN(vlp(1)). The 480.6C label one line down moves each
        ' index up by one.
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb07.Text = FN(vlc(35)) : tbR07.Text = FN(vlr(25)) : tbP07.Text = FN(vlp(1))
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb07.Text = FN(vlc(36)) : tbR07.Text = FN(vlr(26)) : tbP07.Text = FN(vlp(2))
        If cbo06.SelectedItem = "Pagos No Sujetos a Retención" Then tb07.Text = FN(vlc(37)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb07.Text = FN(vlc(38)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Otros Intereses" Then tb07.Text = FN(vlc(39)) : tbR07.Enabled = False
        If cbo06.SelectedItem = "Herramientas Virtuales y Technolog" Then tb07.Text = FN(vlc(40)) : tbR07.Enabled = False

        ' Line seven: cbo07 feeds tb08, tbR08 and tbP08. Each single-line If runs every statement
        ' after Then only when its label matches, so the colon-joined assignments stand or fall
        ' together.
        If cbo07.SelectedItem = "Servicios Prestados Corp" Then tb08.Text = FN(vlc(1)) : tbR08.Text = FN(vlr(1))
        If cbo07.SelectedItem = "Comisiones y Honorarios" Then tb08.Text = FN(vlc(2)) : tbR08.Text = FN(vlr(2))
        If cbo07.SelectedItem = "Renta" Then tb08.Text = FN(vlc(3)) : tbR08.Text = FN(vlr(3))
        If cbo07.SelectedItem = "Dividendos" Then tb08.Text = FN(vlc(4)) : tbR08.Text = FN(vlr(4))
        If cbo07.SelectedItem = "Distribuciones de Sociedades" Then tb08.Text = FN(vlc(5)) : tbR08.Text = FN(vlr(5))
        If cbo07.SelectedItem = "Otros Pagos" Then tb08.Text = FN(vlc(6)) : tbR08.Text = FN(vlr(6))
        If cbo07.SelectedItem = "Redito Bruto" Then tb08.Text = FN(vlc(7)) : tbR08.Text = FN(vlr(7))
        If cbo07.SelectedItem = "Pago Indemnización Extrajudicial" Then tb08.Text = FN(vlc(8)) : tbR08.Text = FN(vlr(8))
        If cbo07.SelectedItem = "Venta de Propiedad" Then tb08.Text = FN(vlc(9)) : tbR08.Text = FN(vlr(9))
        If cbo07.SelectedItem = "Regalías" Then tb08.Text = FN(vlc(10)) : tbR08.Text = FN(vlr(10))
        If cbo07.SelectedItem = "Regalías Ley 135" Then tb08.Text = FN(vlc(11)) : tbR08.Text = FN(vlr(11)) : tbP08.Text = FN(vlp(3))
        If cbo07.SelectedItem = "Salarios, Jornales y Compensación" Then tb08.Text = FN(vlc(12)) : tbR08.Text = FN(vlr(12))
        If cbo07.SelectedItem = "Espectáculos" Then tb08.Text = FN(vlc(13)) : tbR08.Text = FN(vlr(13))
        If cbo07.SelectedItem = "Intereses Sección 1023.05(b)" Then tb08.Text = FN(vlc(14)) : tbR08.Text = FN(vlr(14))
        If cbo07.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb08.Text = FN(vlc(15)) : tbR08.Text = FN(vlr(15))
        If cbo07.SelectedItem = "Dist Plan de Pensiones" Then tb08.Text = FN(vlc(16)) : tbR08.Text = FN(vlr(16))
        ' "Rem. Pag. Eq Dep y Asoc o Fed" is label 17, read as vlc(17) for tb08 and vlr(17) for
        ' tbR08.
        If cbo07.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb08.Text = FN(vlc(17)) : tbR08.Text = FN(vlr(17))
        If cbo07.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb08.Text = FN(vlc(18)) : tbR08.Text = FN(vlr(18))
        If cbo07.SelectedItem = "Div Sección 1062.11" Then tb08.Text = FN(vlc(19)) : tbR08.Text = FN(vlr(19))
        If cbo07.SelectedItem = "Div Sección 1062.08" Then tb08.Text = FN(vlc(20)) : tbR08.Text = FN(vlr(20))
        If cbo07.SelectedItem = "Div Sección 1023.25" Then tb08.Text = FN(vlc(21)) : tbR08.Text = FN(vlr(21))
        If cbo07.SelectedItem = "Div Sección 1112.01" Then tb08.Text = FN(vlc(22))
        If cbo07.SelectedItem = "Condonacion de Deuda" Then tb08.Text = FN(vlc(23))
        ' On line seven, each disabled-rate label sets tbR08.Enabled to False even when it is
        ' already False. The assignment simply repeats on every call while the label stays
        ' selected.
        If cbo07.SelectedItem = "Prima Seguros Pagados" Then tb08.Text = FN(vlc(24)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Servicios Telecomunicaciones" Then tb08.Text = FN(vlc(25)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Anuncios Pagados" Then tb08.Text = FN(vlc(26)) : tbR08.Enabled = False

        If cbo07.SelectedItem = "Energía Eléctrica" Then tb08.Text = FN(vlc(27)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Agua y Alcantarillado" Then tb08.Text = FN(vlc(28)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Cuotas de Colegiación" Then tb08.Text = FN(vlc(29)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Educación Continua para Prof y Oficios" Then tb08.Text = FN(vlc(30)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb08.Text = FN(vlc(31)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Dividendos bajo ley 14-2017" Then tb08.Text = FN(vlc(32)) : tbR08.Text = FN(vlr(22))
        If cbo07.SelectedItem = "Dividendos Sujetos al 15%" Then tb08.Text = FN(vlc(33)) : tbR08.Text = FN(vlr(23))
        If cbo07.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb08.Text = FN(vlc(34)) : tbR08.Text = FN(vlr(24))
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb08.Text = FN(vlc(35)) : tbR08.Text = FN(vlr(25)) : tbP08.Text = FN(vlp(1))
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb08.Text = FN(vlc(36)) : tbR08.Text = FN(vlr(26)) : tbP08.Text = FN(vlp(2))
        ' Line seven: labels 37 to 40 fill tb08 from vlc(37) to vlc(40), the top of the vlc range,
        ' and disable tbR08, so no vlr value past 26 is ever needed.
        If cbo07.SelectedItem = "Pagos No Sujetos a Retención" Then tb08.Text = FN(vlc(37)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb08.Text = FN(vlc(38)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Otros Intereses" Then tb08.Text = FN(vlc(39)) : tbR08.Enabled = False
        If cbo07.SelectedItem = "Herramientas Virtuales y Technolog" Then tb08.Text = FN(vlc(40)) : tbR08.Enabled = False

        ' Line eight, the last: cbo08 feeds tb09, tbR09 and tbP09. Box numbering in this method
        ' runs from 02 to 09, so no control numbered 01 or 10 is touched.
        If cbo08.SelectedItem = "Servicios Prestados Corp" Then tb09.Text = FN(vlc(1)) : tbR09.Text = FN(vlr(1))
        If cbo08.SelectedItem = "Comisiones y Honorarios" Then tb09.Text = FN(vlc(2)) : tbR09.Text = FN(vlr(2))
        If cbo08.SelectedItem = "Renta" Then tb09.Text = FN(vlc(3)) : tbR09.Text = FN(vlr(3))
        If cbo08.SelectedItem = "Dividendos" Then tb09.Text = FN(vlc(4)) : tbR09.Text = FN(vlr(4))
        If cbo08.SelectedItem = "Distribuciones de Sociedades" Then tb09.Text = FN(vlc(5)) : tbR09.Text = FN(vlr(5))
        If cbo08.SelectedItem = "Otros Pagos" Then tb09.Text = FN(vlc(6)) : tbR09.Text = FN(vlr(6))
        If cbo08.SelectedItem = "Redito Bruto" Then tb09.Text = FN(vlc(7)) : tbR09.Text = FN(vlr(7))
        If cbo08.SelectedItem = "Pago Indemnización Extrajudicial" Then tb09.Text = FN(vlc(8)) : tbR09.Text = FN(vlr(8))
        If cbo08.SelectedItem = "Venta de Propiedad" Then tb09.Text = FN(vlc(9)) : tbR09.Text = FN(vlr(9))
        If cbo08.SelectedItem = "Regalías" Then tb09.Text = FN(vlc(10)) : tbR09.Text = FN(vlr(10))
        If cbo08.SelectedItem = "Regalías Ley 135" Then tb09.Text = FN(vlc(11)) : tbR09.Text = FN(vlr(11)) : tbP09.Text = FN(vlp(3))
        If cbo08.SelectedItem = "Salarios, Jornales y Compensación" Then tb09.Text = FN(vlc(12)) : tbR09.Text = FN(vlr(12))
        If cbo08.SelectedItem = "Espectáculos" Then tb09.Text = FN(vlc(13)) : tbR09.Text = FN(vlr(13))
        If cbo08.SelectedItem = "Intereses Sección 1023.05(b)" Then tb09.Text = FN(vlc(14)) : tbR09.Text = FN(vlr(14))
        If cbo08.SelectedItem = "Dividendos Ing Fomento Ley 8" Then tb09.Text = FN(vlc(15)) : tbR09.Text = FN(vlr(15))
        If cbo08.SelectedItem = "Dist Plan de Pensiones" Then tb09.Text = FN(vlc(16)) : tbR09.Text = FN(vlr(16))
        If cbo08.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then tb09.Text = FN(vlc(17)) : tbR09.Text = FN(vlr(17))
        If cbo08.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then tb09.Text = FN(vlc(18)) : tbR09.Text = FN(vlr(18))
        If cbo08.SelectedItem = "Div Sección 1062.11" Then tb09.Text = FN(vlc(19)) : tbR09.Text = FN(vlr(19))
        If cbo08.SelectedItem = "Div Sección 1062.08" Then tb09.Text = FN(vlc(20)) : tbR09.Text = FN(vlr(20))
        If cbo08.SelectedItem = "Div Sección 1023.25" Then tb09.Text = FN(vlc(21)) : tbR09.Text = FN(vlr(21))
        ' On line eight, labels 22 and 23 fill tb09 alone. The tbR09 and tbP09 values, and the
        ' Enabled state of tbR09, come from the last selection that did set them.
        If cbo08.SelectedItem = "Div Sección 1112.01" Then tb09.Text = FN(vlc(22))
        If cbo08.SelectedItem = "Condonacion de Deuda" Then tb09.Text = FN(vlc(23))
        If cbo08.SelectedItem = "Prima Seguros Pagados" Then tb09.Text = FN(vlc(24)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Servicios Telecomunicaciones" Then tb09.Text = FN(vlc(25)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Anuncios Pagados" Then tb09.Text = FN(vlc(26)) : tbR09.Enabled = False

        ' Line eight, labels 27 to 31: each writes tb09 from vlc(27) to vlc(31) and disables
        ' tbR09, using no vlr index.
        If cbo08.SelectedItem = "Energía Eléctrica" Then tb09.Text = FN(vlc(27)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Agua y Alcantarillado" Then tb09.Text = FN(vlc(28)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Cuotas de Colegiación" Then tb09.Text = FN(vlc(29)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Educación Continua para Prof y Oficios" Then tb09.Text = FN(vlc(30)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Cuota Mant Asoc Res Condominios" Then tb09.Text = FN(vlc(31)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Dividendos bajo ley 14-2017" Then tb09.Text = FN(vlc(32)) : tbR09.Text = FN(vlr(22))
        If cbo08.SelectedItem = "Dividendos Sujetos al 15%" Then tb09.Text = FN(vlc(33)) : tbR09.Text = FN(vlr(23))
        If cbo08.SelectedItem = "Serv. Prest. Contratistas Indepen." Then tb09.Text = FN(vlc(34)) : tbR09.Text = FN(vlr(24))
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tb09.Text = FN(vlc(35)) : tbR09.Text = FN(vlr(25)) : tbP09.Text = FN(vlp(1))
        ' "Dividendos Suj Tasa Pref Esp(480.6C)" on line eight gives tb09 = FN(vlc(36)), tbR09 =
        ' FN(vlr(26)) and tbP09 = FN(vlp(2)). vlr(26) is the highest rate index read anywhere in
        ' this method.
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tb09.Text = FN(vlc(36)) : tbR09.Text = FN(vlr(26)) : tbP09.Text = FN(vlp(2))
        If cbo08.SelectedItem = "Pagos No Sujetos a Retención" Then tb09.Text = FN(vlc(37)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Pagos No Sujetos a Ret. (Fuera PR)" Then tb09.Text = FN(vlc(38)) : tbR09.Enabled = False
        If cbo08.SelectedItem = "Otros Intereses" Then tb09.Text = FN(vlc(39)) : tbR09.Enabled = False
        ' Last test of the method: "Herramientas Virtuales y Technolog" writes tb09 from vlc(40),
        ' the highest vlc index read, and disables tbR09. Nothing follows, so the eight lines are
        ' left exactly as these tests set them.
        If cbo08.SelectedItem = "Herramientas Virtuales y Technolog" Then tb09.Text = FN(vlc(40)) : tbR09.Enabled = False

    End Sub

End Class
