Imports MySql.Data.MySqlClient

''' <summary>
''' A database of the tests' own, made from the shipped schema on the MariaDB that .ci/run starts,
''' with the program's connection globals pointed at it. Dropped when the tests end.
''' </summary>
Public Class BaseDePruebas
    Implements IDisposable

    Public ReadOnly Nombre As String = "hotel_pruebas_" & Process.GetCurrentProcess().Id

    Public Sub New()
        ' The dates as the program's start leaves them (dd/MM/yyyy).
        Hotel.My.MyApplication.FechasDeDosDigitos()
        Ser_localHost = If(Environment.GetEnvironmentVariable("HOTEL_TEST_SERVER"), "localhost")
        UserDordaBexRoot = If(Environment.GetEnvironmentVariable("HOTEL_TEST_USER"), "hotel_pruebas")
        PassDordaBexRoot = If(Environment.GetEnvironmentVariable("HOTEL_TEST_PASS"), "pruebas")
        Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ""))
            cn.Open()
            Call New MySqlCommand("CREATE DATABASE `" & Nombre & "`", cn).ExecuteNonQuery()
            cn.ChangeDatabase(Nombre)
            Dim esquema As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(BaseDePruebas).Assembly.Location), "Database", "schema.sql")
            Call New MySqlScript(cn, IO.File.ReadAllText(esquema)).Execute()
        End Using
        DBGlobal = Nombre
        ' The workstation folder beside the program, as the start sets it.
        RutaLocal.Length = 0 : RutaLocal.Append(IO.Path.Combine(IO.Path.GetTempPath(), Nombre) & "\")
        IO.Directory.CreateDirectory(RutaLocal.ToString)
    End Sub

    ''' <summary>
    ''' Runs one statement on the test database and returns the first column of its first row.
    ''' </summary>
    Public Function Valor(ByVal sql As String) As Object
        Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, Nombre))
            cn.Open()
            Return New MySqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A user of the tests, with the role every permission accepts (25) and the password x,
    ''' unless it is there already.
    ''' </summary>
    Public Sub Usuario(ByVal usuario As String)
        Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, Nombre))
            cn.Open()
            Dim c As New MySqlCommand("INSERT INTO usuarios(`user`,logsg,permisos,lclave) SELECT @u,'25','',SHA2('x',256) FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM usuarios WHERE `user`=@u)", cn)
            c.Parameters.AddWithValue("@u", usuario)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, ""))
            cn.Open()
            Call New MySqlCommand("DROP DATABASE IF EXISTS `" & Nombre & "`", cn).ExecuteNonQuery()
        End Using
    End Sub
End Class

<CollectionDefinition("BaseDeDatos")>
Public Class ColeccionBaseDeDatos
    Implements ICollectionFixture(Of BaseDePruebas)
End Class

''' <summary>This workstation as the tests set it up: its settings, its fiscal journal, a free port.</summary>
Public Module Equipo
    ''' <summary>
    ''' The workstation settings as Setup writes them (one value a line after a one-character
    ''' prefix): invoicing allowed here, on the printer given (none: by hand) with the invoice
    ''' type given; then read as the program starts, and the fiscal printer taken when it is one.
    ''' </summary>
    Public Sub EquipoFacturaCon(ByVal impresora As String, Optional ByVal tipo As String = "")
        Dim v(99) As String
        For i As Integer = 0 To 99 : v(i) = "Ü" : Next
        v(1) = "Ü1" : v(16) = "Ü" & impresora : v(17) = "Ü" & tipo
        IO.File.WriteAllLines(RutaMain.ToString & EmpFolder & "Data\" & YoSoy & "_con.ini", v)
        CONF_LOCAL_open()
    End Sub

    ''' <summary>
    ''' The journal the fiscal printer stand-ins write (HOTEL_FISCAL_JOURNAL), put in the folder
    ''' given: its path, for the test to read what was printed.
    ''' </summary>
    Public Function DiarioFiscal(ByVal carpeta As String) As String
        Dim archivo As String = carpeta & "fiscal-journal.txt"
        Environment.SetEnvironmentVariable("HOTEL_FISCAL_JOURNAL", archivo)
        Return archivo
    End Function

    ''' <summary>A port of this machine's loopback that nothing listens on now.</summary>
    Public Function PuertoLibre() As Integer
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        Return puerto
    End Function
End Module
