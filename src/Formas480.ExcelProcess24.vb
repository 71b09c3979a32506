Option Strict Off
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Data.SqlClient
Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

#Region "Excel480"

#Region "Excel480_24"
    ''' <summary>
    ''' Builds the output folder, copies the form template selected by Variables.Flag into it, fills
    ''' the copy from every row of ug9 through Excel automation, stamps the filer's data, and saves.
    ''' Every exit after the template check goes through the CerrarExcel label, so Excel is always
    ''' closed and released.
    ''' </summary>
    Private Sub ExcelExport4806Process24()
        Dim Plantilla As String = ""
        ' Templates are read from the DratavioFiles folder under the application directory, while
        ' output goes under the user's Documents folder.
        Dim udirTemp As String = Path.Combine(Variables.AppDir, "DratavioFiles")

        ' Obtener la ruta de la carpeta "Mis Documentos" del usuario
        Dim UserFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' La carpeta 'dratavio-sppr-export deberá estar creado en el disco duro
        Variables.Udir = Path.Combine(UserFilePath, "Dratavio-SPPR-Export")
        ' Each level (export root, taxpayer code, fiscal year) is checked and created in turn, so
        ' the full path exists before the copy.
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If

        ' Crear la subcarpeta con el código RFC del contribuyente
        Variables.Udir = Path.Combine(Variables.Udir, FilesDef.UC(0)) ' UC(0) contiene el código RFC
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        ' Crear la subcarpeta con el año de ejercicio
        Variables.Udir = Path.Combine(Variables.Udir, Variables.AnoInUse.ToString)
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        ' The output name and template are chosen together from Variables.Flag. For example, Flag
        ' 2 with UC(0) "ABC" gives Documents\Dratavio-SPPR-Export\ABC\<AnoInUse>\F4806B-ABC-24.xlsx
        ' from F4806B-Template-24.xlsx. If Flag is not 1 to 4, Plantilla keeps its initial value
        ' and v is not reassigned.
        If Variables.Flag = 1 Then
            v = Path.Combine(Variables.Udir, "F4806A-" & FilesDef.UC(0) & "-24.xlsx")
            Plantilla = Path.Combine(udirTemp, "F4806A-Template-24.xlsx")
        End If
        If Variables.Flag = 2 Then
            v = Path.Combine(Variables.Udir, "F4806B-" & FilesDef.UC(0) & "-24.xlsx")
            Plantilla = Path.Combine(udirTemp, "F4806B-Template-24.xlsx")
        End If
        If Variables.Flag = 3 Then
            v = Path.Combine(Variables.Udir, "F4806C-" & FilesDef.UC(0) & "-24.xlsx")
            Plantilla = Path.Combine(udirTemp, "F4806C-Template-24.xlsx")
        End If
        If Variables.Flag = 4 Then
            v = Path.Combine(Variables.Udir, "F4806SP-" & FilesDef.UC(0) & "-24.xlsx")
            Plantilla = Path.Combine(udirTemp, "F4806SP-Template-24.xlsx")
        End If
        ' Variables.i3 is reset to 16 on every run, before any row is processed.
        Variables.i3 = 16

        ' verificar si el archivo con plantilla existe
        If Not File.Exists(Plantilla) Then
            MsgBox("NO EXISTE TEMPLATE:" & vbCrLf & Plantilla, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' verificar si el archivo con informacion existente está abierto. Si está abierto mandamos error y salimos.
        If File.Exists(v) Then
            ' The existing file is opened with an exclusive read-write lock and closed at once. If
            ' another process, such as Excel, holds the file, the open throws and the export
            ' stops.
            Dim thisFile As Short
            Try
                thisFile = FreeFile()
                FileOpen(thisFile, v, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(thisFile)
            Catch
                Variables.MsgId = "F480FileAbiertoEnExcel"
                ErrMsgDialog.ShowDialog()
                GoTo CerrarExcel
            End Try
            Variables.MsgId = "F480FileExiste"
            ErrMsgDialog.ShowDialog()
            ' An answer of 0 cancels the export and 1 deletes the old file. Any other answer falls
            ' through, and the copy below overwrites the file anyway.
            If Variables.answer = 0 Then
                GoTo CerrarExcel
            ElseIf Variables.answer = 1 Then
                File.Delete(v)
            End If
        End If
        ' El archivo DratavioFiles\nombre.xlsx ya existe y copiamos al destino como v
        File.Copy(Plantilla, v, overwrite:=True)
        ' Iniciamos Excel y abrimos el workbook
        Try
            ' Excel is started late-bound through its ProgID, which relies on Option Strict Off.
            ' Alerts are turned off so Open and Save never stop on a dialog.
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False

            oBook = oExcel.Workbooks.Open(v)
            ' oSheet is a form field. It stays on the third worksheet for the whole row loop,
            ' until the label step moves it to the second.
            oSheet = oBook.Worksheets(3)
        Catch ex As Exception
            MsgBox("ERROR AL ABRIR EXCEL:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            GoTo CerrarExcel
        End Try

        Panel19.Visible = True
        Panel19.BringToFront()
        ' Only the Documents prefix of the path is shortened. For example,
        ' C:\Users\name\Documents\Dratavio-SPPR-Export\... becomes \Documents\Dratavio-SPPR-Export\...
        Variables.FileToSave = v.Replace(UserFilePath, "\Documents")
        Application.DoEvents()
        ' Variables.flagi is read right after DoEvents, so a value set while messages were pumped
        ' stops the run before anything is saved.
        If Variables.flagi Then GoTo CerrarExcel
        ' borramos las variables
        Variables.ClearTotales()
        Variables.ClearRetencion()
        Variables.ClearGTotal()
        Variables.ClearGRetencion()

        Try
        For i7 = 0 To ug9.Rows.Count - 1
            Application.DoEvents()
            If Variables.flagi Then GoTo CerrarExcel
            ' The taxpayer code is kept in the form-level field CodigoEnUso, so it stays set for
            ' the calls that follow in this iteration.
            CodigoEnUso = ug9.Rows(i7).Cells(0).Value ' Lee la clave RFC de cada contribuyente
            GetDevengado480618()
            GetDatosSubContratados()
            lbEmpMostrar.Text = Variables.ib
            Me.Refresh()

            ' A row is written only when the sum of its form's totals is positive. For example,
            ' with Flag 4, TSPrest 0 and TSPrestC 0 give valcal 0, so that taxpayer is skipped.
            ' Negative sums are skipped as well.
            If Variables.Flag = 1 Then
                Variables.valcal = Variables.TComision + Variables.TEnergiaEle + Variables.TAguaAlcant + Variables.TEducProfOf + Variables.TRenta + Variables.TInt102304 + Variables.TInt102305 + Variables.TOtrosInter +
                Variables.TDiv + Variables.TDiv1112 + Variables.TConDeuda + Variables.TRegal + Variables.THerramient +
                Variables.TCuotasCole + Variables.TMantAsocCo + Variables.TOtrPag + Variables.TRedBruto
                If Variables.valcal > 0 Then
                    ExcelExport4806A23()
                End If
            End If
            If Variables.Flag = 2 Then
                Variables.valcal = Variables.TPagInd + Variables.TDiviSuj15p + Variables.TDivPrefe6B + Variables.TRemEqDep +
                Variables.TInt102304 + Variables.TInt102305 + Variables.TDivL8 + Variables.TDivLey1417 + Variables.TOtrPag
                If Variables.valcal > 0 Then
                    ExcelExport4806B23()
                End If
            End If
            If Variables.Flag = 3 Then
                Variables.valcal = Variables.TSalJor + Variables.TContrIndep + Variables.TRemEqDep + Variables.TVenProp +
                Variables.TDiv106211 + Variables.TDiv106208 + Variables.TDivPrefe6C + Variables.TRegal + Variables.TRegal135 +
                Variables.TInt102304 + Variables.TRenta + Variables.TEspec + Variables.TNoSujaReta + Variables.TNoSujaRetb
                If Variables.valcal > 0 Then
                    ExcelExport4806C23()
                End If
            End If
            If Variables.Flag = 4 Then
                Variables.valcal = Variables.TSPrest + Variables.TSPrestC


                If Variables.valcal > 0 Then
                    ExcelExport4806SP23()
                End If
            End If
            ' Resetting here makes each taxpayer's sums start at zero.
            Variables.ClearTotales()
            Variables.ClearRetencion()
        Next i7
        ' Add labels
        oSheet = oBook.Worksheets(2)
        If Variables.Flag = 1 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15) 'UC(15)=Razon Social Cont.para reportar al SAT
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14) 'UC(14) = RFC del sujeto obligado
        End If
        If Variables.Flag = 2 Then
            oSheet.Range("E" & 15).Value = "'" & FilesDef.UC(15) 'UC(15)=Razon Social Cont.para reportar al SAT
            oSheet.Range("E" & 17).Value = "'" & FilesDef.UC(14) 'UC(14) = RFC del sujeto obligado
        End If
        If Variables.Flag = 3 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15) 'UC(15)=Razon Social Cont.para reportar al SAT
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14) 'UC(14) = RFC del sujeto obligado
        End If
        If Variables.Flag = 4 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15) 'UC(15)=Nombre del sujeto obligado para reportar al SAT
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14) 'UC(14) = RFC del sujeto obligado
        End If


        ' The book was opened from v, so Save writes the filled copy in place.
        oBook.Save()
        Panel19.Visible = False
        Variables.MsgId = "F480ArcSalvadoA"
        ErrMsgDialog.ShowDialog()
        Catch ex As Exception
            MsgBox("ERROR AL EXPORTAR A EXCEL:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            GoTo CerrarExcel
        End Try


' This label is reached after success and also when the file is open elsewhere, the overwrite is
' declined, Excel fails to open, or flagi is set.
CerrarExcel:
        Panel19.Visible = False
        ' Cerramos Excel y liberamos
        Try
            If oBook IsNot Nothing Then
                ' Close(False) discards unsaved changes, so a cancelled run never saves its
                ' partial rows.
                oBook.Close(False)
            End If
            If oExcel IsNot Nothing Then
                oExcel.Quit()
            End If
        Catch
        End Try
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        ' The references are cleared before forcing collection and finalization, so the COM
        ' wrappers are released and the hidden Excel process can exit.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
#End Region

#End Region

End Class
