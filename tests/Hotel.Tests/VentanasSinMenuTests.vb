
''' <summary>
''' The windows no menu opens, shown as their callers set them up: Reservaciones (its
''' availability query, the reservation and its room with its plan), AdminProceso taking a
''' reservation from Reservaciones, and Pagos paying and issuing a sale handed by ventas.
''' </summary>
<Collection("BaseDeDatos")>
Public Class VentanasSinMenuTests
    Implements IDisposable
    ''' <summary>
    ''' Shared database fixture from the "BaseDeDatos" collection; Valor runs each statement and,
    ''' for selects, hands back the single value the assertions read.
    ''' </summary>
    Private ReadOnly bd As BaseDePruebas
    ''' <summary>
    ''' A fresh folder under the temp path for each test instance, named with a 32-digit hyphen-free
    ''' GUID. It ends in a backslash because it goes into RutaMain and is joined directly with
    ''' EmpFolder and "Data".
    ''' </summary>
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "sinmenu" & Guid.NewGuid.ToString("N")) & "\"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this setup runs before each one.
    ''' CargarSetupValues must succeed first, because everything after it reads the loaded settings.
    ''' RutaMain is emptied and refilled in place, so the program's base path points at the
    ''' temporary folder.
    ''' </summary>
    Public Sub New(ByVal bd As BaseDePruebas)
        Me.bd = bd
        Assert.True(CargarSetupValues())
        RutaMain.Length = 0 : RutaMain.Append(Carpeta)
        IO.Directory.CreateDirectory(Carpeta & EmpFolder & "Data")
        ' Puts the daily row keyed 10 at state 0 and dated today, so the windows opened below work
        ' on the current day.
        bd.Valor("UPDATE dailydat SET destadodia=0, dfecha1=CURDATE() WHERE ddecovi=10")
        OperadorDiariodeTurno = "CAJERO1" : EstacionDiarioTurno = "CAJA1"
        ' The same user name is typed into the Password window in the Pagos test, so the two must
        ' match.
        bd.Usuario("VS-SUPERVISOR")
        ' The main window must exist before its header is refreshed and its cash date label is set
        ' to today in dd/MM/yyyy form.
        MostrarMain()
        With Ventanas
            .Main.UpdateHeres()
            .Main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        End With
    End Sub

    ''' <summary>
    ''' Runs after every test: it closes whatever windows were opened and then drops their
    ''' references. This keeps a closed form from one test from being held into the next. The
    ''' temporary folder and everything in it is deleted last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarVentanas()
        With Ventanas
            .Habitaciones = Nothing : .Planes = Nothing : .Reservaciones = Nothing : .AdminProceso = Nothing
            .fmanual = Nothing : .Pagos = Nothing : .ventas = Nothing : .Restaurantset = Nothing : .Password = Nothing
        End With
        IO.Directory.Delete(Carpeta, True)
    End Sub

    <Fact>
    Public Sub ReservacionesConsultaReservaEIncluyeLaHabitacionConSuPlan()
        ' Plan with pt1 = 100, for type 12. The room below uses this plan, so its night price in
        ' the reservation is expected to be 100.
        bd.Valor("INSERT INTO planes(paplica,pdes,pt1,pt2,piva,pmoneydif) VALUES(12,'PLAN VS',100,90,0,0)")
        ' The highest plan id is the row just inserted.
        Dim plan As String = CStr(bd.Valor("select max(pidplan) from planes"))
        bd.Valor("INSERT INTO habitas(hcode,htipo,hcat,hdes,hidplan,hstatusbusy,hclean,hreserva) VALUES('VS-101',5,12,'SALA VS'," & plan & ",0,0,0)")
        Dim r As Reservaciones = Ventanas.Reservaciones
        Dim d As New Dialogos
        ' Pasos answers the child windows in the order the buttons open them. Habitaciones selects
        ' the row whose column 0 is VS-101, and Planes selects the row whose pidplan is the new
        ' plan.
        d.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Habitaciones", Sub(f)
                                 Dim h As Habitaciones = CType(f, Habitaciones)
                                 Fila(h.db1, 0, "VS-101")
                                 h.tlseleccionar.PerformClick()
                             End Sub},
            {"Planes", Sub(f)
                           Dim p As Planes = CType(f, Planes)
                           Fila(p.dbtabla, "pidplan", plan)
                           p.tlseleccionar.PerformClick()
                       End Sub}})
        Dim libres As New List(Of String)
        ' Starts at -1 so that, if the tab is never read, the later check for index 0 fails.
        Dim enPaso1 As Integer = -1
        ' Ejecutar runs the steps while collecting every message box text into d.Mensajes.
        d.Ejecutar(Sub()
                       r.Show()
                       ' The query: two nights for two adults; Enter walks its fields.
                       r.tlnuevaconsulta.PerformClick()
                       r.date2cn.Value = r.date1cn.Value.AddDays(2)
                       r.nhuespedadulto.Value = 2
                       ' Enter on the room-count field must move focus to the adult-guest field,
                       ' as the next assertion checks.
                       Tecla(r.nhabitacn, Chr(13))
                       Assert.Same(r.nhuespedadulto, r.ActiveControl)
                       r.tlcheck.PerformClick()
                       ' Keeps column 0 of the availability grid before the reservation goes on,
                       ' so the " Disponibles" row for type 5, category 12 can be checked
                       ' afterwards.
                       libres.AddRange(r.dbx.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)))
                       r.tloksi.PerformClick()
                       r.txtnombre.Text = "CLIENTE VS"
                       r.txtnhuesped.Text = "HUESPED VS"
                       ' Step 2 needs step 1 saved first.
                       Entrar(r.TabReserva2)
                       enPaso1 = r.tab2.SelectedIndex
                       ' Saving step 1 creates the prereserv row and fills lblidreserva, which the
                       ' database checks below use.
                       r.tlsave.PerformClick()
                       ' Type 5 and category 12 match the room inserted above, so the availability
                       ' check can find VS-101.
                       r.cmbtipo.Text = TiposHabitacionesSTR(5)
                       r.cmbnrocamas.Text = CategoriasHabitacionesSTR(12)
                       r.Verificardisponibilidad()
                       r.btnhabita.PerformClick()
                       r.btnplan.PerformClick()
                       r.tlincluir.PerformClick()
                   End Sub)

        Assert.Contains(libres, Function(x) x.EndsWith(" " & TiposHabitacionesSTR(5) & " " & CategoriasHabitacionesSTR(12) & " Disponibles"))
        Assert.Contains("Antes de ir a los siguientes pasos de la Reserva es necesario Guardar en el Paso 1", d.Mensajes)
        Assert.Equal(0, enPaso1)
        Dim id As String = r.lblidreserva.Text
        ' Two nights from today give a check-out of today plus 2, written as yyyy-MM-dd by
        ' date(prchout). The expected row has 2 adults and 2 nights.
        Assert.Equal("CLIENTE VS|HUESPED VS|2|2|" & Today.AddDays(2).ToString("yyyy-MM-dd"),
                     CStr(bd.Valor("select concat_ws('|',prname,prnamehuesped,pradultos,prnoches,date(prchout)) from prereserv where prid=" & id)))
        ' The room taken with its plan's night price, locked for the stay; the reservation complete.
        Assert.Equal("VS-101|" & plan & "|100|2", CStr(bd.Valor("select concat_ws('|',ptnrohab,pplan,pprice,pnoche) from reservlst where pidpresereva=" & id)))
        ' Including the room locks it for this reservation exactly once.
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from habitalock where hnrohab='VS-101' and hidreserva=" & id)))
        ' The total is 100 per night × 2 nights = 200, and status 2 marks the reservation
        ' complete.
        Assert.Equal("2|200", CStr(bd.Valor("select concat_ws('|',prstatus,prtotal) from prereserv where prid=" & id)))
        Assert.Equal(1, r.dbreser.RowCount)
        Assert.Equal("100", r.lblporcent.Text)
    End Sub
    ''' <summary>
    ''' One exempt line of 100 with a discount of 10 gives a sale total of 90 and a discount label
    ''' of 10. Both are formatted with decTot decimals, as the window shows them.
    ''' </summary>
    <Fact>
    Public Sub AutoPagoMuestraElDescuentoTomadoDeLoExento()
        ' Using disposes the form when the test ends, since it is created here and not through
        ' Ventanas.
        Using a As New AutoPagoPedido
            a.IniciarGridPedido()
            a.db1.Rows.Add("1", "EX-1", "EXENTO", "100", "100", DevTaxNameSTR(0), "UNI", "", "", "0", "", "", "", "", "")
            a.lblmidesc.Text = "10"
            a.AutosumaFac()
            Assert.Equal(My_Formati(90, decTot, 1), a.lblTotalVenta.Text)
            Assert.Equal(My_Formati(10, decTot, 1), a.LblDesc1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AdminProcesoTomaLaReservaDesdeReservacionesYGuardaLaCuenta()
        ' The stay is one night: check-in today, check-out tomorrow.
        Dim hoy As String = Today.ToString("yyyy-MM-dd"), manana As String = Today.AddDays(1).ToString("yyyy-MM-dd")
        ' A complete reservation (status 2) not yet checked in (prcheck 0), with one room AP-201
        ' at 50 for one night.
        bd.Valor("INSERT INTO prereserv(prdatersv,prchin,prchout,prhin,prhout,prnoches,prnrohabita,pradultos,prname,prnamehuesped,prstatus,prcheck) VALUES('" & hoy & "','" & hoy & "','" & manana & "','130000','110000',1,1,2,'TITULAR AP','HUESPED AP',2,0)")
        Dim id As String = CStr(bd.Valor("select max(prid) from prereserv"))
        bd.Valor("INSERT INTO reservlst(pidpresereva,pdatereserva,pdatestart,pdatefinish,ptipo,pcate,pprice,pnoche,ptnrohab) VALUES(" & id & ",'" & hoy & "','" & hoy & "','" & manana & "',1,1,50,1,'AP-201')")
        Dim a As AdminProceso = Ventanas.AdminProceso
        ' Zero here, whereas the service test below puts the account id in this label before Show.
        a.lblllamada.Text = "0"
        Dim d As New Dialogos
        ' btnreserva opens Reservaciones. There the row whose column 1 holds the new id is
        ' selected, clicked and confirmed with Enter, which hands the reservation back to
        ' AdminProceso.
        d.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Reservaciones", Sub(f)
                                  Dim r As Reservaciones = CType(f, Reservaciones)
                                  Fila(r.db1, 1, id)
                                  Clic(r.db1)
                                  Tecla(r.db1, Chr(13))
                              End Sub}})
        Dim enPaso1 As Integer = -1
        d.Ejecutar(Sub()
                       a.Show()
                       a.cmbestadia.Text = EstadiasSTR(1)
                       a.btnreserva.PerformClick()
                       ' As in Reservaciones, the client tab cannot be entered before step 1 is
                       ' saved, so the index read next stays 0.
                       Entrar(a.tcliente)
                       enPaso1 = a.tab2.SelectedIndex
                       ' Saving turns the reservation into the account, and the "Cuenta
                       ' Modificada" message confirms it.
                       a.tlsave.PerformClick()
                       Entrar(a.tcheckout)
                   End Sub)
        Assert.Equal(id, a.lblidreserva.Text)
        Assert.Equal(0, enPaso1)
        Assert.Contains("Antes de ir a los siguientes pasos de la Reserva es necesario Guardar en el Paso 1", d.Mensajes)
        Assert.Contains("¡Cuenta Modificada Satisfactoriamente!", d.Mensajes)
        ' The reservation became the account (checked, from itself), its guest and room kept.
        Assert.Equal("1|" & id & "|HUESPED AP", CStr(bd.Valor("select concat_ws('|',prcheck,pridreservaantes,prnamehuesped) from prereserv where prid=" & id)))
        Assert.Equal("AP-201", CStr(bd.Valor("select group_concat(ptnrohab) from reservlst where pidpresereva=" & id)))
        ' The room lock for AP-201 now carries account status 1.
        Assert.Equal("AP-201|1", CStr(bd.Valor("select group_concat(concat_ws('|',hnrohab,hstatcta)) from habitalock where hidreserva=" & id)))
    End Sub
    <Fact>
    Public Sub AdminProcesoCuentaLaReservaQueQuedaDentroDeLasFechasPedidas()
        ' A room booked from day 2 to day 4 is taken for a stay asked from day 1 to day 5.
        Dim d As Date = Today
        ' Id 9901 needs no prereserv row, because the count reads reservlst by dates, type 7 and
        ' category 17.
        bd.Valor("INSERT INTO reservlst(pidpresereva,pdatestart,pdatefinish,ptipo,pcate,ptnrohab) VALUES(9901,'" & d.AddDays(2).ToString("yyyy-MM-dd") & "','" & d.AddDays(4).ToString("yyyy-MM-dd") & "',7,17,'AP-301')")
        ' The dates go in as CStr of a Date, the same string form the window passes.
        Assert.Equal(1, Ventanas.AdminProceso.ObtieneReservasFecha(CStr(d.AddDays(1)), CStr(d.AddDays(5)), 7, 17))
    End Sub
    ''' <summary>
    ''' With d 300 days out, the booking inserted by the previous test (days 2 to 4) lies outside
    ''' this query as well.
    ''' </summary>
    <Fact>
    Public Sub AdminProcesoNoCuentaLaReservaQueEmpiezaElDiaDeSalida()
        ' A room booked from day 302 to day 304 is free for a stay that leaves on day 302.
        Dim d As Date = Today.AddDays(300)
        bd.Valor("INSERT INTO reservlst(pidpresereva,pdatestart,pdatefinish,ptipo,pcate,ptnrohab) VALUES(9902,'" & d.AddDays(2).ToString("yyyy-MM-dd") & "','" & d.AddDays(4).ToString("yyyy-MM-dd") & "',7,17,'AP-302')")
        ' The stay runs from day 300 to day 302 and the booking starts on day 302. A shared
        ' check-out and start day is not an overlap, so the count is 0.
        Assert.Equal(0, Ventanas.AdminProceso.ObtieneReservasFecha(CStr(d), CStr(d.AddDays(2)), 7, 17))
    End Sub
    <Fact>
    Public Sub AdminProcesoNoVuelveASumarLoPercibidoAlRecalcular()
        Dim hoy As String = Today.ToString("yyyy-MM-dd"), manana As String = Today.AddDays(1).ToString("yyyy-MM-dd")
        ' Status 2 and already checked in (prcheck 1), so FindCuentaLocal can open it as an
        ' account.
        bd.Valor("INSERT INTO prereserv(prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,prname,prstatus,prcheck) VALUES('" & hoy & "','" & hoy & "','" & manana & "',1,1,1,'TITULAR B5',2,1)")
        Dim id As String = CStr(bd.Valor("select max(prid) from prereserv"))
        ' One night of 100 and a service of 10, both taxed in band 5 (Percibido).
        bd.Valor("INSERT INTO reservlst(pidpresereva,pdatestart,pdatefinish,ptipo,pcate,pprice,pnoche,ptax,ptnrohab) VALUES(" & id & ",'" & hoy & "','" & manana & "',1,1,100,1,5,'B5-101')")
        ' The service is posted to the account by putting the account id in lmesa and the hotel
        ' place type, from DevTiposPuestosINT("H"), in ltipoi. Tax band 5 is in liva.
        bd.Valor("INSERT INTO npedido(lmesa,ltipoi,lcuenta,lcant,lcode,ldescribe,lprecio,lsubtotal,liva,lcosto) VALUES(" & id & "," & DevTiposPuestosINT("H") & ",1,1,'B5-SERV','SERVICIO B5',10,10,5,0)")
        Dim a As AdminProceso = Ventanas.AdminProceso
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       a.Show()
                       ' The account is loaded and then recalculated, so band 5 is summed once on
                       ' load and again in SumarCuentas.
                       a.FindCuentaLocal(CInt(id))
                       a.SumarCuentas()
                   End Sub)
        ' Band 5 must hold 100 + 10 = 110. A second addition on recalculating would show 220.
        Assert.Equal(My_Formati(110, decTot, 1), a.lbltbb5.Text)
    End Sub
    <Fact>
    Public Sub ReservacionesCuentaLaHabitacionYaIncluidaPeroNoLaQueEmpiezaElDiaDeSalida()
        ' A Salon Septuple taken from day 200 to day 202, in the database and in the room list.
        Dim d As Date = Today.AddDays(200)
        ' Dates go into SQL as yyyy-MM-dd.
        Dim ymd = Function(x As Date) x.ToString("yyyy-MM-dd")
        bd.Valor("INSERT INTO prereserv(prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,prname,prstatus,prcheck) VALUES(CURDATE(),'" & ymd(d) & "','" & ymd(d.AddDays(2)) & "',2,1,1,'TITULAR VS',2,0)")
        Dim id As Integer = CInt(bd.Valor("select max(prid) from prereserv"))
        bd.Valor("INSERT INTO reservlst(pidpresereva,pdatestart,pdatefinish,ptipo,pcate,ptnrohab) VALUES(" & id & ",'" & ymd(d) & "','" & ymd(d.AddDays(2)) & "',4,9,'VS-401')")
        Dim r As Reservaciones = Ventanas.Reservaciones
        Dim dl As New Dialogos
        dl.Ejecutar(Sub()
                        r.Show()
                        ' FindReservaX fills dbreser from reservlst, so the room list holds VS-401
                        ' with the same dates as the database.
                        r.FindReservaX(id)
                    End Sub)
        Assert.Equal(1, r.dbreser.RowCount)
        ' A stay spanning it is counted; a stay leaving on the day it starts is not.
        Assert.Equal(1, r.ObtieneReservasFechaMontada(CStr(d.AddDays(-1)), CStr(d.AddDays(3)), 4, 9))
        ' A stay from day 198 to day 200 leaves on the day the room is taken. It is counted
        ' neither from the room list (Montada) nor from the database.
        Assert.Equal(0, r.ObtieneReservasFechaMontada(CStr(d.AddDays(-2)), CStr(d), 4, 9))
        Assert.Equal(0, r.ObtieneReservasFecha(CStr(d.AddDays(-2)), CStr(d), 4, 9))
    End Sub
    ''' <summary>
    ''' An account stored in the main currency and worked in USD at 40, with the services SV-1 and SV-2:
    ''' the window that abrir opens on it (its services grid and remove button) removes SV-1, and SV-2
    ''' keeps its stored price, total and cost.
    ''' </summary>
    Private Sub QuitaUnServicioYDejaElOtroConSuPrecioGuardado(ByVal prstatus As Integer, ByVal prcheck As Integer, ByVal abrir As Func(Of String, (Servicios As DataGridView, Quitar As ToolStripItem)))
        ' Currency 1 becomes USD at 40 both ways, and flags hinv19 and hinv22 are turned on. All
        ' of this changes shared setup, hence the Finally below.
        bd.Valor("UPDATE otrmoney SET vnomb1='USD', vcambioa1=40, vcambiob1=40 WHERE vdecov=10")
        bd.Valor("UPDATE fijos SET hinv19=1, hinv22=1 WHERE hdecov=10")
        ' The Finally restores the currency and flags even when an assertion fails, so later tests
        ' in the collection see the original setup.
        Try
            ' Settings and exchange rates are reloaded so the program's globals pick up the rows
            ' just changed.
            Assert.True(CargarSetupValues())
            ReCargarTasasdeCambio()
            ' prmon1 = 0 stores the account in the main currency while the worked currency is USD.
            bd.Valor("INSERT INTO prereserv(prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,prname,prstatus,prcheck,prmon1) VALUES(CURDATE(),CURDATE(),CURDATE()+INTERVAL 1 DAY,1,1,1,'TITULAR SV'," & prstatus & "," & prcheck & ",0)")
            Dim id As String = CStr(bd.Valor("select max(prid) from prereserv"))
            ' Two services of type 4 on the account: SV-1 at 100 with cost 40, and SV-2 at 200
            ' with cost 80.
            bd.Valor("INSERT INTO npedido(lmesa,ltipoi,lcuenta,lcant,lcode,ldescribe,lprecio,lsubtotal,liva,lcosto) VALUES" &
                     "(" & id & ",4,1,1,'SV-1','LAVANDERIA',100,100,0,40),(" & id & ",4,1,1,'SV-2','TRASLADO',200,200,0,80)")
            Dim d As New Dialogos
            d.Ejecutar(Sub()
                           ' abrir opens the window and returns its services grid and remove
                           ' button, so the same steps serve Reservaciones and AdminProceso.
                           Dim v = abrir(id)
                           Fila(v.Servicios, 1, "SV-1")
                           Clic(v.Servicios)
                           v.Quitar.PerformClick()
                       End Sub)
            Assert.Contains("¡Servicio Removido Satisfactoriamente!", d.Mensajes)
            ' Only SV-2 must remain, with its inserted price, subtotal and cost. None of them is
            ' rewritten through the rate of 40.
            Assert.Equal("SV-2|200|200|80", CStr(bd.Valor("select group_concat(concat_ws('|',lcode,0+lprecio,0+lsubtotal,0+lcosto)) from npedido where ltipoi=4 and lcode like 'SV-%' and lmesa=" & id)))
        Finally
            ' Back to an empty second currency with zero rates and both flags off, then reloaded
            ' the same way as above.
            bd.Valor("UPDATE otrmoney SET vnomb1='', vcambioa1=0, vcambiob1=0 WHERE vdecov=10")
            bd.Valor("UPDATE fijos SET hinv19=0, hinv22=0 WHERE hdecov=10")
            CargarSetupValues()
            ReCargarTasasdeCambio()
        End Try
    End Sub
    <Fact>
    Public Sub ReservacionesQuitaUnServicioYDejaLosOtrosConSuPrecioGuardado()
        ' Status 1, not checked in. Reservaciones loads the reservation itself through
        ' FindReservaX.
        QuitaUnServicioYDejaElOtroConSuPrecioGuardado(1, 0, Function(id)
                                                                Dim r As Reservaciones = Ventanas.Reservaciones
                                                                r.Show()
                                                                r.FindReservaX(CInt(id))
                                                                Return (r.dbservicios, r.tlquitaservicio)
                                                            End Function)
    End Sub
    <Fact>
    Public Sub AdminProcesoQuitaUnServicioYDejaLosOtrosConSuPrecioGuardado()
        ' Status 3 and checked in. The account id is placed in lblllamada before Show, and no find
        ' call follows.
        QuitaUnServicioYDejaElOtroConSuPrecioGuardado(3, 1, Function(id)
                                                                Dim a As AdminProceso = Ventanas.AdminProceso
                                                                a.lblllamada.Text = id
                                                                a.Show()
                                                                Return (a.dbservicios, a.tlquitaservicio)
                                                            End Function)
    End Sub
    <Fact>
    Public Sub ReservacionesGuardaLaDireccionQueTerminaEnBarraInvertida()
        Dim r As Reservaciones = Ventanas.Reservaciones
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       r.Show()
                       r.tlnew.PerformClick()
                       r.date2.Value = r.date1.Value.AddDays(1)
                       r.txtnombre.Text = "CLIENTE BARRA"
                       ' In Visual Basic "\" is a literal backslash, so the address is stored and
                       ' read back exactly, ending in a backslash.
                       r.txtdir.Text = "CALLE 5\"
                       r.txtnhuesped.Text = "HUESPED BARRA"
                       r.tlsave.PerformClick()
                   End Sub)
        Assert.Contains("¡Reservación Creada Satisfactoriamente!", d.Mensajes)
        ' The new reservation id is read from the window after saving.
        Assert.Equal("CALLE 5\|HUESPED BARRA", CStr(bd.Valor("select concat_ws('|',prdir,prnamehuesped) from prereserv where prid=" & r.lblidreserva.Text)))
    End Sub
    <Fact>
    Public Sub PagosCobraLaVentaQueLeDaVentasYLaEmiteFacturadaAMano()
        ' Price 115 with tax band 1 and a stock of 10, so selling 2 should leave 8.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pventa1,piva,pexiste,pcosto,pmedida,pdepartamento) VALUES('VS-PLATO','PLATO VS',115,1,10,40,'UND','COMIDAS')")
        ' This station may invoice (by hand, no printer needed).
        EquipoFacturaCon("")
        ' telefono starts as "x" so that a swallowed keystroke shows up as Chr(0). enContado
        ' starts as False so it must be set by the Pagos step.
        Dim efectivo As String = "", telefono As Char = "x"c, enContado As Boolean = False
        Dim d As New Dialogos
        ' The windows answer in turn. Password identifies the supervisor. ventas orders two dishes
        ' and opens Pagos. Pagos pays in cash and asks for a manual invoice. fmanual takes the
        ' number VS-7001.
        d.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Password", Sub(f) Identificarse(CType(f, Password), "VS-SUPERVISOR")},
            {"ventas", Sub(f)
                           Dim vt As ventas = CType(f, ventas)
                           Pedir(vt, "VS-PLATO", "2")
                           ' The sale goes to the payment screen as ventas hands it to PagoNew.
                           Dim pg As Pagos = Ventanas.Pagos
                           ' Tag and lblllamada are set as ventas sets them before PagoNew. The
                           ' integer 0 becomes the text "0".
                           pg.Tag = ""
                           pg.lblllamada.Text = 0
                           pg.ShowDialog()
                           ' ventas is closed here only if the payment left it open.
                           If vt.Visible Then vt.Close()
                       End Sub},
            {"Pagos", Sub(f)
                          Dim pg As Pagos = CType(f, Pagos)
                          ' The cash button fills lblcash with the amount due, which is read for
                          ' the 230 check.
                          pg.btncash.PerformClick()
                          efectivo = pg.lblcash.Text
                          ' The key typed into the phone field must be rejected, which leaves
                          ' KeyChar as Chr(0).
                          telefono = Tecla(pg.txttelcaja, "x"c).KeyChar
                          ' No customer, no credit: the sale stays a cash one.
                          Entrar(pg.TabPage4)
                          enContado = pg.tabformasp.SelectedTab Is pg.TabPage3
                          pg.FacturadoManualmenteToolStripMenuItem.PerformClick()
                      End Sub},
            {"fmanual", Sub(f)
                            Dim m As fmanual = CType(f, fmanual)
                            m.TxtNumero.Text = "VS-7001"
                            m.BtnAceptar.PerformClick()
                        End Sub}})
        ' Opens table 11 and drives the dialogs above. The sale is later found by its fmensaje
        ' 'Mesa 11'.
        AbrirMesa(d, "11")
        ' 2 × 115 = 230 paid in cash, with the tax already inside the price.
        Assert.Equal(230.0, NumeroDe(efectivo))
        Assert.Equal(Chr(0), telefono)
        Assert.True(enContado)
        Assert.Contains("¡Debe existir un cliente con un limite de credito asignado!", d.Mensajes)
        ' 2 x 115 with its tax inside, paid in cash and stored with the number written by hand.
        Dim pedido As String = CStr(bd.Valor("select fpedid from ventas where fmensaje='Mesa 11' order by id desc limit 1"))
        ' The stored sale carries the hand-written number, the total 230 and the cash condition.
        Assert.Equal("VS-7001|230|CONTADO", CStr(bd.Valor("select concat_ws('|',fnumero,ftotal,fcondicion) from ventas where fpedid=" & pedido)))
        ' The payment rows of the order add up to the full 230.
        Assert.Equal(230.0, CDbl(bd.Valor("select sum(smontoa) from ispagos where sidped=" & pedido)))
        ' Stock went from 10 to 8 after the two units sold.
        Assert.Equal(8.0, CDbl(bd.Valor("select pexiste from productos where pcode='VS-PLATO'")))
    End Sub
End Class
