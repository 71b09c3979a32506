Imports GarnoLix.DataGridView
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports System.Drawing.BufferedGraphicsManager
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Text
Imports System.Windows
Imports System.Security.Cryptography
Imports System.Security.Cryptography.DESCryptoServiceProvider
Imports nsoftware.InQB
Imports System.Text.Json

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one spreadsheet row at row index i3 from values already set on the form, then moves
    ''' i3 down so the next call fills the next row.
    ''' </summary>
    Private Sub ExcelExport4806A23()

        ' The leading apostrophe makes Excel keep the value as text, so leading zeros and digit
        ' strings stay as typed.
        oSheet.Range("B" & i3).Value = "'" & valor6
        ' Only valor7 equal to "1" selects the Social Security label; any other value, including
        ' empty, selects the employer number label.
        If valor7 <> "1" Then
            oSheet.Range("C" & i3).Value = "Número de Identificación Patronal"
        Else
            oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        End If
        If valor7 <> "1" Then
            oSheet.Range("D" & i3).Value = "'" & Nn
        Else
            oSheet.Range("D" & i3).Value = ""
        End If
        ' Columns E to H are written only in the "1" case; otherwise they are not touched and keep
        ' whatever the sheet already holds.
        If valor7 = "1" Then
            oSheet.Range("E" & i3).Value = "'" & N1
            oSheet.Range("F" & i3).Value = "'" & N2
            oSheet.Range("G" & i3).Value = "'" & N3
            oSheet.Range("H" & i3).Value = "'" & N4
        End If
        oSheet.Range("I" & i3).Value = ""
        oSheet.Range("J" & i3).Value = "No"
        oSheet.Range("K" & i3).Value = "Estados Unidos"
        oSheet.Range("L" & i3).Value = ""
        ' Replacing "#" rewrites the field itself, so "Calle 5 #12" becomes "Calle 5 No 12" and
        ' keeps that change after this call.
        If valor1 <> "" Then
            valor1 = valor1.Replace("#", "No ")
        End If
        oSheet.Range("M" & i3).Value = "'" & valor1
        If valor2 <> "" Then
            valor2 = valor2.Replace("#", "No ")
        End If
        oSheet.Range("N" & i3).Value = "'" & valor2
        oSheet.Range("O" & i3).Value = ""
        oSheet.Range("P" & i3).Value = ""
        oSheet.Range("Q" & i3).Value = "'" & valor3
        ' Unlike its neighbours, this value has no apostrophe, so Excel may convert it to a number
        ' or date.
        oSheet.Range("R" & i3).Value = valor4
        oSheet.Range("S" & i3).Value = "'" & valor5
        ' Each total is rounded to two decimals with a leading zero, so 0.5 becomes "0.50".
        oSheet.Range("T" & i3).Value = FormatNumber(TRenta, 2, True)
        oSheet.Range("U" & i3).Value = FormatNumber(TInt102304, 2, True)
        oSheet.Range("V" & i3).Value = FormatNumber(TInt102305, 2, True)
        oSheet.Range("W" & i3).Value = FormatNumber(TOtrosInter, 2, True)
        oSheet.Range("X" & i3).Value = FormatNumber(TDiv, 2, True)
        oSheet.Range("Y" & i3).Value = FormatNumber(TDiv1112, 2, True)
        oSheet.Range("Z" & i3).Value = FormatNumber(TConDeuda, 2, True)
        oSheet.Range("AA" & i3).Value = FormatNumber(TRegal, 2, True)
        oSheet.Range("AB" & i3).Value = FormatNumber(THerramient, 2, True)
        oSheet.Range("AC" & i3).Value = FormatNumber(TCuotasCole, 2, True)
        oSheet.Range("AD" & i3).Value = FormatNumber(TMantAsocCo, 2, True)
        oSheet.Range("AE" & i3).Value = FormatNumber(TOtrPag, 2, True)
        oSheet.Range("AF" & i3).Value = FormatNumber(TRedBruto, 2, True)
        oSheet.Range("AG" & i3).Value = ""
        oSheet.Range("AH" & i3).Value = ""
        oSheet.Range("AI" & i3).Value = ""
        ' Without this increment, the next call would overwrite the same row.
        i3 = i3 + 1
    End Sub

End Class
