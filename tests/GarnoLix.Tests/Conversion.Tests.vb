' Convertir Compañías de SP25 (jobs.md §9.1): ConvertUtility y DBConvert leen el .sdf por la
' versión de SQL Server Compact de stubs/SqlServerCe (un archivo SQLite), crean la base de la
' compañía, la registran en sp_companies y la compañía abre. Migrar de la Versión 2026 o mayor
' (§9.2): el servidor de licencias (stubs/Servers) no vincula la cuenta; nada se migra.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Data.Sqlite

Public Class ConversionTests
    Implements IDisposable

    Private ReadOnly Cli As String = "cnv_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Cli)
    Private ReadOnly Formas As New List(Of Form)

    Public Sub New()
        Directory.CreateDirectory(Dir)
        Ejecutar("INSERT INTO sp_admin.sp_tenants (tenant_key,max_users,max_companies,active) VALUES (@t,3,5,1)", "@t", Cli)
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe','x','admin',1)", "@t", Cli)
        Sesion("jefe")
        Database.SessionTenant = Cli
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each x As Form In Formas : x.Dispose() : Next
        For Each db In Valores("SELECT db_name FROM sp_admin.sp_companies WHERE tenant_key=@t", "@t", Cli)
            Ejecutar($"DROP DATABASE IF EXISTS `{db}`")
        Next
        For Each t In {"sp_tenants", "sp_users", "sp_companies", "sp_last_company"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
        Directory.Delete(Dir, True)
        Variables.CompanyInUse = ""
    End Sub

    ''' <summary>
    ''' Un .sdf como lo dejaba SP25: las tablas de la plantilla sin las columnas que AlterTableOneTime
    ''' añade, con los tipos de SQL Server Compact; una compañía, dos contratados y sus pagos.
    ''' </summary>
    Private Function Sdf(nombre As String, Optional conTablas As Boolean = True) As String
        Dim ruta = Path.Combine(Dir, nombre & ".sdf")
        Using cn As New SqliteConnection("Data Source=" & ruta & ";Pooling=False")
            cn.Open()
            Dim sql As New List(Of String)
            If conTablas Then
                Dim tablas As New Dictionary(Of String, List(Of String))
                For Each c In Valores("SELECT CONCAT_WS('|',TABLE_NAME,COLUMN_NAME,DATA_TYPE,IFNULL(CHARACTER_MAXIMUM_LENGTH,''),IFNULL(NUMERIC_PRECISION,''),IFNULL(NUMERIC_SCALE,''),EXTRA) FROM information_schema.COLUMNS " &
                                      "WHERE TABLE_SCHEMA='dratavio_default_tables_sppr' AND TABLE_NAME<>'otrainfo' AND COLUMN_NAME NOT IN ('last_modified','locked_by','locked_at') ORDER BY TABLE_NAME,ORDINAL_POSITION")
                    Dim p = c.Split("|"c)
                    Dim tipo = If(p(6).Contains("auto_increment"), "int IDENTITY(1,1)",
                               If(p(2) = "varchar", $"nvarchar({p(3)})", If(p(2) = "char", $"nchar({p(3)})",
                               If(p(2) = "decimal", $"numeric({p(4)},{p(5)})", If(p(2).EndsWith("time") OrElse p(2) = "timestamp", "datetime", p(2))))))
                    If Not tablas.ContainsKey(p(0)) Then tablas(p(0)) = New List(Of String)
                    tablas(p(0)).Add($"""{p(1)}"" {tipo}")
                Next
                sql.AddRange(tablas.Select(Function(t) $"CREATE TABLE ""{t.Key}"" ({String.Join(",", t.Value)})"))
                sql.Add("INSERT INTO sysdat (sNomPat,sDir1p,sCiudp,sPaisp,sZipp,sNPat,sTipoEnt) VALUES ('FERRETERIA LOPEZ','CALLE SOL 3','CAGUAS','PR','00725','660555111',1)")
                sql.Add("INSERT INTO contratados (codigo,cActivo,cNombre,cApePat,cSegSoc) VALUES ('F001',1,'PEDRO','LOPEZ','581111222'),('F002',1,'ROSA','MATOS','581111333')")
                sql.Add("INSERT INTO pagos (pID,codigo,pNombre,pFechaPag,pFechaSer,pServPres,pPagTotal) VALUES (1,'F001','PEDRO','01102023','20230110',300.5,270.45),(2,'F002','ROSA','01102023','20230110',400,360)")
            End If
            For Each s In sql
                Using cmd As New SqliteCommand(s, cn) : cmd.ExecuteNonQuery() : End Using
            Next
        End Using
        Return ruta
    End Function

    Private Function Abrir() As Form
        Dim f As New ConvertUtility()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Lo que deja "Escoja Compañía a Convertir" tras escoger el archivo en su diálogo.</summary>
    Private Sub Escoger(f As Form, ruta As String)
        GetType(ConvertUtility).GetField("sdfPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, ruta)
        Campo(f, "lbFileFrom").Text = Path.GetFileNameWithoutExtension(ruta)
    End Sub

    ''' <summary>"Convertir" y la espera del BackgroundWorker, contestando los mensajes.</summary>
    Private Function Convertir(f As Form, ParamArray botones() As String) As String
        Using c As New Contestador(botones)
            Clic(Campo(f, "ub2"))
            Dim hasta = Now.AddSeconds(60)
            Do While Campo(f, "bgConv").IsBusy AndAlso Now < hasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Application.DoEvents()
            Return c.Todo
        End Using
    End Function

    <Fact>
    Public Sub ConvierteUnaCompaniaSP25YLaAbre()
        Dim db = "ferreteria_lopez_" & Cli
        Dim f = Abrir()
        Escoger(f, Sdf("Ferreteria Lopez " & Cli))
        Convertir(f)
        Assert.True(Campo(f, "Panel2").Visible)
        Assert.Equal("Ferreteria Lopez " & Cli, Valor("SELECT display_name FROM sp_admin.sp_companies WHERE tenant_key=@t AND db_name=@d AND active=1", "@t", Cli, "@d", db))
        Assert.Equal(db, Valor("SELECT db_name FROM sp_admin.sp_last_company WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        Assert.Equal("F001 PEDRO 300.5000000000;F002 ROSA 400.0000000000", String.Join(";", Valores($"SELECT CONCAT_WS(' ',p.codigo,c.cNombre,p.pServPres) FROM `{db}`.pagos p JOIN `{db}`.contratados c ON c.codigo=p.codigo ORDER BY p.pID")))
        Assert.Contains("Base de datos creada: " & db, File.ReadAllText(Path.Combine(Dir, "Ferreteria Lopez " & Cli & ".sppr")))
        ' "Salir" con la marca de abrirla; CrearEditarComp pasa entonces a SetUpOpeningForms.
        Campo(f, "ck01").Checked = True
        Clic(Campo(f, "ub4"))
        Assert.Equal(1, Variables.FlagM)
        Dim mdi As New MdiMain()
        Formas.Add(mdi)
        Using c As New Contestador()
            mdi.SetUpOpeningForms()
            Assert.Equal("", c.Todo)
        End Using
        Assert.True(Variables.CompOn)
        Assert.Equal(db, Variables.CompanyInUse)
        Assert.Equal(2, Variables.TotEmpActive + Variables.TotEmpInactive)
        Assert.Equal("1", Valor($"SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=@d AND TABLE_NAME='pagos' AND COLUMN_NAME='last_modified'", "@d", db))
    End Sub

    <Fact>
    Public Sub ConvertirOtraVezSustituyeLaCompaniaSiSeContestaSi()
        Dim db = "ferreteria_lopez_" & Cli
        Dim ruta = Sdf("Ferreteria Lopez " & Cli)
        Dim f = Abrir()
        Escoger(f, ruta)
        Convertir(f)
        Campo(f, "ck01").Checked = True
        Clic(Campo(f, "ub4"))
        ' Otra vez desde Crear/Editar: "Cancelar" no abre la compañía de la conversión anterior.
        Dim crear As New CrearEditarComp()
        Formas.Add(crear)
        crear.Show()
        Using c As New Contestador("Cancelar")
            Clic(Campo(crear, "ub4"))
        End Using
        Assert.Equal(0, Variables.FlagM)
        Assert.False(crear.IsDisposed)
        ' Lo trabajado en la compañía convertida: "No" lo deja; "Sí" la sustituye con las filas del .sdf.
        Ejecutar($"DELETE FROM `{db}`.pagos WHERE codigo='F002'")
        Dim pagos = Function() String.Join(";", Valores($"SELECT CONCAT_WS(' ',codigo,pServPres) FROM `{db}`.pagos ORDER BY pID"))
        f = Abrir()
        Escoger(f, ruta)
        Assert.Contains("¿Seguro de Sustituirlo?", Convertir(f, "No"))
        Assert.Equal("F001 300.5000000000", pagos())
        Convertir(f, "Sí")
        Assert.True(Campo(f, "Panel2").Visible)
        Assert.Equal("F001 300.5000000000;F002 400.0000000000", pagos())
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM sp_admin.sp_companies WHERE tenant_key=@t AND db_name=@d AND active=1", "@t", Cli, "@d", db))
    End Sub

    <Fact>
    Public Sub LaConversionRechazaLoQueNoPuede()
        Dim f = Abrir()
        ' Sin archivo escogido.
        Assert.Contains("Escoja la compañía a convertir", Convertir(f))
        ' Un nombre de base que ya existe en el servidor (aunque de otro cliente).
        Escoger(f, Sdf("Dratavio Admin"))
        Assert.Contains("ya se había", Convertir(f, "No"))
        ' Un .sdf sin tablas: el error del trabajo (un MessageBox, cuyo texto Mono dibuja), nada registrado ni creado.
        Escoger(f, Sdf("Vacia " & Cli, False))
        Assert.Equal(": OK", Convertir(f))
        Assert.False(Campo(f, "Panel2").Visible)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM sp_admin.sp_companies WHERE tenant_key=@t", "@t", Cli))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME=@d", "@d", "vacia_" & Cli))
        ' El nombre de la base: minúsculas, cada tramo de otros signos un "_"; sin letras ni cifras no hay nombre.
        Assert.Equal("mi_empresa_01", New DBConvert("C:\datos\Mi Empresa-01.sdf").MariaDbName)
        Assert.Throws(Of Exception)(Function() New DBConvert("---.sdf"))
    End Sub

    <Fact>
    Public Sub MigrarLaVersion2026EsRechazada()
        Process.Start("bash", Path.Combine(ChequesTests.RaizRepo(), "stubs/Servers/iniciar.sh")).WaitForExit()
        Dim f As New MigrarCompanias()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Dim enter = Sub(tb As String)
                        Llamar(f, "Credenciales_KeyDown", Campo(f, tb), New KeyEventArgs(Keys.Enter))
                    End Sub
        LoginScreen.TokenLoginCompra = ""
        Campo(f, "tbUsuarioSP26").Text = "jperez"
        Campo(f, "tbPasswordSP26").Text = "clave26"
        Using c As New Contestador()
            enter("tbPasswordSP26")
            Application.DoEvents()
            Assert.Contains("La sesión de SP27 no está disponible.", c.Todo)
        End Using
        LoginScreen.TokenLoginCompra = New String("a"c, 64)
        ' Sin contraseña Enter sólo lleva el foco; nada se pide.
        Campo(f, "tbPasswordSP26").Text = ""
        Using c As New Contestador()
            enter("tbUsuarioSP26")
            Application.DoEvents()
            Assert.Equal("", c.Todo)
        End Using
        Campo(f, "tbPasswordSP26").Text = "clave26"
        Using c As New Contestador()
            enter("tbPasswordSP26")
            Dim hasta = Now.AddSeconds(20)
            Do While c.Textos.Count = 0 AndAlso Now < hasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Contains("No se pudo verificar el administrador.", c.Todo)
        End Using
        Assert.Equal(0, DirectCast(Campo(f, "clbCompanias"), CheckedListBox).Items.Count)
        Assert.False(Campo(f, "ub02").Enabled)
    End Sub
End Class
