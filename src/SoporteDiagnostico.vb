Imports MySqlConnector

''' <summary>
''' Copia de diagnóstico para el usuario de soporte. SetUpOpeningForms la pide (en otro hilo, sin
''' interfaz) cuando ese usuario abre una compañía de otro cliente: la compañía pedida está en
''' Variables.CompanyInUse.
''' </summary>
Module SoporteDiagnostico

    ''' <summary>
    ''' Copia todas las tablas de la compañía en uso a una base nueva aimdiag_&lt;16 hex&gt;_&lt;id de la
    ''' compañía&gt;_&lt;segundos UTC&gt;, la registra en sp_admin.sp_support_diagnostics y devuelve su
    ''' nombre. Un error se lanza al que llama (y la copia a medias se borra).
    ''' </summary>
    Public Function ProcesarPruebasQbSupportEnLinea(ByVal tenant As String, ByVal user As String) As String
        Dim sourceDb As String = If(Variables.CompanyInUse, "").Trim()
        If sourceDb = "" Then Throw New Exception("No se indicó la compañía a copiar.")

        Dim rnd(7) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(rnd)
        End Using
        Dim hex As String = BitConverter.ToString(rnd).Replace("-", "").ToLowerInvariant()

        Using conn As New MySqlConnection(Database.GetMariaConStringForNew())
            conn.Open()

            Dim companyId As Long
            Using cmd As New MySqlCommand("SELECT id FROM sp_admin.sp_companies WHERE db_name=@db AND active=1 LIMIT 1;", conn)
                cmd.Parameters.AddWithValue("@db", sourceDb)
                Dim o As Object = cmd.ExecuteScalar()
                If o Is Nothing OrElse IsDBNull(o) Then Throw New Exception("La compañía no está registrada o está inactiva.")
                companyId = Convert.ToInt64(o)
            End Using

            Dim segundos As Long = CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds)
            Dim diagDb As String = "aimdiag_" & hex & "_" & companyId & "_" & segundos
            Dim sourceId As String = sourceDb.Replace("`", "``")

            Try
                Using cmd As New MySqlCommand($"CREATE DATABASE `{diagDb}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;", conn)
                    cmd.ExecuteNonQuery()
                End Using

                ' Igual que CrearEditarComp.CloneCompanyDatabase: estructura con LIKE y filas con SELECT *
                Dim tables As New List(Of String)
                Using cmd As New MySqlCommand("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA=@src AND TABLE_TYPE='BASE TABLE';", conn)
                    cmd.Parameters.AddWithValue("@src", sourceDb)
                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        While dr.Read()
                            tables.Add(dr("TABLE_NAME").ToString())
                        End While
                    End Using
                End Using

                For Each tbl In tables
                    Dim tblId As String = tbl.Replace("`", "``")
                    Using cmd As New MySqlCommand($"CREATE TABLE `{diagDb}`.`{tblId}` LIKE `{sourceId}`.`{tblId}`;", conn)
                        cmd.ExecuteNonQuery()
                    End Using
                    Using cmd As New MySqlCommand($"INSERT INTO `{diagDb}`.`{tblId}` SELECT * FROM `{sourceId}`.`{tblId}`;", conn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                Using cmd As New MySqlCommand("INSERT INTO sp_admin.sp_support_diagnostics (diagnostic_db, source_db, support_user) VALUES (@d, @s, @u);", conn)
                    cmd.Parameters.AddWithValue("@d", diagDb)
                    cmd.Parameters.AddWithValue("@s", sourceDb)
                    cmd.Parameters.AddWithValue("@u", user)
                    cmd.ExecuteNonQuery()
                End Using
            Catch
                Try
                    Using cmd As New MySqlCommand($"DROP DATABASE IF EXISTS `{diagDb}`;", conn)
                        cmd.ExecuteNonQuery()
                    End Using
                Catch
                End Try
                Throw
            End Try

            Return diagDb
        End Using
    End Function

End Module
