' Contratados (jobs.md §4): añadir, editar con control de concurrencia, cambiar código, sortear y
' reordenar, lista de inactivos, reactivar, inactivar o borrar, datos de pago directo, listas,
' marcas, "Salir" y "Pantalla Principal"; por la forma que abre MdiMain.TrabajarConContratados.
Imports System.Windows.Forms

Public Class ContratadosTests
    Implements IDisposable

    Private ReadOnly Db As String
    Private F As Form

    Public Sub New()
        Sesion()
        Db = Compania("con")
    End Sub

    ''' <summary>Un contratado como lo deja el formulario (cContSort A000nnn, cBorrar 1 si tiene pagos).</summary>
    Private Sub Fila(codigo As String, nombre As String, apePat As String, sort As String, Optional activo As Integer = 0, Optional borrar As Integer = 0, Optional ss As String = "581111111")
        Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cBorrar,cNombre,cApePat,cDir1,cCiud,cPais,cZip,cSegSoc,cFechaIng,cDepartamento,cProyecto,cCategoria,cContSort,cTipoEnt) " &
                 "VALUES (@c,@a,@b,@n,@p,'CALLE 1','SAN JUAN','PR','00901',@ss,'01022020','VENTAS','OBRA','&SNC',@s,'1')",
                 "@c", codigo, "@a", activo, "@b", borrar, "@n", nombre, "@p", apePat, "@ss", ss, "@s", sort)
    End Sub

    Private Function Q(sql As String, ParamArray p() As Object) As String
        Return String.Join(";", Valores(sql.Replace("{db}", Db), p))
    End Function

    ''' <summary>
    ''' La forma Contratados, la instancia que muestra MdiMain.TrabajarConContratados; se muestra sin
    ''' el MdiMain (que, mostrado, abriría la última compañía del usuario; oculto, no deja cargar la hija).
    ''' </summary>
    Private Function Abrir() As Form
        Database.ReadContratado()
        Dim forms = MisFormas()
        F = Campo(forms, "Contratados")
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>Un clic del usuario sobre el código en la lista (ListBox1_MouseUp abre el récord).</summary>
    Private Sub Escoger(codigo As String)
        Dim lb As ListBox = Campo(F, "ListBox1")
        lb.SelectedItem = codigo
        Llamar(F, "ListBox1_MouseUp", lb, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Sub

    Private Function T(nombre As String) As Control
        Return Campo(F, nombre)
    End Function

    Private Function Lista() As String
        Return String.Join(",", DirectCast(T("ListBox1"), ListBox).Items.Cast(Of Object)())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If F IsNot Nothing AndAlso Not F.IsDisposed Then F.Dispose()
    End Sub

    <Fact>
    Public Sub AnadirContratado()
        Abrir()
        ' Sin contratados la forma abre en modo Añadir.
        Assert.Equal("Registrar", T("ub05").Text)
        T("tbCodigo").Text = "ACME"
        T("tbNombre").Text = "ACME SERVICES INC"
        T("tbDirP1").Text = "AVE PONCE 200"
        T("tbMunP").Text = "PONCE"
        T("tbPaisP").Text = "PR"
        T("mZipP").Text = "007311234"
        T("mNumSS").Text = "660987654"
        T("mFecIng").Text = "01022021"
        T("tbDep").Text = "ADMIN"
        DirectCast(T("rb2"), RadioButton).Checked = True
        T("mNR1").Text = "021502011"
        T("mNR2").Text = "12345678"
        DirectCast(T("ckP1"), CheckBox).Checked = True
        DirectCast(T("ckP3"), CheckBox).Checked = True
        DirectCast(T("Ck1"), CheckBox).Checked = True
        Clic(T("ub05"))
        Assert.Equal("ACME/0/ACME SERVICES INC/007311234/660987654/01022021/ADMIN/&SNP/&SNC/A000001/2/021502011/1/12345678/1/1/1/0",
                     Q("SELECT CONCAT_WS('/',codigo,cActivo,cNombre,cZip,cSegSoc,cFechaIng,cDepartamento,cProyecto,cCategoria,cContSort,cTipoEnt,cPDRutaCuentaE,cPDDigCuentaE,cPDNumCuentaE,cPDCKOAhorro,cPDOkPreNote,cMedL14,cSerSal) FROM `{db}`.contratados"))
        Assert.Equal("ACME", Lista())
        Assert.Equal("", T("tbCodigo").Text)
    End Sub

    <Fact>
    Public Sub EditarContratadoRenombraSusPagos()
        Fila("PEREZ", "JUAN", "PEREZ", "A000001", borrar:=1)
        Fila("RUIZ", "ANA", "RUIZ", "A000002", ss:="582222222")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pNombre,pApePat) VALUES ('PEREZ','JUAN','PEREZ'),('RUIZ','ANA','RUIZ')")
        Abrir()
        Escoger("PEREZ")
        Assert.Equal("Actualizar", T("ub05").Text)
        Assert.Equal("OBRA", T("tbProy").Text)
        T("tbNombre").Text = "JUANA"
        T("tbApeMat").Text = "ORTIZ"
        Clic(T("ub05"))
        Assert.Equal("JUANA/PEREZ/ORTIZ/OBRA/&SNC", Q("SELECT CONCAT_WS('/',cNombre,cApePat,cApeMat,cProyecto,cCategoria) FROM `{db}`.contratados WHERE codigo='PEREZ'"))
        Assert.Equal("PEREZ:JUANA ORTIZ;RUIZ:ANA ", Q("SELECT CONCAT(codigo,':',pNombre,' ',pApeMat) FROM `{db}`.pagos ORDER BY codigo"))
        Assert.True(T("Panel1").Visible)
    End Sub

    <Fact>
    Public Sub EditarRechazaElRecordCambiadoPorOtroUsuario()
        Fila("PEREZ", "JUAN", "PEREZ", "A000001")
        Abrir()
        Escoger("PEREZ")
        Ejecutar($"UPDATE `{Db}`.contratados SET cLicencia='OTRO', last_modified=last_modified + INTERVAL 5 SECOND")
        T("tbNombre").Text = "PEDRO"
        Using c As New Contestador("OK")
            Clic(T("ub05"))
            Assert.Contains("modificado por otro usuario", c.Todo)
        End Using
        Assert.Equal("JUAN/OTRO", Q("SELECT CONCAT_WS('/',cNombre,cLicencia) FROM `{db}`.contratados"))
        Assert.True(T("Panel2").Visible)
    End Sub

    <Fact>
    Public Sub CambiarCodigo()
        Fila("ACME", "ACME INC", "", "A000001")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo) VALUES ('ACME')")
        Ejecutar($"INSERT INTO `{Db}`.conotrosdetalles (codigo) VALUES ('ACME')")
        Abrir()
        Escoger("ACME")
        Clic(T("ub02"))
        Assert.True(T("Panel5").Visible)
        T("tbNuevoCod").Text = "ACMECORP"
        Clic(T("ub10"))
        Assert.Equal("ACMECORP", Q("SELECT codigo FROM `{db}`.contratados"))
        Assert.Equal("ACMECORP;ACMECORP", Q("SELECT codigo FROM `{db}`.pagos UNION ALL SELECT codigo FROM `{db}`.conotrosdetalles"))
        Assert.Equal("ACMECORP", Lista())
    End Sub

    <Fact>
    Public Sub SortearPorUnCampo()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Fila("C2", "ANA", "BONILLA", "A000002", ss:="582222222")
        Fila("C3", "LUIS", "MATOS", "A000003", ss:="583333333")
        Abrir()
        Clic(T("ub03"))
        Dim lb2 As ListBox = T("ListBox2")
        lb2.SelectedItem = "Apellido Paterno Contratado"
        Llamar(F, "ListBox2_DoubleClick", lb2, EventArgs.Empty)
        Assert.Equal("C2:A000001;C3:A000002;C1:A000003", Q("SELECT CONCAT(codigo,':',cContSort) FROM `{db}`.contratados ORDER BY cContSort"))
        Assert.Equal("C2,C3,C1", Lista())
        Assert.False(T("Panel3").Visible)
    End Sub

    <Fact>
    Public Sub ReordenarArrastrando()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Fila("C2", "ANA", "BONILLA", "A000002", ss:="582222222")
        Fila("C3", "LUIS", "MATOS", "A000003", ss:="583333333")
        Abrir()
        Dim lb As ListBox = T("ListBox1")
        lb.SelectedIndex = 0
        ' Se suelta debajo de la última fila: el código pasa al final.
        Dim p = lb.PointToScreen(New Drawing.Point(5, lb.ClientSize.Height - 2))
        Llamar(F, "ListBox1_DragDrop", lb, New DragEventArgs(New DataObject(DataFormats.Text, "C1"), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Equal("C2,C3,C1", Lista())
        Assert.Equal("C2:A000001;C3:A000002;C1:A000003", Q("SELECT CONCAT(codigo,':',cContSort) FROM `{db}`.contratados ORDER BY cContSort"))
        ' "Pantalla Principal" y Contratados otra vez (como MdiMain, sin releer): el orden arrastrado queda.
        Clic(T("ub26"))
        F = Campo(MisFormas(), "Contratados") : F.Show() : Application.DoEvents()
        Assert.Equal("C2,C3,C1", Lista())
    End Sub

    <Fact>
    Public Sub ListaDeInactivosYReactivar()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Fila("C2", "ANA", "BONILLA", "A000002", activo:=1, ss:="582222222")
        Abrir()
        Assert.Equal("C1", Lista())
        Clic(T("ub04"))
        Assert.Equal("C2", Lista())
        Assert.Equal("Listado de Contratados Activos", T("ub04").Text)
        Escoger("C2")
        Assert.True(T("ub07").Visible)
        Clic(T("ub07"))
        Assert.Equal("0;0", Q("SELECT cActivo FROM `{db}`.contratados"))
        Assert.Equal("", Lista())
        ' Sin inactivos ya, "Activos" aún vuelve a la lista de activos.
        Clic(T("ub04"))
        Assert.Equal("C1,C2", Lista())
    End Sub

    <Fact>
    Public Sub InactivarConPagosYBorrarSinPagos()
        Fila("PAGADO", "PEDRO", "ZAYAS", "A000001", borrar:=1)
        Fila("NUEVO", "ANA", "BONILLA", "A000002", ss:="582222222")
        Abrir()
        Escoger("PAGADO")
        Using c As New Contestador("Si", "Si")
            Clic(T("ub08"))
            Assert.Contains("tiene pagos", c.Todo)
        End Using
        Escoger("NUEVO")
        Using c As New Contestador("Borrar", "Si")
            Clic(T("ub08"))
            Assert.Contains("no tiene pagos", c.Todo)
        End Using
        Assert.Equal("PAGADO:1", Q("SELECT CONCAT(codigo,':',cActivo) FROM `{db}`.contratados"))
        Assert.Equal("", Lista())
    End Sub

    <Fact>
    Public Sub NumeroDeRutaContraLaListaDeBancos()
        Abrir()
        Variables.c = "021502011"
        Llamar(F, "VerifyBankRoute")
        Assert.Equal(0, CInt(Variables.answer))
        ' Un número vacío (nueve espacios de la máscara) no es un error.
        Variables.c = Space(9)
        Llamar(F, "VerifyBankRoute")
        Assert.Equal(0, CInt(Variables.answer))
        Using c As New Contestador("OK")
            Variables.c = "111000025"
            Llamar(F, "VerifyBankRoute")
            Assert.Contains("no existe", c.Todo)
        End Using
        Assert.Equal(90, CInt(Variables.answer))
        Variables.answer = 0
    End Sub

    <Fact>
    Public Sub SalirDelPagoDirectoPideCuentaYTipo()
        Abrir()
        Clic(T("ub23"))
        Assert.False(T("Panel2").Enabled)
        T("mNR1").Text = "021502011"
        Using c As New Contestador("OK")
            Clic(T("ub25"))
            Assert.Contains("número de cuenta son requeridos", c.Todo)
        End Using
        Assert.True(T("Panel10").Visible)
        T("mNR2").Text = "12345678"
        DirectCast(T("ckP2"), CheckBox).Checked = True
        DirectCast(T("ckP4"), CheckBox).Checked = True
        Clic(T("ub25"))
        Assert.False(T("Panel10").Visible)
        Assert.True(T("Panel2").Enabled)
    End Sub

    <Fact>
    Public Sub ListasYMarcas()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Abrir()
        Clic(T("ub01"))
        Dim lbDep As ListBox = T("lbDep")
        Assert.Equal("VENTAS", String.Join(",", lbDep.Items.Cast(Of Object)()))
        lbDep.SelectedItem = "VENTAS"
        Llamar(F, "lbDep_Click", lbDep, EventArgs.Empty)
        Assert.Equal("VENTAS", T("tbDep").Text)
        Dim lbProy As ListBox = T("lbProy")
        lbProy.SelectedItem = "OBRA"
        Llamar(F, "lbProy_Click", lbProy, EventArgs.Empty)
        Assert.Equal("OBRA", T("tbProy").Text)
        ' Médico (Ley 14-2017) y servicios de salud no van juntos.
        Dim ck1 As CheckBox = T("Ck1"), ck2 As CheckBox = T("Ck2")
        ck1.Checked = True
        ck2.Checked = True
        Llamar(F, "Ck2_Click", ck2, EventArgs.Empty)
        Assert.False(ck1.Checked)
    End Sub

    <Fact>
    Public Sub SalirPreguntaSiHayCambiosYPantallaPrincipalCierra()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Abrir()
        Escoger("C1")
        Variables.CurValue = "PEDRO"
        T("tbNombre").Text = "PABLO"
        Llamar(F, "ValForChanges", T("tbNombre"), New System.ComponentModel.CancelEventArgs())
        Using c As New Contestador("No")
            Clic(T("ub06"))
            Assert.Contains("sin Salvar", c.Todo)
        End Using
        Assert.True(T("Panel2").Visible)
        Using c As New Contestador("bt1")
            Clic(T("ub06"))
        End Using
        Assert.True(T("Panel1").Visible)
        Assert.Equal("PEDRO", Q("SELECT cNombre FROM `{db}`.contratados"))
        Clic(T("ub26"))
        Assert.True(F.IsDisposed OrElse Not F.Visible)
    End Sub

    ''' <summary>Las comprobaciones de VerifyCompleteC: cada falta se rechaza con su mensaje y no se graba nada.</summary>
    <Theory>
    <InlineData("", "1", "", "", "Falta entrar el Código")>
    <InlineData("NUEVO", "1", "", "", "apellido")>
    <InlineData("NUEVO", "2", "PEREZ", "", "Corporación, Sociedad")>
    <InlineData("NUEVO", "1", "PEREZ", "123", "relevo")>
    <InlineData("NUEVO", "1", "PEREZ", "DUPSS", "abajo: " & vbCrLf & vbCrLf & "C1")>
    Public Sub RegistrarRechazaLoIncompleto(codigo As String, tipo As String, apellido As String, relevo As String, texto As String)
        Fila("C1", "PEDRO", "ZAYAS", "A000001", ss:="589999999")
        Abrir()
        Clic(T("ub01"))
        T("tbCodigo").Text = codigo
        T("tbNombre").Text = "JUAN"
        T("tbApePat").Text = apellido
        T("tbDirP1").Text = "CALLE 2"
        T("tbMunP").Text = "CAGUAS"
        T("tbPaisP").Text = "PR"
        T("mZipP").Text = "00725"
        T("mNumSS").Text = If(relevo = "DUPSS", "589999999", "581234567")
        T("mFecIng").Text = "01022021"
        T("tbDep").Text = "VENTAS"
        If relevo <> "DUPSS" Then T("tbRelevo").Text = relevo
        DirectCast(T(If(tipo = "1", "rb1", "rb2")), RadioButton).Checked = True
        Using c As New Contestador("OK")
            Clic(T("ub05"))
            Assert.Single(c.Textos)
            Assert.Contains(texto, c.Todo, StringComparison.OrdinalIgnoreCase)
        End Using
        Assert.Equal("C1", Q("SELECT GROUP_CONCAT(codigo) FROM `{db}`.contratados"))
    End Sub

    ''' <summary>
    ''' El segundo contratado toma el departamento del primero de su lista: escrito letra a letra
    ''' (tbDep_KeyUp) y escogido con un clic (lbDep). Con un solo departamento la lista debe caber una
    ''' fila para que Mono pueda seleccionarla.
    ''' </summary>
    <Fact>
    Public Sub AnadirConDepartamentoDeLaLista()
        Abrir()
        For Each codigo In {"PRIMERO", "SEGUNDO"}
            For Each p In {("tbCodigo", codigo), ("tbNombre", "JUAN"), ("tbApePat", codigo), ("tbDirP1", "CALLE 2"), ("tbMunP", "CAGUAS"), ("tbPaisP", "PR"), ("mZipP", "00725"), ("mNumSS", If(codigo = "PRIMERO", "581234567", "582345678")), ("mFecIng", "01022021")}
                T(p.Item1).Text = p.Item2
            Next
            If codigo = "PRIMERO" Then T("tbDep").Text = "VENTAS" : Clic(T("ub05"))
        Next
        Dim tbDep As TextBox = T("tbDep"), lbDep As ListBox = T("lbDep")
        F.ActiveControl = tbDep
        For Each k In {Keys.V, Keys.E}
            tbDep.Text &= k.ToString()
            Llamar(F, "tbDep_KeyUp", tbDep, New KeyEventArgs(k))
        Next
        Assert.Equal("VENTAS", lbDep.SelectedItem)
        ' El clic sobre la fila: la lista la escoge al bajar el botón y da Click al soltarlo.
        Dim r = lbDep.GetItemRectangle(0)
        Llamar(lbDep, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0))
        Llamar(lbDep, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0))
        Assert.False(lbDep.Visible)
        Clic(T("ub05"))
        Assert.Equal("PRIMERO:VENTAS;SEGUNDO:VENTAS", Q("SELECT CONCAT(codigo,':',cDepartamento) FROM `{db}`.contratados ORDER BY codigo"))
    End Sub

    ''' <summary>
    ''' Una fecha de ingreso vacía se rechaza una vez al salir de ella (PullYearMonth) y deja al usuario en
    ''' la caja; el Leave que Mono repite al volver del mensaje (la caja sigue activa) no lo repite.
    ''' </summary>
    <Fact>
    Public Sub FechaDeIngresoVaciaSeRechazaUnaVez()
        Abrir()
        Dim mFecIng As Control = T("mFecIng")
        F.ActiveControl = mFecIng
        Using c As New Contestador("OK")
            F.ActiveControl = T("tbDep")
            Llamar(F, "PullYearMonth", mFecIng, EventArgs.Empty)
            Assert.Single(c.Textos)
            Assert.Contains("día primero y mes después", c.Todo)
        End Using
        Assert.Same(mFecIng, F.ActiveControl)
    End Sub

    ''' <summary>
    ''' Un seguro social de otro contratado, al salir de la caja (CheckValSS): un mensaje con el código
    ''' de ese contratado, el número de antes y el usuario en la caja.
    ''' </summary>
    <Fact>
    Public Sub SeguroSocialRepetidoNombraAlOtroUnaVez()
        Fila("RIVERA", "JUAN", "RIVERA", "A000001", ss:="581111111")
        Fila("PEREZ", "ANA", "PEREZ", "A000002", ss:="582222222")
        Abrir()
        Escoger("PEREZ")
        Dim mNumSS As Control = T("mNumSS")
        F.ActiveControl = mNumSS
        mNumSS.Text = "581111111"
        Using c As New Contestador("OK")
            F.ActiveControl = T("mFecIng")
            Llamar(F, "CheckValSS", mNumSS, EventArgs.Empty)
            Assert.Single(c.Textos)
            Assert.Contains("abajo: " & vbCrLf & vbCrLf & "RIVERA", c.Todo)
        End Using
        Assert.Equal("582222222", mNumSS.Text)
        Assert.Same(mNumSS, F.ActiveControl)
    End Sub

    ''' <summary>
    ''' Montos de mil o más como los deja NumberFormat ("1,500.00") se graban enteros al añadir, y al
    ''' actualizar se conservan con el tiempo de servicio ("06:09").
    ''' </summary>
    <Fact>
    Public Sub MontosConComasYTiempoDeServicio()
        Abrir()
        For Each p In {("tbCodigo", "ACME"), ("tbNombre", "ACME INC"), ("tbDirP1", "CALLE 2"), ("tbMunP", "CAGUAS"), ("tbPaisP", "PR"), ("mZipP", "00725"), ("mNumSS", "661234567"), ("mFecIng", "01022021"), ("tbDep", "VENTAS"),
                       ("tbCanFij", "1500"), ("tbDed1", "1250"), ("tbTip1", "1000")}
            T(p.Item1).Text = p.Item2
            If p.Item1.StartsWith("tbCan") OrElse p.Item1.StartsWith("tbDed") OrElse p.Item1.StartsWith("tbTip") Then Llamar(F, "NumberFormat", T(p.Item1), EventArgs.Empty)
        Next
        DirectCast(T("rb2"), RadioButton).Checked = True
        Assert.Equal("1,500.00", T("tbCanFij").Text)
        Clic(T("ub05"))
        Assert.Equal("1500/1250/1000", Q("SELECT CONCAT_WS('/',cSueldo,cDedFija1,cTipo1) FROM `{db}`.contratados"))
        Ejecutar($"UPDATE `{Db}`.contratados SET cTiempoSer='06:09'")
        Escoger("ACME")
        Clic(T("ub05"))
        Assert.Equal("1500.00/1250/1000/06:09", Q("SELECT CONCAT_WS('/',cSueldo,cDedFija1,cTipo1,cTiempoSer) FROM `{db}`.contratados"))
    End Sub

    ''' <summary>Las marcas de pago directo de un contratado no pasan al siguiente que se graba sin ellas.</summary>
    <Fact>
    Public Sub MarcasDePagoDirectoNoPasanAlSiguiente()
        Fila("C1", "PEDRO", "ZAYAS", "A000001")
        Fila("C2", "ANA", "BONILLA", "A000002", ss:="582222222")
        Ejecutar($"UPDATE `{Db}`.contratados SET cPDRutaCuentaE='021502011', cPDNumCuentaE='12345678', cPDCKOAhorro='2', cPDOkPreNote='2' WHERE codigo='C1'")
        Abrir()
        Escoger("C1")
        Clic(T("ub05"))
        Escoger("C2")
        Clic(T("ub05"))
        Assert.Equal("C1:2/2;C2:0/0", Q("SELECT CONCAT(codigo,':',cPDCKOAhorro,'/',cPDOkPreNote) FROM `{db}`.contratados ORDER BY codigo"))
    End Sub

    ''' <summary>
    ''' La cuarta fila soltada sobre la primera: durante el arrastre la lista de Mono deja escogida la fila
    ''' bajo el puntero (la primera), no la arrastrada.
    ''' </summary>
    <Fact>
    Public Sub ArrastrarLaCuartaFilaSobreLaPrimera()
        For n As Integer = 1 To 4
            Fila("C" & n, "N" & n, "A" & n, "A00000" & n, ss:="58" & n & "111111")
        Next
        Abrir()
        Dim lb As ListBox = T("ListBox1")
        lb.SelectedIndex = 0
        Dim p = lb.PointToScreen(New Drawing.Point(5, 2))
        Llamar(F, "ListBox1_DragDrop", lb, New DragEventArgs(New DataObject(DataFormats.Text, "C4"), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Equal("C4,C1,C2,C3", Lista())
        Assert.Equal("C4:A000001;C1:A000002;C2:A000003;C3:A000004", Q("SELECT CONCAT(codigo,':',cContSort) FROM `{db}`.contratados ORDER BY cContSort"))
    End Sub

    <Fact>
    Public Sub RegistrarUnCodigoRepetidoDaSuMensaje()
        Fila("ZAYAS", "PEDRO", "ZAYAS", "A000001")
        Abrir()
        Clic(T("ub01"))
        For Each p In {("tbCodigo", "ZAYAS"), ("tbNombre", "JUAN"), ("tbApePat", "PEREZ"), ("tbDirP1", "CALLE 2"), ("tbMunP", "CAGUAS"), ("tbPaisP", "PR"), ("mZipP", "00725"), ("mNumSS", "581234567"), ("mFecIng", "01022021"), ("tbDep", "VENTAS")}
            T(p.Item1).Text = p.Item2
        Next
        Using c As New Contestador("OK")
            Clic(T("ub05"))
            Assert.Contains("Ese código ya existe", c.Todo)
        End Using
        Assert.Equal("PEDRO", Q("SELECT GROUP_CONCAT(cNombre) FROM `{db}`.contratados"))
    End Sub

    ''' <summary>
    ''' Un código nuevo que ya es de otro contratado se rechaza entero: sus pagos no pasan al otro y la
    ''' forma sigue con el código de antes.
    ''' </summary>
    <Fact>
    Public Sub CambiarAUnCodigoQueYaExisteNoMueveLosPagos()
        Fila("ACME", "ACME INC", "", "A000001")
        Fila("ZETA", "ZETA INC", "", "A000002", ss:="582222222")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo) VALUES ('ACME')")
        Abrir()
        Escoger("ACME")
        Clic(T("ub02"))
        T("tbNuevoCod").Text = "ZETA"
        Using c As New Contestador("OK")
            Clic(T("ub10"))
            Assert.Single(c.Textos)
        End Using
        Assert.Equal("ACME;ZETA", Q("SELECT codigo FROM `{db}`.contratados ORDER BY codigo"))
        Assert.Equal("ACME", Q("SELECT codigo FROM `{db}`.pagos"))
        Assert.Equal("ACME", T("tbCodigo").Text)
    End Sub

    ''' <summary>Un carácter no permitido escrito en medio del texto se quita él solo; lo que sigue queda.</summary>
    <Fact>
    Public Sub CaracterRechazadoEnMedioSeQuitaSolo()
        Abrir()
        For Each p In {("tbNombre", "JUAN PEREZ"), ("tbMunP", "SAN JUAN")}
            Dim tb As TextBox = T(p.Item1)
            tb.Text = p.Item2
            tb.SelectionStart = 3
            tb.SelectedText = "/"
            Assert.Equal(p.Item2, tb.Text)
            Assert.Equal(3, tb.SelectionStart)
        Next
    End Sub
End Class
