' Controls which items of the main form's menus are visible or enabled, and provides helpers for
' room reservations plus a few shared utilities. HideLMenus maps an options file, line by line,
' onto menu visibility, and LimitedLMenus disables a fixed subset of items. The reservation
' helpers write room locks and room lines for a reservation, and check a room's locks in
' habitalockin for overlapping stays. Dates pass through FechaDateTimeYYYYMMDDHHmmSS or
' CalcularFechayHoraMas before they reach SQL. The lookups that query directly share the
' module-wide connection CoN and the MyCommand, MyAdapter and MyData objects: they open with
' ConectaLe and close with CN_Close on both the normal and the error path, while other writes go
' through CrearVarios or EjecutaParam.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Text.Encoding
Imports System.Data.Common
Imports Microsoft.Win32
Imports System.Media
Imports System.Globalization.CultureInfo
Imports ZXing
Partial Module ModMain

    ''' <summary>
    ''' Shows or hides the main form's menu items from Data\nfopt.dat. Each line of the file fills
    ''' one entry of a 102-slot cache, and an entry of zero hides its item while any other number
    ''' shows it. Passing llocl as True ignores the file and hides every listed item, and a missing
    ''' file shows them all.
    ''' </summary>
    Friend Sub HideLMenus(Optional ByVal llocl As Boolean = False)
        Dim archivoMC As String = RutaLocal.ToString & EmpFolder & "Data\nfopt.dat"
        Const MaxBCC As Short = 101
        ' MaxBCC is the upper bound, so the cache holds indexes 0 to 101. Only 0 to 66 are read
        ' below, and any slot without a file line keeps its default of 0.
        Dim MyMenuCache(MaxBCC) As Short
        ' FreeFile gives an unused channel number for the VB file functions, and the same channel
        ' is closed on both the normal and the error path.
        Dim MyChanel As Short = FreeFile()
        ' Temp stays True only when the file is absent. A file that exists but fails partway still
        ' counts as present, so the entries read before the failure are used and the rest stay 0.
        Dim Temp As Boolean = True

        If My.Computer.FileSystem.FileExists(archivoMC) Then
            Temp = False
            Try

                FileOpen(MyChanel, archivoMC, OpenMode.Input)

                Dim Linea As String
                Dim Conteo As Integer
                Do While Not EOF(MyChanel)
                    Linea = LineInput(MyChanel)
                    ' Mid(Linea, 2) drops the first character and Val reads the leading number of
                    ' the rest: "x1" gives 1, while "x0" or a one-character line gives 0. A file
                    ' longer than 102 lines fails here with an index error, which ends the read.
                    MyMenuCache(Conteo) = Val(Mid(Linea, 2))
                    Conteo = Conteo + 1
                Loop
                FileClose(MyChanel)
            Catch ex As Exception
                FileClose(MyChanel)
            End Try
        End If


        Dim Conta As Integer = 0
        ''''HACE QUE EL FRAMEWORK PIENSE QUE NO EXISTE, GENEREANDO UN MENU COMPLETO

        If llocl = True Or Temp = True Then
            Dim Todo As Byte = 0
            If Temp = True Then
                Todo = 1
            End If
            If llocl = True Then
                Todo = 0
            End If

            For t As Integer = 0 To UBound(MyMenuCache)
                MyMenuCache(t) = Todo
            Next
        End If

        ' The file's first line drives both mnuabrir and mnucerrar, because Conta is not advanced
        ' between them. From here on, each item takes the next slot, so line N of the file sets
        ' slot N-1.
        Main.mnuabrir.Visible = If(MyMenuCache(Conta) = 0, False, True)
        Main.mnucerrar.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuinfo.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.CajaChicaValoresAcumuladosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuopenbox.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuvender.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.EsquemaGráficoDeReservacionesToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.RestaurantToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.MnuModext1.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1

        ' Slot 8, the ninth file line, is read but drives no item, and skipping it keeps every
        ' later item on its own slot.
        Conta = Conta + 1 'ya no

        Main.mnucotiza.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnudevolverventa.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnubuscarproductos.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnubuscarservicios.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnubuscarclientes.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuclientesctas.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuctasproveedores.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.FichaDeClientesToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnufiscal.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ProductosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.DepartamentosYMarcasToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.InventariosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ComprasToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.OrdenesDeCompraToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.RecepciónDeMercancíaToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuajustarinv.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnutrasladar.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ProcesosDeProducciónToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.InventariosDeServiciosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.OrdenesDeServicioToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.EquiposYMobiliarioToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuhuespedmain.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.HuespedesToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.VehiculosToolStripMenuItem1.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.HabitacionesToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.HabitacionesToolStripMenuItem1.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.PlanesDePreciosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.MantenimientoToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuprovee.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnucomisiones.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.EmpleadosToolStripMenuItem1.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.RetenMnuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.LibroResumenDeIvaToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.UsuariosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.SelecciónDeEmpresaToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.SucursalesToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnusavedcopy.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.DatosDelServidorToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnudatabase.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.DefinirTasaDeCambioDeMonedasToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuenviarabalanzas.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1

        Conta = Conta + 1 'ya no
        Main.mnudetalles.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.BalanceAdministrativoToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuRepEmpresas.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnucalculadora.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnucheqdep.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnupriceconsulter.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnusendcorreo.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuetiquetas22.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.NotificacionesYAlertasToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.PublicidadAleatoriaToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.PromocionesYOfertasToolStripMenuItem.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
        Main.mnuotrasintegrad.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1

        ' mnuvpos takes slot 66, the last one used. A file needs 67 lines to set every item, and a
        ' shorter file leaves the remaining items hidden.
        Main.mnuvpos.Visible = If(MyMenuCache(Conta) = 0, False, True) : Conta = Conta + 1
    End Sub

    ''' <summary>
    ''' Disables a fixed list of main-form items, including some that HideLMenus never touches, such
    ''' as mnuctas, mnucompranalizar, TiendaVirtualToolStripMenuItem and DespachosToolStripMenuItem.
    ''' It only sets Enabled to False, leaves Visible as it was, and nothing here turns an item back
    ''' on.
    ''' </summary>
    Friend Sub LimitedLMenus(Optional ByVal llocl As Boolean = False)

        Main.CajaChicaValoresAcumuladosToolStripMenuItem.Enabled = False
        Main.mnuopenbox.Enabled = False
        Main.MnuModext1.Enabled = False
        Main.mnudevolverventa.Enabled = False
        Main.mnuctas.Enabled = False
        Main.ClientesPorGruposToolStripMenuItem.Enabled = False
        Main.mnufiscal.Enabled = False

        Main.ComprasToolStripMenuItem.Enabled = False
        Main.OrdenesDeCompraToolStripMenuItem.Enabled = False
        Main.RecepciónDeMercancíaToolStripMenuItem.Enabled = False
        Main.mnutrasladar.Enabled = False
        Main.ProcesosDeProducciónToolStripMenuItem.Enabled = False
        Main.ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Enabled = False
        Main.OrdenesDeServicioToolStripMenuItem.Enabled = False
        Main.mnucompranalizar.Enabled = False
        Main.FormularioDeProveedorToolStripMenuItem.Enabled = False
        Main.ValidadorDePedidosToolStripMenuItem.Enabled = False
        Main.EquiposYMobiliarioToolStripMenuItem.Enabled = False
        Main.mnuprovee.Enabled = False
        Main.mnucomisiones.Enabled = False
        Main.EmpleadosToolStripMenuItem1.Enabled = False
        Main.RetenMnuItem.Enabled = False
        Main.LibroResumenDeIvaToolStripMenuItem.Enabled = False
        Main.SelecciónDeEmpresaToolStripMenuItem.Enabled = False
        Main.SucursalesToolStripMenuItem.Enabled = False
        Main.mnudatabase.Enabled = False
        Main.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Enabled = False
        Main.TiendaVirtualToolStripMenuItem.Enabled = False
        Main.mnuenviarabalanzas.Enabled = False
        Main.mnudetalles.Enabled = False
        Main.BalanceAdministrativoToolStripMenuItem.Enabled = False
        Main.mnuRepEmpresas.Enabled = False
        Main.mnucheqdep.Enabled = False
        Main.mnupriceconsulter.Enabled = False
        Main.mnusendcorreo.Enabled = False

        Main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Enabled = False
        Main.NotificacionesYAlertasToolStripMenuItem.Enabled = False
        Main.PublicidadAleatoriaToolStripMenuItem.Enabled = False
        Main.DespachosToolStripMenuItem.Enabled = False
        Main.PromocionesYOfertasToolStripMenuItem.Enabled = False
        Main.mnuotrasintegrad.Enabled = False
        Main.mnuvpos.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the exchange rate stored on one expense (tipol1 = 1, matched on gref) or one purchase
    ''' (tipol1 = 0, matched on buy_codigo), looking only at rows whose define column is 2. It
    ''' returns 0 for a failed connection, no matching row, or any query or conversion error, so
    ''' callers cannot tell these cases apart from a stored rate of 0.
    ''' </summary>
    Friend Function ObtenerTasaDeGastoOCompra(ByVal tipol1 As Short, ByVal idgasto As String) As Double

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0

        Try

            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Backslashes are doubled before quotes are doubled, so a code A\'B becomes A\\''B and
            ' its quote stays inside the literal.
            Dim idgastoSeguro As String = Replace(Replace(idgasto, "\", "\\"), "'", "''")
            Dim sqlquery As String = "select buy_tasacambio from lista_compras where buy_codigo='" & idgastoSeguro & "' and buy_define=2;"
            If tipol1 = 1 Then
                sqlquery = "select gtasacambio from lista_gastos where gref='" & idgastoSeguro & "' and gdefine=2;"
            End If
            MyCommand.CommandText = sqlquery

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim MTasa As Double = 0

            ' When several rows share the code, only the first one returned is used.
            If MyData.Rows.Count > 0 Then

                If tipol1 = 0 Then
                    MTasa = CDbl(Reemplazardecimales(MyData.Rows(0).Item("buy_tasacambio").ToString))
                Else
                    MTasa = CDbl(Reemplazardecimales(MyData.Rows(0).Item("gtasacambio").ToString))
                End If

            End If

            ' The connection opened by ConectaLe is closed here and in the handler. MyData,
            ' MyCommand and MyAdapter are module-wide and keep this query until the next caller
            ' replaces them.
            CN_Close(CoN)
            Return MTasa

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' For each sucursal row whose suc_ip is NULL, shifts the values one column over: the old
    ''' suc_equipo moves to suc_ip and suc_folder moves to suc_equipo, then the folder is emptied
    ''' and suc_anun is set to 0. Rows that already have suc_ip are untouched, and the result is
    ''' CrearVarios's success flag.
    ''' </summary>
    Friend Function RepararSucursalesNuevas() As Boolean
        ' Each column is read before it is overwritten, so the shift holds even on a server that
        ' applies SET assignments left to right.
        If CrearVarios("UPDATE sucursal SET suc_ip=suc_equipo,suc_equipo=suc_folder,suc_folder='',suc_anun=0 where suc_ip is NULL;", 0) = True Then
            Return True
        End If
        Return False
    End Function

    Friend Function FormatearTotalesenCantidades(ByVal Anmonto As String) As String
        Dim Ndeci As String
        Dim Dato_num As String
        Ndeci = ","
        Dato_num = ""
        ' eDec picks the separator the text is expected to use. A text that uses the other
        ' separator is returned whole: with "," expected, "1500.000" splits into "1500.000" and an
        ' empty part, so nothing is dropped.
        If eDec = True Then Ndeci = "."

        Try

            ' Appending the separator makes sure mmonto(1) exists. Example with ",": "1500,000"
            ' gives "1500", while "1500,25" stays "1500,25". Only exactly "000" or an empty
            ' decimal part is dropped; "00" is kept.
            Dim mmonto() As String = Split(Anmonto & Ndeci, Ndeci)
            Dim deci As String = mmonto(1)
            If deci = "000" OrElse deci = "" Then
                Dato_num = mmonto(0)
            Else
                Dato_num = mmonto(0) & Ndeci & deci
            End If
            Return Dato_num
        Catch ex As Exception
            Return Anmonto
        End Try

    End Function

    ''' <summary>
    ''' Returns True only for a branch install (soy_sucursal) whose EmpFolder is anything other than
    ''' exactly "Suc\" and whose folder under RutaMain exists. Every other case returns False.
    ''' </summary>
    Friend Function CheckRutaMainInSucursales() As Boolean
        Dim rtas As Boolean = False
        If soy_sucursal = True Then
            If EmpFolder <> "Suc\" Then
                If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then
                    rtas = True
                End If
            End If
        End If
        Return rtas
    End Function

    ''' <summary>
    ''' Runs the same directory test without the branch conditions, only when WhereIam is True, and
    ''' otherwise returns False.
    ''' </summary>
    Friend Function CheckRutaMaininRemote() As Boolean
        Dim rtas As Boolean = False
        If WhereIam = True Then
            If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then
                rtas = True
            End If
        End If
        Return rtas
    End Function

    ''' <summary>
    ''' Takes 3 percent of the amount and passes it through My_Formati with decTot and 0; an amount
    ''' of 250 gives 7.5 before that formatting.
    ''' </summary>
    Public Function DevCalculoTotalIGTF(ByVal Ntaxaigtf As Double) As Double
        Dim Resultado As Double = 0
        Resultado = (Ntaxaigtf * 3) / 100
        Return My_Formati(Resultado, decTot, 0)
    End Function

    ''' <summary>
    ''' Removes a fixed set of characters and upper-case words in the order listed, and turns each
    ''' backslash into a hyphen. For example, "O'Brien; DROP" loses its quote, then its semicolon,
    ''' then DROP, leaving "OBrien ".
    ''' </summary>
    Friend Function LimpiarINjection(ByVal Ndato As String) As String
        Dim Kp As String = Replace(Ndato, "'", "")
        Kp = Replace(Kp, "=", "")
        Kp = Replace(Kp, ";", "")
        Kp = Replace(Kp, "--", "")
        Kp = Replace(Kp, "SELECT", "")
        Kp = Replace(Kp, "DELETE", "")
        Kp = Replace(Kp, "DROP", "")
        Kp = Replace(Kp, "/*", "")
        Kp = Replace(Kp, "#", "")
        Kp = Replace(Kp, "\", "-")
        Return Kp
    End Function

    ''' <summary>
    ''' Shows a balloon tooltip with an info icon over the given object for Ntime milliseconds. The
    ''' Static ToolTip is created on the first call and reused by every later one, and any error
    ''' while showing it is swallowed.
    ''' </summary>
    Friend Sub MensajeEmergenteTopText(ByVal Lmsg As String, ByVal Nobjet As Object, ByVal Ntime As Integer)
        Dim Nombjj As Object = Nobjet
        Static ToolTip1 As New ToolTip()

        Try
            ToolTip1.IsBalloon = True
            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            ToolTip1.Show(Lmsg, Nombjj, Ntime)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes a room lock into habitalockin, the table FindReservaTimes reads, with both dates as
    ''' yyyy-MM-dd HH:mm:ss text. Quotes are removed from the room number and backslashes doubled,
    ''' so "12'B" is stored as "12B". An unreadable date throws from FechaDateTimeYYYYMMDDHHmmSS
    ''' before any SQL runs; otherwise the result is CrearVarios's success flag.
    ''' </summary>
    Friend Function AddReservHabLocki(ByVal Nidreserva As Integer, ByVal NroHab As String, ByVal NdateIngreso As String, ByVal NdateEgreso As String, ByVal NtiresroCuta As Short) As Boolean
        Dim Kresultado As Boolean = False

        If CrearVarios("insert into habitalockin(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) values(" & Nidreserva & ",'" & Replace(Replace(NroHab, "'", ""), "\", "\\") & "','" & FechaDateTimeYYYYMMDDHHmmSS(NdateIngreso) & "','" & FechaDateTimeYYYYMMDDHHmmSS(NdateEgreso) & "'," & NtiresroCuta & ")", 0) = True Then
            Kresultado = True
        End If
        Return Kresultado
    End Function
    ''' <summary>
    ''' The version that AdminProceso and Reservaciones call: the lock of a room of their
    ''' reservation, each date with the time of day given beside it, in the table habitalock that
    ''' they delete with the reservation's room list.
    ''' </summary>
    Friend Function AddReservHabLocki(ByVal Nidreserva As Integer, ByVal NroHab As String, ByVal NdateIngreso As String, ByVal NdateEgreso As String, ByVal NhoraIngreso As String, ByVal NhoraEgreso As String, ByVal NtiresroCuta As Short) As Boolean
        ' This overload writes to habitalock, not habitalockin, so FindReservaTimes does not see
        ' these locks. CalcularFechayHoraMas with 0 extra hours only joins each date with its time
        ' of day, and the values go to EjecutaParam as named parameters.
        Return EjecutaParam("insert into habitalock(hidreserva,hnrohab,hfechain,hfechaout,hstatcta) values(@r,@h,@i,@o,@s)", "@r", Nidreserva, "@h", NroHab,
                            "@i", CalcularFechayHoraMas(NdateIngreso, NhoraIngreso, 0), "@o", CalcularFechayHoraMas(NdateEgreso, NhoraEgreso, 0), "@s", NtiresroCuta)
    End Function
    ''' <summary>
    ''' The version that AdminProceso and Reservaciones call (no item code): a room of their
    ''' reservation's list, in the table reservlst that they read back, count and delete.
    ''' </summary>
    Friend Function AddHabitacInReservai(ByVal Nidreserva As Integer, ByVal NroHab As String, ByVal NfechaReserva As String, ByVal NdateIngreso As String, ByVal NdateEgreso As String, ByVal NtipoHab As Integer, ByVal NcategoriaHab As Integer, ByVal Nplan As Integer, ByVal Nprice1 As Double, ByVal Nmoneda As String, ByVal Ntax As Integer, ByVal Nnoches As Integer, ByVal Nidhuesped As Integer, ByVal NidCliente As Integer, ByVal Npfact As Integer, ByVal Pnfood As Integer, ByVal PtotalFood As Double, ByVal PTaxOris As Double) As Boolean
        ' pinter and ptlock are written as 0, and the user comes from UsuarioEnMemoriaTemporal.
        ' Amounts go in as Double values, whereas the overload with an item code formats them into
        ' the SQL text with PrepararMontosDBLparaDB.
        Return EjecutaParam("insert into reservlst(pidpresereva,pdatereserva,pdatestart,pdatefinish,ptipo,pcate,pplan,pprice,pmoneydif,ptax,pnoche,phuespedes,pidcliente,pusuario,pfct,pinter,pifood,ptfood,ptaxtoris,ptnrohab,ptlock) " &
                            "values(@r,@fr,@fi,@fe,@t,@c,@p,@pr,@m,@tx,@n,@h,@cl,@u,@f,0,@nf,@tf,@to,@hab,0)",
                            "@r", Nidreserva, "@fr", FechaFormatedYMD(NfechaReserva), "@fi", FechaFormatedYMD(NdateIngreso), "@fe", FechaFormatedYMD(NdateEgreso),
                            "@t", NtipoHab, "@c", NcategoriaHab, "@p", Nplan, "@pr", Nprice1, "@m", DevMonedaID(Nmoneda), "@tx", Ntax, "@n", Nnoches,
                            "@h", Nidhuesped, "@cl", NidCliente, "@u", UsuarioEnMemoriaTemporal, "@f", Npfact, "@nf", Pnfood, "@tf", PtotalFood, "@to", PTaxOris, "@hab", NroHab)
    End Function
    ''' <summary>
    ''' Writes the room line into reservlstin instead, with an item code, building the SQL as text.
    ''' Escaping differs by field: the user name and room number lose their quotes, while the item
    ''' code has its quotes doubled. So an item code A'B is stored as A'B, but a room 1'2 is stored
    ''' as 12.
    ''' </summary>
    Friend Function AddHabitacInReservai(ByVal Nidreserva As Integer, ByVal NroHab As String, ByVal NfechaReserva As String, ByVal NdateIngreso As String, ByVal NdateEgreso As String, ByVal NtipoHab As Integer, ByVal NcategoriaHab As Integer, ByVal Nplan As Integer, ByVal Nprice1 As Double, ByVal Nmoneda As String, ByVal Ntax As Integer, ByVal Nnoches As Integer, ByVal Nidhuesped As Integer, ByVal NidCliente As Integer, ByVal Npfact As Integer, ByVal Pnfood As Integer, ByVal PtotalFood As Double, ByVal PTaxOris As Double, ByVal pitemcode As String) As Boolean
        Dim Kresultado As Boolean = False

        If CrearVarios("insert into reservlstin(pidpresereva,pdatereserva,pdatestart,pdatefinish,ptipo,pcate,pplan,pprice,pmoneydif,ptax,pnoche,phuespedes,pidcliente,pusuario,pfct,pinter,pifood,ptfood,ptaxtoris,ptnrohab,ptlock,pitemcode) values(" & Nidreserva & ",'" & FechaFormatedYMD(NfechaReserva) & "','" & FechaFormatedYMD(NdateIngreso) & "','" & FechaFormatedYMD(NdateEgreso) & "'," & NtipoHab & "," & NcategoriaHab & "," & Nplan & "," & PrepararMontosDBLparaDB(Nprice1) & "," & DevMonedaID(Nmoneda) & "," & Ntax & "," & Nnoches & "," & Nidhuesped & "," & NidCliente & ",'" & Replace(Replace(UsuarioEnMemoriaTemporal, "'", ""), "\", "\\") & "'," & Npfact & ",0," & Pnfood & "," & PrepararMontosDBLparaDB(PtotalFood) & "," & PrepararMontosDBLparaDB(PTaxOris) & ",'" & Replace(Replace(NroHab, "'", ""), "\", "\\") & "',0,'" & Replace(Replace(pitemcode, "\", "\\"), "'", "''") & "');", 0) = True Then
            Kresultado = True
        End If
        Return Kresultado
    End Function

    ''' <summary>
    ''' Parses the text with CDate under the current culture and rewrites it in 24-hour form, so
    ''' 2:07:09 PM becomes 14:07:09. Text that CDate cannot read throws an InvalidCastException to
    ''' the caller.
    ''' </summary>
    Friend Function FechaDateTimeYYYYMMDDHHmmSS(ByVal nfecha As String) As String
        Dim fecha As DateTime = CDate(nfecha)
        Dim newfecha As New DateTime(fecha.Year, fecha.Month, fecha.Day, fecha.Hour, fecha.Minute, fecha.Second)
        Dim myres = newfecha.ToString("yyyy-MM-dd HH:mm:ss")
        Return myres
    End Function

    ''' <summary>
    ''' Takes only the calendar date from NdateIngreso and only the time of day from nhoraIngreso,
    ''' then adds horasExtra, which can roll into the next day: 22:00 plus 3 hours gives 01:00 on
    ''' the day after. Any time inside NdateIngreso and any date inside nhoraIngreso are discarded.
    ''' </summary>
    Friend Function CalcularFechayHoraMas(ByVal NdateIngreso As String, ByVal nhoraIngreso As String, ByVal horasExtra As Integer) As DateTime
        Dim fecha As DateTime = CDate(NdateIngreso)
        Dim hora As DateTime = CDate(nhoraIngreso)
        Dim fechayhora As DateTime
        fechayhora = New DateTime(fecha.Year, fecha.Month, fecha.Day, hora.Hour, hora.Minute, hora.Second)
        Dim fechahora_out = fechayhora.AddHours(horasExtra)

        Return fechahora_out
    End Function
    ''' <summary>
    ''' With nnuevo = True, runs an UPDATE on every reservlstin row that matches the reservation and
    ''' account pair; with False, it inserts a new row. Either way pfree is set to 0. Both
    ''' statements use the same escaped room number and formatted dates, and the result is
    ''' CrearVarios's success flag.
    ''' </summary>
    Friend Function AddOrEditHabitacInReservaNew(ByVal nnuevo As Boolean, ByVal Nidreserva As Integer, ByVal NidCuenta As Integer, ByVal NroHab As String, ByVal NdateIngreso As String, ByVal NdateEgreso As String, ByVal NtipoHab As Integer, ByVal NcategoriaHab As Integer, ByVal Nestadia As Integer, ByVal nStatus As Byte) As Boolean
        Dim Kresultado As Boolean = False
        Dim NroHabSeguro As String = Replace(Replace(NroHab, "\", "\\"), "'", "''")
        Dim sqlscript As String = "insert into reservlstin(pidpresereva,pidcuenta,ptnrohab,pdatestart,pdatefinish,ptipo,pcate,pestadia,pstatus,pfree) values(" & Nidreserva & "," & NidCuenta & ",'" & NroHabSeguro & "','" & FechaDateTimeYYYYMMDDHHmmSS(NdateIngreso) & "','" & FechaDateTimeYYYYMMDDHHmmSS(NdateEgreso) & "'," & NtipoHab & "," & NcategoriaHab & "," & Nestadia & "," & nStatus & ",0)"
        If nnuevo = True Then
            sqlscript = "UPDATE reservlstin SET pidpresereva=" & Nidreserva & ",pidcuenta=" & NidCuenta & ",ptnrohab='" & NroHabSeguro & "',pdatestart='" & FechaDateTimeYYYYMMDDHHmmSS(NdateIngreso) & "',pdatefinish='" & FechaDateTimeYYYYMMDDHHmmSS(NdateEgreso) & "',ptipo=" & NtipoHab & ",pcate=" & NcategoriaHab & ",pestadia=" & Nestadia & ",pstatus=" & nStatus & ",pfree=0 WHERE pidpresereva=" & Nidreserva & " and pidcuenta=" & NidCuenta
        End If

        If CrearVarios(sqlscript, 0) = True Then
            Kresultado = True
        End If
        Return Kresultado
    End Function
    ''' <summary>
    ''' Returns True when at least one lock on the room has the requested start or end date inside
    ''' the span it holds, or lies wholly inside the requested stay. An empty room number, a failed connection, or any query or date parse
    ''' error returns False, the same answer as a free room.
    ''' </summary>
    Friend Function FindReservaTimes(ByVal Nhabita As String, ByVal Nfechadesde As String, ByVal Nfechahasta As String) As Boolean
        Dim kresultado As Boolean
        Dim nResultado As Integer
        If Nhabita = "" Then
            Return False
        End If

        ' A failed connection jumps straight to the return with kresultado still False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then GoTo Saltocompleto
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM habitalockin where hnrohab='" & Replace(Replace(Nhabita, "\", "\\"), "'", "''") & "';"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1
                    ' The requested dates are parsed inside the loop. So bad request text only
                    ' throws, and then returns False, when the room has at least one lock.
                    Dim Nfechadesdei As Date = CDate(Nfechadesde)
                    Dim Nfechahastai As Date = CDate(Nfechahasta)

                    Dim nfechain As Date = CDate(MyData.Rows(i).Item("hfechain").ToString)
                    Dim nfechaout As Date = CDate(MyData.Rows(i).Item("hfechaout").ToString)
                    Dim newnfechoout As Date = nfechaout
                    Dim fuera As Boolean = False
                    ' A lock is treated as ending one full day before hfechaout, time included,
                    ' which leaves the departure day free for a new arrival. Take a lock from day
                    ' 10 to day 12 at the same time: a request starting on day 12 is free, but a
                    ' request from day 8 to day 10 counts as taken, because its end equals the
                    ' lock's start.
                    newnfechoout = DateAdd(DateInterval.Day, -1, nfechaout)
                    If Nfechadesdei >= nfechain And Nfechadesdei <= newnfechoout Then 'las llegadas q coinciden
                        fuera = True
                    Else 'las salidas que coinciden
                        If (Nfechahastai >= nfechain And Nfechahastai <= newnfechoout) Or (Nfechadesdei < nfechain And Nfechahastai > newnfechoout) Then
                            fuera = True
                        Else
                            fuera = False
                        End If
                    End If

                    If fuera = True Then
                        nResultado = nResultado + 1
                    End If
                Next i
            End If
            CN_Close(CoN)
            ' One matching lock is enough, because the count is only compared with zero.
            If nResultado > 0 Then
                kresultado = True
            Else
                kresultado = False
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
Saltocompleto:
        Return kresultado
    End Function
    ''' <summary>
    ''' The same search with the arrival and departure times: each date takes the time of day
    ''' given beside it.
    ''' </summary>
    Friend Function FindReservaTimes(ByVal Nhabita As String, ByVal Nfechadesde As String, ByVal Nfechahasta As String, ByVal Nhoradesde As String, ByVal NhoraHasta As String) As Boolean
        ' The joined date-times are written as yyyy-MM-dd HH:mm:ss and parsed again by the other
        ' overload. Unlike that overload, a bad date or time here throws from
        ' CalcularFechayHoraMas instead of returning False.
        Return FindReservaTimes(Nhabita, CalcularFechayHoraMas(Nfechadesde, Nhoradesde, 0).ToString("yyyy-MM-dd HH:mm:ss"), CalcularFechayHoraMas(Nfechahasta, NhoraHasta, 0).ToString("yyyy-MM-dd HH:mm:ss"))
    End Function


End Module
