' Loads the open order for a place from the npide table into the labels of Hotel.ventas, and
' adjusts stored balances for clients, suppliers and prereservations. GetDataNPlaces calls
' GetDataPlacesInfo, which packs one row into a pipe-delimited string, then splits it back by
' position, so both must agree on the field order. The balance functions share the module-level
' CoN, MyCommand, MyAdapter and MyData opened by ConectaLe: they read the current value, close
' CoN, then write the new value through CrearVarios. Smaller helpers load an image from disk,
' strip accents and symbols from text, rearrange date text, return a decimal separator code, and
' run a payment lock driven by an encrypted file.
Imports MySql.Data.MySqlClient
Imports zxing
Imports System.Drawing.Imaging
Imports System.Text
Imports TfhkaNet
Imports System.Net.Mail

Imports Microsoft.VisualBasic
Imports System.IO



Partial Module ModMain

    '*******************
    ' Reserva
    ' Generar función para obtener la data de los puestos, adaptado para la habitacions
    '*******************

    Function GetDataNPlaces(eup As Short, maP As Integer) As Boolean

        ' Only these labels are reset before the lookup. If it fails, they show these defaults,
        ' while the client id, RIF, address, phone and waiter labels keep their previous values.
        Hotel.ventas.LblLimitarPrecio.Text = 0
        Hotel.ventas.LblNombreCL.Text = "Sin definir"
        Hotel.ventas.lblncliente.Tag = ""

        Hotel.ventas.LblDespachador.Text = ""
        Hotel.ventas.LblPedido.Text = 0
        Hotel.ventas.LblFechaInicia.Text = ""
        Hotel.ventas.LblHoraInicia.Text = ""
        Hotel.ventas.lblMarcadaParaCerrar.Text = 0
        Hotel.ventas.LblEmailCL.Text = ""


        Try

            ' An empty result means either no matching row or a failed query; the two cases are
            ' not told apart here.
            Dim tempCD As String = GetDataPlacesInfo(eup, maP)

            If tempCD = "" Then Return False

            ' Positions follow GetDataPlacesInfo: 2 ncuenta, 3 date, 8 waiter, 9 client id, 10
            ' RIF, 11 name, 12 address, 13 dispatcher, 14 phone, 15 time, 17 npedpago, 18 nmark,
            ' 19 email. The positions hold only if no field contains "|".
            Dim ttemp() As String = Split(tempCD, "|")

            ' Val yields 0 for text that is not numeric, so a missing client id shows as 0.
            Hotel.ventas.LblIdCl.Text = Val(ttemp(9)) ' IDCliente
            Dim tempclientName As String = ttemp(11)
            Hotel.ventas.LblNombreCL.Text = tempclientName
            Hotel.ventas.lblncliente.Text = tempclientName
            Hotel.ventas.LblRifCL.Text = ttemp(10)

            Hotel.ventas.LblDirCL.Text = ttemp(12)
            Hotel.ventas.LblTelCL.Text = ttemp(14)

            Hotel.ventas.LblEmailCL.Text = ""


            ' The waiter name is cut to 25 characters for display.
            Hotel.ventas.LblMesname.Text = Left(ttemp(8), 25) ' Mesonero
            Hotel.ventas.LblDespachador.Text = ttemp(13) ' Despachador
            Hotel.ventas.LblPedido.Text = Val(ttemp(17)) ' Pedido
            Hotel.ventas.LblFechaInicia.Text = ttemp(3) ' Fecha
            Hotel.ventas.LblHoraInicia.Text = ttemp(15) ' Hora
            Hotel.ventas.LblEmailCL.Text = ttemp(19) ' email

            ' The tag is set only when a client name exists, eup is 3 and field 2 (the ncuenta
            ' column) equals 5.
            If tempclientName <> "" Then
                If eup = 3 Then
                    If Val(ttemp(2)) = 5 Then Hotel.ventas.lblncliente.Tag = "BL-FCT-DEL"
                End If
            End If

            ' PorIrme is only ever set to 1 here, never cleared, so an earlier 1 survives a later
            ' place whose field 2 is different.
            If Val(ttemp(2)) = 2 Then Hotel.ventas.PorIrme = 1

            ' Field 18 was written as "True" or "False" by CType, so it converts back to a
            ' Boolean, and the label then shows that word.
            Hotel.ventas.lblMarcadaParaCerrar.Text = CType(ttemp(18), Boolean)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function GetDataPlacesInfo(eup As Short, maP As Integer) As String

        Dim trDatos As String = ""

        ' A new connection string is built on every call from the module-level server, database
        ' and credentials.
        Dim MyConnection As New MySqlConnectionStringBuilder, MyCommand As MySqlCommand

        With MyConnection
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With

        Try
            Using CoN As New MySqlConnection(MyConnection.ToString)
                CoN.Open()

                ' eup and maP are numeric parameters, so they are concatenated directly into the
                ' filter.
                Dim Str As String = "select * FROM npide where ntipoi=" & eup & " and nmesa=" & maP
                MyCommand = New MySqlCommand(Str, CoN)

                Using reader As MySqlDataReader = MyCommand.ExecuteReader()
                    ' Each row overwrites trDatos, so when several rows match, the last one read
                    ' wins.
                    While reader.Read()

                        Dim TempNpide As String = ""
                        Dim tmpidpedido As Integer = 0
                        Dim tmpMark As Boolean = False

                        ' Only npedpago and nmark are checked for NULL, falling back to 0 and
                        ' False. A NULL in any other column throws, and the catch block turns that
                        ' into an empty result.
                        If Not reader.IsDBNull(reader.GetOrdinal("npedpago")) Then tmpidpedido = reader.GetInt32("npedpago")
                        If Not reader.IsDBNull(reader.GetOrdinal("nmark")) Then tmpMark = reader.GetBoolean("nmark")

                        ' There are twenty fields in a fixed order. Adding, removing or reordering
                        ' one shifts every index used in GetDataNPlaces.
                        trDatos = CType(reader.GetInt32("nmesa"), String) & "|" & ' MESA
                        CType(reader.GetInt32("ntipoi"), String) & "|" & ' ESTATUS
                        CType(reader.GetInt32("ncuenta"), String) & "|" & ' IDPEDIDO
                        CType(reader.GetDateTime("nfecha"), String) & "|" & ' FECHA
                        CType(reader.GetDouble("ndcto"), String) & "|" & ' CABDOSC 1$
                        CType(reader.GetDouble("ndcto1"), String) & "|" & ' CABDOSC 1$
                        CType(reader.GetDouble("nprserv"), String) & "|" & ' CAB SERV%
                        CType(reader.GetDouble("nprserv1"), String) & "|" & ' CAB SERV1%
                        reader.GetString("nmeso") & "|" & ' NOMBRE MESONERO
                        CType(reader.GetInt32("nidcust"), String) & "|" & ' ID CLIENTE
                        reader.GetString("nici") & "|" & ' RIF CLIENTE
                        reader.GetString("nname") & "|" & ' NOMBRE CLIENTE
                        reader.GetString("ndir") & "|" & ' DIRECCION CLIENTE
                        reader.GetString("ndespa") & "|" & ' DESPACHADOR
                        reader.GetString("ntel") & "|" & ' TELEFONO CABVAR5
                        reader.GetString("ntime") & "|" & ' HORA CABVAR6
                        CType(reader.GetBoolean("st"), String) & "|" & ' marcada si es delivery
                        CType(tmpidpedido, String) & "|" & ' id Pedido
                        CType(tmpMark, String) & "|" &
                        reader.GetString("nemail") ' email


                    End While
                    CoN.Close()
                End Using
            End Using
            Return trDatos

        Catch ex As Exception
            ' The error is logged before returning the empty string that GetDataNPlaces treats as
            ' failure.
            Errores_locales("", ex.Message, "Obteniendo Datos de Puestos")
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Uses the same filter as GetDataPlacesInfo but reads only the waiter name, keeping the last
    ''' matching row. It returns an empty string for no match or any error, without logging.
    ''' </summary>
    Function GetMesoneroNameFromDb(eup As Short, maP As Integer) As String
        Dim trDatos As String = ""

        Dim MyConnection As New MySqlConnectionStringBuilder, MyCommand As MySqlCommand

        With MyConnection
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With

        Try
            Using CoN As New MySqlConnection(MyConnection.ToString)
                CoN.Open()

                Dim Str As String = "select nmeso FROM npide where ntipoi=" & eup & " and nmesa=" & maP
                MyCommand = New MySqlCommand(Str, CoN)

                Using reader As MySqlDataReader = MyCommand.ExecuteReader()
                    While reader.Read()
                        trDatos = reader.GetString("nmeso")
                    End While
                    CoN.Close()
                End Using
            End Using
            Return trDatos

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The path is plain concatenation, so rutaca must end with a separator and eformat must
    ''' include its dot.
    ''' </summary>
    Public Function Returnimage(ByVal icode As String, ByVal rutaca As String, ByVal eformat As String) As Image

        Dim fromStream As System.IO.FileStream

        Try

            If My.Computer.FileSystem.FileExists(rutaca & icode & eformat) Then


                fromStream = New System.IO.FileStream(rutaca & icode & eformat, IO.FileMode.Open, IO.FileAccess.Read)

                Try
                    ' The image is copied into a new Bitmap so it no longer depends on the stream.
                    ' That lets the Finally block close the file without invalidating the returned
                    ' image, and leaves the file unlocked.
                    Using tmpImage As System.Drawing.Image = System.Drawing.Image.FromStream(fromStream)
                        Returnimage = New System.Drawing.Bitmap(tmpImage)
                    End Using
                Finally
                    fromStream.Close()
                    fromStream.Dispose()
                End Try
            Else
                ' Callers receive Nothing both for a missing file and for a file that fails to
                ' load.
                Returnimage = Nothing

            End If

        Catch ex As Exception

            Returnimage = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Locks the sales, cash, search and reports menus once the date stored in the lock file is
    ''' reached. Entering the matching key restores them and deletes the file.
    ''' </summary>
    Friend Sub Cobremos()

        Dim ARc As String = RutaMain.ToString & EmpFolder & "Ventas\fxm2124.cts"

        If My.Computer.FileSystem.FileExists(ARc) = False Then Exit Sub

        Try

            ' File handle 1 is fixed; the catch block closes it so a failure does not leave it
            ' open.
            FileOpen(1, ARc, OpenMode.Input)

            Dim mCorreo As New Correo, era As String = ""

            While Not EOF(1)
                ' Every line is decrypted but only the last one is kept.
                era = mCorreo.DesEncriptarCadena(LineInput(1))
            End While

            Dim D() As String = New String(4) {}

            ' Split replaces the preallocated array. D(0) holds the date, D(1) the unlock key and
            ' D(2) the contact text. With fewer than three fields, a later index throws and the
            ' catch block ends the check.
            D = Split(era, vbTab)

            FileClose(1)

            Dim dateEx As Date = EformatTime(D(0))

            ' Before the stored date nothing happens; from that day on the lock applies.
            If dateEx > Today.Date() Then Exit Sub


            ' The menus are hidden before any prompt, so they stay hidden unless the right key is
            ' entered.
            Main.mnuventas.Visible = False
            Main.mnucaja.Visible = False
            Main.mnubuscarT.Visible = False
            Main.mnureportes.Visible = False

            MsgBox("¡Su programa ha sido bloqueado por falta de pago!" _
                       & vbNewLine & "Comuniquese con: " & vbNewLine & D(2),
                   MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal, "Licencia Bloqueda por pago")

            Dim Resp As String = InputBox("¡Introduzca su clave de desbloqueo!",
                                              "Programa Bloqueado por falta de pago")

            ' The comparison ignores case. Cancelling the InputBox gives an empty string, which
            ' only matches an empty key.
            If Resp.ToUpper = D(1).ToUpper Then


                Main.mnuventas.Visible = True
                Main.mnucaja.Visible = True
                Main.mnubuscarT.Visible = True
                Main.mnureportes.Visible = True

                MsgBox("¡Programa desbloqueado satisfactoriamente!",
                       MsgBoxStyle.Information + MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly,
                           "Programa Desbloqueado")
                ' Deleting the file makes later calls leave at the FileExists check, so the lock
                ' does not return.
                My.Computer.FileSystem.DeleteFile(ARc)
            Else


                MsgBox("¡Comuniquese con " & D(2) & "!",
                       MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal, "Bloqueado por falta de pago")

                ' With a wrong key the menus stay hidden and the fiscal ports are closed using
                ' ImpFact.
                Dim fiscal As New Fiscales
                fiscal.Set_CerrarPuertos(ImpFact.ToString)
            End If
        Catch ex As Exception
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Swaps accented capitals and lowercase letters for plain ones, turns ª and º into a period,
    ''' and removes quotes, tabs, "|" and other symbols. "*" is removed before "TOTAL" becomes
    ''' "T*TAL", so that inserted asterisk survives.
    ''' </summary>
    Friend Function ReemP(ByVal CaracterStr As String) As String
        Dim rS As String
        rS = Replace(CaracterStr, "Ñ", "N")
        rS = Replace(rS, "Û", "U")
        rS = Replace(rS, "Á", "A")
        rS = Replace(rS, "É", "E")
        rS = Replace(rS, "Í", "I")
        rS = Replace(rS, "Ó", "O")
        rS = Replace(rS, "Ú", "U")
        rS = Replace(rS, "ñ", "n")
        rS = Replace(rS, "ú", "u")
        rS = Replace(rS, "á", "a")
        rS = Replace(rS, "é", "e")
        rS = Replace(rS, "í", "i")
        rS = Replace(rS, "ó", "o")
        rS = Replace(rS, "ú", "u")
        rS = Replace(rS, "´", "")
        rS = Replace(rS, vbTab, "")
        rS = Replace(rS, "ª", ".")
        rS = Replace(rS, "º", ".")
        rS = Replace(rS, "¬", "")
        rS = Replace(rS, "'", "")
        rS = Replace(rS, Chr(34), "")
        rS = Replace(rS, "*", "")
        rS = Replace(rS, "¡", "")
        rS = Replace(rS, "!", "")
        rS = Replace(rS, "¿", "")
        rS = Replace(rS, "?", "")
        rS = Replace(rS, "°", "")
        rS = Replace(rS, "\", "")
        rS = Replace(rS, ":", "")
        rS = Replace(rS, "|", "")
        rS = Replace(rS, "<", "")
        rS = Replace(rS, ">", "")
        ' Replace is case-sensitive here, so "¿Café: TOTAL?" becomes "Cafe T*TAL" while a
        ' lowercase "total" is left as it is.
        rS = Replace(rS, "TOTAL", "T*TAL")
        Return rS
    End Function


    ''' <summary>
    ''' Text that parses as a date comes back unchanged, or re-rendered through CDate when its day
    ''' or month has one digit. Only text that fails to parse is rearranged.
    ''' </summary>
    Friend Function EformatTime(ByVal chip As String) As String
        Try
            Dim N As Date = chip


            If CType(N.Day, String).Length = 1 Or CType(N.Month, String).Length = 1 Then chip = CDate(chip)

            If Left(chip, 2) = N.Month And Mid(chip, 4, 2) = N.Day Then
                EformatTime = chip
            Else
                N = CDate("30/12/2011")
                EformatTime = chip
            End If


        Catch ex As Exception


            ' The first two characters swap with characters 4 and 5, so "AA/BB/CCCC" becomes
            ' "BB/AA/CCCC". Shorter text gives a partial result, because Mid and Left do not
            ' throw.
            Dim tempFec As String = Mid(chip, 4, 2) & "/" & Left(chip, 2) & "/" & Mid(chip, 7, 4)

            EformatTime = tempFec
        End Try



    End Function

    ''' <summary>
    ''' Adds to or subtracts from one of three credit-balance columns of a client, found by RIF or
    ''' by id. It returns True only when a row was found and the update reported success.
    ''' </summary>
    Function Saldo_AfavorClientes(ByVal bfind As String, por_montoA As Double, av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        If bfind = "" Then Return False

        ' Exit Function leaves the default return value, False, when the connection cannot be
        ' opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable()
        MyCommand.Connection = CoN
        ' Dashes and dots are stripped from the stored RIF, but only dashes from bfind. A bfind
        ' containing dots therefore never matches.
        Dim cadena As String = " where replace(replace(crif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        ' With GIdorif = 1, bfind is read as a numeric id through Val, so non-numeric text becomes
        ' id 0.
        If GIdorif = 1 Then cadena = " where cid=" & Val(bfind)
        Dim defTotcampo As String = "ciafavor"
        ' av1 0 or any value other than 1 and 2 selects ciafavor; 1 selects ciafavor1 and 2
        ' selects ciafavor2.
        If av1 = 1 Then
            defTotcampo = "ciafavor1"
        ElseIf av1 = 2 Then
            defTotcampo = "ciafavor2"
        End If
        MyCommand.CommandText = "select " & defTotcampo & " FROM clientes" & cadena
        MyAdapter.SelectCommand = MyCommand
        Dim sPasa As Boolean = False
        Try

            MyAdapter.Fill(MyData)
            Dim Bes As Double = 0
            If MyData.Rows.Count > 0 Then

                ' A NULL or non-numeric balance counts as 0.
                If IsNumeric(MyData.Rows(0).Item(defTotcampo).ToString) = True Then
                    Bes = Reemplazardecimales(MyData.Rows(0).Item(defTotcampo).ToString)
                End If


                ' The shared connection is closed before CrearVarios performs the update.
                CN_Close(CoN)

                ' Any chr1 other than "+" subtracts: a balance of 100 with por_montoA 30 and chr1
                ' "-" is written as 70.
                If chr1 = "+" Then

                    Bes = Bes + por_montoA
                Else

                    Bes = Bes - por_montoA
                End If


                ' The update reuses the same filter, so every matching row receives the value
                ' computed from the first row.
                sPasa = CrearVarios("Update clientes Set " & defTotcampo & "=" & PrepararMontosDBLparaDB(Bes) & cadena, 0)

            Else
                CN_Close(CoN)
            End If

            Return sPasa
        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try
    End Function



    ''' <summary>
    ''' Same read-then-update flow as Saldo_AfavorClientes, but for suppliers, using srif or sproid
    ''' and the columns ssaldoa, ssaldob or ssaldoc.
    ''' </summary>
    Function Saldo_Proveedores(ByVal bfind As String, por_montoA As Double, av1 As Short, chr1 As String, GIdorif As Short) As Boolean
        If bfind = "" Then Return False

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim cadena As String = " where replace(replace(srif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        If GIdorif = 1 Then cadena = " where sproid=" & Val(bfind)
        Dim defTotcampo As String = "ssaldoa"
        If av1 = 1 Then
            defTotcampo = "ssaldob"
        ElseIf av1 = 2 Then
            defTotcampo = "ssaldoc"
        End If
        MyCommand.CommandText = "select " & defTotcampo & " FROM proveedores" & cadena
        MyAdapter.SelectCommand = MyCommand
        Dim sPasa As Boolean = False
        Try

            MyAdapter.Fill(MyData)
            Dim Bes As Double = 0
            If MyData.Rows.Count > 0 Then

                If IsNumeric(MyData.Rows(0).Item(defTotcampo).ToString) = True Then
                    Bes = Reemplazardecimales(MyData.Rows(0).Item(defTotcampo).ToString)
                End If

                ' sPasa here only records that a row was found; its value is replaced below by the
                ' result of the update.
                sPasa = True

            End If
            ' The connection is closed on a single path whether or not a row matched.
            CN_Close(CoN)


            'Usa logica
            'Predeterminado suma    
            'Cxp resta

            If sPasa = True Then

                If chr1 = "+" Then

                    Bes = Bes + por_montoA
                Else

                    Bes = Bes - por_montoA
                End If


                sPasa = CrearVarios("Update proveedores Set " & defTotcampo & "=" & PrepararMontosDBLparaDB(Bes) & cadena, 0)
            End If


            Return sPasa
        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Read-only form of Saldo_Proveedores that returns the selected balance. It returns 0 for an
    ''' empty key, no match, a NULL or non-numeric value, or an error.
    ''' </summary>
    Function Saldo_ProveedoresAmount(ByVal bfind As String, av1 As Short, GIdorif As Short) As Double
        If bfind = "" Then Return 0

        ' If the connection cannot be opened, Exit Function returns the default of 0.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim cadena As String = " where replace(replace(srif,'-',''),'.','') ='" & MySqlHelper.EscapeString(Replace(bfind, "-", "")) & "'"
        If GIdorif = 1 Then cadena = " where sproid=" & Val(bfind)
        Dim defTotcampo As String = "ssaldoa"
        If av1 = 1 Then
            defTotcampo = "ssaldob"
        ElseIf av1 = 2 Then
            defTotcampo = "ssaldoc"
        End If
        MyCommand.CommandText = "select " & defTotcampo & " FROM proveedores" & cadena
        MyAdapter.SelectCommand = MyCommand
        Dim sPasa As Boolean = False

        Try

            MyAdapter.Fill(MyData)
            Dim Bes As Double = 0
            If MyData.Rows.Count > 0 Then

                If IsNumeric(MyData.Rows(0).Item(defTotcampo).ToString) = True Then
                    Bes = Reemplazardecimales(MyData.Rows(0).Item(defTotcampo).ToString)
                End If


            End If
            CN_Close(CoN)

            Return Bes

        Catch ex As Exception

            CN_Close(CoN)
            Return 0

        End Try
    End Function



    ''' <summary>
    ''' Adds to or subtracts from the deposit prabono of prereservation Bfind and stores
    ''' SiAplicableparaIGTF in protrmoneda, optionally converting both amounts into currency
    ''' RegtrinDifMone first.
    ''' </summary>
    Function Saldo_ReservaSet(ByVal Bfind As Integer, ByVal Por_monto As Double, ByVal SiAplicableparaIGTF As Double, ByVal RegtrinDifMone As Short, ByVal chr1 As Char) As Boolean
        If Bfind = 0 Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable()
        MyCommand.Connection = CoN


        ' Bfind is an Integer, so it is concatenated without quoting; a value of 0 was already
        ' rejected.
        MyCommand.CommandText = "select prtotal,prabono FROM prereserv where prid=" & Bfind

        MyAdapter.SelectCommand = MyCommand

        Try

            MyAdapter.Fill(MyData)
            Dim sPasa As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim Bes As Double = 0
                Dim total As Double = 0
                If IsNumeric(MyData.Rows(0).Item("prtotal").ToString) = True Then
                    total = Reemplazardecimales(MyData.Rows(0).Item("prtotal").ToString)
                End If

                If IsNumeric(MyData.Rows(0).Item("prabono").ToString) = True Then
                    Bes = Reemplazardecimales(MyData.Rows(0).Item("prabono").ToString)
                End If

                CN_Close(CoN)
                ' When RegtrinDifMone is positive, both amounts are converted with
                ' PriceInDifMoneyDownS at that currency's internal rate before they are applied.
                If RegtrinDifMone > 0 Then
                    Dim SiAplicableparaIGTFv As Double = PriceInDifMoneyDownS(total, DevMonedaValorcambioInternaDBL(DevMonedaSTR(RegtrinDifMone)))
                    Dim Por_montov As Double = PriceInDifMoneyDownS(Por_monto, DevMonedaValorcambioInternaDBL(DevMonedaSTR(RegtrinDifMone)))
                    Dim SiAplicableparaIGTFi As Double = PriceInDifMoneyDownS(SiAplicableparaIGTF, DevMonedaValorcambioInternaDBL(DevMonedaSTR(RegtrinDifMone)))

                    Por_monto = Por_montov
                    SiAplicableparaIGTF = SiAplicableparaIGTFi
                End If

                If chr1 = "+" Then

                    Bes = Bes + Por_monto
                Else

                    Bes = Bes - Por_monto
                End If

                ' Both columns are written in a single statement, and only after a row was found.
                sPasa = CrearVarios("Update prereserv Set prabono=" & PrepararMontosDBLparaDB(Bes) & ",protrmoneda=" & PrepararMontosDBLparaDB(SiAplicableparaIGTF) & " where prid=" & Bfind, 0)
            Else
                CN_Close(CoN)
            End If

            Return sPasa
        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' The argument is ignored. The result is the character code 46 for "." when eDec is set,
    ''' otherwise 44 for ",".
    ''' </summary>
    Function Cambiadecimales(ByVal di1 As String) As Short
        If eDec Then
            Return Asc(".")
        Else
            Return Asc(",")
        End If
    End Function

End Module
