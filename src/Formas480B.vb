Imports System.Data.OleDb
Imports System.Security
'------------------------------MODULOS----------------------------
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Gnostice.PDFOne

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one row at index i3 from the class-level valor, N and total fields, then moves i3
    ''' down so that repeated calls fill consecutive rows.
    ''' </summary>
    Private Sub ExcelExport4806B23()
        ' A leading apostrophe makes Excel store the value as text, so identifiers and postal
        ' codes keep leading zeros and are not turned into numbers.
        oSheet.Range("B" & i3).Value = "'" & valor6
        oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        oSheet.Range("D" & i3).Value = ""
        oSheet.Range("E" & i3).Value = "No"
        ' These two branches are exclusive. When valor7 is "1", F is blank and G to J get N1 to
        ' N4. Otherwise F gets Nn and G to J are left untouched.
        If valor7 <> "1" Then
            oSheet.Range("F" & i3).Value = "'" & Nn
        Else
            oSheet.Range("F" & i3).Value = ""
        End If
        If valor7 = "1" Then
            oSheet.Range("G" & i3).Value = "'" & N1
            oSheet.Range("H" & i3).Value = "'" & N2
            oSheet.Range("I" & i3).Value = "'" & N3
            oSheet.Range("J" & i3).Value = "'" & N4
        End If
        oSheet.Range("K" & i3).Value = "Estados Unidos"
        oSheet.Range("L" & i3).Value = ""
        ' Replaces each "#" with "No ", so "Apt #5" becomes "Apt No 5".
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
        ' ESTO ES DEL 1 HASTA EL 15 PRECOPEADO
        oSheet.Range("R" & i3).Value = valor4
        oSheet.Range("S" & i3).Value = "'" & valor5
        ' Two decimals with a leading digit, so 0.5 is written as "0.50".
        oSheet.Range("T" & i3).Value = FormatNumber(TPagInd, 2, TriState.True)
        oSheet.Range("U" & i3).Value = "No"
        oSheet.Range("V" & i3).Value = FormatNumber(TPagIndR, 2, TriState.True)
        'Empiezan los campos por Subdivision en Adelante
        oSheet.Range("W" & i3).Value = FormatNumber(TDiviSuj15p, 2, TriState.True)
        oSheet.Range("X" & i3).Value = FormatNumber(TDiviSuj15pR, 2, TriState.True)
        oSheet.Range("Y" & i3).Value = FormatNumber(TTasaPreB, 2, TriState.True)
        oSheet.Range("Z" & i3).Value = FormatNumber(TDivPrefe6B, 2, TriState.True)
        oSheet.Range("AA" & i3).Value = FormatNumber(TDivPrefe6BR, 2, TriState.True)
        oSheet.Range("AB" & i3).Value = FormatNumber(TRemEqDep, 2, TriState.True)
        oSheet.Range("AC" & i3).Value = FormatNumber(TRemEqDepR, 2, TriState.True)
        oSheet.Range("AD" & i3).Value = FormatNumber(TInt102304, 2, TriState.True)
        oSheet.Range("AE" & i3).Value = FormatNumber(TInt102304R, 2, TriState.True)
        oSheet.Range("AF" & i3).Value = FormatNumber(TInt102305, 2, TriState.True)
        oSheet.Range("AG" & i3).Value = FormatNumber(TInt102305R, 2, TriState.True)
        oSheet.Range("AH" & i3).Value = FormatNumber(TDivL8, 2, TriState.True)
        oSheet.Range("AI" & i3).Value = FormatNumber(TDivL8R, 2, TriState.True)
        oSheet.Range("AJ" & i3).Value = FormatNumber(TDivLey1417, 2, TriState.True)
        oSheet.Range("AK" & i3).Value = FormatNumber(TDivLey1417R, 2, TriState.True)
        oSheet.Range("AL" & i3).Value = FormatNumber(TOtrPag, 2, TriState.True)
        oSheet.Range("AM" & i3).Value = FormatNumber(TOtrPagR, 2, TriState.True)

        ' AN to AP are cleared so that no earlier content is left in this row.
        oSheet.Range("AN" & i3).Value = ""
        oSheet.Range("AO" & i3).Value = ""
        oSheet.Range("AP" & i3).Value = ""


        ' Callers set i3 before the first call, and each call consumes exactly one row.
        i3 += 1

    End Sub

End Class
