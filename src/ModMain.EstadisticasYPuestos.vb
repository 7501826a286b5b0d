Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports TfhkaNet.IF
Imports MySql.Data.MySqlClient
Imports System.Convert
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports System.Net.WebRequestMethods
Imports System.Net.Sockets
Imports System.Web
Imports TfhkaNet

Partial Module ModMain

    '----------- Variables Globales Mysql ------------
    '-----------------------------------npide-------------
    'ntipoi"INT",0,2  '0-premesa 1-mesa  2-barra 3-delivery 4- Apostore 5 pedidos rapidos 6 quicksale
    'nmesa
    'ncuenta  
    'nname
    'nmeso
    'nici
    'nfecha

    Public Function MarcarCortedeCuentaImpreso(fechaActua As String, ValorDouble As Double) As Boolean
        ' Counters are raised relative to the stored value (col=col+n), so repeated calls on the
        ' same day add up. Only an existing stadisplaces row whose stdate matches is changed; no
        ' row for the day is created here.
        Dim campos As String = ""
        campos = "cutf_count=cutf_count+1"
        campos = campos & ",cutf_amount=cutf_amount+" & PrepararMontosDBLparaDB(ValorDouble)
        Dim sql As String = "UPDATE stadisplaces Set " & campos & " WHERE stdate='" & FechaFormatedYMD(fechaActua) & "'"
        Return Module1.CrearVarios(sql, 1)
    End Function

    ''' <summary>
    ''' This is the same relative update as the printed variant, but on the cutv_count and
    ''' cutv_amount pair.
    ''' </summary>
    Public Function MarcarCortedeCuentaenPantalla(fechaActua As String, ValorDouble As Double) As Boolean
        Dim campos As String = ""
        campos = "cutv_count=cutv_count+1"
        campos = campos & ",cutv_amount=cutv_amount+" & PrepararMontosDBLparaDB(ValorDouble)
        Dim sql As String = "UPDATE stadisplaces Set " & campos & " WHERE stdate='" & FechaFormatedYMD(fechaActua) & "'"
        Return Module1.CrearVarios(sql, 1)
    End Function

    Public Function MarcarDocumentosHechos(TipoOrdenx As Byte, fechaActua As String, ValorDouble As Double) As Boolean
        Dim campos As String = ""
        ' TipoOrdenx picks the column pair. For example, 1 with ValorDouble 12.5 builds
        ' "ncd_made=ncd_made+1,ncd_amount=ncd_amount+" followed by the amount as formatted by
        ' PrepararMontosDBLparaDB.
        Select Case TipoOrdenx
            Case 0
                campos = "invoice_made=invoice_made+1"
                campos = campos & ",invoice_amount=invoice_amount+" & PrepararMontosDBLparaDB(ValorDouble)
            Case 1
                campos = "ncd_made=ncd_made+1"
                campos = campos & ",ncd_amount=ncd_amount+" & PrepararMontosDBLparaDB(ValorDouble)
            Case 2
                campos = "ndb_made=ndb_made+1"
                campos = campos & ",ndb_amount=ndb_amount+" & PrepararMontosDBLparaDB(ValorDouble)
            ' Any code other than 0, 1 or 2 returns False without touching the database.
            Case Else
                Return False
        End Select
        Dim sql As String = "UPDATE stadisplaces Set " & campos & " WHERE stdate='" & FechaFormatedYMD(fechaActua) & "'"
        Return Module1.CrearVarios(sql, 1)
    End Function

    Public Function FirmarEstadisticasDone(fechaActua As String) As Boolean
        ' MySQL adds the nine amount columns numerically, so the digest is of that single sum. Any
        ' later Marcar call on the same day changes the sum and no longer matches a stored
        ' stvalidate.
        Dim campos As String = "stvalidate=SHA2(placeall_close+placeall_anul+cmdall_made_amount+cmdall_anul_amount+cutf_amount+cutv_amount+invoice_amount+ncd_amount+ndb_amount, 256)"
        Dim sql As String = "UPDATE stadisplaces Set " & campos & " WHERE stdate='" & FechaFormatedYMD(fechaActua) & "'"
        Return Module1.CrearVarios(sql, 1)
    End Function

    ''' <summary>
    ''' Each row in the inclusive date range becomes one record of 29 fields joined by "|" and ended
    ''' by "~". Readers must split on "~" first, then "|", and rely on the fixed column order below.
    ''' </summary>
    Public Function Get_GlobalEstadisticoGlobalProcesosyAcciones(fecha1 As String, fecha2 As String) As String
        Dim resultado As String
        Dim acumulado As String = ""
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240
        Dim connBuilder As MySqlConnectionStringBuilder = builder
        Try
            Using conn As New MySqlConnection(connBuilder.ToString())
                conn.Open()
                Dim sql As String = "select * FROM stadisplaces WHERE stdate BETWEEN @fecha1 and @fecha2"
                Dim cmd As New MySqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
                cmd.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
                ' A NULL in any of the read columns makes its typed getter throw. The catch then
                ' discards every record already gathered.
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim x As String = ""
                        acumulado = acumulado & reader.GetInt32("place_open1") & "|" & reader.GetInt32("place_open2") & "|" & reader.GetInt32("place_open3") & "|" & reader.GetInt32("place_open4") & "|" & reader.GetInt32("place_close1") & "|" & reader.GetInt32("place_close2") & "|" & reader.GetInt32("place_close3") & "|" & reader.GetInt32("place_close4") & "|" & reader.GetDouble("placeall_close") & "|" & reader.GetInt32("place_anul1") & "|" & reader.GetInt32("place_anul2") & "|" & reader.GetInt32("place_anul3") & "|" & reader.GetInt32("place_anul4") & "|" & reader.GetDouble("placeall_anul") & "|" & reader.GetInt32("cmdall_made_count") & "|" & reader.GetDouble("cmdall_made_amount") & "|" & reader.GetInt32("cmdall_anul_count") & "|" & reader.GetDouble("cmdall_anul_amount") & "|" & reader.GetInt32("cutf_count") & "|" & reader.GetDouble("cutf_amount") & "|" & reader.GetInt32("cutv_count") & "|" & reader.GetDouble("cutv_amount") & "|" & reader.GetInt32("invoice_made") & "|" & reader.GetDouble("invoice_amount") & "|" & reader.GetInt32("ncd_made") & "|" & reader.GetDouble("ncd_amount") & "|" & reader.GetInt32("ndb_made") & "|" & reader.GetDouble("ndb_amount") & "|" & reader.GetString("stvalidate") & "~"
                    End While
                    conn.Close()
                End Using
            End Using
            resultado = acumulado
        Catch ex As Exception
            Errores_locales("", ex.Message, "Obteniendo Datos de Puestos")
            ' No rows and a failure both yield "", so callers cannot tell them apart from the
            ' return value.
            resultado = ""
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' This runs two independent checks, each on its own Module1 connection. Each check writes at
    ''' most one nauditoria row through MarcarAbusoFalla, carrying the number of mismatches it
    ''' found.
    ''' </summary>
    Friend Sub ChcekMark_Abuse(fecha1 As String, fecha2 As String)
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Dim desde As Date = CDate(fecha1)
        Dim hasta As Date = CDate(fecha2)
        Dim alterados As Integer = 0
        Dim rango As String = "fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Module1.MyData = New DataTable()
        Module1.MyCommand.Connection = Module1.CoN
        Module1.MyCommand.CommandText = "select fdetallepago,fpedid,ftotal from ventas where " & rango & " Order By fdate Desc;"
        Dim sql As String
        Try
            Module1.MyAdapter.SelectCommand = Module1.MyCommand
            Module1.MyAdapter.Fill(Module1.MyData)
            If Module1.MyData.Rows.Count > 0 Then
                For fila As Integer = 0 To Module1.MyData.Rows.Count - 1
                    ' The stored signature in fdetallepago is compared with the hash that
                    ' Correo.ObtenerHashSHA256 gives for "fpedid_ftotal", with commas in the total
                    ' turned into dots. For example, fpedid 125 with ftotal "40,5" is hashed as
                    ' "125_40.5".
                    Dim firma As String = Module1.MyData.Rows(fila)("fdetallepago").ToString()
                    Dim datos As String = Module1.MyData.Rows(fila)("fpedid").ToString() & "_" & Replace(Module1.MyData.Rows(fila)("ftotal").ToString(), ",", ".")
                    Dim hasher As New Correo()
                    Dim calculado As String = hasher.ObtenerHashSHA256(datos)
                    If calculado <> firma Then alterados += 1
                Next
            End If
            ' The shared connection is closed before MarcarAbusoFalla runs, since that method
            ' opens its own connection.
            Module1.CN_Close(Module1.CoN)
            If alterados > 0 Then
                Dim registrados As Integer = 0
                ' The audit date and time come from the Main form's labels, not from the sales
                ' rows being checked.
                If MarcarAbusoFalla("Tabla Libro de Ventas", FechaFormatedYMD(My.Forms.Main.lblfecaja.Text), PrepararFormatoTimeFree(My.Forms.Main.LblHora.Text), UsuarioEnMemoriaTemporal, alterados, "Fueron modificados totales e impuestos en Ventas") Then registrados += 1
            End If
        Catch ex As Exception
            Module1.CN_Close(Module1.CoN)
            Errores_locales("", ex.Message, "Verificando Libro de Ventas")
        End Try

        ' The second check reconnects because the first one closed Module1.CoN on both its success
        ' and failure paths.
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        sql = "select * from dailydat where ddecovi=10"
        Module1.MyData = New DataTable()
        Module1.MyCommand.Connection = Module1.CoN
        Module1.MyCommand.CommandText = sql
        Try
            Module1.MyAdapter.SelectCommand = Module1.MyCommand
            Module1.MyAdapter.Fill(Module1.MyData)
            ' The counter is reset so that sales mismatches are not carried into the dailydat
            ' result.
            alterados = 0
            If Module1.MyData.Rows.Count > 0 Then
                Dim firmaGuardada As String = Module1.MyData.Rows(0)("dstranscc").ToString()
                ' Only the first dailydat row with ddecovi=10 is checked. Its "0" + date + "7"
                ' string mirrors the CONCAT(0, dfecha1, 7) that StarDayInit hashes in SQL, so the
                ' two agree only if FechaFormatedYMD gives the same text MySQL produces for
                ' dfecha1.
                Dim datos As String = "0" & FechaFormatedYMD(Module1.MyData.Rows(0)("dfecha1").ToString()) & "7"
                Dim hasher As New Correo()
                Dim calculado As String = hasher.ObtenerHashSHA256(datos)
                ' An empty stored signature is not counted, so a row that was never signed is not
                ' reported.
                If firmaGuardada <> "" Then
                    If calculado <> firmaGuardada Then alterados += 1
                End If
            End If
            Module1.CN_Close(Module1.CoN)
            If alterados > 0 Then
                Dim registrados As Integer = 0
                If MarcarAbusoFalla("Tabla Diario", FechaFormatedYMD(My.Forms.Main.lblfecaja.Text), PrepararFormatoTimeFree(My.Forms.Main.LblHora.Text), UsuarioEnMemoriaTemporal, alterados, "Alteración de la fecha de facturación") Then registrados += 1
            End If
        Catch ex As Exception
            Module1.CN_Close(Module1.CoN)
            Errores_locales("", ex.Message, "Verificando Tabla Diario")
        End Try
    End Sub

    Friend Function MarcarAbusoFalla(nombreTabla As String, nfechafalla As String, Nhorafalla As String, nusuarioguarda As String, nregistrosafectados As Integer, descripcionFalla As String) As Boolean
        ' A date that IsDate rejects is replaced by today's date before it is formatted.
        If Not IsDate(nfechafalla) Then nfechafalla = CStr(Today.Date)
        ' The long MySQL syntax-error prefix is shortened first, so more of the actual message
        ' fits within the 150 characters kept below.
        descripcionFalla = descripcionFalla.Replace("You have an error in your SQL syntax; check the manual that corresponds to your MySQL server version for the right", "Error Sintaxis:")
        descripcionFalla = LimpiarINjection(descripcionFalla)
        Dim sql As String = "INSERT INTO nauditoria(ntabla,nfecha,ntime,nusuarioguardia,nregistros,ntabaudithas) VALUES(@tabla,@fecha,@hora,@usuario," & nregistrosafectados & ",@descripcion)"
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240
        Dim connBuilder As MySqlConnectionStringBuilder = builder
        Dim guardado As Boolean = False
        Try
            Using conn As New MySqlConnection(connBuilder.ToString())
                conn.Open()
                Dim cmd As New MySqlCommand(sql, conn)
                ' Each text value is cut to a fixed length: table name to 30, user to 20,
                ' description to 150. nregistrosafectados is written into the SQL as a plain
                ' integer.
                cmd.Parameters.AddWithValue("@tabla", Left(nombreTabla, 30))
                cmd.Parameters.AddWithValue("@fecha", FechaFormatedYMD(nfechafalla))
                cmd.Parameters.AddWithValue("@hora", PrepararFormatoTimeFree(ReemP(Nhorafalla)))
                cmd.Parameters.AddWithValue("@usuario", Left(nusuarioguarda, 20))
                cmd.Parameters.AddWithValue("@descripcion", Left(descripcionFalla, 150))
                cmd.ExecuteNonQuery()
                conn.Close()
                guardado = True
            End Using
        Catch ex As Exception
        End Try
        Return guardado
    End Function

    Friend Function StarDayInit(ndaylon As String) As Boolean
        ' MySQL evaluates single-table UPDATE assignments left to right, so dstranscc is hashed
        ' from the new dfecha1 set earlier in the same statement. This statement also resets
        ' destadodia to 0 and clears dotros.
        Return Module1.CrearVarios("UPDATE dailydat SET destadodia=0,dfecha1='" & FechaFormatedYMD(ndaylon) & "',dstranscc=SHA2(CONCAT(0, dfecha1, 7), 256),dotros='' where ddecovi=10", 0)
    End Function

    Friend Function ItemCodeSignatureUnique() As String
        Dim resultado As String
        ' Day, month and year come from the Main form's date label, while hour, minute and second
        ' come from the system clock. A label that CDate cannot parse throws here, before the Try.
        Dim fechaCaja As Date = CDate(My.Forms.Main.lblfecaja.Text)
        Dim fechaCaja2 As Date = CDate(My.Forms.Main.lblfecaja.Text)
        Try
            ' The parts total 16 characters: 4 random, then day, month, hour, minute, second and
            ' year at 2 each. For example, 37 on day 5, month 3 at 14:07:09 gives 0037 05 03 14 07
            ' 09, then the two-digit year, of which Left keeps only the first digit.
            Dim codigo As String = CStr(GenerarNumeroAleatorioEntre(1, 9000)).PadLeft(4, "0"c) & CStr(fechaCaja.Day).PadLeft(2, "0"c) & CStr(fechaCaja.Month).PadLeft(2, "0"c) & CStr(TimeOfDay.Hour).PadLeft(2, "0"c) & CStr(TimeOfDay.Minute).PadLeft(2, "0"c) & CStr(TimeOfDay.Second).PadLeft(2, "0"c) & Right(CStr(fechaCaja.Year), 2)
            resultado = Left(codigo, 15)
        Catch ex As Exception
            ' If building the code fails, a bare random number without padding or time parts is
            ' returned instead.
            resultado = CStr(GenerarNumeroAleatorioEntre(1, 10000))
        End Try
        Return resultado
    End Function

    Friend Function CheckNroControlNoRepeat(iSec As String) As Boolean
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240
        Dim resultado As Boolean
        Dim connBuilder As MySqlConnectionStringBuilder = builder
        Try
            Dim existe As Boolean = False
            Using conn As New MySqlConnection(connBuilder.ToString())
                conn.Open()
                Dim sql As String = "Select fnfact2 FROM ventas where fnfact2=@sec"
                Dim cmd As New MySqlCommand(sql, conn)
                ' A Nothing sequence is searched as "".
                cmd.Parameters.AddWithValue("@sec", If(iSec, ""))
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        existe = True
                    End While
                    conn.Close()
                End Using
            End Using
            resultado = existe
        Catch ex As Exception
            Errores_locales("", ex.Message, "Verificando Nro de Control")
            ' An error also reports True, so a caller that treats True as "already used" will not
            ' go on with an unchecked number.
            resultado = True
        End Try
        Return resultado
    End Function

    Friend Function GetLasInsertID(NombreTabal As String) As Integer
        Dim resultado As Integer
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            resultado = 0
        Else
            Module1.MyData = New DataTable()
            Module1.MyCommand.Connection = Module1.CoN
            ' With a FROM clause, MySQL returns the value once per table row, so only the first
            ' row is read and an empty table yields 0. MySQL tracks LAST_INSERT_ID per connection,
            ' so the value reflects inserts made on the connection behind Module1.CoN.
            Module1.MyCommand.CommandText = "SELECT LAST_INSERT_ID() from " & NombreTabal
            Try
                Module1.MyAdapter.SelectCommand = Module1.MyCommand
                Module1.MyAdapter.Fill(Module1.MyData)
                Dim ultimoId As Integer = 0
                If Module1.MyData.Rows.Count > 0 Then ultimoId = CInt(Val(Module1.MyData.Rows(0)("LAST_INSERT_ID()").ToString()))
                Module1.CN_Close(Module1.CoN)
                resultado = ultimoId
            Catch ex As Exception
                Module1.CN_Close(Module1.CoN)
                resultado = 0
            End Try
        End If
        Return resultado
    End Function

    Friend Function BloquearODesbloquearPuestos(TipoPuesto As Integer, idNroPuesto As Integer, nlocl As Boolean) As Boolean
        ' CStr of a Boolean gives "True" or "False", which MySQL reads as its TRUE and FALSE
        ' literals. Every npide row with that nmesa and ntipoi is updated.
        Dim sql As String = "UPDATE npide SET st=" & CStr(nlocl) & " where nmesa=" & idNroPuesto & " and ntipoi=" & TipoPuesto
        Return Module1.CrearVarios(sql, 0)
    End Function

    Friend Sub ListarEstacionesAll(onjjk As Object)
        Dim combo As ComboBox = CType(onjjk, ComboBox)
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240
        Dim connBuilder As MySqlConnectionStringBuilder = builder
        ' The list is cleared before querying, so on an error it stays empty or holds only the
        ' names read so far, in ascending order.
        onjjk.Items.Clear()
        Try
            Using conn As New MySqlConnection(connBuilder.ToString())
                conn.Open()
                Dim sql As String = "select nequipo from stations order by nequipo asc"
                Dim cmd As New MySqlCommand(sql, conn)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        onjjk.Items.Add(reader.GetString("nequipo"))
                    End While
                    conn.Close()
                End Using
            End Using
        Catch ex As Exception
            Errores_locales("", ex.Message, "Listando Estaciones")
        End Try
    End Sub

    Friend Function ReservChangueStatus(idreserv1 As Integer, nstatus As Short, mtotal As Double) As Boolean
        ' The status and the total are written in one statement. The result is whatever
        ' CrearVarios reports.
        If Module1.CrearVarios("Update prereserv Set prstatus=" & CInt(nstatus) & ",prtotal=" & PrepararMontosDBLparaDB(mtotal) & " where prid=" & idreserv1 & ";", 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ObtenerMontoDeudaaClienteApp(idpedido As Integer, lTipoDoc As String) As Double
        Dim resultado As Double
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            resultado = 0
        Else
            ' The text document type is turned into its byte code before being placed in the
            ' query. Only ispagos rows with sidrelation=1 for this order are read.
            Dim tipoDoc As Byte = DevTipoDocumentoSoloPagosByte(lTipoDoc)
            Module1.MyData = New DataTable()
            Module1.MyCommand.Connection = Module1.CoN
            Module1.MyCommand.CommandText = "select sdeta,smontoa,smontob,sref from ispagos WHERE sidped=" & idpedido & " and sidrelation=1 and stipodoc=" & tipoDoc
            Module1.MyAdapter.SelectCommand = Module1.MyCommand
            Dim detalles(0, 4) As String
            Dim total As Double = 0
            Try
                Module1.MyAdapter.Fill(Module1.MyData)
                If Module1.MyData.Rows.Count > 0 Then
                    ReDim detalles(Module1.MyData.Rows.Count, 4)
                    For fila As Integer = 0 To Module1.MyData.Rows.Count - 1
                        Dim detalle As String = Module1.MyData.Rows(fila)("sdeta").ToString()
                        Dim montoA As Double = CDbl(Module1.MyData.Rows(fila)("smontoa").ToString())
                        Dim montoB As Double = CDbl(Module1.MyData.Rows(fila)("smontob").ToString())
                        Dim referencia As String = Module1.MyData.Rows(fila)("sref").ToString()
                        ' Only smontob is summed. For example, rows with smontob 10 and 2.5 return
                        ' 12.5.
                        total += montoB
                    Next
                End If
                Module1.CN_Close(Module1.CoN)
                resultado = total
            Catch ex As Exception
                Module1.CN_Close(Module1.CoN)
                ' A value that CDbl cannot convert, like a failed connection, returns 0, which
                ' looks the same as an order with no payments.
                resultado = 0
            End Try
        End If
        Return resultado
    End Function

    Friend Function EN_UsoAll(Ris As Char, StiloMesa As Integer, StatusMesa As Short, Nfecha As String, Ntime As String, Nmesonero As String, NidCliente As Integer, NrifCliente As String, NnombreCliente As String, Ndircliente As String, Ntelcliente As String, NDescuentoPor As Double, NDescuentoTotal As Double, NServPor As Double, NServTotal As Double, Ndespacho As String, npedidol As Integer, Nemail As String) As Boolean
        Dim sql As String
        ' Ris is mapped to the place type that every npide query below filters on, together with
        ' StiloMesa.
        Dim tipoPuesto As Integer = DevTiposPuestosINT(CStr(Ris))
        Dim hecho As Boolean
        If SiExiste(StiloMesa, CShort(tipoPuesto)) Then
            ' For an existing place, status 0 frees it by deleting its npide rows. Any other
            ' status rewrites the row in place and sets st to False.
            If StatusMesa = 0 Then
                sql = "DELETE FROM npide where nmesa=" & StiloMesa & " and ntipoi=" & tipoPuesto
            Else
                sql = "UPDATE npide SET ncuenta=" & CInt(StatusMesa) & ",nname=@nname,nmeso=@nmeso,nici=@nici,nidcust=" & NidCliente & ",st=False,nfecha=@nfecha,ndcto=" & PrepararMontosDBLparaDB(NDescuentoPor) & ",ndcto1=" & PrepararMontosDBLparaDB(NDescuentoTotal) & ",nprserv=" & PrepararMontosDBLparaDB(NServPor) & ",nprserv1=" & PrepararMontosDBLparaDB(NServTotal) & ",ndir=@ndir,ntel=@ntel,ndespa=@ndespa,ntime=@ntime,npedpago=" & npedidol & ",nemail=@nemail where nmesa=" & StiloMesa & " And ntipoi=" & tipoPuesto
                hecho = EjecutarSentenciaParametrizada(sql,
                    New MySqlParameter("@nname", Left(NnombreCliente, 150)),
                    New MySqlParameter("@nmeso", Left(Nmesonero, 50)),
                    New MySqlParameter("@nici", If(NrifCliente, "")),
                    New MySqlParameter("@nfecha", FechaFormatedYMD(Nfecha)),
                    New MySqlParameter("@ndir", Left(Ndircliente, 255)),
                    New MySqlParameter("@ntel", Left(Ntelcliente, 50)),
                    New MySqlParameter("@ndespa", Left(Ndespacho, 50)),
                    New MySqlParameter("@ntime", PrepararFormatoTimeFree(Ntime)),
                    New MySqlParameter("@nemail", If(Nemail, "")))
            End If
            ' The delete runs only here, after the If block, because the update path already
            ' executed through EjecutarSentenciaParametrizada.
            If StatusMesa = 0 Then hecho = Module1.CrearVarios(sql, 0)
        Else
            ' Freeing a place that has no npide row counts as done, but it returns before the
            ' screen refresh below.
            If StatusMesa = 0 Then Return True
            ' A new place takes its date from the Main form's date label rather than from Nfecha.
            hecho = Inst_Add_PedidoInPlaces(StiloMesa, tipoPuesto, StatusMesa, Nmesonero, NidCliente, NnombreCliente, My.Forms.Main.lblfecaja.Text, NDescuentoPor, NDescuentoTotal, NServPor, NServTotal, Ndircliente, Ndespacho, NrifCliente, Ntelcliente, Ntime, False, npedidol, False, 0, Nemail)
        End If
        If hecho Then
            ' After a change, the matching Restaurantset view is redrawn if that form is open:
            ' type 5, 3 or 6 each refresh their own view, and every other type redraws both tables
            ' and bars.
            If FormIsOpenYet("Restaurantset") Then
                If tipoPuesto = 5 Then
                    My.Forms.Restaurantset.APedidos()
                ElseIf tipoPuesto = 3 Then
                    My.Forms.Restaurantset.ADelivery()
                ElseIf tipoPuesto = 6 Then
                    My.Forms.Restaurantset.AQuickSale()
                Else
                    My.Forms.Restaurantset.ARojos("M"c, CShort(MaxMesas))
                    My.Forms.Restaurantset.ARojos("B"c, CShort(MaxBarras))
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function IncluirContornoItem(iTemSign As String, ctpp1 As String, ctpp2 As String, ctpp3 As String, lmesa As Integer, tipomesa As Byte, ncuenta As Integer) As Boolean
        Dim hecho As Boolean = False
        ' The item is found by niditem together with table number, place type and account. A
        ' Nothing value for any garnish is stored as "".
        If EjecutarSentenciaParametrizada("Update npedido Set lcont1=@c1,lcont2=@c2,lcont3=@c3 where niditem=@item and lmesa=" & lmesa & " and ltipoi=" & tipomesa & " and lcuenta=" & ncuenta,
                New MySqlParameter("@c1", If(ctpp1, "")),
                New MySqlParameter("@c2", If(ctpp2, "")),
                New MySqlParameter("@c3", If(ctpp3, "")),
                New MySqlParameter("@item", If(iTemSign, ""))) Then hecho = True
        Return hecho
    End Function

    Friend Function IncluirComentarioItem(iTemSign As String, lmsg As String, lmesa As Integer, tipomesa As Byte, ncuenta As Integer) As Boolean
        Dim hecho As Boolean = False
        ' Apostrophes are removed from the message. A Nothing lmsg throws here, before
        ' EjecutarSentenciaParametrizada and its error handling are reached.
        If EjecutarSentenciaParametrizada("Update npedido Set lmsg=@msg where niditem=@item and lmesa=" & lmesa & " and ltipoi=" & tipomesa & " and lcuenta=" & ncuenta,
                New MySqlParameter("@msg", lmsg.Replace("'", "")),
                New MySqlParameter("@item", If(iTemSign, ""))) Then hecho = True
        Return hecho
    End Function

    ''' <summary>
    ''' Each call opens and closes its own connection. True means only that ExecuteNonQuery did not
    ''' throw, even if no row matched, and any exception gives False with nothing logged.
    ''' </summary>
    Private Function EjecutarSentenciaParametrizada(sql As String, ParamArray parametros As MySqlParameter()) As Boolean
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240
        Try
            Using conn As New MySqlConnection(builder.ToString())
                conn.Open()
                Using cmd As New MySqlCommand(sql, conn)
                    cmd.Parameters.AddRange(parametros)
                    cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function IncluirPrioridadItem(iTemSign As String, npriory As Byte, lmesa As Integer, tipomesa As Byte, ncuenta As Integer) As Boolean
        Dim hecho As Boolean = False
        ' Unlike the garnish and message updates, this one quotes the item code directly into the
        ' SQL text. npriory is written as its numeric value.
        If Module1.CrearVarios("Update npedido Set npriory=" & npriory & " where niditem='" & iTemSign & "' and lmesa=" & lmesa & " and ltipoi=" & tipomesa & " and lcuenta=" & ncuenta, 0) Then hecho = True
        Return hecho
    End Function

End Module
