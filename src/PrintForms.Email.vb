Imports System.IO
Imports MySqlConnector

Partial Module PrintForms

    ''' <summary>
    ''' "Enviar Ahora" of ImprimirCkComp: vlr(0) to vlr(2) hold From, Subject and Body, c the
    ''' formatted print date, CkCompTPrn the selected payments and AppDir\DalveTo is empty. Each
    ''' contractor with an e-mail gets one message with his voucher, built by PrintComprobanteLive
    ''' (mode 3) and moved from AppDir\Impresos to DalveTo, through the SMTP server of the problem
    ''' report. Unless ck1 says to skip them, a contractor without e-mail stops the send before it
    ''' starts. CkCompTPrn is restored at the end.
    ''' </summary>
    Public Sub SendEmails()
        Dim lista As New List(Of Integer)(CkCompTPrn)
        Dim codigos As New List(Of String)
        Dim correos As New List(Of String)
        Using con As New MySqlConnection(GetMariaConString)
            con.Open()
            For Each id In lista
                Using cmd As New MySqlCommand("SELECT c.codigo, c.cEmail FROM pagos p JOIN contratados c ON c.codigo = p.codigo WHERE p.pID=@id LIMIT 1", con)
                    cmd.Parameters.AddWithValue("@id", id)
                    Using r = cmd.ExecuteReader()
                        If r.Read() Then codigos.Add(r("codigo").ToString) : correos.Add(Trim(r("cEmail").ToString)) Else codigos.Add("") : correos.Add("")
                    End Using
                End Using
                If correos(correos.Count - 1) = "" AndAlso ImprimirCkComp.ck1.Checked = False Then
                    DratavioErrorMsg.Show("El Contratado " & codigos(codigos.Count - 1) & " no tiene dirección de Email.", MsgBoxStyle.Exclamation, "Atención")
                    Exit Sub
                End If
            Next
        End Using

        valor5 = c
        AnoInUse = valor5.Substring(6, 4)
        FontDef = New Font(Compdata.ComproFuentes, CType(Compdata.ComproPitchs, Single))
        Dim impresos As String = Path.Combine(AppDir, "Impresos")
        Dim enviados As Integer = 0
        ImprimirCkComp.ProgressBar1.Visible = True
        Try
            Using smtp As New Net.Mail.SmtpClient(My.Settings.ServidorSmtp, 587)
                smtp.UseDefaultCredentials = False
                smtp.EnableSsl = True
                smtp.Credentials = New Net.NetworkCredential("YOUR_SMTP_USERNAME", "YOUR_SMTP_PASSWORD")
                For i As Integer = 0 To lista.Count - 1
                    If correos(i) = "" Then Continue For
                    ' One voucher: the list holds only this payment while it is built.
                    CkCompTPrn.Clear() : CkCompTPrn.Add(lista(i))
                    Imprimir.CkModo = 3 : Imprimir.CkLoteInicio = 0 : Imprimir.CkLoteCantidad = 0
                    Dim antes As New HashSet(Of String)
                    If Directory.Exists(impresos) Then antes.UnionWith(Directory.GetFiles(impresos, "*.pdf"))
                    PrintComprobanteLive()
                    Dim hecho As String = Nothing
                    If Directory.Exists(impresos) Then hecho = Directory.GetFiles(impresos, "*.pdf").FirstOrDefault(Function(x) Not antes.Contains(x))
                    ' No file: PrintComprobanteLive already said why (layout, template, cancel).
                    If hecho Is Nothing Then Exit For
                    Dim pdf As String = Path.Combine(AppDir & "DalveTo", "Comprobante_" & codigos(i) & ".pdf")
                    File.Move(hecho, pdf)
                    Using mail As New Net.Mail.MailMessage(vlr(0), correos(i), vlr(1), vlr(2))
                        mail.Attachments.Add(New Net.Mail.Attachment(pdf))
                        smtp.Send(mail)
                    End Using
                    enviados += 1
                    ImprimirCkComp.ProgressBar1.Value = CInt((i + 1) / lista.Count * 100)
                    Application.DoEvents()
                Next
            End Using
            If enviados > 0 Then DratavioErrorMsg.Show(enviados & " Comprobante(s) enviado(s) por Email.", MsgBoxStyle.Information, "Atención")
        Catch ex As Exception
            MsgId = "EmailSendErr"
            ErrMsgDialog.ShowDialog()
        Finally
            CkCompTPrn.Clear() : CkCompTPrn.AddRange(lista)
        End Try
    End Sub

End Module
