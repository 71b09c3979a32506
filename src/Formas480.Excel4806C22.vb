Imports ServiciosPrestados2027
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the current row i3 of oSheet with one return record: identification text, a fixed
    ''' country, two address lines with "#" rewritten, ZIP and two further text values, then income
    ''' and withheld amounts as two-decimal strings and a Y/N flag. Everything it reads, including
    ''' oSheet, i3, the valor and N values and the T totals, is declared outside the method, so the
    ''' caller must load them before each call. It then advances i3, so consecutive calls write
    ''' consecutive rows.
    ''' </summary>
    Private Sub ExcelExport4806C22()
        ' The leading apostrophe makes Excel store the value as text, keeping leading zeros and
        ' long digit strings that would otherwise be turned into numbers.
        oSheet.Range("B" & i3).Value = "'" & valor6
        oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        oSheet.Range("D" & i3).Value = "N"
        If valor7 <> "1" Then
            oSheet.Range("E" & i3).Value = "'" & Nn 'Número de Empleador
        Else
            oSheet.Range("E" & i3).Value = ""
        End If
        If valor7 = "1" Then
            oSheet.Range("F" & i3).Value = "'" & N1 'Socio nombre
            oSheet.Range("G" & i3).Value = "'" & N2 'Socio apellido
            oSheet.Range("H" & i3).Value = "'" & N3 'Socio nombre
            oSheet.Range("I" & i3).Value = "'" & N4 'Socio apellido
        End If
        oSheet.Range("J" & i3).Value = ""
        oSheet.Range("K" & i3).Value = "Estados Unidos"
        oSheet.Range("L" & i3).Value = ""
        ' The guard also skips Nothing, because VB compares Nothing equal to an empty string; for
        ' example "Calle 5 #12" becomes "Calle 5 No 12".
        If valor1 <> "" Then valor1 = valor1.Replace("#", "No ")
        oSheet.Range("M" & i3).Value = "'" & valor1 'Direccion Calle numero
        ' The second address line gets the same "#" replacement as the first.
        If valor2 <> "" Then valor2 = valor2.Replace("#", "No ")
        oSheet.Range("N" & i3).Value = "'" & valor2 'Direccion Calle numero

        oSheet.Range("O" & i3).Value = ""
        oSheet.Range("P" & i3).Value = ""
        ' The ZIP gets the apostrophe prefix so a code such as "00123" keeps its leading zeros.
        oSheet.Range("Q" & i3).Value = "'" & valor3 'zip
        ' valor4 is the only one of the valor columns written without the text prefix, so Excel
        ' may convert it.
        oSheet.Range("R" & i3).Value = valor4
        oSheet.Range("S" & i3).Value = "'" & valor5
        ' Each FormatNumber call gives two decimals and a leading zero for values under one, with
        ' grouping from the regional settings; for example, under en-US, 1234.5 becomes "1,234.50"
        ' and 0.5 becomes "0.50".
        oSheet.Range("T" & i3).Value = FormatNumber(TAportL48, 2, TriState.True, TriState.UseDefault, TriState.UseDefault) 'Total de aportaciones normal
        oSheet.Range("U" & i3).Value = FormatNumber(TSalJor, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("V" & i3).Value = FormatNumber(TSalJorR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("W" & i3).Value = FormatNumber(TContrIndep, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("X" & i3).Value = FormatNumber(TContrIndepR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("Y" & i3).Value = FormatNumber(TRemEqDep, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("Z" & i3).Value = FormatNumber(TRemEqDepR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AA" & i3).Value = FormatNumber(TVenProp, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AB" & i3).Value = FormatNumber(TVenPropR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AC" & i3).Value = FormatNumber(TDiv106211, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AD" & i3).Value = FormatNumber(TDiv106211R, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AE" & i3).Value = FormatNumber(TDiv106208, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AF" & i3).Value = FormatNumber(TDiv106208R, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AG" & i3).Value = FormatNumber(TTasaPreC, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AH" & i3).Value = FormatNumber(TDivPrefe6C, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AI" & i3).Value = FormatNumber(TDivPrefe6CR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AJ" & i3).Value = FormatNumber(TRegal, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AK" & i3).Value = FormatNumber(TRegalR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AL" & i3).Value = FormatNumber(TRegal135, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AM" & i3).Value = FormatNumber(TRegal135R, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AN" & i3).Value = FormatNumber(TTasaReg135, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AO" & i3).Value = FormatNumber(TInt102304, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AP" & i3).Value = FormatNumber(TInt102304R, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)

        ' Each income total from here to AV is followed by its matching R value in the next
        ' column, continuing the pairing used in U through AP.
        oSheet.Range("AQ" & i3).Value = FormatNumber(TRenta, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AR" & i3).Value = FormatNumber(TRentaR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AS" & i3).Value = FormatNumber(TEspec, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AT" & i3).Value = FormatNumber(TEspecR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AU" & i3).Value = FormatNumber(TOtrPag, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AV" & i3).Value = FormatNumber(TOtrPagR, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AW" & i3).Value = ""
        oSheet.Range("AW" & i3).Value = FormatNumber(TNoSujaReta, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        oSheet.Range("AX" & i3).Value = FormatNumber(TNoSujaRetb, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
        ' The flag is "Y" only when TNoSujaRetb is strictly positive; zero or a negative value
        ' leaves "N".
        c = "N"
        If TNoSujaRetb > 0 Then c = "Y"
        oSheet.Range("AY" & i3).Value = c

        ' Moving the shared row index is what keeps the next call from writing over this row.
        i3 = i3 + 1

    End Sub

End Class
