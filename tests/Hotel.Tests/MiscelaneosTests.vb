Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' The main window's menus Misceláneos (banks, price checker, mail, mass SMS, reminder, notices,
''' advertising, coupons, card gateway, document validator, direct delivery) and Ayuda (online
''' help, help topics, what is new, activation and about), its toolbar and its timers, and the
''' resources the windows read; driven from their menu items with the permission prompt answered.
''' </summary>
<Collection("BaseDeDatos")>
Public Class MiscelaneosTests
    Implements IDisposable
    Private ReadOnly bd As BaseDePruebas
    ''' <summary>
    ''' A temporary folder unique to this instance: the Guid in "N" format is 32 hex digits without
    ''' hyphens, and xUnit builds a new instance of the class for every test, so each test gets its
    ''' own tree, which Dispose removes. It ends in a backslash because every path below is joined
    ''' to it by plain concatenation.
    ''' </summary>
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "hotelmisc" & Guid.NewGuid.ToString("N")) & "\"
    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the workstation path from
    ''' before the constructor replaces it, and Dispose puts that value back.
    ''' </summary>
    Private ReadOnly RutaLocalAntes As String = RutaLocal.ToString

    ''' <summary>
    ''' Points the program's global paths at the temporary folder and builds the folder layout the
    ''' jobs expect. It then clears the branch and remote-company flags, loads the settings and
    ''' leaves Main shown alone, so every test starts from the same state.
    ''' </summary>
    Public Sub New(ByVal bd As BaseDePruebas)
        Me.bd = bd
        ' The company folder and the workstation folder the jobs read and write.
        RutaMain.Length = 0 : RutaMain.Append(Carpeta)
        ' EmpFolder is appended to Carpeta, so the company folders end up as Carpeta\Sede1\Data,
        ' Carpeta\Sede1\Cuentas and so on. The advertising test writes its image under that same
        ' Sede1 path.
        EmpFolder = "Sede1\"
        For Each d As String In {"Data", "Cuentas", "Servicios", "Publicidad", "Ayuda"}
            IO.Directory.CreateDirectory(Carpeta & EmpFolder & d)
        Next
        ' The Update folder under the workstation path is where the notifications page is written.
        ' One test deletes it to show that the job creates it again.
        RutaLocal.Length = 0 : RutaLocal.Append(Carpeta & "Local\")
        IO.Directory.CreateDirectory(Carpeta & "Local\Update")
        ' These globals are shared by every test. They are reset here so each test starts as the
        ' main company, neither a branch nor a remote company, whatever an earlier test left.
        soy_sucursal = False : WhereIam = False : WhitoutSafe = False
        bd.Usuario("PRUEBAMISC")
        CargarSetupValues()
        Hotel.My.MyApplication.FechasDeDosDigitos()
        ' The windows the jobs open inside Main need it shown, as the program has it.
        MostrarMain()
        ' Closing every child and instance right after Main is shown leaves Main alone. The
        ' windows a test looks for afterwards are then the ones its own clicks opened.
        CerrarVentanas(hijas:=True, instancias:=True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarVentanas(hijas:=True, instancias:=True)
        ' The message boxes and prompts left behind are finalized now, while nothing owns them;
        ' at the end of the run Mono finalizes everything in any order, and an owner whose font
        ' went first fails in the finalizer.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' Deleted recursively, together with everything the jobs wrote under it during the test.
        IO.Directory.Delete(Carpeta, True)
        RutaLocal.Length = 0 : RutaLocal.Append(RutaLocalAntes)
    End Sub

    ''' <summary>Answers the permission prompt with the test's administrator.</summary>
    Private Function Clave(ByVal f As Form) As Boolean
        ' The same user name is registered in the constructor. The Boolean result lets this
        ' function be passed straight as OtraVentana.
        Return Gestos.Clave(f, "PRUEBAMISC")
    End Function

    <Fact>
    Public Sub BancosGuardaLaCuentaYListaLosMovimientosDelMes()
        ' The menu raises a permission prompt before the bank window opens, and Clave answers it.
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.mnucheqdep.PerformClick())
        Dim b As Bancos = Abierta(Of Bancos)()
        d.Ejecutar(Sub()
                       b.tlnuevo.PerformClick()
                       Escribir(b.dbtabla, "bnombre", "BANCO MISC")
                       b.tlguardar.PerformClick()
                   End Sub)
        ' Read back by name because the id is assigned when the grid row is saved.
        Dim bid As Integer = CInt(bd.Valor("select bid from banco where bnombre='BANCO MISC'"))
        ' The movements that the accounts jobs write to the bank, then the month's listing.
        Dim fecha As String = New Date(2026, 3, 5).ToShortDateString
        Assert.True(Guardar_Bancos_Moving(bid, "+", 300, fecha, "REF1", "Cobro cliente", False, "Cuentas"))
        Assert.True(Guardar_Bancos_Moving(bid, "-", 120.5, fecha, "REF2", "Pago proveedor", False, "Cuentas"))
        ' 300 in and 120.5 out leave the bank's running total at 300 - 120.5 = 179.5.
        Assert.Equal(179.5, CDbl(bd.Valor("select btotal from banco where bid=" & bid)))
        d.Ejecutar(Sub()
                       b.tlrefrescar.PerformClick()
                       ' The row is found by name because other banks may already be in the grid.
                       ' Making one of its cells current selects the bank whose movements are
                       ' listed.
                       b.dbtabla.CurrentCell = b.dbtabla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("bnombre").Value) = "BANCO MISC").Cells("bnombre")
                       b.dtmes.Value = New Date(2026, 3, 1)
                       b.tlmovimientos.PerformClick()
                   End Sub)
        Dim t As DataTable = ListadoMostrado("Movimientos BANCO MISC 03/2026")
        ' Three rows: the deposit, the withdrawal shown with type Retiro, and a last row carrying
        ' the total 179.5 formatted with decTot decimals.
        Assert.Equal(3, t.Rows.Count)
        Assert.Equal("Cobro cliente", t.Rows(0)("Concepto"))
        Assert.Equal("Retiro", t.Rows(1)("Tipo"))
        Assert.Equal(My_Formati(179.5, decTot, 1), t.Rows(2)("Monto"))
    End Sub

    <Fact>
    Public Sub ConsultaDePreciosMuestraElProductoConSuPrecio()
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pventa1,piva) VALUES('PC-100','CAFE MOLIDO PRECIO',20,1)")
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.mnupriceconsulter.PerformClick())
        Dim p As PriceConsulter = Ventanas.PriceConsulter
        Assert.True(p.Visible)
        d.Ejecutar(Sub()
                       p.TxtBuscar.Text = "PC-100"
                       ' Chr(13) sends Enter to the search box, which is what starts the lookup.
                       Tecla(p.TxtBuscar, Chr(13))
                   End Sub)
        Assert.Equal("CAFE MOLIDO PRECIO", p.LblDescribe.Text)
        ' When YesIva is True the stored price already includes tax and shows as 20. Otherwise
        ' Iva1 percent is added, so a rate of 16 would show 23.2, after the currency symbol and a
        ' space.
        Assert.Equal(Mone.ToString & " " & My_Formati(If(YesIva, 20, 20 * (1 + Iva1 / 100)), decTot, 1), p.LblPrecio.Text)
        d.Ejecutar(Sub()
                       p.TxtBuscar.Text = "NO EXISTE ESTO"
                       Tecla(p.TxtBuscar, Chr(13))
                   End Sub)
        ' An unknown code replaces the description with the not-found text instead of raising an
        ' error.
        Assert.Equal("Producto no encontrado", p.LblDescribe.Text)
    End Sub

    <Fact>
    Public Sub ElPrecioConsultadoPasaALaMonedaPrincipalYSumaElImpuestoSiNoEstaIncluido()
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pventa1,piva,pmoneydif) VALUES('PC-USD','ACEITE IMPORTADO',10,1,1)")
        ' The four globals changed here are shared with every other test. They are saved as
        ' values, with Monex1 copied as its current text, and restored in Finally even when an
        ' assertion fails.
        Dim antes() As Object = {YesIva, PvpEnOtraMOneda, Vmonexa1, Monex1.ToString}
        Try
            PvpEnOtraMOneda = True : Vmonexa1 = 40 : Monex1.Length = 0 : Monex1.Append("USD")
            ' A fresh PriceConsulter is shown directly rather than through the menu and reused for
            ' both tax settings. Show is called again on each pass.
            Dim p As New PriceConsulter
            Dim d As New Dialogos
            For Each incluido As Boolean In {False, True}
                YesIva = incluido
                d.Ejecutar(Sub()
                               p.Show()
                               p.TxtBuscar.Text = "PC-USD"
                               Tecla(p.TxtBuscar, Chr(13))
                           End Sub)
                ' The product costs 10 in the other currency (pmoneydif = 1), and Vmonexa1 is 40,
                ' so 10 × 40 = 400 in the main currency. Tax is added on top only when prices do
                ' not already include it.
                Dim esperado As Double = If(incluido, 400, 400 * (1 + Iva1 / 100))
                Assert.Equal(Mone.ToString & " " & My_Formati(esperado, decTot, 1), p.LblPrecio.Text)
            Next
            p.Close()
        Finally
            YesIva = CBool(antes(0)) : PvpEnOtraMOneda = CBool(antes(1)) : Vmonexa1 = CDbl(antes(2))
            Monex1.Length = 0 : Monex1.Append(CStr(antes(3)))
        End Try
    End Sub

    ''' <summary>
    ''' A mail server on this machine for the mail jobs: it takes one conversation and keeps the
    ''' recipients and the message it was given.
    ''' </summary>
    Private Class ServidorCorreo
        ''' <summary>
        ''' Port 0 lets the system pick a free loopback port. Puerto reads back the port that was
        ''' actually bound.
        ''' </summary>
        Private ReadOnly Escucha As New TcpListener(IPAddress.Loopback, 0)
        Public ReadOnly Destinos As New List(Of String)
        Public Mensaje As String = ""

        Public Sub New()
            Escucha.Start()
            ' A background thread, so a server that is never contacted does not keep the test
            ' process alive. It serves exactly one connection.
            Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
            hilo.Start()
        End Sub

        Public ReadOnly Property Puerto As Integer
            Get
                Return CType(Escucha.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        ''' <summary>
        ''' Speaks just enough SMTP for a client: a greeting, EHLO offering AUTH, either login
        ''' flavour accepted, each RCPT address recorded, the DATA body kept, and any other command
        ''' answered 250. The loop ends on QUIT or when the client closes the stream, and then the
        ''' listener stops, so later sends to this port find nothing listening.
        ''' </summary>
        Private Sub Atender()
            Using cliente As TcpClient = Escucha.AcceptTcpClient(), flujo As NetworkStream = cliente.GetStream()
                Dim r As New IO.StreamReader(flujo)
                ' AutoFlush with CRLF line ends sends each reply at once, in the line form SMTP
                ' uses.
                Dim w As New IO.StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 pruebas")
                Do
                    Dim l As String = r.ReadLine()
                    If l Is Nothing Then Exit Do
                    Dim u As String = l.ToUpperInvariant()
                    If u.StartsWith("EHLO") Then
                        w.WriteLine("250-pruebas") : w.WriteLine("250 AUTH LOGIN PLAIN")
                    ElseIf u = "AUTH LOGIN" Then
                        ' LOGIN authentication: two 334 challenges, each answer read and
                        ' discarded, then 235. The credentials are never checked.
                        w.WriteLine("334 VXNlcm5hbWU6") : r.ReadLine() : w.WriteLine("334 UGFzc3dvcmQ6") : r.ReadLine() : w.WriteLine("235 ok")
                    ElseIf u.StartsWith("AUTH") Then
                        w.WriteLine("235 ok")
                    ElseIf u.StartsWith("RCPT TO:") Then
                        Destinos.Add(l.Substring(8).Trim(" "c, "<"c, ">"c)) : w.WriteLine("250 ok")
                    ElseIf u = "DATA" Then
                        w.WriteLine("354 fin con punto")
                        Dim texto As New Text.StringBuilder
                        Do
                            l = r.ReadLine()
                            ' A line holding a single dot ends the body, as SMTP has it. The other
                            ' lines are stored as received, each followed by a line break from
                            ' AppendLine.
                            If l Is Nothing OrElse l = "." Then Exit Do
                            texto.AppendLine(l)
                        Loop
                        Mensaje = texto.ToString() : w.WriteLine("250 ok")
                    ElseIf u = "QUIT" Then
                        w.WriteLine("221 adios") : Exit Do
                    Else
                        w.WriteLine("250 ok")
                    End If
                Loop
            End Using
            Escucha.Stop()
        End Sub
    End Class

    ''' <summary>
    ''' The company's mail settings as Setup stores them: the SMTP server of this machine.
    ''' </summary>
    Private Sub ConfigurarCorreo(ByVal puerto As Integer)
        Assert.True(New Correo().Save_Correo("hotel@pruebas.test¦127.0.0.1¦" & puerto & "¦hotel@pruebas.test¦clave¦gerencia@pruebas.test¦0¦0¦0"))
    End Sub

    ''' <summary>
    ''' Fills the mail window as a person does and presses Enviar, once per window.
    ''' </summary>
    Private Function Correo(ByVal para As String) As Func(Of Form, Boolean)
        ' Each returned function has its own list, so it fills and sends from a given mail window
        ' only once. Later checks on that same window just return True.
        Dim atendidas As New List(Of Form)
        Return Function(f As Form)
                   Dim c As enviarcorreo = TryCast(f, enviarcorreo)
                   ' Any form that is not the mail window gets False.
                   If c Is Nothing Then Return False
                   If atendidas.Contains(c) Then Return True
                   atendidas.Add(c)
                   c.txtrecip.Text = para
                   c.TextBox1.Text = "Reserva confirmada"
                   c.TextBox3.Text = "Su reserva queda confirmada."
                   ' Pressed once the check that found the window is over, so that the message
                   ' it shows is answered in turn.
                   c.BeginInvoke(New MethodInvoker(Sub()
                                                       c.BtnEnviar.PerformClick()
                                                       ' Closed here only if sending left the window open.
                                                       If Not c.IsDisposed AndAlso c.Visible Then c.Close()
                                                   End Sub))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub EnviarCorreoLoEntregaAlServidorDeLaConfiguracion()
        ' A new server per test, because each one serves a single connection.
        Dim servidor As New ServidorCorreo
        ConfigurarCorreo(servidor.Puerto)
        Dim d As New Dialogos With {.OtraVentana = Correo("cliente@pruebas.test")}
        d.Ejecutar(Sub() Ventanas.Main.mnusendcorreo.PerformClick())
        Assert.Contains("¡Correo enviado Satisfactoriamente!", d.Mensajes)
        Assert.Equal({"cliente@pruebas.test"}, servidor.Destinos)
        Assert.Contains("Reserva confirmada", servidor.Mensaje)
    End Sub

    <Fact>
    Public Sub ElCorreoRevisaLaDireccionLlegaATodosLosDestinosYAvisaSiNoSeEnvia()
        Dim servidor As New ServidorCorreo
        ConfigurarCorreo(servidor.Puerto)
        Dim avisos As New List(Of String)
        For Each mala As String In {"a@b.c", "cliente.pruebas.test", "uno@pruebas.test,dos@pruebas.test"}
            Dim d As New Dialogos With {.OtraVentana = Correo(mala)}
            d.Ejecutar(Sub() Ventanas.Main.mnusendcorreo.PerformClick())
            avisos.AddRange(d.Mensajes)
        Next
        Assert.Equal(3, avisos.Count)
        Assert.Equal("¡El correo Electrónico es Obligatorio!", avisos(0))
        Assert.Equal("¡El correo Electrónico escrito esta Incorrecto!", avisos(1))
        Assert.Contains("No esta permitido", avisos(2))
        ' Several recipients go separated by ";", as the check asks.
        Dim varios As New Dialogos With {.OtraVentana = Correo("Uno@pruebas.test; dos@pruebas.test")}
        varios.Ejecutar(Sub() Ventanas.Main.mnusendcorreo.PerformClick())
        ' Both addresses reach the server, in the order typed, as two RCPT commands in the same
        ' conversation.
        Assert.Equal({"uno@pruebas.test", "dos@pruebas.test"}, servidor.Destinos)
        ' A server that does not answer: the user is told and nothing is taken as sent.
        ConfigurarCorreo(PuertoLibre())
        Dim sinServidor As New Dialogos With {.OtraVentana = Correo("cliente@pruebas.test")}
        sinServidor.Ejecutar(Sub() Ventanas.Main.mnusendcorreo.PerformClick())
        ' Exactly one message: no success message follows the failure.
        Assert.Equal({"¡No se puede enviar el correo!"}, sinServidor.Mensajes)
    End Sub

    ''' <summary>
    ''' The SMS gateway on this machine: keeps the form of every message posted to it.
    ''' </summary>
    Private Class ServidorSms
        ''' <summary>
        ''' HttpListener needs the prefix to end in "/"; only requests under /sms/ on that port
        ''' reach it.
        ''' </summary>
        Private ReadOnly Escucha As New HttpListener
        Public ReadOnly Recibidos As New List(Of Specialized.NameValueCollection)
        Public ReadOnly Direccion As String

        Public Sub New()
            Direccion = "http://127.0.0.1:" & PuertoLibre() & "/sms/"
            Escucha.Prefixes.Add(Direccion)
            Escucha.Start()
            Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
            hilo.Start()
        End Sub

        Private Sub Atender()
            Do
                ' GetContext blocks until the next request. The loop has no exit, and the thread
                ' ends with the process because it runs in the background.
                Dim c As HttpListenerContext = Escucha.GetContext()
                Using r As New IO.StreamReader(c.Request.InputStream)
                    Dim campos As New Specialized.NameValueCollection
                    ' The body is read as URL-encoded form data. Pairs are split on "&" and "=",
                    ' and "+" becomes a space before unescaping, so "mensaje=Promocion+de+fin"
                    ' yields "Promocion de fin".
                    For Each par As String In r.ReadToEnd().Split("&"c)
                        Dim kv() As String = par.Split("="c)
                        campos.Add(Uri.UnescapeDataString(kv(0)), Uri.UnescapeDataString(kv(1).Replace("+", " ")))
                    Next
                    ' Locked because this thread adds to the list while the test thread reads it.
                    SyncLock Recibidos
                        Recibidos.Add(campos)
                    End SyncLock
                End Using
                ' Every request gets an "OK" body, whatever it contained.
                Dim ok() As Byte = Text.Encoding.ASCII.GetBytes("OK")
                c.Response.OutputStream.Write(ok, 0, ok.Length)
                c.Response.Close()
            Loop
        End Sub
    End Class

    <Fact>
    Public Sub EnvioMasivoDeSmsLlevaElMensajeAlServicioDelPerfil()
        ' Two clients are inserted but only the first is ticked below, so exactly one post must
        ' reach the gateway.
        bd.Valor("INSERT INTO clientes(cnombre,ctelefono) VALUES('CLIENTE SMS UNO','04140000001'),('CLIENTE SMS DOS','04140000002')")
        Dim servidor As New ServidorSms
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.EnviarSMSMasivoToolStripMenuItem.PerformClick())
        ' This warning is raised just from opening the window, before anything is sent.
        Assert.Contains("¡El envío de mensajería masiva por SMS de forma inapropiada puede generar Sanciones Penales!", d.Mensajes)
        Dim s As SmsProfile = Abierta(Of SmsProfile)()
        d.Ejecutar(Sub()
                       ' Tab 1 holds the gateway profile; tab 0 holds the message and the client
                       ' list.
                       s.TabControl1.SelectedIndex = 1
                       s.txturl.Text = servidor.Direccion
                       s.txtusuario.Text = "hotelsms"
                       s.txtclave.Text = "clave"
                       s.txtremitente.Text = "HOTEL"
                       s.BtnGuardarPerfil.PerformClick()
                   End Sub)
        ' The profile is kept: a new window reads it back.
        s.Close()
        d.Ejecutar(Sub() Ventanas.Main.EnviarSMSMasivoToolStripMenuItem.PerformClick())
        s = Abierta(Of SmsProfile)()
        Assert.Equal(servidor.Direccion, s.txturl.Text)
        ' In the client grid, Cells(0) is the tick box, Cells(2) the client name and Cells(4) the
        ' delivery status written after sending.
        Dim fila As DataGridViewRow = s.dbclientes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "CLIENTE SMS UNO")
        Assert.Contains(s.dbclientes.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(2).Value) = "CLIENTE SMS DOS")
        d.Ejecutar(Sub()
                       fila.Cells(0).Value = True
                       s.TabControl1.SelectedIndex = 0
                       s.txtmensaje.Text = "Promocion de fin de semana"
                       s.BtnEnviar.PerformClick()
                   End Sub)
        Assert.Contains("Mensajes enviados: 1" & vbCrLf & "No enviados: 0", d.Mensajes)
        Assert.Equal("Enviado", fila.Cells(4).Value)
        ' Single fails unless exactly one post arrived, matching the one ticked client. The
        ' profile's user and sender travel with each message.
        Dim m As Specialized.NameValueCollection = servidor.Recibidos.Single()
        Assert.Equal("04140000001", m("telefono"))
        Assert.Equal("Promocion de fin de semana", m("mensaje"))
        Assert.Equal("hotelsms", m("usuario"))
        Assert.Equal("HOTEL", m("remitente"))
    End Sub

    <Fact>
    Public Sub ElSmsSinServicioSePideYElQueNoLlegaSeCuentaComoNoEnviado()
        bd.Valor("INSERT INTO clientes(cnombre,ctelefono) VALUES('CLIENTE SMS TRES','04140000003')")
        Dim s As New SmsProfile
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       s.Show()
                       s.dbclientes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "CLIENTE SMS TRES").Cells(0).Value = True
                       s.txtmensaje.Text = "Aviso"
                       s.BtnEnviar.PerformClick()
                   End Sub)
        ' With no URL in the profile, sending is refused before any post, with this one message.
        Assert.Equal({"¡Indique la dirección del servicio de SMS en el perfil!"}, d.Mensajes)
        ' The window also switches to the profile tab (index 1), where the missing URL is typed.
        Assert.Equal(1, s.TabControl1.SelectedIndex)
        ' A gateway that does not answer.
        s.txturl.Text = "http://127.0.0.1:" & PuertoLibre() & "/sms/"
        d.Mensajes.Clear()
        d.Ejecutar(Sub()
                       s.TabControl1.SelectedIndex = 0
                       s.BtnEnviar.PerformClick()
                   End Sub)
        ' The ticked client is counted as not sent instead of raising an error.
        Assert.Equal({"Mensajes enviados: 0" & vbCrLf & "No enviados: 1"}, d.Mensajes)
        s.Close()
    End Sub

    <Fact>
    Public Sub RecordatorioCortoGuardaElMensajeSinComillasYHastaCincuentaLetras()
        ' With the apostrophe removed this text is 69 characters long. The first 50, "Llamar al
        ' proveedor dAmico por el pedido de quesos", are what the database must hold.
        Dim texto As String = "Llamar al proveedor d'Amico por el pedido de quesos y vinos del sabado"
        Dim d As New Dialogos With {.OtraVentana = Responder(texto)}
        d.Ejecutar(Sub() Ventanas.Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.PerformClick())
        Assert.Equal({"¡Mensaje asignado!"}, d.Mensajes)
        Assert.Equal(Left(Replace(texto, "'", ""), 50), bd.Valor("select stranscc from diario1"))
        ' An empty answer leaves the reminder as it was.
        Dim vacio As New Dialogos With {.OtraVentana = Responder("")}
        vacio.Ejecutar(Sub() Ventanas.Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.PerformClick())
        ' No message is raised for an empty answer, and the stored reminder below stays the same.
        Assert.Empty(vacio.Mensajes)
        Assert.Equal(Left(Replace(texto, "'", ""), 50), bd.Valor("select stranscc from diario1"))
    End Sub

    <Fact>
    Public Sub NotificacionesYAlertasEscribeLaPaginaDelDiaYLaMuestra()
        ' A fresh install, with no Update folder yet.
        IO.Directory.Delete(Carpeta & "Local\Update")
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.NotificacionesYAlertasToolStripMenuItem.PerformClick())
        ' Found by pattern because the job chooses the rest of the name after tdnw. Single also
        ' checks that only one page is written.
        Dim pagina As String = IO.Directory.GetFiles(Carpeta & "Local/Update", "tdnw*.htm").Single()
        ' The page heading carries the same date text that Main shows in lblfecaja.
        Assert.Contains("Notificaciones y Alertas del día " & Ventanas.Main.lblfecaja.Text, IO.File.ReadAllText(pagina))
        Dim w As web1 = Abierta(Of web1)()
        Assert.Equal("Notificaciones y Alertas", w.Text)
        ' The page is shown in a web1 window titled after the menu entry.
        Assert.True(w.Visible)
    End Sub

    <Fact>
    Public Sub PublicidadPorPantallaMuestraLasImagenesDeSuCarpetaOElAnuncio()
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.PublicidadAleatoriaToolStripMenuItem.PerformClick())
        Dim p As Publicidad = Ventanas.Publicidad
        Assert.True(p.Visible)
        ' With the Publicidad folder empty, the announcement label is shown and the picture box is
        ' hidden.
        Assert.True(p.lblanuncio.Visible)
        Assert.False(p.pbpublicidad.Visible)
        p.Close()
        Using imagen As New Bitmap(40, 30)
            ' The red pixel only keeps the image from being blank. The check that follows is on
            ' its 40 by 30 size.
            imagen.SetPixel(1, 1, Color.Red)
            Using archivo As New IO.FileStream(Carpeta & "Sede1/Publicidad/oferta.png", IO.FileMode.Create)
                imagen.Save(archivo, Imaging.ImageFormat.Png)
            End Using
        End Using
        d.Ejecutar(Sub() Ventanas.Main.PublicidadAleatoriaToolStripMenuItem.PerformClick())
        p = Ventanas.Publicidad
        ' Once an image is in the folder, the picture box shows it at its own size and the label
        ' is hidden.
        Assert.True(p.pbpublicidad.Visible)
        Assert.Equal(New Size(40, 30), p.pbpublicidad.Image.Size)
        Assert.False(p.lblanuncio.Visible)
        p.Close()
    End Sub

    <Fact>
    Public Sub CuponesDeDescuentoGuardaElCuponConSuVigencia()
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.PromocionesYOfertasToolStripMenuItem.PerformClick())
        Dim c As CuponOferta = Abierta(Of CuponOferta)()
        d.Ejecutar(Sub()
                       c.tlnuevo.PerformClick()
                       Escribir(c.dbtabla, "cucodigo", "VERANO10")
                       Escribir(c.dbtabla, "cudescribe", "Descuento de verano")
                       Escribir(c.dbtabla, "cuporcentaje", "10")
                       ' Dates are typed day first. The database returns them year first, so
                       ' 01/07/2026 reads back as 2026-07-01, and the ticked cuactivo reads back
                       ' as 1.
                       Escribir(c.dbtabla, "cudesde", "01/07/2026")
                       Escribir(c.dbtabla, "cuhasta", "31/08/2026")
                       c.dbtabla.CurrentRow.Cells("cuactivo").Value = True
                       c.tlguardar.PerformClick()
                   End Sub)
        Assert.Empty(d.Mensajes)
        ' concat_ws joins the five columns with "|", so this one string pins the stored form of
        ' each field.
        Assert.Equal("Descuento de verano|10|2026-07-01|2026-08-31|1", bd.Valor("select concat_ws('|',cudescribe,cuporcentaje,cudesde,cuhasta,cuactivo) from cupones where cucodigo='VERANO10'"))
        ' Read back by the window.
        c.tlrefrescar.PerformClick()
        Assert.Contains(c.dbtabla.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cucodigo").Value) = "VERANO10")
    End Sub

    <Fact>
    Public Sub FuncionesMerchantGuardaLaConfiguracionDeLaPasarelaYLaLee()
        ' ModVpos is shared by all tests, so it is saved and restored. With 5 the menu opens the
        ' gateway window, and with 0 it opens nothing, as the next test shows.
        Dim antes As Integer = ModVpos
        Try
            ModVpos = 5
            Dim vistas As New List(Of String)
            Dim guardando As Boolean = False
            Dim d As New Dialogos
            d.OtraVentana = Function(f As Form)
                                ' The permission prompt is answered first; any other window that
                                ' is not the gateway window gets False.
                                If Clave(f) Then Return True
                                Dim m As MerchantOtp = TryCast(f, MerchantOtp)
                                If m Is Nothing Then Return False
                                ' While the save posted below is pending, the same window may be
                                ' offered again. guardando makes those calls return True without
                                ' touching the window.
                                If guardando Then Return True
                                ' Seven text boxes joined by "|": an empty form gives six bars.
                                vistas.Add(String.Join("|", m.TxtMerchant.Text, m.TxtUsuario.Text, m.TxtSucursal.Text, m.TxtCaja.Text, m.TxtTelefono.Text, m.TxtBancos.Text, m.TxtUrl.Text))
                                ' The second opening only records what the window loaded and then
                                ' closes it.
                                If vistas.Count > 1 Then m.Close() : Return True
                                guardando = True
                                m.TxtMerchant.Text = "100200;T01" : m.TxtUsuario.Text = "usuario;clave" : m.TxtSucursal.Text = "SUC1"
                                m.TxtCaja.Text = "CAJA2" : m.TxtTelefono.Text = "04140000009" : m.TxtBancos.Text = "0102"
                                m.TxtUrl.Text = "http://127.0.0.1:9/pasarela/"
                                ' The click is posted so that it runs after this check returns,
                                ' letting the saved message be answered in turn. guardando is
                                ' cleared once the window is closed.
                                m.BeginInvoke(New MethodInvoker(Sub()
                                                                    m.BtnGuardar.PerformClick()
                                                                    m.Close()
                                                                    guardando = False
                                                                End Sub))
                                Return True
                            End Function
            d.Ejecutar(Sub() Ventanas.Main.mnuvpos.PerformClick())
            Assert.Equal({"¡Configuración guardada!"}, d.Mensajes)
            d.Ejecutar(Sub() Ventanas.Main.mnuvpos.PerformClick())
            Assert.Equal("||||||", vistas(0))
            ' The second opening shows exactly the seven values saved the first time, which proves
            ' they were stored and read back.
            Assert.Equal("100200;T01|usuario;clave|SUC1|CAJA2|04140000009|0102|http://127.0.0.1:9/pasarela/", vistas(1))
        Finally
            ModVpos = antes
        End Try
    End Sub

    <Fact>
    Public Sub FuncionesMerchantNoSeAbrenSinElModuloNiEnSucursalNiEnEmpresaRemota()
        Dim antes As Integer = ModVpos
        Dim abiertas As New List(Of Form)
        ' Every form offered is recorded and declined, so any window the menu opened would show up
        ' in abiertas.
        Dim d As New Dialogos With {.OtraVentana = Function(f As Form)
                                                       abiertas.Add(f)
                                                       Return False
                                                   End Function}
        Try
            ModVpos = 0
            d.Ejecutar(Sub() Ventanas.Main.mnuvpos.PerformClick())
            ' With the module off, the menu does nothing at all, not even a message.
            Assert.Empty(d.Mensajes)
            ModVpos = 5
            soy_sucursal = True
            d.Ejecutar(Sub() Ventanas.Main.mnuvpos.PerformClick())
            soy_sucursal = False
            WhereIam = True
            d.Ejecutar(Sub() Ventanas.Main.mnuvpos.PerformClick())
            ' Module on but running as a branch, then as a remote company: one refusal each, in
            ' that order, and no window opened.
            Assert.Equal({"¡Función deshabilitada en sucursales!", "¡Función deshabilitada para Empresa Remota!"}, d.Mensajes)
            Assert.Empty(abiertas)
        Finally
            ModVpos = antes : soy_sucursal = False : WhereIam = False
        End Try
    End Sub

    ''' <summary>
    ''' Looks a document up in the validator as a person does and keeps what it shows.
    ''' </summary>
    Private Function Validar(ByVal tipo As String, ByVal numero As String, ByVal vistos As List(Of String())) As Func(Of Form, Boolean)
        ' Fills in the type and number, searches, and stores one array per lookup: the result
        ' label, the name of its colour, then one "quantity details" line per grid row, from cells
        ' 0 and 2.
        Return Function(f As Form)
                   Dim v As ValidadorDocumentos = TryCast(f, ValidadorDocumentos)
                   If v Is Nothing Then Return False
                   v.CmbTipo.Text = tipo
                   v.TxtNumero.Text = numero
                   v.BtnBuscar.PerformClick()
                   Dim lineas = v.Db1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & " " & CStr(r.Cells(2).Value))
                   vistos.Add({v.LblResultado.Text, v.LblResultado.ForeColor.Name}.Concat(lineas).ToArray())
                   v.Close()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ValidadorDeDocumentosMuestraElDocumentoYSusLineas()
        bd.Valor("INSERT INTO ventas(fpedid,ftipo,fnumero,fdate,fclienten,fclienterif,ftotal) VALUES('70901','FCT','00070901','2026-03-05','ANA PEREZ','V-123',46)")
        bd.Valor("INSERT INTO docventas(dv_idpedido,dv_qty,dv_code,dv_details,dv_priceunit) VALUES(70901,2,'P-1','PAN CAMPESINO',10),(70901,1,'P-2','QUESO BLANCO',26)")
        Dim vistos As New List(Of String())
        Dim d As New Dialogos With {.OtraVentana = Validar("FCT", "00070901", vistos)}
        d.Ejecutar(Sub() Ventanas.Main.ValidadorDePedidosToolStripMenuItem.PerformClick())
        ' The two lines give 2 × 10 + 1 × 26 = 46, the sale's ftotal. The result joins type,
        ' number, VÁLIDO, the date, the client, the RIF and the total formatted with decTot
        ' decimals, shown in DarkGreen.
        Assert.Equal({"FCT 00070901 VÁLIDO - 05/03/2026 - ANA PEREZ V-123 - " & My_Formati(46, decTot, 1), "DarkGreen", "2 PAN CAMPESINO", "1 QUESO BLANCO"}, vistos.Single())
    End Sub

    <Fact>
    Public Sub ElValidadorSenalaLoAnuladoLoQueNoExisteYBuscaPedidosPorSuNumero()
        ' The NTE sale is stored with client ANULADO and total 0, and the FCT sale with pedido
        ' number 70903.
        bd.Valor("INSERT INTO ventas(fpedid,ftipo,fnumero,fdate,fclienten,ftotal) VALUES('70902','NTE','00070902','2026-03-06','ANULADO',0),('70903','FCT','00070903','2026-03-06','LUIS GIL',5)")
        Dim vistos As New List(Of String())
        ' Each pair is a document type and a number. PEDIDO looks a sale up by its pedido number,
        ' so 70903 finds FCT 00070903.
        For Each b() As String In {({"NTE", "00070902"}), ({"FCT", "99999999"}), ({"PEDIDO", "70903"})}
            Dim d As New Dialogos With {.OtraVentana = Validar(b(0), b(1), vistos)}
            d.Ejecutar(Sub() Ventanas.Main.ValidadorDePedidosToolStripMenuItem.PerformClick())
        Next
        ' The cancelled document is reported as ANULADO in red, with no line rows after the
        ' colour.
        Assert.Equal({"NTE 00070902 ANULADO", "Red"}, vistos(0))
        Assert.Equal({"Documento no encontrado", "Red"}, vistos(1))
        Assert.StartsWith("FCT 00070903 VÁLIDO", vistos(2)(0))
    End Sub

    <Fact>
    Public Sub AuxilioMuestraElTemaDeAyudaLocalOAvisaQueNoEsta()
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.mnuauxilio.PerformClick())
        ' The constructor's Ayuda folder sits under Sede1, but the help index is looked for under
        ' Carpeta itself. Until it is created there, only the missing-index message appears.
        Assert.Equal({"¡No se ha encontrado el Indice de Ayuda!"}, d.Mensajes)
        IO.Directory.CreateDirectory(Carpeta & "Ayuda")
        IO.File.WriteAllText(Carpeta & "Ayuda/ineedhelp.htm", "<html><body>Soporte</body></html>")
        d.Ejecutar(Sub() Ventanas.Main.mnuauxilio.PerformClick())
        Dim w As web1 = Ventanas.web1
        Assert.True(w.Visible)
        ' The help window opens the file at that path, and its title names the topic by file name
        ' without the extension.
        Assert.Equal(Carpeta & "Ayuda\ineedhelp.htm", w.wbro1.Direccion)
        Assert.Contains("Tema (ineedhelp)", w.Text)
    End Sub

    <Fact>
    Public Sub LoNuevoAbreLaPaginaDeCambiosDelProducto()
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.LoNuevoDelProductoToolStripMenuItem.PerformClick())
        ' Without a network the topic closes without a word.
        If Not My.Computer.Network.IsAvailable Then
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is web1)
            Return
        End If
        Dim w As web1 = Ventanas.web1
        Assert.True(w.Visible)
        Assert.Equal("Ultimas modificaciones del Producto", w.Text)
        ' The page opened is the one held in Lomasnuevo.
        Assert.Equal(Lomasnuevo, w.wbro1.Direccion)
    End Sub

    <Fact>
    Public Sub CalculadoraAyudaEnLineaYDespachoDirectoNoFallanSinSuProgramaExterno()
        Dim d As New Dialogos
        ' The calculator is a program of Windows: where it is missing nothing happens.
        d.Ejecutar(Sub() Ventanas.Main.mnucalculadora.PerformClick())
        ' No message in any case: whether the calculator starts or not, the user is not told.
        Assert.Empty(d.Mensajes)
        ' The online manual opens in the system's browser; where none opens, the web page is named.
        d.Ejecutar(Sub() Ventanas.Main.mnuBuscarHelp.PerformClick())
        ' Assert.All passes on an empty list. The check therefore holds both when the browser
        ' opened, with no message, and when it did not, with only the web-page message.
        Assert.All(d.Mensajes, Sub(m) Assert.Equal("¡Visite nuestra pagina web: www.vendor.example!", m))
        d.Mensajes.Clear()
        d.Ejecutar(Sub() Ventanas.Main.DespachosDirectosToolStripMenuItem.PerformClick())
        ' Direct delivery only reports that it is not available yet.
        Assert.Equal({"Funcion adicional aun en desarrollo"}, d.Mensajes)
    End Sub

    <Fact>
    Public Sub ActivarProgramaNoAceptaLaClaveYElProgramaSigueEnDemostracion()
        Dim antes As Byte = LdemoX
        Try
            ' Ltrue False with LdemoX 1 is a demonstration licence. Check_ then sets the menu
            ' entry to read Activar Programa.
            Ltrue = False : LdemoX = 1
            Ventanas.Main.Check_()
            Assert.Equal("Activar Programa", Ventanas.Main.mnuactivarSofware.Text)
            Dim estado As String = ""
            Dim enviada As Boolean = False
            Dim d As New Dialogos With {.OtraVentana = Function(f As Form)
                                                           Dim r As RperoMain = TryCast(f, RperoMain)
                                                           If r Is Nothing Then Return False
                                                           ' Only the first offer of the activation window is
                                                           ' filled; later offers just return True while the
                                                           ' posted click runs.
                                                           If enviada Then Return True
                                                           enviada = True
                                                           estado = r.lblestado.Text
                                                           r.txtclave.Text = "ABCD-1234-EFGH"
                                                           r.BeginInvoke(New MethodInvoker(Sub()
                                                                                               r.btnactivar.PerformClick()
                                                                                               r.Close()
                                                                                           End Sub))
                                                           Return True
                                                       End Function}
            d.Ejecutar(Sub() Ventanas.Main.mnuactivarSofware.PerformClick())
            Assert.Equal("Licencia sin Activar - Modo demostrativo", estado)
            Assert.Equal({"¡La clave de activación no fue aceptada!" & vbCrLf & "El programa sigue en modo demostrativo."}, d.Mensajes)
            Assert.False(Ltrue)
            Assert.Equal("Activar Programa", Ventanas.Main.mnuactivarSofware.Text)
            ' Either the Center folder does not exist or it holds no file: a refused key leaves
            ' nothing behind.
            Assert.False(IO.Directory.Exists(Carpeta & "Local/Center") AndAlso IO.Directory.GetFiles(Carpeta & "Local/Center").Any())
        Finally
            LdemoX = antes
        End Try
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaVersionDeUsoYNoSeAbreEnSucursales()
        Dim antes As Byte = LdemoX
        Try
            ' With LdemoX 2, Check_ turns the same menu entry into Acerca de.., and the about
            ' window shows the licence text DemMensajeTipo(2).
            Ltrue = False : LdemoX = 2
            Ventanas.Main.Check_()
            Assert.Equal("Acerca de..", Ventanas.Main.mnuactivarSofware.Text)
            Dim licencia As String = ""
            Dim d As New Dialogos With {.OtraVentana = Function(f As Form)
                                                           Dim a As about = TryCast(f, about)
                                                           If a Is Nothing Then Return False
                                                           licencia = a.lbllicencia.Text
                                                           a.Close()
                                                           Return True
                                                       End Function}
            d.Ejecutar(Sub() Ventanas.Main.mnuactivarSofware.PerformClick())
            Assert.Equal(DemMensajeTipo(2), licencia)
            licencia = ""
            soy_sucursal = True
            d.Ejecutar(Sub() Ventanas.Main.mnuactivarSofware.PerformClick())
            Assert.Equal({"¡Función deshabilitada en sucursales!"}, d.Mensajes)
            ' licencia stays empty, which shows the about window never opened on a branch.
            Assert.Equal("", licencia)
        Finally
            LdemoX = antes : soy_sucursal = False
            ' Check_ runs again after the restore, so the menu text matches LdemoX for the tests
            ' that follow.
            Ventanas.Main.Check_()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one tick of a timer of Main, as the timer does every interval.
    ''' </summary>
    Private Sub Tic(ByVal manejador As String, ByVal reloj As Timer)
        ' The handlers are found with non-public instance binding flags, so they are not public
        ' methods. They are called on the shared Main with the timer as sender. An exception
        ' inside a handler comes back wrapped in TargetInvocationException.
        GetType(Main).GetMethod(manejador, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ventanas.Main, {reloj, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ElRelojDeMainHaceLaCopiaProgramadaUnaVezEnSuHora()
        Dim antes() As Object = {NBackYesHere1, NBackTimeComp, RutaBackup.ToString}
        Try
            Dim copias As String = Carpeta & "Backup\"
            IO.Directory.CreateDirectory(copias)
            RutaBackup.Length = 0 : RutaBackup.Append(copias)
            ' Main is shared by all tests, so its private YahiceElBackUp field is set to False
            ' before the first tick.
            GetType(Main).GetField("YahiceElBackUp", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Ventanas.Main, False)
            Ventanas.Main.LblHora.Text = ""
            ' No copy at another hour than the one set.
            NBackYesHere1 = True : NBackTimeComp = CByte((Now.Hour + 1) Mod 24)
            ' With the copy hour set one past the current one (at 23 h, Mod 24 gives 0), this tick
            ' only updates the clock label, in 12-hour hh:mm tt form.
            Tic("Tmrtime_Tick", Ventanas.Main.tmrtime)
            Assert.Equal(Format(TimeOfDay, "hh:mm tt"), Ventanas.Main.LblHora.Text)
            Assert.Empty(IO.Directory.GetFiles(Carpeta & "Backup"))
            ' Now the copy hour is the current hour, so the next tick writes the copy.
            NBackTimeComp = CByte(Now.Hour)
            Tic("Tmrtime_Tick", Ventanas.Main.tmrtime)
            Dim copia As String = IO.Directory.GetFiles(Carpeta & "Backup").Single()
            Assert.EndsWith("Htl7.sql", copia)
            Dim texto As String = IO.File.ReadAllText(copia)
            ' The copy is an SQL dump: it holds the table definitions and the daily data table.
            Assert.Contains("CREATE TABLE `banco`", texto)
            Assert.Contains("dailydat", texto)
            IO.File.Delete(copia)
            ' After the copy is deleted, another tick in the same hour writes none, so the copy is
            ' made once per scheduled hour.
            Tic("Tmrtime_Tick", Ventanas.Main.tmrtime)
            Assert.Empty(IO.Directory.GetFiles(Carpeta & "Backup"))
        Finally
            NBackYesHere1 = CBool(antes(0)) : NBackTimeComp = CByte(antes(1))
            RutaBackup.Length = 0 : RutaBackup.Append(CStr(antes(2)))
        End Try
    End Sub

    <Fact>
    Public Sub ElAvisoDeLaEmpresaSeAchicaHastaDetenerseYLuegoSeOculta()
        Dim m As Main = Ventanas.Main
        ' Tic calls the handler directly, so it runs even with the timer disabled. Starting from a
        ' Tag of 24, one tick leaves the font at 16 with the label still shown.
        m.TMRENVOCA.Enabled = False
        m.TMRENVOCA.Tag = 24
        Tic("TMRENVOCA_Tick", m.TMRENVOCA)
        Assert.Equal(16, CInt(m.lblconfiguration.Font.Size))
        Assert.True(m.lblconfiguration.Visible)
        m.TMRENVOCA.Enabled = True
        Tic("TMRENVOCA_Tick", m.TMRENVOCA)
        ' A further tick with the timer enabled stops the timer and leaves the font at 16, so the
        ' shrinking stops there.
        Assert.False(m.TMRENVOCA.Enabled)
        Assert.Equal(16, CInt(m.lblconfiguration.Font.Size))
        ' The clock's tick hides it once the animation is over, except while on a branch.
        Tic("Tmrtime_Tick", m.tmrtime)
        Assert.False(m.lblconfiguration.Visible)
    End Sub

    <Fact>
    Public Sub LaBarraDeHerramientasAbreLoMismoQueSusMenus()
        Dim m As Main = Ventanas.Main
        ' No operator or station is on shift, so the lobby button below must refuse to open.
        OperadorDiariodeTurno = "" : EstacionDiarioTurno = ""
        ' Each toolbar button is mapped to the window type its menu opens, and the same permission
        ' prompt answer is given to each.
        Dim botones As New Dictionary(Of ToolStripItem, Type) From {
            {m.ToolStripButton4, GetType(Restaurantset)}, {m.ToolStripButton5, GetType(Huespedes)},
            {m.mncolor, GetType(Habitaciones)}, {m.ToolStripButton1, GetType(Mantenimiento)},
            {m.TlRepHot, GetType(RepHoteleria)}}
        For Each b As KeyValuePair(Of ToolStripItem, Type) In botones
            Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
            d.Ejecutar(Sub() b.Key.PerformClick())
            ' A window may open as an MDI child of Main rather than at the top level, so both
            ' lists are searched.
            Assert.Contains(Application.OpenForms.Cast(Of Form)().Concat(m.MdiChildren), Function(f) f.GetType() Is b.Value AndAlso f.Visible)
            ' Closed after each button, so the next check cannot be met by a window an earlier
            ' button opened.
            CerrarVentanas(hijas:=True, instancias:=True)
        Next
        ' The lobby asks for the shift first, as its menu does.
        Dim lobby As New Dialogos
        lobby.Ejecutar(Sub() m.btninicia.PerformClick())
        Assert.Equal({"¡No hay Operador ni Caja en turno!" & vbCrLf & "Ingrese por Caja y Operador para iniciar el turno."}, lobby.Mensajes)
    End Sub

    <Fact>
    Public Sub FinalizarLaConexionConLaSucursalVuelveALaEmpresaSoloSiSeConfirma()
        Dim m As Main = Ventanas.Main
        Try
            soy_sucursal = True
            m.Lblsuc.Text = "SUCURSAL ESTE"
            m.BtnFinSucursal.Visible = True
            ' Answering No must leave the branch connection, its label and the flag untouched.
            Dim d As New Dialogos With {.Respuesta = DialogResult.No}
            d.Ejecutar(Sub() m.BtnFinSucursal.PerformClick())
            Assert.Equal({"¿Desea finalizar la conexión con la Sucursal?"}, d.Mensajes)
            Assert.True(soy_sucursal)
            Assert.Equal("SUCURSAL ESTE", m.Lblsuc.Text)
            d.Respuesta = DialogResult.Yes
            ' Turned off first, so the check below shows that confirming turns the company notice
            ' animation back on.
            m.TMRENVOCA.Enabled = False
            d.Ejecutar(Sub() m.BtnFinSucursal.PerformClick())
            Assert.False(soy_sucursal)
            Assert.Equal("", m.Lblsuc.Text)
            Assert.False(m.BtnFinSucursal.Visible)
            ' Confirming clears the branch state, hides the button and shows the current company
            ' in lblconfiguration.
            Assert.StartsWith("Empresa Actual: ", m.lblconfiguration.Text)
            Assert.True(m.TMRENVOCA.Enabled)
        Finally
            soy_sucursal = False : m.BtnFinSucursal.Visible = False
        End Try
    End Sub

    <Fact>
    Public Sub LasVentanasQueLeenSusRecursosSeCreanYSeMuestran()
        ' Every window whose designer code reads its own resources (resources.GetObject).
        Dim ventanas() As Type = {GetType(AdminProceso), GetType(AjustesAll), GetType(AutoPagoPedido), GetType(BalStreCon),
            GetType(BuscaFacil), GetType(Busqueda), GetType(CheckInOutDone), GetType(ComandasPantalla), GetType(EditAreas),
            GetType(EditChangeHabit), GetType(Emisiones), GetType(FindInDocs), GetType(Htabla), GetType(HuellaReader),
            GetType(Huespedes), GetType(ListOc), GetType(Lobby), GetType(Main), GetType(Mantenimiento), GetType(mesoneros),
            GetType(RecepcInven), GetType(Renovar), GetType(RepHoteleria), GetType(Reportes), GetType(Restaurantset),
            GetType(Setup), GetType(Vehiculos), GetType(iServicios)}
        ' Failures are gathered instead of asserted one at a time, so one run reports every window
        ' that breaks.
        Dim fallas As New List(Of String)
        For Each t As Type In ventanas
            Dim d As New Dialogos
            d.Ejecutar(Sub()
                           Dim f As Form = Nothing
                           Try
                               ' Activator wraps exceptions thrown by a constructor in
                               ' TargetInvocationException. The Catch unwraps it so the real cause
                               ' is reported.
                               f = CType(Activator.CreateInstance(t), Form)
                               f.Show()
                               ' Each picture and icon its resources hold can be read.
                               For Each r As DictionaryEntry In New ComponentModel.ComponentResourceManager(t).GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, True)
                                   If r.Value Is Nothing OrElse (TypeOf r.Value Is Image AndAlso CType(r.Value, Image).Width = 0) OrElse (TypeOf r.Value Is Icon AndAlso CType(r.Value, Icon).Width = 0) Then fallas.Add(t.Name & ": " & CStr(r.Key))
                               Next
                           Catch ex As Exception
                               Dim e As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                               fallas.Add(t.Name & ": " & e.GetType().Name & " " & e.Message)
                           Finally
                               ' Closed and disposed even after a failure, so a broken window does
                               ' not stay open for the next type.
                               If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close() : f.Dispose()
                           End Try
                       End Sub)
        Next
        ' The splash runs the whole start of the program once shown; it is drawn instead.
        Using s As New splash, imagen As New Bitmap(s.Width, s.Height)
            s.DrawToBitmap(imagen, New Rectangle(Point.Empty, s.Size))
        End Using
        Assert.Empty(fallas)
        ' Images of the program's own resources, as the windows take them.
        Assert.NotNull(Hotel.My.Resources.Resources.accept)
        Assert.NotNull(Hotel.My.Resources.Resources._error)
        Assert.NotNull(Hotel.My.Resources.Resources.flag_green)
        Assert.NotNull(Hotel.My.Resources.Resources._16__Print_preview_)
    End Sub

    <Fact>
    Public Sub LaListaDePreciosEnXmlSeLeeComoXml()
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pventa1,pmoneydif) VALUES('XML-1','CAFE & LECHE XML',12,0)")
        ' Argument 2 produces the XML list. The file is named PRD plus RifEmpresa, under the
        ' workstation path.
        Assert.True(MakeListProdTXTorXML(2))
        Dim x As New Xml.XmlDocument
        ' Backslashes are turned into the platform's separator, so the path also resolves where
        ' the separator is "/".
        x.Load((RutaLocal.ToString & "PRD" & RifEmpresa.ToString & ".xml").Replace("\"c, IO.Path.DirectorySeparatorChar))
        ' The "&" in the description must be escaped for Load to succeed; InnerText gives it back
        ' unescaped.
        Assert.Equal("CAFE & LECHE XML", x.SelectSingleNode("/Productos/Producto[Codigo='XML-1']/Descripcion").InnerText)
    End Sub
End Class
