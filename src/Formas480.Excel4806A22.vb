Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    Private Sub ExcelExport4806A22()
        ' The leading apostrophe makes Excel store the value as text, so leading zeros and digit
        ' strings are kept as typed.
        oSheet.Range("B" & i3).Value = "'" & valor6
        oSheet.Range("C" & i3).Value = "Número de Seguro Social"
        ' When valor7 is "1", D is blanked and N1 to N4 go to E through H; otherwise D gets Nn and
        ' E through H are left as they were.
        If valor7 <> "1" Then
            oSheet.Range("D" & i3).Value = "'" & Nn
        Else : oSheet.Range("D" & i3).Value = ""
        End If
        If valor7 = "1" Then
            oSheet.Range("E" & i3).Value = "'" & N1
            oSheet.Range("F" & i3).Value = "'" & N2
            oSheet.Range("G" & i3).Value = "'" & N3
            oSheet.Range("H" & i3).Value = "'" & N4
        End If
        oSheet.Range("I" & i3).Value = ""
        oSheet.Range("J" & i3).Value = "Estados Unidos"
        oSheet.Range("K" & i3).Value = ""
        ' Empty values skip the replace; "Calle #5" becomes "Calle No 5".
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
        ' Without the apostrophe, Excel may convert this value to a number or date.
        oSheet.Range("Q" & i3).Value = valor4
        oSheet.Range("R" & i3).Value = "'" & valor5
        ' Totals are written as text with two decimals and a leading zero, so 0.5 becomes "0.50".
        oSheet.Range("S" & i3).Value = FormatNumber(TRenta, 2, TriState.True) 'Int102303
        oSheet.Range("T" & i3).Value = FormatNumber(TInt102304, 2, TriState.True) 'Int102304
        oSheet.Range("U" & i3).Value = FormatNumber(TInt102305, 2, TriState.True) 'Int102305
        oSheet.Range("V" & i3).Value = FormatNumber(TOtrosInter, 2, TriState.True)  'Div1102402
        oSheet.Range("W" & i3).Value = FormatNumber(TDiv, 2, TriState.True)  'Div1102
        oSheet.Range("X" & i3).Value = FormatNumber(TDiv1112, 2, TriState.True)
        oSheet.Range("Y" & i3).Value = FormatNumber(TConDeuda, 2, TriState.True)  'Con102501
        oSheet.Range("Z" & i3).Value = FormatNumber(TRegal, 2, TriState.True) 'Reg102601
        oSheet.Range("AA" & i3).Value = FormatNumber(THerramient, 2, TriState.True) 'Heri102602
        oSheet.Range("AB" & i3).Value = FormatNumber(TCuotasCole, 2, TriState.True) 'Cuo102701
        oSheet.Range("AC" & i3).Value = FormatNumber(TMantAsocCo, 2, TriState.True) 'Mant102702
        oSheet.Range("AD" & i3).Value = FormatNumber(TOtrPag, 2, TriState.True) 'OPa102801
        oSheet.Range("AE" & i3).Value = FormatNumber(TRedBruto, 2, TriState.True) 'Red102
        ' Moves the shared row counter so the next call writes the next row.
        i3 = i3 + 1
    End Sub
End Class
