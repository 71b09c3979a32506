Imports MySql.Data.MySqlClient
Imports System.Collections.Generic
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the exported file before reporting success: a blank path or a file that does not
    ''' exist on disk shows a warning and stops, so neither the success message nor Explorer
    ''' appears. The parameter shadows the form's fullPath field, so only the value passed in is
    ''' checked.
    ''' </summary>
    Private Sub FinalizarExport480(ByVal fullPath As String)
        Try
            If String.IsNullOrWhiteSpace(fullPath) Then
                MsgBox("No se pudo determinar la ruta final del archivo exportado.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Not IO.File.Exists(fullPath) Then
                MsgBox("El archivo no fue creado correctamente: " & fullPath, MsgBoxStyle.Critical)
                Exit Sub
            End If

            MsgBox("Archivo exportado exitosamente:" & vbCrLf & vbCrLf & _
                   fullPath & vbCrLf & vbCrLf & _
                   "Se ha guardado en el Desktop del usuario.", _
                   MsgBoxStyle.Information, "Exportación 480")

            ' Explorer opens only after the success message is closed, and only when the
            ' containing folder still exists. Any failure here or in the message falls to the
            ' Catch below.
            Dim carpeta As String = IO.Path.GetDirectoryName(fullPath)
            If IO.Directory.Exists(carpeta) Then
                Process.Start("explorer.exe", carpeta)
            End If

        Catch ex As Exception
            MsgBox("Error finalizando la exportación de la Forma 480:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ub26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub26.Click
        Me.Close()
    End Sub

    Private Sub ub29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub29.Click
        ' The selected year is kept in the shared Variables.AnoInUse, which the reset button below
        ' also reads. Any year above 2025 is refused with the NoReadyEseAno message, so for
        ' example 2026 never reaches the search.
        Variables.AnoInUse = ComboBox1.SelectedItem
        If Variables.AnoInUse > 2025 Then
            Variables.MsgId = "NoReadyEseAno"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        Else
            Cp = 2
            SearchByYear48022()
        End If
    End Sub

    Private Sub ub31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub31.Click
        ' Imprimir reads Variables.FormToPrint to choose the error-listing report, so the value
        ' must be set before the modal dialog opens.
        Variables.FormToPrint = "PrintListado480Errores"
        Imprimir.ShowDialog()
    End Sub

    Private Sub ub32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub32.Click
        Panel4.Visible = False
    End Sub

    Private Sub ub44_Click(sender As Object, e As EventArgs) Handles ub44.Click
        ProcesarListadoDesde2022()
    End Sub

    Private Sub ub45_Click(sender As Object, e As EventArgs) Handles ub45.Click
        ' With no listing option chosen, rbL1 is checked and Variables.Flag set to 1, so the reset
        ' always has a selection. When a button is already checked, Flag is left as it is.
        If rbL1.Checked = False And rbL2.Checked = False And rbL3.Checked = False And rbL4.Checked = False Then
            rbL1.Checked = True
            Variables.Flag = 1
        End If
        ' The year comes from the last Variables.AnoInUse value, such as one set by the
        ' year-search button, not from a fresh ComboBox read.
        If Variables.AnoInUse > 2025 Then
            Variables.MsgId = "NoReadyEseAno"
            ErrMsgDialog.ShowDialog()
        Else
            ResetNuevosNumeros22()
        End If
    End Sub

    Private Sub ub46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub46.Click
        ' Selects every row and then deletes it. False turns off the confirmation prompt, so the
        ' grid empties at once. The shared payee code list and the code textbox are then cleared
        ' to match.
        ug9.Selected.Rows.AddRange(CType(ug9.Rows.All, System.Array))
        ug9.DeleteSelectedRows(False)
        Variables.CodigosFor480Print.Clear()
        tbNumLDer19.Text = ""
        tbNombre19.Focus()
    End Sub

End Class
