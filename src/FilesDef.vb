#Region " Imports "

Imports System.IO

#End Region

''' <summary>
''' Holds the program's shared settings and the helpers that load, save and query them.
''' ReadCompanyDefaults fills the module-wide Compdata structure from a binary-serialized file,
''' checked through ConfigBinder, and calls DatosPrepXmlLoad for DatosPrep. It then asks the shared
''' database for the user's last active company and copies it into Variables.UCom,
''' Variables.CompanyInUse and Compdata.cUCom. The per-user paths come from GetUserConfigFolder and
''' GetUserRoot, which throw until Database.SessionTenant and Database.SessionUser are set, so loads
''' and saves that use them must run after login. The remaining helpers store the last company,
''' check company access, find the payment date range, truncate a company's tables and hash
''' passwords.
''' </summary>
Module FilesDef
#Region " Declarations "

    Public Tmp() As String

    ''' <summary>
    ''' BinaryFormatter needs this attribute and writes the fields by name and type. Renaming,
    ''' retyping or adding a field can make existing compdata files fail to load;
    ''' ReadCompanyDefaults then falls back to an empty structure and rewrites the file.
    ''' </summary>
    <Serializable()> _
    Public Structure CompDat
        Public cDir1 As String
        Public cDir2 As String
        Public cCiudad As String
        Public cPais As String
        Public cZip As String
        Public cTelV As String
        Public cTelF As String
        Public cNComE As String
        Public cNComM As String
        ''' <summary>
        ''' ReadCompanyDefaults trims this into Variables.Udir, treating Nothing as an empty string.
        ''' </summary>
        Public cUDir As String
        ''' <summary>
        ''' Overwritten on every ReadCompanyDefaults with the company found in the database, so a
        ''' value saved in the file is never the one used.
        ''' </summary>
        Public cUCom As String
        Public cTMar As Long
        Public cLMar As Long
        Public cBMar As Long
        Public cRMar As Long
        ''' <summary>
        ''' An empty value makes ReadCompanyDefaults store a default printer name here and rewrite
        ''' the file.
        ''' </summary>
        Public cPrinter As String
        Public cUFormaUsada As String
        ''' <summary>
        ''' Copied into Variables.PDFCreatorScaleToPrinter on each load.
        ''' </summary>
        Public PDFCreatorScale As Boolean
        Public cImpresoraoReader As Byte
        Public cImpColorOno As Boolean
        'Datos Especiales del Preparador
        Public EspTitulo As String                              '40                                 'Título Oficial
        Public EspImpDatos As Boolean
        Public EspNom As String                                 '40                                 'Nombre o razon social
        Public EspDir1 As String                                '40x2                               'Dirección del Preparador
        Public EspDir2 As String                                '40x2                               'Dirección del Preparador
        Public EspMun As String                                 '30                                 'Municipio o Ciudad
        Public EspPais As String                                '2                                  'Pais
        Public EspZip As String                                 '9                                  'Zip
        Public EspSS As String                                  '9                                  'Social Security Number
        Public EspReg As String                                 '7                                  'Codigo De Registro En DES
        Public EspNomPatr As String                             '40                                 'Nombre o razon social del Patrono
        Public EspSSPatr As String                              '9                                  'Numero de ID Federal del Patrono
        Public EspCProp As Boolean                              'bChar                              'Se prepara para otro Patrono?
        Public EspPTIN As String                                '20                                 'Individual Tin del cpa
        Public EspTel As String                                 '20                                 'Telefono del Preparador
        Public EspUsername As String
        Public EspPassword As String
        Public AutoUpdate As Boolean
        Public CtaQbw1 As String                                '50
        Public CtaQbw2 As String                                '50
        Public CtaQbw3 As String                                '50
        Public CtaQbw4 As String                                '50

        ''' <summary>
        ''' When empty, ReadCompanyDefaults sets "Courier New" and pitch 9. The pitch fields are
        ''' strings, so the 9 is stored as "9" by implicit conversion.
        ''' </summary>
        Public CkFuentes As String
        Public CkPitchs As String
        Public CkUltImp As String
        Public ComproFuentes As String
        Public ComproPitchs As String

        Public ImpCkOComp As Boolean
        Public ImpSort As SByte
        Public ImpDebI As SByte
        Public CMTot As Byte
        Public CualPan As Byte
        Public S480 As SByte
        Public ExpQoP As SByte
        Public Ult4807 As SByte
        Public UnaCol As Byte
        Public DosCol As Byte
        Public TreCol As Byte

        Public UltBackDir As String
        Public UltBackRes As String
        Public UltResDir As String
        Public AnoComienza As Integer
        Public AnoTermina As Integer
        Public EmailTodosQT As Boolean
        Public pQBco As Byte
        Public MosAscDes As Byte
        Public TipRec As Byte
        Public Mdesde As Byte

    End Structure 'Datos y Configuración General De la Empresa
    ''' <summary>
    ''' Replaced as a whole on each load. Because it is a Structure, a copy taken by another module
    ''' does not see later changes.
    ''' </summary>
    Public Compdata As New CompDat

    ''' <summary>
    ''' Holds the same Esp* fields as CompDat, plus contact data, but lives in its own file,
    ''' DratavioDatosPrep.sppr. This module loads and saves the two sets independently and never copies
    ''' one into the other.
    ''' </summary>
    <Serializable()> _
    Public Structure DatosPreparador
        Public EspTitulo As String
        Public EspImpDatos As Boolean
        Public EspNom As String
        Public EspDir1 As String
        Public EspDir2 As String
        Public EspMun As String
        Public EspPais As String
        Public EspZip As String
        Public EspSS As String
        Public EspReg As String
        Public EspNomPatr As String
        Public EspSSPatr As String
        Public EspCProp As Boolean
        Public EspPTIN As String
        Public EspTel As String
        Public EspUsername As String
        Public EspPassword As String
        Public PersonaContacto As String
        Public TelContactoVox As String
        Public TelContactoExt As String
        Public TelContactoFax As String
        Public PersonaEmail As String

    End Structure
    Public DatosPrep As New DatosPreparador

    ''' <summary>
    ''' VB bounds are upper indexes, so these arrays hold 23, 21, 3 and 6 elements, counting from
    ''' index 0.
    ''' </summary>
    Public UC(22) As String
    Public LCtr(20) As String
    Public Flgv(2) As String
    Public Modv(5) As String

    ''' <summary>
    ''' Shared by both queries in GetAnoMasReciente. It is closed after each one because a
    ''' connection allows only one open reader at a time.
    ''' </summary>
    Dim reader As MySqlConnector.MySqlDataReader

    ' ================= SP New File System (Tenant + User) =================
    ' Estructura:
    ' %AppData%\ZenvoRio\ServiciosPrestados2026\<tenant>\<usuario>\

    Private Const AppFolderName As String = "ZenvoRio"
    ''' <summary>
    ''' With GetUserConfigFolder these give
    ''' AppData\&lt;AppFolderName&gt;\&lt;this&gt;\&lt;tenant&gt;\&lt;user&gt;. GetSystemRoot starts
    ''' directly at AppData\&lt;this&gt; and leaves out AppFolderName.
    ''' </summary>
    Private Const AppSubFolderName As String = "ServiciosPrestados2026"

    Private Const CompDataFileName As String = "compdata.sppr"
    Private Const DatosEspFileName As String = "DratavioDatosPrep.sppr"
    Private Const MruListFileName As String = "mruList.sppr"

    ' Solo se permiten los tipos de configuracion al leer los archivos .sppr
    Private NotInheritable Class ConfigBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Every non-primitive type named in the stream must match one of these full names, and the
        ''' assembly name is ignored. A field of any other class or struct type, or a moved or
        ''' renamed structure, makes Deserialize throw. The callers catch that and use defaults.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            If typeName = GetType(CompDat).FullName Then Return GetType(CompDat)
            If typeName = GetType(DatosPreparador).FullName Then Return GetType(DatosPreparador)
            Throw New System.Runtime.Serialization.SerializationException("Tipo no permitido: " & typeName)
        End Function
    End Class

#End Region

    ''' <summary>
    ''' Returns its result through Variables.answer: 0 when Database.SessionRole is 0, otherwise 99
    ''' after the "SoloAdministrador" dialog. Callers must read Variables.answer afterwards.
    ''' </summary>
    Public Sub AdministratorRole()
        If Database.SessionRole = 0 Then
            Variables.answer = 0
            Exit Sub
        End If

        Variables.MsgId = "SoloAdministrador"
        ErrMsgDialog.ShowDialog()
        Variables.answer = 99
    End Sub

    ''' <summary>
    ''' Tests whether the file can be opened exclusively for read and write. Any failure, whether a
    ''' lock or missing permission, returns True. A file that does not exist returns False.
    ''' </summary>
    Public Function FileAbierto(ByVal sFile As String) As Boolean
        If IO.File.Exists(sFile) Then
            Try
                Dim fileNum As Short = CShort(FreeFile())
                FileOpen(fileNum, sFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(fileNum)
            Catch ex As Exception
                Return True
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' These are cleared first so that every failure path below leaves no company selected.
    ''' </summary>
    Sub ReadCompanyDefaults()

        Variables.Udir = ""
        Variables.UCom = ""
        Variables.CompanyInUse = ""

        ' Reads and rewrites the per-user file from GetCompDataPath, the one CompdataXmlSaveNormal writes.
        Dim path As String = GetCompDataPath()

        ' Set when the file is missing or unreadable, or when a default below is filled in. When
        ' set, the file is rewritten at the end.
        Dim dataerror As Boolean = False

        If IO.File.Exists(path) Then
            Try
                Using fs As New System.IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim bin As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    bin.Binder = New ConfigBinder()
                    Dim obj = bin.Deserialize(fs)
                    ' A stream holding a DatosPreparador passes the binder, but DirectCast then
                    ' throws InvalidCastException, which the Catch turns into defaults.
                    Compdata = If(obj Is Nothing, New FilesDef.CompDat(), DirectCast(obj, FilesDef.CompDat))
                End Using
            Catch ex As Exception
                Compdata = New FilesDef.CompDat()
                dataerror = True
            End Try
        Else
            Compdata = New FilesDef.CompDat()
            dataerror = True
        End If

        ' String fields of a fresh structure are Nothing, hence the If fallback before Trim.
        Variables.Udir = If(Compdata.cUDir, "").Trim()

        ' =====================================================
        ' MODO SAAS / MULTI-TENANT (FINAL DESKTOP)
        ' La ultima compania activa se lee desde:
        ' sp_admin.sp_last_company
        '
        Variables.UCom = ""
        Variables.CompanyInUse = ""

        ' Both login values are required. Without them UCom stays empty and no company is opened.
        If Not String.IsNullOrWhiteSpace(LoginScreen.TenantActual) AndAlso
            Not String.IsNullOrWhiteSpace(LoginScreen.UsuarioActual) Then

            Try
                Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringSecurity())
                    cn.Open()

                    ' The join counts a last company only if that database still exists for the
                    ' tenant with active=1. COLLATE puts both sides of each comparison under one
                    ' case-insensitive collation.
                    Dim sql As String =
                    "SELECT l.db_name " &
                    "FROM sp_admin.sp_last_company l " &
                    "INNER JOIN sp_admin.sp_companies c ON c.tenant_key COLLATE utf8mb4_unicode_ci = l.tenant_key COLLATE utf8mb4_unicode_ci AND c.db_name COLLATE utf8mb4_unicode_ci = l.db_name COLLATE utf8mb4_unicode_ci WHERE l.tenant_key=@t AND l.username=@u AND c.active=1 LIMIT 1"

                    Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                        cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                        cmd.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)

                        Dim o As Object = cmd.ExecuteScalar()
                        If o IsNot Nothing AndAlso Not IsDBNull(o) Then
                            Variables.UCom = o.ToString().Trim()
                        End If
                    End Using
                End Using

            Catch ex As Exception
                ' On failure the load continues with no company, after a warning.
                DratavioErrorMsg.Show("No se pudo recuperar la última compañía: " & ex.Message, MsgBoxStyle.Exclamation, "Atención")
            End Try

        End If

        ' Sincronizar Compdata.cUCom para que los formularios que usan Compdata.cUCom
        ' cojan siempre el valor vigente.
        Compdata.cUCom = Variables.UCom

        ' When no last company was found, CompanyInUse stays empty.
        If Variables.UCom <> "" Then Variables.CompanyInUse = Variables.UCom

        Variables.PDFCreatorScaleToPrinter = Compdata.PDFCreatorScale
        ' Fixed here; GetAnoMasReciente can later replace it with the year taken from the newest
        ' payment date.
        Variables.AnoInUse = "2027"
        ' Stays True for the rest of the load and is reset at the end.
        Variables.SetFlag4 = True

        ' Asegurar fuentes validas para TextOnly
        If String.IsNullOrWhiteSpace(Compdata.CkFuentes) Then
            Compdata.CkFuentes = "Courier New"
            Compdata.CkPitchs = 9
            dataerror = True
        End If

        If String.IsNullOrWhiteSpace(Compdata.ComproFuentes) Then
            Compdata.ComproFuentes = "Courier New"
            Compdata.ComproPitchs = 9
            dataerror = True
        End If

        ' Goes through GetDatosEspPath, so before login it throws inside DatosPrepXmlLoad. That
        ' exception is swallowed, and DatosPrep keeps its previous value.
        DatosPrepXmlLoad()

        '-----------------------------------------------------------------------------DEFAULTS DE FUENTE Y PITCH
        Variables.FontUse = "Courier New"
        Variables.PitchUse = 9

        '-----------------------------------------------------------------Impresora Default
        Variables.prt = If(Compdata.cPrinter, "").Trim()

        ' Only an empty or blank stored printer triggers the default and a rewrite.
        If String.IsNullOrWhiteSpace(Variables.prt) Then
            Variables.prt = "Microsoft Print to PDF"
            Compdata.cPrinter = Variables.prt
            dataerror = True
        End If
        ' ----------------------------------------------------- 

        If dataerror = True Then
            ' FileMode.Create truncates the old file. This write is outside any Try, so an IO
            ' error reaches the caller and the flag reset below is skipped.
            Using archivo As New IO.FileStream(path, IO.FileMode.Create, IO.FileAccess.Write)
                Dim bin As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bin.Serialize(archivo, Compdata)
            End Using
        End If

        Variables.SetFlag4 = False

    End Sub

    ''' <summary>
    ''' Writes to the per-user file, creating its folder first, and truncates any old content. An
    ''' uninitialized session also ends up in the error message, because GetCompDataPath throws.
    ''' </summary>
    Public Sub CompdataXmlSaveNormal()
        Try
            Dim path As String = GetCompDataPath()
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))

            Using fs As New System.IO.FileStream(path, System.IO.FileMode.Create)
                Dim bin As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bin.Serialize(fs, Compdata)
            End Using

        Catch ex As Exception
            MessageBox.Show("Error guardando Compdata.sppr: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' sDir is the path of the archive itself. When it is missing, or no entry ending in sFile
    ''' extracts, a dialog is shown and Variables.answer becomes 255; otherwise answer is left as is.
    ''' </summary>
    Sub UnzipFile(ByVal sDir As String, ByVal sFile As String)

        If Not IO.File.Exists(sDir) Then
            Variables.MsgId = "ZipFaltaArchivoForma"
            ErrMsgDialog.ShowDialog()
            Variables.answer = 255
            Exit Sub
        End If

        ' Resolving this folder needs a logged-in session, because GetUserRoot throws otherwise.
        Dim destFolder As String = GetDratavioPrFolder()
        If Not IO.Directory.Exists(destFolder) Then
            IO.Directory.CreateDirectory(destFolder)
        End If

        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(sDir)
            For Each e As Ionic.Zip.ZipEntry In zip
                ' Matches by suffix without regard to case, so sFile "X.frm" matches both
                ' "forms/X.frm" and "OldX.frm". Extract keeps the entry's inner folder path under
                ' destFolder.
                If e.FileName.EndsWith(sFile, StringComparison.OrdinalIgnoreCase) Then
                    Try
                        ' Leaves after the first entry that extracts without error, with answer as
                        ' it was (callers keep their print mode in it). A failed extraction is
                        ' ignored and the next matching entry is tried.
                        e.Extract(destFolder, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
                        Exit Sub
                    Catch
                    End Try
                End If
            Next
        End Using

        ' No matching entry extracted: the same dialog and 255 as a missing archive.
        Variables.MsgId = "ZipFaltaArchivoForma"
        ErrMsgDialog.ShowDialog()
        Variables.answer = 255
    End Sub

    ''' <summary>
    ''' Every error, including a missing session, is swallowed with no message, unlike
    ''' CompdataXmlSaveNormal.
    ''' </summary>
    Sub DatosPrepXmlSave()

        Try
            Dim path As String = GetDatosEspPath()
            Dim dir As String = IO.Path.GetDirectoryName(path)

            IO.Directory.CreateDirectory(dir)

            Using fs As New System.IO.FileStream(path, System.IO.FileMode.OpenOrCreate)
                Dim f As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

                f.Serialize(fs, DatosPrep)
            End Using
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' A missing file leaves DatosPrep unchanged. A stream holding a CompDat passes the binder but
    ''' fails the DirectCast, and that error is swallowed.
    ''' </summary>
    Sub DatosPrepXmlLoad()
        Try
            Dim path As String = GetDatosEspPath()

            If Not System.IO.File.Exists(path) Then Exit Sub

            Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim f As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                f.Binder = New ConfigBinder()
                DatosPrep = DirectCast(f.Deserialize(fs), DatosPreparador)
            End Using
        Catch
        End Try
    End Sub

    Public Sub SetPrivateSystem()
        ' Concatenates without a separator, so Variables.AppDir must already end with a backslash.
        Dim fsmicro As New System.IO.FileStream(Variables.AppDir & "DratavioFiles\ImpFil.dll", System.IO.FileMode.OpenOrCreate)
    End Sub

    ''' <summary>
    ''' Also returns False when the server cannot be reached, so False does not prove that the
    ''' schema is absent.
    ''' </summary>
    Public Function MariaDbExists(dbName As String) As Boolean
        If String.IsNullOrWhiteSpace(dbName) Then
            Return False
        End If

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String = "SELECT SCHEMA_NAME FROM information_schema.SCHEMATA WHERE SCHEMA_NAME = @db LIMIT 1;"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@db", dbName)

                    Using r As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()
                        Return r.Read()
                    End Using
                End Using
            End Using

        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Affects only rows for this database, the session user and the SPPR2026 tag. Afterwards
    ''' CompanyAutorizadaEnDratavioCompanies returns False for that database, because it requires
    ''' active=1.
    ''' </summary>
    Public Sub InvalidateDratavioCompany(dbName As String)

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String =
                "UPDATE dratavio_companies.dratavio_companies " &
                "SET active=0, last_opened='' " &
                "WHERE db_name=@db AND userKeyName=@u AND software='SPPR2026';"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@db", dbName)
                    cmd.Parameters.AddWithValue("@u", Database.SessionUser)
                    cmd.ExecuteNonQuery()
                End Using
            End Using

        Catch
            ' silencioso: no queremos frenar el flujo por esto
        End Try
    End Sub


    Public Function GetUserConfigFolder() As String
        If String.IsNullOrWhiteSpace(Database.SessionTenant) Then
            Throw New Exception("SessionTenant no inicializado")
        End If

        If String.IsNullOrWhiteSpace(Database.SessionUser) Then
            Throw New Exception("SessionUser no inicializado")
        End If

        Dim appData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        Dim folder = IO.Path.Combine(
            appData,
            AppFolderName,
            AppSubFolderName,
            Database.SessionTenant,
            Database.SessionUser
        )

        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' ======= NUEVO: Helpers SP New (tenant/user) =======
    Public Function GetCompDataPath() As String
        ' All three helpers go through GetUserConfigFolder, so they create the folder and throw
        ' when the session values are empty.
        Return IO.Path.Combine(GetUserConfigFolder(), CompDataFileName)
    End Function
    Public Function GetDatosEspPath() As String
        Return IO.Path.Combine(GetUserConfigFolder(), DatosEspFileName)
    End Function
    Public Function GetMruListPath() As String
        Return IO.Path.Combine(GetUserConfigFolder(), MruListFileName)
    End Function

    ''' <summary>
    ''' Leaves out AppFolderName, so this tree is separate from the one built by
    ''' GetUserConfigFolder.
    ''' </summary>
    Public Function GetSystemRoot() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), AppSubFolderName)
    End Function

    Public Function GetTenantRoot() As String
        If String.IsNullOrWhiteSpace(Database.SessionTenant) Then
            Throw New Exception("SessionTenant no está inicializado.")
        End If
        ' Only builds the path and does not create the folder.
        Return IO.Path.Combine(GetSystemRoot(), Database.SessionTenant)
    End Function

    Public Function GetUserRoot() As String
        If String.IsNullOrWhiteSpace(Database.SessionUser) Then
            Throw New Exception("SessionUser no está inicializado.")
        End If
        Dim p = IO.Path.Combine(GetTenantRoot(), "users", Database.SessionUser)
        IO.Directory.CreateDirectory(p)
        Return p
    End Function

    Public Function GetDratavioPrFolder() As String
        ' Does not create DratavioPr itself; UnzipFile does that before extracting.
        Return IO.Path.Combine(GetUserRoot(), "DratavioPr")
    End Function

    ''' <summary>
    ''' Stores the company in dratavio_admin.dratavio_users.PreviaComp keyed by username alone, and
    ''' GetLastCompanyFromDratavioUsers reads it back. This is a separate store from sp_last_company,
    ''' which ReadCompanyDefaults and UpdatePreviaComp use.
    ''' </summary>
    Sub UpdateLastOpenedCompany()

        If String.IsNullOrWhiteSpace(Database.SessionUser) Then Exit Sub
        If String.IsNullOrWhiteSpace(Variables.CompanyInUse) Then Exit Sub

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String =
                "UPDATE dratavio_admin.dratavio_users SET PreviaComp=@db WHERE username=@u LIMIT 1;"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@db", Variables.CompanyInUse)
                    cmd.Parameters.AddWithValue("@u", Database.SessionUser)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MsgBox("No se pudo guardar la compañía previa: " & ex.Message)
        End Try
    End Sub

    'Fechas Minimas y maximas y segun alinear el ano en uso
    Sub GetAnoMasReciente()
        ' Both queries use Database.GetMariaConString, meaning the current company's database, and
        ' share one connection.
        Dim sFechaMasReciente As String = ""
        Dim sFechaMasVieja As String = ""

        'Buscar la fecha mas reciente
        sql = "SELECT Max(pFechaSer) AS FechaMayor FROM pagos"
        Using CN As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            CN.Open()
            Using cmd As New MySqlConnector.MySqlCommand(sql, CN)
                reader = cmd.ExecuteReader
                If reader.Read Then
                    If Not IsDBNull(reader("FechaMayor")) Then
                        sFechaMasReciente = (reader("FechaMayor")).ToString
                    End If
                End If
                ' Must close before the second ExecuteReader on the same connection.
                reader.Close()
            End Using

            'Vamos por la primera fecha
            sql = "SELECT Min(pFechaSer) AS FechaMenor FROM pagos"
            Using cmdMenor As New MySqlConnector.MySqlCommand(sql, CN)
                reader = cmdMenor.ExecuteReader
                If reader.Read Then
                    If Not IsDBNull(reader("FechaMenor")) Then
                        sFechaMasVieja = (reader("FechaMenor")).ToString
                    End If
                End If
                reader.Close()
            End Using
        End Using
        ' An empty pagos table yields NULL from MAX and MIN, so the strings stay empty and the
        ' Variables fields keep their earlier values.
        If sFechaMasReciente <> "" Then Variables.FechaMasReciente = FormatFechaAnoPrimero(sFechaMasReciente)
        If sFechaMasVieja <> "" Then Variables.FechaMasVieja = FormatFechaAnoPrimero(sFechaMasVieja)

        If Variables.FechaMasReciente <> "" Then
            If Variables.FechaMasReciente.Length >= 10 Then
                ' Mid is 1-based: with a value of length 10 or more it takes characters 7 through
                ' 10. Shorter values leave AnoInUse unchanged.
                Variables.AnoInUse = Mid(Variables.FechaMasReciente, 7, 4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two Yes answers are required before anything runs. Choosing No at either prompt changes
    ''' nothing.
    ''' </summary>
    Public Sub ReiniciarArchivos()

        Dim msg As String =
        "ADVERTENCIA:" & vbCrLf &
        "Este proceso borrará TODOS los datos de la compañía actual " &
        "en la base de datos (empleados, pagos, etc.)" & vbCrLf & vbCrLf &
        "Solo se mantendrán los datos generales (por ejemplo SysDat)." & vbCrLf & vbCrLf &
        "¿Desea continuar?"

        If MessageBox.Show(msg,
                       "Reiniciar compañía",
                       MessageBoxButtons.YesNo,
                       MessageBoxIcon.Warning) <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim msg2 As String =
        "CONFIRMACIÓN FINAL:" & vbCrLf &
        "Esta acción NO se puede deshacer." & vbCrLf & vbCrLf &
        "¿Está ABSOLUTAMENTE seguro de borrar toda la data?"

        If MessageBox.Show(msg2,
                       "Reiniciar compañía",
                       MessageBoxButtons.YesNo,
                       MessageBoxIcon.Stop) <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim connStr As String = Database.GetMariaConString

        Dim dbName As String = ""

        ' Reads the database name from the connection string. Keys are compared in lower case, and
        ' the last "database" or "initial catalog" pair wins. A pair with more than one "=" is
        ' skipped. Example: "Server=h;Database=co1;Uid=x" gives "co1".
        For Each p As String In connStr.Split(";"c)

            If String.IsNullOrWhiteSpace(p) Then Continue For

            Dim kv = p.Split("="c)
            If kv.Length <> 2 Then Continue For

            Dim k = kv(0).Trim().ToLower()
            Dim v = kv(1).Trim()

            If k = "database" OrElse k = "initial catalog" Then
                dbName = v
            End If
        Next

        If String.IsNullOrWhiteSpace(dbName) Then
            MessageBox.Show("No se pudo determinar el nombre de la base de datos actual.",
                        "Error",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Case-insensitive, so a table named SysDat or SYSDAT is kept as well.
        Dim keepTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        keepTables.Add("sysdat")

        Try
            Using cn As New MySqlConnector.MySqlConnection(connStr)
                cn.Open()

                Dim tables As New List(Of String)

                ' The table names are read in full before the transaction starts, so the reader is
                ' closed before any TRUNCATE runs on the same connection.
                Dim sqlTables As String =
                "SELECT TABLE_NAME FROM information_schema.tables WHERE table_schema=@dbName"

                Using cmdT As New MySqlConnector.MySqlCommand(sqlTables, cn)
                    cmdT.Parameters.AddWithValue("@dbName", dbName)

                    Using rdr As MySqlConnector.MySqlDataReader = cmdT.ExecuteReader()
                        While rdr.Read()
                            Dim tblName As String = rdr("TABLE_NAME").ToString()
                            tables.Add(tblName)
                        End While
                    End Using
                End Using

                Dim tran As MySqlConnector.MySqlTransaction = cn.BeginTransaction()

                Try
                    ' Turned off so TRUNCATE is not refused on tables that foreign keys reference.
                    ' It is set back to 1 before the commit on the success path.
                    Using cmdCheck0 As New MySqlConnector.MySqlCommand("SET FOREIGN_KEY_CHECKS=0;", cn, tran)
                        cmdCheck0.ExecuteNonQuery()
                    End Using

                    ' The first TRUNCATE that fails stops the loop and goes to the error message.
                    For Each tbl In tables

                        If keepTables.Contains(tbl) Then
                            Continue For
                        End If

                        ' Doubling backticks keeps the name a single quoted identifier: a`b
                        ' becomes `a``b`.
                        Dim sqlTrunc As String = "TRUNCATE TABLE `" & tbl.Replace("`", "``") & "`;"

                        Using cmdTr As New MySqlConnector.MySqlCommand(sqlTrunc, cn, tran)
                            cmdTr.ExecuteNonQuery()
                        End Using
                    Next

                    Using cmdCheck1 As New MySqlConnector.MySqlCommand("SET FOREIGN_KEY_CHECKS=1;", cn, tran)
                        cmdCheck1.ExecuteNonQuery()
                    End Using

                    tran.Commit()

                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch
                    End Try

                    MessageBox.Show("Ocurrió un error borrando los datos:" & vbCrLf & ex.Message,
                                "Error",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                    Exit Sub
                End Try

            End Using

            MessageBox.Show("Los datos de la compañía fueron reiniciados." & vbCrLf &
                        "Solo se conservaron las tablas generales (por ejemplo SysDat).",
                        "Proceso completado",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error de conexión o de base de datos:" & vbCrLf & ex.Message,
                        "Error",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Errors are ignored. The next Open creates fresh physical connections, which WarmUpMariaPool
    ''' can pre-open.
    ''' </summary>
    Public Sub LimpiarPoolsMySQL()
        Try
            MySqlConnector.MySqlConnection.ClearAllPools()
        Catch
        End Try
    End Sub

    'SP NEW: Siempre se actualiza Password a HASHED.
    Public Function HashPassword(plain As String) As String
        ' A random salt is drawn on each call, so the same password gives a different string each
        ' time. Compare with VerifyPassword, never by string equality.
        Return BCrypt.Net.BCrypt.HashPassword(plain)
    End Function

    Public Function VerifyPassword(plain As String, hashed As String) As Boolean
        ' With enhanced entropy off, the hash type argument plays no part, so this checks hashes
        ' made by HashPassword. A malformed hash string makes BCrypt throw rather than return
        ' False.
        Return BCrypt.Net.BCrypt.Verify(plain, hashed, False, BCrypt.Net.HashType.SHA384)
    End Function

    'Blindaje de compañía validada
    Public Function CompanyAutorizadaEnDratavioCompanies(dbName As String) As Boolean

        ' Both values are required, and any database error also returns False. Access therefore
        ' defaults to denied.
        If String.IsNullOrWhiteSpace(dbName) Then
            Return False
        End If

        If String.IsNullOrWhiteSpace(Database.SessionUser) Then
            Return False
        End If

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String =
                "SELECT COUNT(*) " &
                "FROM dratavio_companies.dratavio_companies " &
                "WHERE userKeyName=@u AND software='SPPR2026' AND db_name=@db AND active=1;"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@u", Database.SessionUser)
                    cmd.Parameters.AddWithValue("@db", dbName)

                    ' Checks dratavio_companies for the session user, whereas
                    ' HayCompaniasParaUsuarioActual_Dratavio checks sp_admin using the LoginScreen
                    ' values.
                    Return Convert.ToInt32(cmd.ExecuteScalar()) > 0
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the active user can open at least one active company other than the current one.
    ''' role='admin' covers every active company of the tenant; any other role needs an active row
    ''' in sp_user_companies.
    ''' </summary>
    Public Function HayCompaniasParaUsuarioActual_Dratavio() As Boolean

        If String.IsNullOrWhiteSpace(LoginScreen.UsuarioActual) Then
            Return False
        End If

        If String.IsNullOrWhiteSpace(LoginScreen.TenantActual) Then
            Return False
        End If

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String =
                "SELECT 1 " &
                "FROM sp_admin.sp_companies c " &
                "JOIN sp_admin.sp_users u " &
                "ON u.tenant_key=c.tenant_key " &
                "WHERE u.tenant_key=@tenant " &
                "AND u.username=@user " &
                "AND u.active=1 " &
                "AND c.active=1 " &
                "AND (" &
                "u.role='admin' " &
                "OR EXISTS (" &
                "SELECT 1 " &
                "FROM sp_admin.sp_user_companies uc " &
                "WHERE uc.tenant_key=u.tenant_key " &
                "AND uc.user_id=u.id " &
                "AND uc.company_id=c.id " &
                "AND uc.active=1" &
                ")" &
                ") " &
                "AND (@db='' OR c.db_name<>@db) " &
                "LIMIT 1;"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                    cmd.Parameters.AddWithValue("@user", LoginScreen.UsuarioActual)
                    ' With CompanyInUse empty, @db='' disables the exclusion. A user linked only
                    ' to co1 gets True with no company open, and False while co1 is in use.
                    cmd.Parameters.AddWithValue("@db", If(Variables.CompanyInUse, "").Trim())

                    ' ExecuteScalar returns Nothing when no row matches.
                    Return (cmd.ExecuteScalar() IsNot Nothing)
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show("Error verificando compañías:" & vbCrLf & ex.Message, "SP27")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens one connection and runs a small query so the pool holds a ready connection. Failures
    ''' are ignored.
    ''' </summary>
    Public Sub WarmUpMariaPool()
        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()
                Using cmd As New MySqlConnector.MySqlCommand("SELECT PreviaComp FROM dratavio_admin.dratavio_users LIMIT 1", cn)
                    cmd.ExecuteScalar()
                End Using
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" when there is no session, no row, a NULL value or an error, so callers cannot
    ''' tell these cases apart.
    ''' </summary>
    Public Function GetLastCompanyFromDratavioUsers() As String
        If String.IsNullOrWhiteSpace(Database.SessionUser) Then Return ""

        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String = "SELECT PreviaComp FROM dratavio_admin.dratavio_users WHERE username=@u LIMIT 1;"
                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@u", Database.SessionUser)
                    Dim o = cmd.ExecuteScalar()
                    If o Is Nothing OrElse o Is DBNull.Value Then Return ""
                    Return o.ToString().Trim()
                End Using
            End Using
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Unsalted and deterministic, so equal inputs give equal strings. A 32-byte digest always
    ''' encodes to 44 Base64 characters. A Nothing pwd makes GetBytes throw.
    ''' </summary>
    Public Function HashPasswordSHA256Base64(pwd As String) As String
        Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(pwd)
            Dim hash() As Byte = sha.ComputeHash(bytes)
            Return Convert.ToBase64String(hash)
        End Using
    End Function

    ''' <summary>
    ''' Despite its name, this writes sp_last_company and not dratavio_users.PreviaComp.
    ''' ReadCompanyDefaults reads the value back only while the company is active in sp_companies.
    ''' </summary>
    Public Function UpdatePreviaComp(dbName As String) As Boolean
        Try
            Using cn As New MySqlConnector.MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                ' ON DUPLICATE KEY replaces db_name only if a unique or primary key covers
                ' tenant_key and username. Without one, every call inserts another row.
                Dim sql As String =
                "INSERT INTO sp_admin.sp_last_company " &
                "(tenant_key, username, db_name) " &
                "VALUES (@tenant, @user, @db) " &
                "ON DUPLICATE KEY UPDATE db_name=@db;"

                Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                    cmd.Parameters.AddWithValue("@user", LoginScreen.UsuarioActual)
                    cmd.Parameters.AddWithValue("@db", dbName)
                    cmd.ExecuteNonQuery()
                End Using
            End Using

            Return True

        Catch ex As Exception
            MessageBox.Show("Error guardando última compañía:" & vbCrLf & ex.Message, "SP27")
            Return False
        End Try
    End Function


End Module
