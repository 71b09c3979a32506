Imports MySqlConnector
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Otras480x
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>1 = new return, 2 = edit a stored return, 3 = delete (as in Pagos).</summary>
    Dim ModoEntry As SByte
    ''' <summary>Row height of the code list, set by ResizelbDepList.</summary>
    Dim lh As Long

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbA08 As System.Windows.Forms.TextBox
    Friend WithEvents rbF5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbF4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbF3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Holds property codes. GetDoneForms fills it row by row together with LbWorking, so item i
    ''' here and item i in LbWorking come from the same inthipotecarios row.
    ''' </summary>
    Friend WithEvents lbCodigos7A As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Holds the hID of each row listed in lbCodigos7A, at the same index. The delete and read
    ''' steps use lbCodigos7A.SelectedIndex to take the matching hID from here.
    ''' </summary>
    Friend WithEvents LbWorking As System.Windows.Forms.ListBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ub8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub9 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbA10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbA09 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents tbRazon As System.Windows.Forms.TextBox
    Friend WithEvents mFecEnm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbNumOrig As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Turns ReSize1 on once the window handle exists. The Activated handler switches it off again
    ''' after its setup is finished.
    ''' </summary>
    Private Sub Otras480x_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    Private Sub Otras480x_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Records this screen as the one in use and saves that through CompdataXmlSaveNormal
        ' before the year list is built.
        Variables.UseForm = "Otras480x"
        Compdata.cUFormaUsada = Variables.UseForm
        CompdataXmlSaveNormal()
        WindowState = FormWindowState.Maximized

        ' Fills the year combo box on the first activation only. ub1 is then turned off and is
        ' switched back on in ReadIntHipotecarios after a record is loaded. On a later activation
        ' the year in use is taken back from the combo box, as another screen may have changed it.
        If ComboBox1.Items.Count = 0 Then
            GetAnoMasrecienteHP()
            ub1.Enabled = False
        Else
            Variables.AnoInUse = ComboBox1.Text
        End If

        ' When Compdata.Ult4807 is 0 or 1, the first button of each of the two radio groups is
        ' selected and Panel1 is shown on top with focus. Other values leave the panels as they
        ' were.
        If Compdata.Ult4807 = 0 Or Compdata.Ult4807 = 1 Then
            rbF1.Checked = True
            rbT1.Checked = True
            Panel1.Visible = True
            Panel1.BringToFront()
            Panel1.Focus()
        End If

        ' Clearing FlagStart lets lbCodigos7A double-clicks be handled from here on.
        Variables.FlagStart = False
        ReSize1.Enabled = False

    End Sub

    Private Sub Otras480x_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' FlagStart stays True while the layout is set, so double-clicks on the code list are
        ' ignored during that time.
        Variables.FlagStart = True
        ' Puts the code list 20 pixels below tbCodigo7A, so it drops down under the text box.
        lbCodigos7A.Location = New Point(tbCodigo7A.Left, tbCodigo7A.Top + 20)
        lbCodigos7A.ColumnWidth = 300

        ' The three panels share one spot, 8 pixels from the left and 20 below Label38. Only the
        ' panel brought to the front is seen.
        Panel1.Left = 8
        Panel1.Top = Label38.Top + 20

        Panel2.Left = 8
        Panel2.Top = Label38.Top + 20

        Panel3.Left = 8
        Panel3.Top = Label38.Top + 20

        Variables.Flag = 2
        Variables.FlagStart = False

    End Sub

    ''' <summary>
    ''' Builds the tax-year list from inthipotecarios. It runs from the newest stored year down to
    ''' the oldest, then adds the current calendar year at the end if it is later. If anything
    ''' fails, the list becomes 2013 up to the current year instead.
    ''' </summary>
    Private Sub GetAnoMasrecienteHP()

        Try
            sql = "SELECT Max(hAno) AS FechaMayor FROM inthipotecarios"
            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Using cmd = New MySqlCommand(sql, con)
                    reader = cmd.ExecuteReader()
                    reader.Read()
                    ' Max(hAno) becomes both the newest year and the year in use, so the countdown
                    ' below starts from it.
                    Variables.FechaMasReciente = reader("FechaMayor")
                    Variables.AnoInUse = Variables.FechaMasReciente
                    reader.Close()

                End Using

                sql = "SELECT Min(hAno) AS FechaMenor FROM inthipotecarios"
                Using cmd = New MySqlCommand(sql, con)
                    reader = cmd.ExecuteReader()
                    reader.Read()
                    Dim FechaMenor As Object = reader("FechaMenor")
                    reader.Close()
                    Variables.valor1 = Variables.FechaMasReciente
                    Variables.valor2 = FechaMenor

                    ComboBox1.Items.Clear()

                    Dim n As String = Variables.AnoInUse
                    ' Counts down while n is above the oldest year minus one. Example: with stored
                    ' years 2019 to 2021 it adds 2021, 2020 and 2019, then stops when n reaches
                    ' 2018.
                    While CDbl(n) > CDbl(Variables.valor2) - 1
                        ComboBox1.Items.Add(n)
                        n = CStr(CDbl(n) - 1)
                    End While

                    ' Today's date is formatted dd/MM/yyyy, so characters 7 to 10 hold the
                    ' four-digit year.
                    Variables.c = Format(Today, "dd/MM/yyyy")
                    Variables.valor = Mid(Variables.c, 7, 4)

                    ' The current year goes after the countdown, so it ends up last. Index 0, the
                    ' newest stored year, is the one selected.
                    If Variables.valor > Variables.AnoInUse Then ComboBox1.Items.Add(Variables.valor)


                    ComboBox1.SelectedIndex = 0

                End Using

            End Using

        Catch

            Variables.valor1 = ""
            Variables.valor2 = ""

            Variables.c = Format(Today, "dd/MM/yyyy")
            Variables.valor2 = Mid(Variables.c, 7, 4)

            ' The fallback list runs upward, from 2013 to the current year, so the last item is
            ' selected to pick the current year.
            Variables.AnoInUse = 2013
            ComboBox1.Items.Clear()
            For n As Integer = Variables.AnoInUse To Variables.valor2
                ComboBox1.Items.Add(n)
            Next
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            Variables.AnoInUse = ComboBox1.SelectedItem

        End Try

        ' A non-empty AnoInUseDef overrides the year chosen above, both in the combo box and as
        ' the year in use.
        If Variables.AnoInUseDef <> "" Then
            ComboBox1.Text = Variables.AnoInUseDef
            Variables.AnoInUse = Variables.AnoInUseDef
        End If


    End Sub

    ''' <summary>
    ''' Escape follows the same steps as ub2. In mode 1 it clears the form and returns to the main
    ''' buttons. In modes 2 and 3 it returns to the main buttons when no code is loaded; otherwise
    ''' it clears the form and shows the code list again.
    ''' </summary>
    Private Sub Otras480x_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.Escape Then
            If ModoEntry = 1 Then
                CleanScr()
                lbCodigos7A.Visible = False
                SetEnabledUpButtons()
            End If

            If ModoEntry = 2 Or ModoEntry = 3 Then
                If tbCodigo7A.Text = "" Then
                    lbCodigos7A.Visible = False
                    SetEnabledUpButtons()
                Else
                    CleanScr()
                    lbCodigos7A.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sizes and shows the code list. One row gets 26 pixels; more rows get the row count times lh
    ''' plus 10, capped at 500. Example: 5 rows with lh 13 give 75 pixels. It exits before showing
    ''' anything when TotEmpActive is 0, even after GetDoneForms has filled the list.
    ''' </summary>
    Private Sub SetLbCodigos7A()

        Dim heightOnerow As Short = 10

        If Variables.TotEmpActive = 0 Then
            Variables.TotEmpActive = 0
            Exit Sub
        End If

        If lbCodigos7A.Items.Count - 1 > -1 Then

            ' The first item's text is measured to set lh, the row height used in the sum below.
            Variables.b = lbCodigos7A.Items.Item(0).ToString
            ResizelbDepList(Variables.b)
            Variables.b = lbCodigos7A.Items.Count

            If Variables.b = 1 Then
                lbCodigos7A.Height = 26
            Else
                lbCodigos7A.Height = (Variables.b * lh) + heightOnerow

            End If
            If lbCodigos7A.Height > 500 Then lbCodigos7A.Height = 500
        End If

        ub2.Enabled = True
        lbCodigos7A.Visible = True
        tbCodigo7A.Focus()
    End Sub

    ''' <summary>
    ''' Measures the pixel height of sz in lbCodigos's font by drawing on a 1x1 bitmap. It stores
    ''' the result in lh and returns it.
    ''' </summary>
    Private Function ResizelbDepList(sz As String)

        Dim drawFont As Font = New Font(lbCodigos.Font.Name, lbCodigos.Font.Size)
        Dim bmp As Bitmap = New Bitmap(1, 1, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim graphics__1 As Graphics = Graphics.FromImage(bmp)

        Dim labelSize As SizeF = graphics__1.MeasureString(sz, drawFont)
        Dim HeightSz As Integer = labelSize.Height

        lh = HeightSz
        graphics__1.Dispose()
        bmp.Dispose()
        drawFont.Dispose()

        Return lh

    End Function

    ''' <summary>
    ''' Prepares a new return: it disables the other top buttons, clears the form and loads the
    ''' first TotEmpActive entries of ConActiveList into the code list.
    ''' </summary>
    Private Sub FillLbCodigo7a()

        SetDisableUpButtons()

        CleanScr()

        Variables.i2 = 0
        lbCodigos.Items.Clear()
        lbCodigos.Height = 500
        lbCodigos7A.Items.Clear()
        lbCodigos7A.HorizontalScrollbar = 0


        ' i2 advances together with i, so both point at the same entry of ConActiveList.
        For Variables.i = 0 To Variables.TotEmpActive - 1
            lbCodigos7A.Items.Add(Variables.ConActiveList(Variables.i2))
            Variables.i2 += 1
        Next

        SetLbCodigos7A()

    End Sub

    ''' <summary>
    ''' Saves the form. Demo installs without SiWpd stop first. Next, the co-borrower ID and name
    ''' must be either both filled or both empty. ModoEntry then chooses between insert and update;
    ''' mode 3 saves nothing here.
    ''' </summary>
    Private Sub ub1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub1.Click

        If Variables.Demo = "Si" And Variables.SiWpd = False Then '-- DEMO --    
            Variables.DemoMensaje() '-- DEMO --
            Exit Sub '-- DEMO --
        End If

        ' Example: an ID with a blank name, or a name with a blank ID, shows
        ' LlenarNombreoSegSocIHip and nothing is saved.
        If tbA09.Text <> "" Then
            If tbA10.Text = "" Then
                Variables.MsgId = "LlenarNombreoSegSocIHip"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        End If

        If tbA10.Text <> "" Then
            If tbA09.Text = "" Then
                Variables.MsgId = "LlenarNombreoSegSocIHip"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        End If

        If ModoEntry = 1 Then SaveIntHipotecarios()
        If ModoEntry = 2 Then ReSaveIntHipotecarios()

    End Sub

    ''' <summary>
    ''' Runs the same steps as Escape in Otras480x_KeyUp.
    ''' </summary>
    Private Sub ub2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub2.Click

        If ModoEntry = 1 Then
            CleanScr()
            lbCodigos7A.Visible = False
            SetEnabledUpButtons()

        End If

        If ModoEntry = 2 Or ModoEntry = 3 Then
            If tbCodigo7A.Text = "" Then
                lbCodigos7A.Visible = False
                SetEnabledUpButtons()
            Else
                CleanScr()
                lbCodigos7A.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' ModoEntry 1 starts a new return. The save, back-out and double-click handlers all branch on
    ''' this value.
    ''' </summary>
    Private Sub ub3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub3.Click
        ModoEntry = 1
        FillLbCodigo7a()
    End Sub

    ''' <summary>
    ''' Modes 2 and 3 both start from the returns already stored for the year in ComboBox1. Mode 3
    ''' leads to Panel4 and its delete button.
    ''' </summary>
    Private Sub ub4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub4.Click
        ModoEntry = 2
        GetDoneForms()
    End Sub

    Private Sub ub5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub5.Click
        ModoEntry = 3
        GetDoneForms()
    End Sub

    Private Sub ub8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub8.Click

        ' The hID comes from LbWorking at the code list's selected index, which depends on
        ' GetDoneForms filling both lists row by row.
        If lbCodigos7A.SelectedIndex < 0 Then Exit Sub
        Dim hId As Object = LbWorking.Items(lbCodigos7A.SelectedIndex)
        sql = "DELETE FROM inthipotecarios WHERE hID=@hID"

        Try
            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Using cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@hID", hId)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Reads the year's rows from the table again, so the list matches the table after the
        ' delete.
        GetDoneForms()

    End Sub

    ''' <summary>
    ''' Hides the delete panel, clears the form and shows the code list again.
    ''' </summary>
    Private Sub ub9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ub9.Click
        Panel4.Visible = False
        CleanScr()
        lbCodigos7A.Visible = True
    End Sub

    ''' <summary>
    ''' Used while a code is being chosen: only ub2 is on, so the user can only back out.
    ''' </summary>
    Private Sub SetDisableUpButtons()
        ub1.Enabled = False
        ub2.Enabled = True
        ub3.Enabled = False
        ub4.Enabled = False
        ub5.Enabled = False

    End Sub

    ''' <summary>
    ''' Resting state: the buttons for new, edit and delete are on; ub1 and ub2 are off.
    ''' </summary>
    Private Sub SetEnabledUpButtons()
        ub1.Enabled = False
        ub2.Enabled = False
        ub3.Enabled = True
        ub4.Enabled = True
        ub5.Enabled = True
    End Sub

    Private Sub lbCodigos7A_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lbCodigos7A.MouseDoubleClick

        ' Ignored while FlagStart is True, which Load and ReadIntHipotecarios set while they fill
        ' controls.
        If Variables.FlagStart = True Then Exit Sub

        CodigoEnUso = lbCodigos7A.SelectedItem

        ' In mode 1 the chosen code is copied into tbCodigo7A with rbT1 checked. Mode 2 loads the
        ' stored return for editing. Mode 3 loads it and also shows Panel4.
        If CodigoEnUso <> "" Then
            If ModoEntry = 1 Then
                rbT1.Checked = True
                tbA01.Focus()
                tbCodigo7A.Text = CodigoEnUso
                lbCodigos7A.Visible = False
                Exit Sub
            End If

            If ModoEntry = 2 Then
                ReadIntHipotecarios()
                Exit Sub
            End If

            If ModoEntry = 3 Then
                ReadIntHipotecarios()
                Panel4.Visible = True
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Blanks every entry field and unchecks the H, D and T radio buttons, but only while rbF1 is
    ''' checked. Otherwise the form keeps its values.
    ''' </summary>
    Private Sub CleanScr()

        If rbF1.Checked = True Then
            tbCodigo7A.Text = ""
            tbA01.Text = ""
            tbA02.Text = ""
            tbA03.Text = ""
            tbA04.Text = ""
            tbA05.Text = ""
            tbA06.Text = ""
            tbA07.Text = ""
            tbA08.Text = ""
            tbA09.Text = ""
            tbA10.Text = ""
            mFecEnm.Text = ""
            tbNumOrig.Text = ""
            tbRazon.Text = ""
            rbH1.Checked = False
            rbH2.Checked = False
            rbD1.Checked = False
            rbD2.Checked = False
            rbT1.Checked = False
            rbT2.Checked = False
            rbT3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Lists every return for the year in ComboBox1. Each row's codigo goes to lbCodigos7A and its
    ''' hId to LbWorking at the same index. When there are no rows, a message is shown and the main
    ''' buttons come back.
    ''' </summary>
    Private Sub GetDoneForms()

        CleanScr()
        lbCodigos7A.Items.Clear()
        lbCodigos7A.Visible = False
        LbWorking.Items.Clear()
        Try

            ' The combo box text becomes the year in use, so changing the year before pressing a
            ' button changes which rows are read.
            Variables.AnoInUse = ComboBox1.Text

            sql = "SELECT * FROM inthipotecarios WHERE hAno=@hAno"

            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Using cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@hAno", Variables.AnoInUse)

                    reader = cmd.ExecuteReader()
                    ' Variables.i counts the rows read. It decides between showing the empty-year
                    ' message and showing the list.
                    Variables.i = 0

                    While reader.Read
                        lbCodigos7A.Items.Add(reader("codigo"))
                        LbWorking.Items.Add(reader("hId"))
                        Variables.i += 1
                    End While

                    reader.Close()
                End Using
            End Using

            If Variables.i = 0 Then
                Variables.MsgId = "NoExisten4807ACreadas"
                ErrMsgDialog.ShowDialog()
                SetEnabledUpButtons()
                lbCodigos7A.Visible = False
                Exit Sub
            End If

            If Variables.i > 0 Then SetLbCodigos7A()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads one return into the fields, matched on code, year and the hID at the selected list
    ''' index. When no row matches, the empty message is shown and the main buttons come back. Any
    ''' exception leads to CreateIntHipotecarioTable.
    ''' </summary>
    Private Sub ReadIntHipotecarios()

        Try

            Variables.AnoInUse = ComboBox1.Text
            tbCodigo7A.Text = CodigoEnUso
            sql = "SELECT * FROM inthipotecarios WHERE codigo=@codigo AND hAno=@hAno AND hID=@hID"

            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Using cmd = New MySqlCommand(sql, con)

                    cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                    cmd.Parameters.AddWithValue("@hAno", Variables.AnoInUse)
                    cmd.Parameters.AddWithValue("@hID", LbWorking.Items(lbCodigos7A.SelectedIndex))
                    reader = cmd.ExecuteReader()

                    If reader.Read = False Then
                        reader.Close()
                        Variables.MsgId = "NoExisten4807ACreadas"
                        ErrMsgDialog.ShowDialog()
                        SetEnabledUpButtons()
                        lbCodigos7A.Visible = False
                        Exit Sub
                    End If

                    ' FlagStart stays True while the fields are filled and is cleared at the end
                    ' of a successful load.
                    Variables.FlagStart = True
                    tbA01.Text = FormatNumber(reader("hIntPagDeu"), 2, , , TriState.False)  'Monto del interes pagado o por pagar ene l plazo al 31 de diciem
                    tbA02.Text = FormatNumber(reader("hHonOrigPre"), 2, , , TriState.False) 'Monto del pago de honorarios del organismo financiero 
                    tbA03.Text = FormatNumber(reader("hDescPres"), 2, , , TriState.False)   'Importe de los descuentos de la fianza
                    tbA04.Text = FormatNumber(reader("hRemInt"), 2, , , TriState.False)     'Monto de intereses devengados pendientes de pago al 31 de dicembre del año del ejercicio
                    tbA05.Text = FormatNumber(reader("hConProp"), 2, , , TriState.False)    'Primas provisionales no devengdas que deberan regresar al servidor publico o patron en un plazo de 5 dias habiles, a partir de la cancelacion del prestamo
                    tbA06.Text = FormatNumber(reader("hBalPrin"), 2, , , TriState.False)    'Saldo del principal al 31 de diciembre del año del ejercicio
                    tbA07.Text = reader("hNumCtaPres").ToString          'Financiamiento no. igual al numero de la cuenta del inmueble
                    tbA08.Text = CInt(reader("hTermPres")).ToString
                    tbA09.Text = reader("hSegSocCo").ToString           'Registro patronal con el          
                    tbA10.Text = reader("hNombreCo").ToString           'Hipoteca compartida (nombre y numero)
                    ' Codes 1 and 2 in hPagFin1, hPagFin2 and hOrigDupEnm check the matching radio
                    ' button. Any other value leaves that group unchecked.
                    If reader("hPagFin1") = 1 Then rbH1.Checked = True  'Interes
                    If reader("hPagFin1") = 2 Then rbH2.Checked = True  'Honorarios
                    If reader("hPagFin2") = 1 Then rbD1.Checked = True  'Descuentos
                    If reader("hPagFin2") = 2 Then rbD2.Checked = True  'Descuentos
                    ' Panel5 is turned off first and enabled again only when hOrigDupEnm is 3.
                    ' That is the only case where the date, original number and reason columns are
                    ' read.
                    Panel5.Enabled = False
                    If reader("hOrigDupEnm") = 1 Then rbT1.Checked = True
                    If reader("hOrigDupEnm") = 2 Then rbT2.Checked = True
                    If reader("hOrigDupEnm") = 3 Then
                        rbT3.Checked = True
                        mFecEnm.Text = reader("hFechaEnm").ToString
                        tbNumOrig.Text = reader("hNumControlOrig").ToString
                        tbRazon.Text = reader("hRazonCambio").ToString
                        Panel5.Enabled = True
                    End If

                    ' UltNum keeps the hID of the row just loaded.
                    UltNum = reader("hID")

                    reader.Close()

                End Using
            End Using

            tbA01.Focus()
            lbCodigos7A.Visible = False
            ' ub1 is switched on here, once a record has been loaded into the fields.
            ub1.Enabled = True
            Variables.FlagStart = False

        Catch ex As Exception

            ' Any failure while reading calls CreateIntHipotecarioTable.
            Variables.FlagStart = False
            MsgBox(ex.Message)
            CreateIntHipotecarioTable()

        End Try
    End Sub


End Class
