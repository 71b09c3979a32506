Imports Microsoft.VisualBasic.Strings
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports System.Net.Sockets
Imports System.Math
Imports System.Security
Imports System.Security.Cryptography


Partial Public Class Formas480
    Inherits System.Windows.Forms.Form
#Region "Funciones y Procedimientos"
    ''' <summary>
    ''' Writes one payee row into the shared worksheet oSheet at row i3, reading identification,
    ''' address and income totals from fields the caller must set before each call. Text cells get a
    ''' leading apostrophe, money totals are formatted to two decimals, and the not-subject flag is
    ''' derived from TNoSujaRetb. i3 then advances, so repeated calls fill consecutive rows.
    ''' </summary>
    Private Sub ExcelExport4806C23()

        ' The leading apostrophe makes Excel store the value as literal text, so identifiers keep
        ' leading zeros and are not converted to numbers.
        oSheet.Range("B" & i3).Value = "'" & valor6
        oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        oSheet.Range("D" & i3).Value = "N"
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

        oSheet.Range("J" & i3).Value = ""
        oSheet.Range("K" & i3).Value = "Estados Unidos"
        oSheet.Range("L" & i3).Value = ""
        ' The empty check skips the Replace. Otherwise every "#" becomes "No ", so "Apt #4" is
        ' written as "Apt No 4".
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
        oSheet.Range("R" & i3).Value = valor4
        oSheet.Range("S" & i3).Value = "'" & valor5

        ' FormatNumber with 2 rounds to two decimals and adds group separators by the current
        ' culture, so 1234.5 becomes "1,234.50" under en-US.
        oSheet.Range("T" & i3).Value = FormatNumber(TAportL48, 2)
        oSheet.Range("U" & i3).Value = FormatNumber(TSalJor, 2)
        oSheet.Range("V" & i3).Value = FormatNumber(TSalJorR, 2)
        oSheet.Range("W" & i3).Value = FormatNumber(TContrIndep, 2)
        oSheet.Range("X" & i3).Value = FormatNumber(TContrIndepR, 2)
        oSheet.Range("Y" & i3).Value = FormatNumber(TRemEqDep, 2)
        oSheet.Range("Z" & i3).Value = FormatNumber(TRemEqDepR, 2)
        oSheet.Range("AA" & i3).Value = FormatNumber(TVenProp, 2)
        oSheet.Range("AB" & i3).Value = FormatNumber(TVenPropR, 2)
        oSheet.Range("AC" & i3).Value = FormatNumber(TDiv106211, 2)
        oSheet.Range("AD" & i3).Value = FormatNumber(TDiv106211R, 2)
        oSheet.Range("AE" & i3).Value = FormatNumber(TDiv106208, 2)
        oSheet.Range("AF" & i3).Value = FormatNumber(TDiv106208R, 2)
        oSheet.Range("AG" & i3).Value = FormatNumber(TTasaPreC, 2)
        oSheet.Range("AH" & i3).Value = FormatNumber(TDivPrefe6C, 2)
        oSheet.Range("AI" & i3).Value = FormatNumber(TDivPrefe6CR, 2)
        oSheet.Range("AJ" & i3).Value = FormatNumber(TRegal, 2)
        oSheet.Range("AK" & i3).Value = FormatNumber(TRegalR, 2)
        oSheet.Range("AL" & i3).Value = FormatNumber(TRegal135, 2)
        oSheet.Range("AM" & i3).Value = FormatNumber(TRegal135R, 2)
        oSheet.Range("AN" & i3).Value = FormatNumber(TTasaReg135, 2)
        oSheet.Range("AO" & i3).Value = FormatNumber(TInt102304, 2)
        oSheet.Range("AP" & i3).Value = FormatNumber(TInt102304R, 2)
        oSheet.Range("AQ" & i3).Value = FormatNumber(TRenta, 2)
        oSheet.Range("AR" & i3).Value = FormatNumber(TRentaR, 2)
        oSheet.Range("AS" & i3).Value = FormatNumber(TEspec, 2)
        oSheet.Range("AT" & i3).Value = FormatNumber(TEspecR, 2)
        oSheet.Range("AU" & i3).Value = FormatNumber(TOtrPag, 2)
        oSheet.Range("AV" & i3).Value = FormatNumber(TOtrPagR, 2)
        oSheet.Range("AW" & i3).Value = ""
        oSheet.Range("AW" & i3).Value = FormatNumber(TNoSujaReta, 2)
        oSheet.Range("AX" & i3).Value = FormatNumber(TNoSujaRetb, 2)

        ' The flag defaults to "N" and turns to "Y" only when TNoSujaRetb is positive. Zero or
        ' negative totals stay "N".
        c = "N"
        If TNoSujaRetb > 0 Then
            c = "Y"
        End If

        oSheet.Range("AY" & i3).Value = ""
        oSheet.Range("AY" & i3).Value = c
        oSheet.Range("AZ" & i3).Value = ""
        oSheet.Range("BA" & i3).Value = ""

        ' Advancing i3 leaves it on the next empty row for the following call.
        i3 = i3 + 1

    End Sub
#End Region
End Class
