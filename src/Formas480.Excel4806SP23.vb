Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports Infragistics.Win.UltraWinGrid
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Newtonsoft.Json.Linq
Imports Infragistics.Win.UltraWinToolbars
Imports System.Security.Cryptography.Pkcs
Imports System.Net.Security

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills one row, at Variables.i3, from values already placed in the shared Variables module,
    ''' then advances i3. The caller sets those values before each call.
    ''' </summary>
    Private Sub ExcelExport4806SP23()
        ' The leading apostrophe makes the spreadsheet keep the value as text, so identifiers keep
        ' leading zeros instead of being read as numbers.
        oSheet.Range("B" & Variables.i3).Value = "'" & Variables.valor6

        ' Only the exact string "1" selects the Social Security label and leaves D blank. Any
        ' other value, including an empty one, selects the employer number label and writes Nn to
        ' D.
        If (Variables.valor7 <> "1") Then
            oSheet.Range("C" & Variables.i3).Value = "Número de Identificación Patronal"
        Else
            oSheet.Range("C" & Variables.i3).Value = "Número de Seguro Social"
        End If

        If (Variables.valor7 <> "1") Then
            oSheet.Range("D" & Variables.i3).Value = "'" & Variables.Nn
        Else
            oSheet.Range("D" & Variables.i3).Value = ""
        End If

        ' When valor7 is not "1", columns E to H are not written at all, so whatever those cells
        ' already held stays.
        If (Variables.valor7 = "1") Then
            oSheet.Range("E" & Variables.i3).Value = "'" & N1
            oSheet.Range("F" & Variables.i3).Value = "'" & N2
            oSheet.Range("G" & Variables.i3).Value = "'" & N3
            oSheet.Range("H" & Variables.i3).Value = "'" & N4
        End If
        oSheet.Range("I" & Variables.i3).Value = "Estados Unidos"
        oSheet.Range("J" & Variables.i3).Value = ""
        ' Each "#" becomes "NO ", so "Calle 5 #12" becomes "Calle 5 NO 12". The change is stored
        ' back into Variables.valor1, so later readers see the replaced text. Visual Basic
        ' compares Nothing as equal to "", so the guard also skips Nothing.
        If (Variables.valor1 <> "") Then
            Variables.valor1 = Variables.valor1.Replace("#", "NO ")
        End If
        oSheet.Range("K" & Variables.i3).Value = "'" & Variables.valor1
        If (Variables.valor2 <> "") Then
            Variables.valor2 = Variables.valor2.Replace("#", "NO ")
        End If
        oSheet.Range("L" & Variables.i3).Value = "'" & Variables.valor2
        oSheet.Range("M" & Variables.i3).Value = ""
        oSheet.Range("N" & Variables.i3).Value = ""
        oSheet.Range("O" & Variables.i3).Value = "'" & Variables.valor3
        oSheet.Range("P" & Variables.i3).Value = Variables.valor4
        oSheet.Range("Q" & Variables.i3).Value = "'" & Variables.valor5
        ' c and ib are shared scratch values. They are reset here so a flag from an earlier row
        ' cannot carry over.
        Variables.ib = ""
        Variables.c = "NO"

        If (Variables.valor11 <> "") Then
            Variables.c = "Sí"
            Variables.ib = "P"
        End If

        oSheet.Range("R" & Variables.i3).Value = Variables.c
        oSheet.Range("S" & Variables.i3).Value = Variables.ib
        oSheet.Range("T" & Variables.i3).Value = Variables.valor11

        ' Picks one of three layouts for U to AB. The TSPrest branch wins when both totals are
        ' positive. Each branch writes all eight cells. Example: valor13 = "X", TSPrest = 0 and
        ' TSPrestC = 150.5 put "150.50" in W and "X" in X.
        If (Variables.valor13 <> "") And (Variables.TSPrest > 0) Then

            oSheet.Range("U" & Variables.i3).Value = FormatNumber(Variables.TSPrest, 2, True)
            oSheet.Range("V" & Variables.i3).Value = Variables.valor13
            oSheet.Range("W" & Variables.i3).Value = ""
            oSheet.Range("X" & Variables.i3).Value = ""
            oSheet.Range("Y" & Variables.i3).Value = ""
            oSheet.Range("Z" & Variables.i3).Value = ""
            oSheet.Range("AA" & Variables.i3).Value = ""
            oSheet.Range("AB" & Variables.i3).Value = ""

        Else
            If (Variables.valor13 <> "") And (Variables.TSPrestC > 0) Then

                oSheet.Range("U" & Variables.i3).Value = ""
                oSheet.Range("V" & Variables.i3).Value = ""
                oSheet.Range("W" & Variables.i3).Value = FormatNumber(Variables.TSPrestC, 2, True)
                oSheet.Range("X" & Variables.i3).Value = Variables.valor13
                oSheet.Range("Y" & Variables.i3).Value = ""
                oSheet.Range("Z" & Variables.i3).Value = ""
                oSheet.Range("AA" & Variables.i3).Value = ""
                oSheet.Range("AB" & Variables.i3).Value = ""

            Else

                ' The fallback also runs when valor13 is empty, even if the totals are positive.
                ' Zero totals come out as "0.00".
                oSheet.Range("U" & Variables.i3).Value = ""
                oSheet.Range("V" & Variables.i3).Value = ""
                oSheet.Range("W" & Variables.i3).Value = ""
                oSheet.Range("X" & Variables.i3).Value = ""
                oSheet.Range("Y" & Variables.i3).Value = FormatNumber(Variables.TSPrest, 2, True)
                oSheet.Range("Z" & Variables.i3).Value = FormatNumber(Variables.TSPrestR, 2, True)
                oSheet.Range("AA" & Variables.i3).Value = FormatNumber(Variables.TSPrestC, 2, True)
                oSheet.Range("AB" & Variables.i3).Value = FormatNumber(Variables.TSPrestCR, 2, True)

            End If

        End If
        Variables.c = "NO"

        If (Variables.valor10 <> "") Then
            Variables.c = "Si"
        End If

        oSheet.Range("AC" & Variables.i3).Value = Variables.c
        ' A zero or negative TResProvS writes 0, so AD never receives a negative amount.
        Variables.b = 0
        If (Variables.TResProvS > 0) Then
            Variables.b = Variables.TResProvS
        End If
        oSheet.Range("AD" & Variables.i3).Value = Variables.b
        Variables.b = 0
        Variables.c = "NO"

        ' The flag and the amount move together. For example, TAportL48 = 0 gives "NO" and 0 in AE
        ' and AF.
        If (Variables.TAportL48 > 0) Then
            Variables.b = Variables.TAportL48
            Variables.c = "Si"
        End If

        oSheet.Range("AE" & Variables.i3).Value = Variables.c
        oSheet.Range("AF" & Variables.i3).Value = Variables.b
        ' The flag depends on the sum, not on each part. For example, 100 and -100 give "No" and
        ' 0. AH receives the raw sum, without FormatNumber.
        Variables.valcal = Variables.TGasRem1 + Variables.TGasRem2
        Variables.c = "No"

        If (Variables.valcal > 0) Then
            Variables.c = "Sí"
        End If

        oSheet.Range("AG" & Variables.i3).Value = Variables.c
        oSheet.Range("AH" & Variables.i3).Value = Variables.valcal
        Variables.c = "No"

        If (Variables.valor9 <> "") Then
            Variables.c = "Si"
        End If

        oSheet.Range("AI" & Variables.i3).Value = Variables.c

        ' In this method AJ to AL are always "No" and AM to AO are always blank.
        oSheet.Range("AJ" & Variables.i3).Value = "No"
        oSheet.Range("AK" & Variables.i3).Value = "No"
        oSheet.Range("AL" & Variables.i3).Value = "No"
        oSheet.Range("AM" & Variables.i3).Value = ""
        oSheet.Range("AN" & Variables.i3).Value = ""
        oSheet.Range("AO" & Variables.i3).Value = ""
        ' i3 advances only after every cell is written, so all of the writes above land on the
        ' same row. A caller looping over payees must leave i3 alone between calls.
        Variables.i3 = Variables.i3 + 1

    End Sub


End Class
