Imports System.IO
Imports MySqlConnector

Partial Module PrintForms
    ''' <summary>
    ''' Holds every ckconf row once printing starts; each row places one field on the page, and it
    ''' stays loaded after the run.
    ''' </summary>
    Public DtCkConf As DataTable
    ''' <summary>
    ''' Shared by the module's procedures. Pas is only reset in PrintCkLive, and the check after
    ''' each payee stops the run unless something during page filling has set it True.
    ''' </summary>
    Dim sqlx As String
    Dim Yai As Boolean

    Public Sub PrintCkLive()
        Pas = False
        Dim k As Integer = 0
        Dim cuy1 As Integer = 0
        Dim cuy2 As Integer = 0
        Dim cuy3 As Integer = 0
        ' The batch is a window over CkCompTPrn. With start 5, count 10 and 12 entries,
        ' loteFinIndex = Min(14, 11) = 11, so loteTotal is 7. A count below 1 means the rest of
        ' the list.
        Dim loteInicio As Integer = Math.Max(0, My.Forms.Imprimir.CkLoteInicio)
        Dim loteCantidad As Integer = My.Forms.Imprimir.CkLoteCantidad
        If loteCantidad < 1 Then loteCantidad = Variables.CkCompTPrn.Count
        Dim loteFinIndex As Integer = Math.Min(loteInicio + loteCantidad - 1, Variables.CkCompTPrn.Count - 1)
        ' This exits before any connection is opened when the list is empty or the start is past
        ' the last entry.
        If Variables.CkCompTPrn.Count = 0 OrElse loteInicio > loteFinIndex Then Exit Sub
        Dim loteTotal As Integer = loteFinIndex - loteInicio + 1
        ' The template's page 1 is copied once for every cheque page. Without it, the run stops
        ' before anything is shown.
        Variables.FileToOpen = Variables.AppDir & "DratavioFiles\DratavioEspDC.spsc"
        If File.Exists(Variables.FileToOpen) = False Then
            Variables.MsgId = "FaltaArchivoPDF"
            My.Forms.ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Dim MySqlConCk As New MySqlConnection(GetMariaConString)
        Dim myCkReaderx As MySqlDataReader = Nothing
        Try
            MySqlConCk.Open()
            ' Only the first ckconf row is read here, to pick the vertical offsets. No row, or any
            ' failure below, is reported as missing configuration.
            Dim myCkCommand As New MySqlCommand("SELECT * FROM ckconf", MySqlConCk)
            myCkReaderx = myCkCommand.ExecuteReader
            If Not myCkReaderx.Read Then
                myCkReaderx.Close()
                myCkCommand.Dispose()
                MySqlConCk.Close()
                Variables.MsgId = "CkConfNotDone"
                My.Forms.ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
            Dim LNC As String = If(myCkReaderx.IsDBNull(myCkReaderx.GetOrdinal("ckNomCampo")), "", myCkReaderx.Item("ckNomCampo").ToString)
            Dim LTPs As String = If(myCkReaderx.IsDBNull(myCkReaderx.GetOrdinal("ckTPos")), "", myCkReaderx.Item("ckTPos").ToString)
            ' The three offsets depend on ckTPos of the first row and apply only when its
            ' ckNomCampo is "pos@". Otherwise all three stay 0, and fields use their raw top
            ' positions.
            If LNC = "pos@" Then
                If LTPs = "1" Then
                    cuy1 = 10
                    cuy2 = 260
                    cuy3 = 520
                End If
                If LTPs = "2" Then
                    cuy1 = 260
                    cuy2 = 10
                    cuy3 = 520
                End If
                If LTPs = "3" Then
                    cuy1 = 520
                    cuy2 = 260
                    cuy3 = 10
                End If
            End If
            myCkReaderx.Close()
            myCkCommand.Dispose()
        Catch
            If myCkReaderx IsNot Nothing AndAlso (Not myCkReaderx.IsClosed) Then myCkReaderx.Close()
            If MySqlConCk.State <> ConnectionState.Closed Then MySqlConCk.Close()
            Variables.MsgId = "CkConfNotDone"
            My.Forms.ErrMsgDialog.ShowDialog()
            Exit Sub
        End Try
        ' A second read loads all configuration rows for placing fields. The empty-table check
        ' repeats the first-row test with a plain message box.
        Dim CkConfAdapter As New MySqlDataAdapter("SELECT * FROM ckconf", MySqlConCk)
        DtCkConf = New DataTable()
        CkConfAdapter.Fill(DtCkConf)
        If DtCkConf.Rows.Count = 0 Then
            MySqlConCk.Close()
            MsgBox("Debe configurar los cheques antes de imprimir.", MsgBoxStyle.Exclamation, "Configuración de Cheques")
            Exit Sub
        End If
        MySqlConCk.Close()
        ' These shared page settings are zeroed before filling, so values from an earlier print
        ' don't carry over.
        Variables.PTy = 0
        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0

        Dim MySqlConProf9 As New MySqlConnection(GetMariaConString)
        MySqlConProf9.Open()
        With My.Forms.Imprimir
            .ub12.Visible = True
            .ub12.Enabled = True
            .ub12.BringToFront()
            .ProgressBar3.Visible = True
            .ProgressBar3.Minimum = 0
            .ProgressBar3.Maximum = 100
            ' Progress is reset only when the batch starts at the first entry. A later batch keeps
            ' the value left on the bar.
            If loteInicio = 0 Then .ProgressBar3.Value = 0
            .Refresh()
            Application.DoEvents()
            .InitializePDFControl()
            Try
                For j As Integer = loteInicio To loteFinIndex
                    Application.DoEvents()
                    ' DoEvents lets the form's cancel control set CancelPrintNow. Each check sends
                    ' the run to the cleanup at LlegoA.
                    If .CancelPrintNow Then GoTo LlegoA
                    ' The first cheque uses the page already open. Each later one appends a fresh
                    ' copy of template page 1 and then writes to page k + 1.
                    If k > 0 Then .PdfPrinter.Document.AppendPagesFrom(Variables.FileToOpen, 1)
                    .PdfPrinter.Document.CurrentPageNo = k + 1
                    ' b first holds the payment ID for the query. It is then overwritten with the
                    ' payee's codigo before GetContratadoDir.
                    Variables.b = Variables.CkCompTPrn(j)
                    sqlx = "SELECT * FROM pagos WHERE pFechaPag=@pFechaPag AND pID=@pID"
                    Dim MyPoCommand8 As New MySqlDataAdapter(sqlx, MySqlConProf9)
                    MyPoCommand8.SelectCommand.Parameters.AddWithValue("@pFechaPag", Variables.valor8)
                    MyPoCommand8.SelectCommand.Parameters.AddWithValue("@pID", Variables.b)

                    Variables.DtPagoActual = New DataTable
                    MyPoCommand8.Fill(Variables.DtPagoActual)
                    Application.DoEvents()
                    If .CancelPrintNow Then GoTo LlegoA
                    ' If no payment matches the date in valor8 and this ID, the entry is skipped.
                    ' k and the progress bar stay unchanged.
                    If Variables.DtPagoActual.Rows.Count = 0 Then
                        Continue For
                    End If
                    Variables.RowPagoActual = Variables.DtPagoActual.Rows(0)
                    Variables.b = If(Variables.RowPagoActual.IsNull("codigo"), "", Variables.RowPagoActual.Item("codigo").ToString)
                    Yai = False
                    GetContratadoDir()

                    Application.DoEvents()
                    If .CancelPrintNow Then GoTo LlegoA
                    ' ckDondeVa chooses which offset is added to the field's top position, and
                    ' rows with other values are ignored. Position and field name reach
                    ' getTransPorSubcontratadoCk through the shared Variables fields, not as
                    ' arguments.
                    For Each ckrw As DataRow In DtCkConf.Rows
                        Application.DoEvents()
                        If .CancelPrintNow Then GoTo LlegoA
                        Dim CklDv As Integer = If(ckrw.IsNull("ckDondeVa"), 0, Convert.ToInt32(ckrw.Item("ckDondeVa")))
                        Dim CkTp As Integer = If(ckrw.IsNull("ckTPos"), 0, Convert.ToInt32(ckrw.Item("ckTPos")))
                        Dim CkLp As Integer = If(ckrw.IsNull("ckLPos"), 0, Convert.ToInt32(ckrw.Item("ckLPos")))
                        Dim CkNc As String = If(ckrw.IsNull("ckNomCampo"), "", ckrw.Item("ckNomCampo").ToString)
                        If CklDv = 1 Then
                            ' For example, with layout 2 and ckTPos 40 the field lands at cuy = 40
                            ' + 260 = 300.
                            Variables.cuy = CkTp + cuy1
                            Variables.cux = CkLp
                            Variables.f = CkNc
                            If Variables.f <> "" Then getTransPorSubcontratadoCk()
                        End If
                        If CklDv = 2 Then
                            Variables.cuy = CkTp + cuy2
                            Variables.cux = CkLp
                            Variables.f = CkNc
                            If Variables.f <> "" Then getTransPorSubcontratadoCk()
                        End If
                        If CklDv = 3 Then
                            Variables.cuy = CkTp + cuy3
                            Variables.cux = CkLp
                            Variables.f = CkNc
                            If Variables.f <> "" Then getTransPorSubcontratadoCk()
                        End If
                    Next
                    Application.DoEvents()
                    If .CancelPrintNow Then GoTo LlegoA
                    ' If Pas is still False after a payee, a dialog appears and the whole run is
                    ' abandoned through LlegoA.
                    If Pas = False Then
                        Variables.MsgId = "DebeConfComp"
                        My.Forms.ErrMsgDialog.ShowDialog()
                        GoTo LlegoA
                    End If
                    k += 1
                    Dim loteDone As Integer
                    ' Mode 3 shows progress across the whole list. With j = 5 and 12 entries,
                    ' CInt(50.0) = 50. Other modes measure within the batch: the first of 7 gives
                    ' CInt(14.28) = 14.
                    If .CkModo = 3 Then
                        loteDone = CInt(((j + 1) / Variables.CkCompTPrn.Count) * 100)
                    Else
                        loteDone = CInt(((j - loteInicio + 1) / loteTotal) * 100)
                    End If
                    ' The clamp keeps the value inside the bar's 0–100 range set above.
                    If loteDone > 100 Then loteDone = 100
                    If loteDone < 0 Then loteDone = 0
                    .ProgressBar3.Value = loteDone
                    .Refresh()
                    Application.DoEvents()
                    If .CancelPrintNow Then GoTo LlegoA
                Next
                ' A normal end of the loop closes the payments connection here. An exception shows
                ' its message and jumps to the cleanup instead.
                If MySqlConProf9.State <> ConnectionState.Closed Then MySqlConProf9.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                If MySqlConProf9.State <> ConnectionState.Closed Then MySqlConProf9.Close()
                GoTo LlegoA
            End Try
            Application.DoEvents()
            If .CancelPrintNow Then
                GoTo LlegoA
            End If
            If Pas = False Then GoTo LlegoA

            ' Only modes other than 1 record the last cheque number. The stored value only ever
            ' rises, compared numerically with Val. valor7 already holds
            ' the next number, so the last one printed is valor7 - 1.
            If .CkModo <> 1 Then
                If Val(Variables.valor7) > Val(Compdata.CkUltImp) Then
                    Compdata.CkUltImp = Val(Variables.valor7) - 1
                    CompdataXmlSaveNormal()
                End If
            End If
            ' In mode 3 the form stays visible and the bar keeps its batch value. Other modes fill
            ' the bar and hide the form before FinalizarCk.
            If .CkModo <> 3 Then .ProgressBar3.Value = 100
            .Refresh()
            Application.DoEvents()
            .CkDirecto = .ck1.Checked
            If .CkModo <> 3 Then .Hide()
            .FinalizarCk()
            Exit Sub
' This cleanup is shared by cancel, error and missing-configuration exits. Printer failures during
' close and dispose are swallowed so the form still resets.
LlegoA:
            If MySqlConProf9.State <> ConnectionState.Closed Then MySqlConProf9.Close()
            .ProgressBar3.Value = 0
            .ub12.Visible = False
            Try
                If .PdfPrinter IsNot Nothing Then .PdfPrinter.CloseDocument()
            Catch
            End Try
            Try
                If .PdfPrinter IsNot Nothing Then .PdfPrinter.Dispose()
            Catch
            End Try
            ' The flag is cleared so the next run doesn't stop at its first check.
            .CancelPrintNow = False
            Variables.answer = 166
        End With
    End Sub

End Module
