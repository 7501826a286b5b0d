Imports MySql.Data.MySqlClient
Imports System.Text

Partial Module ModMain

#Region "Configuración local del equipo"
    ''' <summary>
    ''' The values of this workstation's file, Data\{YoSoy}_con.ini of the company folder, which
    ''' Setup writes one value a line, each after a one-character prefix, in a fixed order (see
    ''' Conf_Local_Close in Setup.ConfLocalYListas): the lines without their prefix, at least 100 of them, as a
    ''' file written by an older version is shorter and its missing lines read as "". Nothing when
    ''' the file is missing or cannot be read (the error is logged).
    ''' </summary>
    Friend Function LeerConfLocal() As List(Of String)
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Data\" & YoSoy & "_con.ini"
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return Nothing
        Dim v As New List(Of String)
        Dim canal As Integer = FreeFile()
        Try
            FileOpen(canal, archivo, OpenMode.Input)
            Do While Not EOF(canal)
                v.Add(Mid(LineInput(canal), 2))
            Loop
            FileClose(canal)
        Catch ex As Exception
            FileClose(canal)
            Errores_locales(Err.Number, ex.Message, "Abriendo configuración de valores locales")
            Return Nothing
        End Try
        Do While v.Count < 100
            v.Add("")
        Loop
        Return v
    End Function

    ''' <summary>
    ''' Loads this workstation's settings from its file (LeerConfLocal). A missing file keeps every
    ''' setting as it is; lines that only keep their place (written as "", "0") are skipped.
    ''' </summary>
    Friend Sub CONF_LOCAL_open()
        Dim v As List(Of String) = LeerConfLocal()
        If v Is Nothing Then Exit Sub

        claveBeginDay = Val(v(0)) = 1
        prohibirfact = Val(v(1)) = 1
        SiNoF2Ventas = Val(v(2)) = 1
        Poner(NdataPrintIPFollow, v(3))
        NoPedirCard = Val(v(4)) = 1
        YesF7 = Val(v(5)) = 1
        SiNoF4ventas = Val(v(6)) = 1
        Poner(GavTipo, v(7))
        Poner(GavPuerto, v(8))
        Poner(DisTipo, v(9))
        Poner(DisPuerto, v(10))
        Poner(PFpuerto, v(11))
        NcopiasRemote = Val(v(12))
        Poner(BalTipo, v(13))
        Poner(BalPuerto, v(14))
        SerieNroUniqueA = v(15)
        Poner(ImpFact, v(16))
        Pfiscal = Left(ImpFact.ToString, 16) = "Impresora Fiscal"
        Poner(tipoFact, v(17))
        Poner(tipoPres, v(18))
        Poner(Limpreremota, v(19))
        Poner(ImpPreFactura, v(20))
        Poner(LaImpB, v(21))
        Poner(LaImpA, v(22))
        exigecontrolN = Val(v(23)) = 1
        SiComandas = Val(v(24))
        Poner(TipModelCMD, v(26))
        lremotaBool = Val(v(27)) = 1
        Poner(LTipoFactuRemoto, v(28))
        hCodiBool = Val(v(29)) = 1
        codiDesde = Val(v(30))
        PesoDesde = Val(v(31))
        Poner(ImpPres, v(32))
        CodiHasta = Val(v(33))
        PesoHasta = Val(v(34))
        Poner(VipNameArea, v(35))
        Poner(LaImpC, v(36))
        Poner(LaImpD, v(38))
        Poner(LaImpE, v(39))
        BiometroMesaReemplacINT = Val(v(41)) = 1
        WhitoutSafe = Val(v(43)) = 1
        NotAliniciar = Val(v(45)) = 1
        ComandasSoloAlfacturar = Val(v(49)) = 1
        Poner(tipoRecibo, v(50))
        hCodiBoolQR = Val(v(54)) = 1
        codiDesdeQR = Val(v(55))
        PesoDesdeQR = Val(v(56))
        CodiHastaQR = Val(v(57))
        PesoHastaQR = Val(v(58))
        Poner(tipoguiaTr, v(59))
        Poner(ImpGuiatr, v(60))
        Poner(LaImpF, v(61))
        Poner(LaImpG, v(62))
        Poner(LaImpH, v(63))
        Poner(LaImpI, v(64))
        Poner(LaImpJ, v(65))
        Poner(TipoImpMOnitoreo1, v(66))
        Marcas(PrinterMOnitor1, v(67))
        SiPlainTextVP = Val(v(69))
        Poner(HuellasTipo, v(70))
        Poner(TipoOrdenServicio, v(71))
        Poner(ImpOrdenServicio, v(72))
        NroCopiasTraslado = Val(v(73))
        Poner(TipoImpMOnitoreo2, v(74))
        Marcas(PrinterMOnitor2, v(75))
        HValorcheckBalB = Val(v(76))
        HcheckBalB = Val(v(77)) = 1
        HValorcheckBalC = Val(v(78))
        HcheckBalC = Val(v(79)) = 1
        Hbaldesglose = Val(v(80)) = 1
        ' Server, database and password of the scale's ticket data: "srv|db|pwd|||||".
        Dim cnx() As String = Split(v(81) & "||", "|")
        Poner(DesgloseMainSer_bal, cnx(0))
        Poner(DesgloseMainDatabase_bal, cnx(1))
        Poner(DesgloseMainPassRoot_bal, cnx(2))
        StartEmpresa = Val(v(82)) = 1
        NoBiometricHere = Val(v(83)) = 1
        ' The backup hour is kept as the time typed, e.g. "17:00" gives 17.
        If v(85) <> "" Then NBackTimeComp = Val(v(85))
        NBackYesHere1 = Val(v(86)) = 1
        NBackFullYesHere1 = Val(v(87)) = 1
        Poner(ImpFactAlternative, v(88))
        Poner(tipoFactAlternative, v(89))
        Poner(PFpuertoAlterno, v(91))
        Poner(NdataPrintIPFollowAlterna, v(92))
        Poner(TipoOrdenCompra, v(93))
        Poner(RutaPlusFromFilesCSV, v(94))
        CharacterSeparadorBalQr = v(95)
        NombreEquipoDEfaultLocal = v(96)
        SerieNroUniqueB = v(97)
    End Sub

    Private Sub Poner(ByVal destino As StringBuilder, ByVal valor As String)
        destino.Length = 0
        destino.Append(valor)
    End Sub

    ''' <summary>
    ''' The ten comma-separated check states of a monitor printer's commands, e.g. "1,0,0,1".
    ''' </summary>
    Private Sub Marcas(ByVal destino() As Short, ByVal valor As String)
        Dim partes() As String = Split(valor, ",")
        For i As Integer = 0 To UBound(destino)
            destino(i) = If(i <= UBound(partes), CShort(Val(partes(i))), CShort(0))
        Next
    End Sub
#End Region

#Region "Versión y migraciones de la Base de Datos"
    ''' <summary>
    ''' Brings a database of an earlier version (fijos.hdbmysqlversion below 66) to this program's
    ''' version from the schema shipped beside the program (Database\schema.sql): it makes the
    ''' tables and columns that are missing, adds the start-up rows that are missing and records
    ''' the new version. What exists is left as it is. False, with the reason shown, when a step
    ''' fails.
    ''' </summary>
    Friend Function ActualizarBasedeDatos(ByVal version As Integer) As Boolean
        Dim archivo As String = RutaLocal.ToString & "Database\schema.sql"
        If Not My.Computer.FileSystem.FileExists(archivo) Then
            MsgBox("¡No se encuentra el esquema de la Base de Datos!" & vbCrLf & archivo, MsgBoxStyle.Critical, "Actualizar Base de Datos")
            Return False
        End If
        Dim ordenes As New List(Of String)
        Dim texto As New StringBuilder
        For Each linea As String In IO.File.ReadAllLines(archivo)
            If Not linea.TrimStart.StartsWith("--") Then texto.AppendLine(linea)
        Next
        For Each sentencia As String In Split(texto.ToString, ";")
            Dim s As String = sentencia.Trim
            If s.StartsWith("CREATE TABLE ", StringComparison.OrdinalIgnoreCase) Then
                Dim tabla As String = s.Substring(13).Split({" "c, "("c}, StringSplitOptions.RemoveEmptyEntries)(0)
                ordenes.Add("CREATE TABLE IF NOT EXISTS " & s.Substring(13))
                ' One column a line between the parentheses; the key column came with the table.
                For Each col As String In s.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim c As String = col.Trim.TrimEnd(","c)
                    If c = "" Or c.StartsWith("CREATE ") Or c.StartsWith(")") Or c.StartsWith("PRIMARY KEY") Then Continue For
                    If c.Contains("AUTO_INCREMENT") Then Continue For
                    ordenes.Add("ALTER TABLE " & tabla & " ADD COLUMN IF NOT EXISTS " & c)
                Next
            ElseIf s.StartsWith("INSERT INTO ", StringComparison.OrdinalIgnoreCase) Then
                ordenes.Add("INSERT IGNORE INTO " & s.Substring(12))
            End If
        Next
        ordenes.Add("UPDATE fijos SET hdbmysqlversion=" & MyDBersion & " WHERE hdecov=10")
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                For Each orden As String In ordenes
                    Using cmd As New MySqlCommand(orden, cn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            GuardarCualquierDato_Append(RutaLocal.ToString & "Center\Errores.log", Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & YoSoy & vbTab & "Base de Datos actualizada de la versión " & version & " a la " & MyDBersion)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Actualizando Base de Datos de la versión " & version & " a la " & MyDBersion)
            MsgBox("¡No se pudo actualizar la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Actualizar Base de Datos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Task "01" of fijos.holddbname: the unpaid purchases (lista_compras, confirmed and not a
    ''' delivery note) and expenses (lista_gastos) of earlier versions become supplier debts in
    ''' deudasupplierlist, type 1 for a purchase and 2 for an expense, with the purchase or
    ''' expense code as reference. A document that already has its debt is skipped, so running it
    ''' twice adds nothing. Amounts of a document in foreign currency (define 2) stay in that
    ''' currency, the first other currency, with its rate.
    ''' </summary>
    Friend Function MigrarCuentasxPagarAnteriores() As Boolean
        Dim pendientes As New DataTable
        Dim sql As String = "select 1 as tipo, buy_codigo as ref, buy_idprov as prov, buy_numerof as doc, buy_fecha as fecha, buy_fechaa as vence, buy_otrsaldoajustado as total, buy_pagado as pagado, buy_tasacambio as tasa, buy_define as define from lista_compras where buy_conforma=1 and buy_doc<>1 and buy_otrsaldoajustado>buy_pagado" &
            " union all select 2, gref, gidprov, gnumerof, gfecha, gfechavence, gotrsaldoajustado, gpagado, gtasacambio, gdefine from lista_gastos where gotrsaldoajustado>gpagado"
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using da As New MySqlDataAdapter(sql, cn)
                    da.Fill(pendientes)
                End Using
                Dim fallidas As Integer = 0
                For Each fila As DataRow In pendientes.Rows
                    Using cmd As New MySqlCommand("select count(*) from deudasupplierlist where lidtipodeuda=@tipo and lidreferencia=@ref and lidcliente=@prov", cn)
                        cmd.Parameters.AddWithValue("@tipo", fila("tipo"))
                        cmd.Parameters.AddWithValue("@ref", fila("ref"))
                        cmd.Parameters.AddWithValue("@prov", fila("prov"))
                        If CInt(cmd.ExecuteScalar()) > 0 Then Continue For
                    End Using
                    Dim moneda As Byte = If(Val(fila("define").ToString) = 2, CByte(1), CByte(0))
                    If Not Inst_CrearEditarDeudaSupplierxDocs(0, CByte(fila("tipo")), CInt(fila("prov")), 0, DevTipoDocsOficialByte("FCT"), fila("doc").ToString,
                                                              Format(fila("fecha"), "yyyy-MM-dd"), Format(fila("vence"), "yyyy-MM-dd"), moneda, CDbl(fila("total")), CDbl(fila("pagado")),
                                                              CDbl(fila("tasa")), 0, CInt(fila("ref")), "", 0, UsuarioEnMemoriaTemporal, 0, "Migrada") Then fallidas += 1
                Next
                Return fallidas = 0
            End Using
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Migrando cuentas por pagar anteriores")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Task "02" of fijos.holddbname: user passwords kept as typed by earlier versions are stored
    ''' as their SHA-256 (64 hexadecimal characters), the form the password window compares.
    ''' </summary>
    Friend Sub MigrarPassswordSettings()
        If Not CrearVarios("UPDATE usuarios SET lclave=SHA2(lclave, 256) WHERE lclave NOT REGEXP '^[0-9a-f]{64}$'", 1) Then
            Errores_locales(0, "No se migraron las contraseñas de los usuarios", "Migrando contraseñas")
        End If
    End Sub
#End Region

#Region "Formatos de país, licencia y bloqueo"
    ''' <summary>
    ''' Sets the country words and formats of the company's country (CodigoCountryMain): the name
    ''' of the tax ID and of the tax, the currency symbol, the invoice and client words, and
    ''' whether amounts use a decimal point.
    ''' </summary>
    Friend Sub PrepararFormatosdePaises()
        Dim pais As DataCountryIntegred = New Prod_listados().Dev_Data_Integrated_Countries(CodigoCountryMain)
        MyCodeCountry = Val(pais.codigoNumPaisSTR)
        Poner(IDpais, pais.nombreIdentificaPaisRifNitSTR)
        Poner(IVApais, pais.nombreIMpuestoSTR)
        Poner(NombrePais, pais.nombrPaisSTR)
        Poner(MoneSimb, pais.monedaSimboloCortoPaisSTR)
        Poner(DocSTR, Trim(pais.tituloInviceDocSTR))
        Poner(ClienteSTR, pais.nombreClienteSTR)
        eDec = pais.decimalesconPunto
        If MesoneroName.ToString = "" Then MesoneroName.Append("Mesoneros")
    End Sub

    ''' <summary>
    ''' After a company is loaded, the activation menu follows the licence state of that company:
    ''' "Acerca de.." once activated (or in the limited edition), "Activar Programa" in demo mode.
    ''' </summary>
    Friend Sub ElprotoMilaloncito()
        Main.Check_()
    End Sub

    ''' <summary>
    ''' Locks (True) or unlocks (False) the work of the main window: sales, searches, accounts,
    ''' reports, the other tools and the tool bar. The cash menu (to leave) and the advanced menu
    ''' (where the server data are fixed) stay open.
    ''' </summary>
    Friend Sub DeteneryBloquear(ByVal bloquear As Boolean)
        Main.mnuventas.Enabled = Not bloquear
        Main.mnubuscarT.Enabled = Not bloquear
        Main.mnuctas.Enabled = Not bloquear
        Main.mnureportes.Enabled = Not bloquear
        Main.mnumisce.Enabled = Not bloquear
        Main.mnuabrir.Enabled = Not bloquear And Main.lblestado.Text <> "Iniciado"
        Main.mnucerrar.Enabled = Not bloquear And Main.lblestado.Text = "Iniciado"
        For Each boton As ToolStripItem In Main.ToolStrip1.Items
            If TypeOf boton Is ToolStripButton Then boton.Enabled = Not bloquear
        Next
    End Sub
#End Region

#Region "Registros locales"
    ''' <summary>
    ''' Adds texto as a new line at the end of archivo, making the file when it does not exist. A
    ''' failure (a missing folder, no permission) is not reported: the caller goes on.
    ''' </summary>
    Friend Sub GuardarCualquierDato_Append(ByVal archivo As String, ByVal texto As String)
        Dim canal As Integer = FreeFile()
        Try
            FileOpen(canal, archivo, OpenMode.Append)
            PrintLine(canal, texto)
            FileClose(canal)
        Catch ex As Exception
            FileClose(canal)
        End Try
    End Sub

    ''' <summary>
    ''' Writes an error to this workstation's error log, Center\Errores.log beside the program:
    ''' date and time, workstation, error number or source, message and what was being done.
    ''' </summary>
    Friend Sub Errores_locales(ByVal numero As String, ByVal mensaje As String, ByVal detalle As String)
        GuardarCualquierDato_Append(RutaLocal.ToString & "Center\Errores.log", Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & YoSoy & vbTab & numero & vbTab & mensaje & vbTab & detalle)
    End Sub

    ''' <summary>
    ''' Writes an operation trace ("what|order|detail") to the month's trace file of the company,
    ''' Cuentas\Trz{M}{yyyy}7.log (month without a leading zero, as the trace reports read it), with
    ''' the cash date, time, user, operator and workstation, as the month's Log file of the same
    ''' folder is written.
    ''' </summary>
    Friend Sub TrazasLogs(ByVal texto As String)
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Trz" & Val(Mid(Main.lblfecaja.Text, 4, 2)) & Mid(Main.lblfecaja.Text, 7, 4) & "7.log",
                                   Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & texto)
    End Sub
#End Region

End Module
