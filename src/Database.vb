Imports MySqlConnector
Imports GarnoLix.Variables
Imports GarnoLix.FilesDef

Module Database
    'Declare variables
    Public sql As String 'Syntax for SQL
    Public Constr As String 'Connection string
    Public MachineName As String 'Computers name

    ' --- Sesion global (login dratavio_users) ---
    Public SessionTenant As String
    ''' <summary>
    ''' Together with SessionTenant, this picks the dratavio_users row that ReleaseUserSession marks as
    ''' logged out. A blank or whitespace value makes that method do nothing.
    ''' </summary>
    Public SessionUser As String
    Public SessionOwner As String
    Public SessionRole As UserRole
    Enum UserRole As Integer
        admin = 0
        user = 1
    End Enum

    ''' <summary>
    ''' Asks the security database whether the open company's database name has any row in the
    ''' re-migration lock table. The name is the file name of CompanyInUse without folder or
    ''' extension, so "Datos\empresa1.db" is checked as "empresa1". Connection and query errors are
    ''' not caught here and reach the caller.
    ''' </summary>
    Public Function CompaniaEnRemigracion() As Boolean
        Dim dbName As String = System.IO.Path.GetFileNameWithoutExtension(CompanyInUse)

        Using cnLock As New MySqlConnection(GetMariaConStringSecurity())
            cnLock.Open()

            Dim sqlLock As String =
                "SELECT COUNT(*) FROM sp_admin.sp_remigration_locks " &
                "WHERE db_name=@db"

            Using cmdLock As New MySqlCommand(sqlLock, cnLock)
                cmdLock.Parameters.AddWithValue("@db", dbName)
                ' COUNT(*) always returns one row, so ExecuteScalar yields a number. Any count
                ' above zero means the company is locked, including when there are several lock
                ' rows.
                Return Convert.ToInt32(cmdLock.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets CompOn to report whether the company database can be used. It starts False and stays
    ''' False when a lock exists or any error occurs, such as an unreachable server. It becomes True
    ''' only after a test connection opens.
    ''' </summary>
    Public Sub OpenDatabase()
        CompOn = False
        Try
            ' The lock is checked here before calling GetMariaConString. That method checks it
            ' again and would show a message box and throw, so checking first lets a locked
            ' company fail quietly with CompOn False.
            If CompaniaEnRemigracion() Then
                CompOn = False
                Exit Sub
            End If

            Using MariaConnect As New MySqlConnection(GetMariaConString())
                MariaConnect.Open()
                ' The connection is only a reachability test. It is disposed at End Using, so
                ' callers open their own connections later.
                CompOn = True
            End Using
        Catch ex As Exception
            CompOn = False
        End Try

    End Sub

    ''' <summary>
    ''' Connection settings for the shared sp_admin database, which holds the lock table and the
    ''' user lookups. No re-migration check is made, so these calls still work while a company is
    ''' locked.
    ''' </summary>
    Public Function GetMariaConStringSecurity() As String
        ' Pooling keeps up to 50 open connections per connection string for reuse, which makes
        ' this module's open-and-dispose pattern cheap. With ConnectionReset=false, a reused
        ' connection's session state is not reset. AllowUserVariables=true lets SQL text use
        ' @variables that are not command parameters.
        Return String.Join(";",
        "Server=" & My.Settings.ServidorDB,
        "Port=3308",
        "Database=sp_admin",
        "User ID=YOUR_DB_USER",
        "Password=YOUR_DB_PASSWORD",
        "SslMode=Preferred",            ' nunca Required
        "Character Set=utf8mb4",
        "Pooling=true",
        "MaximumPoolSize=50",           ' usa 100 solo si realmente tienes 12 cores
        "ConnectionTimeout=30",
        "DefaultCommandTimeout=60",
        "ConnectionReset=false",
        "AllowUserVariables=true")      ' ← aquí exactamente solo true/false
    End Function

    ''' <summary>
    ''' Builds the connection string for the company in use, naming the database after
    ''' CompanyInUse's file name without extension. Every call queries the lock table first, so each
    ''' caller pays an extra round trip. For a locked company, the caller also sees a warning box
    ''' and an InvalidOperationException.
    ''' </summary>
    Public Function GetMariaConString() As String
        Dim hostServer As String = My.Settings.ServidorDB
        Dim BDName As String = System.IO.Path.GetFileNameWithoutExtension(CompanyInUse)

        If CompaniaEnRemigracion() Then
            DratavioErrorMsg.Show("Esta compañía está en proceso de re-migración. Intente más tarde.",
                 MsgBoxStyle.Exclamation, "Atención")
            ' Throwing keeps callers from opening a company database mid-migration. ReadDatosSys,
            ' ExecuteMariaSQLCmd and CheckSiHayPagos call this outside any Try, so for them the
            ' exception reaches their own callers.
            Throw New InvalidOperationException("Compañía en re-migración.")
        End If

        Dim userID As String = "YOUR_DB_USER"
        Dim passwd As String = "YOUR_DB_PASSWORD"

        ' Same settings as GetMariaConStringSecurity except for the database, so pool and timeout
        ' changes must be repeated in all three builders. Because the strings differ,
        ' MySqlConnector keeps a separate pool for each.
        Dim MariaConstring As String = String.Join(";",
        $"Server={hostServer}",
        "Port=3308",
        $"Database={BDName}",
        $"User ID={userID}",
        $"Password={passwd}",
        "SslMode=Preferred",            ' nunca Required
        "Character Set=utf8mb4",
        "Pooling=true",
        "MaximumPoolSize=50",           ' usa 100 solo si realmente tienes 12 cores
        "ConnectionTimeout=30",
        "DefaultCommandTimeout=60",
        "ConnectionReset=false",
        "AllowUserVariables=true")      ' ← aquí exactamente solo true/false

        Return MariaConstring
    End Function

    ''' <summary>
    ''' Same server and settings but with no Database entry, so the connection is bound to no schema
    ''' and statements must name one. Unlike GetMariaConString, this does not check the re-migration
    ''' lock.
    ''' </summary>
    Public Function GetMariaConStringForNew() As String
        Dim hostServer As String = My.Settings.ServidorDB
        Dim userID As String = "YOUR_DB_USER"
        Dim passwd As String = "YOUR_DB_PASSWORD"

        Dim MariaConstring As String = String.Join(";",
        $"Server={hostServer}",
        "Port=3308",
        $"User ID={userID}",
        $"Password={passwd}",
        "SslMode=Preferred",            ' nunca Required
        "Character Set=utf8mb4",
        "Pooling=true",
        "MaximumPoolSize=50",           ' usa 100 solo si realmente tienes 12 cores
        "ConnectionTimeout=30",
        "DefaultCommandTimeout=60",
        "ConnectionReset=false",
        "AllowUserVariables=true")      ' ← aquí exactamente solo true/false

        Return MariaConstring
    End Function

    ''' <summary>
    ''' Returns the display name for a login. COALESCE(NULLIF(full_name,''), username) falls back to
    ''' the username when full_name is NULL or empty. The method also returns the given username
    ''' when no row matches or any error occurs, so it never throws.
    ''' </summary>
    Public Function GetFullName(username As String) As String
        Try
            Using cn As New MySqlConnection(GetMariaConStringSecurity())
                cn.Open()
                ' The schema is named explicitly because the security connection's default
                ' database is sp_admin.
                Dim q = "SELECT COALESCE(NULLIF(full_name,''), username) FROM dratavio_admin.dratavio_users WHERE username=@u LIMIT 1;"
                Using cmd As New MySqlCommand(q, cn)
                    cmd.Parameters.AddWithValue("@u", username)
                    Dim o = cmd.ExecuteScalar()
                    If o IsNot Nothing AndAlso Not IsDBNull(o) Then Return o.ToString()
                End Using
            End Using
        Catch
        End Try
        Return username
    End Function

    Public Sub WriteErrorLog()
        ' Despite its name, logDir is a full file path: AppDir followed by a name that embeds
        ' today's date as dd-MMM-yyyy. Each day therefore gets its own log file, and later errors
        ' that day are appended to it.
        Dim logDir As String = AppDir & "DratavioErrorLog_" & Date.Today.ToString("dd-MMM-yyyy") & ".txt"
        Dim objWriter As System.IO.StreamWriter
        Try
            If Not System.IO.File.Exists(logDir) Then
                objWriter = System.IO.File.CreateText(logDir)
            Else
                objWriter = System.IO.File.AppendText(logDir)
            End If
        Catch exIo1 As System.IO.IOException
            ' Only IOException is handled: the error text is then dropped silently. Other
            ' exceptions, such as access denial, reach the caller.
            Exit Sub
        End Try
        objWriter.WriteLine("Error en " & CStr(DateTime.Now) & "=============================")
        ' The logged text is whatever the shared valor field holds, so callers must fill valor
        ' before calling.
        objWriter.WriteLine(valor)
        objWriter.Close()
    End Sub

    ''' <summary>
    ''' Loads the first sysdat row's company details into fixed slots of the shared UC array.
    ''' Returns True even when no row exists or a field read fails partway. Returns False only for
    ''' connection or reader errors raised inside the Try.
    ''' </summary>
    Public Function ReadDatosSys() As Boolean
        ' Called outside the Try, so a re-migration lock raises an exception to the caller instead
        ' of returning False.
        Dim Constring As String = GetMariaConString()
        Try
            Using cn As New MySqlConnection(Constring)
                cn.Open()
                Using cmd As New MySqlCommand("SELECT * FROM sysdat LIMIT 1", cn)
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        If rd.Read() Then
                            ' Any error in this block, such as a missing column, stops filling
                            ' early. Slots after the failure keep their old values, and the method
                            ' still returns True.
                            Try
                                UC(0) = rd("sNomPat").ToString
                                UC(1) = rd("sDir1p").ToString
                                UC(2) = rd("sDir2p").ToString
                                UC(3) = rd("sCiudp").ToString
                                UC(4) = rd("sPaisp").ToString
                                UC(5) = rd("sZipp").ToString
                                UC(6) = rd("sNPat").ToString
                                ' Slots 7 and 8 are blanked here and filled by ReadFechaLastPagos,
                                ' so that method must run after this one or its values are lost.
                                UC(7) = "" ' UC(7) = "7.00"-> éste es el iva
                                UC(8) = "" ' fecha del iva,ej "20171115"
                                ' When an optional column is NULL, its UC slot is left untouched.
                                ' A value loaded earlier for another company can therefore remain
                                ' in that slot.
                                If Not (IsDBNull(rd("sDir1f"))) Then
                                    UC(9) = rd("sDir1f").ToString
                                End If
                                If Not IsDBNull(rd("sDir2f")) Then
                                    UC(10) = rd("sDir2f").ToString
                                End If
                                If Not IsDBNull(rd("sCiudf")) Then
                                    UC(11) = rd("sCiudf").ToString
                                End If
                                If Not IsDBNull(rd("sPaisf")) Then
                                    UC(12) = rd("sPaisf").ToString
                                End If
                                If Not IsDBNull(rd("sZipf")) Then
                                    UC(13) = rd("sZipf").ToString
                                End If
                                If Not IsDBNull(rd("sEmail")) Then
                                    UC(14) = rd("sEmail").ToString
                                End If
                                If Not IsDBNull(rd("sTelVoz")) Then
                                    UC(15) = rd("sTelVoz").ToString
                                End If
                                If Not IsDBNull(rd("sTelFax")) Then
                                    UC(16) = rd("sTelFax").ToString
                                End If
                                UC(17) = "" ' email para enviar contrato
                                If Not IsDBNull(rd("sTipoEnt")) Then
                                    UC(18) = rd("sTipoEnt").ToString
                                End If
                                If Not IsDBNull(rd("sExtVox")) Then
                                    UC(19) = rd("sExtVox").ToString
                                End If
                                If Not IsDBNull(rd("sPerCont")) Then
                                    UC(20) = rd("sPerCont").ToString
                                End If
                                If Not IsDBNull(rd("sPerPos")) Then
                                    UC(21) = rd("sPerPos").ToString
                                End If
                                If Not IsDBNull(rd("sCsna")) Then
                                    UC(22) = rd("sCsna").ToString
                                End If
                                ' Trims every loaded slot. The Nothing check keeps never-set slots
                                ' as Nothing, since Trim would turn them into empty strings.
                                For i As Integer = 0 To UBound(UC)
                                    If UC(i) IsNot Nothing Then UC(i) = Trim(UC(i))
                                Next
                            Catch ex As Exception

                            End Try
                        End If
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the shared contractor lists from contratados in cContSort order. Every codigo goes
    ''' into one of the two status lists, each with its own counter. Non-empty department, project
    ''' and category values are collected and then deduplicated, and social security numbers are
    ''' stored joined to the code.
    ''' </summary>
    Public Sub ReadContratado()
        Try
            ConActiveList.Clear()
            ConInactiveList.Clear()
            DepList.Clear()
            ProyList.Clear()
            CatList.Clear()
            SSContList.Clear()
            WorkList.Clear()
            TotEmpActive = 0
            TotEmpInactive = 0

            Dim ConnStr As String = GetMariaConString()

            Using conn As New MySqlConnection(ConnStr)
                conn.Open()

                Dim query As String = "SELECT * FROM contratados ORDER BY cContSort"
                Using cmd As New MySqlCommand(query, conn)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        While dr.Read()

                            ' ---- Campos ----

                            Dim isActive As Boolean = False
                            ' A NULL cActivo counts as False. Convert.ToBoolean treats a numeric
                            ' column value of zero as False and any other number as True.
                            If Not dr.IsDBNull(dr.GetOrdinal("cActivo")) Then _
                               isActive = Convert.ToBoolean(dr("cActivo"))

                            ' === Código dinámico ===
                            Dim codigo As String = ""
                            If Not dr.IsDBNull(dr.GetOrdinal("codigo")) Then _
                               codigo = dr("codigo").ToString()

                            Dim dep As String = ""
                            If Not dr.IsDBNull(dr.GetOrdinal("cDepartamento")) Then _
                               dep = dr("cDepartamento").ToString()

                            Dim proy As String = ""
                            If Not dr.IsDBNull(dr.GetOrdinal("cProyecto")) Then _
                               proy = dr("cProyecto").ToString()

                            Dim cat As String = ""
                            If Not dr.IsDBNull(dr.GetOrdinal("cCategoria")) Then _
                               cat = dr("cCategoria").ToString()

                            Dim segSoc As String = ""
                            If Not dr.IsDBNull(dr.GetOrdinal("cSegSoc")) Then _
                               segSoc = dr("cSegSoc").ToString()

                            ' ---- Listas ----

                            If isActive Then
                                TotEmpInactive += 1
                                ConInactiveList.Add(codigo)
                            Else
                                TotEmpActive += 1
                                ConActiveList.Add(codigo)
                            End If

                            ' Listas extra
                            If dep <> "" Then DepList.Add(dep)
                            If proy <> "" Then ProyList.Add(proy)
                            If cat <> "" Then CatList.Add(cat)
                            ' The social security number is joined to the code with no separator,
                            ' so "123456789" and "C01" become "123456789C01". This list is not
                            ' deduplicated.
                            If segSoc <> "" Then SSContList.Add(segSoc & codigo)

                        End While
                    End Using
                End Using
            End Using

        Catch ex As Exception
            ' On an error, the message is shown and the lists keep whatever was filled so far. The
            ' deduplication below is skipped.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' --- resto igual ---
        WorkList.Clear()
        ' WorkList is scratch space. Each pass keeps the first occurrence of each value in its
        ' original order, then copies the result back: Ventas, Taller, Ventas becomes Ventas,
        ' Taller. Contains is a linear search, so each pass takes time that grows with the square
        ' of the list size.
        For Each item In DepList
            If WorkList.Contains(item) = False Then WorkList.Add(item)
        Next
        ' The copy-back is skipped only when the source list was empty, in which case there is
        ' nothing to replace.
        If WorkList.Count - 1 > -1 Then
            DepList.Clear()
            For i = 0 To WorkList.Count - 1
                DepList.Add(WorkList(i))
            Next
        End If
        WorkList.Clear()
        For Each item In ProyList
            If WorkList.Contains(item) = False Then WorkList.Add(item)
        Next
        If WorkList.Count - 1 > -1 Then
            ProyList.Clear()
            For i = 0 To WorkList.Count - 1
                ProyList.Add(WorkList(i))
            Next
        End If
        WorkList.Clear()
        For Each item In CatList
            If WorkList.Contains(item) = False Then WorkList.Add(item)
        Next
        If WorkList.Count - 1 > -1 Then
            CatList.Clear()
            For i = 0 To WorkList.Count - 1
                CatList.Add(WorkList(i))
            Next
        End If
        ' Leaves the shared WorkList buffer empty after use.
        WorkList.Clear()
    End Sub

    ''' <summary>
    ''' Runs one statement on the company database exactly as given, with no parameters, so callers
    ''' must build the SQL text and escape any values. Only MySqlException is caught: it is shown
    ''' and answer becomes 137, and answer is not reset on success. A lock exception from
    ''' GetMariaConString and other errors propagate.
    ''' </summary>
    Public Sub ExecuteMariaSQLCmd(sql As String)

        Dim Constring As String = GetMariaConString()
        Try
            Using cn As New MySqlConnection(Constring)
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Error SQL", MessageBoxButtons.OK, MessageBoxIcon.Error)
            answer = 137
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when pagos holds at least one row. HayNom is cleared on every call. With no
    ''' Try, connection errors and the re-migration exception propagate.
    ''' </summary>
    Public Function CheckSiHayPagos(an As Boolean) As Boolean

        HayNom = False
        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()
            Dim sql As String = "SELECT COUNT(*) FROM pagos;"
            Using cmd As New MySqlCommand(sql, cn)
                Dim result = cmd.ExecuteScalar()
                If result Is Nothing OrElse IsDBNull(result) Then Return False
                Return Convert.ToInt32(result) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Uses the latest pFechaSer in pagos to set the working date and the UC(7)/UC(8) pair. With no
    ''' payments, it falls back to today's date and sets cy1 to 0; otherwise cy1 is 1. Errors are
    ''' shown in a message box.
    ''' </summary>
    Public Sub ReadFechaLastPagos()
        Try
            Using cn As New MySqlConnection(GetMariaConString())
                cn.Open()
                Dim sql As String = "SELECT MAX(pFechaSer) AS UltFecha FROM pagos;"
                Using cmd As New MySqlCommand(sql, cn)
                    Dim result = cmd.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then
                        Dim ultFecha As String = result.ToString().Trim()
                        ' Expects pFechaSer as a yyyyMMdd string. FechaEnUso becomes its first
                        ' eight characters, and valor5 becomes MM/dd/yyyy. A value shorter than
                        ' eight characters makes Substring throw, which lands in the Catch.
                        FechaEnUso = ultFecha.Substring(0, 4) & ultFecha.Substring(4, 4)
                        valor5 = ultFecha.Substring(4, 2) & "/" & ultFecha.Substring(6, 2) & "/" & ultFecha.Substring(0, 4)
                        cy1 = 1
                    Else
                        FechaEnUso = Format(Now, "yyyyMMdd")
                        valor5 = Format(Now, "MMddyyyy")
                        cy1 = 0
                    End If

                    ' The year comes from the first four characters of FechaEnUso. A year up to
                    ' 2018 selects 7.00 and 1500; any later year selects 10.00 and 500. With no
                    ' payments, the current year decides.
                    If CInt(FechaEnUso.Substring(0, 4)) <= 2018 Then
                        UC(7) = "7.00"
                        UC(8) = "1500"
                    Else
                        UC(7) = "10.00"
                        UC(8) = "500"
                    End If
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error leyendo última fecha de pagos:" & vbCrLf & ex.Message,
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses a plain CREATE TABLE. If inthipotecarios already exists, the resulting MySqlException
    ''' is shown by ExecuteMariaSQLCmd and recorded in answer; the step is not skipped.
    ''' </summary>
    Public Sub CreateIntHipotecarioTable()
        sql = "CREATE TABLE inthipotecarios (hID int NOT NULL, codigo NVARCHAR(40), hAno NUMERIC(9), hIntPagDeu NUMERIC(12), hHonOrigPre NUMERIC(12), hDescPres NUMERIC(12), hRemInt NUMERIC(12), hConProp NUMERIC(12), hBalPrin NUMERIC(12), hNumCtaPres NVARCHAR(16), hTermPres NUMERIC(9), hPagFin1 NVARCHAR(1), hPagFin2 NVARCHAR(1), hOrigDupEnm NVARCHAR(1), hSegSocCo NVARCHAR(9), hNombreCo NVARCHAR(30), hNumControl NCHAR(9), hNumControlOrig NCHAR(9), hRazonCambio NVARCHAR(36))"
        ExecuteMariaSQLCmd(sql)
    End Sub

    ''' <summary>
    ''' Brings a company database up to the current schema. Each step checks first and is skipped
    ''' when already applied, so a rerun on an upgraded database changes nothing. Returns False at
    ''' the first failing step; since each DDL statement commits at once, steps already done stay in
    ''' place.
    ''' </summary>
    Public Function AlterTableOneTime() As Boolean
        Try

            Using cn As New MySqlConnection(GetMariaConString())
                cn.Open()

                Dim sql As String

                ' ==============================================================
                ' Obtener las tablas existentes
                ' ==============================================================

                Dim existingTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

                ' Table names are compared case-insensitively, so the OtraInfo check matches
                ' however the server reports the name's case.
                sql = "SHOW TABLES;"
                Using cmd2 As New MySqlCommand(sql, cn)
                    Using rd2 As MySqlDataReader = cmd2.ExecuteReader()
                        While rd2.Read()
                            existingTables.Add(rd2(0).ToString())
                        End While
                    End Using
                End Using

                ' ==============================================================
                ' Crear tabla OtraInfo si no existe
                ' ==============================================================

                Dim otraInfoExists As Boolean = existingTables.Contains("OtraInfo")

                If Not otraInfoExists Then
                    sql = "CREATE TABLE OtraInfo (oNombreComp VARCHAR(50), oFechaTrasla VARCHAR(8));"
                    Using cmdCreate As New MySqlCommand(sql, cn)
                        cmdCreate.ExecuteNonQuery()
                    End Using
                End If

                ' ==============================================================
                ' Obtener columnas existentes en contratados
                ' ==============================================================

                Dim existingColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

                ' Columns are read once, before any ALTER below, so the set reflects the table as
                ' it was on entry. That is enough because each column check is independent.
                sql = "SHOW COLUMNS FROM contratados;"
                Using cmd As New MySqlCommand(sql, cn)
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            existingColumns.Add(rd("Field").ToString())
                        End While
                    End Using
                End Using

                ' ==============================================================
                ' Crear índice único si no existe
                ' ==============================================================

                Dim uniqueExists As Boolean = False

                sql = "SHOW INDEX FROM contratados;"
                Using cmd As New MySqlCommand(sql, cn)
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            If rd("Key_name").ToString().Equals("ux_contratados_codigo",
                                                        StringComparison.OrdinalIgnoreCase) Then
                                uniqueExists = True
                                Exit While
                            End If
                        End While
                    End Using
                End Using

                If Not uniqueExists Then
                    ' This fails when two rows share the same non-null codigo. The method then
                    ' returns False, and the column additions below are not made.
                    sql = "ALTER TABLE contratados ADD UNIQUE INDEX ux_contratados_codigo (codigo);"
                    Using cmdAlter As New MySqlCommand(sql, cn)
                        cmdAlter.ExecuteNonQuery()
                    End Using
                End If

                ' ==============================================================
                ' Agregar columnas faltantes
                ' ==============================================================

                ' last_modified
                If Not existingColumns.Contains("last_modified") Then
                    ' ON UPDATE CURRENT_TIMESTAMP makes the server refresh last_modified whenever
                    ' the row changes. The default gives existing rows a value, so the NOT NULL
                    ' column can be added to a populated table.
                    sql = "ALTER TABLE contratados ADD COLUMN last_modified TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP;"
                    Using cmdAlter As New MySqlCommand(sql, cn)
                        cmdAlter.ExecuteNonQuery()
                    End Using
                End If

                ' locked_by
                If Not existingColumns.Contains("locked_by") Then
                    ' locked_by and locked_at are nullable, so existing rows start with both
                    ' columns NULL.
                    sql = "ALTER TABLE contratados ADD COLUMN locked_by VARCHAR(100) NULL;"
                    Using cmdAlter As New MySqlCommand(sql, cn)
                        cmdAlter.ExecuteNonQuery()
                    End Using
                End If

                ' locked_at
                If Not existingColumns.Contains("locked_at") Then
                    sql = "ALTER TABLE contratados ADD COLUMN locked_at DATETIME NULL;"
                    Using cmdAlter As New MySqlCommand(sql, cn)
                        cmdAlter.ExecuteNonQuery()
                    End Using
                End If


                ' ==============================================================
                ' Verificar si last_modified  existe en la tabla pagos
                ' ==============================================================
                Dim pagosColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

                ' This pagos column list is used only for the last_modified check.
                sql = "SHOW COLUMNS FROM pagos;"
                Using cmd3 As New MySqlCommand(sql, cn)
                    Using rd3 As MySqlDataReader = cmd3.ExecuteReader()
                        While rd3.Read()
                            pagosColumns.Add(rd3("Field").ToString())
                        End While
                    End Using
                End Using


                If Not pagosColumns.Contains("last_modified") Then
                    sql = "ALTER TABLE pagos ADD COLUMN last_modified TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP;"
                    Using cmdAlterPagos As New MySqlCommand(sql, cn)
                        cmdAlterPagos.ExecuteNonQuery()
                    End Using
                End If

                ' ==============================================================
                ' Convertir PRIMARY KEY en pID de pagos a AUTO_INCREMENT si no está
                ' ==============================================================
                Dim isAutoIncrement As Boolean = False

                ' The columns are read again rather than reusing pagosColumns, because that set
                ' holds only names and the AUTO_INCREMENT flag is in the Extra column. If there is
                ' no pID column, isAutoIncrement stays False, the MODIFY below fails and the
                ' method returns False.
                sql = "SHOW COLUMNS FROM pagos;"
                Using cmdColPagos As New MySqlCommand(sql, cn)
                    Using rdColPagos As MySqlDataReader = cmdColPagos.ExecuteReader()
                        While rdColPagos.Read()
                            If rdColPagos("Field").ToString().Equals("pID", StringComparison.OrdinalIgnoreCase) Then
                                If rdColPagos("Extra").ToString().ToLower().Contains("auto_increment") Then
                                    isAutoIncrement = True
                                End If
                                Exit While
                            End If
                        End While
                    End Using
                End Using

                ' The old key is dropped first because ADD PRIMARY KEY fails while one exists. A
                ' failed drop, such as when there is no key, is ignored. If the MODIFY then fails,
                ' for example on duplicate pID values, the method returns False with the old key
                ' already dropped.
                If Not isAutoIncrement Then
                    ' Primero intentamos dropear la PK actual (si existe)
                    Try
                        sql = "ALTER TABLE pagos DROP PRIMARY KEY;"
                        Using cmdDropPK As New MySqlCommand(sql, cn)
                            cmdDropPK.ExecuteNonQuery()
                        End Using
                    Catch ex2 As Exception
                        ' Si no había PK, ignoramos el error
                    End Try

                    ' Ahora agregamos la columna como AUTO_INCREMENT y PK
                    sql = "ALTER TABLE pagos MODIFY pID INT NOT NULL AUTO_INCREMENT, ADD PRIMARY KEY (pID);"
                    Using cmdAlterPK As New MySqlCommand(sql, cn)
                        cmdAlterPK.ExecuteNonQuery()
                    End Using
                End If

            End Using
            Return True
        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Clears is_logged for the session user. With no session user it does nothing. All errors are
    ''' swallowed, so callers get no signal whether the flag was cleared.
    ''' </summary>
    Public Sub ReleaseUserSession()
        Try
            If String.IsNullOrWhiteSpace(SessionUser) Then Exit Sub

            Using cn As New MySqlConnection(GetMariaConStringSecurity())
                cn.Open()
                ' Both tenant_key and username must match, so the same username under another
                ' tenant is left as it is.
                Dim q = "UPDATE dratavio_users SET is_logged=0 WHERE tenant_key=@t AND username=@u;"
                Using cmd As New MySqlCommand(q, cn)
                    cmd.Parameters.AddWithValue("@t", SessionTenant)
                    cmd.Parameters.AddWithValue("@u", SessionUser)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch
            ' silencioso
        End Try
    End Sub

    ''' <summary>
    ''' Sends the problem report; all the work happens in WithAWS.
    ''' </summary>
    Public Sub EnviarEscenario()
        WithAWS() 'uses AWS SES of amazon
    End Sub

    ''' <summary>
    ''' Emails a problem report to the support mailbox built from shared fields: valor is the name
    ''' shown, valor1 the description, and f the reporter's email, used for reply-to. answer is 90
    ''' while sending and on failure, and 0 after success. Success shows ErrMsgDialog with MsgId
    ''' "EscEnviado"; failure shows an error box.
    ''' </summary>
    Public Sub WithAWS()

        answer = 90 'enviar correo

        Try

            Using mail As New Net.Mail.MailMessage()

                mail.From = New Net.Mail.MailAddress("soporte@serviciosprestados.example", "Servicios Prestados 2027")   ' Remitente: la cuenta verificada
                mail.To.Add("soporte@serviciosprestados.example")                     ' Destino: tu bandeja
                ' MailAddress throws for an empty or malformed address, and Trim throws when f is
                ' Nothing. In those cases nothing is sent and the failure message appears.
                mail.ReplyToList.Add(New Net.Mail.MailAddress(f.Trim))           ' Para poder responder al usuario
                ' ---- ASUNTO DINÁMICO ----
                mail.Subject = "Servicios Prestados 2027 - Reporte de Problema - " & LoginScreen.UsuarioActual
                ' ---- HTML PARA EMAIL ----
                mail.IsBodyHtml = True

                ' Sanitizar TODO para evitar HTML/JS injection en email
                Dim descripcionSafe = Net.WebUtility.HtmlEncode(valor)
                ' Text is encoded before the line-break replacement, so the inserted br tags stay
                ' markup while user text cannot add tags. CRLF is replaced before bare LF, so a
                ' Windows line break gives one br: "a" CRLF "b" becomes "a<br>b".
                Dim emailBodySafe = Net.WebUtility.HtmlEncode(valor1).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>")
                Dim correoSafe = Net.WebUtility.HtmlEncode(f)
                Dim usuarioSafe = Net.WebUtility.HtmlEncode(LoginScreen.UsuarioActual)
                Dim tenantSafe = Net.WebUtility.HtmlEncode(LoginScreen.TenantActual)
                ' The company name is included only when CompOn says a company database opened;
                ' otherwise a fixed placeholder is sent.
                Dim companySafe = Net.WebUtility.HtmlEncode(If(CompOn, UCom, "Ninguna abierta"))
                ' Built from the local clock rather than user input, so it is inserted without
                ' encoding. hh with tt gives a 12-hour time.
                Dim fechaSafe = Date.Now.ToString("yyyy-MM-dd hh:mm:ss tt")

                mail.Body =
"<html>" &
"<body style='font-family:Segoe UI,Arial;font-size:14px;color:#222;'>" &
"<div style='padding:15px;border:1px solid #dcdcdc;border-radius:8px;max-width:700px;'>" &
"<h2 style='color:#1f4e79;'>Reporte de Problema - Servicios Prestados</h2>" &
"<p><b>Producto:</b> Servicios Prestados</p>" &
"<p><b>Fecha:</b> " & fechaSafe & "</p>" &
"<p><b>Nombre:</b> " & descripcionSafe & "</p>" &
"<p><b>Email:</b> " & correoSafe & "</p>" &
"<p><b>Usuario:</b> " & usuarioSafe & "</p>" &
"<p><b>Tenant:</b> " & tenantSafe & "</p>" &
"<p><b>Compañía:</b> " & companySafe & "</p>" &
"<hr>" &
"<p><b>Descripción del problema:</b></p>" &
"<p>" & emailBodySafe & "</p>" &
"<hr>" &
"<div style='font-size:12px;color:gray;'>Equipo de Soporte</div>" &
"</div>" &
"</body>" &
"</html>"
                ' ---- AUTENTICACIÓN (STARTTLS + USUARIO FIJO) ----
                Dim credencial As New Net.NetworkCredential("YOUR_SMTP_USERNAME", "YOUR_SMTP_PASSWORD")
                ' Port 587 with EnableSsl True makes SmtpClient upgrade the plain connection with
                ' STARTTLS. UseDefaultCredentials is set before Credentials because setting it
                ' replaces the credential object; the reverse order would discard the fixed login.
                Using smtp As New Net.Mail.SmtpClient(My.Settings.ServidorSmtp, 587)
                    smtp.UseDefaultCredentials = False
                    smtp.EnableSsl = True                     ' STARTTLS
                    smtp.Credentials = credencial
                    smtp.Send(mail)
                End Using
            End Using
            answer = 0
            MsgId = "EscEnviado"
            ErrMsgDialog.ShowDialog()
        Catch ex As Exception
            ' answer goes back to 90, so callers see the report as not sent.
            answer = 90
            DratavioErrorMsg.Show("No se pudo enviar el reporte: " & ex.Message,
                 MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End Try

    End Sub

End Module
