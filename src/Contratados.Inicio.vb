Imports System.Data.SqlClient
Imports GarnoLix.Variables
Partial Public Class Contratados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables ReSize1 and maximizes the window once the native handle exists.
    ''' </summary>
    Private Sub Contratados_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
        WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Final layout step: positions and stacks the panels and pick lists, fills the lists, loads
    ''' the exemption texts, then clears FlagStart. Clearing it last keeps the TextChanged filters
    ''' from acting while setup changes text.
    ''' </summary>
    Private Sub Contratados_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Panel2.Top = Panel1.Top
        Panel3.Left = 253
        Panel3.Top = 56
        Panel5.Location = New Point(205, 90)
        Panel3.BringToFront()
        ' The three pick lists are brought above the panels so they can appear over the fields
        ' they serve.
        lbDep.BringToFront()
        lbProy.BringToFront()
        lbCat.BringToFront()
        Panel10.Location = New Point(145, 50)
        ListBox1.ColumnWidth = 250
        FillActiveList()
        ReadForVD()
        tbCodigoS.Focus()
        Variables.FlagStart = False
    End Sub

    Private Sub Contratados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set here and cleared only at the end of Contratados_Shown, so SetChars and SetChars2
        ' return at once during loading.
        Variables.FlagStart = True
        AutoScroll = False
        Me.Height = 600
    End Sub

    ''' <summary>
    ''' Escape only matters while Panel2 is showing: it restores Panel1 and returns focus to
    ''' tbCodigoS.
    ''' </summary>
    Private Sub Contratados_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Panel2.Visible Then
                SetPanelContOff()
                tbCodigoS.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads ListBox1 from ConActiveList and the three pick lists from DepList, ProyList and
    ''' CatList. Each pick list is sized to its rows times the measured row height lh, plus 2
    ''' pixels (lbDep 4, its two borders). When TotEmpActive is zero, no list is filled and
    ''' ub01_Click runs instead.
    ''' </summary>
    Private Sub FillActiveList()
        ListBox1.Items.Clear()
        If Variables.TotEmpActive = 0 Then
            Variables.TotEmpActive = 0
            ub01_Click(Nothing, EventArgs.Empty)
        Else
            ' Variables.i is a shared counter, so anything else using it during this loop would
            ' change it.
            For Variables.i = 0 To Variables.TotEmpActive - 1
                ListBox1.Items.Add(Variables.ConActiveList(CInt(Variables.i)))
            Next
            lbDep.Items.Clear()
            For Variables.i = 0 To Variables.DepList.Count - 1
                lbDep.Items.Add(Variables.DepList(CInt(Variables.i)))
            Next
            ' ResizelbDepList stores the text height of the first department in lh. Example: 4
            ' departments with lh = 15 give a height of 4 * 15 + 4 = 64.
            If Variables.DepList.Count - 1 > -1 Then
                Variables.b = lbDep.Items(0).ToString()
                ResizelbDepList(Variables.b)
                Variables.b = CStr(Variables.DepList.Count)
                lbDep.Height = CInt(CDbl(Variables.b) * lh + 4)
            End If
            lbProy.Items.Clear()
            For Variables.i = 0 To Variables.ProyList.Count - 1
                ' Entries equal to "&SNP" are kept out of the visible project list.
                If Variables.ProyList(CInt(Variables.i)) <> "&SNP" Then
                    lbProy.Items.Add(Variables.ProyList(CInt(Variables.i)))
                End If
            Next
            If Variables.ProyList.Count - 1 > -1 Then
                ' The height uses the visible project rows plus one row.
                lbProy.Height = CInt((lbProy.Items.Count + 1) * lh + 2)
            End If
            lbCat.Items.Clear()
            For Variables.i = 0 To Variables.CatList.Count - 1
                ' Entries equal to "&SNC" are kept out of the visible category list.
                If Variables.CatList(CInt(Variables.i)) <> "&SNC" Then
                    lbCat.Items.Add(Variables.CatList(CInt(Variables.i)))
                End If
            Next
            If Variables.CatList.Count - 1 > -1 Then
                lbCat.Height = CInt((lbCat.Items.Count + 1) * lh + 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills vD(0) through vD(10) with eleven descriptions of withholding-exemption categories.
    ''' Long texts are joined with &amp;= so each index holds one full paragraph.
    ''' </summary>
    Private Sub ReadForVD()
        vD(0) = "Pagos efectuados a hospitales, clínicas, laboratorios clínicos, hogares de pacientes con enfermedades "
        vD(0) &= "terminales, hogares de ancianos e instituciones para incapacitados. El término 'hospital o clínica' "
        vD(0) &= "no incluye la prestación de servicios de laboratorio, excepto en el caso que dichos servicios se presten "
        vD(0) &= "por laboratorios que formen parte integral de un hospital o clínica"
        vD(1) = "Pagos efectuados a organizaciones exentas según lo dispuesto en la Sección 1101.01 del Código"
        vD(2) = "Ingreso o ganancia generada por vendedores directos por la venta de productos de consumo"
        vD(3) = "Pagos efectuados a contratistas o subcontratistas por la construcción de obras. El término 'construcción de obras' "
        vD(3) &= "no incluye servicios de arquitectura, ingeniería, diseño, consultoría y otros servicios de naturaleza similar"
        vD(4) = "Pagos por servicios a un agricultor bona fide que cumpla con los requisitos para la deducción dispuesta en la "
        vD(4) &= "Sección 1033.12 del Código o en cualquier otra disposición de ley especial equivalente"
        vD(5) = "Pagos efectuados directamente, o a través de agentes, representantes u otros intermediarios, a un porteador elegible"
        vD(6) = "Pagos efectuados por un porteador elegible a entidades con fines no pecuniarios, con el propósito de llevar a cabo la "
        vD(6) &= "contabilidad, registro, informe y cobro de ventas de pasajes de transportación aérea o marítima y otros "
        vD(6) &= "servicios relacionados a nombre de o para beneficio de dicho porteador elegible"
        vD(7) = "Pagos por servicios eclesiásticos prestados por sacerdotes u otros ministros del evangelio, debidamente autorizados "
        vD(7) &= "u ordenados, incluyendo rabinos hebreos"
        vD(8) = "Pagos por servicios prestados por Conductores de Empresas de Red de Transporte, conforme a la Determinación "
        vD(8) &= "Administrativa Núm. 16-16"
        vD(9) = "Pagos por los servicios prestados por un miembro de un grupo controlado de corporaciones o grupo de entidades "
        vD(9) &= "relacionadas, según dichos términos se definen en la Secciones 1010.04 y 1010.05 del Código o pagos efectuados "
        vD(9) &= "por una Entidad Conducto por los servicios prestados por un dueño de dicha entidad"
        vD(10) = "Pagos por servicios prestados no sujetos a retención, según establecido por el Secretario mediante Determinación "
        vD(10) &= "Administrativa, Carta Circular o Boletín Informativo"
    End Sub

    ''' <summary>
    ''' Finds the row height for lbDep by measuring sz in that list's font on a throwaway 1x1
    ''' bitmap. The height is truncated to an Integer, stored in the shared field lh and returned as
    ''' Object.
    ''' </summary>
    Private Function ResizelbDepList(ByVal sz As String) As Object
        Dim bmp As Bitmap
        Dim g As Graphics
        Dim fnt As New Font(lbDep.Font.Name, lbDep.Font.Size)
        bmp = New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(bmp)
        Dim medida As SizeF = g.MeasureString(sz, fnt)
        Dim alto As Integer = CInt(medida.Height)
        lh = alto
        g.Dispose()
        bmp.Dispose()
        fnt.Dispose()
        Return lh
    End Function

    ''' <summary>
    ''' Hides the ub01, ub03 and ub08 buttons; SetControlOn shows them again.
    ''' </summary>
    Private Sub SetControlOFF()
        ub01.Visible = False
        ub03.Visible = False
        ub08.Visible = False
    End Sub
    Private Sub SetControlOn()
        ub01.Visible = True
        ub03.Visible = True
        ub08.Visible = True
    End Sub
    ''' <summary>
    ''' Panel1 and Panel2 are shown one at a time.
    ''' </summary>
    Private Sub SetPanelContOn()
        Panel2.Visible = True
        Panel1.Visible = False

    End Sub

    ''' <summary>
    ''' Leaving Panel2 also clears tbNuevoCod and hides ub02 and Label51, so the next time Panel2
    ''' opens it starts empty.
    ''' </summary>
    Private Sub SetPanelContOff()
        Panel2.Visible = False
        Panel1.Visible = True
        tbNuevoCod.Text = ""
        ub02.Visible = False
        Label51.Visible = False
    End Sub

    ''' <summary>
    ''' Blanks every data field, unchecks all check boxes, clears the cb1 selection and empties
    ''' lbMsg.
    ''' </summary>
    Private Sub CleanScr()
        tbCodigo.Text = ""
        tbNombre.Text = ""
        tbInicial.Text = ""
        tbApePat.Text = ""
        tbApeMat.Text = ""

        tbDirP1.Text = ""
        tbDirP2.Text = ""
        tbMunP.Text = ""
        tbPaisP.Text = ""
        mZipP.Text = ""

        mNumSS.Text = ""
        mFecIng.Text = ""
        tbDep.Text = ""
        tbProy.Text = ""
        tbCat.Text = ""

        tbLic.Text = ""
        mTelVoz.Text = ""
        mTelFax.Text = ""
        mTelEmer.Text = ""

        tbTipoServ.Text = ""
        tbAnoServ.Text = ""
        tbDed1.Text = ""
        tbDed2.Text = ""
        tbDed3.Text = ""
        tbDed4.Text = ""
        tbDedCom1.Text = ""
        tbDedCom2.Text = ""
        tbDedCom3.Text = ""
        tbDedCom4.Text = ""

        tbTip1.Text = ""
        tbTip2.Text = ""
        tbTip3.Text = ""

        tbEmail.Text = ""
        tbCanFij.Text = ""
        tbRelevo.Text = ""

        mNR1.Text = ""
        mNR2.Text = ""
        ckP1.Checked = False
        ckP2.Checked = False
        ckP3.Checked = False
        ckP4.Checked = False
        Ck1.Checked = False
        Ck2.Checked = False
        cb1.SelectedIndex = -1

        lbMsg.Text = ""

    End Sub

    ''' <summary>
    ''' Runs on entering any data field. It records the field's current text in CurValue and shows
    ''' the field's Tag in MdiMain's status strip. It shows only the pick list that belongs to
    ''' tbDep, tbProy or tbCat, with no row selected, and hides the others. A list is never shown
    ''' when its source list is empty.
    ''' </summary>
    Private Sub ShowBarraAyuda(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbCodigoS.Enter, tbNuevoCod.Enter, mFecIng.Enter, tbTip3.Enter, tbTip2.Enter _
     , tbCanFij.Enter, tbDed4.Enter, tbDed2.Enter, tbDed3.Enter, tbDed1.Enter, tbTip1.Enter _
     , tbCodigo.Enter, mNumSS.Enter, tbInicial.Enter, tbApeMat.Enter, tbApePat.Enter _
     , mTelEmer.Enter, mTelFax.Enter, mTelVoz.Enter, tbNombre.Enter, tbCat.Enter, tbAnoServ.Enter _
     , tbDedCom4.Enter, tbDedCom2.Enter, tbDedCom3.Enter, tbDedCom1.Enter, tbProy.Enter _
     , tbLic.Enter, tbDep.Enter, tbDirP1.Enter, tbEmail.Enter, tbRelevo.Enter, tbTipoServ.Enter _
     , tbDirP2.Enter, tbMunP.Enter, mZipP.Enter, tbPaisP.Enter

        Variables.CurValue = ActiveControl.Text
        MdiMain.ToolStripComents.Text = ActiveControl.Tag
        cog = ""
        If sender.name = "tbDep" Then
            If Variables.DepList.Count - 1 > -1 Then
                lbDep.Visible = True
                lbDep.SelectedIndex = -1
            End If
        End If
        If sender.name <> "tbDep" Then
            lbDep.Visible = False
        End If

        If sender.name = "tbProy" Then
            If Variables.ProyList.Count - 1 > -1 Then
                lbProy.Visible = True
                lbProy.SelectedIndex = -1
            End If
        End If
        If sender.name <> "tbProy" Then
            lbProy.Visible = False
        End If

        If sender.name = "tbCat" Then
            If Variables.CatList.Count - 1 > -1 Then
                lbCat.Visible = True
                lbCat.SelectedIndex = -1
            End If
        End If
        If sender.name <> "tbCat" Then
            lbCat.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the listed text boxes to uppercase A–Z, digits, space, comma, hyphen and '#', plus '.'
    ''' in the two address lines. When a disallowed character is found, that character is dropped
    ''' and the caret is placed where it was.
    ''' </summary>
    Private Sub SetChars(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbInicial.TextChanged, tbApeMat.TextChanged, tbApePat.TextChanged, tbNombre.TextChanged _
     , tbCat.TextChanged, tbDedCom4.TextChanged, tbDedCom2.TextChanged, tbDedCom3.TextChanged _
     , tbDedCom1.TextChanged, tbProy.TextChanged, tbLic.TextChanged, tbDep.TextChanged _
     , tbDirP1.TextChanged, tbRelevo.TextChanged, tbTipoServ.TextChanged, tbDirP2.TextChanged

        If Variables.FlagStart Then Exit Sub
        ' Characters are tested by their ASCII code: 32 space, 44–45 comma and hyphen, 35 '#', 46
        ' '.', 48–57 digits and 65–90 uppercase letters. Any other code, including lowercase
        ' letters, is rejected.
        Dim largo As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For Variables.x = 1 To largo
            Variables.c = Mid(sender.Text, CInt(Variables.x), 1)
            Dim valAsc As Integer = Asc(Variables.c)
            If sender.name = "tbDirP1" And valAsc = 46 Then Continue For
            If sender.name = "tbDirP2" And valAsc = 46 Then Continue For
            If valAsc = 32 Then Continue For
            If valAsc >= 44 And valAsc <= 45 Then Continue For
            If valAsc = 35 Then Continue For
            If valAsc >= 48 And valAsc <= 57 Then Continue For
            If valAsc < 65 Or valAsc > 90 Then
                Variables.b = sender.text
                ' Removes the rejected character. Changing Text raises this handler again, and the
                ' shorter text is checked once more.
                Dim pos As Integer = CInt(Variables.x) - 1
                sender.text = Variables.b.Remove(pos, 1)
                sender.SelectionStart = pos
                Exit For
            End If
        Next
        ' Any edit to one of the pick-list fields clears cog.
        If sender.name = "tbDep" Then cog = ""
        If sender.name = "tbProy" Then cog = ""
        If sender.name = "tbCat" Then cog = ""
    End Sub

    ''' <summary>
    ''' Same filter for tbCodigoS, but the range 44–57 also lets through comma, hyphen, '.', '/' and
    ''' digits; '#' is rejected here.
    ''' </summary>
    Private Sub SetChars2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCodigoS.TextChanged
        If Variables.FlagStart Then Exit Sub
        Dim largo As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For Variables.x = 1 To largo
            Variables.c = Mid(sender.Text, CInt(Variables.x), 1)
            Dim valAsc As Integer = Asc(Variables.c)
            If valAsc = 32 Then Continue For
            If valAsc >= 44 And valAsc <= 57 Then Continue For
            If valAsc < 65 Or valAsc > 90 Then
                Variables.b = sender.text
                Dim pos As Integer = CInt(Variables.x) - 1
                sender.text = Variables.b.Remove(pos, 1)
                sender.SelectionStart = pos
                Exit For
            End If
        Next
    End Sub
End Class
