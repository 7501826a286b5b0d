Imports MySql.Data.MySqlClient

''' <summary>
''' The start: server data file, database version and settings, the shared data access, and the
''' operator's shift that sales need.
''' </summary>
<Collection("BaseDeDatos")>
Public Class InicioTests
    ''' <summary>
    ''' Fixture for the "BaseDeDatos" collection, handed to the constructor; the tests seed rows and
    ''' read back single values through it.
    ''' </summary>
    Private ReadOnly bd As BaseDePruebas

    Public Sub New(ByVal bd As BaseDePruebas)
        Me.bd = bd
    End Sub

    <Fact>
    Public Sub LosDatosDelServidorQueEscribeConfRutSonLosQueLeeElInicio()
        ' A fresh folder for each run. It ends in a backslash because the file name is
        ' concatenated straight onto it, as in carpeta & Tnfileinfo.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "hotel" & Guid.NewGuid.ToString("N")) & "\"
        ' Snapshot of the shared globals that LeerInicio overwrites. The Finally block puts them
        ' back so later tests in the collection still reach the real test server.
        Dim antes() As String = {Ser_localHost, DBGlobal, UserDordaBexRoot, PassDordaBexRoot, RutaLocal.ToString}
        Try
            Dim d As Dictionary(Of String, String) = ConfRut.DatosPorDefecto(carpeta)
            ' DBASE and PATH4 are joined when the start reads them: "BASEX" and "7" come back as
            ' DBGlobal "BASEX7", which the assertions below check.
            d("SERVER") = "servidor1" : d("DBASE") = "BASEX" : d("PATH4") = "7" : d("UDBMN") = "usuario1" : d("PSDBM") = "clave secreta"
            Assert.True(ConfRut.GuardarDatosServidor(carpeta & Tnfileinfo, New List(Of Dictionary(Of String, String)) From {d}))
            ' The password must not appear as plain text in the written file, yet LeerInicio must
            ' still recover it exactly.
            Assert.DoesNotContain("clave secreta", IO.File.ReadAllText(carpeta & Tnfileinfo))
            ' LeerInicio looks for the data file under RutaLocal, so the temporary folder is
            ' swapped in before the read.
            RutaLocal.Length = 0 : RutaLocal.Append(carpeta)
            Assert.True(LeerInicio())
            Assert.Equal("servidor1", Ser_localHost)
            Assert.Equal("BASEX7", DBGlobal)
            Assert.Equal("usuario1", UserDordaBexRoot)
            Assert.Equal("clave secreta", PassDordaBexRoot)
        Finally
            Ser_localHost = antes(0) : DBGlobal = antes(1) : UserDordaBexRoot = antes(2) : PassDordaBexRoot = antes(3)
            RutaLocal.Length = 0 : RutaLocal.Append(antes(4))
        End Try
    End Sub

    <Fact>
    Public Sub ElEsquemaEntregadoPasaLaVersionYCargaLaConfiguracion()
        Assert.True(VerificarVerDB())
        ' A sentinel value, so the assertion proves that CargarSetupValues reloaded Iva1 from the
        ' fijos row instead of keeping an earlier value.
        Iva1 = -1
        Assert.True(CargarSetupValues())
        Assert.Equal(CDbl(bd.Valor("select hiva1 from fijos where hdecov=10")), Iva1)
    End Sub

    <Fact>
    Public Sub LosDatosCompartidosLeenYEscribenLaBase()
        ' CrearVarios reports failure by returning False, not by throwing. The bad INSERT further
        ' down relies on this.
        Assert.True(CrearVarios("INSERT INTO stations(nequipo) VALUES('PRUEBA-DATOS')", 0))
        ' Opens the shared connection CoN with the globals the start loaded. A wrong password
        ' returns False, which the last assertion checks.
        Assert.True(ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
        ' A new table, so rows left in the shared MyData by earlier use cannot change the row
        ' count.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select nequipo from stations where nequipo='PRUEBA-DATOS'"
        MyAdapter.SelectCommand = MyCommand
        MyAdapter.Fill(MyData)
        ' The shared connection is closed once the adapter has filled the table. The assertions
        ' only look at the filled DataTable.
        CN_Close(CoN)
        Assert.Equal(1, MyData.Rows.Count)
        Assert.False(CrearVarios("INSERT INTO tabla_que_no_existe VALUES(1)", 0))
        Assert.False(ConectaLe(Ser_localHost, UserDordaBexRoot, "clave equivocada", DBGlobal))
    End Sub

    <Fact>
    Public Sub CajaYOperadorIniciaElTurnoQueLasVentasPiden()
        bd.Valor("INSERT INTO stations(nequipo) VALUES('CAJA-TURNO')")
        UsuarioEnMemoriaTemporal = "CAJERO1"
        ' Clearing both shift globals makes the first check report that no operator is on shift.
        OperadorDiariodeTurno = "" : EstacionDiarioTurno = ""
        Dim d As New Dialogos
        ' Run under Dialogos so the notice the check raises does not block the test.
        d.Ejecutar(Sub() Assert.False(VerificarOperadoresEnTurno()))
        Dim caja As New CajaInfp
        d.Ejecutar(Sub()
                       caja.Show()
                       ' Selects the station inserted above by its nequipo cell. First throws if
                       ' the grid did not list it.
                       Dim fila As DataGridViewRow = caja.dbtabla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("nequipo").Value) = "CAJA-TURNO")
                       caja.dbtabla.CurrentCell = fila.Cells("nequipo")
                       ' Starting the shift copies the user in memory and the chosen station into
                       ' the two shift globals that the sales check reads.
                       caja.tliniciar.PerformClick()
                   End Sub)
        Assert.Equal("CAJERO1", OperadorDiariodeTurno)
        Assert.Equal("CAJA-TURNO", EstacionDiarioTurno)
        Assert.True(VerificarOperadoresEnTurno())
    End Sub
End Class
