Imports MySqlConnector
Imports System.ComponentModel

Partial Public Class Contratados
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maintains contratados records: it validates a record before saving, derives years and months
    ''' of service from the hire date, and lets the user find, sort or reorder codes. Validation
    ''' runs field by field and stops at the first failure, reporting through ErrMsgDialog after
    ''' setting Variables.MsgId. The type-ahead handlers for the code, department, project and
    ''' category boxes share the form field cog. It holds the last list item matched by prefix and
    ''' is applied when Return, Tab or leaving the box confirms it. Both the column sort from
    ''' ListBox2 and drag-and-drop in ListBox1 end by rewriting cContSort for every code in the new
    ''' order. Nearly all intermediate values pass through shared fields of Variables, so a
    ''' handler's result often sits in Variables.valor, valor1 or valor2 rather than in a local.
    ''' </summary>
    Private Sub VerifyCompleteC()
        ' Required fields are checked in a fixed order and the sub stops at the first empty one,
        ' so each call shows one message and focus lands on that field.
        If tbCodigo.Text = "" Then 'empty code
            Variables.MsgId = "EmpFaltaCodigo"
            MsgCampoReq()
            tbCodigo.Focus()
            Exit Sub
        End If
        If tbNombre.Text = "" Then 'Empty name
            Variables.MsgId = "EmpFaltaNombre"
            MsgCampoReq()
            tbNombre.Focus()
            Exit Sub
        End If
        If tbDirP1.Text = "" Then 'Empty Dir
            Variables.MsgId = "EmpFaltaDir1"
            MsgCampoReq()
            tbDirP1.Focus()
            Exit Sub
        End If
        If tbMunP.Text = "" Then 'empty mun
            Variables.MsgId = "EmpFaltaMun"
            MsgCampoReq()
            tbMunP.Focus()
            Exit Sub
        End If
        If tbPaisP.Text = "" Then 'empty pais
            Variables.MsgId = "EmpFaltaPais"
            MsgCampoReq()
            tbPaisP.Focus()
            Exit Sub
        End If
        If mZipP.Text = "" Then 'empty zip
            Variables.MsgId = "EmpFaltaZip"
            MsgCampoReq()
            mZipP.Focus()
            Exit Sub
        End If
        If mNumSS.Text = "" Then 'empty ss num
            Variables.MsgId = "EmpFaltaSS"
            MsgCampoReq()
            mNumSS.Focus()
            Exit Sub
        End If
        If mFecIng.Text = "" Then 'empty fecha ing
            Variables.MsgId = "EmpFaltaFecIng"
            MsgCampoReq()
            mFecIng.Focus()
            Exit Sub
        End If

        ' mFecIng is read with characters 3-4 as the month, the same layout PullYearMonth uses.
        ' Example: "15132020" gives Val("13") = 13, which is above 12, so the date is rejected.
        ' Only the month is range-checked here; whether the rest forms a date is left to
        ' PullYearMonth's conversion.
        Variables.c = mFecIng.Text 'month check
        If Val(Mid(Variables.c, 3, 2)) > 12 Then 'Month > 12 - fech incorrect
            Variables.MsgId = "FechaIncorrecta"
            MsgCampoReq()
            mFecIng.Focus()
            Exit Sub
        End If
        If tbDep.Text = "" Then 'Departamaneto
            Variables.MsgId = "EmpFaltaDep"
            MsgCampoReq()
            tbDep.Focus()
            Exit Sub
        End If

        ' *** Last Name required for Persona (rb1) ***
        If rb1.Checked = True Then
            ' For rb1 the paternal surname must be non-blank after trimming, so spaces alone count
            ' as empty.
            If Trim(tbApePat.Text) = "" Then
                Variables.MsgId = "EmpFaltaApell"
                MsgCampoReq()
                tbNombre.Focus()
                Exit Sub
            End If
        End If

        ' tbRelevo is optional: an empty box passes, but once anything is typed it must be at
        ' least 11 characters.
        If tbRelevo.Text <> "" And tbRelevo.TextLength < 11 Then
            Variables.MsgId = "NumRelevo11"
            MsgCampoReq()
            tbRelevo.Focus()
            Exit Sub
        End If

        ' With rb2 checked, the initial and both surnames must all be blank. The three are joined
        ' and trimmed, so any non-space character in any of them rejects the record.
        If rb2.Checked = True And Trim(tbInicial.Text + tbApePat.Text + tbApeMat.Text) <> "" Then
            Variables.MsgId = "EmpEsCorpNoApellido"
            MsgCampoReq()
            mFecIng.Focus()
            Exit Sub
        End If

        ' *** SS Number Duplicity Control ***
        Try
            ' The SS number goes in as a parameter and is compared with UPPER on both sides, so
            ' letter case never hides a duplicate.
            Variables.valor = mNumSS.Text
            Using MariaDB As New MySqlConnection(Database.GetMariaConString)
                MariaDB.Open()
                MariaDB.ChangeDatabase(Variables.CompanyInUse)
                Dim SqlCmdString As String = "SELECT codigo, cSegSoc FROM contratados WHERE UPPER(cSegSoc) = UPPER(@ss);"
                Using MariaDBCommand As New MySqlCommand(SqlCmdString, MariaDB)
                    MariaDBCommand.Parameters.AddWithValue("@ss", Variables.valor)
                    Using reader As MySqlDataReader = MariaDBCommand.ExecuteReader()
                        While reader.Read()
                            Dim ss As String = reader("codigo").ToString()
                            ' A row belonging to the code being edited is ignored, so updating a
                            ' record does not report its own SS number. Any other code with the
                            ' same number is a duplicate, and that code is left in
                            ' Variables.b for the message.
                            If ss.Trim().ToUpper() <> tbCodigo.Text.Trim().ToUpper() Then
                                Variables.b = ss
                                MariaDB.Close()
                                Variables.MsgId = "DuplicateEmpSS"
                                ErrMsgDialog.ShowDialog()
                                Variables.answer = 22
                                mNumSS.Focus()
                                Exit Sub
                            End If
                        End While
                    End Using
                End Using
            End Using
        Catch ex As System.Exception
            ' A database error is only shown; the sub then continues to the final focus, as on
            ' success.
            MsgBox(ex.Message)
        End Try
10:
        ' Reached when every check passed or the duplicate lookup failed; Variables.answer is not
        ' changed on this path.
        tbCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Runs when the hire-date box loses focus and writes the service time into tbAnoServ as
    ''' years:months.
    ''' </summary>
    Private Sub PullYearMonth(sender As Object, e As EventArgs) Handles mFecIng.Leave
        ' Mono raises Leave again on the box when the MDI window is reactivated after a dialog
        ' while focus stays in it: only a Leave to another control counts.
        If ActiveControl Is mFecIng Then Exit Sub
        Variables.c = mFecIng.Text
        Try
            Variables.c = mFecIng.Text
            ' Characters 3-4 come first, then 1-2, then 5-8, so "15032020" becomes "03/15/2020".
            ' FormatDateTime needs a date, so text that cannot be read as one lands in Catch,
            ' which clears the box and refocuses it.
            Variables.Fech1 = Mid(Variables.c, 3, 2) + "/" + Mid(Variables.c, 1, 2) + "/" + Mid(Variables.c, 5, 4)
            Variables.Fech1 = FormatDateTime(Variables.Fech1, DateFormat.ShortDate)
        Catch
            Variables.MsgId = "FechaIncorrecta"
            ErrMsgDialog.ShowDialog()
            mFecIng.Text = ""
            mFecIng.Focus()
            Exit Sub
        End Try
        ' FechaDiff with "m" gives the months from the hire date to today, and that count drives
        ' all the formatting below.
        Variables.Fech2 = FormatDateTime(Today, DateFormat.ShortDate)
        Variables.x = DratavioFunctions.FechaDiff("m", Variables.Fech1, Variables.Fech2)
        Variables.valz = Variables.x
        ' Under 10 months the years are "00" and the months take a leading zero, so 7 months gives
        ' "00:07" and 0 gives "00:00".
        If Variables.valz = 0 Then
            Variables.valor1 = "00"
            Variables.valor2 = "00"
        ElseIf Variables.valz < 10 Then
            Variables.valor1 = "00"
            Variables.valor2 = "0" + Trim(Str(Variables.valz))
        Else
            ' From 10 months on, the count is divided by 12 and the whole years are the text
            ' before the decimal point of the quotient. Example: 30 months gives 2.5, so the years
            ' are 2 and the remainder is 30 - 2 * 12 = 6 months.
            Variables.b = Variables.valz / 12
            If InStr(Variables.b, ".") > 0 Then
                If Len(Variables.b) > 1 Then
                    Variables.i2 = InStr(Variables.b, ".")
                    Variables.b1 = Mid(Variables.b, 1, Variables.i2 - 1)
                End If
            Else
                ' An exact quotient has no decimal point, so the months are "00" and the jump to
                ' 223 skips the remainder step. For example, 24 months gives 2 years and "00".
                If Variables.b < 10 Then
                    Variables.valor1 = "0" + Variables.b
                Else
                    Variables.valor1 = Variables.b
                End If
                Variables.valor2 = "00"
                GoTo 223
            End If
            If Variables.b1 < 10 Then
                Variables.valor1 = "0" + Variables.b1
            Else
                Variables.valor1 = Variables.b1
            End If
            ' These are the months left over after the whole years are taken out.
            Variables.b = Variables.valz - (Variables.b1 * 12)
            If Variables.b < 10 Then
                Variables.valor2 = "0" + Variables.b
            Else
                Variables.valor2 = Variables.b
            End If
        End If
223:
        ' FlagStart is raised only while tbAnoServ is written by code and lowered right after. The
        ' same pattern wraps every text change this form makes by code.
        Variables.FlagStart = True
        tbAnoServ.Text = Variables.valor1 + ":" + Variables.valor2
        Variables.FlagStart = False
    End Sub

    ''' <summary>
    ''' Shows the message named by Variables.MsgId and leaves Variables.answer at 22; every
    ''' required-field failure in VerifyCompleteC ends here.
    ''' </summary>
    Private Sub MsgCampoReq()
        ErrMsgDialog.ShowDialog()
        Variables.answer = 22
    End Sub
    ''' <summary>
    ''' An empty address passes. Otherwise DratavioFunctions.EmailAddressCheck decides, and a rejected
    ''' address gets the focus back after the message.
    ''' </summary>
    Private Sub ValidatingEmail(sender As Object, e As CancelEventArgs) Handles tbEmail.Validating
        If tbEmail.Text <> "" Then
            If DratavioFunctions.EmailAddressCheck(tbEmail.Text) = False Then
                Variables.MsgId = "WrongEmail"
                ErrMsgDialog.ShowDialog()
                tbEmail.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the chosen column caption into its contratados column, reorders all codes by that
    ''' column and stores each code's new position in cContSort.
    ''' </summary>
    Private Sub ListBox2_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListBox2.DoubleClick
        'I need to use the variable ,  instead of current selected item, to avoid problems with other languages
        Variables.valor = ListBox2.SelectedItem
        ' Only exact caption matches are translated; a caption not in this list is used as the
        ' column name unchanged.
        If Variables.valor = "Código" Then Variables.valor = "codigo"
        If Variables.valor = "Nombre Contratado" Then Variables.valor = "cNombre"
        If Variables.valor = "Apellido Paterno Contratado" Then Variables.valor = "cApePat"
        If Variables.valor = "Apellido Materno Contratado" Then Variables.valor = "cApeMat"
        If Variables.valor = "Pueblo/Ciudad" Then Variables.valor = "cCiud"
        If Variables.valor = "País" Then Variables.valor = "cPais"
        If Variables.valor = "Zona Postal" Then Variables.valor = "cZip"
        If Variables.valor = "Número de Seguro Social" Then Variables.valor = "cSegSoc"
        If Variables.valor = "Fecha de Ingreso" Then Variables.valor = "cFechaIng"
        If Variables.valor = "Departamento" Then Variables.valor = "cDepartamento"
        If Variables.valor = "Proyecto" Then Variables.valor = "cProyecto"
        If Variables.valor = "Categoría" Then Variables.valor = "cCategoria"
        If Variables.valor = "Tipo por Hora 1" Then Variables.valor = "cTipo1"
        If Variables.valor = "Tipo por Hora 2" Then Variables.valor = "cTipo2"
        If Variables.valor = "Tipo por Hora 3" Then Variables.valor = "cTipo3"
        If Variables.valor = "Cantidad Fija" Then Variables.valor = "cSueldo"
        If Variables.valor = "Tipo de Servicio" Then Variables.valor = "cPuesto"
        If Variables.valor = "Años y Meses de Servicio" Then Variables.valor = "cTiempoSer"
        If Variables.valor = "Licencia" Then Variables.valor = "cLicencia"
        If Variables.valor = "Teléfono Residencia" Then Variables.valor = "cTelVoz"
        If Variables.valor = "Teléfono Fax" Then Variables.valor = "cTelFax"
        If Variables.valor = "Teléfono Emergencia" Then Variables.valor = "cTelEmer"
        If Variables.valor = "Deducción Fija 1" Then Variables.valor = "cDedFija1"
        If Variables.valor = "Deducción Fija 2" Then Variables.valor = "cDedFija2"
        If Variables.valor = "Deducción Fija 3" Then Variables.valor = "cDedFija3"
        If Variables.valor = "Deducción Fija 4" Then Variables.valor = "cDedFija4"
        Try
            ' WorkList is cleared first so that codes from an earlier sort are not added twice.
            Variables.WorkList.Clear()
            Using MariaDB As New MySqlConnection(Database.GetMariaConString)
                MariaDB.Open()
                ' A column name cannot be a parameter, so it is wrapped in backticks with any
                ' backtick inside doubled. This keeps it a single identifier.
                Dim SqlCmdString As String = "SELECT codigo FROM contratados ORDER BY `" + Replace(Variables.valor, "`", "``") + "`"
                Using MariaDBCommand As New MySqlCommand(SqlCmdString, MariaDB)
                    Using reader As MySqlDataReader = MariaDBCommand.ExecuteReader()
                        Do While reader.Read()
                            Variables.WorkList.Add(reader("codigo").ToString())
                        Loop
                    End Using
                End Using
            End Using

            ' From here Variables.valor holds each code instead of the column name. valx is the
            ' 1-based position, TotEmpActiveID is called after it is set, and the
            ' Variables.IDNumber it leaves is what goes into cContSort. The code itself is escaped
            ' with MySqlHelper.EscapeString.
            For Variables.i = 0 To Variables.WorkList.Count - 1
                Variables.valor = Variables.WorkList(Variables.i)
                Variables.valx = Variables.i + 1
                Variables.TotEmpActiveID()
                Database.sql = "UPDATE contratados SET cContSort='" & Variables.IDNumber & "'" + " WHERE codigo='" & MySqlHelper.EscapeString(Variables.valor) & "'"
                Database.ExecuteMariaSQLCmd(Database.sql)
            Next
            ' The records are reread and the active list refilled so ListBox1 shows the new order.
            Database.ReadContratado()
            FillActiveList()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        ' Undoes ub03_Click: Panel3 is hidden and SetControlOn is called in place of the
        ' SetControlOFF made there.
        Panel3.Visible = False
        SetControlOn()
        tbCodigoS.Focus()
    End Sub

    ''' <summary>
    ''' Type-ahead over ListBox1: each key selects the first item starting with the typed text and
    ''' remembers it in cog, and Return or Tab then loads the remembered code.
    ''' </summary>
    Private Sub tbCodigos_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbCodigoS.KeyUp
        If ListBox1.Items.Count - 1 > -1 Then
            ListBox1.SetSelected(0, False)
        End If
        If tbCodigoS.Text = "" Then Exit Sub
        ' Return and Tab act alike. With no match the selection is cleared; with a match the
        ' record for cog is read and the save button becomes "Actualizar".
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            If cog = "" Then
                ListBox1.SelectedIndex = -1
            Else
                Variables.valor = cog
                ReadUnContratado()
                ub05.Text = "Actualizar"
            End If
            Exit Sub
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Tab Then
            If cog = "" Then
                ListBox1.SelectedIndex = -1
            Else
                Variables.valor = cog
                ReadUnContratado()
                ub05.Text = "Actualizar"
            End If
            Exit Sub
        End If
        If ListBox1.Items.Count - 1 > -1 Then
            ListBox1.SetSelected(0, False)
        End If
        ' Matching compares prefixes by length, so typing "A1" selects "A100" because Mid("A100",
        ' 1, 2) is "A1". Earlier items are deselected on the way, and the first match ends the
        ' search.
        Variables.valx = Len(tbCodigoS.Text)
        If ListBox1.Items.Count - 1 > -1 Then
            For Variables.i = 0 To ListBox1.Items.Count - 1
                ListBox1.SetSelected(Variables.i, False)
                Variables.c = ListBox1.Items.Item(Variables.i).ToString
                If Mid(Variables.c, 1, Variables.valx) = tbCodigoS.Text Then
                    ListBox1.SetSelected(Variables.i, True)
                    cog = Variables.c
                    Exit Sub
                End If
            Next
            ' No item starts with the text, so cog is cleared and a later Return or Tab loads
            ' nothing.
            cog = ""
        End If
    End Sub
    ''' <summary>
    ''' Same prefix search for departments. Return with text moves on to tbProy instead of
    ''' confirming, and the choice is applied when tbDep loses focus.
    ''' </summary>
    Private Sub tbDep_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tbDep.KeyUp
        If lbDep.Items.Count - 1 > -1 Then
            lbDep.SetSelected(0, False)
        End If
        ' Any exception raised inside is swallowed, so typing never shows an error here.
        Try
            If tbDep.Text <> "" Then
                If e.KeyCode = System.Windows.Forms.Keys.Return Then
                    tbProy.Focus()
                    Exit Sub
                End If
                lbDep.SetSelected(0, False)
                Variables.valx = Len(tbDep.Text)
                If Variables.DepList.Count - 1 > -1 Then
                    For Variables.i = 0 To lbDep.Items.Count - 1
                        lbDep.SetSelected(Variables.i, False)
                        Variables.c = lbDep.Items.Item(Variables.i).ToString
                        If Mid(Variables.c, 1, Variables.valx) = tbDep.Text Then
                            lbDep.SetSelected(Variables.i, True)
                            cog = Variables.c
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' On leaving, a remembered match in cog replaces the typed text. Otherwise text equal to an
    ''' existing item is kept as is, and new text is added to lbDep so it can be picked later.
    ''' </summary>
    Private Sub tbDep_Leave(sender As System.Object, e As System.EventArgs) Handles tbDep.Leave
        If cog <> "" Then
            Variables.FlagStart = True
            tbDep.Text = cog
            Variables.FlagStart = False
            tbProy.Focus()
            Exit Sub
        End If
        If cog = "" Then
            For i As Integer = 0 To lbDep.Items.Count - 1
                If tbDep.Text = lbDep.Items.Item(i).ToString Then
                    Exit Sub
                End If
            Next
        End If
        If tbDep.Text <> "" Then
            lbDep.Items.Add(tbDep.Text)
            ' The list grows to fit one more row. With 4 entries in DepList and a row height lh of
            ' 13, the height becomes 5 * 13 + 4 = 69.
            Variables.b = Variables.DepList.Count + 1
            lbDep.Height = (Variables.b * lh) + 4
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same prefix search for projects; Return with text moves on to tbCat.
    ''' </summary>
    Private Sub tbProy_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tbProy.KeyUp
        If lbProy.Items.Count - 1 > -1 Then
            lbProy.SetSelected(0, False)
        End If
        Try
            If tbProy.Text <> "" Then
                If e.KeyCode = System.Windows.Forms.Keys.Return Then
                    tbCat.Focus()
                    Exit Sub
                End If
                Variables.valx = Len(tbProy.Text)
                If Variables.ProyList.Count - 1 > -1 Then
                    For Variables.i = 0 To lbProy.Items.Count - 1
                        lbProy.SetSelected(Variables.i, False)
                        Variables.c = lbProy.Items.Item(Variables.i).ToString
                        If Mid(Variables.c, 1, Variables.valx) = tbProy.Text Then
                            lbProy.SetSelected(Variables.i, True)
                            cog = Variables.c
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors tbDep_Leave for projects and sizes lbProy from ProyList.Count plus one row.
    ''' </summary>
    Private Sub tbProy_Leave(sender As System.Object, e As System.EventArgs) Handles tbProy.Leave
        If cog <> "" Then
            Variables.FlagStart = True
            tbProy.Text = cog
            Variables.FlagStart = False
            tbCat.Focus()
            Exit Sub
        End If
        If cog = "" Then
            For i As Integer = 0 To lbProy.Items.Count - 1
                If tbProy.Text = lbProy.Items.Item(i).ToString Then
                    Exit Sub
                End If
            Next
        End If
        If tbProy.Text <> "" Then
            lbProy.Items.Add(tbProy.Text)
            Variables.b = Variables.ProyList.Count + 1
            lbProy.Height = (Variables.b * lh) + 2
        End If
    End Sub

    ''' <summary>
    ''' Categories differ in one way: Return with a remembered match in cog writes it into tbCat at
    ''' once and moves to tbLic. Without a match, the key falls through to the search.
    ''' </summary>
    Private Sub tbCat_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tbCat.KeyUp
        If lbCat.Items.Count - 1 > -1 Then
            lbCat.SetSelected(0, False)
        End If
        Try
            If tbCat.Text <> "" Then
                If e.KeyCode = System.Windows.Forms.Keys.Return Then
                    If cog <> "" Then
                        Variables.FlagStart = True
                        tbCat.Text = cog
                        Variables.FlagStart = False
                        tbLic.Focus()
                        Exit Sub
                    End If
                End If
                Variables.valx = Len(tbCat.Text)
                If Variables.CatList.Count - 1 > -1 Then
                    For Variables.i = 0 To lbCat.Items.Count - 1
                        lbCat.SetSelected(Variables.i, False)
                        Variables.c = lbCat.Items.Item(Variables.i).ToString
                        If Mid(Variables.c, 1, Variables.valx) = tbCat.Text Then
                            lbCat.SetSelected(Variables.i, True)
                            cog = Variables.c
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors tbDep_Leave for categories and sizes lbCat from CatList.Count plus one row.
    ''' </summary>
    Private Sub tbcat_Leave(sender As System.Object, e As System.EventArgs) Handles tbCat.Leave
        If cog <> "" Then
            Variables.FlagStart = True
            tbCat.Text = cog
            Variables.FlagStart = False
            tbLic.Focus()
            Exit Sub
        End If
        If cog = "" Then
            For i As Integer = 0 To lbCat.Items.Count - 1
                If tbCat.Text = lbCat.Items.Item(i).ToString Then
                    Exit Sub
                End If
            Next
        End If
        If tbCat.Text <> "" Then
            lbCat.Items.Add(tbCat.Text)
            Variables.b = Variables.CatList.Count + 1
            lbCat.Height = (Variables.b * lh) + 2
        End If
    End Sub

    ''' <summary>
    ''' The screen point is converted to client coordinates before the lookup. Below the last row
    ''' IndexFromPoint returns -1, Insert throws, and the Catch appends the item at the end instead.
    ''' The dragged code is then removed from where it was (q, one further down when the copy went
    ''' in above it): Mono's list moves its selection with the pointer during the drag and does not
    ''' shift it on Insert, so the selection no longer marks the dragged row.
    ''' </summary>
    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        Dim q As Integer = ListBox1.Items.IndexOf(e.Data.GetData(DataFormats.Text))
        'Add the text to the current mouse location on the listbox
        Try
            ListBox1.Items.Insert(ListBox1.IndexFromPoint(ListBox1.PointToClient(New Point(e.X, e.Y))), e.Data.GetData(DataFormats.Text))
        Catch
            ListBox1.Items.Add(e.Data.GetData(DataFormats.Text))
        End Try
        'Remove the item from the source list box
        ListBox1.Items.RemoveAt(If(ListBox1.Items.IndexOf(e.Data.GetData(DataFormats.Text)) < q, q + 1, q))
        ' After the move, every code's new list position is stored through Sortear.
        Sortear()
    End Sub
    ''' <summary>
    ''' Writes cContSort for every item in ListBox1 by its current position, the same way
    ''' ListBox2_DoubleClick does, so the stored order follows the order on screen.
    ''' </summary>
    Private Sub Sortear()
        Try
            Using MariaDB As New MySqlConnection(Database.GetMariaConString)
                MariaDB.Open()

                For Variables.i = 0 To ListBox1.Items.Count - 1
                    Variables.valor = ListBox1.Items.Item(Variables.i)
                    Variables.valx = Variables.i + 1
                    Variables.TotEmpActiveID()
                    Database.sql = "UPDATE contratados SET cContSort='" & Variables.IDNumber & "'" + " WHERE codigo='" & MySqlHelper.EscapeString(Variables.valor) & "'"
                    Database.ExecuteMariaSQLCmd(Database.sql)
                Next
            End Using
            ' The records are reread, as ListBox2_DoubleClick does, so ConActiveList, which
            ' fills ListBox1 when the form opens, keeps the new order.
            Database.ReadContratado()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Without an effect set here the drop is refused and DragDrop never fires.
    ''' </summary>
    Private Sub ListBox1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragOver
        'Allow the data to be moved, not copyed into the listbox 
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        'Reset the moved flag only when the main (usually left) mouse button has been pressed
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MouseMoved = False
        End If
    End Sub
    Private Sub ListBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseMove
        'While the mouse button is down and we are moving around start the dragdrop proceedure with the selected item
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' DoDragDrop does not return until the drop ends. MouseMoved stays True, so the
            ' following MouseUp does not open the record.
            MouseMoved = True
            ListBox1.DoDragDrop(ListBox1.Text, DragDropEffects.All)
        End If
    End Sub
    ''' <summary>
    ''' A plain click with no drag since MouseDown, released inside the list, opens the selected
    ''' code for editing.
    ''' </summary>
    Private Sub ListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
        TTr = False
        If MouseMoved = False Then 'No item moved in the box only clicked
            If ListBox1.ClientRectangle.Contains(e.Location()) Then
                If Not ListBox1.Items.Count = -1 Then
                    Cursor = Cursors.WaitCursor
                End If
                ' The selected code goes through Variables.valor to ReadUnContratado.
                Variables.valor = ListBox1.SelectedItem
                ReadUnContratado()
                ub05.Text = "Actualizar"
                ' flagp picks between edit-and-inactivate mode, which shows ub08, and reactivate
                ' mode, which hides it.
                If flagp = False Then
                    lbPanPara.Text = "MODO: Editar e Inactivar Contratados"
                    ub08.Visible = True
                Else
                    ub08.Visible = False
                    lbPanPara.Text = "MODO: Reactivar Contratados"
                End If
                ub02.Visible = True
                Label51.Visible = True
                ' The code box stays read-only while editing; a new code is entered instead
                ' through ub02_Click and Panel5.
                tbCodigo.ReadOnly = True
                Cursor = Cursors.Default
                tbNombre.Focus()
            End If
        End If
    End Sub
    Private Sub ub01_Click(sender As System.Object, e As System.EventArgs) Handles ub01.Click
        ' Demo installs stop adding once five active records exist.
        If Variables.TotEmpActive >= 5 And Variables.Demo = "Si" Then
            Variables.DemoMensaje3()
            Exit Sub
        End If
        ' Switches to add mode: the screen is cleared, the save caption becomes "Registrar" and
        ' the code box is editable.
        TDat = False
        SetPanelContOn()
        CleanScr()
        lbPanPara.Text = "MODO: Añadir Contratados"
        ub08.Visible = False
        ub05.Text = "Registrar"
        tbCodigo.ReadOnly = False
        tbCodigo.Focus()
    End Sub
    Private Sub ub02_Click(sender As System.Object, e As System.EventArgs) Handles ub02.Click

        ' AdministratorRole reports through Variables.answer. At 99 the handler resets it to 0 and
        ' stops; otherwise Panel5 opens for the new code.
        FilesDef.AdministratorRole()
        If Variables.answer = 99 Then
            Variables.answer = 0
            Exit Sub
        End If
        Panel5.Visible = True
        Panel5.BringToFront()
        tbNuevoCod.Focus()
    End Sub
    Private Sub ub03_Click(sender As System.Object, e As System.EventArgs) Handles ub03.Click
        ' In demo mode without SiWpd the column sort is refused. Otherwise it also requires
        ' AdministratorRole, as ub02_Click does.
        If Variables.Demo = "Si" And Not Variables.SiWpd Then
            Variables.DemoMensaje()
            lbDep.Focus()
            Exit Sub
        End If
        FilesDef.AdministratorRole()
        If Variables.answer = 99 Then
            Variables.answer = 0
            Exit Sub
        End If
        ' Controls stay off while Panel3 is open; ListBox2_DoubleClick hides Panel3 and turns them
        ' back on.
        SetControlOFF()
        Panel3.Visible = True
    End Sub

End Class
