
''' <summary>
''' The hotel: the lobby and its reservation (rooms, plan, holder), check-in, the account's bill and
''' check-out; the reservation schemes, parking, guests, vehicles, rooms, price plans, maintenance
''' and the hotel report, each started from its menu item or toolbar button.
''' </summary>
<Collection("BaseDeDatos")>
Public Class HoteleriaTests
    Implements IDisposable
    ''' <summary>
    ''' The database fixture shared by the "BaseDeDatos" collection. Every query of these tests goes
    ''' through its Valor, both the inserts that set up a case and the reads of the single value an
    ''' assertion checks. Because xUnit runs the tests of one collection one after another, the
    ''' max(id) reads that follow each insert find the row just written.
    ''' </summary>
    Private ReadOnly bd As BaseDePruebas
    ''' <summary>
    ''' A folder of its own under the temp directory for each instance, made unique by a GUID in "N"
    ''' form (32 hex digits, no dashes). xUnit builds a new instance for every test, so no test sees
    ''' another's files. The trailing backslash lets the constructor join it with EmpFolder and
    ''' "Data" by plain concatenation.
    ''' </summary>
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "hotel" & Guid.NewGuid.ToString("N")) & "\"

    ''' <summary>
    ''' Sets the program's shared globals before each test, in an order that matters. Setup values
    ''' load first, and the test fails at once if they cannot. The paths are then pointed at
    ''' Carpeta, the flags and the shift's operator and station are reset, and leftover windows are
    ''' closed before the main window is shown. That way every job opens its windows inside a fresh
    ''' main window.
    ''' </summary>
    Public Sub New(ByVal bd As BaseDePruebas)
        Me.bd = bd
        Assert.True(CargarSetupValues())
        ' RutaMain is emptied and refilled in place rather than replaced, so all code holding that
        ' same builder reads the new root.
        RutaMain.Length = 0 : RutaMain.Append(Carpeta)
        EmpFolder = "Sede1\"
        ' Creates Carpeta\Sede1\Data, the folder built from the root and EmpFolder, so the program
        ' finds its company data folder existing.
        IO.Directory.CreateDirectory(Carpeta & EmpFolder & "Data")
        ' Saved before the next line clears RutaLocal, because Dispose puts this value back.
        RutaLocalAntes = RutaLocal.ToString
        RutaLocal.Length = 0 : RutaLocal.Append(Carpeta)
        ' Resets the branch, location and safe-mode flags that an earlier test or run may have
        ' left set.
        soy_sucursal = False : WhereIam = False : WhitoutSafe = False
        OperadorDiariodeTurno = "CAJERO1" : EstacionDiarioTurno = "CAJA1"
        ' The test user, the same name that Clave types into the permission prompt.
        bd.Usuario("PRUEBAHOTEL")
        CerrarVentanas()
        MostrarMain()
        ' Gives the main window today's date in dd/MM/yyyy and the state "Iniciado", so every test
        ' starts from the same shown day.
        Ventanas.Main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        Ventanas.Main.lblestado.Text = "Iniciado"
    End Sub

    ''' <summary>
    ''' Runs after each test: closes its windows, removes its folder and restores RutaLocal. It only
    ''' touches state that the constructor changed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarVentanas()
        Try
            ' The True removes the folder with all its contents. Any failure, such as a file still
            ' held open, is swallowed, so cleanup never fails a passed test.
            IO.Directory.Delete(Carpeta.TrimEnd("\"c), True)
        Catch ex As Exception
        End Try
        RutaLocal.Length = 0 : RutaLocal.Append(RutaLocalAntes)
    End Sub

    ''' <summary>
    ''' Assigned once in the constructor, before RutaLocal is overwritten, and read only by Dispose.
    ''' </summary>
    Private ReadOnly RutaLocalAntes As String

    ''' <summary>Answers the permission prompt with the test's administrator.</summary>
    Private Shared Function Clave(ByVal f As Form) As Boolean
        ' Answers the Password prompt with the test user and Gestos' default password. It returns
        ' False for any other window, so the caller can try other answers.
        Return Gestos.Clave(f, "PRUEBAHOTEL")
    End Function

    ''' <summary>The windows a job opens answered with their steps, and the permission prompt always.</summary>
    Private Shared Function Pasos(ByVal porVentana As Dictionary(Of String, Action(Of Form))) As Func(Of Form, Boolean)
        ' The step table is wrapped once, so its set of windows already being answered lives as
        ' long as the returned function does.
        Dim resto As Func(Of Form, Boolean) = Gestos.Pasos(porVentana)
        ' Clave is tried first, and OrElse stops there for the permission prompt. Other windows go
        ' to the steps, which return False for types with no step, and Dialogos then closes them.
        Return Function(f As Form) Clave(f) OrElse resto(f)
    End Function

    Private Shared Function Sql(ByVal d As Date) As String
        ' Writes dates for the SQL literals of these tests: year first, on a 24-hour clock, with
        ' seconds. For example, 13:00 is written 13:00:00.
        Return d.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>A room (free and clean) and a price plan of its category; returns the plan's id.</summary>
    Private Function HabitacionConPlan(ByVal code As String, ByVal tipo As Integer, ByVal cat As Integer, ByVal noche As Double, Optional ByVal corta As Double = 0) As Integer
        ' pt1 is the nightly price and pt3 the short-stay price, as the nights test shows: a plan
        ' of 45 and 15 gives 180 for four nights and 15 for one short fraction. paplica holds the
        ' category.
        bd.Valor("INSERT INTO planes(paplica,pdes,pt1,pt3) VALUES(" & cat & ",'PLAN " & code & "'," & noche & "," & corta & ")")
        ' The id comes back as the highest pidplan. This is the row just inserted, since tests in
        ' this collection do not run in parallel.
        Dim plan As Integer = CInt(bd.Valor("select max(pidplan) from planes"))
        ' The room points at the new plan, with busy, clean and reservation all 0. The maintenance
        ' test treats hclean 0 as clean.
        bd.Valor("INSERT INTO habitas(hcode,htipo,hcat,hdes,hidplan,hstatusbusy,hclean,hreserva) VALUES('" & code & "'," & tipo & "," & cat & ",'HAB " & code & "'," & plan & ",0,0,0)")
        Return plan
    End Function

    Private Function Huesped(ByVal nombre As String, ByVal ci As String) As Integer
        ' Identification type 1, the given document number and a fixed birth date. The lobby and
        ' check-in pickers find the guest by the name or the number given here.
        bd.Valor("INSERT INTO huespedes(hnombre,htipoident,hidentifica,hage) VALUES('" & nombre & "',1,'" & ci & "','1980-05-05')")
        Return CInt(bd.Valor("select max(hid) from huespedes"))
    End Function

    ''' <summary>
    ''' A reservation of one room for the guest, as the reservation window leaves it once
    ''' formalized (status 2, its account waiting): returns the account's id.
    ''' </summary>
    Private Function Reserva(ByVal tipo As Integer, ByVal cat As Integer, ByVal plan As Integer, ByVal idhuesped As Integer, ByVal noches As Integer, ByVal precio As Double, Optional ByVal hab As String = "") As Integer
        ' Check-in is today at 13:00, and check-out is noches days later at 11:00. For example,
        ' noches 2 gives today 13:00 to the day after tomorrow at 11:00, the same hours the
        ' reservation window shows.
        Dim entra As Date = Today.AddHours(13), sale As Date = Today.AddDays(noches).AddHours(11)
        ' The reservation in status 2 for one room and one adult, with a total of precio × noches.
        ' For example, 50 × 2 = 100, the amount the billing test expects to be invoiced.
        bd.Valor("INSERT INTO prereserv(prdatersv,prchin,prchout,prnoches,prnrohabita,pradultos,pridcliente,prname,prcampo,prtotal,prstatus,printerno,pruser,pnewmodel) VALUES('" &
                 Sql(Now) & "','" & Sql(entra) & "','" & Sql(sale) & "'," & noches & ",1,1," & idhuesped & ",'TITULAR',1," & precio * noches & ",2,1,'PRUEBAHOTEL',1)")
        Dim idres As Integer = CInt(bd.Valor("select max(prid) from prereserv"))
        ' The account repeats the reservation's dates, type, category and plan, with ctotcuenta
        ' the stay's total and cotromonto the nightly price. ctnrohab stays empty unless hab is
        ' given, so most accounts have no room yet.
        bd.Valor("INSERT INTO cuentavinc(cidreserva,cdatereserva,cdatestart,cdatefinish,ctipo,ccate,cplan,cnoches,ctnrohab,ctotcuenta,cotromonto,ctwo,cadultos) VALUES(" &
                 idres & ",'" & Sql(Now) & "','" & Sql(entra) & "','" & Sql(sale) & "'," & tipo & "," & cat & "," & plan & "," & noches & ",'" & hab & "'," & precio * noches & "," & precio & ",1,1)")
        Dim cta As Integer = CInt(bd.Valor("select max(cctaid) from cuentavinc"))
        ' Links reservation, account and room for the stay, in line status 0. The lobby's
        ' occupied-room case passes hab so this line names its room.
        bd.Valor("INSERT INTO reservlstin(pidpresereva,pidcuenta,ptnrohab,pdatestart,pdatefinish,ptipo,pcate,pestadia,pstatus) VALUES(" &
                 idres & "," & cta & ",'" & hab & "','" & Sql(entra) & "','" & Sql(sale) & "'," & tipo & "," & cat & ",1,0)")
        ' Returns the account, not the reservation. Tests that need the reservation read
        ' cidreserva from cuentavinc.
        Return cta
    End Function

    ''' <summary>The account checked in: its room occupied and locked, its guest hosted in it.</summary>
    Private Sub Hospedada(ByVal cta As Integer, ByVal hab As String, ByVal idhuesped As Integer)
        ' Writes what a check-in leaves, field for field: the check-in test asserts the same room,
        ' cone 1, busy room, lock row with hstatcta 1, hosted guest and prstatus 3.
        bd.Valor("UPDATE cuentavinc SET ctnrohab='" & hab & "',cidtitular=" & idhuesped & ",cone=1 WHERE cctaid=" & cta)
        bd.Valor("UPDATE prereserv SET prstatus=3 WHERE prid=(select cidreserva from cuentavinc where cctaid=" & cta & ")")
        bd.Valor("UPDATE habitas SET hstatusbusy=1 WHERE hcode='" & hab & "'")
        ' The lock copies its room and dates from the account itself, so it always matches the
        ' stay Reserva recorded.
        bd.Valor("INSERT INTO habitalockin(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) SELECT cctaid,ctnrohab,cdatestart,cdatefinish,1 FROM cuentavinc WHERE cctaid=" & cta)
        bd.Valor("UPDATE huespedes SET hhospedado=1,hcuentaid=" & cta & " WHERE hid=" & idhuesped)
        ' The cross join is narrowed to one account and one guest, so exactly one hosted row is
        ' inserted, with the guest's name and age copied in.
        bd.Valor("INSERT INTO hostinhab(hidcta,hidhuesped,hnombre,hage,hnrohab,hfecharegistro,hfechasalida,hstatus) SELECT c.cctaid,h.hid,h.hnombre,h.hage,c.ctnrohab,c.cdatestart,c.cdatefinish,1 FROM cuentavinc c, huespedes h WHERE c.cctaid=" & cta & " AND h.hid=" & idhuesped)
    End Sub

    ''' <summary>
    ''' Opens the lobby from the main window's start button. It checks the reservations view first,
    ''' then the rooms view of the same grid.
    ''' </summary>
    <Fact>
    Public Sub ElLobbyListaLasReservasYLasHabitaciones()
        Dim plan As Integer = HabitacionConPlan("LB-1", 2, 3, 40)
        Dim cta As Integer = Reserva(2, 3, plan, Huesped("HUESPED LOBBY", "LB100"), 2, 40)
        ' The reservation id is read back from the account, because the lobby lists reservations
        ' by that id.
        Dim idres As String = CStr(bd.Valor("select cidreserva from cuentavinc where cctaid=" & cta))
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.btninicia.PerformClick())
        Dim lobby As Lobby = Ventanas.Lobby
        Assert.True(lobby.Visible)
        ' In the reservations view, column 2 holds the reservation id and column 5 its state.
        ' Status 2 shows as "En Proceso".
        Dim fila As DataGridViewRow = lobby.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = idres)
        Assert.Equal("En Proceso", CStr(fila.Cells(5).Value))
        ' Switching to rooms reloads the same grid. There column 2 holds the room code and column
        ' 1 shows the free room (busy 0) as "Desocupada".
        d.Ejecutar(Sub() lobby.HabitacionesToolStripMenuItem.PerformClick())
        fila = lobby.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "LB-1")
        Assert.Equal("Desocupada", CStr(fila.Cells(1).Value))
    End Sub

    <Fact>
    Public Sub UnaReservaNuevaTomaLaHabitacionElPlanYElTitular()
        Dim plan As Integer = HabitacionConPlan("RN-1", 3, 5, 75)
        Dim idh As Integer = Huesped("HUESPED RESERVA", "RN200")
        ' The plan picker that btnplan opens is answered by selecting the row whose pidplan column
        ' holds the plan created above. Fila accepts the column index because its column parameter
        ' is an Object.
        Dim d As New Dialogos With {.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Planes", Sub(f)
                           Dim p As Planes = CType(f, Planes)
                           Fila(p.dbtabla, p.dbtabla.Columns("pidplan").Index, CStr(plan))
                           p.tlseleccionar.PerformClick()
                       End Sub}})}
        d.Ejecutar(Sub()
                       ' The sell menu opens the lobby, and its standard-account item opens the
                       ' reservation window that the steps below fill.
                       Ventanas.Main.mnuvender.PerformClick()
                       Ventanas.Lobby.CuentaEstandarToolStripMenuItem.PerformClick()
                   End Sub)
        Dim r As ReservasNew = Ventanas.ReservasNew
        Assert.True(r.Visible)
        d.Ejecutar(Sub()
                       r.TlNew.PerformClick()
                       ' The stay: three nights, one room, two adults.
                       r.cmbestadia.Text = "Estadía Larga (Noche)"
                       r.dateIn.Value = Today
                       r.dateOut.Value = Today.AddDays(3)
                       ' Each value is followed by the window's own recalculation, as its change
                       ' events would run it when a person edits the field.
                       r.Calcularnoches()
                       r.nHabitaciones.Value = 1
                       r.CalcularNroHabitaciones()
                       r.nadultos.Value = 2
                       r.SumarHUespedes()
                       r.CheckStatusPaso1()
                       r.Tlconsultar.PerformClick()
                       r.Tlconsultar.PerformClick()
                       ' The room: its type and category, then its plan.
                       r.cmbtipo.Text = "Mini Suite"
                       r.cmbnrocamas.Text = "Cuatruple"
                       r.Verificardisponibilidad()
                       r.btnplan.PerformClick()
                       r.TlIncluir.PerformClick()
                       r.tlContinuar.PerformClick()
                       ' The holder, a guest found by the identification typed.
                       r.cmbCustomerorHuesped.Text = "Huesped"
                       ' The holder is found by the document number on Enter, the one Huesped
                       ' stored for HUESPED RESERVA.
                       r.txtRifTitular.Text = "RN200"
                       Tecla(r.txtRifTitular, Keys.Enter)
                       r.tlReservaOficial.PerformClick()
                   End Sub)
        Assert.Contains("¡Proceso de Reserva y Cuentas procesadas Satisfactoriamente!", d.Mensajes)
        ' Val reads the leading number of the label, and CInt turns it into the reservation's id.
        Dim idres As Integer = CInt(Val(r.lblIdReservaMain.Text))
        ' Status 2, three nights, printerno 1, and the guest's id and name copied from the holder
        ' found.
        Assert.Equal("2|3|1|" & idh & "|HUESPED RESERVA", CStr(bd.Valor("select concat_ws('|',prstatus,prnoches,printerno,pridcliente,prname) from prereserv where prid=" & idres)))
        ' The total is 75 × 3 = 225, with type, category and plan taken from the room and plan
        ' picked.
        Assert.Equal("3|5|" & plan & "|3|225", CStr(bd.Valor("select concat_ws('|',ctipo,ccate,cplan,cnoches,ctotcuenta) from cuentavinc where cidreserva=" & idres)))
        ' Exactly one reservation line for the one room included.
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from reservlstin where pidpresereva=" & idres)))
        Assert.Equal(1, r.dbCuentas.RowCount)
    End Sub

    <Fact>
    Public Sub LaHabitacionIncluidaQuedaEnlazadaALaCuentaLiberadaQueSeReusa()
        ' A freed account, then a newer one, so the last created id is not the reused one.
        bd.Valor("INSERT INTO cuentavinc(cidreserva,ctotcuenta,ctipo,ccate) VALUES(0,0,0,0)")
        ' The second row gets the higher id. If the room line were linked to the last created
        ' account, it would point at reservation 9906's account.
        bd.Valor("INSERT INTO cuentavinc(cidreserva,ctotcuenta,ctipo,ccate) VALUES(9906,5,1,1)")
        ' A new instance, not the program's own, so it starts with no reservation loaded and can
        ' be given one by hand.
        Dim r As New ReservasNew
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       r.Show()
                       r.dateIn.Value = Today
                       r.dateOut.Value = Today.AddDays(1)
                       r.Calcularnoches()
                       r.lblIdReservaMain.Text = "9905"
                       r.lblSub.Text = "10"
                       ' Including a room line makes the window take an account for reservation
                       ' 9905. The freed account, the one with cidreserva 0, is the only unused
                       ' one.
                       r.AddItem("", 1, 10, 10, r.lblMonedaFact.Text, 1, 0, 1)
                   End Sub)
        ' The account now carrying reservation 9905 must be the same one the room line points to.
        Assert.Equal(bd.Valor("select cctaid from cuentavinc where cidreserva=9905"), bd.Valor("select pidcuenta from reservlstin where pidpresereva=9905"))
        r.Close()
    End Sub

    <Fact>
    Public Sub ElCheckInOcupaLaHabitacionYHospedaAlHuesped()
        Dim plan As Integer = HabitacionConPlan("CI-1", 1, 4, 30)
        Dim idh As Integer = Huesped("HUESPED CHECKIN", "CI300")
        Dim cta As Integer = Reserva(1, 4, plan, idh, 2, 30)
        ' The room picker is answered by choosing CI-1 by its code in column 0. The guest picker
        ' is answered by choosing the holder by name in column 1, then a click and Enter on its
        ' grid, as a person picks a guest.
        Dim d As New Dialogos With {.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Habitaciones", Sub(f)
                                 Dim h As Habitaciones = CType(f, Habitaciones)
                                 Fila(h.db1, 0, "CI-1")
                                 h.tlseleccionar.PerformClick()
                             End Sub},
            {"Huespedes", Sub(f)
                              Dim h As Huespedes = CType(f, Huespedes)
                              Fila(h.db1, 1, "HUESPED CHECKIN")
                              Clic(h.db1)
                              Tecla(h.db1, Keys.Enter)
                          End Sub}})}
        ' The program's own instance, so the pickers it opens find it as the window that asked for
        ' them.
        Dim c As CheckInOutDone = Ventanas.CheckInOutDone
        d.Ejecutar(Sub()
                       ' Loads the account and guest before the window is shown, so showing it
                       ' presents the check-in of that account.
                       c.PreparaEntornoCheckINOut(cta, idh, 1)
                       c.Show()
                       c.btnHabita.PerformClick()
                       c.tladdhuespedes.PerformClick()
                       ' Checked, the check-in also asks about a vehicle, and Dialogos answers or
                       ' closes whatever window that opens.
                       c.chkcarro.Checked = True
                       c.tlProcess.PerformClick()
                   End Sub)
        Assert.Contains("¡Ya puede dar acceso a los huespedes a la habitación CI-1", d.Mensajes)
        ' After check-in, the account holds the chosen room and cone 1.
        Assert.Equal("CI-1|1", CStr(bd.Valor("select concat_ws('|',ctnrohab,cone) from cuentavinc where cctaid=" & cta)))
        Assert.Equal(1, CInt(bd.Valor("select hstatusbusy from habitas where hcode='CI-1'")))
        Assert.Equal(1L, CLng(bd.Valor("select count(*) from habitalockin where hnrohab='CI-1' and hstatcta=1")))
        Assert.Equal(1, CInt(bd.Valor("select hhospedado from huespedes where hid=" & idh)))
        ' The reservation moves from status 2 to 3 once its guests are taken in.
        Assert.Equal(3, CInt(bd.Valor("select prstatus from prereserv where prid=(select cidreserva from cuentavinc where cctaid=" & cta & ")")))
    End Sub

    <Fact>
    Public Sub ElPrecioDelPlanEnOtraMonedaPasaALaMonedaDeLaCuenta()
        Dim plan As Integer = HabitacionConPlan("PM-1", 1, 4, 10)
        ' pmoneydif 1 marks the plan's price as being in the other currency, so the check-in must
        ' convert it.
        bd.Valor("UPDATE planes SET pmoneydif=1 WHERE pidplan=" & plan)
        Dim idh As Integer = Huesped("HUESPED DIVISA", "PM700")
        Dim cta As Integer = Reserva(1, 4, plan, idh, 2, 400)
        ' These are program-wide globals. They are saved here and restored in Finally, so a
        ' failing assertion cannot leave later tests pricing in USD.
        Dim antes() As Object = {PvpEnOtraMOneda, Vmonexa1, Monex1.ToString}
        Try
            ' A rate of 40 with USD as the second currency. The expected price of 400 follows from
            ' it.
            PvpEnOtraMOneda = True : Vmonexa1 = 40 : Monex1.Length = 0 : Monex1.Append("USD")
            Dim c As CheckInOutDone = Ventanas.CheckInOutDone
            Dim d As New Dialogos
            d.Ejecutar(Sub()
                           c.PreparaEntornoCheckINOut(cta, idh, 1)
                           c.Show()
                       End Sub)
            ' A plan of 10 USD a night, at 40, is 400 a night in the account's main currency.
            Assert.Equal(My_Formati(400, decTot, 1), c.TxtPrecioNoche.Text)
        Finally
            ' Restored in the same order they were saved in antes.
            PvpEnOtraMOneda = CBool(antes(0)) : Vmonexa1 = CDbl(antes(1))
            Monex1.Length = 0 : Monex1.Append(CStr(antes(2)))
        End Try
    End Sub

    <Fact>
    Public Sub LaCuentaSeFacturaDesdeLaReservaConSuPago()
        Dim plan As Integer = HabitacionConPlan("FA-1", 2, 6, 50)
        Dim idh As Integer = Huesped("HUESPED FACTURA", "FA400")
        Dim cta As Integer = Reserva(2, 6, plan, idh, 2, 50)
        ' The account is checked in, because billing starts from a hosted account.
        Hospedada(cta, "FA-1", idh)
        Dim idres As String = CStr(bd.Valor("select cidreserva from cuentavinc where cctaid=" & cta))
        ' The station invoices on a fiscal printer, whose stand-in keeps a journal.
        Dim diario As String = DiarioFiscal(Carpeta)
        ' The station is set to invoice with this fiscal printer, so the sale also writes to the
        ' journal read below.
        EquipoFacturaCon("Impresora Fiscal HKA 80", "Impresora Fiscal HKA 80")
        ' The invoicer is answered by paying and invoicing, and the payment window by its two
        ' buttons. The payment-method prompt is answered by accepting. Both windows are closed if
        ' still shown, so the job can continue.
        Dim d As New Dialogos With {.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"Facturador", Sub(f)
                               CType(f, Facturador).TlPagaryFacturar.PerformClick()
                               If f.Visible Then f.Close()
                           End Sub},
            {"PagoNew", Sub(f)
                            Dim p As PagoNew = CType(f, PagoNew)
                            p.Button7.PerformClick()
                            p.Button1.PerformClick()
                            If p.Visible Then p.Close()
                        End Sub},
            {"MediosPagosAdd", Sub(f) CType(f, MediosPagosAdd).BtnAceptar.PerformClick()}})}
        Dim r As ReservasNew = Ventanas.ReservasNew
        Try
            d.Ejecutar(Sub()
                           r.lblIdReservaMain.Text = idres
                           ' Opened inside the main window, as jobs are, with its reservation id
                           ' set beforehand so that showing it loads that reservation's accounts.
                           r.MdiParent = Ventanas.Main
                           r.Show()
                           ' The click selects the account row, the one the bill menu item acts
                           ' on.
                           Clic(r.dbCuentas)
                           r.FacturarCuentaToolStripMenuItem.PerformClick()
                       End Sub)
        Finally
            ' Clears the fiscal-printer settings and the journal variable whatever the outcome, so
            ' later tests invoice without a fiscal printer.
            Pfiscal = False : ImpFact.Length = 0
            Environment.SetEnvironmentVariable("HOTEL_FISCAL_JOURNAL", Nothing)
        End Try
        ' Two nights at 50 gives 100 invoiced on the account.
        Assert.Equal(100.0, CDbl(bd.Valor("select cfacturado from cuentavinc where cctaid=" & cta)))
        ' cpedidopago links the account to the sale. The sale's total, its detail text with the
        ' room and the sum of its payments are all checked through it.
        Dim pedido As String = CStr(bd.Valor("select cpedidopago from cuentavinc where cctaid=" & cta))
        Assert.Equal(100.0, CDbl(bd.Valor("select ftotal from ventas where fpedid=" & pedido)))
        Assert.Contains("HABIT. NRO FA-1", CStr(bd.Valor("select dv_details from docventas where dv_idpedido=" & pedido)))
        Assert.Equal(100.0, CDbl(bd.Valor("select sum(smontoa) from ispagos where sidped=" & pedido)))
        ' The room's code must appear in the journal written during the sale.
        Assert.Contains("FA-1", IO.File.ReadAllText(diario))
        Assert.False(Ventanas.Facturador.Visible)
    End Sub

    <Fact>
    Public Sub LaCuentaYaFacturadaConservaSuTasaAunqueOtraCuentaNoTengaFilas()
        Dim plan As Integer = HabitacionConPlan("TC-1", 1, 8, 30)
        Dim idh As Integer = Huesped("HUESPED TASA", "TC600")
        Dim cta As Integer = Reserva(1, 8, plan, idh, 1, 30)
        ' The account is marked as already invoiced, at a rate of 36.1234.
        bd.Valor("UPDATE cuentavinc SET cfacturado=10,ctasacambio=36.1234 WHERE cctaid=" & cta)
        Dim f As Facturador = Ventanas.Facturador
        Dim d As New Dialogos
        ' The second id is 1000 above the real account and is never created by this test, so it
        ' contributes no rows. The general rate passed in is 40.
        d.Ejecutar(Sub() f.PreparaEntornoFacturar(0, 0, {cta, cta + 1000}, idh, 1, 0, "TC600", "HUESPED TASA", "", "", "", Mone.ToString, 40, 0))
        ' The label must show the invoiced account's own rate, not the 40 passed in.
        Assert.Equal(36.1234, CDbl(f.lblTasaCambioGeneral.Text))
    End Sub

    <Fact>
    Public Sub ElCheckOutLiberaLaHabitacionParaLimpiezaYCierraLaCuenta()
        Dim plan As Integer = HabitacionConPlan("CO-1", 1, 7, 20)
        Dim idh As Integer = Huesped("HUESPED CHECKOUT", "CO500")
        Dim cta As Integer = Reserva(1, 7, plan, idh, 1, 20)
        Hospedada(cta, "CO-1", idh)
        Dim c As CheckInOutDone = Ventanas.CheckInOutDone
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       c.PreparaEntornoCheckINOut(cta, idh, 1)
                       c.Show()
                       ' A hosted account (cone 1) turns the window's process button into
                       ' check-out.
                       Assert.Equal("Procesar Check-OUT", c.tlProcess.Text)
                       c.tlProcess.PerformClick()
                   End Sub)
        Assert.Contains("Proceso de Check-Out Satisfactorio", d.Mensajes)
        ' After check-out the account moves to cone 2, from the 1 that Hospedada set.
        Assert.Equal(2, CInt(bd.Valor("select cone from cuentavinc where cctaid=" & cta)))
        ' The room is freed (busy 0) and flagged for cleaning (hclean 1), the state that
        ' Mantenimiento lists.
        Assert.Equal("0|1", CStr(bd.Valor("select concat_ws('|',hstatusbusy,hclean) from habitas where hcode='CO-1'")))
        ' The room's lock is removed, so the room can be offered again on those dates.
        Assert.Equal(0L, CLng(bd.Valor("select count(*) from habitalockin where hnrohab='CO-1'")))
        ' The guest is no longer hosted or tied to the account.
        Assert.Equal("0|0", CStr(bd.Valor("select concat_ws('|',hhospedado,hcuentaid) from huespedes where hid=" & idh)))
    End Sub

    <Fact>
    Public Sub ElEsquemaGraficoMarcaLosDiasDeLaHabitacionOcupada()
        Dim plan As Integer = HabitacionConPlan("EG-1", 4, 8, 10)
        Dim idh As Integer = Huesped("HUESPED ESQUEMA", "EG600")
        Hospedada(Reserva(4, 8, plan, idh, 2, 10), "EG-1", idh)
        Dim d As New Dialogos
        d.Ejecutar(Sub() Ventanas.Main.EsquemaGráficoDeReservacionesToolStripMenuItem.PerformClick())
        Dim g As CalendarReservesGraphic = Ventanas.CalendarReservesGraphic
        Assert.True(g.Visible)
        Dim fila As DataGridViewRow = g.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "EG-1")
        ' The first two cells of a room row hold its code and other data. The cells from index 2
        ' are the days, starting today.
        Dim marcas As List(Of String) = fila.Cells.Cast(Of DataGridViewCell)().Skip(2).Select(Function(x) Convert.ToString(x.Value)).ToList()
        ' Two nights: the days of the nights are marked, not the day of departure.
        Assert.Equal({"O", "O", ""}, marcas.Take(3).Select(Function(m) If(m, "")).ToArray())
    End Sub

    <Fact>
    Public Sub ElCronogramaDeHabitacionesMuestraLaReservaDeLaHabitacion()
        HabitacionConPlan("CR-1", 5, 9, 10)
        bd.Valor("INSERT INTO habitalockin(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) VALUES(9901,'CR-1','" & Sql(Today.AddDays(1).AddHours(13)) & "','" & Sql(Today.AddDays(2).AddHours(11)) & "',0)")
        Dim marcas As List(Of String) = Nothing
        ' The schedule opens as a modal window. Its grid has to be read inside the answer, before
        ' the window is closed, or the call that opened it would not return.
        Dim d As New Dialogos With {.OtraVentana = Function(f)
                                                       Dim p As PlaningHab = TryCast(f, PlaningHab)
                                                       If p Is Nothing Then Return False
                                                       Dim fila As DataGridViewRow = p.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "CR-1")
                                                       ' Four day cells starting today, read as text, with
                                                       ' empty cells read as "".
                                                       marcas = fila.Cells.Cast(Of DataGridViewCell)().Skip(2).Take(4).Select(Function(x) Convert.ToString(x.Value)).ToList()
                                                       p.Close()
                                                       Return True
                                                   End Function}
        d.Ejecutar(Sub() Ventanas.Main.CronogramaDeHabitacionesToolStripMenuItem.PerformClick())
        ' The lock runs from tomorrow at 13:00 to the day after at 11:00. Only tomorrow is marked
        ' R, and the departure day stays empty.
        Assert.Equal({"", "R", "", ""}, marcas.ToArray())
    End Sub

    <Fact>
    Public Sub ElEstacionamientoRegistraLaEntradaYCobraLaSalidaPorHora()
        ' Enables the parking module for this test only. Finally turns it off again even if the
        ' test fails.
        ParkCrlMdl = True
        Dim d As New Dialogos With {.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {
            {"ParkMdlFrm", Sub(f)
                               Dim p As ParkMdlFrm = CType(f, ParkMdlFrm)
                               ' The plate is typed in lower case, but the row is found as
                               ' "PK-77", so entry stores plates in upper case.
                               p.ntarifa.Value = 12
                               p.txtplaca.Text = "pk-77"
                               p.btnentrada.PerformClick()
                               Fila(p.db1, 1, "PK-77")
                               ' Charged right after entry, the amount equals one rate of 12. With
                               ' pkestado 1, that is what the query below checks.
                               p.btncobrar.PerformClick()
                               p.Close()
                           End Sub}})}
        Try
            d.Ejecutar(Sub() Ventanas.Main.MnuModext1.PerformClick())
        Finally
            ParkCrlMdl = False
        End Try
        Assert.Equal("1|12", CStr(bd.Valor("select concat_ws('|',pkestado,round(pkmonto)) from parking where pkplaca='PK-77'")))
    End Sub

    <Fact>
    Public Sub HuespedesCreaUnHuespedDesdeLaBarraDeHerramientas()
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Ventanas.Main.ToolStripButton5.PerformClick()
                       Dim h As Huespedes = Ventanas.Huespedes
                       ' The new guest is saved with only a name. The query finds it in upper
                       ' case, so the window stores names that way.
                       h.cmdnew.PerformClick()
                       h.txtnombre.Text = "Maria Lopez"
                       h.cmdsalvar.PerformClick()
                   End Sub)
        Assert.Contains("¡Huesped Creado Satisfactoriamente!", d.Mensajes)
        ' A newly created guest is neither hosted nor tied to an account.
        Assert.Equal("0|0", CStr(bd.Valor("select concat_ws('|',hhospedado,hcuentaid) from huespedes where hnombre='MARIA LOPEZ'")))
        Assert.Contains(Ventanas.Huespedes.db1.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(1).Value) = "MARIA LOPEZ")
    End Sub

    <Fact>
    Public Sub VehiculosRegistraUnVehiculoPorSuPlaca()
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.VehiculosToolStripMenuItem1.PerformClick()
                       Dim v As Vehiculos = Ventanas.Vehiculos
                       v.txtsearch.Text = "ve123ab"
                       ' txtsearch is a toolbar text box, not a Control. Its inner TextBox
                       ' receives the Enter.
                       Tecla(v.txtsearch.TextBox, Keys.Enter)
                       v.tlnew.PerformClick()
                       v.cmbmarca.Text = "Ford" : v.cmbmodelo.Text = "Fiesta" : v.cmbyear.Text = "2019" : v.cmbcolor.Text = "Azul"
                       v.tlsalvar.PerformClick()
                   End Sub)
        Assert.Contains("¡Vehiculo Creado Satisfactoriamente!", d.Mensajes)
        ' The plate is stored in upper case, and hcidcta 0 leaves the vehicle tied to no account.
        Assert.Equal("Ford|Fiesta|2019|Azul|0", CStr(bd.Valor("select concat_ws('|',hcmarca,hcmodelo,hcyear,hccolor,hcidcta) from hostcars where hcplaca='VE123AB'")))
    End Sub

    <Fact>
    Public Sub VehiculosNoOfreceCrearOtraVezLaPlacaRecienGuardada()
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.VehiculosToolStripMenuItem1.PerformClick()
                       Dim v As Vehiculos = Ventanas.Vehiculos
                       v.txtsearch.Text = "ve456cd"
                       Tecla(v.txtsearch.TextBox, Keys.Enter)
                       v.tlnew.PerformClick()
                       v.cmbmarca.Text = "Ford" : v.cmbmodelo.Text = "Fiesta" : v.cmbyear.Text = "2019" : v.cmbcolor.Text = "Azul"
                       v.tlsalvar.PerformClick()
                   End Sub)
        ' After saving, the search box keeps the plate exactly as typed, and New is disabled, so
        ' the same plate is not offered for creation again.
        Assert.Equal("ve456cd", Ventanas.Vehiculos.txtsearch.Text)
        Assert.False(Ventanas.Vehiculos.tlnew.Enabled)
    End Sub

    <Fact>
    Public Sub HabitacionesCreaUnaHabitacionDesdeLaBarraDeHerramientas()
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.mncolor.PerformClick()
                       Dim h As Habitaciones = Ventanas.Habitaciones
                       ' The code is typed before New. The saved room's code comes back
                       ' upper-cased as HB-9.
                       h.txtcode.Text = "hb-9"
                       h.tlnuevo.PerformClick()
                       h.cmbtipo.Text = "Suite"
                       h.cmbnrocamas.Text = "Triple"
                       h.txtdes.Text = "Suite triple"
                       h.tlguardar.PerformClick()
                   End Sub)
        Assert.Contains("¡Habitación HB-9 guardada satisfactoriamente!", d.Mensajes)
        ' Suite and Triple are stored as type 2 and category 4. The new room is free and clean.
        Assert.Equal("2|4|Suite triple|0|0", CStr(bd.Valor("select concat_ws('|',htipo,hcat,hdes,hstatusbusy,hclean) from habitas where hcode='HB-9'")))
        Assert.Contains(Ventanas.Habitaciones.db1.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "HB-9")
    End Sub

    ''' <summary>Habitaciones → Crear lote on a new model room, the batch window answered by paso.</summary>
    Private Function Lote(ByVal modelo As String, ByVal paso As Action(Of HabLote)) As Dialogos
        ' The model room exists before the window opens. Enter on its code loads it, and Crear
        ' lote works from the loaded room.
        HabitacionConPlan(modelo, 1, 13, 10)
        Dim d As New Dialogos With {.OtraVentana = Pasos(New Dictionary(Of String, Action(Of Form)) From {{"HabLote", Sub(f) paso(CType(f, HabLote))}})}
        d.Ejecutar(Sub()
                       Ventanas.Main.mncolor.PerformClick()
                       Ventanas.Habitaciones.txtcode.Text = modelo
                       Tecla(Ventanas.Habitaciones.txtcode, Keys.Enter)
                       Ventanas.Habitaciones.tllote.PerformClick()
                   End Sub)
        ' Returned so callers can check the messages that the batch window produced.
        Return d
    End Function

    <Fact>
    Public Sub TrasCrearLoteHabitacionesYElMenuSiguenActivos()
        ' The batch window is left without creating anything.
        Lote("LS-201", Sub(l) l.cmdexit.PerformClick())
        ' Both windows must be enabled again once the batch window is gone.
        Assert.True(Ventanas.Habitaciones.Enabled)
        Assert.True(Ventanas.Main.MainMenu1.Enabled)
    End Sub

    <Fact>
    Public Sub CrearLoteAnunciaComoFinLaUltimaHabitacionCreada()
        Dim termina As String = Nothing
        Dim d As Dialogos = Lote("LT-101", Sub(l)
                                               ' Focused before its value is set, as a person would
                                               ' do in the field. The end label is read afterwards,
                                               ' for three rooms from LT-101.
                                               l.nhabitaciones.Focus()
                                               l.nhabitaciones.Value = 3
                                               termina = l.lbltermina.Text
                                               l.tlpalicar.PerformClick()
                                           End Sub)
        Assert.Contains("¡Creadas 3 Habitaciones!", d.Mensajes)
        ' The announced end must equal the highest LT- code actually stored. The comparison is of
        ' text, as max over hcode is.
        Assert.Equal(CStr(bd.Valor("select max(hcode) from habitas where hcode like 'LT-%'")), termina)
    End Sub

    <Fact>
    Public Sub CrearLoteDeUnModeloSinNumerosEmpiezaEnUno()
        Dim inicia As String = Nothing
        Lote("SUITE", Sub(l)
                          inicia = l.lblinicia.Text
                          l.cmdexit.PerformClick()
                      End Sub)
        ' A model code with no digits gets numbers appended from 1, so the batch would begin at
        ' SUITE1.
        Assert.Equal("SUITE1", inicia)
    End Sub

    <Fact>
    Public Sub LaReservaAbiertaDesdeElLobbyMuestraLaDireccionDelHuesped()
        Dim plan As Integer = HabitacionConPlan("DI-1", 1, 14, 10)
        Dim idh As Integer = Huesped("HUESPED DIRECCION", "DI800")
        ' The address is set only in the database, so the label below can only come from the
        ' reservation loading its guest.
        bd.Valor("UPDATE huespedes SET haddressprocede='Av 5 de Julio' WHERE hid=" & idh)
        Dim idres As String = CStr(bd.Valor("select cidreserva from cuentavinc where cctaid=" & Reserva(1, 14, plan, idh, 1, 10)))
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Ventanas.Main.btninicia.PerformClick()
                       ' In the reservations view, column 2 holds the reservation id. The click
                       ' selects the row before the double click opens it.
                       Fila(Ventanas.Lobby.db1, 2, idres)
                       Clic(Ventanas.Lobby.db1)
                       DobleClic(Ventanas.Lobby.db1)
                   End Sub)
        Assert.Equal("Av 5 de Julio", Ventanas.ReservasNew.lblDirv.Text)
    End Sub

    <Fact>
    Public Sub LaHabitacionOcupadaAbreDesdeElLobbySuReserva()
        Dim plan As Integer = HabitacionConPlan("LO-1", 1, 14, 10)
        Dim idres As String = CStr(bd.Valor("select cidreserva from cuentavinc where cctaid=" & Reserva(1, 14, plan, Huesped("HUESPED OCUPADA", "LO900"), 1, 10, "LO-1")))
        ' The room is marked busy and points at the reservation, the link the rooms view follows
        ' on a double click.
        bd.Valor("UPDATE habitas SET hstatusbusy=1,hreserva=" & idres & " WHERE hcode='LO-1'")
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Ventanas.Main.btninicia.PerformClick()
                       Ventanas.Lobby.HabitacionesToolStripMenuItem.PerformClick()
                       ' In the rooms view, column 2 holds the room's code.
                       Fila(Ventanas.Lobby.db1, 2, "LO-1")
                       Clic(Ventanas.Lobby.db1)
                       DobleClic(Ventanas.Lobby.db1)
                   End Sub)
        Assert.Equal(idres, Ventanas.ReservasNew.lblIdReservaMain.Text)
    End Sub

    <Fact>
    Public Sub PlanesGuardaElPlanEscritoEnLaFilaEnBlanco()
        Dim antes As Long = CLng(bd.Valor("select count(*) from planes"))
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.PlanesDePreciosToolStripMenuItem.PerformClick()
                       Dim p As Planes = Ventanas.Planes
                       ' The grid ends with one blank row for a new plan, and it must really be
                       ' empty.
                       Dim blanca As DataGridViewRow = p.dbtabla.Rows(p.dbtabla.RowCount - 1)
                       Assert.Equal("", Convert.ToString(blanca.Cells("pdes").Value))
                       blanca.Cells("pdes").Value = "PLAN FAMILIAR"
                       ' The category is chosen by name. The query below expects "Cuatruple" to be
                       ' stored as paplica 5.
                       blanca.Cells("paplica_lista").Value = "Cuatruple"
                       blanca.Cells("pt1").Value = 90
                       p.tlguardar.PerformClick()
                   End Sub)
        Assert.Equal(antes + 1, CLng(bd.Valor("select count(*) from planes")))
        ' With no short-stay price typed, pt3 is stored as 0.
        Assert.Equal("5|90|0", CStr(bd.Valor("select concat_ws('|',paplica,round(pt1),round(pt3)) from planes where pdes='PLAN FAMILIAR'")))
        ' Read again after saving, so the grid must have reloaded with the new plan.
        Dim p2 As Planes = Ventanas.Planes
        Assert.Contains(p2.dbtabla.Rows.Cast(Of DataGridViewRow)(), Function(r) Convert.ToString(r.Cells("pdes").Value) = "PLAN FAMILIAR")
    End Sub

    <Fact>
    Public Sub MantenimientoMarcaLimpiaLaHabitacion()
        HabitacionConPlan("MT-1", 1, 10, 10)
        ' hclean 1 marks the room as waiting for cleaning, which is the list that Mantenimiento
        ' shows.
        bd.Valor("UPDATE habitas SET hclean=1 WHERE hcode='MT-1'")
        Dim d As New Dialogos
        d.Ejecutar(Sub()
                       Ventanas.Main.ToolStripButton1.PerformClick()
                       Dim m As Mantenimiento = Ventanas.Mantenimiento
                       Fila(m.db1, 1, "MT-1")
                       Clic(m.db1)
                       m.tlchange.PerformClick()
                   End Sub)
        Assert.Equal(0, CInt(bd.Valor("select hclean from habitas where hcode='MT-1'")))
        ' Once clean, the room leaves the maintenance list.
        Assert.DoesNotContain(Ventanas.Mantenimiento.db1.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(1).Value) = "MT-1")
    End Sub

    <Fact>
    Public Sub ElReporteDeOcupacionListaLaHabitacionHospedada()
        Dim plan As Integer = HabitacionConPlan("RO-1", 3, 11, 10)
        Dim idh As Integer = Huesped("HUESPED OCUPACION", "RO700")
        Dim cta As Integer = Reserva(3, 11, plan, idh, 1, 10)
        Hospedada(cta, "RO-1", idh)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.TlRepHot.PerformClick()
                       Dim rh As RepHoteleria = Ventanas.RepHoteleria
                       rh.ReporteDeOcupaciónToolStripMenuItem.PerformClick()
                       rh.TlBuscar.PerformClick()
                   End Sub)
        Dim g As DataGridView = Ventanas.RepHoteleria.db1
        ' The occupation report shows the room in column 0 and its account in column 6.
        Assert.Contains(g.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "RO-1" AndAlso CStr(r.Cells(6).Value) = CStr(cta))
    End Sub

    <Fact>
    Public Sub ElReporteDeLlegadasPendientesPoneElTitularBajoSuEncabezado()
        Dim plan As Integer = HabitacionConPlan("LL-1", 2, 4, 30)
        Dim idh As Integer = Huesped("HUESPED POR LLEGAR", "LL800")
        Dim cta As Integer = Reserva(2, 4, plan, idh, 1, 30)
        ' Its guest taken in, the room still to be given.
        bd.Valor("INSERT INTO hostinhab(hidcta,hidhuesped,hnombre,hage,hnrohab,hstatus) SELECT " & cta & ",hid,hnombre,hage,'',1 FROM huespedes WHERE hid=" & idh)
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.TlRepHot.PerformClick()
                       Ventanas.RepHoteleria.ReportToolStripMenuItem.PerformClick()
                   End Sub)
        Dim g As DataGridView = Ventanas.RepHoteleria.db1
        Dim fila As DataGridViewRow = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = CStr(cta))
        ' Columns are found by header text, so the check does not depend on column order.
        Dim bajo = Function(titulo As String) CStr(fila.Cells(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.HeaderText = titulo).Index).Value)
        Assert.Equal("HUESPED POR LLEGAR", bajo("Nombre Titular"))
        ' Reserva records one adult, so the report shows 1.
        Assert.Equal("1", bajo("Adultos"))
    End Sub

    <Fact>
    Public Sub UnaHabitacionBloqueadaEnEsasFechasNoSeOfreceNiSeCuentaDisponible()
        HabitacionConPlan("BL-1", 5, 12, 10)
        ' The room is locked from day 10 at 13:00 to day 13 at 11:00.
        bd.Valor("INSERT INTO habitalockin(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) VALUES(9902,'BL-1','" & Sql(Today.AddDays(10).AddHours(13)) & "','" & Sql(Today.AddDays(13).AddHours(11)) & "',0)")
        ' The matching reservation line, in the room's type 5 and category 12.
        bd.Valor("INSERT INTO reservlstin(pidpresereva,pidcuenta,ptnrohab,pdatestart,pdatefinish,ptipo,pcate,pestadia,pstatus) VALUES(9902,9902,'BL-1','" & Sql(Today.AddDays(10).AddHours(13)) & "','" & Sql(Today.AddDays(13).AddHours(11)) & "',5,12,1,0)")
        ' The room picker of the check-in offers the room only on days outside its lock.
        Dim ofrecidas = Function(desde As Date, hasta As Date) As List(Of String)
                            ' A new picker in its room-change mode for the given dates. Its grid
                            ' lists the rooms it offers, codes in column 0.
                            Dim h As New Habitaciones
                            h.PreparaEntornoHab("changehab", 1, desde, hasta)
                            h.Show()
                            Dim codigos As List(Of String) = h.db1.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(0).Value)).ToList()
                            h.Close()
                            Return codigos
                        End Function
        ' Days 11 to 12 fall inside the lock. Days 12 to 15 overlap its end, so neither stay is
        ' offered BL-1.
        Assert.DoesNotContain("BL-1", ofrecidas(Today.AddDays(11), Today.AddDays(12)))
        Assert.DoesNotContain("BL-1", ofrecidas(Today.AddDays(12), Today.AddDays(15)))
        ' Days 14 to 16 begin after the lock ends on day 13 at 11:00, so the room is offered.
        Assert.Contains("BL-1", ofrecidas(Today.AddDays(14), Today.AddDays(16)))
        ' The reservation counts no free Salón Estudio on those days, one on others.
        Dim r As New ReservasNew
        ' CStr writes the dates in the current culture's short form, which the method reads back.
        Assert.Equal(1, r.ObtieneReservasFechaNew(CStr(Today.AddDays(11)), CStr(Today.AddDays(12)), 5, 12))
        Assert.Equal(0, r.ObtieneReservasFechaNew(CStr(Today.AddDays(14)), CStr(Today.AddDays(16)), 5, 12))
        r.Dispose()
    End Sub

    <Fact>
    Public Sub UnaEstadiaQueAbarcaTodoElBloqueoTambienLoEncuentra()
        ' No room EN-1 is created, because only the lock row is searched.
        bd.Valor("INSERT INTO habitalockin(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) VALUES(9903,'EN-1','" & Sql(Today.AddDays(10).AddHours(13)) & "','" & Sql(Today.AddDays(13).AddHours(11)) & "',0)")
        ' A stay from day 9 to day 15 contains the whole lock from day 10 to day 13, so it must be
        ' found even though neither end falls inside the lock.
        Assert.True(FindReservaTimes("EN-1", CStr(Today.AddDays(9)), CStr(Today.AddDays(15))))
    End Sub

    <Fact>
    Public Sub LasNochesYElTotalDeLaEstadiaSalenDelPrecioDelPlan()
        Dim plan As Integer = HabitacionConPlan("NP-1", 1, 1, 45, 15)
        Dim r As New ReservasNew
        r.Show()
        r.cmbestadia.Text = "Estadía Larga (Noche)"
        r.dateIn.Value = Today
        r.dateOut.Value = Today.AddDays(4)
        ' Four days apart gives 4 nights, with check-in at 13:00 and check-out at 11:00.
        r.Calcularnoches()
        Assert.Equal("4", r.lbltnoches.Text)
        Assert.Equal(Today.AddHours(13).ToString("dd/MM/yyyy HH:mm:ss"), r.lblIngreso.Text)
        Assert.Equal(Today.AddDays(4).AddHours(11).ToString("dd/MM/yyyy HH:mm:ss"), r.lblSalida.Text)
        Assert.True(r.DefinirPlanenBase(plan, r.cmbestadia.Text))
        Assert.Equal(My_Formati(45, decTot, 1), r.TxtPrecioNoche.Text)
        ' 45 × 4 = 180 for the long stay.
        Assert.Equal(My_Formati(180, decTot, 1), r.lblSub.Text)
        ' A short stay is one fraction at the plan's short-stay price; a check-out before the
        ' check-in gives no nights at all.
        r.cmbestadia.Text = "Estadía Corta"
        ' Reset first, so the recalculation below produces the short-stay count rather than
        ' keeping the long stay's 4.
        r.lbltnoches.Text = "0"
        r.Calcularnoches()
        Assert.Equal("1", r.lbltnoches.Text)
        Assert.True(r.DefinirPlanenBase(plan, r.cmbestadia.Text))
        ' One short fraction at the pt3 price gives 15.
        Assert.Equal(My_Formati(15, decTot, 1), r.lblSub.Text)
        r.cmbestadia.Text = "Estadía Larga (Noche)"
        ' Check-out a day before check-in must give 0 nights, not a negative count.
        r.dateOut.Value = Today.AddDays(-1)
        r.Calcularnoches()
        Assert.Equal("0", r.lbltnoches.Text)
        r.Close()
    End Sub
End Class
