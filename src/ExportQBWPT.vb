Imports System.IO
Imports System.Text
Imports nsoftware.InQB
Imports MySqlConnector

Imports System.ComponentModel

''' <summary>
''' Exports one payroll date from the pagos table into the QuickBooks company file as one check per
''' payee, using the InQB components on the form. Loading the form lists the stored dates and tidies
''' the name fields, and the first click on a date loads the bank accounts and restores the saved
''' one. Processing runs ProcesarInterfase, which chains these steps in order: company check,
''' already-exported check, payee-name check, optional check-number check, check creation, then
''' recording of the date. The steps pass outcome codes through the shared answer and Paso values.
''' When some payees are missing in QuickBooks, Panel4 lists them, and ub5 reruns processing with
''' cOn = 1 to skip the earlier checks and the listed payees.
''' </summary>
Public Class ExportQBWPT

    ''' <summary>
    ''' Payee names of the chosen payroll that are not yet matched in QuickBooks;
    ''' VerificarExistanEmp fills it and narrows it after each search.
    ''' </summary>
    Public lstcont As New List(Of String) From {}

    ''' <summary>
    ''' Upper-cased company name read from QuickBooks, compared with the name stored in otrainfo and
    ''' saved there when none is stored.
    ''' </summary>
    Private Cname As String
    ''' <summary>
    ''' Bank account name read from sysdat; it only presets the combo text.
    ''' </summary>
    Private ctaBanco As String
    ''' <summary>
    ''' Set once the bank accounts are loaded into ComboBox1, so later clicks on a date do not
    ''' reload them; VerificarMismaCompania clears it when QuickBooks cannot be reached, so the next
    ''' click tries again.
    ''' </summary>
    Private Flagx As Boolean
    ''' <summary>
    ''' VerificarNumerosCheques sets 33 when no stored check number already exists in QuickBooks,
    ''' and ub2 ("Usar") sets it to go on with the duplicates; ProcesarInterfase stops on any other
    ''' value, and ub1 and ub3 reset it to 0.
    ''' </summary>
    Private Paso As SByte
    ''' <summary>
    ''' Name parts of the current pagos row; after parseNombrePropio runs on them, Nn is the name
    ''' matched against QuickBooks and used as payee, and VerificarNumerosCheques reuses Nn for the
    ''' check number.
    ''' </summary>
    Private Nn As String
    Private Ni As String
    Private Np As String
    Private Nm As String
    ''' <summary>
    ''' Transaction date in MM/dd/yyyy form as shown in ListBox1, unless a date typed in mbFecImp
    ''' replaces it in SalvarLosCheques; it is also the value written to otrainfo.oFechaTrasla.
    ''' </summary>
    Private FchTr As String
    ''' <summary>
    ''' The same payroll date rearranged to the yyyyMMdd form stored in pagos.pFechaSer, used as the
    ''' filter in every pagos query.
    ''' </summary>
    Private FchIn As String
    Private TotCk As Integer
    Private Flag3 As Boolean
    ''' <summary>
    ''' Index of the next expense line on Check1; reset to 0 for each payee row and advanced by
    ''' SaveChequeNow.
    ''' </summary>
    Private Valw As Integer
    ''' <summary>
    ''' Amount that SaveChequeNow writes on the next expense line.
    ''' </summary>
    Private ct As Decimal

    ' Auxiliares para validar contratados invalidados

    Private printEmpleadoIndex As Integer = 0
    ''' <summary>
    ''' 1 when ub5 resumes a run after the missing-names panel, which makes ProcesarInterfase jump
    ''' straight to the check-number step; ub1 sets 0 for a full run.
    ''' </summary>
    Private cOn As Byte
    Private lstContratadosInvalidados As New List(Of String) From {}

    ''' <summary>
    ''' ReSize1 is enabled only between handle creation and the first activation.
    ''' </summary>
    Private Sub ExportQBWPT_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' FlagStart stays True from Load until here, so rb1/rb2 changes and date validation fired
    ''' while loading are ignored.
    ''' </summary>
    Private Sub ExportQBWPT_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
        FlagStart = False
        ReSize1.Enabled = False
        ListBox1.Focus()
    End Sub

    Private Sub ExportQBWPT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FlagStart = True
        ListBox1.Left = 8
        ListBox1.Top = Label38.Top + 10

        ' Centres Panel4 using the form's size and position.
        Me.Panel4.Left = CInt((Me.Width / 2) + Me.Left - (Me.Panel4.Width / 2))
        Me.Panel4.Top = CInt((Me.Height / 2) + Me.Top - (Me.Panel4.Height / 2))
        Me.Panel4.Top = If(Me.Panel4.Top = 300, True, False)

        ' ExpQoP 0 means no choice has been stored yet, so 1 is stored and saved; 1 and 2 both
        ' check rb1, since rb2 is hidden.
        If Compdata.ExpQoP = 0 Then
            'Default Quickbooks
            Compdata.ExpQoP = 1
            CompdataXmlSaveNormal()
            rb1.Checked = True
        Else
            If Compdata.ExpQoP = 1 Then
                rb1.Checked = True
            End If

            If Compdata.ExpQoP = 2 Then
                rb1.Checked = True
            End If
        End If

        ShowFechas()

        ComboBox1.Text = "Ninguna Escogida aún"

        ' c holds today as MMddyyyy, so characters 4 to 7 are the four-digit year kept in
        ' AnoInUse, which later picks between the 10% and 7% withholding account names.
        c = Format(Today, "MMddyyyy")
        AnoInUse = c.Substring(4, 4)

        ' Runs before any name is read, so VerificarExistanEmp and SalvarLosCheques see trimmed,
        ' single-spaced names.
        NormalizarNombresPagosEnBase()

    End Sub

    ''' <summary>
    ''' Loads the bank accounts and the company name only on the first click that succeeds; when
    ''' SearchBankAccounts fails it sets answer to 6, which returns before Flagx is set, so the next
    ''' click retries.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click

        Label8.Text = "Datos del Proceso"

        If Flagx = True Then Return

        Me.Cursor = Cursors.WaitCursor

        answer = 0 : SearchBankAccounts() : If answer = 6 Then Me.Cursor = Cursors.Default : Return
        Flagx = True
        ' Runs after the combo is filled, so the stored account name replaces the placeholder
        ' text.
        CheckCuentaEnSysDat()
        ' Company1.Get needs QuickBooks open; the name read here is what VerificarMismaCompania
        ' compares again at processing time.
        Company1.Get()
        Cname = UCase(Company1.CompanyName)

        c = Cname

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Choosing "To Print" numbers clears the duplicate-check option; ProcesarInterfase also skips
    ''' that check when both boxes are set.
    ''' </summary>
    Private Sub ck2_CheckedChanged(sender As Object, e As EventArgs) Handles ck2.CheckedChanged
        ck1.Checked = False
    End Sub

    ' ==============================================================================================
    ' Normaliza los campos de nombres de todos los registros existentes en pagos:
    '
    '   - Colapsa espacios internos duplicados (REPLACE x3).
    '   - Quita espacios al inicio y al final (TRIM).
    '   - Convierte los valores NULL en cadena vacía (IFNULL).
    '   - Las mayúsculas/minúsculas se dejan como están.
    '
    ' Llamada una vez al abrir el formulario.
    ' ==============================================================================================
    Private Sub NormalizarNombresPagosEnBase()
        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                ' Three REPLACE passes each halve runs of spaces: a run of 8 becomes 4, then 2,
                ' then 1, while a run of 9 becomes 5, 3, then 2, so runs longer than 8 can keep a
                ' double space.
                sql = "UPDATE pagos SET " &
                      "pNombre  = TRIM(REPLACE(REPLACE(REPLACE(IFNULL(pNombre, ''),  '  ', ' '), '  ', ' '),'  ', ' ')), " &
                      "pInicial = TRIM(REPLACE(REPLACE(REPLACE(IFNULL(pInicial, ''), '  ', ' '), '  ', ' '),'  ', ' ')), " &
                      "pApePat  = TRIM(REPLACE(REPLACE(REPLACE(IFNULL(pApePat, ''),  '  ', ' '), '  ', ' '),'  ', ' ')), " &
                      "pApeMat  = TRIM(REPLACE(REPLACE(REPLACE(IFNULL(pApeMat, ''),  '  ', ' '), '  ', ' '),'  ', ' '));"

                Using cmd As New MySqlCommand(sql, M)
                    cmd.ExecuteNonQuery()
                End Using
            End Using

        Catch ex As Exception
            ' Failures are only logged, so the form still opens with the names as stored.
            valor = "NormalizarNombresPagosEnBase: " & ex.Message
            WriteErrorLog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the bank account saved by ComboBox1_SelectedIndexChanged; a missing row, a NULL value
    ''' or any error shows the placeholder text instead.
    ''' </summary>
    Private Sub CheckCuentaEnSysDat()
        Try

            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                Dim qry As String = "SELECT sCtaBanco FROM sysdat LIMIT 1;"

                Using cmd = New MySqlCommand(qry, M)
                    Using dr = cmd.ExecuteReader
                        If dr.Read Then
                            Dim iDx = dr.GetOrdinal("sCtaBanco")
                            If Not dr.IsDBNull(iDx) Then
                                ctaBanco = dr.GetString(iDx)
                                ComboBox1.Text = ctaBanco
                            Else
                                ComboBox1.Text = "Ninguna Escogida aún"
                            End If
                        Else
                            ComboBox1.Text = "Ninguna Escogida aún"
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Exception
            ComboBox1.Text = "Ninguna Escogida aún"
        End Try

    End Sub

    ''' <summary>
    ''' Fills ListBox1 with each distinct payroll date, newest first. pFechaSer is stored as
    ''' YYYYMMDD, so characters 4-5, 6-7 and 0-3 give MM/DD/YYYY; values shorter than 8 characters
    ''' are listed unchanged, and errors leave the list empty.
    ''' </summary>
    Private Sub ShowFechas()

        ListBox1.Items.Clear()

        Dim d As String

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC;"
                Using X As New MySqlCommand(sql, M)
                    Using DT = X.ExecuteReader
                        Do While DT.Read
                            d = DT.Item("pFechaSer").ToString()

                            If d.Length >= 8 Then
                                f = d.Substring(4, 2) & "/" & d.Substring(6, 2) & "/" & d.Substring(0, 4)
                            Else
                                f = d
                            End If

                            ListBox1.Items.Add(f)

                        Loop
                    End Using
                End Using

            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds every QuickBooks account of bank type to ComboBox1. Setting answer to 6 tells
    ''' ListBox1_Click to stop, both when no bank account exists and when the search throws.
    ''' </summary>
    Private Sub SearchBankAccounts()
        Dim cont As Integer

        Try

            Objsearch1.Reset()
            Objsearch1.QueryType = 19    'Account
            Objsearch1.Search()

            For cont = 0 To Objsearch1.Results.Count - 1
                Account1.Reset()
                Account1.QBResponseAggregate = Objsearch1.Results(cont).Aggregate

                If Account1.AccountType = AccountTypeTypes.atBank Then
                    ComboBox1.Items.Add(Account1.AccountName)
                End If

            Next

            ' Existing items are not cleared here; only VerificarMismaCompania clears the list, so
            ' the Flagx guard keeps entries from being added twice.
            If ComboBox1.Items.Count < 1 Then
                MsgId = "QBWNoHayCuentaBanco"
                ErrMsgDialog.ShowDialog()
                answer = 6
                Return
            End If

        Catch
            ComboBox1.Text = "Ninguna Escogida aún"
            MsgId = "QBWAbrirsePrimero"
            ErrMsgDialog.ShowDialog()
            answer = 6

        End Try

    End Sub

    ''' <summary>
    ''' Stores the export target outside of loading; rb2 is hidden, so in practice only 1 is
    ''' written.
    ''' </summary>
    Private Sub rb1_CheckedChanged(sender As Object, e As EventArgs) Handles rb1.CheckedChanged
        If FlagStart Then Return
        Compdata.ExpQoP = 1
        CompdataXmlSaveNormal()
    End Sub

    Private Sub rb2_CheckedChanged(sender As Object, e As EventArgs) Handles rb2.CheckedChanged
        If FlagStart Then Return
        Compdata.ExpQoP = 2
        CompdataXmlSaveNormal()
    End Sub

    ''' <summary>
    ''' Saves the chosen account to sysdat inside a transaction, so a failed update is rolled back
    ''' and shown; ProcesarInterfase saves it again after a successful export.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Try

            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                ' Ahora se graba [sCtaBanco] en [sysdat].[sCtaBanco]
                ' Se utilizan transacciones ACID
                Using tx = M.BeginTransaction
                    Try
                        Using X = M.CreateCommand
                            X.Transaction = tx

                            ' ===> Se añade el SQL, los parámetros, y se ejecuta la consulta; todo en la transacción <===
                            sql = "UPDATE sysdat SET sCtaBanco=@ctaBanco LIMIT 1;"
                            X.CommandText = sql
                            X.Parameters.AddWithValue("@ctaBanco", ComboBox1.SelectedItem.ToString)
                            X.ExecuteNonQuery()

                        End Using
                        tx.Commit()

                    Catch ex As Exception
                        Try
                            tx.Rollback()

                        Catch
                        End Try
                        MsgBox(ex.Message)

                    End Try
                End Using

            End Using

        Catch ex As Exception
            valor = ex.Message
            WriteErrorLog()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the export steps in order, each reporting through answer: 7 cancels, 17 means unknown
    ''' payees are listed, and 6 means a QuickBooks failure while saving. pasoX is the resume point
    ''' for cOn = 1, pasoW skips the duplicate check, and pasoY is the common exit that re-enables
    ''' ub1 and shows Panel4 whenever ListBox2 has entries.
    ''' </summary>
    Private Sub ProcesarInterfase()

        ub1.Enabled = False

        ' On a resumed run the company, date and name checks already passed, so they are skipped.
        If cOn = 1 Then GoTo pasoX

        VerificarMismaCompania()

        If answer = 7 Then
            ub1.Enabled = True
            answer = 0
            Return
        End If

        Label8.Text = "Verificando que sea la misma compañía en Quickbooks"

        ProgressBar1.Value = 5 : Me.Refresh()

        FchTr = CStr(ListBox1.SelectedItem)
        ' Rejects a date already in otrainfo.oFechaTrasla: the FechaYaTrasladada dialog leaves its
        ' reply in answer, where 0 abandons the run and any other value continues with the export.
        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                sql = "SELECT oFechaTrasla FROM otrainfo"
                Using X As New MySqlCommand(sql, M)
                    Using dr = X.ExecuteReader
                        Do While dr.Read

                            If dr.IsDBNull(dr.GetOrdinal("oFechaTrasla")) Then Continue Do
                            Dim d = dr.Item("oFechaTrasla").ToString()
                            If d = FchTr Then

                                MsgId = "FechaYaTrasladada"
                                ErrMsgDialog.ShowDialog()

                                If answer = 0 Then
                                    GoTo pasoY
                                Else
                                    Exit Do
                                End If

                            End If
                        Loop
                    End Using
                End Using

            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            answer = 255
            Return
        End Try

        FchIn = CStr(ListBox1.SelectedItem)
        ' Rearranges MM/DD/YYYY into YYYYMMDD by taking characters 7-10, then 1-2, then 4-5, to
        ' match pagos.pFechaSer.
        FchIn = Mid(FchIn, 7, 4) & Mid(FchIn, 1, 2) & Mid(FchIn, 4, 2)

        Label8.Text = "Verificando que existan los Nombres de los Contratados"
        ProgressBar1.Value = 15 : Me.Refresh()

        ' answer 17 means the unmatched names are now in ListBox2 and Panel4 is open; the run
        ' stops there and waits for ub5.
        VerificarExistanEmp()

        If answer = 17 Then
            answer = 0
            Return
        ElseIf answer = 7 Then
            GoTo pasoY
        End If

pasoX:

        ' With ck2 set the check numbers become "To Print", so a duplicate check would have
        ' nothing to compare and is skipped; after "Usar" (Paso 33) the numbers were already checked.
        If ck1.Checked And Paso <> 33 Then
            If ck2.Checked Then
                GoTo pasoW
            End If
            ProgressBar1.Value = 20 : Me.Refresh()
            Label8.Text = "Verificando que no se dupliquen los números de cheques" : Me.Refresh()
            VerificarNumerosCheques()
            ' Without 33 the duplicates are shown in Panel4 and the run ends here with ub1 still
            ' disabled until ub2 ("Usar") or ub3 is pressed.
            If Paso <> 33 Then
                Return
            End If
        End If

pasoW:
        Label8.Text = "Salvando los Cheques"
        ProgressBar1.Value = 30 : Me.Refresh()

        SalvarLosCheques()
        ' A QuickBooks failure skips recording the date, so the same payroll can be exported
        ' again.
        If answer = 6 Then GoTo pasoY
        ProgressBar1.Value = 40 : Me.Refresh()

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                Using X = M.BeginTransaction()
                    ' The date is recorded only after the checks were written, so a later run
                    ' warns before exporting it again.
                    Using cmd = New MySqlCommand("INSERT INTO otrainfo (oFechaTrasla) VALUES (@fch);", M, X)
                        ' The payroll date the check at the start compares, not the print date SalvarLosCheques may put in FchTr.
                        cmd.Parameters.AddWithValue("@fch", CStr(ListBox1.SelectedItem))
                        cmd.ExecuteNonQuery()
                    End Using
                    X.Commit()
                End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
            GoTo pasoY
        End Try

        ProgressBar1.Value = 55 : Me.Refresh()

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                ' The chosen account is stored again so the next session starts with it selected.
                Using cmd = New MySqlCommand("UPDATE sysdat SET sCtaBanco=@cta LIMIT 1;", M)
                    f = CStr(ComboBox1.SelectedItem)
                    cmd.Parameters.AddWithValue("@cta", f)
                    cmd.ExecuteNonQuery()
                End Using

            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        answer = 0

pasoY:
        ' answer 7 means the run was cancelled, so the finished message is not shown.
        If answer <> 7 Then
            Label8.Text = "Proceso Terminado"
        End If

        ProgressBar1.Value = 0
        ub1.Enabled = True
        answer = 0

        Dim inn As Integer

        inn = ListBox2.Items.Count - 1

        ' After a resumed run ListBox2 still holds the skipped names, so the panel opens again
        ' with ub5 hidden, leaving only print and close.
        If inn > -1 Then
            Panel4.Visible = True
            ub5.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Checks that QuickBooks is open and holds the company already tied to this database. If
    ''' otrainfo has no row, has no oNombreComp column or cannot be read, the current QuickBooks
    ''' name is stored and the method returns without the later checks. A different name shows
    ''' ExpNoLaMismaComp, and only a reply of 1 continues.
    ''' </summary>
    Private Sub VerificarMismaCompania()
        Dim Ntra As String


        Try
            Company1.Get()
            Cname = UCase(Company1.CompanyName)
            c = Cname

        Catch
            ' QuickBooks could not be reached, so the bank list and Flagx are cleared and the next
            ' click on a date loads them again.
            ComboBox1.Items.Clear()
            ComboBox1.Text = ""
            ProgressBar1.Value = 0
            Label8.Text = "Proceso Cancelado"
            Flagx = False
            MsgId = "QBWAbrirsePrimero"
            ErrMsgDialog.ShowDialog()
            answer = 7
            Return
        End Try

        ' Clears any earlier reply so that only this method's result reaches ProcesarInterfase.
        answer = 0

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)
                Using X = New MySqlCommand("SELECT * FROM otrainfo LIMIT 1;", M)
                    Using dr = X.ExecuteReader
                        If Not dr.Read Then
                            SalvarNombre()
                            Return
                        End If
                        Try
                            Ntra = dr.Item("oNombreComp").ToString.ToUpper
                        Catch ex As Exception
                            SalvarNombre()
                            Return
                        End Try
                        If Ntra <> Cname Then
                            MsgId = "ExpNoLaMismaComp"
                            ErrMsgDialog.ShowDialog()
                            ' A reply of 1 returns with answer still 1, which ProcesarInterfase
                            ' treats as continue, and the 'Servicios Prestados' check below is
                            ' skipped.
                            If answer <> 1 Then
                                answer = 7
                            End If
                            Return
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            SalvarNombre()
            Return
        End Try

        ' === Verificar que exista la cuenta 'Servicios Prestados' en QB ===
        Try
            Objsearch1.Reset()
            Objsearch1.QueryType = 19    'Account
            Objsearch1.Search()

            Dim ServPres As Boolean = False

            For cont As Integer = 0 To Objsearch1.Results.Count - 1
                Account1.Reset()
                Account1.QBResponseAggregate = Objsearch1.Results(cont).Aggregate

                ' Compared ignoring case, unlike SearchCuenta, which needs an exact match.
                If String.Equals(Account1.AccountName, "Servicios Prestados", StringComparison.OrdinalIgnoreCase) Then
                    ServPres = True
                    Exit For
                End If
            Next

            If ServPres = False Then
                MsgId = "QBWNoCuentaServiciosPrestados"
                ErrMsgDialog.ShowDialog()
                answer = 7          ' Cancelar la exportación
                Return
            End If
        Catch cuentaEx As Exception
            MsgBox("Error verificando la cuenta 'Servicios Prestados' en QuickBooks:" & vbCrLf &
                   cuentaEx.Message)
            answer = 7
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new otrainfo row holding only the company name; a failure sets answer to 7 and is
    ''' both shown and logged.
    ''' </summary>
    Private Sub SalvarNombre()

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                Using Tx = M.BeginTransaction
                    Using cmd = New MySqlCommand("INSERT INTO otrainfo (oNombreComp) VALUES (@Nombre);", M, Tx)
                        cmd.Parameters.AddWithValue("@Nombre", Cname)
                        cmd.ExecuteNonQuery()
                        Tx.Commit()
                    End Using
                End Using
            End Using

        Catch ex As Exception
            answer = 7
            Try
                MessageBox.Show(ex.Message)
            Catch
            End Try
            valor = ex.Message
            WriteErrorLog()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the list of payee names for the chosen date, then removes every name that one of
    ''' three QuickBooks searches returns, leaving the remaining names to show in ListBox2.
    ''' </summary>
    Private Sub VerificarExistanEmp()

        Dim Ys As String
        Dim Zs As String

        Dim lstcontX As New List(Of String) From {}

        Me.Employee1.Reset()

        ListBox2.Items.Clear()
        ' lstcont is kept across runs, so it is cleared first.
        lstcont.Clear()

        ProgressBar1.Value = 10

        ' PASO 1: Leer contratados (MMDB)
        Try
            Using M As New MySqlConnection(GetMariaConString())
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                Ys = "SELECT pNombre, pInicial, pApePat, pApeMat FROM pagos WHERE pFechaSer = @Fecha ORDER BY pFechaSer DESC"

                Using cmd As New MySqlCommand(Ys, M)
                    cmd.Parameters.AddWithValue("@Fecha", FchIn)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            ' NULL columns become empty strings, so parseNombrePropio always
                            ' receives four strings.
                            Nn = If(dr.IsDBNull(dr.GetOrdinal("pNombre")), "", dr("pNombre").ToString().Trim())
                            Ni = If(dr.IsDBNull(dr.GetOrdinal("pInicial")), "", dr("pInicial").ToString().Trim())
                            Np = If(dr.IsDBNull(dr.GetOrdinal("pApePat")), "", dr("pApePat").ToString().Trim())
                            Nm = If(dr.IsDBNull(dr.GetOrdinal("pApeMat")), "", dr("pApeMat").ToString().Trim())

                            parseNombrePropio(Nn, Ni, Np, Nm)

                            Zs = Nn
                            lstcontX.Add(Zs.ToUpper)
                            lstcont.Add(Zs.ToUpper)
                        End While
                    End Using
                End Using
            End Using
            ' Each name ends up in lstcont twice, both copies upper-cased; each copy is dropped
            ' only when it equals a QuickBooks name that has been upper-cased and trimmed.
            lstcont.AddRange(lstcontX)
        Catch ex As Exception
            MessageBox.Show("Error leyendo pagos en MMDB: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            answer = 7
            Return
        End Try

        ProgressBar1.Value = 20

        ' PASO 2: Búsqueda Primaria (OtherName)
        Try
            Objsearch1.Reset()
            Objsearch1.QueryType = 101
            Objsearch1.SpecialQueryType = "OtherName"
            Objsearch1.Search()
            ' Each search result is loaded into the shared Qbobject1 to read its Name; a search
            ' that throws is ignored and leaves the list as it was.
            lstcont = lstcont.Where(Function(item) Not Objsearch1.Results.Any(Function(result)
                                                                                   Qbobject1.QBResponseAggregate = result.Aggregate
                                                                                   Dim nombreQB As String = Qbobject1.GetProperty("Name")
                                                                                   Return item.Trim() = nombreQB.ToUpper.Trim()
                                                                               End Function)).ToList()
        Catch
        End Try

        ProgressBar1.Value = 25

        ' PASO 3: Búsqueda Secundaria
        Try
            ' Objsearch1 is not reset here, so only QueryType and SpecialQueryType change before
            ' the next search.
            Objsearch1.QueryType = 2
            Objsearch1.SpecialQueryType = ""
            Objsearch1.Search()
            lstcont = lstcont.Where(Function(item) Not Objsearch1.Results.Any(Function(result)
                                                                                   Qbobject1.QBResponseAggregate = result.Aggregate
                                                                                   Dim nombreQB As String = Qbobject1.GetProperty("Name")
                                                                                   Return item.Trim() = nombreQB.ToUpper.Trim()
                                                                               End Function)).ToList()
        Catch
        End Try

        ProgressBar1.Value = 30

        ' PASO 4: Búsqueda Terciaria
        Try
            Objsearch1.QueryType = 1
            Objsearch1.SpecialQueryType = ""
            Objsearch1.Search()
            lstcont = lstcont.Where(Function(item) Not Objsearch1.Results.Any(Function(result)
                                                                                   Qbobject1.QBResponseAggregate = result.Aggregate
                                                                                   Dim nombreQB As String = Qbobject1.GetProperty("Name")
                                                                                   Return item.Trim() = nombreQB.ToUpper.Trim()
                                                                               End Function)).ToList()
        Catch
        End Try

        ' PASO 5: Mostrar no encontrados
        If lstcont.Count > 0 Then
            For Each JP As String In lstcont
                ' The same name is listed only once, although lstcont may hold it twice.
                If Not ListBox2.Items.Contains(JP) Then ListBox2.Items.Add(JP)
            Next

            ub5.Visible = True
            Panel4.Visible = True
            Panel4.BringToFront()
            answer = 17

        Else
            answer = 0
        End If

    End Sub

    ''' <summary>
    ''' Fetches all checks from QuickBooks once, then compares each non-empty pNumeroCk of the
    ''' chosen date with every check's RefNumber and lists the matches in ListBox2. With matches,
    ''' Panel4 asks the user and Paso stays 0 as ub1 set it; with none, Paso becomes 33.
    ''' </summary>
    Private Sub VerificarNumerosCheques()
        Dim cont As Integer

        Objsearch1.Reset()
        Objsearch1.QueryType = 9  ' QUERY_TYPE_CHECK
        Objsearch1.Search()

        Check1.Reset()

        ListBox2.Items.Clear() : TotCk = 0

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                ' Ahora se lee en MySQL 
                sql = "SELECT pNumeroCk FROM pagos WHERE pFechaSer=@f ORDER BY pFechaSer DESC"
                Using X = New MySqlCommand(sql, M)
                    X.Parameters.AddWithValue("@f", FchIn)
                    Using DR = X.ExecuteReader
                        Do While DR.Read
                            Nn = DR.Item("pNumeroCk").ToString

                            ' Rows without a stored check number cannot collide and are not
                            ' counted.
                            If Nn = "" Then
                                Continue Do
                            End If

                            TotCk += 1

                            For cont = 0 To Objsearch1.Results.Count - 1
                                Check1.QBResponseAggregate = Objsearch1.Results(cont).Aggregate

                                If Nn = Check1.RefNumber Then
                                    ListBox2.Items.Add(Nn)
                                    Exit For
                                End If
                            Next

                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' A read error returns without setting Paso.
            MessageBox.Show("Error leyendo Pagos en MMDB: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If ListBox2.Items.Count > 0 Then
            Label25.Text = "Los siguientes números de cheques ya aparecen en Quickbooks" & vbCrLf & vbCrLf &
                           "Si continúa, los mismos se utilizarán nuevamente." & vbCrLf & vbCrLf &
                           "Presione 'Usar' para continuar o puede Cancelar"
            ub2.Text = "Usar"
            ub3.Text = "Cancelar"
            Panel4.Visible = True
            Panel4.BringToFront()

            Return

        End If

        Paso = 33

    End Sub

    ''' <summary>
    ''' Writes one QuickBooks check per pagos row of the chosen date, skipping payees listed in
    ''' lstcont. Each amount field above zero becomes an expense line whose account SearchCuenta
    ''' finds or creates; answer 6 from SearchCuenta or a failed Check1.Add stops the whole run.
    ''' </summary>
    Private Sub SalvarLosCheques()

        ' Loads all accounts once; SearchCuenta scans these results and refreshes them after it
        ' adds an expense account.
        Objsearch1.Reset()
        Objsearch1.QueryType = 19    'Accounts
        Objsearch1.Search()

        ' Starting check number; a blank or non-numeric entry gives 0, which becomes 1.
        valz = Val(tbCheckNo.Text)
        If valz = 0 Then valz = 1

        ' A date typed in mbFecImp replaces the payroll date as the transaction date; with the
        ' field empty Val gives 0 and FchTr stays as picked in ListBox1.
        If Val(Mid(Me.mbFecImp.Text, 1, 2)) > 0 Then
            Me.FchTr = FormatFecha(mbFecImp.Text)
        End If

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                sql = "SELECT COUNT(*) AS Cnt FROM pagos WHERE pFechaSer=@f"
                Using X = New MySqlCommand(sql, M)
                    X.Parameters.AddWithValue("@f", FchIn)
                    Dim cnt = X.ExecuteScalar()
                    TotCk = If(IsDBNull(cnt), 0, CInt(cnt))
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show("Error contando cheques: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ClearTotales()

        Try
            Using M As New MySqlConnection(GetMariaConString)
                M.Open()
                M.ChangeDatabase(CompanyInUse)

                ' Ya se lee en MySQL 
                sql = "SELECT * FROM pagos WHERE pFechaSer=@f ORDER BY pFechaSer DESC"
                Using X = New MySqlCommand(sql, M)
                    X.Parameters.AddWithValue("@f", FchIn)
                    Using DR = X.ExecuteReader
                        Do While DR.Read

                            ' Each row starts a fresh check, so expense lines are numbered from 0
                            ' again.
                            Valw = 0

                            ' Indica si hay retenciones del 10% que se agrupan en una sola línea
                            Dim esRenta10 As Boolean = False

                            Nn = DR.Item("pNombre").ToString
                            Ni = DR.Item("pInicial").ToString
                            Np = DR.Item("pApePat").ToString
                            Nm = DR.Item("pApeMat").ToString
                            parseNombrePropio(Nn, Ni, Np, Nm)

                            ' Se omiten los contratados cuyo nombre (TRIM + ToUpper) aparece en lstcont
                            Dim seOmito As Boolean = False
                            ' On a resumed run lstcont holds the unmatched names (ListBox2 may have
                            ' been cleared for the check numbers), so those payees get no check;
                            ' names are compared trimmed and upper-cased.
                            For Each item In lstcont
                                If Nn.Trim().ToUpper() = item.ToString().Trim().ToUpper() Then
                                    seOmito = True
                                    Exit For
                                End If
                            Next
                            If seOmito Then Continue Do

                            ' pComAdic is kept in valor1 and becomes the memo just before Add.
                            valor1 = DR.Item("pComAdic").ToString

                            Check1.Reset()
                            Check1.PayeeName = Nn
                            Check1.TransactionDate = FchTr
                            Check1.AccountName = CStr(ComboBox1.SelectedItem)

                            ' Maps each pagos amount column to the QuickBooks account that
                            ' receives it; two columns share "Regalías" and two share "Cargos
                            ' Bancarios e Intereses", so such amounts become separate lines on the
                            ' same account.
                            Dim servicios = New List(Of Tuple(Of String, String)) From {
                                Tuple.Create("pTServPres", "Servicios Prestados"),
                                Tuple.Create("pSPresCorp", "Servicios Prestados Corp"),
                                Tuple.Create("pComision", "Comisiones"),
                                Tuple.Create("pRenta", "Renta"),
                                Tuple.Create("pDividendos", "Dividendos"),
                                Tuple.Create("pDistSocie", "Distr Sociedades"),
                                Tuple.Create("pOtrosPagos", "Otros Pagos"),
                                Tuple.Create("pReditoBruto", "Redito Bruto"),
                                Tuple.Create("pPagIndem", "Pago Indemnización"),
                                Tuple.Create("pVentaPropi", "Venta Propiedad"),
                                Tuple.Create("pRegalias", "Regalías"),
                                Tuple.Create("pSalarJorn", "Salarios Jornales"),
                                Tuple.Create("pEspectaculos", "Espectáculos"),
                                Tuple.Create("pRegalias135", "Regalías"),
                                Tuple.Create("pInt102305", "Cargos Bancarios e Intereses"),
                                Tuple.Create("pInt102304", "Cargos Bancarios e Intereses"),
                                Tuple.Create("pDivFoLey8", "Dividendos Fomento Ley 8"),
                                Tuple.Create("pDistPlnPen", "Dist Plan Pensiones"),
                                Tuple.Create("pRemEqDep", "Remuneración Eq Deportes")
                            }

                            For Each srv In servicios
                                ' Val treats empty or non-numeric values as 0, so those columns
                                ' add no line.
                                If Val(DR.Item(srv.Item1)) > 0 Then
                                    ct = Val(DR.Item(srv.Item1))
                                    valor = srv.Item2 : SearchCuenta()
                                    If answer = 6 Then Return
                                    SaveChequeNow()
                                End If
                            Next

                            ' --- BLOQUE A: Retenciones 10% -> Se agrupan en una única línea ---
                            valCal10 = 0 ' Reiniciamos el acumulador grupal de Renta 10% para este contratado.
                            ' Each withholding column still goes through SearchCuenta so the
                            ' account exists, but the amounts are only summed into valCal10; for
                            ' example 15.00 in pServPresR and 5.00 in pComisionR give a single
                            ' line of -20.00 below.
                            Dim retenciones10 = New List(Of String) From {
                                "pServPresR", "pSPresCorpR", "pComisionR", "pRentaR", "pDividendosR", "pDistSocieR", "pOtrosPagosR", "pReditoBrutoR", "pPagIndemR", "pVentaPropiR", "pRegaliasR", "pSalarJornR", "pEspectaculosR", "pRegalias135R", "pInt102305R", "pInt102304R", "pDivFoLey8R", "pDistPlnPenR", "pRemEqDepR"
                            }

                            For Each campoR As String In retenciones10
                                If Val(DR.Item(campoR)) > 0 Then
                                    ct = Val(DR.Item(campoR))
                                    ' AnoInUse is the current year taken in Load, not the year of
                                    ' the payroll.
                                    If AnoInUse >= 2019 Then
                                        valor = "Retención 10%"
                                    Else
                                        valor = "Retención 7%"
                                    End If
                                    SearchCuenta()
                                    If answer = 6 Then Return
                                    ' Sumamos al acumulador interno en lugar de grabar el item directamente
                                    valCal10 += ct
                                    esRenta10 = True
                                End If
                            Next

                            ' --- BLOQUE B: Generamos UNA SOLA línea para Retención 10% si alguna de las categorías de Renta 10 generó importe para este contratado ---
                            If esRenta10 Then
                                If AnoInUse >= 2019 Then
                                    valor = "Retención 10%"
                                Else
                                    valor = "Retención 7%"
                                End If

                                ' The summed amount goes through SaveChequeNow, which makes it
                                ' negative because of the withholding account name.
                                ct = valCal10

                                SaveChequeNow()
                            End If

                            ' --- BLOQUE C: Retenciones Fijas (Ded Fija 1-4) y Pagos Adicionales ---
                            Dim fijas = New Tuple(Of String, String)() {
                                Tuple.Create("pDedFij1", "Ded Fija 1"),
                                Tuple.Create("pDedFij2", "Ded Fija 2"),
                                Tuple.Create("pDedFij3", "Ded Fija 3"),
                                Tuple.Create("pDedFij4", "Ded Fija 4")
                            }
                            For Each fija In fijas
                                ' SaveChequeNow turns these amounts negative, the same as the
                                ' withholding line.
                                If Val(DR.Item(fija.Item1)) > 0 Then
                                    ct = Val(DR.Item(fija.Item1))
                                    valor = fija.Item2 : SearchCuenta()
                                    If answer = 6 Then Return
                                    SaveChequeNow()
                                End If
                            Next

                            ' The columns pPagAdic1 to pPagAdic4 all go to "Otros Costos", one
                            ' line each.
                            For i As Integer = 1 To 4
                                Dim campoPA As String = "pPagAdic" & i
                                If Val(DR.Item(campoPA)) > 0 Then
                                    ct = Val(DR.Item(campoPA))
                                    valor = "Otros Costos"
                                    SearchCuenta()
                                    If answer = 6 Then Return
                                    SaveChequeNow()
                                End If
                            Next

                            Check1.Memo = DR.Item("pComAdic").ToString

                            valor9 = DR.Item("pNumeroCk").ToString

                            valor4 = " "
                            ' When a start number was typed, rows without a stored number get
                            ' consecutive numbers, so a start of 100 gives 100, 101, 102.
                            ' Otherwise a stored number is kept while ck2 is clear, ck2 gives "To
                            ' Print", and a row with no stored number and no start number keeps a
                            ' single space.
                            If tbCheckNo.Text.Trim <> "" And valor9 = "" Then
                                valor4 = Trim(Str(valz)) : valz += 1
                            Else
                                If Not ck2.Checked Then
                                    If valor9 <> "" Then valor4 = valor9 : GoTo pasoV
                                End If
                                If ck2.Checked Then valor4 = "To Print"
                            End If
pasoV:
                            Check1.RefNumber = valor4
                            Check1.Memo = valor1
                            Try
                                ' A failed Add shows the check's payee, number and total, then
                                ' answer 6 ends the run so the date is not recorded.
                                Check1.Add()

                            Catch ex As Exception
                                Dim detalle = "ERROR al añadir cheque en QBW:" & vbCrLf &
                                              "PayeeName: " & Check1.PayeeName & vbCrLf &
                                              "RefNumber: " & Check1.RefNumber & vbCrLf &
                                              "Total: " & Check1.Amount.ToString() & vbCrLf &
                                              "Detalle mensaje: " & ex.Message

                                MessageBox.Show(detalle, "QuickBooks Error",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)

                                answer = 6
                                Return
                            End Try

                        Loop

                    End Using
                End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Looks for an account named exactly valor among the results of the last account search, and
    ''' leaves it loaded in Account1 when found. A missing "Retención 7%", "Retención 10%" or
    ''' "Ded Fija n" (the names SalvarLosCheques uses) is added as an other-current-liability account; any other name is added
    ''' as an expense account and the search is run again. answer 6 reports a failure to add.
    ''' </summary>
    Private Sub SearchCuenta()
        Dim cont As Integer

        answer = 0

        Account1.Reset()
        b = ""

        ' The account list is read again, so a liability account added for an earlier payee is found.
        Objsearch1.Search()
        For cont = 0 To Objsearch1.Results.Count - 1
            Account1.QBResponseAggregate = Objsearch1.Results(cont).Aggregate  'Load the Account's object aggregate.
            ' Exact, case-sensitive match.
            If Account1.AccountName = valor Then Exit Sub
        Next

        Account1.Reset()

        Try
            If valor = "Retención 7%" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            ElseIf valor = "Retención 10%" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            ElseIf valor = "Ded Fija 1" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            ElseIf valor = "Ded Fija 2" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            ElseIf valor = "Ded Fija 3" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            ElseIf valor = "Ded Fija 4" Then
                Account1.AccountName = valor
                Account1.AccountType = AccountTypeTypes.atOtherCurrentLiability
                Account1.Add()
                Exit Sub
            End If
        Catch
        End Try

        Try
            ' ==========================================================================
            'Add new account
            ' ==========================================================================
            Account1.AccountName = valor
            Account1.AccountType = AccountTypeTypes.atExpense
            Account1.Add()

            ' RefId will be in outgoing state; no need to flush it
            ' to the aggregate in order to retrieve it.
            b = Account1.RefId

            ' Refreshes the results so later calls in this run find the new account instead of
            ' adding it again.
            Objsearch1.Reset()
            Objsearch1.QueryType = 19    'Accounts
            Objsearch1.Search()

        Catch
            MsgBox("QBWInterfase..." & vbCrLf & Err.Description, MsgBoxStyle.OkOnly, Err.Number)
            answer = 6
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Appends an expense line to Check1 for ct on account valor at index Valw. Withholding and
    ''' fixed-deduction names are written as negative, so they reduce the check total. All amounts
    ''' are rounded to cents away from zero, so 12.345 becomes 12.35 and a 12.345 withholding
    ''' becomes -12.35.
    ''' </summary>
    Private Sub SaveChequeNow()

        Check1.Expenses.Add(New ExpenseLine)
        Check1.Expenses(Valw).AccountName = valor

        Dim monto As Decimal = ct

        If valor = "Retención 7%" OrElse valor = "Retención 10%" OrElse
           valor = "Ded Fija 1" OrElse valor = "Ded Fija 2" OrElse
           valor = "Ded Fija 3" OrElse valor = "Ded Fija 4" Then
            monto = -monto
        End If

        monto = Decimal.Round(monto, 2, MidpointRounding.AwayFromZero)

        Check1.Expenses(Valw).Amount = CStr(monto)

        ' valor is cleared after each line; every caller sets it again before the next call.
        valor = ""
        Valw += 1

    End Sub

    ''' <summary>
    ''' Accepts an empty field or 6 or 8 digits, since the mask leaves prompt and literal characters
    ''' out of Text. Otherwise, or when VerificarFecha sets tr to 255, the value saved on Enter is
    ''' restored and focus stays in the field.
    ''' </summary>
    Private Sub CheckFecha(sender As Object, e As CancelEventArgs) Handles mbFecImp.Validating

        If FlagStart Then Return

        If mbFecImp.Focused = True Then

            f = mbFecImp.Text
            If f = "" Then Return
            If Len(f) <> 6 And Len(f) <> 8 Then
                mbFecImp.Text = CurValue : mbFecImp.Focus()
                Return
            End If
            VerificarFecha(f)
            If tr = 255 Then
                mbFecImp.Text = CurValue : mbFecImp.Focus()
                Return
            End If
            mbFecImp.Text = f
        End If

    End Sub

    ''' <summary>
    ''' The keypad plus key clears the date field.
    ''' </summary>
    Private Sub SetVarFecha(sender As Object, e As KeyEventArgs) Handles mbFecImp.KeyUp
        If e.KeyCode <> Keys.Add Then Return
        sender.text = ""
    End Sub

    Private Sub mbFecImp_Enter(sender As Object, e As EventArgs) Handles mbFecImp.Enter

        ' Saved here so CheckFecha can restore the previous value when a typed date is rejected.
        CurValue = mbFecImp.Text

    End Sub

    ''' <summary>
    ''' Prints ListBox2 as a PDF list: a title at y 780, a gap of two lines, then one name every 12
    ''' units. After 55 names, if more remain, page 1 of NoBorrar.pdf is appended and writing
    ''' restarts at the top, so 120 names print as 55, 55 and 10. Blank entries are skipped but
    ''' still advance the progress bar.
    ''' </summary>
    Private Sub PrintExpEmpleados()
        Dim MyPDF As Imprimir
        Dim d As Integer


        FileToOpen = AppDir & "NoBorrar.pdf"

        If Not File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        PTy = 0 : MargL = 0 : MargR = 0 : MargT = 0 : MargB = 0

        valor = "Empleados a verificar en QuickBooks"

        Dim lf As Integer = 40
        Dim Ty As Integer = 780
        Dim Ly As Integer = 12

        Dim Limit As Integer = 55
        Dim oLm As Integer = 0
        Dim cPage As Integer = 1

        MyPDF = Imprimir

        MyPDF.InitializePDFControl()
        MyPDF.ProgressBar1.Value = 0

        MyPDF.PdfPrinter.Document.CurrentPageNo = 1

        cux = lf
        cuy = Ty
        b = "Empleados a verificar en QuickBooks"

        MyPDF.PdfPrinter.Document.Font = New Gnostice.PDFOne.PDFFont(CType(5, Gnostice.PDFOne.StdType1Font), 11)
        MyPDF.PdfPrinter.Document.WriteText(b, cux, cuy)

        cuy -= (Ly * 2)

        oLm = 0

        For d = 0 To ListBox2.Items.Count - 1

            b = ListBox2.Items(d).ToString.Trim
            If b = "" Then GoTo Step2
            cux = lf
            MyPDF.PdfPrinter.Document.Font = New Gnostice.PDFOne.PDFFont(CType(1, Gnostice.PDFOne.StdType1Font), 9)
            MyPDF.PdfPrinter.Document.WriteText(b, cux, cuy)
            cuy -= Ly

            oLm += 1
            If oLm >= Limit AndAlso d < ListBox2.Items.Count - 1 Then
                MyPDF.PdfPrinter.Document.AppendPagesFrom(FileToOpen, 1)
                cPage += 1
                MyPDF.PdfPrinter.Document.CurrentPageNo = cPage
                cuy = Ty
                oLm = 0
            End If

Step2:
            Try
                MyPDF.ProgressBar1.Value = CInt(((d + 1) / ListBox2.Items.Count) * 100)
            Catch
            End Try
        Next

        MyPDF.PrintNow()
        MyPDF.ProgressBar1.Value = 0
        MyPDF = Nothing

    End Sub

    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click

        ' An empty selection (Nothing) compares equal to "" here, so this message also covers the
        ' case where nothing is selected.
        If ListBox1.SelectedItem = "" Then
            MsgId = "QBWSelectUnaNominaPrimero"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        ' Blocks processing while the combo shows only the placeholder or nothing is selected.
        If ComboBox1.SelectedItem = "Ninguna Escogida aún" Or ComboBox1.SelectedItem = "" Then
            MsgId = "QBWNoHayCuentaBanco"
            ErrMsgDialog.ShowDialog()
            Return
        End If


        cOn = 0
        Paso = 0
        ' The duplicates panel's captions go back to the names panel's (print, close) for a new run.
        ub2.Text = "Imprimir" : ub3.Text = "Cerrar"

        ProcesarInterfase()

    End Sub

    ''' <summary>
    ''' Prints the unmatched names ListBox2 holds; as "Usar" on the duplicate check numbers it goes
    ''' on with the export from the check-number step, with the same numbers.
    ''' </summary>
    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        If ub2.Text = "Usar" Then Panel4.Visible = False : ListBox2.Items.Clear() : Paso = 33 : cOn = 1 : ProcesarInterfase() : Return
        usepage = "PrintExpEmpleados"

        PrintExpEmpleados()

    End Sub

    ''' <summary>
    ''' Closes the panel and clears Paso, so a new run must pass the duplicate check again.
    ''' </summary>
    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        Paso = 0
        Panel4.Visible = False

        ub1.Enabled = True

        ProgressBar1.Value = 0

        tbCheckNo.Focus()

    End Sub

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Continues after unmatched names: cOn = 1 makes ProcesarInterfase skip to the check-number
    ''' step, and SalvarLosCheques leaves out the payees still in lstcont. Label25 is rewritten
    ''' first so the panel shown at the end says the other checks were exported.
    ''' </summary>
    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        Label25.Text = "Los nombres de los siguientes Contratados no" & vbCrLf &
                       "aparecen exactos en Quickbooks o en este Programa." & vbCrLf & vbCrLf &
                       "Los nombres y apellidos tienen que estar indénticos" & vbCrLf &
                       "tanto en este programa como en Quickbooks." & vbCrLf & vbCrLf &
                       "Ya es exportaron todos los demas cheques que tenían" & vbCrLf &
                       "Nombres y Apellidos Correctos, entre estos cheques manualmente."

        Panel4.Visible = False
        cOn = 1
        ProcesarInterfase()
    End Sub

End Class
