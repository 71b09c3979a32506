Imports System.IO
Imports MySqlConnector
Imports System.Math
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Imports Gnostice.PDFOne.Windows.PDFViewer
Imports System.Security.Cryptography


Partial Module PrintForms
    ''' <summary>
    ''' Lays out and prints one check. The first ckconf row picks which third of the sheet holds the
    ''' check and sets three vertical offsets. Every ckconf row is then passed to GetChequeOneTime
    ''' through the shared variables f, cux and cuy. After that the template page is appended, the
    ''' last-check-number setting is raised and the job is printed. Pas must be True after the loop,
    ''' or the routine returns early.
    ''' </summary>
    Dim fca As String
    Dim Pas As Boolean
    Sub PrintCkOneTime()
        fca = Pagos.tbFechaP.Text
        ' The year is read from characters 6 to 9 of the date text, so the text needs at least ten
        ' characters or Substring throws.
        AnoInUse = fca.Substring(6, 4)
        FileToOpen = AppDir & "DratavioFiles\DratavioEspDC.spsc"
        Dim y0, y1, y2 As Integer
        If Not File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Dim cdCon As New MySqlConnector.MySqlConnection(GetMariaConString)
        cdCon.Open()
        Dim cdRcd As MySqlDataReader
        Dim cdCmd As New MySqlCommand("SELECT * FROM ckconf", cdCon)
        cdRcd = cdCmd.ExecuteReader()
        ' Only the first row is checked here. If the table is empty, Item throws and the Catch
        ' below reports CkConfNotDone. If the first row is not "pos@", all offsets stay 0.
        cdRcd.Read()
        Try
            If cdRcd.Item("ckNomCampo") = "pos@" Then
                ' With position "2", for example, y0 is 260 and y1 is 0, so a ckDondeVa 1 field at
                ' ckTPos 40 is drawn at 300.
                If cdRcd.Item("ckTPos") = "1" Then y0 = 0 : y1 = 260 : y2 = 520
                If cdRcd.Item("ckTPos") = "2" Then y0 = 260 : y1 = 0 : y2 = 520
                If cdRcd.Item("ckTPos") = "3" Then y0 = 520 : y1 = 260 : y2 = 0
            End If
        Catch
            cdRcd.Close()
            cdCmd.Dispose()
            cdCon.Close()
            MsgId = "CkConfNotDone"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End Try
        cdRcd.Close()
        cdCmd.Dispose()
        cdCon.Close()

        PTy = 1
        MargL = 0
        MargR = 0
        MargT = 0
        MargB = 0
        Imprimir.InitializePDFControl()
        Imprimir.ProgressBar1.Value = 10
        Try
            b = Pagos.tbCodigo.Text
            GetContratadoDir()
            ' The same connection object is reopened for a second full pass over ckconf.
            cdCon.Open()
            cdCmd = New MySqlConnector.MySqlCommand("SELECT * FROM ckconf", cdCon)
            cdRcd = cdCmd.ExecuteReader()
            While cdRcd.Read()
                If cdRcd.Item("ckDondeVa") = 1 Then
                    cuy = cdRcd.Item("ckTPos") + y0
                    cux = cdRcd.Item("ckLPos")
                    f = cdRcd.Item("ckNomCampo")
                    ' ckDondeVa 1 rows call GetChequeOneTime even when the name is empty, while 2
                    ' and 3 skip empty names.
                    GetChequeOneTime()
                End If
                If cdRcd.Item("ckDondeVa") = 2 Then
                    cuy = cdRcd.Item("ckTPos") + y1
                    cux = cdRcd.Item("ckLPos")
                    f = cdRcd.Item("ckNomCampo")
                    If f <> "" Then GetChequeOneTime()
                End If
                If cdRcd.Item("ckDondeVa") = 3 Then
                    cuy = cdRcd.Item("ckTPos") + y2
                    cux = cdRcd.Item("ckLPos")
                    f = cdRcd.Item("ckNomCampo")
                    If f <> "" Then GetChequeOneTime()
                End If
            End While
            cdRcd.Close()
            cdCmd.Dispose()
            cdCon.Close()
            Imprimir.PdfPrinter.Document.AppendPagesFrom(FileToOpen, CStr(1))
            Imprimir.PdfPrinter.Document.CurrentPageNo += 1
        Catch ex As Exception
            If Not cdRcd.IsClosed Then cdRcd.Close()
            cdCmd.Dispose()
            cdCon.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If Pas = False Then
            answer = 166
            Exit Sub
        End If
        ' Val compares the values as numbers, so the stored number only ever rises.
        If Val(Pagos.tbCkNum.Text) > Val(Compdata.CkUltImp) Then
            Compdata.CkUltImp = Pagos.tbCkNum.Text
            CompdataXmlSaveNormal()
        End If

        Imprimir.ProgressBar1.Value = 100
        Imprimir.PrintNow()
        Imprimir.ProgressBar1.Value = 0

    End Sub
End Module
