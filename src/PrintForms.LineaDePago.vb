Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Infragistics.Win
Imports System.Net.Mail
Imports OutlookAndOffice = Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks
Imports Gnostice.PDFOne
Imports Infragistics.Documents.Excel
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Drawing.Printing
Imports Gnostice.PDFOne.PDFPrinter
Imports System.IO.Compression
Imports Ionic.Zip
Imports System.Reflection
Imports Newtonsoft.Json


Partial Module PrintForms

    ''' <summary>
    ''' Copies the eight payment lines of Pagos into the shared arrays vcl and vcr, keyed by the
    ''' income category each line's combo shows. Combo cbo01 pairs with tb02 and tbR02, cbo02 with
    ''' tb03 and tbR03, and so on up to cbo08 with tb09 and tbR09. For each line the selected item
    ''' is compared with twenty fixed labels. The matching label's slot, 0 through 19, receives Val
    ''' of the tb box in vcl and Val of the tbR box in vcr. Lines run top to bottom, so each write
    ''' replaces what an earlier line stored in the same slot. Slots that no line names keep
    ''' whatever they held before the call, so any reset must happen before this runs.
    ''' </summary>
    Public Sub SeleccionarLineaDePago()
        ' Every control reference below goes through Pagos, so its controls must hold the user's
        ' entries when this runs. The sub only reads those controls and never writes back to them;
        ' its sole output is vcl and vcr.
        With Pagos
            ' First line: cbo01 picks the category and tb02/tbR02 supply the values. The Ifs are
            ' independent rather than ElseIf, so all twenty labels are tested even after a hit;
            ' since the labels differ, at most one matches. A selection equal to none of them,
            ' such as an unused line, stores nothing for this line.
            If .cbo01.SelectedItem = "Servicios Prestados Corp" Then
                ' Val reads leading characters and stops at the first one it cannot parse,
                ' skipping blanks. So '1 500.75' gives 1500.75, '1,500.75' gives 1, and both
                ' '$1500' and an empty box give 0. The decimal mark is always a period, whatever
                ' the machine's culture.
                vcl(0) = Val(.tb02.Text)
                ' The tbR box goes to the same index in vcr, so vcl(i) and vcr(i) always describe
                ' the same category and come from the same line.
                vcr(0) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb02.Text)
                vcr(1) = Val(.tbR02.Text)
            End If
            ' Worked case: cbo01 set to Renta, with tb02 '2400' and tbR02 '168.50', leaves vcl(2)
            ' = 2400 and vcr(2) = 168.5.
            If .cbo01.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb02.Text)
                vcr(2) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb02.Text)
                vcr(3) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb02.Text)
                vcr(4) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb02.Text)
                vcr(5) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb02.Text)
                vcr(6) = Val(.tbR02.Text)
            End If
            ' Labels must equal the combo's item text exactly, accents included. Under the default
            ' binary compare, 'Pago Indemnizacion Extrajudicial' without the accent, or a change
            ' of case, would match nothing.
            If .cbo01.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb02.Text)
                vcr(7) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb02.Text)
                vcr(8) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb02.Text)
                vcr(9) = Val(.tbR02.Text)
            End If
            ' Regalías and Regalías Ley 135 are separate labels compared by full equality, not by
            ' prefix. Selecting the longer one fills slot 10 only and leaves slot 9 alone.
            If .cbo01.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb02.Text)
                vcr(10) = Val(.tbR02.Text)
            End If
            ' The comma here is part of the label, not a number, so the whole text 'Salarios,
            ' Jornales y Compensación' is one category mapped to slot 11.
            If .cbo01.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb02.Text)
                vcr(11) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb02.Text)
                vcr(12) = Val(.tbR02.Text)
            End If

            ' Slots 13 to 19 continue the same mapping. The label text, including punctuation such
            ' as the parentheses and period here, is the only key. Editing the combo's item list
            ' therefore requires editing all eight blocks alike.
            If .cbo01.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb02.Text)
                vcr(13) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb02.Text)
                vcr(14) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb02.Text)
                vcr(15) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb02.Text)
                vcr(16) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb02.Text)
                vcr(17) = Val(.tbR02.Text)
            End If
            If .cbo01.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb02.Text)
                vcr(18) = Val(.tbR02.Text)
            End If
            ' Slot 19 is the highest index written, so both arrays must have room for index 19 or
            ' this assignment throws IndexOutOfRangeException.
            If .cbo01.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb02.Text)
                vcr(19) = Val(.tbR02.Text)
            End If

            ' Second line: cbo02 with tb03/tbR03, using the same twenty labels and slots. If cbo02
            ' names a category that cbo01 already named, this block overwrites that slot. For
            ' example, cbo01 Renta with tb02 = 100 and cbo02 Renta with tb03 = 250 leave vcl(2) =
            ' 250, not 350.
            If .cbo02.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb03.Text)
                vcr(0) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb03.Text)
                vcr(1) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb03.Text)
                vcr(2) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb03.Text)
                vcr(3) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb03.Text)
                vcr(4) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb03.Text)
                vcr(5) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb03.Text)
                vcr(6) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb03.Text)
                vcr(7) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb03.Text)
                vcr(8) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb03.Text)
                vcr(9) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb03.Text)
                vcr(10) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb03.Text)
                vcr(11) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb03.Text)
                vcr(12) = Val(.tbR03.Text)
            End If

            If .cbo02.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb03.Text)
                vcr(13) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb03.Text)
                vcr(14) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb03.Text)
                vcr(15) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb03.Text)
                vcr(16) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb03.Text)
                vcr(17) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb03.Text)
                vcr(18) = Val(.tbR03.Text)
            End If
            If .cbo02.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb03.Text)
                vcr(19) = Val(.tbR03.Text)
            End If

            ' Third line: cbo03 with tb04/tbR04. The box suffix is always one higher than the
            ' combo number. Shifting that pairing in any block would store one line's amounts
            ' under another line's category.
            If .cbo03.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb04.Text)
                vcr(0) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb04.Text)
                vcr(1) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb04.Text)
                vcr(2) = Val(.tbR04.Text)
            End If
            ' Dividendos and Dividendos Ing Fomento Ley 8 are matched in full, so each goes to its
            ' own slot, 3 and 14, and one never fills the other.
            If .cbo03.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb04.Text)
                vcr(3) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb04.Text)
                vcr(4) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb04.Text)
                vcr(5) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb04.Text)
                vcr(6) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb04.Text)
                vcr(7) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb04.Text)
                vcr(8) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb04.Text)
                vcr(9) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb04.Text)
                vcr(10) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb04.Text)
                vcr(11) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb04.Text)
                vcr(12) = Val(.tbR04.Text)
            End If

            If .cbo03.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb04.Text)
                vcr(13) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb04.Text)
                vcr(14) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb04.Text)
                vcr(15) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb04.Text)
                vcr(16) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb04.Text)
                vcr(17) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb04.Text)
                vcr(18) = Val(.tbR04.Text)
            End If
            If .cbo03.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb04.Text)
                vcr(19) = Val(.tbR04.Text)
            End If

            ' Fourth line: cbo04 with tb05/tbR05, same mapping. A slot is written only when a line
            ' names its category. A line cleared on the form between two calls therefore leaves
            ' its old values in place until something else resets them.
            If .cbo04.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb05.Text)
                vcr(0) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb05.Text)
                vcr(1) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Renta" Then
                ' Worked case for comma decimals: tb05 '1 250,50' skips the space, reads 1250 and
                ' stops at the comma. So vcl(2) gets 1250 and the fraction is lost.
                vcl(2) = Val(.tb05.Text)
                vcr(2) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb05.Text)
                vcr(3) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb05.Text)
                vcr(4) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb05.Text)
                vcr(5) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb05.Text)
                vcr(6) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb05.Text)
                vcr(7) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb05.Text)
                vcr(8) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb05.Text)
                vcr(9) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb05.Text)
                vcr(10) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb05.Text)
                vcr(11) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb05.Text)
                vcr(12) = Val(.tbR05.Text)
            End If

            If .cbo04.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb05.Text)
                vcr(13) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb05.Text)
                vcr(14) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb05.Text)
                vcr(15) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb05.Text)
                vcr(16) = Val(.tbR05.Text)
            End If
            ' The two section-numbered interest labels go to different slots: '1023.05(b)' to 13
            ' and '1023.04 (no IRA)' to 17.
            If .cbo04.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb05.Text)
                vcr(17) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb05.Text)
                vcr(18) = Val(.tbR05.Text)
            End If
            If .cbo04.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb05.Text)
                vcr(19) = Val(.tbR05.Text)
            End If

            ' Fifth line: cbo05 with tb06/tbR06. Both arrays for a slot are set together, so a
            ' blank tbR06 stores 0 in vcr even when vcl receives a nonzero amount. For example,
            ' Otros Pagos with tb06 '900' and tbR06 empty gives vcl(5) = 900 and vcr(5) = 0.
            If .cbo05.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb06.Text)
                vcr(0) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb06.Text)
                vcr(1) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb06.Text)
                vcr(2) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb06.Text)
                vcr(3) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb06.Text)
                vcr(4) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb06.Text)
                vcr(5) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb06.Text)
                vcr(6) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb06.Text)
                vcr(7) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb06.Text)
                vcr(8) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb06.Text)
                vcr(9) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb06.Text)
                vcr(10) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb06.Text)
                vcr(11) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb06.Text)
                vcr(12) = Val(.tbR06.Text)
            End If

            If .cbo05.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb06.Text)
                vcr(13) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb06.Text)
                vcr(14) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb06.Text)
                vcr(15) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb06.Text)
                vcr(16) = Val(.tbR06.Text)
            End If
            ' The space before '(no IRA)' is part of the key. A combo item written without it
            ' matches nothing, and the line stores nothing.
            If .cbo05.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb06.Text)
                vcr(17) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb06.Text)
                vcr(18) = Val(.tbR06.Text)
            End If
            If .cbo05.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb06.Text)
                vcr(19) = Val(.tbR06.Text)
            End If

            ' Sixth line: cbo06 with tb07/tbR07. Val also accepts a sign and an exponent, so '-50'
            ' stores -50 and '1e3' stores 1000. No range or sign check is applied before the value
            ' lands in the arrays.
            If .cbo06.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb07.Text)
                vcr(0) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb07.Text)
                vcr(1) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb07.Text)
                vcr(2) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb07.Text)
                vcr(3) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb07.Text)
                vcr(4) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb07.Text)
                vcr(5) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb07.Text)
                vcr(6) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb07.Text)
                vcr(7) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb07.Text)
                vcr(8) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb07.Text)
                vcr(9) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb07.Text)
                vcr(10) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb07.Text)
                vcr(11) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb07.Text)
                vcr(12) = Val(.tbR07.Text)
            End If

            If .cbo06.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb07.Text)
                vcr(13) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb07.Text)
                vcr(14) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb07.Text)
                vcr(15) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb07.Text)
                vcr(16) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb07.Text)
                vcr(17) = Val(.tbR07.Text)
            End If
            ' Otros Intereses has its own slot 18. Lines chosen under the two section-numbered
            ' interest labels go to 13 and 17 instead, so the three never mix.
            If .cbo06.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb07.Text)
                vcr(18) = Val(.tbR07.Text)
            End If
            If .cbo06.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb07.Text)
                vcr(19) = Val(.tbR07.Text)
            End If

            ' Seventh line: cbo07 with tb08/tbR08, same twenty comparisons. Val also reads &H and
            ' &O prefixes as hexadecimal and octal, so a box holding '&H10' would store 16.
            If .cbo07.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb08.Text)
                vcr(0) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb08.Text)
                vcr(1) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb08.Text)
                vcr(2) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb08.Text)
                vcr(3) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb08.Text)
                vcr(4) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb08.Text)
                vcr(5) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb08.Text)
                vcr(6) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb08.Text)
                vcr(7) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb08.Text)
                vcr(8) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb08.Text)
                vcr(9) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb08.Text)
                vcr(10) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb08.Text)
                vcr(11) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb08.Text)
                vcr(12) = Val(.tbR08.Text)
            End If

            If .cbo07.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb08.Text)
                vcr(13) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb08.Text)
                vcr(14) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb08.Text)
                vcr(15) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb08.Text)
                vcr(16) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb08.Text)
                vcr(17) = Val(.tbR08.Text)
            End If
            If .cbo07.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb08.Text)
                vcr(18) = Val(.tbR08.Text)
            End If
            ' The combo item must contain this label's exact spelling, 'Technolog' included, for
            ' slot 19 to be written.
            If .cbo07.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb08.Text)
                vcr(19) = Val(.tbR08.Text)
            End If

            ' Eighth and last line: cbo08 with tb09/tbR09. Because it runs last, its values win
            ' over any earlier line that chose the same category. When the sub returns, each slot
            ' holds the values of the highest-numbered line that named it, or its prior value if
            ' none did.
            If .cbo08.SelectedItem = "Servicios Prestados Corp" Then
                vcl(0) = Val(.tb09.Text)
                vcr(0) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Comisiones y Honorarios" Then
                vcl(1) = Val(.tb09.Text)
                vcr(1) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Renta" Then
                vcl(2) = Val(.tb09.Text)
                vcr(2) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Dividendos" Then
                vcl(3) = Val(.tb09.Text)
                vcr(3) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Distribuciones de Sociedades" Then
                vcl(4) = Val(.tb09.Text)
                vcr(4) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Otros Pagos" Then
                vcl(5) = Val(.tb09.Text)
                vcr(5) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Redito Bruto" Then
                vcl(6) = Val(.tb09.Text)
                vcr(6) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Pago Indemnización Extrajudicial" Then
                vcl(7) = Val(.tb09.Text)
                vcr(7) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Venta de Propiedad" Then
                vcl(8) = Val(.tb09.Text)
                vcr(8) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Regalías" Then
                vcl(9) = Val(.tb09.Text)
                vcr(9) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Regalías Ley 135" Then
                vcl(10) = Val(.tb09.Text)
                vcr(10) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Salarios, Jornales y Compensación" Then
                vcl(11) = Val(.tb09.Text)
                vcr(11) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Espectáculos" Then
                vcl(12) = Val(.tb09.Text)
                vcr(12) = Val(.tbR09.Text)
            End If

            If .cbo08.SelectedItem = "Intereses Sección 1023.05(b)" Then
                vcl(13) = Val(.tb09.Text)
                vcr(13) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Dividendos Ing Fomento Ley 8" Then
                vcl(14) = Val(.tb09.Text)
                vcr(14) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Dist. Plan de Pensiones" Then
                vcl(15) = Val(.tb09.Text)
                vcr(15) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Rem. Pag. Eq Dep y Asoc o Fed" Then
                vcl(16) = Val(.tb09.Text)
                vcr(16) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Intereses Sección 1023.04 (no IRA)" Then
                vcl(17) = Val(.tb09.Text)
                vcr(17) = Val(.tbR09.Text)
            End If
            If .cbo08.SelectedItem = "Otros Intereses" Then
                vcl(18) = Val(.tb09.Text)
                vcr(18) = Val(.tbR09.Text)
            End If
            ' This is the sub's final comparison. No step after it adjusts or sums the arrays, so
            ' callers read vcl and vcr exactly as these blocks left them.
            If .cbo08.SelectedItem = "Herramientas Virtuales y Technolog" Then
                vcl(19) = Val(.tb09.Text)
                vcr(19) = Val(.tbR09.Text)
            End If

        End With
    End Sub

End Module
