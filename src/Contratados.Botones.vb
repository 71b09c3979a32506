Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing
Imports MySqlConnector

Imports Infragistics.Win


Partial Public Class Contratados
    Inherits System.Windows.Forms.Form

    Private Sub ub04_Click(sender As Object, e As EventArgs) Handles ub04.Click
        ' With no inactive providers the inactive list is not opened; the way back to the active
        ' list stays open (ub07 lands here after reactivating the last one).
        If TotEmpInactive = 0 And Not flagp Then Exit Sub
        If Not flagp Then
            SetListadoInactivo()
        Else
            ' i2 moves in step with i, so entries 0 through TotEmpActive-1 of ConActiveList are
            ' added in order.
            i2 = 0
            ListBox1.Items.Clear()        'Employees
            For i = 0 To TotEmpActive - 1
                ListBox1.Items.Add(ConActiveList(i2))
                i2 = i2 + 1
            Next i
            ub04.Text = "Listado de Contratados Inactivos"
            ub07.Visible = False
            ub08.Visible = True
            ub05.Visible = True
            lbExplic.Text = "a) Presione un sólo Click sobre el Código o..." + vbCr + vbCr +
                                     "b) Entre el Código en el Encasillado 'Buscar Contratados' arriba y presionar ENTER o TAB"
            Label49.Visible = True
            Label48.Visible = True
            Label50.Visible = True
            Label1.Text = "Listado de Contratados Activos"
            ' Clearing flagp makes the next click of this button show the inactive list again.
            flagp = False
            SetControlOn()
            tbCodigoS.Focus()
        End If

    End Sub

    Private Sub ub05_Click(sender As Object, e As EventArgs) Handles ub05.Click
        ' An answer of 22 from VerifyCompleteC stops the save, and answer is reset to 0 so later
        ' checks of it are not affected.
        VerifyCompleteC()
        If answer = 22 Then
            answer = 0
            Exit Sub
        End If
        ChangedMP = True
        ChangedMC = True
        Try

            ' TDat picks between creating a new row and updating the current one, and each path
            ' reloads the table and refills the list afterwards.
            If Not TDat Then
                ContratadoCreate()      'Crear nuevo Empleado
                ReadContratado()        'Lee Archivo Empleados
                FillActiveList()        'List box con ID y Name
            End If
            If TDat Then
                ContratadoUpdate()      'Modificar archivo
                ReadContratado()        'Lee Archivo Empleados
                FillActiveList()        'List box con ID y Name
            End If
            ' When the list is empty this throws, and the empty Catch below swallows it along with
            ' any other failure from the save.
            ListBox1.SetSelected(0, False)
            tbCodigoS.Text = ""

        Catch
        End Try
        ' The pending-change flag is cleared even when the save failed inside the Try.
        TTr = False
    End Sub

    Private Sub ub06_Click(sender As Object, e As EventArgs) Handles ub06.Click   'Salir
        ' Leaving asks for confirmation only when a field was changed and a code is present, and
        ' only answer 1 goes on to close the panel.
        If TTr And tbCodigo.Text <> "" Then  'un cambio y se toma el ENTER 
            MsgId = "SalirHayData"
            ErrMsgDialog.ShowDialog()
            If answer <> 1 Then Exit Sub      'Decide Si o No salir
        End If
        SetPanelContOff()
        Try
            ' Wrapped in Try because deselecting index 0 throws when the list is empty.
            ListBox1.SetSelected(0, False)
        Catch
        End Try
        tbCodigoS.Text = ""
        tbCodigoS.Focus()
    End Sub

    Private Sub ub07_Click(sender As Object, e As EventArgs) Handles ub07.Click  'Inactivar contratado

        ' Does nothing without a selected row, since the selected list item is used as the code to
        ' inactivate.
        If ListBox1.SelectedIndex > -1 Then        'click sobre Lista
            ChangedMP = True         'indica ha habido cambio en MainScreen
            ChangedMC = True         'indica ha habido cambio en MainScreen
            valor = ListBox1.SelectedItem       'valor de ID Empl
            sql = "UPDATE contratados SET cActivo='0' WHERE codigo=@p0"
            ExecuteMariaSQLParam(sql, valor)     'Inactivar
            ReadContratado() 'Lee la tabla Contratados
            FillActiveList() 'Contratados Activos
            ' After inactivating, the screen switches to the inactive list so the provider just
            ' moved appears there.
            ub04.Text = "Listado de Contratados Inactivos"
            SetListadoInactivo() 'Lista Contratados Inactivos
            SetPanelContOff()
        End If
    End Sub

    Private Sub ub08_Click(sender As Object, e As EventArgs) Handles ub08.Click  'Borrar Contratado Inactivo

        ' In demo mode the delete is blocked unless SiWpd is set.
        If Demo = "Si" Then
            If Not SiWpd Then
                DemoMensaje()
                lbDep.Focus()
                Exit Sub
            End If
        End If

        ChangedMP = True         'indica ha habido cambio en MainScreen
        ChangedMC = True         'indica ha habido cambio en MainScreen

        Try
            Dim codigoAbuscar As String = tbCodigo.Text.Trim()
            ' A blank code returns focus to the code field before any database work.
            If String.IsNullOrWhiteSpace(codigoAbuscar) Then
                tbCodigo.Focus()
                Exit Sub
            End If
            ' The connection, command and reader are all in Using blocks, so every Exit Sub inside
            ' them still closes the connection.
            Using conexion As New MySqlConnection(GetMariaConString())

                conexion.Open()
                Dim sqlExiste As String =
                "SELECT cBorrar FROM contratados WHERE codigo=@codigo LIMIT 1;"
                Using cmdExiste As New MySqlCommand(sqlExiste, conexion)
                    cmdExiste.Parameters.AddWithValue("@codigo", codigoAbuscar)
                    Using rd As MySqlDataReader = cmdExiste.ExecuteReader()
                        If Not rd.Read() Then
                            MsgId = "ContratadoNoEncontrado"
                            ErrMsgDialog.ShowDialog()
                            Exit Sub
                        End If
                        ' A NULL cBorrar counts as 0, which leads to the delete-or-inactivate
                        ' prompt below.
                        Dim cBorrarVal As Integer =
                        If(rd.IsDBNull(0), 0, Convert.ToInt32(rd(0)))
                        Dim esInactivo As Boolean = (cBorrarVal <> 0)

                        ' When cBorrar is 0 the dialog offers two actions: answer 2 deletes and
                        ' answer 1 inactivates. Any other answer leaves the record untouched, and
                        ' an answer of 24 after either action stops before the list reload.
                        If Not esInactivo Then
                            MsgId = "ContBorrarOK"
                            ErrMsgDialog.ShowDialog()
                            If answer = 2 Then
                                Borrarcont()   'Borrar
                                If answer = 24 Then
                                    tbNombre.Focus()
                                    Exit Sub
                                End If
                                ReadContratado() 'Lee la tabla Contratados
                                FillActiveList() 'Contratados Activos
                            Else
                                If answer = 1 Then
                                    InactivarCont() 'inactivar
                                    If answer = 24 Then
                                        tbNombre.Focus()
                                        Exit Sub
                                    End If
                                    ReadContratado() 'Lee la tabla Contratados
                                    FillActiveList() 'Contratados Activos
                                Else
                                    tbNombre.Focus()
                                    Exit Sub
                                End If
                            End If
                        Else
                            MsgId = "ContInactivarOK"
                            ErrMsgDialog.ShowDialog()
                            If answer = 1 Then
                                InactivarCont()
                            Else
                                Exit Sub
                            End If
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Errors are shown and the method returns, so the panel stays open with its data.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        SetPanelContOff()
        tbCodigoS.Focus()
    End Sub

    Private Sub ub09_Click(sender As Object, e As EventArgs) Handles ub09.Click  'Buscar
        ' Resets the screen for a new search by code and hides Panel3.
        SetControlOn()
        Panel3.Visible = False
        tbCodigoS.Text = ""
        tbCodigoS.Focus()
    End Sub

    Private Sub ub26_Click(sender As Object, e As EventArgs) Handles ub26.Click   'Cerrar
        ' Refreshes the main screen before closing so it reflects any change made here.
        MainScreen.RefreshMain()
        Close()
    End Sub

    Private Sub ValForChanges(sender As Object, e As System.ComponentModel.CancelEventArgs) _
                            Handles tbNuevoCod.Validating,
                                    tbTip3.Validating,
                                    tbTip2.Validating,
                                    tbCanFij.Validating,
                                    tbDed4.Validating,
                                    tbDed2.Validating,
                                    tbDed3.Validating,
                                    tbDed1.Validating,
                                    tbTip1.Validating,
                                    tbCodigo.Validating,
                                    tbInicial.Validating,
                                    tbApeMat.Validating,
                                    tbApePat.Validating,
                                    tbNombre.Validating,
                                    tbCat.Validating,
                                    tbDedCom4.Validating,
                                    tbDedCom2.Validating,
                                    tbDedCom3.Validating,
                                    tbDedCom1.Validating,
                                    tbProy.Validating,
                                    tbLic.Validating,
                                    tbDep.Validating,
                                    tbDirP1.Validating,
                                    tbRelevo.Validating,
                                    tbTipoServ.Validating,
                                    tbDirP2.Validating,
                                    tbMunP.Validating

        ' FlagStart suppresses change tracking while code is changing fields, such as Ck1_Click
        ' and Ck2_Click.
        If FlagStart Then Exit Sub
        ' sender is late-bound under Option Strict Off, so any of the listed text boxes can be
        ' compared against CurValue.
        If (sender.text <> CurValue) Then TTr = True
    End Sub


    Private Sub lbDep_Click(sender As Object, e As EventArgs) Handles lbDep.Click   'Selección de Departamento
        ' The three list handlers copy the chosen entry into its text box, hide the list and move
        ' focus along the chain department, project, category, license.
        valor = lbDep.SelectedItem      'valor de la lista
        For k As Integer = 0 To lbDep.Items.Count - 1
            If valor = lbDep.Items(k).ToString Then
                tbDep.Text = valor 'pone el departamento en el encasillado
                lbDep.Visible = False     'Quita departamentos del scren
                tbProy.Focus()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub lbProy_Click(sender As Object, e As EventArgs) Handles lbProy.Click  'Selección de Proyecto
        valor = lbProy.SelectedItem      'valor de la lista
        For k As Integer = 0 To lbProy.Items.Count - 1
            If valor = lbProy.Items(k).ToString Then
                tbProy.Text = valor 'pone el proyecto en el encasillado
                lbProy.Visible = False     'Quita proyectos del scren
                tbCat.Focus()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub lbCat_Click(sender As Object, e As EventArgs) Handles lbCat.Click  'Selección de Categoria
        valor = lbCat.SelectedItem      'valor de la lista
        For k As Integer = 0 To lbCat.Items.Count - 1
            If valor = lbCat.Items(k).ToString Then
                tbCat.Text = valor 'pone la categoria en el encasillado
                lbCat.Visible = False     'Quita categorias del scren
                tbLic.Focus()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ub23_Click(sender As Object, e As EventArgs) Handles ub23.Click 'Numeros de pagadora de Dirección Dierctas
        ' If either routing number is missing, all four option boxes are cleared before the panel
        ' opens, so no stale choice stays without numbers.
        If Trim(mNR1.Text) = "" Or Trim(mNR2.Text) = "" Then
            ckP1.Checked = False
            ckP2.Checked = False
            ckP3.Checked = False
            ckP4.Checked = False
        End If
        Panel10.BringToFront()
        Panel10.Visible = True
        ' Disabling Panel2 keeps the main data out of reach until ub25_Click validates and
        ' re-enables it.
        Panel2.Enabled = False
        mNR1.Focus()
    End Sub

    Private Sub cb1_DropDownClosed(sender As Object, e As EventArgs) Handles cb1.DropDownClosed 'Seleccione Numero de Banco y salga de la lista
        tbRelevo.Focus()
    End Sub

    Private Sub Cb1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles cb1.DrawItem  'Seleccione Numero de Banco
        If e.Index = -1 Then Exit Sub  'No hay items
        e.DrawBackground()  'Disena proceso de pintado
        e.Graphics.DrawString(cb1.Items(e.Index).ToString(), Me.Font, Brushes.Black, e.Bounds.X, e.Bounds.Y)
        ' Items are offset by one against vD: item 0 clears the message, and item 3 shows vD(2).
        ' Only the Selected flag of the state is tested, so other state flags such as focus do
        ' not prevent the match.
        b = e.Index - 1
        c1 = b
        If b = -1 Then  'En primera vez
            lbMsg.Text = ""  'valor es -1
        Else
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                lbMsg.Text = vD(b) 'Imprimer texto relacionado a Numero de Pagadora
            End If
        End If
    End Sub

    Private Sub mNR1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mNR1.Validating 'Numero de ruta banco
        ' An empty field is accepted. Any length other than 9 clears the field and keeps focus
        ' there, so an 8-character entry is wiped.
        If mNR1.Text = "" Then Exit Sub
        If Len(mNR1.Text) <> 9 Then
            mNR1.Text = ""
            mNR1.Focus()
        Else
            ' c carries the number into VerifyBankRoute, which sets answer to 90 when it is not
            ' found.
            c = mNR1.Text
            VerifyBankRoute() 'Verifica codigo de banco
            If answer = 90 Then
                mNR1.Text = ""
                mNR1.Focus()
            End If
        End If
    End Sub

    Sub VerifyBankRoute() 'Verificar que existe el Numero de Ruta
        ' The path is built from the drive root of AppDir (C:\ for C:\..., / here).
        FileTemp = Path.GetPathRoot(AppDir) + "Zenvorio\DicRouting.Pub"
        Using MySr As New StreamReader(FileTemp)
            Dim line As String
            line = MySr.ReadLine
            ' The match is a substring search on each line, so 123456789 matches any line that
            ' contains it anywhere. The first hit sets answer to 0 and returns.
            Do Until line Is Nothing
                If InStr(line, c) > 0 Then
                    answer = 0
                    Exit Sub
                End If
                line = MySr.ReadLine
            Loop
        End Using
        MsgId = "ETieBankRoutingWrong"
        ErrMsgDialog.ShowDialog()   'Numero de Ruta Bancaria incorrecto
        answer = 90
    End Sub


    Private Sub ub10_Click(sender As Object, e As EventArgs) Handles ub10.Click 'Modificar codio del empleado
        ' The new code is used as typed, while the old code is trimmed before matching.
        If tbNuevoCod.Text = "" Then Exit Sub
        valor = Trim(tbCodigo.Text)  'codigo del empleado
        ' Each table is updated through its own call, @p0 the new code and @p1 the old. Rows with
        ' code A10 become B20 in all four tables. The four updates share one transaction, so a
        ' failure in one is shown, none of them is kept and the form keeps the old code.
        Try
            Using conexion As New MySqlConnection(GetMariaConString())
                conexion.Open()
                Using trans As MySqlTransaction = conexion.BeginTransaction()
                    sql = "UPDATE contratados SET codigo=@p0 WHERE codigo=@p1"
                    ExecuteMariaSQLTrans(conexion, trans, sql, tbNuevoCod.Text, valor) 'Actualiza el codigo en el archivo Contratados
                    sql = "UPDATE pagos SET codigo=@p0 WHERE codigo=@p1"
                    ExecuteMariaSQLTrans(conexion, trans, sql, tbNuevoCod.Text, valor)  'Actualiza el codigo en el archivo Pagos
                    sql = "UPDATE conotrosdetalles SET codigo=@p0 WHERE codigo=@p1"
                    ExecuteMariaSQLTrans(conexion, trans, sql, tbNuevoCod.Text, valor) 'Actualiza el codigo en el archivo ConOtrosDetalles
                    sql = "UPDATE inthipotecarios SET codigo=@p0 WHERE codigo=@p1"
                    ExecuteMariaSQLTrans(conexion, trans, sql, tbNuevoCod.Text, valor) 'Actualiza el codigo en el archivo InthipotecariosDetalles
                    trans.Commit()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ReadContratado() 'Lee la tabla Contratados 
        FillActiveList() 'Contratados Activos
        ub02.Visible = False
        Label51.Visible = False
        Panel5.Visible = False
        Panel2.Visible = False
        Panel1.Visible = True
        ' The form then shows the new code, so later saves address the renamed row.
        tbCodigo.Text = tbNuevoCod.Text
    End Sub

    Private Sub ExecuteMariaSQLParam(ByVal sqlCmd As String, ByVal ParamArray valores() As String) 'Ejecuta comando con parámetros
        Try
            Using conexion As New MySqlConnection(GetMariaConString())
                conexion.Open()
                Using cmd As New MySqlCommand(sqlCmd, conexion)
                    For k As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & k, valores(k))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExecuteMariaSQLTrans(ByVal conexion As MySqlConnection, ByVal trans As MySqlTransaction, ByVal sqlCmd As String, ByVal ParamArray valores() As String) 'Ejecuta comando dentro de una transacción
        Using cmd As New MySqlCommand(sqlCmd, conexion, trans)
            For k As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & k, valores(k))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ub11_Click(sender As Object, e As EventArgs) Handles ub11.Click
        Panel5.Visible = False
    End Sub

    Private Sub ub24_Click(sender As Object, e As EventArgs) Handles ub24.Click 'Borrar Num Direccionar directas
        mNR1.Text = ""
        mNR2.Text = ""
        ckP1.Checked = False
        ckP2.Checked = False
        ckP3.Checked = False
        ckP4.Checked = False
        mNR1.Focus()

    End Sub

    Private Sub ub25_Click(sender As Object, e As EventArgs) Handles ub25.Click 'OK Pagadoras
        ' All fields empty and all boxes clear is accepted as no direct deposit. Otherwise both
        ' numbers, one of ckP1/ckP2, one of ckP3/ckP4 and a 9-character first number are required.
        ' A checked box with both numbers empty fails at the final mNR2 test.
        If Trim(mNR1.Text) = "" And Trim(mNR2.Text) = "" And ckP1.Checked = False And ckP2.Checked = False And ckP3.Checked = False And ckP4.Checked = False Then
        Else
            If mNR1.Text <> "" And mNR2.Text = "" Then GoTo ErrMsg
            If mNR2.Text <> "" And mNR1.Text = "" Then GoTo ErrMsg
            If mNR1.Text <> "" Or mNR2.Text <> "" Then
                If ckP1.Checked = False And ckP2.Checked = False Then GoTo ErrMsg
            End If
            If mNR1.Text <> "" Or mNR2.Text <> "" Then
                If ckP3.Checked = False And ckP4.Checked = False Then GoTo ErrMsg
            End If
            If mNR1.Text <> "" Then
                If Len(Trim(mNR1.Text)) <> 9 Then GoTo ErrMsg
            End If
            If mNR2.Text = "" Then GoTo ErrMsg
        End If
        Panel10.Visible = False
        Panel2.Enabled = True
        Panel2.Focus()
        Exit Sub
ErrMsg:
        MsgId = "ErrorPagDirEmp"
        ErrMsgDialog.ShowDialog()    'error de pagadora
        mNR1.Focus()
    End Sub

    Private Sub ckP1_CheckedChanged(sender As Object, e As EventArgs) Handles ckP1.CheckedChanged
        ' Each pair is made exclusive but may be left with neither box checked. Clearing the
        ' partner from code does not raise its Click handler.
        If ckP1.Checked = True Then ckP2.Checked = False
    End Sub

    Private Sub ckP2_Click(sender As Object, e As EventArgs) Handles ckP2.Click
        If ckP2.Checked = True Then ckP1.Checked = False
    End Sub

    Private Sub ckP3_Click(sender As Object, e As EventArgs) Handles ckP3.Click
        If ckP3.Checked = True Then ckP4.Checked = False
    End Sub

    Private Sub ckP4_Click(sender As Object, e As EventArgs) Handles ckP4.Click
        If ckP4.Checked = True Then ckP3.Checked = False
    End Sub
    Private Sub Ck1_Click(sender As Object, e As EventArgs) Handles Ck1.Click  'Ver activo si esaActivo o Prospecto
        If FlagStart Then Exit Sub
        ' FlagStart is held True while the partner box is cleared, so handlers that test it, such
        ' as ValForChanges and these two, skip during the change.
        FlagStart = True
        If Ck1.Checked = True Then 'Activo
            Ck2.Checked = False
        End If
        FlagStart = False
    End Sub

    Private Sub Ck2_Click(sender As Object, e As EventArgs) Handles Ck2.Click  'Ver activo si es un Prospecto
        If FlagStart Then Exit Sub
        FlagStart = True
        If Ck2.Checked = True Then 'Activo
            Ck1.Checked = False
        End If
        FlagStart = False
    End Sub

End Class
