Imports MySql.Data.MySqlClient

''' <summary>
''' Shared data access. ConectaLe opens CoN; callers then point MyCommand at it, fill MyData
''' through MyAdapter and close it with CN_Close. CoNsus and MyCommandsUS do the same for the
''' database of a branch (sucursal).
''' </summary>
Module Module1
    Friend CoN As New MySqlConnection
    Friend MyCommand As New MySqlCommand
    Friend MyAdapter As New MySqlDataAdapter(MyCommand)
    Friend MyData As New DataTable
    Friend CoNsus As New MySqlConnection
    Friend MyCommandsUS As New MySqlCommand

    Friend Function CadenaConexion(ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String) As String
        Dim b As New MySqlConnectionStringBuilder
        b.Server = servidor
        b.UserID = usuario
        b.Password = clave
        b.Database = baseDatos
        b.ConnectionTimeout = 240
        b.SslMode = MySqlSslMode.None
        Return b.ToString
    End Function

    ''' <summary>
    ''' Opens the connection on the given server, user, password and database. A failure returns
    ''' False and leaves the connection closed, as the program's other connection code does.
    ''' </summary>
    Private Function Abrir(ByVal cn As MySqlConnection, ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String) As Boolean
        Try
            If cn.State <> ConnectionState.Closed Then cn.Close()
            cn.ConnectionString = CadenaConexion(servidor, usuario, clave, baseDatos)
            cn.Open()
            Return True
        Catch ex As Exception
            cn.Close()
            Return False
        End Try
    End Function

    Friend Function ConectaLe(ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String) As Boolean
        Return Abrir(CoN, servidor, usuario, clave, baseDatos)
    End Function

    Friend Function ConectaLe3(ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String) As Boolean
        Return Abrir(CoNsus, servidor, usuario, clave, baseDatos)
    End Function

    Friend Sub CN_Close(ByVal cn As MySqlConnection)
        If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then cn.Close()
    End Sub

    ''' <summary>
    ''' Runs a statement that returns no rows on a connection of its own, so an open CoN and the
    ''' rows already read into MyData stay as they are. The mode is the one its callers pass (0 or
    ''' 1); both run the statement the same way. Returns True when it ran.
    ''' </summary>
    Friend Function CrearVarios(ByVal sql As String, Optional ByVal modo As Integer = 0) As Boolean
        Return Ejecutar(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal, sql)
    End Function

    ''' <summary>
    ''' As CrearVarios, on the database given; the statement's values follow as parameter pairs
    ''' (name, value, name, value...).
    ''' </summary>
    Friend Function CrearVariosSuc(ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String, ByVal sql As String, ByVal modo As Integer, ByVal ParamArray pares() As Object) As Boolean
        Return Ejecutar(servidor, usuario, clave, baseDatos, sql, pares)
    End Function

    Private Function Ejecutar(ByVal servidor As String, ByVal usuario As String, ByVal clave As String, ByVal baseDatos As String, ByVal sql As String, ByVal ParamArray pares() As Object) As Boolean
        Try
            Using cn As New MySqlConnection(CadenaConexion(servidor, usuario, clave, baseDatos))
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    For i As Integer = 0 To pares.Length - 2 Step 2
                        cmd.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Called once after a failed connection, before the caller retries: tries the server with
    ''' the settings and tells the user why it did not answer, so the cause can be fixed first.
    ''' </summary>
    Friend Sub TestConecctions()
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
            End Using
        Catch ex As Exception
            MsgBox("¡No hay conexión con el servidor " & Ser_localHost & "!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Probando conexión")
        End Try
    End Sub

    ''' <summary>
    ''' Dumps the database into the backup folder (the settings' one when the path is empty) as
    ''' RIF-yyyyMMdd-HHmm-Htl7.sql, with the dump tool in the MySQL folder of the settings when it
    ''' is there, else the one on the path.
    ''' </summary>
    Friend Sub MakeAccionBackup(ByVal ruta As String, ByVal baseDatos As String, ByVal rif As String)
        If ruta = "" Then ruta = RutaBackup.ToString
        ' The dump tool gets the path as the system writes it.
        ruta = ruta.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Try
            If Not IO.Directory.Exists(ruta) Then IO.Directory.CreateDirectory(ruta)
            Dim archivo As String = IO.Path.Combine(ruta, rif & "-" & Format(Now, "yyyyMMdd-HHmm") & "-" & dataBback)
            Dim herramienta As String = RutaMysqlS.ToString & "mysqldump.exe"
            If Not IO.File.Exists(herramienta) Then herramienta = "mysqldump"
            Dim p As New ProcessStartInfo(herramienta, "-h " & Ser_localHost & " -u " & UserDordaBexRoot & " --routines --result-file=""" & archivo & """ " & baseDatos)
            p.UseShellExecute = False
            p.CreateNoWindow = True
            p.EnvironmentVariables("MYSQL_PWD") = PassDordaBexRoot
            p.RedirectStandardError = True
            Using proc As Process = Process.Start(p)
                Dim errores As String = proc.StandardError.ReadToEnd()
                proc.WaitForExit()
                If proc.ExitCode <> 0 Then MsgBox("¡No se pudo realizar la copia de seguridad!" & vbCrLf & errores, MsgBoxStyle.Exclamation, "Copia de seguridad")
            End Using
        Catch ex As Exception
            MsgBox("¡No se pudo realizar la copia de seguridad!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Copia de seguridad")
        End Try
    End Sub
End Module
