Imports MySql.Data.MySqlClient

''' <summary>
''' Pieces that several screens share: the reservation steps, the payments grid, and the closing
''' of a sale.
''' </summary>
Partial Module ModMain

#Region "Reservaciones y cuentas de hotel"
    ''' <summary>
    ''' The later steps of a reservation or registration need its first step saved: while its save
    ''' button is still on, the user is told and taken back to the first step.
    ''' </summary>
    Friend Sub VerificalValidarGuardar(ByVal guardar As ToolStripItem, ByVal pasos As TabControl)
        If guardar.Enabled Then
            MsgBox("Antes de ir a los siguientes pasos de la Reserva es necesario Guardar en el Paso 1", MsgBoxStyle.Exclamation, "3 Pasos para Generar reservaciones")
            pasos.SelectTab(0)
        End If
    End Sub
#End Region

#Region "Pagos"
    ''' <summary>
    ''' The 27 columns of a payments grid (PagoNew, Emisiones, AutoPagoPedido) in the order their
    ''' rows are added, with only the visible ones shown.
    ''' </summary>
    Friend Function ConfiguraGridPagos(ByVal DbPagos As DataGridView) As Boolean
        Dim respuesta As Boolean
        Dim columnImagenPaym As New DataGridViewImageColumn()

        columnImagenPaym.Name = "0"
        columnImagenPaym.HeaderText = ""


        ' Columns are named "0" to "26", so Columns(n) by index and by name are the same column.
        ' Rows added elsewhere depend on this order.
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(columnImagenPaym)

        DbPagos.Columns.Add(CStr(1), "Medio")
        DbPagos.Columns.Add(CStr(2), "Moneda")
        DbPagos.Columns.Add(CStr(3), "Monto ")
        DbPagos.Columns.Add(CStr(4), "Monto " & Mone.ToString)
        DbPagos.Columns.Add(CStr(5), "Referencia")
        DbPagos.Columns.Add(CStr(6), "ID Medio")
        DbPagos.Columns.Add(CStr(7), "Id Interno")
        DbPagos.Columns.Add(CStr(8), "ID Pedido")
        DbPagos.Columns.Add(CStr(9), "Categoría")
        DbPagos.Columns.Add(CStr(10), "Tasa de Cambio " & Mone.ToString)
        DbPagos.Columns.Add(CStr(11), "Fecha")
        DbPagos.Columns.Add(CStr(12), "Hora")
        DbPagos.Columns.Add(CStr(13), "ID Banco")
        DbPagos.Columns.Add(CStr(14), "DebeHaber")
        DbPagos.Columns.Add(CStr(15), "Status")
        DbPagos.Columns.Add(CStr(16), "Ambito")
        DbPagos.Columns.Add(CStr(17), "Fecha Operación")
        DbPagos.Columns.Add(CStr(18), "ID Bank Recip")
        DbPagos.Columns.Add(CStr(19), "Telef. from")
        DbPagos.Columns.Add(CStr(20), "Detalle")
        DbPagos.Columns.Add(CStr(21), "IGTF")
        DbPagos.Columns.Add(CStr(22), "Libre")
        DbPagos.Columns.Add(CStr(23), "Inborrable")
        DbPagos.Columns.Add(CStr(24), "TipoDoc")
        DbPagos.Columns.Add(CStr(25), "ID Complemnt")
        DbPagos.Columns.Add(CStr(26), "ID MetaValor")

        DbPagos.Columns(0).Width = 65
        DbPagos.Columns(1).Width = 200
        DbPagos.Columns(2).Width = 70
        DbPagos.Columns(3).Width = 130
        DbPagos.Columns(4).Width = 130
        DbPagos.Columns(5).Width = 100

        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Columns 6 onward, except Categoría (9), hold internal data and are hidden.
        DbPagos.Columns(6).Visible = False
        DbPagos.Columns(7).Visible = False
        DbPagos.Columns(8).Visible = False
        DbPagos.Columns(10).Visible = False
        DbPagos.Columns(11).Visible = False
        DbPagos.Columns(12).Visible = False
        DbPagos.Columns(13).Visible = False
        DbPagos.Columns(14).Visible = False
        DbPagos.Columns(15).Visible = False
        DbPagos.Columns(16).Visible = False
        DbPagos.Columns(17).Visible = False
        DbPagos.Columns(18).Visible = False
        DbPagos.Columns(19).Visible = False
        DbPagos.Columns(20).Visible = False
        DbPagos.Columns(21).Visible = False
        DbPagos.Columns(22).Visible = False
        DbPagos.Columns(23).Visible = False
        DbPagos.Columns(24).Visible = False
        DbPagos.Columns(25).Visible = False
        DbPagos.Columns(26).Visible = False

        DbPagos.Rows.Clear()
        Return respuesta
    End Function

    ''' <summary>
    ''' Sums the payments of a payments grid into the slots of the amounts and details that the
    ''' document issue prints, by payment category and currency.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar(ByVal DbPagos As DataGridView, ByVal ElValorMontosDBL() As Double, ByVal ElValorPagoDetallesSTR() As String)
        Dim a As Integer
        For a = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(a) = 0
            ElValorPagoDetallesSTR(a) = ""
        Next

        Dim b As Integer
        For b = 0 To DbPagos.RowCount - 1
            Dim categoriamedio As Byte = DevCategoriaMedioPagoBYTE(DbPagos(9, b).Value)
            Dim ElMontoVal As Double = 0
            Dim Elquemonstris As String = DbPagos(1, b).Value
            Dim cuota_texto As String = DbPagos(5, b).Value
            Dim detallepagoIF As String = DbPagos(20, b).Value
            Dim monedCV As String = DbPagos(2, b).Value

            If IsNumeric(DbPagos(4, b).Value) Then ElMontoVal = DbPagos(4, b).Value
            ' The method name is stripped from the detail because each slot's text already begins
            ' with it.
            If detallepagoIF <> "" Then detallepagoIF = " " & detallepagoIF.Replace(Elquemonstris, "")

            ' Negative amounts such as change rows are left out of every slot.
            If ElMontoVal < 0 Then Continue For
            ' The slot of the payment's category; categories 1, 4, 9 and unknown ones go to
            ' another slot (4 or 10) in a foreign currency.
            Dim enMoneda As Boolean = monedCV = Mone.ToString
            Dim slot As Integer
            Select Case categoriamedio
                Case 2 : slot = 1
                Case 3 : slot = 2
                Case 4 : slot = If(enMoneda, 3, 10)
                Case 5 : slot = 6
                Case 6 : slot = 11
                Case 7 : slot = 7
                Case 8 : slot = 9
                Case 9 : slot = If(enMoneda, 5, 10)
                Case Else : slot = If(enMoneda, 0, 4)
            End Select
            ' Amounts add up; the detail keeps the last row of the slot. Slot 0, local cash, has
            ' no detail text.
            ElValorMontosDBL(slot) += ElMontoVal
            If slot <> 0 Then ElValorPagoDetallesSTR(slot) = Elquemonstris & " " & cuota_texto & detallepagoIF
        Next
    End Sub
#End Region

#Region "Documentos de venta"
    ''' <summary>
    ''' The header row of an issued sales document in ventas (invoice, credit note, delivery
    ''' note...), from its column names and values; the values go as parameters.
    ''' </summary>
    Friend Function GuardarDocumentoVenta(ByVal campos As Dictionary(Of String, Object)) As Boolean
        Dim nombres As New List(Of String)
        Dim pares As New List(Of Object)
        For Each kv As KeyValuePair(Of String, Object) In campos
            nombres.Add(kv.Key)
            pares.Add("@" & kv.Key) : pares.Add(If(kv.Value, ""))
        Next
        Return EjecutaParam("INSERT INTO ventas(" & String.Join(",", nombres) & ") VALUES(@" & String.Join(",@", nombres) & ")", pares.ToArray)
    End Function

    ''' <summary>
    ''' The records of a sale just issued (number in NFacturaGeneral): its ventas header (the
    ''' screen's totals in cabecera, plus number, date, time, station and operator), its
    ''' docventas lines, its payments marked as used, the customer's debt when part of it is on
    ''' credit, the customer's purchases and the waiter's commission on the service charge.
    ''' </summary>
    Friend Function RegistrarVentaCerrada(ByVal grid As DataGridView, ByVal pedido As Integer, ByVal tipoDoc As String, ByVal cabecera As Dictionary(Of String, Object),
                                          ByVal totalCredito As Double, ByVal vence As String, ByVal idVende As Integer, ByVal comisionServicio As Double) As Boolean
        Dim fecha As String = Main.lblfecaja.Text
        cabecera("fpedid") = CStr(pedido)
        cabecera("fnumero") = NFacturaGeneral
        cabecera("ftipo") = tipoDoc
        cabecera("fdate") = FechaFormatedYMD(fecha)
        cabecera("fhora") = PrepararFormatoTimeFree(Main.LblHora.Text)
        cabecera("fequipo") = EstacionDiarioTurno
        cabecera("fuser") = OperadorDiariodeTurno
        cabecera("fvencimiento") = FechaFormatedYMD(If(vence = "", fecha, vence))
        Dim total As Double = NumeroDe(cabecera("ftotal"))
        Dim tasa As Double = If(cabecera.ContainsKey("fameri"), NumeroDe(cabecera("fameri")), 0)
        Dim idCliente As Integer = If(cabecera.ContainsKey("fclienteid"), CInt(NumeroDe(cabecera("fclienteid"))), 0)
        ' A customer known only by its RIF (made by the payment window) takes its clientes id.
        If idCliente = 0 AndAlso cabecera.ContainsKey("fclienterif") AndAlso CStr(cabecera("fclienterif")) <> "" Then
            idCliente = CInt(Val(Split(ObtenerDatosdeClientes(CStr(cabecera("fclienterif")), 1) & "|", "|")(0)))
            cabecera("fclienteid") = idCliente
        End If
        If Not GuardarDocumentoVenta(cabecera) Then Return False
        GuardaVenta_New(grid, pedido, tipoDoc, fecha, If(cabecera.ContainsKey("fdescuento"), NumeroDe(cabecera("fdescuento")), 0), tasa)
        Inst_Marcar_PagosPorPedidos(pedido, fecha, True, DevTipoDocumentoSoloPagosByte(tipoDoc))
        If idCliente > 0 Then
            If totalCredito > 0 Then
                Inst_CrearEditarDeudaClientexDocs(0, 0, idCliente, pedido, DevTipoDocumentoSoloPagosByte(tipoDoc), NFacturaGeneral, fecha, vence, 0, totalCredito, 0, tasa, 0,
                                                  idVende, "", GetIdNombreCaja(EstacionDiarioTurno), OperadorDiariodeTurno, 0, "Venta a crédito " & tipoDoc)
            End If
            ' What is on credit (in the main currency, as the receivable) adds to what the customer owes.
            EjecutaParam("UPDATE clientes SET ccompras=ccompras+@t, cdeuda=cdeuda+@c, cfechaulcompra=@f WHERE cid=@id", "@t", total, "@c", totalCredito, "@f", FechaFormatedYMD(fecha), "@id", idCliente)
        End If
        If idVende > 0 Then ComisionMesoneros(idVende, comisionServicio, total)
        Return True
    End Function

    ''' <summary>
    ''' The items of a sold document (grid of ELocal_inicia) leave stock or are reported by their
    ''' kind (column 8): combos, services, service reports and products; the cost of their side
    ''' items is added to CostoContornos. False when any row could not be posted.
    ''' </summary>
    Friend Function ListoItemsFin(ByVal dbItems As DataGridView, ByVal Npedido As Integer, ByRef CostoContornos As Double) As Boolean

        Dim SINV As New Stock

        Dim intI As Integer

        Dim dbCantCom As Double = 0
        Dim dbTotalServicios As Double = 0
        Dim intCant As Double = 0

        For intNU = 0 To dbItems.Rows.Count - 1
            ' This is the line value less dbCantCom percent of it. For example, 200 with 10 gives
            ' 180.
            dbTotalServicios = (dbItems.Item(4, intNU).Value - ((dbItems.Item(4, intNU).Value * dbCantCom) / 100))
            intCant = 0
            If IsNumeric(dbItems.Item(9, intNU).Value) Then
                ' This quantity is used only in the error text and stays 0 when not numeric.
                intCant = My_Formati((dbItems.Item(9, intNU).Value), decTot)

            End If
            Dim IntSet As Integer = 0
            ' Column 8 selects how the row is posted: 1 is a combo, 4 a service, 5 a service
            ' report, and anything else a stock sale. Val turns non-numeric text into 0, so such
            ' rows are posted as stock sales.
            Select Case CShort(Val(dbItems.Item(8, intNU).Value))
                Case 1
                    IntSet = SINV.Set_Combo_Vender(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), NFacturaGeneral, 1, Npedido)
                    If IntSet = 1 Then
                        ' Contour cost is added only after the sale reports 1, so failed rows add
                        ' nothing.
                        CostoContornos += Vende_ContorneaR(dbItems, intNU, Npedido)
                    Else
                        intI = intI + 1
                    End If
                Case 4
                    Select Case UCase(dbItems.Item(1, intNU).Value)
                        Case "SERVICIO"  'Si esta instalada la clase que genera las comisiones de servicios el sistema trabajara con esas opciones
                            Dim TaxOk As Double
                            Dim TaxVer As Double
                            TaxOk = DevTaxNowValorDbl(dbItems.Item(5, intNU).Value)
                            ' The tax is the line amount times the rate over 100. For example, 200
                            ' at 16 gives 32.
                            TaxVer = (dbTotalServicios * TaxOk) / 100
                            IntSet = SINV.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbItems.Item(1, intNU).Value, dbItems.Item(2, intNU).Value, "Venta", NFacturaGeneral, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), 0, My_Formati(TaxVer, decTot))
                        Case Else   'De lo contrario sera con el metodo normal de venta
                            IntSet = SINV.Set_VenderIServicios(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, NFacturaGeneral, My_Formati(dbTotalServicios, decTot), Npedido)
                    End Select
                    If IntSet <> 1 Then
                        intI = intI + 1
                    End If
                Case 5
                    Dim TaxOk As Double
                    Dim TaxVer As Double
                    TaxOk = DevTaxNowValorDbl(dbItems.Item(5, intNU).Value)
                    TaxVer = (dbTotalServicios * TaxOk) / 100
                    IntSet = SINV.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbItems.Item(1, intNU).Value, dbItems.Item(2, intNU).Value, "Venta", NFacturaGeneral, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), 0, My_Formati(TaxVer, decTot))


                    If IntSet <> 1 Then
                        intI = intI + 1
                    End If
                Case Else
                    '--------Reportar Venta
                    IntSet = SINV.Set_Vender(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), NFacturaGeneral, 1, Npedido)

                    If IntSet = 1 Then
                        CostoContornos += Vende_ContorneaR(dbItems, intNU, Npedido)
                    Else
                        intI = intI + 1
                    End If
            End Select




            If IntSet <> 1 Then
                Errores_locales(0, "No se proceso la salida de inventario", "En " & dbItems.Item(1, intNU).Value & "-" & dbItems.Item(0, intNU).Value & "-" & My_Formati(dbTotalServicios, decTot) & "-" & intCant)
            End If
        Next

        ' One failed row makes the result False, but the loop still posts every other row.
        If intI > 0 Then
            ListoItemsFin = False
        Else
            ListoItemsFin = True
        End If

    End Function
#End Region

#Region "Ventas"
    ''' <summary>
    ''' An item that could not be added to an order: logged as a local error of Ventas and told
    ''' to the user.
    ''' </summary>
    Friend Sub ReportarInicidencia(ByVal tipo As String, ByVal codigo As String, ByVal descripcion As String, ByVal cantidad As String, ByVal pedido As String)
        Errores_locales("Ventas", "Error al incluir el " & tipo & " )" & codigo & " " & descripcion & " x " & cantidad & ")",
                        "Al incluir producto al pedido " & pedido & " sinexiste:" & VenderSinExiste)
        MsgBox("¡Ha ocurrido un Error al Incluir el " & tipo & " )" & codigo & " " & descripcion & " x " & cantidad & ")", MsgBoxStyle.Critical, "Error al procesar")
    End Sub
#End Region

End Module
