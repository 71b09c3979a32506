Imports MySqlConnector
Imports System.ComponentModel
Imports System.Globalization

Partial Public Class Contratados
    Inherits System.Windows.Forms.Form

    Private EjecutarFallo As Boolean

    ''----------------------------------------------------------------------
    ''----------------------------------------------------------------------
    ''SQL, ReadTextBox, etc.
    Private Sub ContratadoCreate()
        ' The outer Try catches failures that happen before the transaction exists, such as the
        ' connection string or Open. It logs them through WriteErrorLog and shows the generic
        ' system message.
        Try
            Dim ConnectionString = Database.GetMariaConString()
            Dim connection As New MySqlConnection(ConnectionString)
            connection.Open()
            ' Everything below runs inside one transaction, so the inner Catch can roll back a
            ' failed insert.
            Dim transaction As MySqlTransaction = connection.BeginTransaction()
            Dim command As MySqlCommand = connection.CreateCommand()
            command.Transaction = transaction
            ' Runs before any parameter is bound. The shared values read below, such as
            ' Variables.valor1, valor2 and xx, are bound as they stand after this call.
            SetParamVariablesContr()
            Try
                ' Computed before the insert. For example, 40 active and 5 inactive records give
                ' valx = 46. TotEmpActiveID is then called, and IDNumber is bound later as
                ' cContSort.
                Variables.valx = Variables.TotEmpActive + Variables.TotEmpInactive + 1
                Variables.TotEmpActiveID()

                ' Some columns are filled with literals rather than form values. cActivo is
                ' written as '0', the value InactivarCont replaces with '1'. cBorrar is written as
                ' '0', and cPagoId1 to cPagoId11 get the fixed texts '1' to '11'.
                Database.sql = "INSERT INTO contratados (codigo, cActivo, cNombre, cInicial, " &
                        "cApePat, cApeMat, cDir1, cDir2, cCiud, cPais, cZip, cSegSoc, " &
                        "cDepartamento, cProyecto, cCategoria, cFechaIng, cTipo1, cTipo2, cTipo3, " &
                        "cLicencia, cTelVoz, cTelFax, cTelEmer, cPuesto, cDedFija1, " &
                        "cDedFija2, cDedFija3, cDedFija4, cComDFi1, cComDFi2, cComDFi3, cComDFi4, " &
                        "cTiempoSer, cEmail, cSueldo, cPorcRet, cContSort, cBorrar, " &
                        "cPagoId1, cPagoId2, cPagoId3, cPagoId4, cPagoId5, cPagoId6, cPagoId7, cPagoId8, " &
                        "cPagoId9, cPagoId10, cPagoId11, " &
                        "cTipoEnt, cPDRutaCuentaE,  cPDDigCuentaE, cPDNumCuentaE, " &
                        "cPDCKOAhorro, cPDOkPreNote, " &
                        "cMedL14, cSerSal, cRelevo, cExenCod) " &
                        "VALUES(@codigo,'0',@cNombre,@cInicial," &
                        "@cApePat,@cApeMat,@cDir1,@cDir2,@cCiud," &
                        "@cPais,@cZip,@cSegSoc,@cDepartamento," &
                        "@cProyecto,@cCategoria,@cFechaIng,@cTipo1,@cTipo2,@cTipo3," &
                        "@cLicencia,@cTelVoz,@cTelFax,@cTelEmer,@cPuesto," &
                        "@cDedFija1,@cDedFija2,@cDedFija3,@cDedFija4,@cComDFi1," &
                        "@cComDFi2,@cComDFi3,@cComDFi4,@cTiempoSer,@cEmail," &
                        "@cSueldo," &
                        "@cPorcRet,@cContSort,'0','1','2','3','4','5','6','7','8','9','10','11',@cTipoEnt," &
                        "@cPDRutaCuentaE,@cPDDigCuentaE,@cPDNumCuentaE,@cPDCKOAhorro," &
                        "@cPDOkPreNote,@cMedL14,@cSerSal,@cRelevo,@cExenCod)"

                command.CommandText = Database.sql
                ' The new record's key comes straight from tbCodigo. If the key already exists,
                ' the server rejects the row and the inner Catch reports it as a duplicate.
                command.Parameters.AddWithValue("@codigo", tbCodigo.Text)
                command.Parameters.AddWithValue("@cNombre", tbNombre.Text)
                command.Parameters.AddWithValue("@cInicial", tbInicial.Text)
                command.Parameters.AddWithValue("@cApePat", tbApePat.Text)
                command.Parameters.AddWithValue("@cApeMat", tbApeMat.Text)
                command.Parameters.AddWithValue("@cDir1", tbDirP1.Text)
                command.Parameters.AddWithValue("@cDir2", tbDirP2.Text)
                command.Parameters.AddWithValue("@cCiud", tbMunP.Text)
                command.Parameters.AddWithValue("@cPais", tbPaisP.Text)
                command.Parameters.AddWithValue("@cZip", mZipP.Text)
                ' Appending "" turns a Nothing value into an empty string, so the parameter is
                ' never bound as Nothing.
                command.Parameters.AddWithValue("@cSegSoc", Variables.valor1 & "")
                command.Parameters.AddWithValue("@cDepartamento", tbDep.Text)
                command.Parameters.AddWithValue("@cProyecto", nProy & "")
                command.Parameters.AddWithValue("@cCategoria", nCat & "")
                command.Parameters.AddWithValue("@cFechaIng", mFecIng.Text)
                ' Val reads only the leading number (the grouping commas NumberFormat shows are taken
                ' out first), and CStr turns it back to text. So "1,500.00" is stored as "1500",
                ' "12abc" as "12", and an empty box as "0".
                command.Parameters.AddWithValue("@cTipo1", CStr(Val(Replace(tbTip1.Text, ",", ""))))
                command.Parameters.AddWithValue("@cTipo2", CStr(Val(Replace(tbTip2.Text, ",", ""))))
                command.Parameters.AddWithValue("@cTipo3", CStr(Val(Replace(tbTip3.Text, ",", ""))))
                command.Parameters.AddWithValue("@cLicencia", tbLic.Text)
                command.Parameters.AddWithValue("@cTelVoz", mTelVoz.Text)
                command.Parameters.AddWithValue("@cTelFax", mTelFax.Text)
                command.Parameters.AddWithValue("@cTelEmer", mTelEmer.Text)
                command.Parameters.AddWithValue("@cPuesto", tbTipoServ.Text)
                command.Parameters.AddWithValue("@cDedFija1", CStr(Val(Replace(tbDed1.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija2", CStr(Val(Replace(tbDed2.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija3", CStr(Val(Replace(tbDed3.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija4", CStr(Val(Replace(tbDed4.Text, ",", ""))))
                command.Parameters.AddWithValue("@cComDFi1", tbDedCom1.Text)
                command.Parameters.AddWithValue("@cComDFi2", tbDedCom2.Text)
                command.Parameters.AddWithValue("@cComDFi3", tbDedCom3.Text)
                command.Parameters.AddWithValue("@cComDFi4", tbDedCom4.Text)
                command.Parameters.AddWithValue("@cTiempoSer", tbAnoServ.Text)
                command.Parameters.AddWithValue("@cEmail", tbEmail.Text)
                command.Parameters.AddWithValue("@cSueldo", CStr(Val(Replace(tbCanFij.Text, ",", ""))))
                command.Parameters.AddWithValue("@cPorcRet", Variables.valor2 & "")
                command.Parameters.AddWithValue("@cContSort", Variables.IDNumber & "")
                command.Parameters.AddWithValue("@cTipoEnt", CStr(Variables.xx))
                ' Trim removes the blank padding a MaskedTextBox can leave in unfilled positions.
                command.Parameters.AddWithValue("@cPDRutaCuentaE", Trim(mNR1.Text))
                command.Parameters.AddWithValue("@cPDDigCuentaE", Pd1 & "")
                command.Parameters.AddWithValue("@cPDNumCuentaE", Trim(mNR2.Text))
                command.Parameters.AddWithValue("@cPDCKOAhorro", CStr(Val(ePDCKOAhorro)))
                command.Parameters.AddWithValue("@cPDOkPreNote", CStr(Val(ePDOKPreNote)))
                command.Parameters.AddWithValue("@cMedL14", eMedCua & "")
                command.Parameters.AddWithValue("@cSerSal", eSerSal & "")
                command.Parameters.AddWithValue("@cRelevo", eRelevo & "")
                command.Parameters.AddWithValue("@cExenCod", cExCod & "")
                ' If this throws, control goes to the inner Catch before Commit. The transaction
                ' is then rolled back and nothing is added to SSContList.
                command.ExecuteNonQuery()
                ' The commit comes first, then cleanup. Close runs only on this success path; the
                ' Finally below also disposes on failure.
                transaction.Commit()
                connection.Close()
                transaction.Dispose()
                command.Dispose()
                connection.Dispose()

                ' Keeps the in-memory list in step with the table. The entry is the cSegSoc value
                ' followed by the code, and Borrarcont later finds it by searching for the code
                ' text inside it.
                Variables.SSContList.Add(Variables.valor1 & tbCodigo.Text)

                ' The form is cleared only after a successful commit, so a failed insert leaves
                ' the typed data in place for correction.
                CleanScr()
            Catch ex As Exception
                Try
                    ' Rolled back before the error is classified, so neither outcome leaves the
                    ' insert pending.
                    transaction.Rollback()
                    ' MySQL and MariaDB raise error 1062 for a duplicate key. Here that means the
                    ' code already exists, and it gets its own message instead of the generic one.
                    If TypeOf ex Is MySqlException AndAlso DirectCast(ex, MySqlException).Number = 1062 Then
                        Variables.MsgId = "EmpCodigoDuplicado"
                        ErrMsgDialog.ShowDialog()
                        Return
                    End If

                    Variables.MsgId = "ErrorDesconocido"
                    ErrMsgDialog.ShowDialog()
                    Return
                Catch ex2 As Exception
                    ' Reached only if Rollback or the dialog itself throws. The raw message is
                    ' shown instead.
                    MsgBox(ex2.Message)
                End Try
            Finally
                transaction.Dispose()
                command.Dispose()
                connection.Dispose()
            End Try

        Catch ex As Exception
            ' The exception text goes into Variables.valor before WriteErrorLog is called.
            Variables.valor = ex.Message
            WriteErrorLog()
            Variables.MsgId = "ErrorSystemaEmp"
            ErrMsgDialog.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the edited record with optimistic concurrency. It writes only if the row still carries
    ''' the last_modified value captured by ReadUnContratado.
    ''' </summary>
    Private Sub ContratadoUpdate()
        Try
            Dim ConnectionString = Database.GetMariaConString()
            Dim connection As New MySqlConnection(ConnectionString)
            connection.Open()
            Dim transaction As MySqlTransaction = connection.BeginTransaction()
            Dim command As MySqlCommand = connection.CreateCommand()
            command.Transaction = transaction
            ' As in the insert, this must run before parameters are bound, so the shared values
            ' are current.
            SetParamVariablesContr()
            Try
                ' Columns missing from SET keep their stored values: codigo, cActivo, cPorcRet,
                ' cContSort, cBorrar and the cPagoId columns. Matching on last_modified makes the
                ' statement touch zero rows if the record changed or disappeared after loading.
                Database.sql = "UPDATE contratados SET cNombre=@cNombre, cInicial=@cInicial" &
                    ", cApePat=@cApePat, cApeMat=@cApeMat, cDir1=@cDir1, cDir2=@cDir2, cCiud=@cCiud" &
                    ", cPais=@cPais, cZip=@cZip, cSegSoc=@cSegSoc, cDepartamento=@cDepartamento" &
                    ", cProyecto=@cProyecto, cCategoria=@cCategoria, cFechaIng=@cFechaIng, cTipo1=@cTipo1" &
                    ", cTipo2=@cTipo2, cTipo3=@cTipo3, cLicencia=@cLicencia, cTelVoz=@cTelVoz" &
                    ", cTelFax=@cTelFax, cTelEmer=@cTelEmer, cPuesto=@cPuesto" &
                    ", cDedFija1=@cDedFija1, cDedFija2=@cDedFija2, cDedFija3=@cDedFija3, cDedFija4=@cDedFija4" &
                    ", cComDFi1=@cComDFi1, cComDFi2=@cComDFi2, cComDFi3=@cComDFi3, cComDFi4=@cComDFi4" &
                    ", cTiempoSer=@cTiempoSer, cSueldo=@cSueldo, cTipoEnt=@cTipoEnt" &
                    ", cPDRutaCuentaE=@cPDRutaCuentaE, cPDDigCuentaE=@cPDDigCuentaE, cPDNumCuentaE=@cPDNumCuentaE" &
                    ", cPDCKOAhorro=@cPDCKOAhorro, cPDOkPreNote=@cPDOkPreNote" &
                    ", cMedL14=@cMedL14, cSerSal=@cSerSal, cRelevo=@cRelevo, cExenCod=@cExenCod" &
                    ", cEmail=@cEmail" &
                    " WHERE codigo=@codigo AND last_modified=@lastModified"


                command.CommandText = Database.sql
                command.Parameters.AddWithValue("@cNombre", tbNombre.Text)
                command.Parameters.AddWithValue("@cInicial", tbInicial.Text)
                command.Parameters.AddWithValue("@cApePat", tbApePat.Text)
                command.Parameters.AddWithValue("@cApeMat", tbApeMat.Text)
                command.Parameters.AddWithValue("@cDir1", tbDirP1.Text)
                command.Parameters.AddWithValue("@cDir2", tbDirP2.Text)
                command.Parameters.AddWithValue("@cCiud", tbMunP.Text)
                command.Parameters.AddWithValue("@cPais", tbPaisP.Text)
                command.Parameters.AddWithValue("@cZip", mZipP.Text)
                command.Parameters.AddWithValue("@cSegSoc", Variables.valor1 & "")
                command.Parameters.AddWithValue("@cDepartamento", tbDep.Text)
                command.Parameters.AddWithValue("@cProyecto", nProy & "")
                command.Parameters.AddWithValue("@cCategoria", nCat & "")
                command.Parameters.AddWithValue("@cFechaIng", mFecIng.Text)
                command.Parameters.AddWithValue("@cTipo1", CStr(Val(Replace(tbTip1.Text, ",", ""))))
                command.Parameters.AddWithValue("@cTipo2", CStr(Val(Replace(tbTip2.Text, ",", ""))))
                command.Parameters.AddWithValue("@cTipo3", CStr(Val(Replace(tbTip3.Text, ",", ""))))
                command.Parameters.AddWithValue("@cLicencia", tbLic.Text)
                command.Parameters.AddWithValue("@cTelVoz", mTelVoz.Text)
                command.Parameters.AddWithValue("@cTelFax", mTelFax.Text)
                command.Parameters.AddWithValue("@cTelEmer", mTelEmer.Text)
                command.Parameters.AddWithValue("@cPuesto", tbTipoServ.Text)
                command.Parameters.AddWithValue("@cDedFija1", CStr(Val(Replace(tbDed1.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija2", CStr(Val(Replace(tbDed2.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija3", CStr(Val(Replace(tbDed3.Text, ",", ""))))
                command.Parameters.AddWithValue("@cDedFija4", CStr(Val(Replace(tbDed4.Text, ",", ""))))
                command.Parameters.AddWithValue("@cComDFi1", tbDedCom1.Text)
                command.Parameters.AddWithValue("@cComDFi2", tbDedCom2.Text)
                command.Parameters.AddWithValue("@cComDFi3", tbDedCom3.Text)
                command.Parameters.AddWithValue("@cComDFi4", tbDedCom4.Text)
                command.Parameters.AddWithValue("@cTiempoSer", tbAnoServ.Text)
                command.Parameters.AddWithValue("@cSueldo", vD(0) & "")
                command.Parameters.AddWithValue("@cTipoEnt", CStr(Variables.xx))
                command.Parameters.AddWithValue("@cPDRutaCuentaE", Trim(mNR1.Text))
                command.Parameters.AddWithValue("@cPDDigCuentaE", Pd1 & "")
                command.Parameters.AddWithValue("@cPDNumCuentaE", Trim(mNR2.Text))
                command.Parameters.AddWithValue("@cPDCKOAhorro", CStr(Val(ePDCKOAhorro)))
                command.Parameters.AddWithValue("@cPDOkPreNote", CStr(Val(ePDOKPreNote)))
                command.Parameters.AddWithValue("@cMedL14", eMedCua & "")
                command.Parameters.AddWithValue("@cSerSal", eSerSal & "")
                command.Parameters.AddWithValue("@cRelevo", eRelevo & "")
                command.Parameters.AddWithValue("@cExenCod", cExCod & "")
                command.Parameters.AddWithValue("@cEmail", tbEmail.Text)
                ' The row is found by the code selected in ListBox1, not by tbCodigo. Editing the
                ' code box therefore never renames the key.
                command.Parameters.AddWithValue("@codigo", CStr(ListBox1.SelectedItem) & "")
                ' Compared as the seconds-precision text captured at load.
                command.Parameters.AddWithValue("@lastModified", LastModifiedOriginal & "")
                ' Zero affected rows means the row was changed by another user or no longer
                ' matches. The transaction is rolled back, the concurrency message is shown, and
                ' the method returns before ChangePagosWithNewNames runs.
                If command.ExecuteNonQuery() = 0 Then
                    transaction.Rollback()
                    Variables.MsgId = "RegistroModificadoPorOtroUsuario"
                    ErrMsgDialog.ShowDialog()
                    Return
                End If

                ' Commit runs only when at least one row was updated.
                transaction.Commit()

                connection.Close()
                transaction.Dispose()
                command.Dispose()
                connection.Dispose()

                ' Called only after a successful commit, so related payment data is never touched
                ' for a save that did not happen.
                ChangePagosWithNewNames()

                ' The edit panel is hidden only on success. After a concurrency or SQL error the
                ' user stays on the edit panel with the typed data.
                SetPanelContOff()

            Catch ex As Exception
                Try
                    ' Rolls back before showing the error text, so the failed update leaves no
                    ' pending changes.
                    transaction.Rollback()
                    MsgBox(ex.Message)
                Catch ex2 As Exception
                    MsgBox(ex2.Message)
                End Try
            Finally
                transaction.Dispose()
                command.Dispose()
                connection.Dispose()
            End Try

        Catch ex As Exception
            ' Same outer handling as the insert: the message is logged and the generic system
            ' dialog is shown.
            Variables.valor = ex.Message
            WriteErrorLog()
            Variables.MsgId = "ErrorSystemaEmp"
            ErrMsgDialog.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing, empty or all-blank text becomes DBNull. Anything else is returned trimmed, so "  ab
    ''' " gives "ab".
    ''' </summary>
    Private Function NullIfEmpty(txt As String) As Object
        Dim s = If(txt, "").Trim()
        Return If(s = "", DBNull.Value, s)
    End Function

    ''' <summary>
    ''' Parses with invariant culture and NumberStyles.Any, which allows grouping commas, a sign and
    ''' a decimal point. "1,234.50" gives 1234.50. Text that does not parse, including empty text,
    ''' gives DBNull instead of zero.
    ''' </summary>
    Private Function DecimalOrNull(txt As String) As Object
        Dim d As Decimal
        If Decimal.TryParse(If(txt, "").Trim(),
                            Globalization.NumberStyles.Any,
                            Globalization.CultureInfo.InvariantCulture,
                            d) Then
            Return d
        Else
            Return DBNull.Value
        End If
    End Function

    ''' <summary>
    ''' Tests the digits without formatting but returns the original formatted text. "(000)
    ''' 000-0000" reduces to ten zeros and becomes DBNull. Any other non-blank input is returned
    ''' trimmed with its punctuation.
    ''' </summary>
    Private Function PhoneOrNull(txt As String) As Object
        If txt Is Nothing Then Return DBNull.Value

        ' Quitar formato visual
        Dim s As String = txt.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Trim()

        ' Si está vacío o es 0000000000 → NULL
        If s = "" OrElse s = "0000000000" Then
            Return DBNull.Value
        End If

        ' Si tiene algo real, lo guardamos con formato
        Return txt.Trim()
    End Function

    ''' <summary>
    ''' Requires exactly dd/MM/yyyy.
    ''' </summary>
    Private Function LimpiarFecha(fechaUI As String) As Object
        ' ===============================================================================
        ' Convierte formato UI (dd/MM/yyyy) → BD (yyyyMMdd)
        ' O devuelve DBNull si no hay fecha.
        ' ===============================================================================

        Dim s = If(fechaUI, "").Trim()

        If s = "" Then
            Return DBNull.Value
        End If

        Dim d As DateTime

        ' TryParseExact never throws. A day or month typed without its leading zero, or an
        ' impossible date, fails the match and falls through to DBNull.
        If DateTime.TryParseExact(s, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture,
                                  Globalization.DateTimeStyles.None, d) Then

            ' Formato BD EMPRESA: yyyyMMdd (sin separadores, string)
            Return d.ToString("yyyyMMdd")
        End If

        ' Si tiene texto pero no se pudo interpretar → NULL
        Return DBNull.Value
    End Function

    ''' <summary>
    ''' Maps the two radio buttons to "1" or "2". With neither checked it still returns "1", so the
    ''' result is always one of those two values.
    ''' </summary>
    Private Function TipoEntidadSeleccionada() As String
        ' Manejo seguro del valor cTipoEnt para evitar valores basura.

        If rb1.Checked Then
            Return "1"
        ElseIf rb2.Checked Then
            Return "2"
        Else
            ' Valor por defecto seguro
            Return "1"
        End If
    End Function

    ''' <summary>
    ''' Loads the record whose code is in Variables.valor into the controls. It also records
    ''' last_modified for the later concurrency check and switches the form into edit mode.
    ''' </summary>
    Private Sub ReadUnContratado()
        Try
            ' The screen is cleared first, so fields the record leaves blank do not keep values
            ' from a previous record.
            CleanScr()
            ' While FlagStart is True, CheckFecha returns at once. Filling mFecIng below therefore
            ' does not trigger date validation.
            Variables.FlagStart = True

            Using connection As New MySqlConnection(Database.GetMariaConString())
                connection.Open()

                Dim sql As String = "SELECT * FROM contratados WHERE codigo=@codigo LIMIT 1;"

                Using cmd As New MySqlCommand(sql, connection)
                    cmd.Parameters.AddWithValue("@codigo", Variables.valor)

                    Using r = cmd.ExecuteReader()
                        ' When no row matches, FlagStart is reset before returning, so later date
                        ' validation still works. The Using blocks close the reader and
                        ' connection.
                        If Not r.Read() Then
                            MessageBox.Show("Contratado no encontrado.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Variables.FlagStart = False
                            Return
                        End If

                        ' Stored at seconds precision in a fixed text layout, the form the
                        ' update's WHERE clause compares against.
                        LastModifiedOriginal = CDate(r("last_modified")).ToString("yyyy-MM-dd HH:mm:ss")

                        ' -----------------------------
                        ' ASIGNACIÓN DE CONTROLES UI
                        ' -----------------------------

                        Dim g = Function(f As String) r(f).ToString()

                        ' Besides filling the boxes, this keeps the loaded code, name, initial and
                        ' both surnames in nc, nb, ni, np and nm.
                        tbCodigo.Text = g("codigo") : nc = g("codigo")
                        tbNombre.Text = g("cNombre") : nb = g("cNombre")
                        tbInicial.Text = g("cInicial") : ni = g("cInicial")
                        tbApePat.Text = g("cApePat") : np = g("cApePat")
                        tbApeMat.Text = g("cApeMat") : nm = g("cApeMat")
                        tbDirP1.Text = g("cDir1")
                        tbDirP2.Text = g("cDir2")
                        tbMunP.Text = g("cCiud")
                        tbPaisP.Text = g("cPais")
                        mZipP.Text = g("cZip")
                        mNumSS.Text = g("cSegSoc")
                        tbDep.Text = g("cDepartamento")
                        tbProy.Text = g("cProyecto")
                        tbCat.Text = g("cCategoria")
                        mFecIng.Text = g("cFechaIng")
                        tbTip1.Text = g("cTipo1")
                        tbTip2.Text = g("cTipo2")
                        tbTip3.Text = g("cTipo3")
                        tbLic.Text = g("cLicencia")
                        mTelVoz.Text = g("cTelVoz")
                        mTelFax.Text = g("cTelFax")
                        mTelEmer.Text = g("cTelEmer")
                        tbTipoServ.Text = g("cPuesto")
                        tbEmail.Text = g("cEmail")

                        ' Deducciones: formatear números
                        tbDed1.Text = If(g("cDedFija1") = "", "", FormatNumber(CType(g("cDedFija1"), Object)))
                        tbDed2.Text = If(g("cDedFija2") = "", "", FormatNumber(CType(g("cDedFija2"), Object)))
                        tbDed3.Text = If(g("cDedFija3") = "", "", FormatNumber(CType(g("cDedFija3"), Object)))
                        tbDed4.Text = If(g("cDedFija4") = "", "", FormatNumber(CType(g("cDedFija4"), Object)))

                        tbDedCom1.Text = g("cComDFi1")
                        tbDedCom2.Text = g("cComDFi2")
                        tbDedCom3.Text = g("cComDFi3")
                        tbDedCom4.Text = g("cComDFi4")
                        tbAnoServ.Text = g("cTiempoSer")
                        tbCanFij.Text = If(g("cSueldo") = "", "", FormatNumber(CType(g("cSueldo"), Object)))

                        ' Ajustes de visualización
                        If tbProy.Text = "&SNP" Then
                            tbProy.Text = ""
                        End If

                        If tbCat.Text = "&SNC" Then
                            tbCat.Text = ""
                        End If

                        ' Phone texts that start with "0" are shown empty.
                        If mTelVoz.Text.StartsWith("0") Then
                            mTelVoz.Text = ""
                        End If

                        If mTelFax.Text.StartsWith("0") Then
                            mTelFax.Text = ""
                        End If

                        If mTelEmer.Text.StartsWith("0") Then
                            mTelEmer.Text = ""
                        End If

                        ' A value other than "1" or "2" leaves both radio buttons as CleanScr set
                        ' them.
                        Dim tipoEnt As String = g("cTipoEnt")
                        ' MANEJO SEGURO PARA CTIPOENT
                        If tipoEnt = "1" Then rb1.Checked = True
                        If tipoEnt = "2" Then rb2.Checked = True

                        ' RESTO DE CAMPOS
                        mNR1.Text = g("cPDRutaCuentaE")
                        mNR2.Text = g("cPDNumCuentaE")

                        ' One stored column drives two check boxes: "1" checks the first, "2" the
                        ' second, and any other value leaves both unchecked.
                        ckP1.Checked = (g("cPDCkOAhorro") = "1")
                        ckP2.Checked = (g("cPDCkOAhorro") = "2")
                        ckP3.Checked = (g("cPDOkPreNote") = "1")
                        ckP4.Checked = (g("cPDOkPreNote") = "2")

                        Ck1.Checked = (g("cMedL14") = "1")
                        Ck2.Checked = (g("cSerSal") = "1")

                        ' An empty cRelevo leaves tbRelevo as CleanScr left it.
                        If g("cRelevo") <> "" Then
                            tbRelevo.Text = g("cRelevo")
                        End If

                        ' Manejo de ComboBox exenciones
                        Try
                            ' If the stored code is not among cb1's items, the selection stays at
                            ' -1. Indexing vD with -1 then throws, and the Catch clears the combo
                            ' box and the message label. The same happens if vD has no entry at
                            ' that index.
                            If g("cExenCod") <> "" Then
                                cb1.SelectedItem = g("cExenCod")
                                lbMsg.Text = vD(cb1.SelectedIndex)
                            Else
                                cb1.SelectedIndex = -1
                                lbMsg.Text = ""
                            End If
                        Catch
                            cb1.SelectedIndex = -1
                            lbMsg.Text = ""
                        End Try

                    End Using
                End Using
            End Using

            ' Edit mode is switched on only after every control is filled. FlagStart goes back to
            ' False here so manual date edits are validated again.
            Variables.FlagStart = False
            SetPanelContOn()
            TDat = True
            tbCodigo.Focus()

        Catch ex As Exception
            ' On any load error, FlagStart is reset so validation of mFecIng is not left disabled.
            Variables.FlagStart = False
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the start date when the user leaves mFecIng. A bad value is replaced with
    ''' Variables.CurValue and focus is returned to the box.
    ''' </summary>
    Private Sub CheckFecha(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mFecIng.Validating
        If Variables.FlagStart = True Then Return
        ' Today's short date is normalised by FechaCorrec. The four characters from index 6 become
        ' AnoInUse; for a dd/MM/yyyy string that is the year.
        Variables.c = FormatDateTime(Today, DateFormat.ShortDate)
        Variables.c = FechaCorrec(Variables.c, 0)
        Variables.AnoInUse = Variables.c.Substring(6, 4)
        Variables.c = ""
        ' sender is late-bound here. Any difference from the value saved as CurValue marks the
        ' date as touched through TTr.
        If sender.text <> Variables.CurValue Then
            TTr = True
        End If
        ' The checks run only when the box really has focus, so programmatic validation while it
        ' is unfocused changes nothing.
        If mFecIng.Focused = True Then
            Variables.f = mFecIng.Text
            ' An empty date is accepted without checks.
            If Variables.f = "" Then
                Return
            End If
            ' Only 6- or 8-character entries go on to the checks. Any other length restores
            ' CurValue at once.
            If Len(Variables.f) = 6 Or Len(Variables.f) = 8 Then
                ' The result is read from Variables.tr after the call. A value of 255 means the
                ' date was rejected.
                VerificarFechaEsp(Variables.f) 'VERIFICAR FECHA
                If Variables.tr = 255 Then
                    mFecIng.Text = Variables.CurValue
                    mFecIng.Focus()
                    Exit Sub
                End If
                ' A second check, with the same 255 convention, for dates in the future.
                Variables.tr = VerificarFechaFuturoES(Variables.f)
                If Variables.tr = 255 Then
                    mFecIng.Text = Variables.CurValue
                    mFecIng.Focus()
                    Exit Sub
                End If
            Else
                mFecIng.Text = Variables.CurValue
                mFecIng.Focus()
                Exit Sub
            End If
            ' Writes back Variables.f as it stands after both checks passed.
            mFecIng.Text = Variables.f
        End If
    End Sub

    ''' <summary>
    ''' Switches the list to inactive records, taking indexes 0 to TotEmpInactive - 1 from
    ''' ConInactiveList. With zero inactive records the list stays empty.
    ''' </summary>
    Private Sub SetListadoInactivo()
        Variables.i2 = 0
        ListBox1.Items.Clear()

        ' i2 advances alongside i, and both start at 0, so it reads the same index as the loop
        ' counter.
        For Variables.i = 0 To Variables.TotEmpInactive - 1
            ListBox1.Items.Add(Variables.ConInactiveList(Variables.i2))
            Variables.i2 = Variables.i2 + 1
        Next
        ' The same button now offers the active listing. ub07 is shown while ub08 and ub05 are
        ' hidden.
        ub04.Text = "Listado de Contratados Activos"
        ub07.Visible = True
        ub08.Visible = False
        ub05.Visible = False
        lbExplic.Text = "Para reactivar un contratado, márquelo con el mouse y luego" & vbCr & "presione el botón de reactivación en la próxima pantalla"
        Label49.Visible = False
        Label48.Visible = False
        Label50.Visible = False
        Label1.Text = "Listado de Contratados Inactivos"
        ' flagp stays True, marking that the inactive listing is on screen.
        flagp = True
        SetControlOFF()
        tbCodigoS.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the record whose code is in Variables.valor after confirmation, then reloads the
    ''' data and the active list.
    ''' </summary>
    Private Sub Borrarcont()
        Variables.MsgId = "ContEstaSegBorrar"
        ErrMsgDialog.ShowDialog()
        ' An answer of 0 cancels, and answer is set to 24 before leaving. Any other answer goes
        ' ahead and resets answer to 0.
        If Variables.answer = 0 Then
            Variables.answer = 24
            Exit Sub
        Else
            Variables.answer = 0
        End If
        Database.sql = "DELETE FROM Contratados WHERE codigo=@codigo"
        ' EjecutarPorCodigo reports its own errors and returns normally. If the delete did not
        ' succeed, the reload and list cleanup below are skipped.
        EjecutarPorCodigo(Database.sql, Variables.valor)
        If EjecutarFallo Then Exit Sub
        Database.ReadContratado()
        FillActiveList()
        ' InStr is a substring test. The first SSContList entry containing the code text is
        ' removed, and Exit For ends the loop right after the removal, before the indexes shift.
        For Variables.i = 0 To Variables.SSContList.Count - 1
            If InStr(Variables.SSContList(Variables.i), Variables.valor) > 0 Then
                Variables.SSContList.Remove(Variables.SSContList(Variables.i))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the record in Variables.valor as inactive by setting cActivo to '1', the opposite of
    ''' the '0' the insert writes. It uses the same confirmation convention as Borrarcont.
    ''' </summary>
    Private Sub InactivarCont()
        Variables.MsgId = "ContEstaSegDesac"
        ErrMsgDialog.ShowDialog()
        ' As in Borrarcont, 0 means the user declined; answer becomes 24 and nothing is changed.
        If Variables.answer = 0 Then
            Variables.answer = 24
            Exit Sub
        Else
            Variables.answer = 0
        End If
        Database.sql = "UPDATE contratados SET cActivo='1' WHERE codigo=@codigo"
        EjecutarPorCodigo(Database.sql, Variables.valor)
        ' The data and active list are reloaded so the deactivated record drops out of the active
        ' listing.
        Database.ReadContratado()
        FillActiveList()
    End Sub

    Private Sub EjecutarPorCodigo(sql As String, codigo As Object)
        EjecutarFallo = False
        Try
            Using connection As New MySqlConnection(Database.GetMariaConString())
                connection.Open()
                Using cmd As New MySqlCommand(sql, connection)
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            EjecutarFallo = True
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
