Imports System.ComponentModel
Imports MySqlConnector
Imports System.Text.RegularExpressions

''' <summary>
''' Company setup screen. When a company is open (CompOn), ReadAndFill loads the single sysdat row,
''' and TDat then decides whether ub1 updates that row or creates a new company. Creating runs four
''' steps in order: build a database from the template, write sysdat, register it in
''' sp_admin.sp_companies, then record it as the last company. Many steps share values through
''' shared variables rather than return values: VerifyComplete sets answer and valz, and the check
''' routines pass text in c and read back answer or cuz.
''' </summary>
Public Class CrearEditarComp
    ''' <summary>
    ''' True once ReadAndFill finds at least one non-null column in sysdat. Shown uses it to set
    ''' ub1's caption, and that caption is what ub1_Click tests to choose update or create.
    ''' </summary>
    Dim TDat As Boolean = False
    Dim PrevCompany As String = ""
    Dim PrevCompOn As Boolean = False
    'Este formulario se utiliza para crear nuevas compañías y también para editar datos de la compañia existente
    Public Sub New()
        InitializeComponent()
        ' ReSize1 starts disabled in the designer with a 995x622 base size; the host is set here
        ' and resizing is switched on only in HandleCreated, once the window handle exists.
        ReSize1.HostContainer = Me
    End Sub
    Private Sub CrearEditarComp_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub
    Private Sub CrearEditarComp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' CompOn is set by whoever opened this form; without an open company every field stays
        ' empty and the form runs in create mode.
        If CompOn Then
            ReadAndFill()
        End If
        FlagStart = False
        ' The caption "Actualizar Datos" must match the text ub1_Click compares against exactly;
        ' changing one without the other sends updates down the create path.
        If TDat Then
            ub1.Text = "Actualizar Datos"
        Else
            ub2.Visible = False
        End If
        ' The designer builds ub5 hidden, so the copy-database button appears only after the form
        ' is shown.
        ub5.Visible = True
    End Sub
    Private Sub CrearEditarComp_Load(sender As Object, e As EventArgs) Handles Me.Load
        UseForm = "CrearComp"
        ' While FlagStart is set, every TextChanged filter below returns at once, so the values
        ' ReadAndFill loads in Shown are not trimmed by them.
        FlagStart = True
        Me.WindowState = FormWindowState.Maximized
        PrevCompany = CompanyInUse
        PrevCompOn = CompOn
    End Sub
    Private Sub ReadAndFill()
        ' Reset first so a failed or empty read leaves the form in create mode.
        TDat = False
        Dim MariaSecConn As String = GetMariaConString()
        Try
            Using ConnMaria1 As New MySqlConnection(MariaSecConn)
                ConnMaria1.Open()
                Dim strSqlMaria1 As String = "SELECT * FROM sysdat LIMIT 1"
                Using cmdMaria1 As New MySqlCommand(strSqlMaria1, ConnMaria1)
                    Using dr As MySqlDataReader = cmdMaria1.ExecuteReader()
                        ' Only the first row is read; sysdat is treated as holding one record per
                        ' company database.
                        If dr.Read() Then
                            If Not dr.IsDBNull(dr.GetOrdinal("sNomPat")) Then
                                tbNomCom.Text = dr("sNomPat").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sDir1p")) Then
                                tbDirP1.Text = dr("sDir1p").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sDir2p")) Then
                                tbDirP2.Text = dr("sDir2p").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sCiudp")) Then
                                tbMunP.Text = dr("sCiudp").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sPaisp")) Then
                                tbPaisP.Text = dr("sPaisp").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sZipp")) Then
                                mZipP.Text = dr("sZipp").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sNPat")) Then
                                mNumPat.Text = dr("sNPat").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sDir1f")) Then
                                tbDirF1.Text = dr("sDir1f").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sDir2f")) Then
                                tbDirF2.Text = dr("sDir2f").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sCiudf")) Then
                                tbMunF.Text = dr("sCiudf").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sPaisf")) Then
                                tbPaisF.Text = dr("sPaisf").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sZipf")) Then
                                mZipF.Text = dr("sZipf").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sEmail")) Then
                                tbEmail.Text = dr("sEmail").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sTelVoz")) Then
                                mTelVoz.Text = dr("sTelVoz").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sTelFax")) Then
                                mTelFax.Text = dr("sTelFax").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sExtVox")) Then
                                tbExtVoz.Text = dr("sExtVox").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sPerCont")) Then
                                tbPerCont.Text = dr("sPerCont").ToString()
                                TDat = True
                            End If
                            If Not dr.IsDBNull(dr.GetOrdinal("sPerPos")) Then
                                tbPosPer.Text = dr("sPerPos").ToString()
                                TDat = True
                            End If
                            ' sTipoEnt holds the digit VerifyComplete stores in valz; "3" checks
                            ' rb3 and clears the others, and any other value leaves all five
                            ' unchecked.
                            If Not dr.IsDBNull(dr.GetOrdinal("sTipoEnt")) Then
                                Dim lenv As String
                                lenv = dr("sTipoEnt").ToString()
                                rb1.Checked = lenv = "1"
                                rb2.Checked = lenv = "2"
                                rb3.Checked = lenv = "3"
                                rb4.Checked = lenv = "4"
                                rb5.Checked = lenv = "5"
                                TDat = True
                            End If
                        Else
                            ' Si no hay datos en la tabla
                            TDat = False
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Any connection or column error is swallowed and only switches the form to create
            ' mode; fields filled before the error keep their values.
            TDat = False
        End Try
    End Sub
    Private Sub ShowBarraAyuda(sender As Object, e As EventArgs) Handles tbNomCom.Enter, tbDirP1.Enter, tbDirP2.Enter, tbMunP.Enter,
        tbPaisP.Enter, mZipP.Enter, mNumPat.Enter, tbDirF1.Enter, tbDirF2.Enter, mZipF.Enter, tbMunF.Enter, tbPaisF.Enter, mTelFax.Enter, mTelVoz.Enter,
        tbPerCont.Enter, tbPosPer.Enter, tbEmail.Enter, tbExtVoz.Enter
        ' CurValue keeps the field's text on entry so CheckValSS can restore it; the control's Tag
        ' holds the help hint shown in the main window's status strip.
        CurValue = Me.ActiveControl.Text
        MdiMain.ToolStripComents.Text = Me.ActiveControl.Tag
    End Sub
    ''' <summary>
    ''' Blanks every input and entity-type choice without touching the database or the shared
    ''' company variables.
    ''' </summary>
    Public Sub ClearScreenCompany()
        'Limpieza general (antes de cambiar de compañía)
        tbNomCom.Text = ""
        tbDirP1.Text = ""
        tbDirP2.Text = ""
        tbMunP.Text = ""
        tbPaisP.Text = ""
        mZipP.Text = ""
        mNumPat.Text = ""
        mTelFax.Text = ""
        mTelVoz.Text = ""
        tbPerCont.Text = ""
        tbPosPer.Text = ""
        tbEmail.Text = ""
        tbExtVoz.Text = ""
        tbDirF1.Text = ""
        tbDirF2.Text = ""
        tbMunF.Text = ""
        tbPaisF.Text = ""
        mZipF.Text = ""
        For Each rb As RadioButton In {rb1, rb2, rb3, rb4, rb5}
            rb.Checked = False
        Next
    End Sub
    'Sub-rutinas que limitan la entrada de ciertos caracteres en los textos en textboxes y masketbox
    Private Sub SetChars(sender As Object, e As EventArgs) Handles tbDirP1.TextChanged, tbDirP2.TextChanged, tbDirF1.TextChanged, tbDirF2.TextChanged,
        tbPosPer.TextChanged, tbPerCont.TextChanged
        ' Allowed characters here are space, comma, hyphen, # and digits, plus upper-case letters,
        ' which CharacterCasing.Upper produces from typed lower case. Accented letters such as Ñ
        ' fail the check.
        If FlagStart Then Exit Sub
        Dim mylen As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        ' Verifica cada punto
        For x = 1 To mylen
            c = Mid(sender.Text, x, 1)
            Select Case Asc(c)
                Case 32                         ' Spaces
                Case 44 To 45                   ' ,-
                Case 35                         ' #
                Case 48 To 57                   ' Numbers
                Case 65 To 90                   ' A-Z
                Case Else
                    b = sender.text
                    ' On the first bad character that character is removed and the caret put
                    ' where it was. Example: "CALLE 5" plus "." becomes "CALLE 5". Setting Text
                    ' raises TextChanged again, so the shorter text is rescanned.
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    Exit For
            End Select
        Next
    End Sub
    Private Sub SetChars2(sender As Object, e As EventArgs) Handles tbNomCom.TextChanged
        If FlagStart Then Exit Sub
        Dim mylen As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        ' Verifica cada punto
        For x = 1 To mylen
            c = Mid(sender.Text, x, 1)
            Select Case Asc(c)
                Case 32                         ' Spaces
                ' Codes 44 to 57 also admit period and slash for the company name, e.g. "ACME
                ' CORP." passes while "A&B" loses the "&".
                Case 44 To 57                   ' ,-./ 0-9
                Case 65 To 90                   ' A-Z
                Case Else
                    b = sender.text
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    Exit For
            End Select
        Next
    End Sub
    Private Sub SetChars3(sender As Object, e As EventArgs) Handles tbMunP.TextChanged, tbMunF.TextChanged
        If FlagStart Then Exit Sub
        Dim mylen As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        ' Verifica cada punto
        For x = 1 To mylen
            c = Mid(sender.Text, x, 1)
            Select Case Asc(c)
                Case 32                         ' Spaces
                ' City names may hold only letters and spaces, matching the autocomplete list,
                ' e.g. "SAN JUAN".
                Case 65 To 90                   ' A-Z
                Case Else
                    b = sender.text
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    sender.SelectionLength = 0
                    Exit For
            End Select
        Next
    End Sub
    Private Sub SetChars4(sender As Object, e As EventArgs) Handles tbPaisP.TextChanged, tbPaisF.TextChanged
        If FlagStart Then Exit Sub
        Dim mylen As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        ' Verifica cada punto
        x = 1
        While x <= mylen
            c = Mid(sender.Text, x, 1)
            Select Case Asc(c)
                ' Country codes accept letters only; MaxLength 2 limits them to two.
                Case 65 To 90                   ' A-Z
                Case Else
                    b = sender.text
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    sender.SelectionLength = 0
                    Exit While
            End Select
            x += 1
        End While
    End Sub
    Private Sub SetNumbers(sender As Object, e As EventArgs) Handles mZipP.TextChanged, mZipF.TextChanged, mTelFax.TextChanged, mTelVoz.TextChanged, tbExtVoz.TextChanged
        If FlagStart Then Exit Sub
        Dim mylen As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        ' The filter runs only when the caret is at the end of the text; edits in the middle are
        ' left as typed.
        If mylen <> sender.SelectionStart Then Exit Sub
        ' Verifica cada punto
        x = 1
        While x <= mylen
            c = Mid(sender.Text, x, 1)
            If sender.name = "tbPorc" Then
                If Asc(c) = 46 Then Exit Sub
            End If
            ' Any character outside 0-9 is removed; for the masked boxes Text excludes prompts
            ' and literals, so only the digits are scanned.
            If Asc(c) < 48 Or Asc(c) > 57 Then
                b = sender.text
                Dim pos As Integer = CInt(x) - 1
                sender.text = b.Remove(pos, 1)
                sender.SelectionStart = pos
                sender.SelectionLength = 0
                Exit Sub
            End If
            x += 1
        End While
    End Sub
    Private Sub CheckSegSoc(sender As Object, e As KeyEventArgs) Handles mNumPat.KeyUp
        ' The numeric-pad plus key clears the field.
        If e.KeyCode = Keys.Add Then
            sender.text = ""
        Else
            c = sender.text
            ' With literals excluded, the ##-####### mask yields 9 digits when full; below that
            ' the check is skipped and focus stays.
            If c.Length < 9 Then
                sender.Focus()
            Else
                ' VerifySSPatronal reads the text from c and sets cuz; a result of 5 clears the
                ' field.
                VerifySSPatronal()
                If cuz = 5 Then
                    sender.text = ""
                End If
            End If
        End If
    End Sub
    Private Sub CheckValSS(sender As Object, e As EventArgs) Handles mNumPat.Validated
        c = sender.text()
        ' 200 keeps the value. 0 restores the text the field had on entry and returns focus. Any
        ' other result leaves the field as is.
        Dim answ As Byte = CheckEmployerSocSec(c)
        If answ = 200 Then
            Exit Sub
        ElseIf answ = 0 Then
            sender.Text = CurValue
            sender.Focus()
        End If
    End Sub
    Private Sub CheckZip(sender As Object, e As CancelEventArgs) Handles mZipP.Validating, mZipF.Validating
        c = sender.text
        ' An empty zip is accepted here, since VerifyComplete enforces it for the postal address.
        ' Only 5 or 9 digits survive: "00927" stays, "009271" is cleared and refocused.
        If c.Length = 0 Then
            Exit Sub
        ElseIf c.Length < 5 Then
            sender.text = ""
            sender.Focus()
        ElseIf c.Length > 5 And c.Length < 9 Then
            sender.text = ""
            sender.Focus()
        End If
    End Sub
    Private Sub CheckTel(sender As Object, e As KeyEventArgs) Handles mTelVoz.KeyUp
        If e.KeyCode = Keys.Add Then
            sender.text = ""
        Else
            c = sender.text
            ' VerNumTelefono checks the digits passed in c on every key release and sets answer;
            ' 255 clears the field.
            VerNumTelefono()
            If answer = 255 Then
                sender.text = ""
                mTelVoz.Focus()
            End If
        End If
    End Sub
    Private Sub CheckFax(sender As Object, e As KeyEventArgs) Handles mTelFax.KeyUp
        If e.KeyCode = Keys.Add Then
            sender.text = ""
        Else
            c = sender.text
            VerNumTelefono()
            If answer = 255 Then
                sender.text = ""
                mTelFax.Focus()
            End If
        End If
    End Sub
    Private Sub CheckTelComplete(sender As Object, e As CancelEventArgs) Handles mTelVoz.Validating, mTelFax.Validating
        c = sender.text()
        If c.Length = 0 Then
            Exit Sub
        ElseIf c.Length < 10 Then
            sender.text = ""
            sender.Focus()
        End If
    End Sub
    Private Sub CheckPaisTwoLetters(sender As Object, e As CancelEventArgs) Handles tbExtVoz.Validating, tbPaisP.Validating, tbPaisF.Validating
        c = sender.text()
        If c.Length = 0 Then
            Exit Sub
        ElseIf c.Length < 2 Then
            sender.text = ""
            sender.Focus()
        End If
    End Sub
    Private Sub ValidateEmail(sender As Object, e As CancelEventArgs) Handles tbEmail.Validating
        If tbEmail.Text <> "" Then
            ' An invalid address only shows the WrongEmail message; the event is not cancelled, so
            ' the text stays and is saved as typed.
            If Not EmailAddressCheck(tbEmail.Text) Then
                MsgId = "WrongEmail"
                ErrMsgDialog.ShowDialog()
            End If
        End If
    End Sub
    Private Sub VerifyComplete()
        ' 22 means incomplete; callers test it after this returns. Fields are checked in screen
        ' order, so only the first missing one gets focus.
        answer = 22
        If tbNomCom.Text = "" Then
            MsgCampoReq()
            tbNomCom.Focus()
        ElseIf tbDirP1.Text = "" Then
            MsgCampoReq()
            tbDirP1.Focus()
        ElseIf tbMunP.Text = "" Then
            MsgCampoReq()
            tbMunP.Focus()
        ElseIf tbPaisP.Text = "" Then
            MsgCampoReq()
            tbPaisP.Focus()
        ElseIf mZipP.Text = "" Then
            MsgCampoReq()
            mZipP.Focus()
        ElseIf mNumPat.Text = "" Then
            MsgCampoReq()
            mNumPat.Focus()
        ElseIf {rb1, rb2, rb3, rb4, rb5}.FirstOrDefault(Function(r) r.Checked) Is Nothing Then
            MsgCampoReq()
        Else
            ' valz becomes the 1-based position of the checked button, e.g. rb4 gives 4.
            ' InsertSysDatMMDB saves it as sTipoEnt, so this must run before any save.
            valz = Array.IndexOf({rb1, rb2, rb3, rb4, rb5}, {rb1, rb2, rb3, rb4, rb5}.FirstOrDefault(Function(r) r.Checked)) + 1
            answer = 0
        End If
    End Sub
    Private Sub MsgCampoReq()
        MsgId = "CamposReqIncom"
        ErrMsgDialog.ShowDialog()
        ' Re-set because ErrMsgDialog may run code that uses the same answer variable.
        answer = 22
    End Sub
    Private Function CreateCompanyFromDratavioDefaultTables() As Boolean
        ' The database name is the company name lower-cased, with each run of characters outside
        ' a-z and 0-9 turned into one underscore and underscores trimmed from the ends. Example:
        ' "ACME, INC." gives "acme_inc". Accented letters also become underscores. CompanyInUse is
        ' set before any step succeeds.
        CompanyInUse = Regex.Replace(tbNomCom.Text.Trim().ToLower(),
                                     "[^a-z0-9]+", "_").Trim("_"c)

        Dim tenantCs = GetMariaConStringForNew()

        Try
            Using conn As New MySqlConnection(tenantCs)
                conn.Open()
                ' 1) Crear BD nueva (en el servidor del tenant)
                Using cmd As New MySqlCommand(
                    $"CREATE DATABASE IF NOT EXISTS `{CompanyInUse}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;", conn)
                    cmd.ExecuteNonQuery()
                End Using

                ' 2) Detectar tablas en la plantilla
                Dim lista As New List(Of String)()
                Using cmd As New MySqlCommand(
                    "SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA=@schema ORDER BY TABLE_NAME;",
                    conn)
                    cmd.Parameters.AddWithValue("@schema", "dratavio_default_tables_sppr")
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            lista.Add(dr.GetString(0))
                        End While
                    End Using
                End Using

                If lista.Count = 0 Then
                    MessageBox.Show($"La base plantilla '{"dratavio_default_tables_sppr"}' no tiene tablas.", "Error",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                ' 3) Crear estructura VACÍA en la DB nueva
                For Each tbl In lista
                    Dim tlc = tbl.ToLower()
                    Using cmd As New MySqlCommand(
                    $"CREATE TABLE `{CompanyInUse}`.`{tlc}` LIKE `{"dratavio_default_tables_sppr"}`.`{tbl}`;", conn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            ' Tables created before a failure are not removed.
            Return True
        Catch ex As Exception
            MessageBox.Show("Error creando compañía:" & vbCrLf & ex.Message, "Error",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Function InsertSysDatMMDB() As Boolean
        Try
            Using connMaria As New MySqlConnection(GetMariaConString())
                connMaria.Open()

                ' The UPDATE has no WHERE and LIMIT 1, so it rewrites whichever single row it
                ' reaches first.
                Dim sqlExists As String = "UPDATE sysdat SET sNomPat=@sNomPat, sDir1p=@sDir1p, sDir2p=@sDir2p, sCiudp=@sCiudp, sPaisp=@sPaisp, sZipp=@sZipp, sDir1F=@sDir1F, sDir2F=@sDir2F, sCiudf=@sCiudf, sPaisf=@sPaisf, sZipf=@sZipf, sNPat=@sNPat, sEmail=@sEmail, sTelVoz=@sTelVoz, sTelFax=@sTelFax, sPerCont=@sPerCont, sPerPos=@sPerPos, sExtVox=@sExtVox, sPrgVersion=@sPrgVersion, sTipoEnt=@sTipoEnt LIMIT 1;"

                Dim sqlInsert As String = "INSERT INTO sysdat (sNomPat, sDir1p, sDir2p, sCiudp, sPaisp, sZipp, sDir1F, sDir2F, sCiudf, sPaisf, sZipf, sNPat, sEmail, sTelVoz, sTelFax, sPerCont, sPerPos, sExtVox, sPrgVersion, sTipoEnt) VALUES (@sNomPat, @sDir1p, @sDir2p, @sCiudp, @sPaisp, @sZipp, @sDir1F, @sDir2F, @sCiudf, @sPaisf, @sZipf, @sNPat, @sEmail, @sTelVoz, @sTelFax, @sPerCont, @sPerPos, @sExtVox, @sPrgVersion, @sTipoEnt);"

                Using cmdChk As New MySqlCommand(sqlExists, connMaria)
                    cmdChk.Parameters.AddWithValue("@sNomPat", tbNomCom.Text.Trim())
                    cmdChk.Parameters.AddWithValue("@sDir1p", tbDirP1.Text.Trim())
                    cmdChk.Parameters.AddWithValue("@sCiudp", tbMunP.Text.Trim())
                    cmdChk.Parameters.AddWithValue("@sPaisp", tbPaisP.Text.Trim())
                    cmdChk.Parameters.AddWithValue("@sZipp", mZipP.Text.Trim())
                    cmdChk.Parameters.AddWithValue("@sNPat", mNumPat.Text.Trim())

                    ' Dirección postal 2
                    cmdChk.Parameters.AddWithValue("@sDir2p", If(String.IsNullOrWhiteSpace(tbDirP2.Text), "", tbDirP2.Text.Trim()))

                    ' Dirección fisica
                    cmdChk.Parameters.AddWithValue("@sDir1F", If(String.IsNullOrWhiteSpace(tbDirF1.Text), "", tbDirF1.Text.Trim()))
                    cmdChk.Parameters.AddWithValue("@sDir2F", If(String.IsNullOrWhiteSpace(tbDirF2.Text), "", tbDirF2.Text.Trim()))
                    cmdChk.Parameters.AddWithValue("@sCiudf", If(String.IsNullOrWhiteSpace(tbMunF.Text), "", tbMunF.Text.Trim()))
                    cmdChk.Parameters.AddWithValue("@sPaisf", If(String.IsNullOrWhiteSpace(tbPaisF.Text), "", tbPaisF.Text.Trim()))
                    cmdChk.Parameters.AddWithValue("@sZipf", If(String.IsNullOrWhiteSpace(mZipF.Text), "", mZipF.Text.Trim()))

                    ' Email
                    cmdChk.Parameters.AddWithValue("@sEmail", If(String.IsNullOrWhiteSpace(tbEmail.Text), "", tbEmail.Text.Trim()))

                    ' Teléfonos - Voz
                    Dim digitsVoz As String = mTelVoz.Text.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim()

                    ' If only mask punctuation remains after stripping, an empty string is stored;
                    ' otherwise the box's Text, which already excludes the mask literals.
                    cmdChk.Parameters.AddWithValue("@sTelVoz", If(digitsVoz = "", "", mTelVoz.Text.Trim()))

                    ' Teléfonos - Fax
                    Dim digitsFax As String = mTelFax.Text.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim()

                    cmdChk.Parameters.AddWithValue("@sTelFax", If(digitsFax = "", "", mTelFax.Text.Trim()))

                    ' Persona de contacto - nombre y posición
                    cmdChk.Parameters.AddWithValue("@sPerCont", If(String.IsNullOrWhiteSpace(tbPerCont.Text), "", tbPerCont.Text.Trim()))
                    cmdChk.Parameters.AddWithValue("@sPerPos", If(String.IsNullOrWhiteSpace(tbPosPer.Text), "", tbPosPer.Text.Trim()))

                    ' Extensión (si viene vacío, 0)
                    cmdChk.Parameters.AddWithValue("@sExtVox", If(String.IsNullOrWhiteSpace(tbExtVoz.Text), 0, Val(tbExtVoz.Text)))

                    ' Versión y Entidad
                    cmdChk.Parameters.AddWithValue("@sPrgVersion", AnoInUse)
                    cmdChk.Parameters.AddWithValue("@sTipoEnt", valz)

                    Dim rowsAffected As Integer = cmdChk.ExecuteNonQuery()

                    ' When the UPDATE reports no rows, as with an empty sysdat, the same command
                    ' and parameters are rerun as the INSERT.
                    If rowsAffected = 0 Then
                        cmdChk.CommandText = sqlInsert
                        rowsAffected = cmdChk.ExecuteNonQuery()
                    End If

                    If rowsAffected = 0 Then
                        MessageBox.Show("No se pudo insertar/actualizar ningún registro en sysdat.",
                        "SysDat", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End Using
            End Using

            Return True

        Catch ex As Exception
            MessageBox.Show("Error insertando/actualizando registro en sysdat:" & vbCrLf & ex.Message,
            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub ClearPreviaComp()
        Try
            Using connSec As New MySqlConnection(GetMariaConStringForNew())
                connSec.Open()
                ' Removes the last-company record for this tenant and user only; failures are
                ' shown in a message and not passed on.
                Dim sqlDel As String = "DELETE FROM sp_admin.sp_last_company WHERE tenant_key=@tenant AND username=@user;"
                Using cmdD As New MySqlCommand(sqlDel, connSec)
                    cmdD.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                    cmdD.Parameters.AddWithValue("@user", LoginScreen.UsuarioActual)
                    cmdD.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error limpiando última compañía:" & vbCrLf & ex.Message, "SP27")
        End Try
    End Sub

    Private Function CloneCompanyDatabase() As Boolean
        Dim sourceDb As String = CompanyInUse.Trim()
        Dim cloneDb As String = sourceDb & "_copy"
        ' Backticks are doubled so names can sit inside backtick-quoted identifiers. Example:
        ' "acme_inc" is copied to "acme_inc_copy".
        Dim sourceId As String = sourceDb.Replace("`", "``")
        Dim cloneId As String = cloneDb.Replace("`", "``")

        Try
            Using conn As New MySqlConnection(GetMariaConStringForNew())
                conn.Open()

                ' 1) ¿Ya existe la DB destino?
                Dim checkDb As String =
                "SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME=@db;"
                Using cmdCheck As New MySqlCommand(checkDb, conn)
                    cmdCheck.Parameters.AddWithValue("@db", cloneDb)
                    Dim exists As Integer = Convert.ToInt32(cmdCheck.ExecuteScalar())
                    If exists > 0 Then
                        Dim resp = MessageBox.Show($"La base '{cloneDb}' ya existe. ¿Desea reemplazarla?",
                                               "Duplicar Compañía", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        ' Answering No ends the copy with no change; Yes drops the existing copy
                        ' and all its data before rebuilding.
                        If resp <> DialogResult.Yes Then Return False
                        ' Eliminar la DB previa para empezar de cero
                        Using cmdDrop As New MySqlCommand("DROP DATABASE `" & cloneId & "`;", conn)
                            cmdDrop.ExecuteNonQuery()
                        End Using
                    End If
                End Using

                ' 2) Crear DB destino
                Using cmdCreate As New MySqlCommand($"CREATE DATABASE `{cloneId}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;", conn)
                    cmdCreate.ExecuteNonQuery()
                End Using

                ' 3) Obtener todas las tablas de la DB origen
                Dim tables As New List(Of String)
                Using cmdTables As New MySqlCommand("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA=@src;", conn)
                    cmdTables.Parameters.AddWithValue("@src", sourceDb)
                    Using dr As MySqlDataReader = cmdTables.ExecuteReader()
                        While dr.Read()
                            tables.Add(dr("TABLE_NAME").ToString())
                        End While
                    End Using
                End Using

                ' 4) Para cada tabla: crear estructura + copiar datos
                For Each tbl In tables
                    Dim tblId As String = tbl.Replace("`", "``")
                    Dim createSQL As String = $"CREATE TABLE `{cloneId}`.`{tblId}` LIKE `{sourceId}`.`{tblId}`;"
                    ' Rows are copied with SELECT *, which relies on the new table's columns
                    ' matching the source in order; CREATE TABLE LIKE just above gives that.
                    Dim copySQL As String = $"INSERT INTO `{cloneId}`.`{tblId}` SELECT * FROM `{sourceId}`.`{tblId}`;"

                    Using cmdCreateTbl As New MySqlCommand(createSQL, conn)
                        cmdCreateTbl.ExecuteNonQuery()
                    End Using

                    Using cmdCopy As New MySqlCommand(copySQL, conn)
                        cmdCopy.ExecuteNonQuery()
                    End Using
                Next

                MessageBox.Show($"Copia completada correctamente como '{cloneDb}'.", "Éxito",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The copy is not registered in sp_companies here, and a failure partway leaves a
                ' partial copy that the next run offers to replace.
                Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Error duplicando la base de datos:" & vbCrLf & ex.Message, "Error",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Private Function RegisterCompanyInDratavioCompanies() As Boolean
        Try
            Using connSec As New MySqlConnection(GetMariaConStringForNew())
                connSec.Open()
                Dim sql As String =
                "INSERT INTO sp_admin.sp_companies (tenant_key, db_name, display_name, active) VALUES (@tenant, @db, @name, 1);"
                Using cmd As New MySqlCommand(sql, connSec)
                    cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                    cmd.Parameters.AddWithValue("@db", CompanyInUse)
                    cmd.Parameters.AddWithValue("@name", tbNomCom.Text.Trim())
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show("Error registrando compañía:" & vbCrLf & ex.Message,
                        "SP27", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click
        VerifyComplete()
        ' answer is reset so a leftover 22 does not affect the next check that reads it.
        If answer = 22 Then
            answer = 0
            Exit Sub
        End If
        If ub1.Text = "Actualizar Datos" Then
            If Not InsertSysDatMMDB() Then Exit Sub
            MsgId = "NuevosDatosSalv"
            ErrMsgDialog.ShowDialog()
        Else
            ' CREAR COMPAÑÍA NUEVA
            Dim prevComp As String = CompanyInUse
            If Not CreateCompanyFromDratavioDefaultTables() Then
                CompanyInUse = prevComp
                Exit Sub
            End If
            ' Each step runs only if the one before it succeeded. Earlier steps are not undone, so
            ' a failed registration leaves the new database and its sysdat row in place.
            If Not InsertSysDatMMDB() Then Exit Sub
            If Not RegisterCompanyInDratavioCompanies() Then Exit Sub

            UpdatePreviaComp(CompanyInUse)
            ' The caption switches to update mode, so later clicks save changes to this company.
            CompOn = True
            TDat = True
            ub1.Text = "Actualizar Datos"

            MsgId = "CompCreadaExito"
            ErrMsgDialog.ShowDialog()
        End If
    End Sub
    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        ' Returns everything to a blank create state: the last-company record, lists, fields,
        ' shared company variables and the main window title, with ub1's caption set back to
        ' create.
        ClearPreviaComp()
        ClearLists()
        ClearScreenCompany()
        CompanyInUse = ""
        FileToOpen = ""
        CompOn = False
        TDat = False
        UseSecurityDb = True
        MdiMain.Text = "No hay Compañía Abierta"
        ub1.Text = "Crear Compañía"
        tbNomCom.Focus()
    End Sub
    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        ' Copies the postal address into the physical-address fields, overwriting whatever they
        ' held.
        tbDirF1.Text = tbDirP1.Text
        tbDirF2.Text = tbDirP2.Text
        tbMunF.Text = tbMunP.Text
        tbPaisF.Text = tbPaisP.Text
        mZipF.Text = mZipP.Text
    End Sub

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        Dim ConvUtility As New ConvertUtility()
        ConvUtility.ShowDialog()
        ' FlagM = 1 after the conversion dialog closes switches to the main forms; the MDI parent
        ' is read before Close so SetUpOpeningForms can still be called.
        If FlagM = 1 Then
            Dim mymdi As MdiMain = Me.MdiParent
            Me.Close()
            mymdi.SetUpOpeningForms()
        Else
            ClearScreenCompany()
        End If
    End Sub
    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        If String.IsNullOrWhiteSpace(CompanyInUse) Then
            MsgId = "AbrirOCrearCom"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Call CloneCompanyDatabase()
    End Sub
    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click
        ' The main screen needs an open company; without one a message is shown and this form
        ' stays.
        If Not CompOn Then
            MsgId = "AbrirOCrearCom"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Dim mymdi As MdiMain = Me.MdiParent
        Me.Close()
        mymdi.SetUpOpeningForms()
    End Sub
    Private Sub ub7_Click(sender As Object, e As EventArgs) Handles ub7.Click
        ' With no tenant signed in, the click does nothing; the migration dialog is modal to this
        ' form and disposed when it closes.
        If String.IsNullOrWhiteSpace(LoginScreen.TenantActual) Then Exit Sub
        Using dlg As New MigrarCompanias()
            dlg.ShowDialog(Me)
        End Using
    End Sub
End Class
