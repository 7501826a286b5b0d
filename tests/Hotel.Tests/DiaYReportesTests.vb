Imports MySql.Data.MySqlClient

''' <summary>
''' The main window's menus Día (day start and end, petty cash, cash drawer, closing the program)
''' and Reportes (documents, financial, hotel, historic, administrative, consolidated and outflow
''' reports), driven from their menu items with the permission prompt answered.
''' </summary>
<Collection("BaseDeDatos")>
Public Class DiaYReportesTests
    Implements IDisposable
    ''' <summary>
    ''' The shared fixture of the "BaseDeDatos" collection: one test database for every test class
    ''' in it, so each test adds rows with codes of its own and checks only those.
    ''' </summary>
    Private ReadOnly bd As BaseDePruebas
    ''' <summary>
    ''' A fresh folder for each test, since xUnit builds a new instance per test; the trailing
    ''' backslash lets paths be joined by plain concatenation.
    ''' </summary>
    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "hoteldia" & Guid.NewGuid.ToString("N")) & "\"
    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the workstation folder the
    ''' fixture set before the constructor points RutaLocal at Carpeta, and Dispose restores it.
    ''' </summary>
    Private ReadOnly RutaLocalAntes As String = RutaLocal.ToString

    Public Sub New(ByVal bd As BaseDePruebas)
        ' The constructor points the program's globals (folders, branch flags, the test user) at
        ' this test's folder and the fixture's database, then shows the main window. Every test
        ' relies on those globals and on the "PRUEBADIA" user that Clave answers the permission
        ' prompt with.
        Me.bd = bd
        ' The program's and the company's folders, where the jobs write their reports, logs and
        ' backups.
        RutaLocal.Length = 0 : RutaLocal.Append(Carpeta)
        ' RutaMain and RutaLocal both point at Carpeta, so the company folder Sede1\ and its Data,
        ' Cuentas, Servicios and Backup subfolders sit in the same temporary tree that Dispose
        ' deletes.
        RutaMain.Length = 0 : RutaMain.Append(Carpeta)
        EmpFolder = "Sede1\"
        For Each d As String In {"Data", "Cuentas", "Servicios", "Backup"}
            IO.Directory.CreateDirectory(Carpeta & EmpFolder & d)
        Next
        IO.Directory.CreateDirectory(Carpeta & "Center")
        ' Backups of the day start land here; the day start test counts the *Htl7.sql files in
        ' this folder.
        RutaBackup.Length = 0 : RutaBackup.Append(Carpeta & EmpFolder & "Backup\")
        soy_sucursal = False : WhereIam = False : WhitoutSafe = False
        ' No scheduled backup from the main window's clock.
        NBackYesHere1 = False
        ' Usuario inserts only when the user is missing, so running this once per test keeps one
        ' row.
        bd.Usuario("PRUEBADIA")
        ' The day jobs refuse to run with other windows open, as the user closes them first.
        CerrarVentanas()
        ' The program runs with its main window shown; the jobs' windows open inside it.
        MostrarMain()
    End Sub

    ''' <summary>
    ''' Closes the windows first, then restores RutaLocal, then deletes the whole test folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarVentanas()
        RutaLocal.Length = 0 : RutaLocal.Append(RutaLocalAntes)
        ' Directory.Delete is given the path without its trailing backslash; True removes the
        ' reports, logs and backups the jobs wrote.
        IO.Directory.Delete(Carpeta.TrimEnd("\"c), True)
    End Sub

    ''' <summary>Answers the permission prompt with the test's administrator.</summary>
    Private Function Clave(ByVal f As Form) As Boolean
        ' Used as Dialogos.OtraVentana, so each modal window the program opens is offered to
        ' Gestos.Clave with the test user's name.
        Return Gestos.Clave(f, "PRUEBADIA")
    End Function

    Private Function EnSql(ByVal d As Date) As String
        ' The ISO date form the tests splice into their SQL literals, whatever date format the
        ' program set.
        Return d.ToString("yyyy-MM-dd")
    End Function

    <Fact>
    Public Sub IniciarDiaAbreElDiaNuevoConLosReportesDelCerradoYSuRespaldo()
        ' The closed day is a month back, so the reports named by its day (fP-IN dd-MM-yyyy) and
        ' by its month (fDD-SA MM-yyyy) differ from today's.
        Dim cerrado As Date = Today.AddMonths(-1)
        ' finalizado True marks the day as finished (destadodia=1), the state in which starting a
        ' new day is allowed.
        DiaDelPrograma(cerrado, True)
        bd.Valor("INSERT INTO mlinea(lcodigo,llinea,ltipolinea) VALUES(901,'DEPTO INICIO',0)")
        ' A product with sales and outflows on the closed day: phoy 3, ptotalhoy 30, psalidasx 5,
        ' ptotalsalidas 50, pcosto 4, pexiste 7, pdeposito1 2.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pdepaid,pdepartamento,pcosto,phoy,ptotalhoy,psalidasx,ptotalsalidas,pexiste,pdeposito1) VALUES('INI-1','PRODUCTO INICIO',901,'DEPTO INICIO',4,3,30,5,50,7,2)")
        claveBeginDay = True
        OperadorDiariodeTurno = "CAJERO1" : EstacionDiarioTurno = "CAJA1"
        ' The scales' itemised tickets of the closed day are emptied on their server.
        bd.Valor("INSERT INTO ticketdesglose(tdticket,tdcodigo,tdcantidad,tdfecha) VALUES(6001,'QUESO',500,'" & EnSql(cerrado) & "')")
        ' Hbaldesglose and the three Desglose..._bal builders send the day start to the scales'
        ' server, here the test database itself, so it empties ticketdesglose there.
        Hbaldesglose = True
        ' Appended without clearing first; the Finally block empties them again so the next test
        ' starts with them blank.
        DesgloseMainSer_bal.Append(Ser_localHost) : DesgloseMainDatabase_bal.Append(bd.Nombre) : DesgloseMainPassRoot_bal.Append(PassDordaBexRoot)
        Dim d As New Dialogos
        Try
            ' PerformClick raises the menu item's Click as a user would; Dialogos runs it and
            ' answers the message boxes and windows it raises, collecting their texts in Mensajes.
            d.Ejecutar(Sub() Ventanas.Main.mnuabrir.PerformClick())
        Finally
            Hbaldesglose = False
            DesgloseMainSer_bal.Length = 0 : DesgloseMainDatabase_bal.Length = 0 : DesgloseMainPassRoot_bal.Length = 0
        End Try
        ' The scales' itemised tickets of the closed day are gone, and the message reports it.
        Assert.Equal(0L, CLng(bd.Valor("select count(*) from ticketdesglose")))
        Assert.Contains("Datos historicos de Ticket Desglosado Eliminados", d.Mensajes)
        ' After the start the business day is open (destadodia 0) and dated today.
        Assert.Equal(0, CInt(bd.Valor("select destadodia from dailydat where ddecovi=10")))
        Assert.Equal(Today, CDate(bd.Valor("select dfecha1 from dailydat where ddecovi=10")))
        Assert.Equal("Iniciado", Ventanas.Main.lblestado.Text)
        ' The day start writes one stadisplaces row for the new date.
        Assert.Equal(1, CInt(bd.Valor("select count(*) from stadisplaces where stdate='" & EnSql(Today) & "'")))
        ' The closed day's and month's reports, then the counters of the new day.
        Dim datos As String = Carpeta & EmpFolder & "Data\"
        ' Sold products: code ... quantity, total, cost, type, stock (store and deposits), tax.
        Dim vendido() As String = IO.File.ReadAllLines(datos & "fP-IN" & cerrado.ToString("dd-MM-yyyy") & ".Res").Single(Function(l) l.StartsWith("INI-1" & vbTab)).Split(CChar(vbTab))
        ' Columns 7 to 9 of the product's line: quantity 3 (three decimals), total 30 and cost 12,
        ' which is 3 units at pcosto 4.
        Assert.Equal({My_Formati(3, 3, 0), My_Formati(30, decTot, 0), My_Formati(12, decTot, 0)}, vendido.Skip(7).Take(3).ToArray())
        ' Stock column 11: pexiste 7 plus pdeposito1 2 gives 9.
        Assert.Equal("9", vendido(11))
        Assert.Contains("DEPTO INICIO", IO.File.ReadAllText(datos & "fDD-SA" & cerrado.ToString("MM-yyyy") & ".Res"))
        ' The new day's counters start at zero: phoy and psalidasx were 3 and 5 before the start.
        Assert.Equal(0.0, CDbl(bd.Valor("select phoy+psalidasx from productos where pcode='INI-1'")))
        ' The day start clears the shift operator the test set to CAJERO1.
        Assert.Equal("", OperadorDiariodeTurno)
        Dim copias() As String = IO.Directory.GetFiles(RutaBackup.ToString, "*Htl7.sql")
        ' Exactly one backup was written, and it holds the dailydat table.
        Assert.Single(copias)
        Assert.Contains("dailydat", IO.File.ReadAllText(copias(0)))
    End Sub

    <Fact>
    Public Sub ElReporteDeServiciosDevueltosHoyEscribeLoDevuelto()
        ' A service with 2 units returned today (sehoy) for 20 (setotalhoy) at cost 4.
        bd.Valor("INSERT INTO servicios(scode,sdescribe,sdepartamento,scosto,shoy,stotalhoy,sehoy,setotalhoy) VALUES('DEV-S1','SERVICIO DEVUELTO','HOTEL',4,5,50,2,20)")
        ' Called directly with "T1", which gives the file name fSP-ENT1.Res read below.
        Assert.True(ReporteDevueltos_ServiciosVendidosDiario("T1"))
        ' Returned quantity, total and cost, as in the returned products file.
        Dim devuelto() As String = IO.File.ReadAllLines(Carpeta & EmpFolder & "Data\fSP-ENT1.Res").Single(Function(l) l.StartsWith("DEV-S1" & vbTab)).Split(CChar(vbTab))
        ' Columns 7 to 9: returned quantity 2, total 20 and cost 8, that is 2 units at scosto 4.
        Assert.Equal({My_Formati(2, 3, 0), My_Formati(20, decTot, 0), My_Formati(8, decTot, 0)}, devuelto.Skip(7).Take(3).ToArray())
    End Sub

    <Fact>
    Public Sub FinalizarDiaImprimeElCierreZElReporteDelDiaYLoMarcaFinalizado()
        ' DiarioFiscal sets HOTEL_FISCAL_JOURNAL, so the fiscal printer writes its commands to a
        ' file in Carpeta; the Finally block unsets it.
        Dim diario As String = DiarioFiscal(Carpeta)
        ' Two days back, so the open day is not today's date.
        Dim hoy As Date = Today.AddDays(-2)
        DiaDelPrograma(hoy)
        ' Two invoices of the day, 116 and 58, whose sum 174 is the expected LblCampo1 of the day
        ' report.
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,fhora,fclienten,fcondicion,ftotal,fbase1,fiva1,fcostot) VALUES" &
                 "('901','FIN-1','FCT','" & EnSql(hoy) & "','10:00','CLIENTE FIN','CONTADO',116,100,16,50)," &
                 "('902','FIN-2','FCT','" & EnSql(hoy) & "','11:00','CLIENTE FIN','CONTADO',58,50,8,20)")
        ' impfindia makes the end of day print its report; Pfiscal with the HKA 80 printer name
        ' makes it send the Z closing to the fiscal printer.
        claveBeginDay = True : claveendday = True : impfindia = True
        Pfiscal = True : ImpFact.Length = 0 : ImpFact.Append("Impresora Fiscal HKA 80")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        Try
            d.Ejecutar(Sub() Ventanas.Main.mnucerrar.PerformClick())
        Finally
            ' Restores the printer globals and unsets the journal variable, so later tests print
            ' by hand again.
            Pfiscal = False : ImpFact.Length = 0
            Environment.SetEnvironmentVariable("HOTEL_FISCAL_JOURNAL", Nothing)
            CerrarVentanas()
        End Try
        ' The Z closing reached the fiscal journal.
        Assert.Contains("PrintZReport", IO.File.ReadAllText(diario))
        ' The day report window shows the invoices' total: 116 + 58 = 174.
        Assert.Equal(My_Formati(174, decTot, 1), Ventanas.RventasNew.LblCampo1.Text)
        ' The day is now finished (destadodia 1) and the main window says so.
        Assert.Equal(1, CInt(bd.Valor("select destadodia from dailydat where ddecovi=10")))
        Assert.Equal("Finalizado", Ventanas.Main.lblestado.Text)
        Assert.Contains("Dia Finalizado Satisfactoriamente", d.Mensajes)
    End Sub

    ''' <summary>
    ''' Sets the program's business day (dailydat) and reads it into the main window, as the program
    ''' does when it starts.
    ''' </summary>
    Private Sub DiaDelPrograma(ByVal d As Date, Optional ByVal finalizado As Boolean = False)
        ' dailydat holds the program's business day in the row with ddecovi=10; destadodia 1 is
        ' finished, 0 is open.
        bd.Valor("UPDATE dailydat SET destadodia=" & If(finalizado, 1, 0) & ", dfecha1='" & EnSql(d) & "' WHERE ddecovi=10")
        ' Rereads dailydat into the main window, as the program's start does; the jobs then check
        ' the date and state it shows.
        Ventanas.Main.UpdateHeres()
    End Sub

    <Fact>
    Public Sub CajaChicaMuestraElFondoYLoAumentaConUnIngreso()
        DiaDelPrograma(Today)
        ' Rows 801 and 802 share stipodoc 4 with sidrelation 5 and 6, and 802 has sdebehaber 1;
        ' 803 has sidrelation 1 and must not appear in the petty cash.
        bd.Valor("INSERT INTO ispagos(sidped,stipodoc,sidrelation,sdebehaber,smontoa,smontob,sdatepayme,stime_reg,sdeta,sref) VALUES" &
                 "(801,4,5,0,100,100,CURDATE(),'08:00','Efectivo','CHICA-1'),(802,4,6,1,30,30,CURDATE(),'09:00','Efectivo','CHICA-2'),(803,4,1,0,500,500,CURDATE(),'10:00','Efectivo','OTRO')")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.CajaChicaValoresAcumuladosToolStripMenuItem.PerformClick())
        Dim caja As CajaChica = Ventanas.CajaChica
        Assert.True(caja.Visible)
        ' The grid's new row for user input is skipped so only stored payments are read.
        Dim refs As List(Of String) = caja.dbtabla.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("sref").Value)).ToList()
        Assert.Contains("CHICA-1", refs)
        Assert.Contains("CHICA-2", refs)
        Assert.DoesNotContain("OTRO", refs)
        ' The balance is the last label on the window's toolbar.
        Dim saldo As ToolStripLabel = caja.ToolStrip1.Items.OfType(Of ToolStripLabel)().Last()
        ' Fund 100 less the 30 of row 802 leaves 70; the 500 of row 803 is not counted.
        Assert.Contains(My_Formati(70, decTot, 1), saldo.Text)
        ' A fund increase of 50 paid in cash through the payment window.
        Dim pagado As Boolean = False
        ' The payment window can be offered again on later rounds; pagado makes the amount be
        ' entered and added only once, and later calls just report the window as handled.
        d.OtraVentana = Function(f)
                            Dim p As PagoCtrlNew = TryCast(f, PagoCtrlNew)
                            If p Is Nothing Then Return False
                            If pagado Then Return True
                            pagado = True
                            ' The amount typed into the payment window becomes the fund increase.
                            p.TxtMonto.Text = "50"
                            p.BtnAgregar.PerformClick()
                            ' Its confirmation is another modal window, answered on a later round.
                            p.BeginInvoke(Sub() p.BtnProcesar.PerformClick())
                            Return True
                        End Function
        ' The toolbar button is found by its text "Aumentar fondo"; First throws if no item has
        ' that text.
        d.Ejecutar(Sub() caja.ToolStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Aumentar fondo").PerformClick())
        ' The increase is stored like CHICA-1 (stipodoc 4, sidrelation 5, sdebehaber 0); excluding
        ' sidped 801 leaves only the new row.
        Assert.Equal(50.0, CDbl(bd.Valor("select smontoa from ispagos where stipodoc=4 and sidrelation=5 and sdebehaber=0 and sidped not in (801)")))
        ' The same label now shows 70 + 50 = 120.
        Assert.Contains(My_Formati(120, decTot, 1), saldo.Text)
    End Sub

    <Fact>
    Public Sub AbrirCajonDeDineroLoAbreConLaImpresoraFiscal()
        Dim diario As String = DiarioFiscal(Carpeta)
        ' The drawer settings (Genérica on USB) together with the fiscal printer make the drawer
        ' open through that printer.
        Pfiscal = True : ImpFact.Length = 0 : ImpFact.Append("Impresora Fiscal HKA 80")
        GavTipo.Length = 0 : GavTipo.Append("Genérica") : GavPuerto.Length = 0 : GavPuerto.Append("USB")
        Try
            Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
            d.Ejecutar(Sub() Ventanas.Main.mnuopenbox.PerformClick())
        Finally
            Pfiscal = False : ImpFact.Length = 0 : GavTipo.Length = 0 : GavPuerto.Length = 0
            Environment.SetEnvironmentVariable("HOTEL_FISCAL_JOURNAL", Nothing)
        End Try
        ' The drawer opening reached the printer as a SendCmd line with the argument 0.
        Assert.Contains("SendCmd" & vbTab & "0", IO.File.ReadAllText(diario))
    End Sub

    <Fact>
    Public Sub ReporteDeDocumentosSumaLasVentasDelDiaYApartaLasAnuladas()
        ' Five days back, with DOC-5 the day before that, so the report has to leave that row out.
        Dim dia As Date = Today.AddDays(-5)
        DiaDelPrograma(dia)
        ' Rows: two invoices (116 and 232), one credit note (58), one voided invoice (client
        ' "Anulado", all zero) and one invoice of another day.
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,fhora,fclienten,fcondicion,ftotal,fbase1,fiva1,fcostot,facumul) VALUES" &
                 "('701','DOC-1','FCT','" & EnSql(dia) & "','10:00','CLIENTE DOC','CONTADO',116,100,16,40,5)," &
                 "('702','DOC-2','FCT','" & EnSql(dia) & "','11:00','CLIENTE DOC','CREDITO',232,200,32,90,0)," &
                 "('703','DOC-3','NCD','" & EnSql(dia) & "','12:00','CLIENTE DOC','CONTADO',58,50,8,20,0)," &
                 "('704','DOC-4','FCT','" & EnSql(dia) & "','13:00','Anulado','CONTADO',0,0,0,0,0)," &
                 "('705','DOC-5','FCT','" & EnSql(dia.AddDays(-1)) & "','13:00','OTRO DIA','CONTADO',999,999,0,0,0)")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.ReporteDeDocumentosToolStripMenuItem.PerformClick())
        Dim r As RventasNew = Ventanas.RventasNew
        ' Three rows: the two invoices and the credit note; the voided one is only counted, and
        ' DOC-5 is of another day.
        Assert.Equal(3, r.Db1.Rows.Count)
        ' Invoices: 116 + 232 = 348.
        Assert.Equal(My_Formati(348, decTot, 1), r.LblCampo1.Text)      ' invoices
        Assert.Equal(My_Formati(58, decTot, 1), r.LblCampo4.Text)       ' credit notes
        Assert.Equal(My_Formati(290, decTot, 1), r.LblCampo6.Text)      ' sales less credit notes
        ' Taxes: 16 + 32 of the invoices less 8 of the credit note gives 40.
        Assert.Equal(My_Formati(40, decTot, 1), r.LblCampo8.Text)       ' taxes
        ' The 110 matches the invoices' costs 40 and 90 less the credit note's 20.
        Assert.Equal(My_Formati(140, decTot, 1), r.LblCampo13.Text)     ' profit: 290 - 40 - 110
        Assert.Equal(My_Formati(58, decTot, 1), r.LblCampo15.Text)      ' cash: 116 - 58
        Assert.Equal("1", r.LblCampo20.Text)                            ' voided
    End Sub

    <Fact>
    Public Sub ReporteFinancieroTotalizaLosPagosPorMedio()
        ' Six days back, and every payment here is on that date.
        Dim dia As Date = Today.AddDays(-6)
        DiaDelPrograma(dia)
        ' Cash 100.01 (rate 1.25) and 50, debit 80, cash 30 with sdebehaber 1, and a row with
        ' sidped 0 that must not be listed.
        bd.Valor("INSERT INTO ispagos(sidped,sidvinccpay,stipopago,smontoa,smontob,stcambio,sdatepayme,sdebehaber,stime_reg,sdeta,sref) VALUES" &
                 "(601,1,1,100.01,100.01,1.25,'" & EnSql(dia) & "',0,'10:00','EFECTIVO FIN','F1'),(602,1,1,50,50,1,'" & EnSql(dia) & "',0,'11:00','EFECTIVO FIN','F2')," &
                 "(603,2,2,80,80,1,'" & EnSql(dia) & "',0,'11:30','DEBITO FIN','F3'),(604,1,1,30,30,1,'" & EnSql(dia) & "',1,'12:00','EFECTIVO FIN','F4')," &
                 "(0,1,1,999,999,1,'" & EnSql(dia) & "',0,'12:00','EFECTIVO FIN','SIN PEDIDO')")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.ReporteFinancieroToolStripMenuItem.PerformClick())
        Dim r As Rfinanciero = Ventanas.Rfinanciero
        ' Four rows: the payments of orders 601 to 604; the row without an order is left out.
        Assert.Equal(4, r.Dbcaja.Rows.Count)
        ' Amounts and rate as stored, their cents kept.
        Assert.Equal(My_Formati(1.25, decTot, 1), CStr(r.Dbcaja.Item(4, 0).Value))
        ' Maps each payment medium's label (column 1) to its total (column 3); ToDictionary throws
        ' if two rows share a label.
        Dim totales As Dictionary(Of String, String) = r.DbTotalMedios.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(f) CStr(f.Cells(1).Value), Function(f) CStr(f.Cells(3).Value))
        ' Cash: 100.01 + 50 less the 30 of the sdebehaber 1 row gives 120.01.
        Assert.Equal(My_Formati(120.01, decTot, 1), totales("EFECTIVO FIN (" & Mone.ToString & ")"))
        Assert.Equal(My_Formati(80, decTot, 1), totales("DEBITO FIN (" & Mone.ToString & ")"))
        ' Grand total: 120.01 cash plus 80 debit gives 200.01.
        Assert.Contains(My_Formati(200.01, decTot, 1), r.lbltotal.Text)
    End Sub

    <Fact>
    Public Sub ReporteHoteleriaListaLasEntradasDeHuespedesDelPeriodo()
        Dim dia As Date = Today.AddDays(-7)
        DiaDelPrograma(dia)
        ' Guest one registers on the day and leaves two days later; guest two registered three
        ' days before and leaves on the day.
        bd.Valor("INSERT INTO hostinhab(hnombre,hidentifica,hnrohab,hfecharegistro,hfechasalida,hidcta) VALUES" &
                 "('HUESPED UNO','V-1','101','" & EnSql(dia) & " 14:00:00','" & EnSql(dia.AddDays(2)) & " 12:00:00',31)," &
                 "('HUESPED DOS','V-2','102','" & EnSql(dia.AddDays(-3)) & " 14:00:00','" & EnSql(dia) & " 12:00:00',32)")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.ReporteDeHoteleríaToolStripMenuItem.PerformClick())
        Dim r As RepHoteleria = Ventanas.RepHoteleria
        ' Chooses the guest entries report, then runs the search for the window's period.
        r.EntradaDeHuespedesToolStripMenuItem.PerformClick()
        r.TlBuscar.PerformClick()
        ' Only the guest who registered on the day is an entry; the one who left on it is not.
        Assert.Equal(1, r.Db1.Rows.Count)
        Assert.Equal("HUESPED UNO", r.Db1.Item(0, 0).Value)
        Assert.Equal("1", r.lblsumaReportes.Text)
    End Sub

    ''' <summary>
    ''' Opens a report of a group of the historic reports window from the main window's menu, as the
    ''' user does, the permission prompt answered.
    ''' </summary>
    Private Sub AbrirReporte(ByVal grupo As String, ByVal reporte As String)
        ' Call New lets the new Dialogos run the action without a variable. Everything runs in one
        ' Ejecutar, so the permission prompt of the menu item and of each report is answered.
        Call New Dialogos With {.OtraVentana = AddressOf Clave}.Ejecutar(Sub()
                                                                          Ventanas.Main.mnudetalles.PerformClick()
                                                                          ' The first double click opens the group, the second
                                                                          ' the report inside it.
                                                                          DobleClic(Ventanas.Reportes, grupo)
                                                                          DobleClic(Ventanas.Reportes, reporte)
                                                                      End Sub)
    End Sub

    ''' <summary>
    ''' Opens an entry of the historic reports window as the user does, by a double click.
    ''' </summary>
    Private Sub DobleClic(ByVal ventana As Reportes, ByVal texto As String)
        ' First throws if no entry of the list has that text, which fails the test.
        Dim item As ListViewItem = ventana.LvReportes.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = texto)
        ' The focused and selected item is what the list's double click handler acts on.
        ventana.LvReportes.FocusedItem = item
        item.Selected = True
        Gestos.DobleClic(ventana.LvReportes)
    End Sub

    <Fact>
    Public Sub ReportesHistoricosMuestraLosProductosVendidosHoyEnLreports()
        DiaDelPrograma(Today)
        ' Four units sold today for 40 at cost 2.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pcosto,phoy,ptotalhoy) VALUES('HIS-1','PRODUCTO HISTORICO',2,4,40)")
        AbrirReporte("Productos", "Productos Vendidos (Todos)")
        Dim l As Lreports = Ventanas.Lreports
        Assert.True(l.Visible)
        Dim fila As DataGridViewRow = l.Dbh.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = "HIS-1")
        ' Column 6 of the product's row is its total sold, 40.
        Assert.Equal(My_Formati(40, decTot, 0), CStr(fila.Cells(6).Value))
        Assert.StartsWith("PRODUCTOS VENDIDOS (TODOS)", l.Text)
    End Sub

    <Fact>
    Public Sub GananciasPorVentasDejaFueraLosRecibosDeCajaChica()
        DiaDelPrograma(Today)
        ' An invoice and an ADM receipt of the petty cash, both dated today.
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,fhora,fclienten,ftotal,fbase1,fiva1,fcostot) VALUES" &
                 "('301','GAN-1','FCT',CURDATE(),'10:00','CLIENTE GAN',116,100,16,40),('302','GAN-2','ADM',CURDATE(),'11:00','CAJA CHICA',50,0,0,0)")
        AbrirReporte("Gerencial", "Reporte de Ganancias por Ventas")
        ' ListadoMostrado takes the listing by its window title, built from today's date as the
        ' report's range.
        Dim t As DataTable = ListadoMostrado("Reporte de Documentos De POR RANGO (" & Today.ToString("dd-MM-yyyy") & ") - Utilidad o Ganancia")
        ' Column 1 of each row is the document number.
        Dim docs As List(Of String) = t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(1))).ToList()
        Assert.Contains("GAN-1", docs)
        Assert.DoesNotContain("GAN-2", docs)
    End Sub

    ''' <summary>
    ''' Three months back, so the trace logs written below are filed under that month.
    ''' </summary>
    <Fact>
    Public Sub LasTrazasDeLasOperacionesLleganASusReportes()
        Dim dia As Date = Today.AddMonths(-3)
        DiaDelPrograma(dia)
        ' The user the traces record, read back in column 2 of the trace report.
        UsuarioEnMemoriaTemporal = "TRAZADOR"
        ' Each trace is one string with parts split by "|": the action, the order and the detail.
        TrazasLogs("Devolución de Item|Pedido: 7|1 x A1 PRODUCTO")
        TrazasLogs("Mesa 3 Movida|Pedido: 8|de Mesa 3 a Mesa 4")
        Dim rep As New ReportsAll
        ' The first argument joins the day's month, its year and "7"; the trace report for the day
        ' lists both traces.
        Assert.True(rep.Inf_TrazasLog(CStr(dia.Month) & CStr(dia.Year) & "7", dia.ToString("dd/MM/yyyy"), ""))
        Assert.Equal(2, Ventanas.Lreports.Dbh.Rows.Count)
        Assert.Equal("TRAZADOR", Ventanas.Lreports.Dbh.Item(2, 0).Value)
        ' The change audit lists only the returned item.
        Assert.True(rep.Inf_auditoriadeCambios(CStr(dia.Month) & CStr(dia.Year) & "7"))
        Assert.Equal(1, Ventanas.Lreports.Dbh.Rows.Count)
        ' Column 4 holds the action of the trace.
        Assert.Equal("Devolución de Item", Ventanas.Lreports.Dbh.Item(4, 0).Value)
        ' The table movements report lists only the moved table, with its order in column 5.
        Assert.True(rep.Rep_MovimientPlaces(dia.ToString("MM-yyyy"), 1, ""))
        Assert.Equal(1, Ventanas.Lreports.Dbh.Rows.Count)
        Assert.Equal("Pedido: 8", Ventanas.Lreports.Dbh.Item(5, 0).Value)
        ' Nothing was traced the next day, so the report returns False.
        Assert.False(rep.Inf_TrazasLog(CStr(dia.Month) & CStr(dia.Year) & "7", dia.AddDays(1).ToString("dd/MM/yyyy"), ""))
    End Sub

    <Fact>
    Public Sub ElDesgloseDeTicketsPendientesSeLeeDelServidorDeLasBalanzas()
        ' Tickets 5001 (two lines) and 5002 are of March 2024, ticket 5003 of April; quantities
        ' are 1500, 250, 1000 and 2000.
        bd.Valor("INSERT INTO ticketdesglose(tdticket,tdcodigo,tdcantidad,tddescribe,tdmedida,tdprecio,tdfecha,tdhora,tdtotal) VALUES" &
                 "(5001,'QUESO',1500,'QUESO BLANCO','KG',10,'2024-03-05','08:00',15),(5001,'JAMON',250,'JAMON','KG',40,'2024-03-05','08:00',10)," &
                 "(5002,'QUESO',1000,'QUESO BLANCO','KG',10,'2024-03-06','09:00',10),(5003,'QUESO',2000,'QUESO BLANCO','KG',10,'2024-04-01','09:00',20)")
        Dim rep As New ReportsAll
        ' With the scales' server unset the report cannot read the tickets and returns False.
        DesgloseMainSer_bal.Length = 0 : DesgloseMainDatabase_bal.Length = 0 : DesgloseMainPassRoot_bal.Length = 0
        Assert.False(rep.Inf_TicketsDesgloseSinProcesar("03-2024", ""))
        ' Points the scales' server at the test database, where the tickets were inserted.
        DesgloseMainSer_bal.Append(Ser_localHost) : DesgloseMainDatabase_bal.Append(bd.Nombre) : DesgloseMainPassRoot_bal.Append(PassDordaBexRoot)
        Try
            Assert.True(rep.Inf_TicketsDesgloseSinProcesar("03-2024", ""))
            Dim g As DataGridView = Ventanas.Lreports.Dbh
            ' Three lines of March: both of ticket 5001 and the one of 5002; the April ticket is
            ' left out.
            Assert.Equal(3, g.Rows.Count)
            ' Column 5 of the first line shows 1500 as 1.5, with three decimals.
            Assert.Equal(My_Formati(1.5, 3, 1), g.Item(5, 0).Value)
            Assert.Equal("2", Ventanas.Lreports.lblp1.Text)
            ' Two tickets (5001 and 5002) with totals 15 + 10 + 10 = 35.
            Assert.Equal(My_Formati(35, decTot, 1), Ventanas.Lreports.lblp2.Text)
            ' Deletes ticket 5001 on the scales' server, as it is processed.
            Assert.True(New TicketCasMy().PNDBAccess_DELETE_SOME("5001"))
            ' The date filter of 06/03/2024 now finds only ticket 5002.
            Assert.True(rep.Inf_TicketsDesgloseSinProcesar("03-2024", "06/03/2024"))
            Assert.Equal(1, g.Rows.Count)
            ' Ticket 5001, the only one of 05/03/2024, is gone, so the report returns False.
            Assert.False(rep.Inf_TicketsDesgloseSinProcesar("03-2024", "05/03/2024"))
        Finally
            DesgloseMainSer_bal.Length = 0 : DesgloseMainDatabase_bal.Length = 0 : DesgloseMainPassRoot_bal.Length = 0
        End Try
    End Sub

    <Fact>
    Public Sub ReporteAdministrativoSumaLoQueSeDebeYLoVendidoDelMes()
        ' A year back, so the month's sales are only these two rows.
        Dim dia As Date = Today.AddYears(-1)
        DiaDelPrograma(dia)
        ' Other tests may leave debts in deudacustomerlist; the balance read first is added to the
        ' new debt.
        Dim antes As Double = CDbl(bd.Valor("select coalesce(sum(ltotaldeuda-ltotalpagado),0) from deudacustomerlist where ltotaldeuda>ltotalpagado"))
        ' A debt of 300 with 100 paid adds 200 to the receivables.
        bd.Valor("INSERT INTO deudacustomerlist(ltotaldeuda,ltotalpagado) VALUES(300,100)")
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,ftotal) VALUES('501','ADM-1','FCT','" & EnSql(dia) & "',500),('502','ADM-2','NCD','" & EnSql(dia) & "',50)")
        ' Behind the licence and permission checks of the menu item, as it opens the window.
        Dim b As BalanceEmpresa = Ventanas.BalanceEmpresa
        ' Shown inside the main window, as the menu item does.
        b.MdiParent = Ventanas.Main
        b.Show()
        ' Maps each row's concept (column 0) to its amount (column 1).
        Dim filas As Dictionary(Of String, String) = b.db1.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(f) CStr(f.Cells(0).Value), Function(f) CStr(f.Cells(1).Value))
        Assert.Equal(My_Formati(antes + 200, decTot, 1), filas("Cuentas por cobrar a clientes"))
        ' Net sales: the invoice of 500 less the credit note of 50 gives 450.
        Assert.Equal(My_Formati(450, decTot, 1), filas("Ventas netas del mes (informativo)"))
        Assert.Equal("Balance Administrativo al " & dia.ToString("dd/MM/yyyy"), b.lbltitulo.Text)
    End Sub

    <Fact>
    Public Sub LosReportesAdministrativoYConsolidadoPidenLaLicencia()
        ' No licence and no demo, so both menu items refuse with the activation message.
        Ltrue = False : LdemoX = 0
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub()
                       Ventanas.Main.BalanceAdministrativoToolStripMenuItem.PerformClick()
                       Ventanas.Main.mnuRepEmpresas.PerformClick()
                   End Sub)
        ' One activation message for each of the two menu items.
        Assert.Equal(2, d.Mensajes.Where(Function(m) m.Contains("hasta activar el Programa")).Count)
        ' Neither report window was opened.
        Assert.False(Application.OpenForms.OfType(Of BalanceEmpresa)().Any())
        Assert.False(Application.OpenForms.OfType(Of RepCempresas)().Any())
    End Sub

    <Fact>
    Public Sub ReporteConsolidadoSumaLasVentasDeCadaEmpresa()
        ' Two years back, so only these three sales fall in the range.
        Dim dia As Date = Today.AddYears(-2)
        DiaDelPrograma(dia)
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,ftotal) VALUES('401','CON-1','FCT','" & EnSql(dia) & "',700),('402','CON-2','FCT','" & EnSql(dia) & "',300),('403','CON-3','NCD','" & EnSql(dia) & "',100)")
        ' The settings file lists the companies: this one, and one whose database is not there.
        Dim esta As Dictionary(Of String, String) = ConfRut.DatosPorDefecto(Carpeta)
        esta("NAME") = "EMPRESA PRUEBA" : esta("SERVER") = Ser_localHost : esta("DBASE") = bd.Nombre : esta("PATH4") = ""
        Dim otra As Dictionary(Of String, String) = ConfRut.DatosPorDefecto(Carpeta)
        otra("NAME") = "EMPRESA AUSENTE" : otra("SERVER") = Ser_localHost : otra("DBASE") = "base_que_no_existe" : otra("PATH4") = ""
        ' Writes the two companies to the file the report reads its company list from.
        Assert.True(ConfRut.GuardarDatosServidor(Carpeta & Tnfileinfo, New List(Of Dictionary(Of String, String)) From {esta, otra}))
        ' Behind the licence check of the menu item, the permission opens the window.
        Seguridad(80, "")
        Dim r As RepCempresas = Ventanas.RepCempresas
        ' The range is the single day of the sales.
        r.date1.Value = dia : r.date2.Value = dia
        r.tlgenerar.PerformClick()
        Assert.Equal(2, r.db1.Rows.Count)
        Assert.Equal("EMPRESA PRUEBA", r.db1.Item(0, 0).Value)
        ' Invoices 700 + 300 less the credit note 100 gives 900.
        Assert.Equal(My_Formati(900, decTot, 1), r.db1.Item(5, 0).Value)
        ' The company whose database does not exist shows "Sin conexión" in place of its amount.
        Assert.Equal("Sin conexión", r.db1.Item(5, 1).Value)
        ' The grand total counts only the company that answered, 900.
        Assert.Contains(My_Formati(900, decTot, 1), r.lbltotal.Text)
    End Sub

    <Fact>
    Public Sub ReporteDeEgresosListaComprasYGastosConLoPendiente()
        Dim dia As Date = Today.AddDays(-9)
        DiaDelPrograma(dia)
        ' Purchase C-1 of 400 with 150 paid; purchase C-2 has buy_conforma 0 and must not be
        ' listed.
        bd.Valor("INSERT INTO lista_compras(buy_fecha,buy_numerof,buy_provnombre,buy_total,buy_pagado,buy_otrsaldoajustado,buy_define,buy_conforma) VALUES" &
                 "('" & EnSql(dia) & "','C-1','PROVEEDOR EGRESO',400,150,400,1,1),('" & EnSql(dia) & "','C-2','PROVEEDOR EGRESO',999,0,999,1,0)")
        ' Expense G-1 of 60 with gpagado 0 and gdefine 0.
        bd.Valor("INSERT INTO lista_gastos(gfecha,gnumerof,gprovnombre,gbtotal,gpagado,gotrsaldoajustado,gdefine) VALUES('" & EnSql(dia) & "','G-1','SERVICIO EGRESO',60,0,60,0)")
        Dim d As New Dialogos With {.OtraVentana = AddressOf Clave}
        d.Ejecutar(Sub() Ventanas.Main.MnuRepEgresos.PerformClick())
        Dim r As EgresoGastoExt = Ventanas.EgresoGastoExt
        ' Column 3 of each row is the document number; the order of rows is not checked.
        Dim numeros As List(Of String) = r.DbEgresos.Rows.Cast(Of DataGridViewRow)().Select(Function(f) CStr(f.Cells(3).Value)).ToList()
        Assert.Equal({"C-1", "G-1"}, numeros.OrderBy(Function(n) n).ToArray())
        ' The expected figures match C-1's 400 less its 150 as pending, and 150 plus G-1's 60 as
        ' paid.
        Assert.Contains("Por pagar " & My_Formati(250, decTot, 1), r.LblTotales.Text)
        Assert.Contains("Pagado " & My_Formati(210, decTot, 1), r.LblTotales.Text)
    End Sub

    <Fact>
    Public Sub IniciarDiaSeNiegaConElDiaYaAbiertoUnaFechaFuturaVentanasAbiertasOSinPermiso()
        ' Each refusal below is checked alone: the permission stays on until the last call.
        claveBeginDay = True
        Dim d As New Dialogos
        ' The day of the computer was already started; a program date after it means a wrong clock.
        DiaDelPrograma(Today, True)
        ' The day of the computer is already started and finished: refused.
        d.Ejecutar(Sub() Ventanas.Main.mnuabrir.PerformClick())
        DiaDelPrograma(Today.AddDays(1), True)
        ' A finished program day after today: refused as a wrong clock.
        d.Ejecutar(Sub() Ventanas.Main.mnuabrir.PerformClick())
        DiaDelPrograma(Today.AddDays(-1), True)
        Dim otra As New Form
        ' Any other open window makes the start refuse.
        otra.Show()
        d.Ejecutar(Sub() Ventanas.Main.mnuabrir.PerformClick())
        otra.Close()
        claveBeginDay = False
        ' With the permission off the start is refused for this workstation.
        d.Ejecutar(Sub() Ventanas.Main.mnuabrir.PerformClick())
        ' Four attempts, four messages, in the order of the attempts.
        Assert.Equal(4, d.Mensajes.Count)
        Assert.Contains("¡Este día ya existe!", d.Mensajes(0))
        Assert.Contains("Verifique la fecha de su computador", d.Mensajes(1))
        Assert.Contains("¡Debe cerrar todas las ventanas Abiertas", d.Mensajes(2))
        Assert.Contains("Función no permitida", d.Mensajes(3))
        ' No attempt started a day: it is still the finished day of yesterday.
        Assert.Equal(1, CInt(bd.Valor("select destadodia from dailydat where ddecovi=10")))
        Assert.Equal(Today.AddDays(-1), CDate(bd.Valor("select dfecha1 from dailydat where ddecovi=10")))
    End Sub

    <Fact>
    Public Sub FinalizarDiaSigueAbiertoSinConfirmacionConClaveErradaOSinPermiso()
        DiaDelPrograma(Today.AddDays(-3))
        ' No printing at the end, so a refusal cannot come from the printer.
        claveBeginDay = True : claveendday = True : impfindia = False : Pfiscal = False
        ' Answering No to the confirmation leaves the day open with only that message.
        Dim d As New Dialogos With {.Respuesta = DialogResult.No}
        d.Ejecutar(Sub() Ventanas.Main.mnucerrar.PerformClick())
        ' Three wrong passwords close the prompt.
        Dim intentos As Integer = 0
        Dim d2 As New Dialogos With {.OtraVentana = Function(f)
                                                          ' Only the password prompt is answered; any other
                                                          ' window is left to Dialogos.
                                                          Dim p As Password = TryCast(f, Password)
                                                          If p Is Nothing Then Return False
                                                          intentos += 1
                                                          ' The test user with a wrong password, sent by a
                                                          ' posted click so the prompt can show its reply.
                                                          p.cmbusuario.Text = "PRUEBADIA" : p.txtclave.Text = "mala"
                                                          p.BeginInvoke(Sub() p.BtnYes.PerformClick())
                                                          Return True
                                                      End Function}
        d2.Ejecutar(Sub() Ventanas.Main.mnucerrar.PerformClick())
        claveBeginDay = False
        ' With the permission off the end of day is refused for this workstation.
        d2.Ejecutar(Sub() Ventanas.Main.mnucerrar.PerformClick())
        Assert.Single(d.Mensajes)
        Assert.Contains("¡Intentos agotados!", d2.Mensajes)
        Assert.Contains("Función no permitida para este Equipo", d2.Mensajes.Last())
        ' At least three wrong passwords were tried before the prompt closed.
        Assert.True(intentos >= 3)
        ' After every attempt the day is still open.
        Assert.Equal(0, CInt(bd.Valor("select destadodia from dailydat where ddecovi=10")))
        Assert.Equal("Iniciado", Ventanas.Main.lblestado.Text)
    End Sub

    <Fact>
    Public Sub CerrarProgramaPreguntaAntesYNoCierraDuranteUnaOperacion()
        Dim m As Main = Ventanas.Main
        Dim d As New Dialogos
        ' TipTon marks an operation in progress; the program refuses to close while it is set.
        TipTon = True
        Try
            d.Ejecutar(Sub() m.mnusalir.PerformClick())
        Finally
            TipTon = False
        End Try
        Assert.True(m.Visible)
        ' Answering No to the question keeps the program open.
        d.Respuesta = DialogResult.No
        d.Ejecutar(Sub() m.mnusalir.PerformClick())
        Assert.True(m.Visible)
        d.Respuesta = DialogResult.None
        ' With Respuesta reset to None the question is answered so that the main window closes.
        d.Ejecutar(Sub() m.mnusalir.PerformClick())
        Assert.False(m.Visible)
        ' The refusal, then the question twice, once for each later attempt.
        Assert.Equal({"¡No puede cerrar, hasta finalizar la operación!", "¿Desea Salir del Programa?", "¿Desea Salir del Programa?"}, d.Mensajes)
    End Sub

    <Fact>
    Public Sub ElInformeGerencialDeHoySeEscribeYSeAbreEnWeb1()
        DiaDelPrograma(Today)
        ' A product of cost 3 with 5 in stock for the inventory cost report.
        bd.Valor("INSERT INTO productos(pcode,pdescribe,pcosto,pexiste) VALUES('GER-1','PRODUCTO GERENCIAL',3,5)")
        AbrirReporte("Gerencial", "Informe Gerencial de costo de Inventario")
        Dim w As web1 = Ventanas.web1
        Assert.True(w.Visible)
        ' The page's path is taken from the browser control, with its backslashes changed to this
        ' platform's separator, then decoded from HTML.
        Dim pagina As String = Net.WebUtility.HtmlDecode(IO.File.ReadAllText(w.wbro1.Direccion.Replace("\"c, IO.Path.DirectorySeparatorChar)))
        Assert.Contains("Entradas por Producción", pagina)
        Assert.Contains("<table", pagina)
    End Sub

    <Fact>
    Public Sub LaEstadisticaGlobalCuentaLasNotasDeDebitoAparteDeLasDeCredito()
        ' A day with 2 credit notes (100) and 1 debit note (40) besides the invoices.
        bd.Valor("INSERT INTO stadisplaces(stdate,invoice_made,invoice_amount,ncd_made,ncd_amount,ndb_made,ndb_amount) VALUES('2003-02-01',3,900,2,100,1,40)")
        Assert.True(New Espreports().RepEstadisticaGlobaldePuestosyAcciones("01/02/2003", "01/02/2003"))
        Dim pagina As String = IO.File.ReadAllText(Ventanas.web1.wbro1.Direccion.Replace("\"c, IO.Path.DirectorySeparatorChar))
        ' The two kinds of notes each get their own line with their count and amount.
        Assert.Contains("<td>Notas de Crédito</td><td>2</td><td>100</td>", pagina)
        Assert.Contains("<td>Notas de Débito</td><td>1</td><td>40</td>", pagina)
    End Sub

    <Fact>
    Public Sub LaVitacoraCuentaCadaReciboEnUnaSolaLineaDeIngresos()
        ' Twenty-three days back, so only these receipts fall on that day.
        Dim dia As Date = Today.AddDays(-23)
        DiaDelPrograma(dia)
        ' A collection receipt (COB) of 80 and a petty cash receipt (ADM) of 30, each counted
        ' once.
        bd.Valor("INSERT INTO ventas(fpedid,fnumero,ftipo,fdate,fhora,fclienten,ftotal,fcondicion) VALUES" &
                 "('611','VIT-1','COB','" & EnSql(dia) & "','10:00','COBRO VIT',80,'CONTADO'),('612','VIT-2','ADM','" & EnSql(dia) & "','11:00','CAJA CHICA VIT',30,'CONTADO')")
        Dim rep As New Espreports
        ' The user's log for the day, written as a page shown in web1.
        rep.VitacoradeUsuario("", "", dia.ToString("dd/MM/yyyy"), "")
        Dim pagina As String = IO.File.ReadAllText(Ventanas.web1.wbro1.Direccion.Replace("\"c, IO.Path.DirectorySeparatorChar))
        ' The collection is counted in one line as 1 receipt of 80.
        Assert.Contains("Ingresos por Cobros de Facturas a Crédito <strong>1</strong> por " & Mone.ToString & " <strong>" & My_Formati(80, decTot, 1) & "</strong>", pagina)
        ' The ADM receipt is counted in its own line as 1 of 30.
        Assert.Contains("Abonos de Apartados <strong>1</strong> por " & Mone.ToString & " <strong>" & My_Formati(30, decTot, 1) & "</strong>", pagina)
    End Sub
End Class
