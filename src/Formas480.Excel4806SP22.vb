Imports System.Data.SqlClient

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one payee row, columns B through AO, at the row number held in Variables.i3, then
    ''' advances i3. All inputs come from shared Variables fields, which must be loaded for this
    ''' payee before the call.
    ''' </summary>
    Private Sub ExcelExport4806SP22()

        ' The leading apostrophe makes Excel store the value as text, so leading zeros and digit
        ' strings are kept as typed.
        oSheet.Range("B" + CStr(Variables.i3)).Value = "'" + Variables.valor6
        If Variables.valor7 <> "1" Then
            oSheet.Range("C" + CStr(Variables.i3)).Value = "Número de Identificación Patronal"
        Else
            oSheet.Range("C" + CStr(Variables.i3)).Value = "Número de Seguro Social"
        End If

        ' Column D gets Variables.Nn only for payees whose valor7 is not "1"; for "1" it is
        ' blanked and the four N fields fill E to H instead.
        If Variables.valor7 <> "1" Then
            oSheet.Range("D" + CStr(Variables.i3)).Value = "'" + Variables.Nn
        Else
            oSheet.Range("D" + CStr(Variables.i3)).Value = ""
        End If

        If Variables.valor7 = "1" Then
            oSheet.Range("E" + CStr(Variables.i3)).Value = "'" + N1
            oSheet.Range("F" + CStr(Variables.i3)).Value = "'" + N2
            oSheet.Range("G" + CStr(Variables.i3)).Value = "'" + N3
            oSheet.Range("H" + CStr(Variables.i3)).Value = "'" + N4
        End If

        oSheet.Range("I" + CStr(Variables.i3)).Value = "Estados Unidos"
        oSheet.Range("J" + CStr(Variables.i3)).Value = ""

        ' The replacement writes back into the shared Variables fields, so any code reading valor1
        ' or valor2 after this call sees "NO " in place of "#".
        If Variables.valor1 <> "" Then
            Variables.valor1 = Variables.valor1.Replace("#", "NO ")
        End If
        oSheet.Range("K" + CStr(Variables.i3)).Value = "'" + Variables.valor1

        If Variables.valor2 <> "" Then
            Variables.valor2 = Variables.valor2.Replace("#", "NO ")
        End If
        oSheet.Range("L" + CStr(Variables.i3)).Value = "'" + Variables.valor2
        oSheet.Range("M" + CStr(Variables.i3)).Value = ""

        oSheet.Range("N" + CStr(Variables.i3)).Value = ""

        oSheet.Range("O" + CStr(Variables.i3)).Value = "'" + Variables.valor3
        oSheet.Range("P" + CStr(Variables.i3)).Value = Variables.valor4
        oSheet.Range("Q" + CStr(Variables.i3)).Value = "'" + Variables.valor5

        ' Both flags are reset on every row so a previous payee's "Sí"/"P" cannot carry over when
        ' valor11 is empty.
        Variables.ib = ""
        Variables.c = "NO"
        If Variables.valor11 <> "" Then
            Variables.c = "Sí"
            Variables.ib = "P"
        End If
        oSheet.Range("R" + CStr(Variables.i3)).Value = Variables.c
        oSheet.Range("S" + CStr(Variables.i3)).Value = Variables.ib
        oSheet.Range("T" + CStr(Variables.i3)).Value = Variables.valor11

        ' Exactly one of three column groups gets amounts. Example: valor13 set, TSPrest 0,
        ' TSPrestC 150.5 gives W "150.50" and X valor13, with U, V and Y to AB blank. If valor13
        ' is empty, or both totals are zero or less, the last branch writes all four totals to Y
        ' to AB.
        If (Variables.valor13 <> "") And (Variables.TSPrest > 0) Then
            oSheet.Range("U" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrest, 2, TriState.True)
            oSheet.Range("V" + CStr(Variables.i3)).Value = Variables.valor13
            oSheet.Range("W" + CStr(Variables.i3)).Value = ""
            oSheet.Range("X" + CStr(Variables.i3)).Value = ""
            oSheet.Range("Y" + CStr(Variables.i3)).Value = ""
            oSheet.Range("Z" + CStr(Variables.i3)).Value = ""
            oSheet.Range("AA" + CStr(Variables.i3)).Value = ""
            oSheet.Range("AB" + CStr(Variables.i3)).Value = ""
        Else
            If (Variables.valor13 <> "") And (Variables.TSPrestC > 0) Then
                oSheet.Range("U" + CStr(Variables.i3)).Value = ""
                oSheet.Range("V" + CStr(Variables.i3)).Value = ""
                oSheet.Range("W" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrestC, 2, TriState.True)
                oSheet.Range("X" + CStr(Variables.i3)).Value = Variables.valor13
                oSheet.Range("Y" + CStr(Variables.i3)).Value = ""
                oSheet.Range("Z" + CStr(Variables.i3)).Value = ""
                oSheet.Range("AA" + CStr(Variables.i3)).Value = ""
                oSheet.Range("AB" + CStr(Variables.i3)).Value = ""
            Else
                oSheet.Range("U" + CStr(Variables.i3)).Value = ""
                oSheet.Range("V" + CStr(Variables.i3)).Value = ""
                oSheet.Range("W" + CStr(Variables.i3)).Value = ""
                oSheet.Range("X" + CStr(Variables.i3)).Value = ""
                ' FormatNumber with two decimals and a leading zero, so 0.5 is written as "0.50".
                oSheet.Range("Y" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrest, 2, TriState.True)
                oSheet.Range("Z" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrestR, 2, TriState.True)
                oSheet.Range("AA" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrestC, 2, TriState.True)
                oSheet.Range("AB" + CStr(Variables.i3)).Value = FormatNumber(Variables.TSPrestCR, 2, TriState.True)
            End If
        End If

        Variables.c = "NO"
        If Variables.valor10 <> "" Then Variables.c = "Si"
        oSheet.Range("AC" + CStr(Variables.i3)).Value = Variables.c
        ' AD receives 0 unless TResProvS is positive, in which case its value as a string is
        ' written.
        Variables.b = 0
        If Variables.TResProvS > 0 Then
            Variables.b = CStr(Variables.TResProvS)
        End If
        oSheet.Range("AD" + CStr(Variables.i3)).Value = Variables.b
        ' b and c are reset here so AE and AF never repeat the amount just written to AD.
        Variables.b = 0
        Variables.c = "NO"
        If Variables.TAportL48 > 0 Then
            Variables.b = CStr(Variables.TAportL48)
            Variables.c = "Si"
        End If
        oSheet.Range("AE" + CStr(Variables.i3)).Value = Variables.c
        oSheet.Range("AF" + CStr(Variables.i3)).Value = Variables.b

        ' The two totals are summed first and the flag is based on the sum, e.g. 100 + 25 gives
        ' 125, so AG is "Sí" and AH is 125.
        Variables.valcal = (Variables.TGasRem1 + Variables.TGasRem2)
        Variables.c = "NO"
        If Variables.valcal > 0 Then Variables.c = "Sí"
        oSheet.Range("AG" + CStr(Variables.i3)).Value = Variables.c
        oSheet.Range("AH" + CStr(Variables.i3)).Value = Variables.valcal

        Variables.c = "NO"
        If Variables.valor9 <> "" Then Variables.c = "Si"
        oSheet.Range("AI" + CStr(Variables.i3)).Value = Variables.c
        ' AJ to AL are always "NO" and AM to AO always blank, whatever the payee's data.
        oSheet.Range("AJ" + CStr(Variables.i3)).Value = "NO"
        oSheet.Range("AK" + CStr(Variables.i3)).Value = "NO"
        oSheet.Range("AL" + CStr(Variables.i3)).Value = "NO"
        oSheet.Range("AM" + CStr(Variables.i3)).Value = ""
        oSheet.Range("AN" + CStr(Variables.i3)).Value = ""
        oSheet.Range("AO" + CStr(Variables.i3)).Value = ""

        ' Moving to the next row lets repeated calls fill consecutive rows; the caller sets i3 to
        ' the first data row once before the loop.
        Variables.i3 = Variables.i3 + 1
    End Sub

End Class
