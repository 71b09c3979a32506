Imports System.IO
Imports System.Math
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the chosen form template into a per-UC(0), per-year export folder, opens it in hidden
    ''' Excel, exports each company whose totals are positive, writes the cover sheet and saves.
    ''' Every exit goes through fin so Excel is always closed.
    ''' </summary>
    Private Sub ExcelExport4806Process23()
        Dim Template As String = ""
        Dim WorkingDir As String
        Dim MyDocDir As String
        Dim Nfile As Short
        WorkingDir = Path.Combine(AppDir, "DratavioFiles")
        MyDocDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Builds Documents\Dratavio-SPPR-Export\UC(0)\year one level at a time, creating each folder
        ' that is missing.
        Udir = Path.Combine(MyDocDir, "Dratavio-SPPR-Export")
        If Not Directory.Exists(Udir) Then
            'Create Export Directory in MyDocuments
            Directory.CreateDirectory(Udir)
        End If
        Udir = Path.Combine(Udir, UC(0))
        If Not Directory.Exists(Udir) Then
            'Create Export Directory in MyDocuments
            Directory.CreateDirectory(Udir)
        End If
        Udir = Path.Combine(Udir, AnoInUse.ToString)
        If Not Directory.Exists(Udir) Then
            'Create Export Directory in MyDocuments
            Directory.CreateDirectory(Udir)
        End If
        ' Flag 1 to 4 selects form A, B, C or SP. For any other value Template stays empty,
        ' File.Exists fails and the method stops with the message.
        If Flag = 1 Then
            v = Path.Combine(Udir, "F4806A-" & UC(0) & "-23.xlsx")
            Template = Path.Combine(WorkingDir, "F4806A-Template-23.xlsx")
        End If
        If Flag = 2 Then
            v = Path.Combine(Udir, "F4806B-" & UC(0) & "-23.xlsx")
            Template = Path.Combine(WorkingDir, "F4806B-Template-23.xlsx")
        End If
        If Flag = 3 Then
            v = Path.Combine(Udir, "F4806C-" & UC(0) & "-23.xlsx")
            Template = Path.Combine(WorkingDir, "F4806C-Template-23.xlsx")
        End If
        If Flag = 4 Then
            v = Path.Combine(Udir, "F4806SP-" & UC(0) & "-23.xlsx")
            Template = Path.Combine(WorkingDir, "F4806SP-Template-23.xlsx")
        End If
        i3 = 16
        If Not File.Exists(Template) Then
            MsgBox("NO EXISTE TEMPLATE:" & vbCrLf & Template, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Opening the file with an exclusive lock fails while another process, such as Excel,
        ' holds it, so an open file is reported and nothing is overwritten.
        If File.Exists(v) Then
            Try
                Nfile = FreeFile()
                FileOpen(Nfile, v, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(Nfile)
            Catch
                MsgId = "F480FileAbiertoEnExcel"
                ErrMsgDialog.ShowDialog()
                GoTo fin
            End Try
            MsgId = "F480FileExiste"
            ErrMsgDialog.ShowDialog()
            ' Answer 0 aborts and 1 deletes the file. Any other value continues, and the copy
            ' below overwrites it anyway.
            If answer = 0 Then GoTo fin
            If answer = 1 Then File.Delete(v)
        End If
        File.Copy(Template, v, True)
        Try
            ' A hidden instance with alerts off means no Excel prompt can block the run. The
            ' per-company exports run with oSheet on the third worksheet.
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False
            oBook = oExcel.Workbooks.Open(v)
            oSheet = oBook.Worksheets(3)
        Catch ex As Exception
            MsgBox("ERROR AL ABRIR EXCEL:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            GoTo fin
        End Try
        Panel19.Visible = True
        Panel19.BringToFront()
        ' Shows the path relative to Documents rather than the full profile path.
        FileToSave = v.Replace(MyDocDir, "\Documents")
        ' DoEvents lets the progress panel paint and processes pending events, so flagi is checked
        ' right after to stop the run.
        System.Windows.Forms.Application.DoEvents()
        If flagi Then GoTo fin
        ' Totals are cleared before the first company and again after each one, so no amounts
        ' carry over to the next row.
        ClearTotales()  ' Tota
        ClearRetencion() ' Reten

        ClearGTotal()
        ClearGRetencion()
        Try
        For i7 = 0 To ug9.Rows.Count - 1
            System.Windows.Forms.Application.DoEvents()
            If flagi Then GoTo fin
            CodigoEnUso = ug9.Rows(i7).Cells(0).Value
            GetDevengado480618()
            GetDatosSubContratados()
            lbEmpMostrar.Text = ib
            Refresh()
            ' Only the totals of the chosen form are summed. For example, with Flag 4, TSPrest 100
            ' and TSPrestC 0 give valcal 100, so the company is exported. A zero or negative sum
            ' skips it.
            If Flag = 1 Then
                valcal = TComision + TEnergiaEle + TAguaAlcant + TEducProfOf + TRenta + TInt102304 + TInt102305 + TOtrosInter + TDiv + TDiv1112 + TConDeuda + TRegal + THerramient + TCuotasCole + TMantAsocCo + TOtrPag + TRedBruto
                If valcal > 0 Then
                    ExcelExport4806A23()
                End If
            End If
            If Flag = 2 Then
                valcal = TPagInd + TDiviSuj15p + TDivPrefe6B + TRemEqDep + TInt102304 + TInt102305 + TDivL8 + TDivLey1417 + TOtrPag
                If valcal > 0 Then
                    ExcelExport4806B23()
                End If
            End If
            If Flag = 3 Then
                valcal = TSalJor + TContrIndep + TRemEqDep + TVenProp + TDiv106211 + TDiv106208 + TDivPrefe6C + TRegal + TRegal135 + TInt102304 + TRenta + TEspec + TNoSujaReta + TNoSujaRetb
                If valcal > 0 Then
                    ExcelExport4806C23()
                End If
            End If
            If Flag = 4 Then
                valcal = TSPrest + TSPrestC
                If valcal > 0 Then
                    ExcelExport4806SP23()
                End If
            End If

            'reten 
            ClearTotales()
            ClearRetencion()

        Next i7
        ' The second worksheet gets the submitter details. The leading apostrophe makes Excel
        ' store the value as text, keeping leading zeros. Form B uses column E and the others use
        ' column I.
        oSheet = oBook.Worksheets(2)
        If Flag = 1 Then
            oSheet.Range("I" & 15).Value = "'" & UC(15)
            oSheet.Range("I" & 17).Value = "'" & UC(14)
        End If
        If Flag = 2 Then
            oSheet.Range("E" & 15).Value = "'" & UC(15) '15
            oSheet.Range("E" & 17).Value = "'" & UC(14) '14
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
            GoTo fin
        End Try
' Reached after success, cancel or error. Close(False) discards unsaved changes, so on cancel the
' workbook holds only the copied template.
fin:

        Panel19.Visible = False

        Try
            If oBook IsNot Nothing Then oBook.Close(False)
            If oExcel IsNot Nothing Then oExcel.Quit()
        Catch
            ' ignorar errores al cerrar
        End Try
        ' Dropping the references and forcing collection finalizes the COM wrappers, which lets
        ' the Excel process end.
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
