Imports System.ComponentModel
Imports MySqlConnector

''' <summary>
''' Builds fixed-width ACH text files from the pagos and contratados tables. There are two kinds: a
''' payment batch, TraPagD.nmi, for one payroll date, and a pre-note file, PreNotes.nmi, whose
''' amounts are all zeros. Both are written with VB file-number I/O into a folder per UC(0) and per
''' year. On each activation the form reads the latest payroll date and the bank name, routing
''' number and client ID from sysdat into vlr. Each button first creates the output file, then runs
''' the matching Procesar routine, which writes header lines, one line per employee, control lines
''' and filler, and marks each employee's cPDOkPreNote as 2. The open file number Fi, FlagM and the
''' Variables.answer codes (255 cancel, 0 go, 119 waiting, 112 resume) carry state between these
''' calls, and Variables.FlagStart mutes the input handlers while the form loads.
''' </summary>
Public Class PagoDirecto


    ''' <summary>
    ''' vlr(0..2) hold bank name, routing number and client ID, filled by getBancoInfo or SaveDatos
    ''' and read by both file builders; CodigoActual is the employee code UpdateContratadosRecord
    ''' marks; bba is the scratch character code used by the input filters.
    ''' </summary>
    Private bba As Integer, FChange2 As Boolean, vlr(3) As String, CodigoActual As String
    ''' <summary>
    ''' FecEfectividad and FecCreacion hold six-digit YYMMDD dates, Hor the time field, pv the
    ''' output line being assembled, and dc the UC(0) text cut or padded to 23 characters.
    ''' </summary>
    Private FecEfectividad As String, FecCreacion As String, Hor As String, dc As String, pv As String
    ''' <summary>
    ''' FDer is the output folder shown in the final message; Sse, Ned and STDig are the padded SS,
    ''' amount and hash fields; DNeto accumulates the net pay total as a string.
    ''' </summary>
    Private FDer As String, Sse As String, Ned As String, TotCter1 As String, STDig As String, DNeto As String
    ''' <summary>
    ''' Counter counts entry lines and is then raised to the total line count; CountS is the
    ''' seven-digit sequence of the last entry; STDi is the running hash sum.
    ''' </summary>
    Private DNetoT As String, cNumPatronal As String, TotCter As String, Counter As Integer, CountS As String, STDi As Integer
    ''' <summary>
    ''' FlagM is 1 when the batch uses the latest payroll (ub1) and 2 when it uses a date picked in
    ''' ListBox1 (ub8); Fi is the VB file number kept open from the Create routine until FileClose;
    ''' Pag is the printed page number.
    ''' </summary>
    Private Modo As Byte, Pag As Integer, CounterT As Integer, CounterT2 As Integer, Fi As Integer, FlagM As Byte
    Private Sub _HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' ReSize1 is created disabled in the designer and is switched on only once the window
        ' handle exists.
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every activation, not just the first, so the latest payroll date and bank data are
    ''' re-read whenever the form regains focus. Clearing FlagStart here arms the TextChanged,
    ''' Validating and checkbox handlers.
    ''' </summary>
    Private Sub _Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Variables.UseForm = "PagoDirecto"
        FilesDef.Compdata.cUFormaUsada = Variables.UseForm
        ' Persists Compdata with this form recorded as the one in use before any database read
        ' happens.
        FilesDef.CompdataXmlSaveNormal()
        ReadFechaLastPagos()
        getBancoInfo()
        ' Empties the message panel so no status text from an earlier run remains.
        Label26.Text = ""
        Variables.FlagStart = False
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub _Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        ' FlagStart is raised before ck1/ck2 are set below, so their Click handlers return at once
        ' and do not save Compdata again.
        Variables.FlagStart = True
        Me.KeyPreview = True
        ' The panels sit off to the right in the designer; these positions place them over the
        ' main area for when they are made visible.
        Panel2.Location = New Point(203, 73)
        Panel3.Location = New Point(3, 61)
        Panel4.Location = New Point(5, 63)
        Panel5.Location = New Point(160, 50)
        ' A pQBco of 0 means no bank was ever chosen. Defaulting it to 1 and saving it makes
        ' exactly one bank box start checked.
        If FilesDef.Compdata.pQBco = 0 Then
            FilesDef.Compdata.pQBco = 1
            FilesDef.CompdataXmlSaveNormal()
        End If
        If FilesDef.Compdata.pQBco = 1 Then
            ck1.Checked = True
        End If
        If FilesDef.Compdata.pQBco = 2 Then
            ck2.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Finds the newest payroll date and puts it in three places: Label9, Label10 and mFechaReg.
    ''' Label10 is the date both Procesar routines query by, and mFechaReg is the default effective
    ''' date. The labels are blanked first and any error is swallowed, so an empty table or a failed
    ''' query leaves them blank.
    ''' </summary>
    Private Sub ReadFechaLastPagos()
        Label9.Text = ""
        Label10.Text = ""
        Try
            Database.sql = "SELECT MAX(pFechaSer) AS FechaMayor FROM pagos"
            Using connection As New MySqlConnection(Database.GetMariaConString)
                connection.Open()
                Using command2 As New MySqlCommand(Database.sql, connection)
                    Using reader As MySqlDataReader = command2.ExecuteReader()
                        If reader.Read() Then
                            ' MAX over an empty table still returns one row, holding NULL, so this
                            ' check is what detects no payroll.
                            If Not reader.IsDBNull(reader.GetOrdinal("FechaMayor")) Then
                                Dim d2 As String = reader("FechaMayor").ToString
                                Variables.FechaEnUso = DratavioFunctions.FechaInvertRE(d2)
                                ' Characters 7 to 10 are taken as the year, which holds for
                                ' mm/dd/yyyy text such as 03/15/2024, giving 2024.
                                Variables.AnoInUse = Mid(Variables.FechaEnUso, 7, 4)
                                Label9.Text = Variables.FechaEnUso
                                Label10.Text = Variables.FechaEnUso
                                ' Because the mask uses ExcludePromptAndLiterals, reading
                                ' mFechaReg.Text back yields digits only, e.g. 03152024.
                                ' ProcesarBatch and ub1_Click rely on this when they slice it by
                                ' position.
                                mFechaReg.Text = Label9.Text
                            End If
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the first sysdat row into vlr. ReDim first empties every slot, so a missing row or a
    ''' null column leaves Nothing. Nothing equals "" in the vlr(0) checks of ub1_Click and
    ''' ub6_Click, which then open the bank panel. There is no error handling, so a connection
    ''' failure surfaces from _Activated.
    ''' </summary>
    Private Sub getBancoInfo()
        Variables.answer = 0
        ReDim vlr(3)
        Database.sql = "SELECT BcoNombre1, NumRuta1, IDCliente FROM sysdat LIMIT 1"
        Using connection As New MySqlConnection(Database.GetMariaConString)
            connection.Open()
            Using cmd As New MySqlCommand(Database.sql, connection)

                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    ' Assuming you expect only one row
                    If reader.Read Then
                        ' Values are trimmed so that the later fixed-width padding (23 characters
                        ' for the name, first 8 for the routing) starts from the real text.
                        If Not reader.IsDBNull(0) Then vlr(0) = Trim(reader.GetString(0))
                        If Not reader.IsDBNull(1) Then vlr(1) = Trim(reader.GetString(1))
                        If Not reader.IsDBNull(2) Then vlr(2) = Trim(reader.GetString(2))
                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Copies the three text boxes into vlr before writing, so later file runs use the new values
    ''' without re-reading sysdat. vlr is not restored if the update fails.
    ''' </summary>
    Private Sub SaveDatos()
        vlr(0) = tbNombre.Text
        vlr(1) = tbRuta.Text
        vlr(2) = tbID.Text
        ' The UPDATE has no WHERE clause, so every sysdat row receives these values; getBancoInfo
        ' reads back only the first row.
        Database.sql = "UPDATE sysdat SET BcoNombre1=@nombre, NumRuta1=@ruta, " &
            "IDCliente=@id"
        Using connection As New MySqlConnection(Database.GetMariaConString)
            connection.Open()
            Dim transaction As MySqlTransaction = connection.BeginTransaction()
            Dim command As MySqlCommand = connection.CreateCommand
            command.Transaction = transaction
            Try
                command.CommandText = Database.sql
                command.Parameters.AddWithValue("@nombre", vlr(0))
                command.Parameters.AddWithValue("@ruta", vlr(1))
                command.Parameters.AddWithValue("@id", vlr(2))
                command.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch
                End Try
                MsgBox(ex.Message)
            Finally
                ' Dispose the command and the transaction to free up resources
                command.Dispose()
                transaction.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Remembers the field's text on entry so the Validating handlers can put it back when a new
    ''' value is rejected.
    ''' </summary>
    Private Sub ShowBarraAyuda(sender As Object, e As EventArgs) Handles mFechaReg.Enter, mFechaPre.Enter, tbNombre.Enter, tbID.Enter, tbRuta.Enter, mFechaNYT.Enter
        Variables.CurValue = Me.ActiveControl.Text
    End Sub

    ''' <summary>
    ''' Filter for the bank name. It allows space, comma, hyphen, '#', digits and A-Z;
    ''' CharacterCasing.Upper has already upper-cased the letters. Any other character is dropped
    ''' and the caret put where it was, e.g. "BANCO." becomes "BANCO". Accented letters such as Ñ
    ''' fall outside 65-90 and are dropped the same way. Assigning sender.text raises TextChanged
    ''' again, so the shortened text is filtered once more.
    ''' </summary>
    Private Sub SetChar(sender As Object, e As EventArgs) Handles tbNombre.TextChanged
        If Variables.FlagStart Then Exit Sub
        Dim a As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For Variables.x = 1 To a
            Variables.c = Mid(sender.Text, Variables.x, 1)
            bba = Asc(Variables.c)
            If bba = 32 Then Continue For
            If bba >= 44 And bba <= 45 Then Continue For
            If bba = 35 Then Continue For
            If bba >= 48 And bba <= 57 Then Continue For
            If bba < 65 Or bba > 90 Then
                Variables.b = sender.text
                Dim pos As Integer = CInt(Variables.x) - 1
                sender.text = Variables.b.Remove(pos, 1)
                sender.SelectionStart = pos
                Exit For
            End If
        Next Variables.x
        FChange2 = True
    End Sub

    ''' <summary>
    ''' Digits-only filter shared by the routing and client ID boxes, both capped at 9 characters by
    ''' MaxLength. The first non-digit found is removed and stops the scan, e.g.
    ''' "02150x" becomes "02150".
    ''' </summary>
    Private Sub SetNumber(sender As Object, e As EventArgs) Handles tbID.TextChanged, tbRuta.TextChanged
        If Variables.FlagStart Then Exit Sub
        Dim a As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For Variables.x = 1 To a
            Variables.c = Mid(sender.Text, Variables.x, 1)
            bba = Asc(Variables.c)
            If bba < 48 Or bba > 57 Then
                Variables.b = sender.text
                Dim pos As Integer = CInt(Variables.x) - 1
                sender.text = Variables.b.Remove(pos, 1)
                sender.SelectionStart = pos
                Exit Sub
            End If
        Next Variables.x
        FChange2 = True
    End Sub

    ''' <summary>
    ''' Lists every distinct payroll date, newest first, in the form FechaInvertBackE produces.
    ''' ub8_Click and ProcesarBatch later slice the selected text by position. On a read error it
    ''' reports and returns with FlagStart unchanged; only success clears it.
    ''' </summary>
    Private Sub ShowFechas()

        ListBox1.Items.Clear()
        Database.sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC"
        ' Open connection
        Using connection As New MySqlConnection(Database.GetMariaConString)
            connection.Open()

            ' Crear command
            Using command As New MySqlCommand(Database.sql, connection)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    Try
                        While reader.Read() ' Lee de a una fila
                            Dim FechaServ2 As String = reader("pFechaSer").ToString
                            FechaServ2 = DratavioFunctions.FechaInvertBackE(FechaServ2)
                            ListBox1.Items.Add(FechaServ2)
                        End While
                    Catch ex As Exception
                        MsgBox(ex.Message & Chr(13) & "Most Pagos Show Fechas")
                        Exit Sub
                    End Try
                End Using  'Reader dispose

            End Using ' Command

        End Using ' Connection - Dispose connection

        Variables.FlagStart = False
    End Sub


    ''' <summary>
    ''' Opens PreNotes.nmi for writing in Udir\PagoDirecto\UC(0)\AnoInUse\, creating the folder if
    ''' needed. The caller must set AnoInUse first. answer starts at 255 and becomes 0 only on
    ''' reaching the end, which is how callers tell a cancel from success.
    ''' </summary>
    Private Sub CreatePagoDirectoFolderPN()
        Variables.answer = 255
        Dim FDerS As String
        Dim ff As String
        ff = "PreNotes.nmi"
        Variables.b = ff
        FDerS = Variables.Udir & "\PagoDirecto\" & FilesDef.UC(0) & "\" & Variables.AnoInUse & "\"
        ' FDer keeps just the folder path, for the completion message in Label26.
        FDer = FDerS
        If Not System.IO.Directory.Exists(FDerS) Then          'File path, Doesn't exist.
            System.IO.Directory.CreateDirectory(FDerS)      'Create
        End If
        FDerS = FDerS & Variables.b
        ' For an existing file the PagoDirExiste dialog decides: answer 0 cancels, and 1 deletes
        ' the file. If the delete fails, for example because the file is open elsewhere,
        ' ArchivoEnUso is shown and the run is cancelled. Any other answer falls through, and the
        ' Output mode below truncates the file.
        If System.IO.File.Exists(FDerS) = True Then
            Variables.MsgId = "PagoDirExiste"
            ErrMsgDialog.ShowDialog()
            If Variables.answer = 0 Then
                Variables.answer = 255
                FileClose(Fi)
                Exit Sub
            ElseIf Variables.answer = 1 Then
                Try
                    System.IO.File.Delete(FDerS)
                Catch
                    Variables.MsgId = "ArchivoEnUso"
                    ErrMsgDialog.ShowDialog()
                    Variables.answer = 255
                    Exit Sub
                End Try
            End If
        End If

410:
        Variables.answer = 0
        ' Closes whatever is still open under the previous Fi, such as a batch left open while
        ' Panel5 was shown, before taking a new number.
        FileClose(Fi)
        Fi = FreeFile()
        ' LockReadWrite keeps other processes out while the Procesar routine writes. The file
        ' stays open until a FileClose, at the end of processing or in ub13/ub14.
        FileOpen(Fi, FDerS, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

    End Sub
    ''' <summary>
    ''' Same steps and answer codes as CreatePagoDirectoFolderPN, but for the payment file
    ''' TraPagD.nmi used by ub1 and ub8.
    ''' </summary>
    Private Sub CreatePagoDirectoFolderBatch()
        Variables.answer = 255
        Dim FDerS As String
        Dim ff As String
        ff = "TraPagD.nmi"
        Variables.b = ff
        FDerS = Variables.Udir & "\PagoDirecto\" & FilesDef.UC(0) & "\" & Variables.AnoInUse & "\"
        FDer = FDerS
        If Not System.IO.Directory.Exists(FDerS) Then          'File path, Doesn't exist.
            System.IO.Directory.CreateDirectory(FDerS)      'Create
        End If
        FDerS = FDerS & Variables.b
        If System.IO.File.Exists(FDerS) = True Then
            Variables.MsgId = "PagoDirExiste"
            ErrMsgDialog.ShowDialog()
            If Variables.answer = 0 Then
                Variables.answer = 255
                FileClose(Fi)
                Exit Sub
            ElseIf Variables.answer = 1 Then
                Try
                    System.IO.File.Delete(FDerS)
                Catch
                    Variables.MsgId = "ArchivoEnUso"
                    ErrMsgDialog.ShowDialog()
                    Variables.answer = 255
                    Exit Sub
                End Try
            End If
        End If

410:
        Variables.answer = 0
        FileClose(Fi)
        Fi = FreeFile()
        FileOpen(Fi, FDerS, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

    End Sub
    ''' <summary>
    ''' Writes the payment batch and is entered in one of two ways. Called with answer 0, it
    ''' computes the effective date and lists employees whose cPDOKPreNote is not 2; if any exist it
    ''' shows Panel5, sets answer 119 and returns with Fi open and nothing written. Called again
    ''' from ub10 with answer 112, it skips the date and the check, reusing the FecEfectividad and
    ''' valor1 values still held in fields. It then writes lines beginning 1, 5, one 6 line per employee
    ''' with a routing number, 8 and 9, then rows of 9s.
    ''' </summary>
    Private Sub ProcesarBatch()
        If Variables.answer = 112 Then
            Variables.answer = 0
        Else
            ' FlagM 1 takes the effective date from the digits of mFechaReg.
            If FlagM = 1 Then Variables.c = mFechaReg.Text
            If FlagM = 2 Then
                ' FlagM 2 takes the date selected in ListBox1 with its "/" removed, so a selection
                ' must exist.
                Variables.c = ListBox1.Items(ListBox1.SelectedIndex)
                Variables.c = DratavioFunctions.ParseChar(Variables.c, "/")
            End If
            FecEfectividad = Variables.c
            ' Reorders MMddyyyy into YYMMDD, e.g. "03152024" gives "24" & "03" & "15" = "240315".
            FecEfectividad = Mid(FecEfectividad, 7, 2) & Mid(FecEfectividad, 1, 2) & Mid(FecEfectividad, 3, 2)

            FecCreacion = Format(Now, "MM/dd/yyyy")
            ' Same reordering for today: "03/15/2024" takes positions 9-10, 1-2 and 4-5, giving
            ' "240315".
            FecCreacion = Mid(FecCreacion, 9, 2) & Mid(FecCreacion, 1, 2) & Mid(FecCreacion, 4, 2)
            Label26.Text = "Procesando el Archivo TraPagD.NMI en estos momentos, Espere por Favor"
            ' Rows are always selected by Label10's date, converted by FechaInvertE into database
            ' form; FlagM changes only the effective date written in the headers.
            Variables.valor1 = Label10.Text
            Variables.valor1 = DratavioFunctions.FechaInvertE(Variables.valor1)
            Database.sql = "SELECT pagos.*, Contratados.* FROM pagos INNER JOIN contratados on pagos.Codigo = " & "contratados.Codigo WHERE pFechaSer=@fecha AND contratados.cPDRutaCuentaE<>'' Order by contratados.cContSort"

            Try
                Dim a As Long
                ListBox2.Items.Clear()
                Variables.c = ""
                Variables.b = 0
                Using connection As New MySqlConnection(Database.GetMariaConString)
                    connection.Open()
                    Using command As New MySqlCommand(Database.sql, connection)
                        command.Parameters.AddWithValue("@fecha", Variables.valor1)
                        Using reader As MySqlDataReader = command.ExecuteReader()
                            Do While reader.Read
                                Variables.f = reader.Item("Codigo")
                                ' An employee whose flag is anything but 2 has not been through a
                                ' pre-note run. The inner loop skips codes already listed, since
                                ' the join can return several pagos rows for one employee.
                                If IsDBNull(reader.Item("cPDOKPreNote")) OrElse reader.Item("cPDOKPreNote") <> 2 Then ' Ok
                                    a = ListBox2.Items.Count - 1
                                    For Variables.i = 0 To a
                                        If Variables.f = ListBox2.Items(Variables.i) Then GoTo EsciClientBatch
                                    Next Variables.i
                                    ListBox2.Items.Add(Variables.f)
EsciClientBatch:
                                End If
30:
                            Loop
                        End Using
                    End Using
                End Using

                If ListBox2.Items.Count > 0 Then
                    Label25.Text = "Contratados que no tienen Pre-Notes hechas, si la institución" & Chr(13) & "acepta este tipo de empleados, presione continuar abajo"
                    ' Continue (ub10) is made visible only on this path; the pre-note route shows
                    ' Panel5 without it.
                    ub10.Visible = True
                    Panel5.Visible = True
                    Panel5.BringToFront()
                    Me.Refresh()
                    ' 119 marks the run as waiting; ub10 replaces it with 112 to resume.
                    Variables.answer = 119
                    Exit Sub
                End If
            Catch
            End Try
        End If

35:
        Me.Refresh()

        ' "hh" is the 12-hour clock, so 2:45 PM and 2:45 AM both give hour 02.
        Hor = Format(Now, "hh:mm")
        Hor = DratavioFunctions.ParseChar(Hor, ":")
        pv = ""

        cNumPatronal = "00" & Trim(FilesDef.UC(6))

        ' "00" is prefixed and the rightmost 9 characters kept, e.g. UC(6) "1234567" becomes
        ' "001234567".
        cNumPatronal = DratavioFunctions.aRight(cNumPatronal, 9)
        ' UC(0) is padded with spaces and then cut to exactly 23 characters.
        dc = FilesDef.UC(0) & Space(30)
        dc = Mid(dc, 1, 23)
        ' The header layout follows the bank box: ck1 writes the routing number, "1" and the
        ' employer number, while ck2 writes the routing number twice. With neither box checked, pv
        ' starts empty.
        If ck1.Checked Then
            pv = "101 " & vlr(1) & "1" & cNumPatronal & FecCreacion & Hor & "A094101"
        End If
        If ck2.Checked Then
            pv = "101 " & vlr(1) & " " & vlr(1) & FecCreacion & Hor & "A094101"
        End If
        ' The bank name is padded or cut to 23 characters, followed by dc and 8 spaces.
        Variables.c = vlr(0) & Space(23)
        Variables.c = DratavioFunctions.aleft(Variables.c, 23)
        pv = pv & Variables.c & dc & Space(8) & vbCrLf
        Print(Fi, pv)
        ' The batch header reuses the first 16 characters of dc and the employer number, adds the
        ' creation and effective dates, and ends with the first 8 routing digits and batch number
        ' 0000001.
        pv = "5220" & DratavioFunctions.aleft(dc, 16) & Space(20) & "1" & cNumPatronal & "PPD"
        pv = pv & "PAGOS     " & FecCreacion & FecEfectividad & "   1"
        pv = pv & DratavioFunctions.aleft(vlr(1), 8) & "0000001" & vbCrLf
        Print(Fi, pv)
        Try
            Counter = 0
            STDi = 0
            ' DNeto is a string; VB converts it when Val results are added to it below.
            DNeto = "0"
            pv = ""
            Database.sql = "SELECT pagos.*, contratados.* FROM pagos INNER JOIN contratados on pagos.Codigo = " & "contratados.Codigo WHERE pFechaSer=@fecha AND contratados.cPDRutaCuentaE<>'' Order by contratados.cContSort"
            Using connection As New MySqlConnection(Database.GetMariaConString)
                connection.Open()
                Using command As New MySqlCommand(Database.sql, connection)
                    command.Parameters.AddWithValue("@fecha", Variables.valor1)
                    Using reader As MySqlDataReader = command.ExecuteReader()
                        Do While reader.Read
                            CodigoActual = reader.Item("Codigo")
                            Sse = reader.Item("cSegSoc") & Space(15)
                            Sse = DratavioFunctions.aleft(Sse, 15)
                            DNeto = DNeto + Val(reader.Item("pPagTotal"))
                            ' Str of pPagTotal is split by ParseNumTwoParts into Variables.c and
                            ' Variables.b. These are joined after ten zeros, and the last 10
                            ' characters are kept as the amount field.
                            Ned = Trim(Str((Val(reader.Item("pPagTotal")))))
                            DratavioFunctions.ParseNumTwoParts(Ned, Variables.c, Variables.b)
                            Ned = "0000000000" & Variables.c & Variables.b
                            Ned = DratavioFunctions.aRight(Ned, 10)
                            ' The line starts with 622 when cPDCkOAhorro is "1", otherwise 632.
                            If reader.Item("cPDCkOAhorro") = "1" Then
                                pv = "622"
                            Else
                                pv = "632"
                            End If
                            ' The employee routing number is appended as stored, with no padding,
                            ' while the account number is padded or cut to 17 characters.
                            pv = pv & reader.Item("cPDRutaCuentaE")
                            Variables.c = reader.Item("cPDNumCuentaE") & Space(17)
                            Variables.c = DratavioFunctions.aleft(Variables.c, 17)
                            pv = pv & Variables.c & Ned & Sse
                            ' The name from parseNombrePropio is padded or cut to 22 characters.
                            Variables.c = DratavioFunctions.parseNombrePropio(reader.Item("cNombre"), reader.Item("cInicial"),
                                                                    reader.Item("cApePat"), reader.Item("cApeMat")) & Space(22)
                            Variables.c = DratavioFunctions.aleft(Variables.c, 22)
                            pv = pv & Variables.c & "000" & DratavioFunctions.aleft(vlr(1), 8)
                            Counter = Counter + 1
                            CountS = Str(Counter)
                            CountS = Trim(CountS)
                            ' The sequence number is padded to 7 digits: 5 gives 0000005, 42 gives
                            ' 0000042, 123 gives 0000123.
                            If Counter < 10 Then
                                CountS = "000000" & CountS
                            ElseIf Counter < 100 Then
                                CountS = "00000" & CountS
                            Else : CountS = "0000" & CountS
                            End If
2430:
                            pv = pv & CountS & vbCrLf
                            Print(Fi, pv)
                            ' Adds the first 8 digits of the entry's routing number; the sum
                            ' feeds the 10-digit hash field of the 8 and 9 lines.
                            STDi = STDi + Val(DratavioFunctions.aleft(reader.Item("cPDRutaCuentaE"), 8))
                            ' Each employee is marked 2 right after their line is printed, so
                            ' later pre-note checks skip them. The update uses its own connection
                            ' because this reader still holds the current one.
                            UpdateContratadosRecord()
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' On failure the run stops with Fi still open; the next Create routine or ub13/ub14
            ' closes it.
            Variables.MsgId = "HuboProblemasPreNotes"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End Try
        ' Counter held only entry lines; +2 adds the 1 and 5 header lines, and the two later +1
        ' steps add the 8 and 9 lines.
        Counter = Counter + 2
        STDig = Str(STDi)
        STDig = Trim(STDig)
        ' The hash is prefixed with zeros and cut to the rightmost 10 digits.
        STDig = "00000000" & STDig
        STDig = DratavioFunctions.aRight(STDig, 10)
        DNetoT = Str(DNeto)
        DNetoT = Trim(DNetoT)

        DratavioFunctions.ParseNumTwoParts(DNetoT, Variables.c, Variables.b)
        DNetoT = "0000000000" & DNetoT
        ' The net total is prefixed with zeros and cut to the rightmost 12 characters.
        DNetoT = DratavioFunctions.aRight(DNetoT, 12)
        ' The rightmost 6 characters of CountS give the entry count, because the last sequence
        ' number equals the number of entries.
        pv = "8220" & DratavioFunctions.aRight(CountS, 6) & STDig & "000000000000" & DNetoT & "1" & cNumPatronal
        pv = pv & Space(25) & DratavioFunctions.aleft(vlr(1), 8) & "0000001" & vbCrLf
        Print(Fi, pv)

        Counter = Counter + 1
        ' The block count is the number of 10-line blocks the padded file fills, this line included.
        pv = "9000001" & Format((Counter + 10) \ 10, "000000") & "00" & DratavioFunctions.aRight(CountS, 6) & STDig & "000000000000"
        pv = pv & DNetoT & Space(39) & vbCrLf
        Print(Fi, pv)

        Counter = Counter + 1

        ' Pads the file to a multiple of 10 lines. With 5 employees Counter is 9: Str(0.9) gives
        ' ".9", the dot sits at position 1, so CounterT2 = 10 and one filler line is written. With
        ' 16 employees Counter is 20, Str gives "2" with no dot, and the loop from 21 to 10 writes
        ' nothing. With 17 employees Counter is 21, giving "2.1" and CounterT2 = (2+1)*10 = 30, so
        ' nine filler lines are written.
        Variables.b = Counter / 10 'debe ser un numero entero divisible por 10
        TotCter = Str(Variables.b)
        TotCter = Trim(TotCter)
        TotCter1 = InStr(TotCter, ".")
        If TotCter1 <= 1 Then
            CounterT = 10 - Counter
            CounterT2 = 10
        ElseIf Val(Mid(TotCter, TotCter1, 10)) > 0.001 Then
            CounterT2 = Val(DratavioFunctions.aleft(TotCter, TotCter1 - 1))
            CounterT2 = (CounterT2 + 1) * 10
            CounterT = Math.Abs(CounterT2 - Counter)
        End If
25:
        ' Each filler line is 94 nines.
        pv = New String("9", 94) & vbCrLf
        For Variables.i2 = Counter + 1 To CounterT2
            Print(Fi, pv)
        Next Variables.i2
        ' The file is complete only here. A FlagM 2 run also hides the earlier-payroll panel.
        FileClose(Fi)
        If FlagM = 2 Then Panel3.Visible = False
        Label26.Text = "Archivo Procesado - El archivo se encuentra en " & FDer
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Writes the pre-note file in two passes over the same payroll rows. The first pass classifies
    ''' employees: a null flag, or a value below 1, puts the code in ListBox2, and a 1 sets
    ''' Variables.b to 1 to show at least one is ready. Rows already at 2 are ignored. The second
    ''' pass writes a zero-amount line for every row of the date and marks each one 2.
    ''' </summary>
    Private Sub ProcesarPreNotas()

        FecEfectividad = mFechaPre.Text
        ' Same YYMMDD slicing as the batch, e.g. mFechaPre "04012024" gives "240401".
        FecEfectividad = Mid(FecEfectividad, 7, 2) & Mid(FecEfectividad, 1, 2) & Mid(FecEfectividad, 3, 2)

        FecCreacion = Format(Now, "MM/dd/yyyy")
        FecCreacion = Mid(FecCreacion, 9, 2) & Mid(FecCreacion, 1, 2) & Mid(FecCreacion, 4, 2)
        Label26.Text = "Procesando el Archivo PreNotes.NMI en estos momentos, Espere por Favor"
        Variables.valor1 = Label10.Text
        Variables.valor1 = DratavioFunctions.FechaInvertE(Variables.valor1)
        Database.sql = "SELECT pagos.*, contratados.* FROM pagos INNER JOIN contratados on pagos.Codigo = " & "contratados.Codigo WHERE pFechaSer=@fecha Order by contratados.cContSort"
        Try
            Dim a As Long
            ListBox2.Items.Clear()
            Variables.c = ""
            Variables.b = 0
            Using connection As New MySqlConnection(Database.GetMariaConString)
                connection.Open()
                Using command As New MySqlCommand(Database.sql, connection)
                    command.Parameters.AddWithValue("@fecha", Variables.valor1)
                    Using reader As MySqlDataReader = command.ExecuteReader()
                        Do While reader.Read
                            Variables.f = reader.Item("Codigo")

                            ' The null test comes first so the numeric comparisons below only ever
                            ' see a value.
                            If IsDBNull(reader.Item("cPDOKPreNote")) Then
                                ListBox2.Items.Add(Variables.f) '   ' Ok
                            ElseIf reader.Item("cPDOKPreNote") = 1 Then
                                Variables.b = 1
                            ElseIf reader.Item("cPDOKPreNote") < 1 Then
                                a = ListBox2.Items.Count - 1
                                ' si a = -1 no entra en nada
                                For Variables.i = 0 To a
                                    If Variables.f = ListBox2.Items(Variables.i) Then GoTo EsciClientPN
                                Next Variables.i
                                ListBox2.Items.Add(Variables.f)   ' ListB 2
                            End If
EsciClientPN:
30:
                        Loop
                    End Using
                End Using
            End Using
            If ListBox2.Items.Count > 0 Then
                Label25.Text = "Los empleados mostrados no tienen información para Pago Directo" & Chr(13) & "Debe entrar esos datos en el récord del Empleado"
                ' The file is closed with nothing written, leaving an empty PreNotes.nmi, and
                ' Panel5 offers only Print and Exit.
                FileClose(Fi)
                ub10.Visible = False
                Panel5.Visible = True
                Panel5.BringToFront()
                Exit Sub
            End If
            ' Variables.b is still 0 only if no row had the flag set to 1.
            If Variables.b = 0 Then
                FileClose(Fi)
                Variables.MsgId = "YaTodosTienePreNotes"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Hor = Format(Now, "hh:mm")
        Hor = DratavioFunctions.ParseChar(Hor, ":")
        pv = ""

        ' Unlike the batch, UC(6) is not trimmed before padding to 9 characters.
        cNumPatronal = "00" & FilesDef.UC(6)
        cNumPatronal = DratavioFunctions.aRight(cNumPatronal, 9)
        dc = FilesDef.UC(0) & Space(30)
        dc = Mid(dc, 1, 23)
        ' The header always uses the ck1 layout, whatever bank box is checked.
        pv = "101 " & vlr(1) & "1" & cNumPatronal & FecCreacion & Hor & "A094101"
        Variables.c = vlr(0) & Space(23)
        Variables.c = DratavioFunctions.aleft(Variables.c, 23)
        pv = pv & Variables.c & dc & Space(8) & vbCrLf
        Print(Fi, pv)
        pv = "5220" & DratavioFunctions.aleft(dc, 16) & Space(20) & "1" & cNumPatronal & "PPD"
        pv = pv & "PAGOS     " & FecCreacion & FecEfectividad & "0001"
        pv = pv & DratavioFunctions.aleft(vlr(1), 8) & "0000001" & vbCrLf
        Print(Fi, pv)

        Database.sql = "SELECT pagos.*, contratados.* FROM pagos INNER JOIN contratados on pagos.Codigo = " & "contratados.Codigo WHERE pFechaSer=@fecha Order by contratados.cContSort"

        Try

            ListBox2.Items.Clear()
            Variables.c = ""
            Variables.b = 0
            Counter = 0
            STDi = 0
            Using connection As New MySqlConnection(Database.GetMariaConString)
                connection.Open()
                Using command As New MySqlCommand(Database.sql, connection)
                    command.Parameters.AddWithValue("@fecha", Variables.valor1)
                    Using reader As MySqlDataReader = command.ExecuteReader()
                        Do While reader.Read
                            CodigoActual = reader.Item("Codigo")
                            Sse = reader.Item("cSegSoc") & Space(15)
                            Sse = DratavioFunctions.aleft(Sse, 15)
                            ' The amount field is all zeros on every pre-note line.
                            Ned = "0000000000"
                            pv = ""
                            If reader.Item("cPDCkOAhorro") = "1" Then
                                ' Pre-note lines start with 623 or 633 where payments use 622 or
                                ' 632.
                                pv = "623"
                            Else
                                pv = "633"
                            End If
                            pv = pv & reader.Item("cPDRutaCuentaE")
                            Variables.c = reader.Item("cPDNumCuentaE") & Space(17)
                            Variables.c = DratavioFunctions.aleft(Variables.c, 17)
                            pv = pv & Variables.c & Ned & Sse
                            Variables.c = DratavioFunctions.parseNombrePropio(reader.Item("cNombre"), reader.Item("cInicial"),
                                                                    reader.Item("cApePat"), reader.Item("cApeMat")) & Space(22)
                            Variables.c = DratavioFunctions.aleft(Variables.c, 22)
                            ' Two spaces and "0" stand where the payment line has "000".
                            pv = pv & Variables.c & Space(2) & "0" & DratavioFunctions.aleft(vlr(1), 8)
                            Counter = Counter + 1
                            CountS = Str(Counter)
                            CountS = Trim(CountS)
                            If Counter < 10 Then
                                CountS = "000000" & CountS
                            ElseIf Counter < 100 Then
                                CountS = "00000" & CountS
                            Else : CountS = "0000" & CountS
                            End If
2430:
                            pv = pv & CountS & vbCrLf
                            Print(Fi, pv)
                            STDi = STDi + Val(DratavioFunctions.aleft(reader.Item("cPDRutaCuentaE"), 8))
                            UpdateContratadosRecord()

                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Variables.MsgId = "HuboProblemasPreNotes"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End Try
        Counter = Counter + 2
        STDig = Str(STDi)
        STDig = Trim(STDig)
        STDig = "00000000" & STDig
        STDig = DratavioFunctions.aRight(STDig, 10)
        ' DNeto is replaced by 12 zeros, so both control lines carry a zero total.
        DNeto = "000000000000"
        pv = "8220" & DratavioFunctions.aRight(CountS, 6) & STDig & "000000000000" & DNeto & "1" & cNumPatronal
        pv = pv & Space(25) & DratavioFunctions.aleft(vlr(1), 8) & "0000001" & vbCrLf
        Print(Fi, pv)

        Counter = Counter + 1
        ' The block count is the number of 10-line blocks the padded file fills, this line included.
        pv = "9000001" & Format((Counter + 10) \ 10, "000000") & "00" & DratavioFunctions.aRight(CountS, 6) & STDig & "000000000000"
        pv = pv & DNeto & Space(39) & vbCrLf
        Print(Fi, pv)

        Counter = Counter + 1

        ' Same multiple-of-10 filler logic as in ProcesarBatch.
        Variables.b = Counter / 10 'debe ser un numero entero divisible por 10
        TotCter = Str(Variables.b)
        TotCter = Trim(TotCter)
        TotCter1 = InStr(TotCter, ".")
        If TotCter1 <= 1 Then
            CounterT = 10 - Counter
            CounterT2 = 10
        ElseIf Val(Mid(TotCter, TotCter1, 10)) > 0.001 Then
            CounterT2 = Val(DratavioFunctions.aleft(TotCter, TotCter1 - 1))
            CounterT2 = (CounterT2 + 1) * 10
            CounterT = Math.Abs(CounterT2 - Counter)
        End If
25:
        pv = New String("9", 94) & vbCrLf
        For Variables.i2 = Counter + 1 To CounterT2
            Print(Fi, pv)
        Next Variables.i2
        FileClose(Fi)
        Label26.Text = "Archivo Procesado - El archivo se encuentra en " & FDer
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Sets cPDOkPreNote to '2' for CodigoActual in its own committed transaction. Errors only show
    ''' a message and do not stop the caller's loop, whose file line has already been printed.
    ''' </summary>
    Private Sub UpdateContratadosRecord()

        Try
            Database.sql = "UPDATE contratados SET cPDOkPreNote='2' WHERE Codigo=@codigo"
            Using connection As New MySqlConnection(Database.GetMariaConString)
                connection.Open()
                Dim transaction As MySqlTransaction = connection.BeginTransaction()
                Dim command As MySqlCommand = connection.CreateCommand
                command.Transaction = transaction
                Try
                    command.CommandText = Database.sql
                    command.Parameters.AddWithValue("@codigo", CodigoActual)
                    command.ExecuteNonQuery()
                    transaction.Commit()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch
                    End Try
                    MsgBox(ex.Message)
                Finally
                    ' Dispose the command and the transaction to free up resources
                    command.Dispose()
                    transaction.Dispose()
                End Try
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Validates mFechaReg. An empty value is accepted. Only 6 or 8 digits pass, e.g. 031524 or
    ''' 03152024, since the mask strips the slashes; otherwise the text from CurValue is restored
    ''' and focus kept. A 255 in Variables.tr from VerificarFecha is a rejection, and whatever
    ''' VerificarFecha leaves in Variables.f is written back.
    ''' </summary>
    Private Sub CheckFechaReg(sender As Object, e As CancelEventArgs) Handles mFechaReg.Validating
        If Variables.FlagStart Then Exit Sub
        Variables.c = FormatDateTime(Today, DateFormat.ShortDate)

        Variables.c = DratavioFunctions.FechaCorrec(Variables.c, 0)
        ' AnoInUse is set from today's date here, but ub1, ub8 and ub9 overwrite it from the
        ' chosen date before creating the folder.
        Variables.AnoInUse = Variables.c.Substring(6, 4)
        Variables.c = ""
        Variables.f = mFechaReg.Text
        Variables.b = Variables.f
        If Variables.f = "" Then Exit Sub
        If Not Len(Variables.f) = 6 And Not Len(Variables.f) = 8 Then
            mFechaReg.Text = Variables.CurValue
            mFechaReg.Focus()
            Exit Sub
        End If
        Call DratavioFunctions.VerificarFecha(Variables.f)
        If Variables.tr = 255 Then
            mFechaReg.Text = Variables.CurValue
            mFechaReg.Focus()
            Exit Sub
        End If
        mFechaReg.Text = Variables.f
    End Sub

    ''' <summary>
    ''' Same checks as CheckFechaReg. They apply only while mFechaPre has focus, and success also
    ''' enables ub9.
    ''' </summary>
    Private Sub CheckFechaPre(sender As Object, e As CancelEventArgs) Handles mFechaPre.Validating
        If Variables.FlagStart Then Exit Sub
        Variables.c = FormatDateTime(Today, DateFormat.ShortDate)

        Variables.c = DratavioFunctions.FechaCorrec(Variables.c, 0)
        Variables.AnoInUse = Variables.c.Substring(6, 4)
        Variables.c = ""
        If mFechaPre.Focused Then
            Variables.f = mFechaPre.Text
            Variables.b = Variables.f
            If Variables.f = "" Then Exit Sub
            If Not Len(Variables.f) = 6 And Not Len(Variables.f) = 8 Then
                mFechaPre.Text = Variables.CurValue
                mFechaPre.Focus()
                Exit Sub
            End If
            Call DratavioFunctions.VerificarFecha(Variables.f)
            If Variables.tr = 255 Then
                mFechaPre.Text = Variables.CurValue
                mFechaPre.Focus()
                Exit Sub
            End If
            mFechaPre.Text = Variables.f
            ub9.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same checks for mFechaNYT, except that a Variables.tr of 255 triggers the restore.
    ''' </summary>
    Private Sub CheckFechaNYT(sender As Object, e As CancelEventArgs) Handles mFechaNYT.Validating
        If Variables.FlagStart Then Exit Sub
        Variables.c = FormatDateTime(Today, DateFormat.ShortDate)

        Variables.c = DratavioFunctions.FechaCorrec(Variables.c, 0)
        Variables.AnoInUse = Variables.c.Substring(6, 4)
        Variables.c = ""
        Variables.f = mFechaNYT.Text
        Variables.b = Variables.f
        If Variables.f = "" Then Exit Sub
        If Not Len(Variables.f) = 6 And Not Len(Variables.f) = 8 Then
            mFechaNYT.Text = Variables.CurValue
            mFechaNYT.Focus()
            Exit Sub
        End If
        Call DratavioFunctions.VerificarFecha(Variables.f)
        If Variables.tr = 255 Then
            mFechaNYT.Text = Variables.CurValue
            mFechaNYT.Focus()
            Exit Sub
        End If
        mFechaNYT.Text = Variables.f

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab, moving focus on and firing the Validating handler. ub9 follows the
    ''' field: enabled when it holds digits, disabled when empty.
    ''' </summary>
    Private Sub mFechaPre_KeyUp(sender As Object, e As KeyEventArgs) Handles mFechaPre.KeyUp
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If mFechaPre.Text = "" Then
            ub9.Enabled = False
        Else
            ub9.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Prints the ListBox2 codes onto a blank PDF template using the default Imprimir instance. The
    ''' template is unzipped from ImpEsp.dll into AppDir, and an answer of 255 afterwards means it
    ''' could not be obtained.
    ''' </summary>
    Public Sub PrintContratadosPreNotes()
        Dim PrinterFM As Imprimir = Imprimir
        Variables.FileToOpen = "NoBorrar-WLine3.pdf"
        FilesDef.UnzipFile(Variables.AppDir & "DratavioFiles\ImpEsp.dll", Variables.FileToOpen)
        Variables.FileToSave = Variables.AppDir & Variables.FileToOpen
        If Variables.answer = 255 Then
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Variables.PTy = 0
        Call PrinterFM.InitializePDFControl()
        Pag = 1
        SetHeadingPreNotes()

        ' Body text starts at y 75 with a 12-unit line step, in the column at x 20.
        Variables.cuy = 75
        Variables.cy1 = 12
        Variables.cux = 20

        Variables.valx = 0
        For Variables.i = 0 To ListBox2.Items.Count - 1
            Variables.b = ListBox2.Items(Variables.i)
            Call PrinterFM.PrintText()
            Variables.cuy = Variables.cuy + Variables.cy1
            Variables.valx = Variables.valx + 1
            ' Each column holds 74 names, then x moves by 200, so the columns sit at 20, 220 and
            ' 420.
            If Variables.valx = 74 Then
                Variables.valx = 0
                Variables.cuy = 75
                Variables.cux = Variables.cux + 200
            End If
            ' When the third column fills (222 names), x reaches 620. Another template page is
            ' appended, the document moves to it, the heading is reprinted and the layout resets.
            If Variables.cux = 620 Then

                With PrinterFM
                    .PdfPrinter.Document.AppendPagesFrom(Variables.FileToSave, 1)
                    .PdfPrinter.Document.CurrentPageNo = Imprimir.PdfPrinter.Document.CurrentPageNo + 1
                End With
                SetHeadingPreNotes()

                Variables.cuy = 75
                Variables.cy1 = 12
                Variables.cux = 20

                Variables.valx = 0
            End If
        Next Variables.i

        ' The document is printed once, after all pages are filled.
        Call PrinterFM.PrintNow()
        PrinterFM = Nothing

    End Sub
    ''' <summary>
    ''' Writes the page heading at fixed positions. UC(0) is centred at y 15, the formatted UC(6) at
    ''' y 25 and today's date at y 35. The list title and "Página n" share y 35 at x 20 and x 540,
    ''' and the column title sits at y 60, above the body's start at y 75. Pag is incremented so the
    ''' next page shows the next number.
    ''' </summary>
    Private Sub SetHeadingPreNotes()
        Dim PrinterFM As Imprimir = Imprimir

        Variables.cux = 240
        Variables.cuy = 15
        Variables.b = FilesDef.UC(0)
        Call PrinterFM.PrintAlignCenter()
        Variables.cuy = 25
        Variables.b = DratavioFunctions.SSFormatP(FilesDef.UC(6))
        Call PrinterFM.PrintAlignCenter()
        Variables.cuy = 35
        Variables.b = Format(Today, "MM/dd/yyyy")
        Call PrinterFM.PrintAlignCenter()

        Variables.cuy = 35
        Variables.b = "Listado Empleados sin datos de PreNotes"
        Variables.cux = 20
        Call PrinterFM.PrintText2()
        Variables.cuy = 35
        Variables.b = "Página " & Pag

        Variables.cux = 540
        Call PrinterFM.PrintText2()
        Pag += 1
        Variables.cuy = 60
        Variables.cux = 20

        Variables.b = "Nombre Empleado"
        Call PrinterFM.PrintText2()
        PrinterFM = Nothing
    End Sub
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        ' Picking a date sends focus to the effective-date field, since ub8 needs both.
        mFechaNYT.Focus()
    End Sub

    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click  ' Preparar el Archivo para Transmitir

        ' Without a bank name the bank panel opens instead of processing.
        If vlr(0) = "" Then
            Panel2.Visible = True
            tbNombre.Focus()
            Exit Sub
        End If

        ' The folder year comes from digits 5-8 of mFechaReg, e.g. "03152024" gives 2024.
        Variables.AnoInUse = Mid(mFechaReg.Text, 5, 4)
        CreatePagoDirectoFolderBatch()
        ' 255 from the Create routine means the user cancelled or the old file was locked.
        If Variables.answer = 255 Then
            Variables.answer = 0
            Exit Sub
        End If

        ' answer is reset to 0 so ProcesarBatch takes the full path, including the pre-note check.
        Variables.answer = 0
        FlagM = 1
        ProcesarBatch()

    End Sub

    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click  'Entrar Datos del Banco

        ' FlagStart is already clear here, so loading these boxes runs them through SetChar and
        ' SetNumber.
        tbNombre.Text = vlr(0)
        tbRuta.Text = vlr(1)
        tbID.Text = vlr(2)
        Panel2.Visible = True
        Panel2.BringToFront()
        tbNombre.Focus()
    End Sub

    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click  'Registrar Entrada
        ' The panel always closes. Edits are saved only when all three boxes are filled and at
        ' least one differs from vlr; otherwise they are silently dropped.
        Panel2.Visible = False  ' Salir

        If tbNombre.Text = "" Or tbRuta.Text = "" Or tbID.Text = "" Then Exit Sub

        If vlr(0) <> tbNombre.Text Then
            SaveDatos()
            Exit Sub
        End If
        If vlr(1) <> tbRuta.Text Then
            SaveDatos()
            Exit Sub
        End If
        If vlr(2) <> tbID.Text Then
            SaveDatos()
            Exit Sub
        End If

    End Sub

    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click  ' Nominas ya Procesadas
        Panel3.BringToFront()
        Panel3.Visible = True
        ' Shows the panel of earlier payroll dates and refills the list.
        ShowFechas()
    End Sub

    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click  ' Procesar Pre-Notas
        If vlr(0) = "" Then
            Panel2.Visible = True
            tbNombre.Focus()
            Exit Sub
        End If
        ' The pre-note effective date defaults to the latest payroll date; ub9 is enabled by
        ' typing in or validating this field.
        mFechaPre.Text = Label10.Text
        Panel4.BringToFront()
        Panel4.Visible = True
        mFechaPre.Focus()
    End Sub

    Private Sub ub7_Click(sender As Object, e As EventArgs) Handles ub7.Click 'Pantalla anterior Panel 3

        Panel3.Visible = False
    End Sub

    Private Sub ub8_Click(sender As Object, e As EventArgs) Handles ub8.Click ' Procesar Archivo nuevamente

        ' An effective date must be entered and a date picked in ListBox1 before an earlier payroll
        ' can be reprocessed.
        If mFechaNYT.Text = "" Then
            mFechaNYT.Focus()
            Exit Sub
        End If
        If ListBox1.SelectedIndex = -1 Then
            ListBox1.Focus()
            Exit Sub
        End If

        Variables.c = ListBox1.Items(ListBox1.SelectedIndex)
        ' Characters 7-10 of the selected list text are taken as the year for the output folder.
        Variables.AnoInUse = Mid(Variables.c, 7, 4)
        CreatePagoDirectoFolderBatch()
        If Variables.answer = 255 Then
            Variables.answer = 0
            Exit Sub
        End If

        Variables.answer = 0
        FlagM = 2
        ProcesarBatch()
    End Sub

    Private Sub ub9_Click(sender As Object, e As EventArgs) Handles ub9.Click 'Preparar Archivo Pre Notes Actual
        ' The folder year comes from digits 5-8 of mFechaPre.
        Variables.AnoInUse = Mid(mFechaPre.Text, 5, 4)
        CreatePagoDirectoFolderPN()
        If Variables.answer = 255 Then
            Variables.answer = 0
            Exit Sub
        End If

        ProcesarPreNotas()

    End Sub

    Private Sub ub10_Click(sender As Object, e As EventArgs) Handles ub10.Click ' Continuar Procesando ACH
        Panel5.Visible = False
        ' 112 makes ProcesarBatch skip its check and write into the same still-open Fi.
        Variables.answer = 112
        ProcesarBatch()
    End Sub


    Private Sub ub12_Click(sender As Object, e As EventArgs) Handles ub12.Click 'Salir ub12
        Panel4.Visible = False
    End Sub

    Private Sub ub13_Click(sender As Object, e As EventArgs) Handles ub13.Click 'Salir ub13
        ' Closes the file left open by a stopped batch run, leaving it as created with nothing
        ' written.
        FileClose(Fi)
        Panel5.Visible = False
    End Sub

    Private Sub ub14_Click(sender As Object, e As EventArgs) Handles ub14.Click '  Imprimir
        ' The file is closed before printing, and FormToPrint names the report for the print
        ' dialog.
        FileClose(Fi)
        Variables.answer = 0
        Variables.FormToPrint = "PrintEmpPreNotes"
        Imprimir.ShowDialog()
    End Sub

    Private Sub ub15_Click(sender As Object, e As EventArgs) Handles ub15.Click 'Salir
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checking ck1 saves bank choice 1 and clears ck2. Unchecking saves nothing, so both boxes can
    ''' end up clear while pQBco keeps the last choice.
    ''' </summary>
    Private Sub ck1_Click(sender As Object, e As EventArgs) Handles ck1.Click
        If Variables.FlagStart Then Exit Sub
        If ck1.Checked Then
            FilesDef.Compdata.pQBco = 1
            FilesDef.CompdataXmlSaveNormal()
            ck2.Checked = False
        End If
        Variables.FlagStart = False
    End Sub

    ''' <summary>
    ''' Mirror of ck1_Click, saving bank choice 2 and clearing ck1.
    ''' </summary>
    Private Sub Ck2_Click(sender As Object, e As EventArgs) Handles ck2.Click
        If Variables.FlagStart Then Exit Sub
        If ck2.Checked Then
            FilesDef.Compdata.pQBco = 2
            FilesDef.CompdataXmlSaveNormal()
            ck1.Checked = False
        End If
        Variables.FlagStart = False
    End Sub
End Class
