Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports MySqlConnector
Imports System.Math
Imports System.IO


Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows.All includes every row in the grid, so both grids end up empty; passing False deletes
    ''' without a confirmation prompt.
    ''' </summary>
    Private Sub ClearDataContratadosGrid()
        Me.ug8.Selected.Rows.AddRange(CType(Me.ug8.Rows.All, UltraGridRow()))
        Me.ug8.DeleteSelectedRows(False)
        Me.ug9.Selected.Rows.AddRange(CType(Me.ug9.Rows.All, UltraGridRow()))
        Me.ug9.DeleteSelectedRows(False)
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' The order matters: the screen is cleared and CualPan is saved before the grids are rebuilt,
    ''' and the panel is shown last.
    ''' </summary>
    Private Sub Set4806x22()
        CleanScreen22()
        Compdata.CualPan = 2
        CompdataXmlSaveNormal()
        Cp = 3
        ShowUltragridForContratados19()
        ShowUltragridForContratadosProcess19()
        Panel17.Enabled = True
        Panel17.Visible = True
        Panel17.BringToFront()
        Panel17.Focus()
    End Sub
    ''' <summary>
    ''' Setting the DataSource to an empty string and calling ResetLayouts drops the previous year's
    ''' columns and layout.
    ''' </summary>
    Private Sub CleanScreen22()
        ug8.DataSource = ""
        ug8.ResetLayouts()
        ug9.DataSource = ""
        ug9.ResetLayouts()
        tbNombre19.Text = ""
    End Sub
    ''' <summary>
    ''' The year is read from characters 7 to 10 of each stored date. If either date is empty, only
    ''' the current year is offered.
    ''' </summary>
    Private Sub GetLaFechaMasReciente()
        GetAnoMasReciente()
        If FechaMasReciente = "" Or FechaMasVieja = "" Then
            FechaMasReciente = ""
            AnoInUse = Year(Today)
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add(AnoInUse)
            ComboBox1.SelectedIndex = 0
            FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)
        Else
            valor1 = Mid(FechaMasReciente, 7, 4)
            valor2 = Mid(FechaMasVieja, 7, 4)
            AnoInUse = valor1
            ComboBox1.Items.Clear()
            ' The loop counts down from the newest year. For example, newest 2024 and oldest 2019
            ' give 2024, 2023, 2022, 2021, because years before 2021 are skipped.
            For i As Integer = valor1 To valor2 Step -1
                If i >= 2021 Then ComboBox1.Items.Add(i)
            Next
            If ComboBox1.Items.Count = 0 Then
                AnoInUse = Year(Today)
                ComboBox1.Items.Add(AnoInUse)
            End If
            ComboBox1.SelectedIndex = 0
            FontDef = New Font(Compdata.CkFuentes, Compdata.CkPitchs)
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' While FlagStart is True or answer is 156, changing the selection does nothing further.
        If FlagStart = True Or answer = 156 Then Exit Sub
        AnoInUse = ComboBox1.SelectedItem
        AnoInUseDef = AnoInUse
        ' Years after 2025 are rejected before anything is reset, so the grids still show the
        ' previous year.
        If AnoInUse > 2025 Then
            MsgId = "NoReadyEseAno"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' Order: reset the screen, load the payees for the year, then fetch that year's serial
        ' number.
        Set4806x22()
        SearchCodigosAsPerForm22()
        NumerSerieGetLast()
        ub45.Focus()
    End Sub
    ''' <summary>
    ''' Flag picks the record type, so each variant keeps its own serial series per year. If Flag is
    ''' outside 1 to 4, valor12 keeps its earlier value.
    ''' </summary>
    Private Sub NumerSerieGetLast()
        If Flag = 1 Then valor12 = "NumSer4806A"
        If Flag = 2 Then valor12 = "NumSer4806B"
        If Flag = 3 Then valor12 = "NumSer4806C"
        If Flag = 4 Then valor12 = "NumSer4806SP"
        ' Sorting descending with LIMIT 1 returns only the highest serial, and the next number is
        ' that value plus one.
        sql = "SELECT dNumeroSerie FROM conotrosdetalles WHERE dAno=@Ano AND dTipo=@Tipo ORDER BY dNumeroSerie DESC LIMIT 1;"
        Try
            Using connection As New MySqlConnection(GetMariaConString())
                connection.Open()
                Using command As New MySqlCommand(sql, connection)
                    command.Parameters.AddWithValue("@Ano", AnoInUse)
                    command.Parameters.AddWithValue("@Tipo", valor12)
                    Using reader As MySqlDataReader = command.ExecuteReader()
                        ' With no row or a null value, SNumSer and b keep their earlier values.
                        ' Any failure, such as a connection error, is reported to the user by the
                        ' Catch.
                        If reader.Read() Then
                            If Not IsDBNull(reader("dNumeroSerie")) Then
                                SNumSer = CInt(reader("dNumeroSerie")) + 1
                                b = "00000000" + SNumSer
                                c = 9
                                RB(b, c)
                            End If
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox("ERROR AL LEER NUMERO DE SERIE:" & vbCrLf & ex.Message, vbCritical)
        End Try
    End Sub
    Private Sub ProcesarListadoDesde2022()
        ' The checks run in order (demo restriction, non-empty payee list, confirmation number),
        ' and the first one that fails stops the print.
        If Demo = "Si" And SiWpd = False Then
            DemoMensaje()
            Exit Sub
        End If
        If ug9.Rows.Count - 1 < 0 Then
            MsgId = "NadieEnPrintList480"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' The confirmation number must be exactly 11 characters and start with an uppercase A to Z
        ' (codes 65 to 90). "A1234567890" passes; "a1234567890" and any 10-character value fail.
        If Len(tbNumConf19.Text) <> 11 Then
            MsgId = "FaltaNumeroConfRadElec"
            ErrMsgDialog.ShowDialog()
            tbNumConf19.Focus()
            Exit Sub
        End If
        c = Asc(Mid(tbNumConf19.Text, 1, 1))
        If c < 65 Or c > 90 Then
            MsgId = "FaltaNumeroConfRadElec"
            ErrMsgDialog.ShowDialog()
            tbNumConf19.Focus()
            Exit Sub
        End If
        Flg = True
        valz1 = 0
        ' FormToPrint names the report before Imprimir is shown.
        FormToPrint = "PrintList4806x19"
        Imprimir.ShowDialog()
        tbNombre19.Focus()
    End Sub
    Private Sub SearchCodigosAsPerForm22()
        ' Reads the year from the combo again, so the search uses whatever is selected at this
        ' moment.
        AnoInUse = ComboBox1.SelectedItem
        SearchByYear48022()
        tbNombre19.Focus()
    End Sub
    Private Sub ExcelExport4806Process25()
        Dim xTemplate As String = ""
        Dim aplicacion As String = System.IO.Path.Combine(AppDir, "DratavioFiles")
        Dim UserDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Udir = System.IO.Path.Combine(UserDir, "Dratavio-SPPR-Export")
        If Directory.Exists(Udir) = False Then Directory.CreateDirectory(Udir)
        ' Builds Documents\Dratavio-SPPR-Export\UC(0)\year, creating each level that is missing.
        Udir = System.IO.Path.Combine(Udir, UC(0))
        If Directory.Exists(Udir) = False Then Directory.CreateDirectory(Udir)
        Udir = System.IO.Path.Combine(Udir, AnoInUse.ToString)
        If Directory.Exists(Udir) = False Then Directory.CreateDirectory(Udir)
        ' The output file and its template share the variant prefix, and the "-25" suffix is fixed
        ' whatever AnoInUse is. If Flag is outside 1 to 4, xTemplate stays empty, the existence
        ' check fails and the export stops.
        If Flag = 1 Then v = System.IO.Path.Combine(Udir, "F4806A-" & UC(0) & "-25.xlsx") : xTemplate = System.IO.Path.Combine(aplicacion, "F4806A-Template-25.xlsx")
        If Flag = 2 Then v = System.IO.Path.Combine(Udir, "F4806B-" & UC(0) & "-25.xlsx") : xTemplate = System.IO.Path.Combine(aplicacion, "F4806B-Template-25.xlsx")
        If Flag = 3 Then v = System.IO.Path.Combine(Udir, "F4806C-" & UC(0) & "-25.xlsx") : xTemplate = System.IO.Path.Combine(aplicacion, "F4806C-Template-25.xlsx")
        If Flag = 4 Then v = System.IO.Path.Combine(Udir, "F4806SP-" & UC(0) & "-25.xlsx") : xTemplate = System.IO.Path.Combine(aplicacion, "F4806SP-Template-25.xlsx")
        i3 = 16
        If Not File.Exists(xTemplate) Then
            MsgBox("NO EXISTE TEMPLATE:" & vbCrLf & xTemplate, vbCritical)
            Exit Sub
        End If

        ' Opening the existing file with an exclusive lock fails while another process holds it,
        ' which aborts the export. Otherwise the user is asked: answer 0 aborts and answer 1
        ' deletes the file.
        If File.Exists(v) Then
            Dim intfile As Short
            Try
                intfile = FreeFile()
                FileOpen(intfile, v, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(intfile)
            Catch
                MsgId = "F480FileAbiertoEnExcel"
                ErrMsgDialog.ShowDialog()
                GoTo Err1
            End Try
            MsgId = "F480FileExiste"
            ErrMsgDialog.ShowDialog()
            If answer = 0 Then GoTo Err1
            If answer = 1 Then File.Delete(v)
        End If

        ' The copy overwrites, so any other answer still replaces the existing output with a fresh
        ' template.
        File.Copy(xTemplate, v, True)

        Try
            ' Excel is late-bound and kept hidden with alerts off so no prompts appear. Worksheet
            ' 3 receives the payee rows and worksheet 2 gets the filer details afterwards.
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False
            oBook = oExcel.Workbooks.Open(v)
            oSheet = oBook.Worksheets(3)
        Catch ex As Exception
            MsgBox("ERROR AL ABRIR EXCEL:" & vbCrLf & ex.Message, vbCritical)
            GoTo Err1
        End Try

        Panel19.Visible = True
        Panel19.BringToFront()

        ' The displayed path swaps the user's Documents folder for "\Documents".
        FileToSave = v.Replace(UserDir, "\Documents")
        Application.DoEvents()
        ' If flagi becomes True while events are pumped, the export jumps to Err1, which closes
        ' the workbook without saving.
        If flagi = True Then GoTo Err1
        ' Both per-payee and grand totals start from zero before the first row.
        ClearTotales()
        ClearRetencion()
        ClearGTotal()
        ClearGRetencion()

        Try
        For i7 = 0 To ug9.Rows.Count - 1
            Application.DoEvents()
            If flagi = True Then GoTo Err1
            CodigoEnUso = ug9.Rows(i7).Cells(0).Value
            GetDevengado480618()
            GetDatosSubContratados()
            lbEmpMostrar.Text = ib
            Me.Refresh()
            ' Each variant sums its own totals, and a payee is written only when the sum is
            ' positive. For example, with Flag 4, TSPrest 0 and TSPrestC 0, the row is skipped.
            If Flag = 1 Then
                valcal = TComision + TEnergiaEle + TAguaAlcant + TEducProfOf + TRenta + TInt102304 + TInt102305 + TOtrosInter + TDiv +
                     TDiv1112 + TConDeuda + TRegal + THerramient +
                     TCuotasCole + TMantAsocCo + TOtrPag + TRedBruto
                If valcal > 0 Then ExcelExport4806A23()
            End If
            If Flag = 2 Then
                valcal = TPagInd + TDiviSuj15p + TDivPrefe6B + TRemEqDep +
                     TInt102304 + TInt102305 + TDivL8 + TDivLey1417 + TOtrPag
                If valcal > 0 Then ExcelExport4806B23()
            End If
            If Flag = 3 Then
                valcal = TSalJor + TContrIndep + TRemEqDep + TVenProp +
                    TDiv106211 + TDiv106208 + TDivPrefe6C + TRegal + TRegal135 + TInt102304 +
                    TRenta + TEspec + TNoSujaReta + TNoSujaRetb
                If valcal > 0 Then ExcelExport4806C23()
            End If
            If Flag = 4 Then
                valcal = TSPrest + TSPrestC
                If valcal > 0 Then ExcelExport4806SP23()
            End If
            ' Only the per-payee totals are cleared here, so the next row starts from zero; the
            ' grand totals are cleared only before the loop.
            ClearTotales()
            ClearRetencion()
        Next

        '----------------
        'INFO CONTRIBUYE
        '----------------

        oSheet = oBook.Worksheets(2)
        ' The leading apostrophe makes Excel store the value as text, which keeps any leading
        ' zeros. Flag 2 writes to column E, and the other variants write to column I.
        If Flag = 1 Then
            oSheet.Range("I" & 15).Value = "'" & UC(15)
            oSheet.Range("I" & 17).Value = "'" & UC(14)
        End If
        If Flag = 2 Then
            oSheet.Range("E" & 15).Value = "'" & UC(15)
            oSheet.Range("E" & 17).Value = "'" & UC(14)
        End If
        If Flag = 3 Then
            oSheet.Range("I" & 15).Value = "'" & UC(15)
            oSheet.Range("I" & 17).Value = "'" & UC(14)
        End If
        If Flag = 4 Then
            oSheet.Range("I" & 15).Value = "'" & UC(15)
            oSheet.Range("I" & 17).Value = "'" & UC(14)
        End If

        oBook.Save()

        Panel19.Visible = False

        MsgId = "F480ArcSalvadoA"
        ErrMsgDialog.ShowDialog()
        Catch ex As Exception
            MsgBox("ERROR AL EXPORTAR A EXCEL:" & vbCrLf & ex.Message, vbCritical)
            GoTo Err1
        End Try

' Reached on success and on every abort after the template check. Close(False) discards unsaved
' changes, and dropping the references before GC.Collect and WaitForPendingFinalizers lets the COM
' objects be released so the hidden Excel instance can end.
Err1:
        Panel19.Visible = False
        Try
            If oBook IsNot Nothing Then oBook.Close(False)
            If oExcel IsNot Nothing Then oExcel.Quit()
        Catch
        End Try
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Exit Sub
    End Sub
End Class
