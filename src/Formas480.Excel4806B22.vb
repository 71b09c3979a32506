Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlServerCe
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports System.Net.Mail
Imports Gnostice.PDFOne

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

#Region "Reporte coplar columnas reporte 48006 Anexos A 2 2 y A 2 3 2019"
    ''' <summary>
    ''' Writes one row at index i3 from the shared fields, then advances i3, so repeated calls fill
    ''' consecutive rows.
    ''' </summary>
    Private Sub ExcelExport4806B22()
        ' The leading apostrophe makes Excel store the cell as text, keeping leading zeros and
        ' stopping numeric conversion.
        oSheet.Range("B" & i3).Value = "'" & valor6
        oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        oSheet.Range("D" & i3).Value = ""


        If valor7 <> "1" Then
            oSheet.Range("E" & i3).Value = "'" & Nn
        Else
            oSheet.Range("E" & i3).Value = ""
        End If
        If valor7 = "1" Then
            oSheet.Range("F" & i3).Value = "'" & N1
            oSheet.Range("G" & i3).Value = "'" & N2
            oSheet.Range("H" & i3).Value = "'" & N3
            oSheet.Range("I" & i3).Value = "'" & N4
        End If


        oSheet.Range("J" & i3).Value = "Estados Unidos" 'Pais de Residencia
        oSheet.Range("K" & i3).Value = ""
        ' The check skips the replace when valor1 is empty, and a "#" becomes "No ", so "Calle #5"
        ' is written as "Calle No 5".
        If valor1 <> "" Then
            valor1 = valor1.Replace("#", "No ")
        End If
        oSheet.Range("L" & i3).Value = "'" & valor1
        If valor2 <> "" Then
            valor2 = valor2.Replace("#", "No ")
        End If
        oSheet.Range("M" & i3).Value = "'" & valor2

        oSheet.Range("N" & i3).Value = ""
        oSheet.Range("O" & i3).Value = ""
        oSheet.Range("P" & i3).Value = "'" & valor3
        ' This is the only value in the row written without an apostrophe, so Excel may convert it
        ' to a number or date.
        oSheet.Range("Q" & i3).Value = valor4

        oSheet.Range("R" & i3).Value = "'" & valor5
        ' Writes each amount as a string with exactly two decimals and a leading zero, so 0.5
        ' becomes "0.50".
        oSheet.Range("S" & i3).Value = FormatNumber(TPagInd, 2, TriState.True)
        oSheet.Range("T" & i3).Value = FormatNumber(TPagIndR, 2, TriState.True)
        oSheet.Range("U" & i3).Value = FormatNumber(TDiviSuj15p, 2, TriState.True)
        oSheet.Range("V" & i3).Value = FormatNumber(TDiviSuj15pR, 2, TriState.True)
        oSheet.Range("W" & i3).Value = FormatNumber(TTasaPreB, 2, TriState.True)

        oSheet.Range("X" & i3).Value = FormatNumber(TDivPrefe6B, 2, TriState.True)
        oSheet.Range("Y" & i3).Value = FormatNumber(TDivPrefe6BR, 2, TriState.True)

        oSheet.Range("Z" & i3).Value = FormatNumber(TRemEqDep, 2, TriState.True)
        oSheet.Range("AA" & i3).Value = FormatNumber(TRemEqDepR, 2, TriState.True)
        oSheet.Range("AB" & i3).Value = FormatNumber(TInt102304, 2, TriState.True)
        oSheet.Range("AC" & i3).Value = FormatNumber(TInt102304R, 2, TriState.True)
        oSheet.Range("AD" & i3).Value = FormatNumber(TInt102305, 2, TriState.True)
        oSheet.Range("AE" & i3).Value = FormatNumber(TInt102305R, 2, TriState.True)
        oSheet.Range("AF" & i3).Value = FormatNumber(TDivL8, 2, TriState.True)

        oSheet.Range("AG" & i3).Value = FormatNumber(TDivL8R, 2, TriState.True)
        oSheet.Range("AH" & i3).Value = FormatNumber(TDivLey1417, 2, TriState.True)
        oSheet.Range("AI" & i3).Value = FormatNumber(TDivLey1417R, 2, TriState.True)
        oSheet.Range("AJ" & i3).Value = FormatNumber(TOtrPag, 2, TriState.True)
        oSheet.Range("AK" & i3).Value = FormatNumber(TOtrPagR, 2, TriState.True)
        ' The row counter advances only after all columns are written.
        i3 = i3 + 1

    End Sub

#End Region


End Class
