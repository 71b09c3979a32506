Imports System.Globalization

''' <summary>
''' Shared helpers for text, dates, amounts and id numbers. A Module, so its members are also in
''' scope unqualified everywhere in the program. Dates come in three forms: the database form
''' yyyyMMdd (pFechaSer), the stored payment form MMddyyyy (pFechaPag, the masked boxes' Text) and
''' the display form MM/dd/yyyy. Routines that report through shared fields write Variables.tr,
''' b, b1 and answer, as their callers read them.
''' </summary>
Module DratavioFunctions

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' ── Text ─────────────────────────────────────────────────────────────────────

    ''' <summary>The first n characters of s, padded with spaces to exactly n.</summary>
    Public Function aleft(s As String, n As Integer) As String
        If n <= 0 Then Return ""
        Return Left(s & Space(n), n)
    End Function

    ''' <summary>The last n characters of s (all of s when it is shorter).</summary>
    Public Function aRight(s As String, n As Integer) As String
        If n <= 0 Then Return ""
        Return Right(If(s, ""), n)
    End Function

    ''' <summary>s with every occurrence of ch removed.</summary>
    Public Function ParseChar(s As String, ch As String) As String
        If String.IsNullOrEmpty(s) OrElse String.IsNullOrEmpty(ch) Then Return If(s, "")
        Return s.Replace(ch, "")
    End Function

    ''' <summary>Right-justifies b in place to the last Val(c) characters.</summary>
    Public Sub RB(ByRef b As String, c As String)
        b = aRight(b, CInt(Val(c)))
    End Sub

    Public Function SetOnlyAlphaNumeric(s As String) As String
        Return New String(If(s, "").Where(Function(ch) Char.IsLetterOrDigit(ch)).ToArray())
    End Function

    ''' <summary>Letters, digits and the symbols the password box accepts (@#&amp;*%!$^()).</summary>
    Public Function SetOnlyAlphaNumAndSymbols(s As String) As String
        Return New String(If(s, "").Where(Function(ch) Char.IsLetterOrDigit(ch) OrElse "@#&*%!$^()".IndexOf(ch) >= 0).ToArray())
    End Function

    Public Function EmailAddressCheck(s As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(If(s, "").Trim(), "^[^@\s]+@[^@\s]+\.[^@\s.]{2,}$")
    End Function

    ''' <summary>
    ''' Joins the name parts as "Nombre I. Paterno Materno", skipping empty parts (a one-letter
    ''' initial gets its period). The full name is left in nombre and also returned. Parts may be
    ''' database values, so DBNull counts as empty.
    ''' </summary>
    Public Function parseNombrePropio(ByRef nombre As Object, inicial As Object, apePat As Object, apeMat As Object) As String
        Dim ini As String = Texto(inicial)
        If ini.Length = 1 AndAlso Char.IsLetter(ini(0)) Then ini &= "."
        Dim partes = {Texto(nombre), ini, Texto(apePat), Texto(apeMat)}
        Dim completo As String = String.Join(" ", partes.Where(Function(p) p <> ""))
        nombre = completo
        Return completo
    End Function

    Private Function Texto(v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return Text.RegularExpressions.Regex.Replace(CStr(v).Trim(), "\s+", " ")
    End Function

    Private Function Digitos(s As Object) As String
        Return New String(Texto(s).Where(Function(ch) Char.IsDigit(ch)).ToArray())
    End Function

    ' ── Id numbers, zip codes and phones ─────────────────────────────────────────

    ''' <summary>
    ''' A social-security number as its bare 9 digits (the check and voucher fields give it the
    ''' ###-##-#### mask themselves); anything else as given.
    ''' </summary>
    Public Function SSFormatE(s As String) As String
        Dim d As String = Digitos(s)
        If d.Length <> 9 Then Return Texto(s)
        Return d
    End Function

    ''' <summary>A 9-digit employer number as ##-#######; anything else as given.</summary>
    Public Function SSFormatP(s As String) As String
        Dim d As String = Digitos(s)
        If d.Length <> 9 Then Return Texto(s)
        Return d.Substring(0, 2) & "-" & d.Substring(2)
    End Function

    ''' <summary>
    ''' Checks a social-security or employer number typed in a masked box: 200 for an empty box
    ''' (nothing more to check), 1 for nine digits (the caller goes on to its own checks), 0 to
    ''' reject it.
    ''' </summary>
    Public Function CheckEmployerSocSec(s As String) As Byte
        Dim t As String = Texto(s).Replace("-", "").Replace(" ", "")
        If t = "" Then Return 200
        If t.Length = 9 AndAlso t.All(Function(ch) Char.IsDigit(ch)) Then Return 1
        Return 0
    End Function

    ''' <summary>A 9-digit zip as #####-####; zip itself is rewritten too.</summary>
    Public Function ZipChange(ByRef zip As String) As String
        Dim d As String = Digitos(zip)
        If d.Length = 9 Then zip = d.Substring(0, 5) & "-" & d.Substring(5)
        Return zip
    End Function

    ''' <summary>Leaves the first five digits of the zip in zip and the +4 part (or "") in Variables.b1.</summary>
    Public Sub ZipSeparate(ByRef zip As String)
        Dim d As String = Digitos(zip)
        Variables.b1 = If(d.Length > 5, d.Substring(5), "")
        zip = Left(d, 5)
    End Sub

    ''' <summary>A 10-digit phone as (787) 555-1234 in mode 1, 787-555-1234 otherwise; 7 digits as 555-1234.</summary>
    Public Function FormatTel(s As String, modo As Integer) As String
        Dim d As String = Digitos(s)
        If d.Length = 7 Then Return d.Substring(0, 3) & "-" & d.Substring(3)
        If d.Length <> 10 Then Return Texto(s)
        If modo = 1 Then Return "(" & d.Substring(0, 3) & ") " & d.Substring(3, 3) & "-" & d.Substring(6)
        Return d.Substring(0, 3) & "-" & d.Substring(3, 3) & "-" & d.Substring(6)
    End Function

    ''' <summary>
    ''' Checks the phone digits typed so far in Variables.c: answer = 255 when there is anything
    ''' but digits or the area code starts with 0 or 1, otherwise 0.
    ''' </summary>
    Public Sub VerNumTelefono()
        Dim t As String = If(Variables.c, "").Trim()
        Variables.answer = 0
        If t.Any(Function(ch) Not Char.IsDigit(ch)) OrElse t.StartsWith("0") OrElse t.StartsWith("1") Then Variables.answer = 255
    End Sub

    ' ── Dates ────────────────────────────────────────────────────────────────────

    ''' <summary>
    ''' Reads a date in any of the program's forms: a Date, yyyyMMdd, MMddyyyy, MMddyy,
    ''' MM/dd/yyyy (with or without time) or the machine's own short date. False when empty or
    ''' not a date.
    ''' </summary>
    Private Function LeerFecha(valor As Object, ByRef d As Date) As Boolean
        If valor Is Nothing OrElse IsDBNull(valor) Then Return False
        If TypeOf valor Is Date Then d = CDate(valor) : Return True
        Dim s As String = CStr(valor).Trim()
        If s = "" Then Return False
        If s.All(Function(ch) Char.IsDigit(ch)) Then
            If s.Length = 8 Then
                ' A stored date that starts with its year (more than 12 in the first two digits)
                ' is the database form; otherwise month first.
                Dim forma As String = If(CInt(s.Substring(0, 2)) > 12, "yyyyMMdd", "MMddyyyy")
                Return Date.TryParseExact(s, forma, Inv, DateTimeStyles.None, d)
            End If
            Return s.Length = 6 AndAlso Date.TryParseExact(s, "MMddyy", Inv, DateTimeStyles.None, d)
        End If
        Dim formas = {"M/d/yyyy", "M/d/yy", "M-d-yyyy", "yyyy-MM-dd", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm:ss", "yyyy-MM-dd HH:mm:ss"}
        If Date.TryParseExact(s, formas, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
        Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    ''' <summary>Any stored or shown date as MM/dd/yyyy; "" for a null value, other text unchanged.</summary>
    Public Function FormatFecha(v As Object) As String
        Dim d As Date
        If LeerFecha(v, d) Then Return d.ToString("MM/dd/yyyy", Inv)
        Return Texto(v)
    End Function

    ''' <summary>Database date (yyyyMMdd) to display date MM/dd/yyyy.</summary>
    Public Function FechaInvertBackE(v As Object) As String
        Return FormatFecha(v)
    End Function

    ''' <summary>Database date (yyyyMMdd) to display date MM/dd/yyyy.</summary>
    Public Function FechaInvertRE(v As String) As String
        Return FormatFecha(v)
    End Function

    ''' <summary>Database date (yyyyMMdd) to display date MM/dd/yyyy, whose characters 7-10 are the year.</summary>
    Public Function FormatFechaAnoPrimero(v As String) As String
        Return FormatFecha(v)
    End Function

    ''' <summary>Display date (MM/dd/yyyy) to database form yyyyMMdd; other text unchanged.</summary>
    Public Function FechaInvertE(v As String) As String
        Dim d As Date
        If LeerFecha(v, d) Then Return d.ToString("yyyyMMdd", Inv)
        Return Texto(v)
    End Function

    ''' <summary>
    ''' Normalises a date (the machine's short date, a list's display date, a stored date): mode 1
    ''' gives MMddyyyy, any other mode MM/dd/yyyy. Text that is no date comes back unchanged.
    ''' </summary>
    Public Function FechaCorrec(v As String, modo As Integer) As String
        Dim d As Date
        If Not LeerFecha(v, d) Then Return If(v, "")
        Return d.ToString(If(modo = 1, "MMddyyyy", "MM/dd/yyyy"), Inv)
    End Function

    ''' <summary>
    ''' Reads 6 or 8 digits typed in a masked date box (slashes and dashes are ignored) in the
    ''' given order. Nothing when the text is no date.
    ''' </summary>
    Private Function FechaTecleada(f As String, forma8 As String) As Date?
        Dim s As String = If(f, "").Replace("/", "").Replace("-", "").Trim()
        If Not s.All(Function(ch) Char.IsDigit(ch)) Then Return Nothing
        Dim forma As String = If(s.Length = 8, forma8, If(s.Length = 6, forma8.Replace("yyyy", "yy"), ""))
        Dim d As Date
        If forma <> "" AndAlso Date.TryParseExact(s, forma, Inv, DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks a month-first date typed as MMddyy or MMddyyyy. A good date is written back into f
    ''' as MM/dd/yyyy and Variables.tr is 0; a bad one leaves f as it was and tr = 255.
    ''' </summary>
    Public Sub VerificarFecha(ByRef f As String)
        Dim d As Date? = FechaTecleada(f, "MMddyyyy")
        Variables.tr = If(d.HasValue, CByte(0), CByte(255))
        If d.HasValue Then f = d.Value.ToString("MM/dd/yyyy", Inv)
    End Sub

    ''' <summary>Same as VerificarFecha for a day-first date (ddMMyy or ddMMyyyy), written back as dd/MM/yyyy.</summary>
    Public Sub VerificarFechaEsp(ByRef f As String)
        Dim d As Date? = FechaTecleada(f, "ddMMyyyy")
        Variables.tr = If(d.HasValue, CByte(0), CByte(255))
        If d.HasValue Then f = d.Value.ToString("dd/MM/yyyy", Inv)
    End Sub

    ''' <summary>255 when the month-first date f is later than today or is no date, otherwise 0.</summary>
    Public Function VerifyFechaFutura(f As String) As Byte
        Dim d As Date? = FechaTecleada(f, "MMddyyyy")
        Return If(d.HasValue AndAlso d.Value <= Today, CByte(0), CByte(255))
    End Function

    ''' <summary>255 when the day-first date f is later than today or is no date, otherwise 0.</summary>
    Public Function VerificarFechaFuturoES(f As String) As Byte
        Dim d As Date? = FechaTecleada(f, "ddMMyyyy")
        Return If(d.HasValue AndAlso d.Value <= Today, CByte(0), CByte(255))
    End Function

    ''' <summary>Like DateDiff on two date strings ("m" counts months); 0 when either is no date.</summary>
    Public Function FechaDiff(intervalo As String, d1 As String, d2 As String) As Long
        Dim x1, x2 As Date
        If Not LeerFecha(d1, x1) OrElse Not LeerFecha(d2, x2) Then Return 0
        Return DateDiff(intervalo, x1, x2)
    End Function

    Private ReadOnly Meses As String() = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio",
        "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}

    ''' <summary>Month 1-12 as its Spanish name ("Enero"), or its first three letters when abreviado.</summary>
    Public Function CambiarNumericoAMes(mes As Byte, abreviado As Boolean) As String
        If mes < 1 OrElse mes > 12 Then Return ""
        Return If(abreviado, Meses(mes - 1).Substring(0, 3), Meses(mes - 1))
    End Function

    ' ── Amounts ──────────────────────────────────────────────────────────────────

    Private Function Importe(s As String) As Double
        Return Math.Round(Val(If(s, "").Replace(",", "").Replace("$", "").Trim()), 2, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Formats the amount in Variables.b with two decimals and no grouping (so Val reads the box
    ''' back), rewrites b with it and returns it. Empty text counts as 0.
    ''' </summary>
    Public Function SetCurrencyAmounts() As String
        Variables.b = Importe(Variables.b).ToString("0.00", Inv)
        Return Variables.b
    End Function

    ''' <summary>A stored amount for a payment box: two decimals, or "" for zero.</summary>
    Public Function FN(s As String) As String
        Dim v As Double = Importe(s)
        If v = 0 Then Return ""
        Return v.ToString("0.00", Inv)
    End Function

    ''' <summary>
    ''' Splits an amount into its whole digits (entero) and two decimal digits (decimales), and
    ''' leaves num as the two joined, i.e. the amount in cents without a point: "1234.5" gives
    ''' "1234", "50" and "123450".
    ''' </summary>
    Public Sub ParseNumTwoParts(ByRef num As String, ByRef entero As String, ByRef decimales As String)
        Dim t As String = Math.Abs(Importe(num)).ToString("0.00", Inv)
        entero = t.Substring(0, t.Length - 3)
        decimales = t.Substring(t.Length - 2)
        num = entero & decimales
    End Sub

    Private ReadOnly Unidades As String() = {"", "UNO", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE",
        "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISÉIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE",
        "VEINTE", "VEINTIUNO", "VEINTIDÓS", "VEINTITRÉS", "VEINTICUATRO", "VEINTICINCO", "VEINTISÉIS", "VEINTISIETE",
        "VEINTIOCHO", "VEINTINUEVE"}
    Private ReadOnly Decenas As String() = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private ReadOnly Centenas As String() = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS",
        "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    ''' <summary>1 to 999 in words; apocope gives "UN"/"VEINTIÚN" before MIL and MILLONES.</summary>
    Private Function Grupo(n As Integer, apocope As Boolean) As String
        If n = 100 Then Return "CIEN"
        Dim partes As New List(Of String)
        If n >= 100 Then partes.Add(Centenas(n \ 100))
        Dim r As Integer = n Mod 100
        Dim u As String
        If r < 30 Then
            u = Unidades(r)
        Else
            u = Decenas(r \ 10) & If(r Mod 10 > 0, " Y " & Unidades(r Mod 10), "")
        End If
        If apocope AndAlso r Mod 10 = 1 AndAlso r <> 11 Then
            u = If(r = 21, "VEINTIÚN", u.Substring(0, u.Length - 1))
        End If
        If u <> "" Then partes.Add(u)
        Return String.Join(" ", partes)
    End Function

    ''' <summary>
    ''' An amount in Spanish words as written on a check: "MIL DOSCIENTOS TREINTA Y CUATRO CON
    ''' 56/100". "#Error#" for text that is no amount, a negative amount or one of a thousand million or more.
    ''' </summary>
    Public Function CantToPalabra(cantidad As String) As String
        If Not IsNumeric(If(cantidad, "").Replace(",", "").Replace("$", "").Trim()) Then Return "#Error#"
        Dim v As Double = Importe(cantidad)
        If v < 0 OrElse v >= 1000000000.0 Then Return "#Error#"
        Dim entero As Long = CLng(Math.Floor(v))
        Dim centavos As Integer = CInt(Math.Round((v - entero) * 100))
        If centavos = 100 Then entero += 1 : centavos = 0
        Dim millones As Integer = CInt(entero \ 1000000), miles As Integer = CInt((entero \ 1000) Mod 1000), resto As Integer = CInt(entero Mod 1000)
        Dim partes As New List(Of String)
        If millones = 1 Then partes.Add("UN MILLÓN")
        If millones > 1 Then partes.Add(Grupo(millones, True) & " MILLONES")
        If miles = 1 Then partes.Add("MIL")
        If miles > 1 Then partes.Add(Grupo(miles, True) & " MIL")
        If resto > 0 Then partes.Add(Grupo(resto, False))
        If partes.Count = 0 Then partes.Add("CERO")
        Return String.Join(" ", partes) & " CON " & centavos.ToString("00") & "/100"
    End Function

    ' ── Files and stored passwords ────────────────────────────────────────────────

    ''' <summary>Full path of the 480 export workbook for a form type (6A, 6B, 6C, 6SP) on the user's desktop.</summary>
    Public Function GetExport480FileName(formType As String) As String
        Dim compania As String = If(FilesDef.UC Is Nothing, "", Texto(FilesDef.UC(0)))
        Dim nombre As String = "F480" & formType & "-" & compania & "-" & Right(If(Variables.AnoInUse, ""), 2) & ".xlsx"
        For Each ch In IO.Path.GetInvalidFileNameChars()
            nombre = nombre.Replace(ch, "_"c)
        Next
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), nombre)
    End Function

    Private Const ClaveCsna As String = "GarnoLix"

    ''' <summary>
    ''' Encodes the company password for sysdat.sCsna: each character is mixed with a key
    ''' character and written as four hex digits. ConvAlfToPalabra reverses it.
    ''' </summary>
    Public Function ConvPalabraToAlf(palabra As String) As String
        Dim sb As New Text.StringBuilder()
        Dim s As String = If(palabra, "")
        For k As Integer = 0 To s.Length - 1
            Dim code As Integer = AscW(s(k)) Xor (AscW(ClaveCsna(k Mod ClaveCsna.Length)) + k * 7) And &HFFFF
            sb.Append(code.ToString("X4"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Decodes what ConvPalabraToAlf stored; text that is not in that form comes back unchanged.</summary>
    Public Function ConvAlfToPalabra(alf As String) As String
        Dim s As String = If(alf, "")
        If s.Length Mod 4 <> 0 OrElse Not Text.RegularExpressions.Regex.IsMatch(s, "^[0-9A-F]*$") Then Return s
        Dim sb As New Text.StringBuilder()
        For k As Integer = 0 To s.Length \ 4 - 1
            Dim code As Integer = Convert.ToInt32(s.Substring(k * 4, 4), 16) Xor (AscW(ClaveCsna(k Mod ClaveCsna.Length)) + k * 7) And &HFFFF
            sb.Append(ChrW(code))
        Next
        Return sb.ToString()
    End Function

End Module
