Imports Gnostice.PDFOne
Imports Infragistics.Win.UltraWinGrid

Partial Module PrintForms

#Region "Imprimir Informes"
    Friend NotInheritable Partial Class bo
        ''' <summary>
        ''' pu keeps the cuy value of the caption row, so the rule line and the final cuy can be
        ''' placed from it after the captions have moved cux around.
        ''' </summary>
        Public pu As Integer
        Public pw As bn
        ''' <summary>
        ''' px places the header from top to bottom by raising cuy. It starts at pw.pt.pb, adds 14
        ''' for the company line, 14 for the date line and 18 more for the captions. For example, pb
        ''' = 40 puts the title at 40, the company at 54, the date and page at 68, and the captions
        ''' at 86.
        ''' </summary>
        Friend Sub px()
            Dim pr As Imprimir = pw.pr

            cuy = pw.pt.pb
            cux = 20
            b = "INFORME DE PAGOS ADICIONALES"
            pr.PrintText()
            cuy += 14
            b = "Compañía: " & UC(0)
            pr.PrintText()
            cuy += 14
            cux = 20
            b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm")
            pr.PrintText()

            ' cuy is not raised here, so the page number shares the date line. Only cux moves, to
            ' pw.pt.pc.
            cux = pw.pt.pc
            b = "Página " & CStr(pw.pt.pd)
            pr.PrintText()
            cuy += 18

            pu = cuy
            cux = pw.pt.pe : b = "Nombre"
            pr.PrintText()
            cux = pw.pt.pf : b = "Fecha"
            pr.PrintText()
            ' Departamento and Proyecto are printed only when band 0 of the grid has Dept or Proy
            ' columns. The other captions keep their fixed positions either way, so a missing
            ' column leaves a gap at pg or ph.
            If Informes.ug1.DisplayLayout.Bands(0).Columns.Exists("Dept") Then
                cux = pw.pt.pg : b = "Departamento"
                pr.PrintText()
            End If
            If Informes.ug1.DisplayLayout.Bands(0).Columns.Exists("Proy") Then
                cux = pw.pt.ph : b = "Proyecto"
                pr.PrintText()
            End If
            cux = pw.pt.pi : b = "P.Adic1"
            pr.PrintText()
            cux = pw.pt.pj : b = "Comentario 1"
            pr.PrintText()
            cux = pw.pt.pk : b = "P.Adic2"
            pr.PrintText()
            cux = pw.pt.pl : b = "Comentario 2"
            pr.PrintText()
            cux = pw.pt.pm : b = "P.Adic3"
            pr.PrintText()
            cux = pw.pt.pn : b = "Comentario 3"
            pr.PrintText()
            cux = pw.pt.po : b = "P.Adic4"
            pr.PrintText()
            cux = pw.pt.pp : b = "Comentario 4"
            pr.PrintText()
            cux = pw.pt.pq : b = "Cant.Neta"
            pr.PrintText()

            ' With pu = 86 the rectangle's y is 98, which is 12 below the caption row.
            Dim nLineaCab As Integer = pu + 12
            Imprimir.PdfPrinter.Document.DrawRectangle(15, nLineaCab, 900, 0.05, True, True)
            ' The brush is set after DrawRectangle, so it affects later drawing and not this
            ' rectangle.
            Imprimir.PdfPrinter.Document.Brush = Brushes.Black
            ' The next cuy is counted from the caption row, not from the rule line.
            cuy = pu + v

        End Sub
    End Class
#End Region

#Region "Imprimir Pagos Servicios Prestados"
    ''' <summary>
    ''' bp holds the layout for the totals header. py is the starting cuy, pz is the page number
    ''' shown after "Página", qa is that number's cux, and qb through qm are the caption x positions
    ''' in printing order.
    ''' </summary>
    Friend NotInheritable Class bp
        Public py As Integer
        Public pz As Integer
        Public qa As Integer
        Public qb As Integer
        Public qc As Integer
        Public qd As Integer
        Public qe As Integer
        Public qf As Integer
        Public qg As Integer
        Public qh As Integer
        Public qi As Integer
        Public qj As Integer
        Public qk As Integer
        Public ql As Integer
        Public qm As Integer
        ''' <summary>
        ''' With no argument every field stays 0; otherwise every field is copied from arg0.
        ''' </summary>
        Public Sub New(Optional ByVal arg0 As bp = Nothing)
            If arg0 Is Nothing Then Exit Sub
            Me.py = arg0.py
            Me.pz = arg0.pz
            Me.qa = arg0.qa
            Me.qb = arg0.qb
            Me.qc = arg0.qc
            Me.qd = arg0.qd
            Me.qe = arg0.qe
            Me.qf = arg0.qf
            Me.qg = arg0.qg
            Me.qh = arg0.qh
            Me.qi = arg0.qi
            Me.qj = arg0.qj
            Me.qk = arg0.qk
            Me.ql = arg0.ql
            Me.qm = arg0.qm
        End Sub
    End Class

    Friend NotInheritable Class bq
        Public qn As Imprimir
        Public qo As bp
        ''' <summary>
        ''' Only qn is copied. qo stays Nothing on the copy and must be set before qp reads qof.py.
        ''' </summary>
        Public Sub New(Optional ByVal arg0 As bq = Nothing)
            If arg0 Is Nothing Then Exit Sub
            Me.qn = arg0.qn
        End Sub
        ''' <summary>
        ''' qp follows the same steps as px but takes every position from qo and leaves 20 rather
        ''' than 18 before the captions. With py = 40, the captions land at 88 and the rule at 100.
        ''' </summary>
        Friend Sub qp()
            Dim rptx As Imprimir = Me.qn
            Dim qof As bp = Me.qo
            cuy = qof.py
            cux = 20
            b = "TOTALES POR FECHA DE PAGO"
            rptx.PrintText()
            cuy += 14
            b = "Compañía: " & UC(0)
            cux = 20
            rptx.PrintText()
            cuy += 14
            b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm")
            cux = 20
            rptx.PrintText()

            ' cuy has not moved since the date line, so the page number prints beside the date at
            ' qof.qa.
            b = "Página " & CStr(qof.pz)
            cux = qof.qa
            rptx.PrintText()
            cuy += 20
            cux = qof.qb : b = "Fecha Pago"
            rptx.PrintText()
            cux = qof.qc : b = "Contr"
            rptx.PrintText()
            cux = qof.qd : b = "T.Serv Prs"
            rptx.PrintText()
            cux = qof.qe : b = "T.Comisión"
            rptx.PrintText()
            cux = qof.qf : b = "T.Renta"
            rptx.PrintText()
            cux = qof.qg : b = "T.Dividendos"
            rptx.PrintText()
            cux = qof.qh : b = "T.Distri Soc"
            rptx.PrintText()
            cux = qof.qi : b = "T.Otr Pagos"
            rptx.PrintText()
            cux = qof.qj : b = "T.Red Bruto"
            rptx.PrintText()
            cux = qof.qk : b = "T.Pagos"
            rptx.PrintText()
            cux = qof.ql : b = "T.Retenido"
            rptx.PrintText()
            cux = qof.qm : b = "Total Neto"
            rptx.PrintText()

            With Imprimir.PdfPrinter.Document
                ' The rule is placed from cuy, because this header does not save its caption row.
                .DrawRectangle(30, cuy + 12, 750, 0.4, True, True)
            End With
            ' cuy leaves at the caption row plus v, the same way px ends.
            cuy += v
        End Sub
    End Class
#End Region

End Module
