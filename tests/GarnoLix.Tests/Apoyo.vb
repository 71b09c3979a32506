' Ayudas de las pruebas: sesión, compañía de prueba sobre la base local, y quien contesta los diálogos modales.
Imports System.Reflection
Imports MySqlConnector

' El programa guarda su estado en módulos compartidos (Variables, Database): las pruebas corren una a una.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Apoyo
    Public Const Tenant As String = "Sydania"
    Private Latido As Threading.Timer
    Public ReadOnly Cx As String = "Server=127.0.0.1;Port=3308;User ID=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;Character Set=utf8mb4;AllowUserVariables=true"

    ''' <summary>La sesión que Sub_Main y LoginScreen dejan tras entrar el admin sembrado.</summary>
    Public Sub Sesion(Optional usuario As String = "admin")
        Database.SessionTenant = Tenant
        Database.SessionUser = usuario
        Database.SessionOwner = usuario
        Database.SessionRole = Database.UserRole.admin
        LoginScreen.TenantActual = Tenant
        LoginScreen.UsuarioActual = usuario
        ' Como en el programa (un .exe), AppDir termina en el separador; el anfitrión de las pruebas lo da sin él.
        Variables.AppDir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Variables.Demo = ""
        ' Las ventanas principales que otras pruebas dejaron abiertas no cuentan la inactividad de ésta: mientras
        ' corren las pruebas hay "actividad" cada 30 segundos, como la de un usuario.
        Variables.LastAppActivity = DateTime.Now
        If Latido Is Nothing Then Latido = New Threading.Timer(Sub(o) Variables.LastAppActivity = DateTime.Now, Nothing, 30000, 30000)
        For Each m In Application.OpenForms.OfType(Of MdiMain)().ToList()
            DirectCast(Campo(m, "Timer4"), Windows.Forms.Timer).Stop()
        Next
        Drenar()
    End Sub

    ''' <summary>
    ''' Un MdiMain desechado por una prueba anterior (Disposed → Application.ExitThread) deja en el hilo un fin
    ''' de ciclo pendiente que cerraría el próximo diálogo modal en cuanto abre: diálogos que se cierran solos
    ''' lo consumen, hasta que uno dura lo que su temporizador.
    ''' </summary>
    Public Sub Drenar()
        For i = 1 To 10
            Dim reloj = Stopwatch.StartNew()
            Using d As New Form With {.Name = "Drenar", .ShowInTaskbar = False}, t As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler t.Tick, Sub() d.Close()
                t.Start()
                d.ShowDialog()
            End Using
            If reloj.ElapsedMilliseconds >= 90 Then Exit For
        Next
    End Sub

    ''' <summary>Una compañía nueva hecha de la plantilla, registrada para el tenant, con su fila sysdat; queda en uso.</summary>
    Public Function Compania(prefijo As String) As String
        Dim db As String = (prefijo & "_" & Guid.NewGuid().ToString("N").Substring(0, 8)).ToLower()
        Ejecutar($"CREATE DATABASE `{db}`")
        For Each t In Valores("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA='dratavio_default_tables_sppr'")
            Ejecutar($"CREATE TABLE `{db}`.`{t}` LIKE dratavio_default_tables_sppr.`{t}`")
        Next
        Ejecutar($"INSERT INTO `{db}`.sysdat (sNomPat, sDir1p, sCiudp, sPaisp, sZipp, sNPat, sTipoEnt, sEmail) VALUES (@n,'CALLE 1','SAN JUAN','PR','00901','660123456',1,'cia@example.com')", "@n", "PRUEBA " & db.ToUpper())
        Ejecutar("INSERT INTO sp_admin.sp_companies (tenant_key, db_name, display_name, active) VALUES (@t,@d,@n,1)", "@t", Tenant, "@d", db, "@n", "PRUEBA " & db.ToUpper())
        Variables.CompanyInUse = db
        Return db
    End Function

    ''' <summary>Las instancias por defecto de las formas del programa (My.Forms), las que abren sus lanzadores.</summary>
    Public Function MisFormas() As Object
        Return GetType(MdiMain).Assembly.GetType("GarnoLix.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
    End Function

    Public Sub Ejecutar(sql As String, ParamArray p() As Object)
        Using cn As New MySqlConnection(Cx)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i = 0 To p.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Valor(sql As String, ParamArray p() As Object) As Object
        Dim l = Valores(sql, p)
        Return If(l.Count = 0, Nothing, l(0))
    End Function

    Public Function Valores(sql As String, ParamArray p() As Object) As List(Of String)
        Dim l As New List(Of String)
        Using cn As New MySqlConnection(Cx)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i = 0 To p.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
                Next
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        l.Add(If(rd.IsDBNull(0), Nothing, rd(0).ToString()))
                    End While
                End Using
            End Using
        End Using
        Return l
    End Function

    ''' <summary>Llama un miembro privado del código del programa (un manejador, una rutina).</summary>
    Public Function Llamar(obj As Object, nombre As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf obj Is Type, DirectCast(obj, Type), obj.GetType())
        Dim m = t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static) _
                 .First(Function(x) x.Name = nombre AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(If(TypeOf obj Is Type, Nothing, obj), args)
    End Function

    Public Function Campo(obj As Object, nombre As String) As Object
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim f = t.GetField(nombre, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static)
            If f IsNot Nothing Then Return f.GetValue(obj)
            Dim p = t.GetProperty(nombre, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static)
            If p IsNot Nothing Then Return p.GetValue(obj)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, nombre)
    End Function

    ''' <summary>
    ''' Los programas del anfitrión (stubs/Anfitrion) donde el programa los halla, como los pone .ci/run:
    ''' calc.exe en /Windows/System32 y xdg-open primero en PATH; cada uno anota en un registro nuevo.
    ''' </summary>
    Public Sub Anfitriones()
        Dim dir = IO.Path.Combine(ChequesTests.RaizRepo(), "stubs", "Anfitrion")
        Process.Start("bash", IO.Path.Combine(dir, "instalar.sh")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        For Each registro In {"NAVEGADOR_LOG", "CALCULADORA_LOG"}
            Environment.SetEnvironmentVariable(registro, IO.Path.Combine(IO.Path.GetTempPath(), registro & Guid.NewGuid().ToString("N")))
        Next
    End Sub

    ''' <summary>Lo que anotó el programa del anfitrión del registro dado (corre aparte: se espera hasta 5 s).</summary>
    Public Function Anotado(registro As String) As String
        Dim f = Environment.GetEnvironmentVariable(registro)
        Dim hasta = Now.AddSeconds(5)
        Do Until IO.File.Exists(f) OrElse Now > hasta
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return If(IO.File.Exists(f), IO.File.ReadAllText(f), "")
    End Function

    Public Sub Clic(c As Control)
        Dim m = c.GetType().GetMethod("PerformClick", Type.EmptyTypes)
        If m IsNot Nothing Then m.Invoke(c, Nothing) Else Llamar(c, "OnClick", EventArgs.Empty)
    End Sub
End Module

''' <summary>
''' Contesta cada diálogo modal que el programa abre mientras vive: guarda su texto y pulsa el botón
''' cuyo Text o Name se le dio (o el primero visible). Un temporizador del hilo de la prueba corre
''' dentro del ciclo de mensajes del ShowDialog.
''' </summary>
Public Class Contestador
    Implements IDisposable
    Private WithEvents T As New Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Textos As New List(Of String)
    Private ReadOnly Botones As New Queue(Of String)

    Public Sub New(ParamArray botones() As String)
        Drenar()
        For Each boton In botones : Me.Botones.Enqueue(boton) : Next
        T.Start()
    End Sub

    Public ReadOnly Property Todo As String
        Get
            Return String.Join(" | ", Textos)
        End Get
    End Property

    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        ' El más nuevo primero: un diálogo abierto desde otro diálogo deja a éste sin habilitar.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Not f.Enabled OrElse f.Name = "Drenar" Then Continue For
            Dim todos = Controles(f)
            Textos.Add(f.Name & ": " & String.Join(" ", todos.Where(Function(c) TypeOf c IsNot TextBoxBase AndAlso c.Text <> "" AndAlso c.Visible).Select(Function(c) c.Text)))
            Dim quiere = If(Botones.Count > 0, Botones.Dequeue(), Nothing)
            Dim bs = todos.Where(Function(c) c.Visible AndAlso c.GetType().GetMethod("PerformClick", Type.EmptyTypes) IsNot Nothing).ToList()
            Dim b = If(quiere Is Nothing, bs.OrderBy(Function(c) c.Name).FirstOrDefault(),
                       bs.FirstOrDefault(Function(c) c.Name = quiere OrElse c.Text.Replace("&", "") = quiere))
            If b IsNot Nothing Then Clic(b) Else f.Close()
            Exit For
        Next
    End Sub

    Private Shared Function Controles(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each h As Control In c.Controls
            l.Add(h)
            l.AddRange(Controles(h))
        Next
        Return l
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        T.Stop()
        T.Dispose()
    End Sub
End Class
