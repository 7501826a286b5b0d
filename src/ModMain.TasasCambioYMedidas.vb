' Records stock-leaving events (own-consumption and returned sale items), sets and reloads
' currency exchange rates, and maps units of measure. The rate setter writes the otrmoney row with
' vdecov=10, optionally pushes the new rates into products and services, then calls the reload
' routine so the module-level Monex/TipMone/Vmonexa/Vmonexb globals match the database. Both event
' writers name their log file after the month of the cash-date label, so each month's records go
' to a separate file. The unit helpers share one numbering, 0 through 10, between the code and its
' text.
Imports System.Text
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports System.Drawing.Printing
Imports ZXing
Imports ZXing.Common
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Partial Module ModMain

    ''' <summary>
    ''' Appends one tab-separated own-consumption line to a monthly file and returns True, or False
    ''' if opening or writing fails. The file handle is always number 1 and is closed on both paths.
    ''' Columns 1, 2, 3 and 5 to 8 of grid row lugar are copied, and the line total is canti times
    ''' column 3. For example, 2 units at 7.5 give 15.
    ''' </summary>
    Friend Function Reportar_ConsumoPropio(objtt As DataGridView, lugar As Short, canti As Double, nname As String, nexplica As String, imesanro As Integer, itipomesa As String, icuenta As Integer, nautoriza As String) As Boolean
        Dim ahorita As DateTime
        Dim cmes As String
        ahorita = EformatTime(Main.lblfecaja.Text)
        ' Month padded to two digits, then the year, so month 3 gives a name part starting "03-".
        cmes = Format(ahorita.Month, "00") & "-" & ahorita.Year
        Dim TBGlobal As String = RutaMain.ToString & EmpFolder & "Data\RCPi-CPP" & cmes & ".Res"
        Try
            FileOpen(1, TBGlobal, OpenMode.Append)
            PrintLine(1, Main.lblfecaja.Text & vbTab & PrepararFormatoTimeFree(Main.LblHora.Text) & vbTab & canti & vbTab & objtt.Item(1, lugar).Value & vbTab & objtt.Item(2, lugar).Value & vbTab & objtt.Item(3, lugar).Value & vbTab & canti * objtt.Item(3, lugar).Value & vbTab & objtt.Item(5, lugar).Value & vbTab & objtt.Item(6, lugar).Value & vbTab & objtt.Item(7, lugar).Value & vbTab & objtt.Item(8, lugar).Value & vbTab & nname & vbTab & nexplica & vbTab & itipomesa & " " & imesanro & vbTab & icuenta & vbTab & nautoriza & vbTab & vbTab & YoSoy)

            FileClose(1)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts a returned item into itemsremove. Only when the insert succeeds is a matching text
    ''' line appended to the monthly PMi-DEV file. A failed insert is reported through
    ''' Errores_locales and returns False, and nothing is written to the file.
    ''' </summary>
    Friend Function InforMarDevolucionesFromVentasAdd(ir_pedido As Integer, ir_placetype As Integer, ir_place_number As Integer, ir_cuenta As Integer, ir_date As String, ir_time As String, ir_qty As Double, ir_lcode As String, ir_ldescribe As String, ir_price As Double, ir_lmedida As String, ir_lden As Integer, ir_meseonero As String, ir_id_operador As Integer, ir_id_station As Integer) As Boolean
        Dim ahorita As DateTime
        Dim cmes As String

        ahorita = EformatTime(Main.lblfecaja.Text)
        cmes = Format(ahorita.Month, "00") & "-" & ahorita.Year
        Dim TBGlobal As String = RutaMain.ToString & EmpFolder & "Data\PMi-DEV" & cmes & ".Res"
        Dim result = False
        ' Single quotes are stripped from the text values. The code is cut to 15 characters after
        ' stripping, the description to 200 before stripping, and the waiter name to 50 after
        ' stripping. Quantity and price go through PrepararMontosDBLparaDB, and the date and time
        ' are normalised first.
        Dim mysql As String = "INSERT INTO itemsremove(ir_pedido,ir_placetype,ir_place_number,ir_cuenta,ir_date,ir_time,ir_qty,ir_lcode,ir_ldescribe,ir_price,ir_lmedida,ir_lden,ir_meseonero,ir_id_operador,ir_id_station) VALUES(" & ir_pedido & "," & ir_placetype & "," & ir_place_number & "," & ir_cuenta & ",'" & FechaFormatedYMD(ir_date) & "','" & PrepararFormatoTimeFree(ir_time) & "'," & PrepararMontosDBLparaDB(ir_qty) & ",'" & Left(Replace(ir_lcode, "'", "", 1), 15) & "','" & Replace(Left(ir_ldescribe, 200), "'", "", 1) & "'," & PrepararMontosDBLparaDB(ir_price) & ",'" & Replace(ir_lmedida, "'", "", 1) & "'," & ir_lden & ",'" & Left(Replace(ir_meseonero, "'", "", 1), 50) & "'," & ir_id_operador & "," & ir_id_station & ")"
        Dim OPsLeyenda As String
        ' The operator column shows the temporary in-memory user while DevItemsYes is positive,
        ' and otherwise the daily shift operator.
        If DevItemsYes > 0 Then OPsLeyenda = UsuarioEnMemoriaTemporal Else OPsLeyenda = OperadorDiariodeTurno
        'WS: FECHA DEV TIME PRODUCTCODE DESCRIP PRICE TOTAL PUESTO OPER USUARIO
        Dim infoventasdeitems As String = "*" & ir_date & vbTab & PrepararFormatoTimeFree(ir_time) & vbTab & ir_qty & vbTab & ir_lcode & vbTab & ir_ldescribe & vbTab & ir_price & vbTab & (ir_qty * ir_price) & vbTab & DevPuestoEspacioSTR(ir_placetype) & " " & ir_place_number & vbTab & (ir_cuenta) & vbTab & OPsLeyenda & vbTab & ir_meseonero & vbTab & YoSoy & vbTab & UsuarioWin
        ' The file line is built before the insert but written only after it succeeds. This keeps
        ' the log from listing returns the database rejected.
        If CrearVarios(mysql, 0) Then
            result = True
            GuardarCualquierDato_Append(TBGlobal, infoventasdeitems)
        Else
            Errores_locales("Control devolución de Items", "Almacenando Items de venta", "")
        End If
        Return result
    End Function
    ''' <summary>
    ''' Returns True as soon as any order of type 0, 1, 5 or 6 is at least 48 hours old, measured
    ''' from its date and time to the current cash date and clock. It returns False when no row
    ''' qualifies or when the connection or query throws.
    ''' </summary>
    Friend Function PeriodoDeVidaPuestosToLock() As Boolean
        Dim dataConexion As New MySqlConnectionStringBuilder
        dataConexion.Server = Ser_localHost
        dataConexion.Database = DBGlobal
        dataConexion.UserID = UserDordaBexRoot
        dataConexion.Password = PassDordaBexRoot
        dataConexion.ConnectionTimeout = 240
        Dim DBConLocalServer As MySqlConnectionStringBuilder = dataConexion
        Dim autorizado As Boolean = False
        Try
            Using conLocalServer As New MySqlConnection(DBConLocalServer.ToString)
                conLocalServer.Open()
                Dim StrBusca As String = "select ntime,nfecha FROM npide where ntipoi=0 or ntipoi=1 or ntipoi=5 or ntipoi=6"
                Dim cmd As MySqlCommand = New MySqlCommand(StrBusca, conLocalServer)
                Using DbR As MySqlDataReader = cmd.ExecuteReader()
                    While DbR.Read
                        Dim MesasAdentro As String = ""
                        Dim CANFREED As Integer = 0
                        Dim ABTEXTO As String = ""
                        If DbR.IsDBNull(DbR.GetOrdinal("ntime")) = False Then ABTEXTO = DbR.GetString("ntime")
                        ' A missing or empty order time falls back to the current clock label, so
                        ' only the date difference counts for that row.
                        If ABTEXTO = "" Then ABTEXTO = Main.LblHora.Text
                        Dim nnfecha As Date = DbR.GetDateTime("nfecha")
                        ' CalcHoras returns text. Removing " horas" leaves a number for Val. For
                        ' example, "50 horas" becomes "50", which passes the 48 check.
                        Dim nnresultado As String = CalcHoras(nnfecha, Main.lblfecaja.Text, PrepararFormatoTimeFree(ABTEXTO), PrepararFormatoTimeFree(Main.LblHora.Text)).Replace(" horas", "")
                        If Val(nnresultado) >= 48 Then
                            autorizado = True
                            Exit While
                        End If
                    End While
                    conLocalServer.Close()
                    Return autorizado
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the ten a/b rates for five currencies. It returns False only if that first update
    ''' fails. The later product, service and branch updates do not change the result.
    ''' </summary>
    Friend Function DefinirTasaCambioAllMonedas(tasaa1 As Double, tasab1 As Double, tasaa2 As Double, tasab2 As Double, tasaa3 As Double, tasab3 As Double, tasaa4 As Double, tasab4 As Double, tasaa5 As Double, tasab5 As Double, ngenerlprod As Double) As Boolean
        Dim mysql As String = "Update otrmoney Set vcambioa1=" & PrepararMontosDBLparaDB(tasaa1) & ",vcambiob1=" & PrepararMontosDBLparaDB(tasab1) & ",vcambioa2=" & PrepararMontosDBLparaDB(tasaa2) & ",vcambiob2=" & PrepararMontosDBLparaDB(tasab2) & ",vcambioa3=" & PrepararMontosDBLparaDB(tasaa3) & ",vcambiob3=" & PrepararMontosDBLparaDB(tasab3) & ",vcambioa4=" & PrepararMontosDBLparaDB(tasaa4) & ",vcambiob4=" & PrepararMontosDBLparaDB(tasab4) & ",vcambioa5=" & PrepararMontosDBLparaDB(tasaa5) & ",vcambiob5=" & PrepararMontosDBLparaDB(tasab5) & " WHERE vdecov=10;"
        If CrearVarios(mysql, 0) Then
            ' With ngenerlprod = 1, items priced in currency 1 or 2 get that currency's b-rate.
            ' DevMonedaID resolves the id from the current Monex names, which the rate update does
            ' not change.
            If ngenerlprod = 1 Then
                CrearVarios("Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab1) & " where pmoneydif=" & DevMonedaID(Monex1.ToString) & ";", 0)
                CrearVarios("Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab2) & " where pmoneydif=" & DevMonedaID(Monex2.ToString) & ";", 0)
                CrearVarios("Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab1) & " where smoneydif=" & DevMonedaID(Monex1.ToString) & ";", 0)
                CrearVarios("Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab2) & " where smoneydif=" & DevMonedaID(Monex2.ToString) & ";", 0)
            End If
            ' Reloads the globals right after the write, so later conversions in this session use
            ' the new rates.
            ReCargarTasasdeCambio()
            ' In branch mode the same SQL text is passed on through EntornoSucursalPrepara: the
            ' otrmoney update with code 7, and the product and service updates with code 2.
            If SucurYes = 1 Then
                EntornoSucursalPrepara(7, "Cambio de Tasas en Sucursal", mysql, 0, False)
                If ngenerlprod = 1 Then
                    EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab1) & " where pmoneydif=" & DevMonedaID(Monex1.ToString) & ";", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab2) & " where pmoneydif=" & DevMonedaID(Monex2.ToString) & ";", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab1) & " where smoneydif=" & DevMonedaID(Monex1.ToString) & ";", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab2) & " where smoneydif=" & DevMonedaID(Monex2.ToString) & ";", 0, False)
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Clears every currency global first. If the connection fails or no vdecov=10 row exists, the
    ''' names stay empty and the rates stay zero.
    ''' </summary>
    Public Sub ReCargarTasasdeCambio()
        Dim DDveptoLifeReturn As New MySqlConnectionStringBuilder
        DDveptoLifeReturn.Server = Ser_localHost
        DDveptoLifeReturn.Database = DBGlobal
        DDveptoLifeReturn.UserID = UserDordaBexRoot
        DDveptoLifeReturn.Password = PassDordaBexRoot
        DDveptoLifeReturn.ConnectionTimeout = 240
        Dim DBveptoLifeReturn As MySqlConnectionStringBuilder = DDveptoLifeReturn
        Dim cadafora As Boolean = False
        Monex1.Length = 0
        Monex2.Length = 0
        Monex3.Length = 0
        Monex4.Length = 0
        Monex5.Length = 0
        TipMone1 = 0
        TipMone2 = 0
        TipMone3 = 0
        TipMone4 = 0
        TipMone5 = 0
        Vmonexa1 = 0
        Vmonexa2 = 0
        Vmonexa3 = 0
        Vmonexa4 = 0
        Vmonexa5 = 0
        Vmonexb1 = 0
        Vmonexb2 = 0
        Vmonexb3 = 0
        Vmonexb4 = 0
        Vmonexb5 = 0
        Try
            Using conLocalServer As New MySqlConnection(DBveptoLifeReturn.ToString)
                conLocalServer.Open()
                Dim mysql As String = "select * from otrmoney where vdecov=10"
                Dim cmd As MySqlCommand = New MySqlCommand(mysql, conLocalServer)
                Using DbR As MySqlDataReader = cmd.ExecuteReader()


                    ' Each row read appends to the name builders instead of replacing them. This
                    ' is why the builders are emptied above before reading.
                    While DbR.Read
                        Monex1.Append(DbR.GetString("vnomb1"))
                        TipMone1 = Val(DbR.GetInt32("otipo1"))
                        Vmonexa1 = DbR.GetDouble("vcambioa1")
                        Vmonexb1 = DbR.GetDouble("vcambiob1")
                        Monex2.Append(DbR.GetString("vnomb2"))
                        TipMone2 = Val(DbR.GetInt32("otipo2"))
                        Vmonexa2 = DbR.GetDouble("vcambioa2")
                        Vmonexb2 = DbR.GetDouble("vcambiob2")
                        Monex3.Append(DbR.GetString("vnomb3"))
                        TipMone3 = Val(DbR.GetInt32("otipo3"))
                        Vmonexa3 = DbR.GetDouble("vcambioa3")
                        Vmonexb3 = DbR.GetDouble("vcambiob3")
                        Monex4.Append(DbR.GetString("vnomb4"))
                        TipMone4 = Val(DbR.GetInt32("otipo4"))
                        Vmonexa4 = DbR.GetDouble("vcambioa4")
                        Vmonexb4 = DbR.GetDouble("vcambiob4")
                        Monex5.Append(DbR.GetString("vnomb5"))
                        TipMone5 = Val(DbR.GetInt32("otipo5"))
                        Vmonexa5 = DbR.GetDouble("vcambioa5")
                        Vmonexb5 = DbR.GetDouble("vcambiob5")
                    End While
                    conLocalServer.Close()
                End Using
            End Using
        Catch ex As Exception
            'NO HAY CONEXCION A SERVER
        End Try
    End Sub
    ''' <summary>
    ''' Converts an amount into another currency by dividing it by the given rate. For example, 100
    ''' at rate 4 gives 25. The amount comes back unchanged when chformat equals the base currency
    ''' Mone, when the rate is zero or negative, or when dividing throws. A zero amount returns 0 at
    ''' once.
    ''' </summary>
    Friend Function LTmonedaCH(tcambioA As Double, dimas As Double, chformat As String) As Double
        Dim Calculo As Double = 0
        If dimas = 0 Then Return dimas
        Try
            If chformat <> Mone.ToString And tcambioA > 0 Then
                Calculo = dimas / tcambioA
                Return Calculo
            Else
                Return dimas
            End If
        Catch ex As Exception
            Return dimas
        End Try
    End Function
    ''' <summary>
    ''' Returns strings that already parse as dates unchanged. Otherwise it rebuilds them from their
    ''' first three parts, split on "/" or "-".
    ''' </summary>
    Friend Function FechaFormatedFixStrToDate(nfecha As String) As String
        Dim UFecha As String
        UFecha = nfecha
        If IsDate(nfecha) = False Then
            Try
                ' The extra trailing "/" means "5-3-2024" splits into four parts, with an empty
                ' last one. An input with no separator, such as "abc", gives only two parts.
                ' Reading part 2 then throws, and the catch returns the cash-date label instead.
                nfecha = Replace(nfecha & "/", "-", "/", 1)
                Dim vvafec() As String
                vvafec = Split(nfecha, "/")
                If UBound(vvafec) > 0 Then
                    Dim vmes As String = Format(vvafec(1), "00")
                    Dim vdia As String = Format(vvafec(0), "00")
                    Dim vanos As String = Format(vvafec(2), "0000")
                    Dim barra As String = "/"
                    UFecha = vdia & barra & vmes & barra & vanos
                End If
            Catch ex As Exception
                UFecha = Main.lblfecaja.Text
            End Try
        End If
        Return UFecha
    End Function
    ''' <summary>
    ''' Looks up the id of the guest named 'HUESPED ANONIMO'. It returns 0 when the connection
    ''' fails, when no such guest exists, or when the query throws.
    ''' </summary>
    Friend Function GetHuespedAnonimoID() As Integer
        'NO HAY CONEXCION A SERVER
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select hid FROM huespedes where hnombre='HUESPED ANONIMO';"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim ARxHR As Integer = 0
            If MyData.Rows.Count = 0 Then
                'NO HAY ALGUN HUESPED ANONIMO
                CN_Close(CoN)
            Else
                ' With several matching rows, only the first row's hid is used.
                ARxHR = Val(MyData.Rows(0).Item("hid").ToString)
            End If
            Return ARxHR
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Fills any control that has an Items collection. Because DevUniMedidaStr(0) returns "UNI",
    ''' each entry's list index equals its numeric unit code.
    ''' </summary>
    Friend Sub Dev_Medidad_ListAdd(ByVal oblo As Object)
        oblo.Items.Clear()
        oblo.Items.Add(DevUniMedidaStr(0))
        oblo.Items.Add(DevUniMedidaStr(1))
        oblo.Items.Add(DevUniMedidaStr(2))
        oblo.Items.Add(DevUniMedidaStr(3))
        oblo.Items.Add(DevUniMedidaStr(4))
        oblo.Items.Add(DevUniMedidaStr(5))
        oblo.Items.Add(DevUniMedidaStr(6))
        oblo.Items.Add(DevUniMedidaStr(7))
        oblo.Items.Add(DevUniMedidaStr(8))
        oblo.Items.Add(DevUniMedidaStr(9))
        oblo.Items.Add(DevUniMedidaStr(10))
    End Sub
    ''' <summary>
    ''' The inverse of DevUniMedidaStr. Matching is exact and case-sensitive. "UNI", lowercase
    ''' spellings and unknown text all map to 0.
    ''' </summary>
    Friend Function DevUniMedidaInt(ename As String) As Integer
        If ename = "GR" Then
            Return 1
        ElseIf ename = "GAL" Then
            Return 2
        ElseIf ename = "KG" Then
            Return 3
        ElseIf ename = "LIT" Then
            Return 4
        ElseIf ename = "ML" Then
            Return 5
        ElseIf ename = "MTS" Then
            Return 6
        ElseIf ename = "OZ" Then
            Return 7
        ElseIf ename = "M2" Then
            Return 8
        ElseIf ename = "M3" Then
            Return 9
        ElseIf ename = "TON" Then
            Return 10
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Any code outside 1 to 10, including 0 and negatives, returns "UNI".
    ''' </summary>
    Friend Function DevUniMedidaStr(ename As Integer) As String
        If ename = 1 Then
            Return "GR"
        ElseIf ename = 2 Then
            Return "GAL"
        ElseIf ename = 3 Then
            Return "KG"
        ElseIf ename = 4 Then
            Return "LIT"
        ElseIf ename = 5 Then
            Return "ML"
        ElseIf ename = 6 Then
            Return "MTS"
        ElseIf ename = 7 Then
            Return "OZ"
        ElseIf ename = 8 Then
            Return "M2"
        ElseIf ename = 9 Then
            Return "M3"
        ElseIf ename = 10 Then
            Return "TON"
        End If
        Return "UNI"
    End Function
    ''' <summary>
    ''' Picks the decimal format for a unit name: 0 (whole numbers) for code 0, 2 for metres (code
    ''' 6), and 3 for every other known unit. For example, "KG" maps to code 3 and returns 3, while
    ''' "kg" maps to 0 and returns 0.
    ''' </summary>
    Friend Function DevFormatoUnidadINT(nforma1 As String) As Integer
        Dim nnformauni As Short = DevUniMedidaInt(nforma1)
        Dim nresp As Short = 0
        If nnformauni = 0 Then
            'ENTEROS
            nresp = 0
        ElseIf nnformauni = 6 Then
            'METROS
            nresp = 2
        Else
            'DECIMALES LIBRES
            nresp = 3
        End If
        Return nresp
    End Function
End Module
