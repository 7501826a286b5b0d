Imports MySql.Data.MySqlClient

''' <summary>
''' Pieces that several screens share: purchase orders and receptions (ordencyr and their item
''' files), the payments grid, and the closing of a sale.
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

#Region "Ordenes de compra y recepciones"
    ''' <summary>
    ''' Folder of the item files of ordencyr: otipo 1 (reception of goods) in RecpMer, otipo 0
    ''' (purchase order) in OrdenC.
    ''' </summary>
    Friend Function CarpetaOrdenCyR(ByVal ntipo As Integer) As String
        Dim carpeta As String = RutaMain.ToString & EmpFolder & If(ntipo = 1, "RecpMer\", "OrdenC\")
        If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>
    ''' The header row of a new purchase order (ntipo 0) or reception (ntipo 1) in ordencyr,
    ''' with the columns the screens update and list.
    ''' </summary>
    Friend Function CrearOrdenesOCandMore(ByVal ntipo As Integer, ByVal nlista As Integer, ByVal nfecha As String, ByVal idprov As Integer, ByVal nrif As String,
                                          ByVal nnombre As String, ByVal nmoneda As Integer, ByVal nstatus As Integer, ByVal ntipodoc As Integer) As Boolean
        Return EjecutaParam("INSERT INTO ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) VALUES(@t,@l,@f,@p,@r,@n,@m,@s,@d)",
                            "@t", ntipo, "@l", nlista, "@f", FechaFormatedYMD(nfecha), "@p", idprov, "@r", Replace(nrif, "'", ""),
                            "@n", Left(Replace(nnombre, "'", ""), 70), "@m", nmoneda, "@s", nstatus, "@d", ntipodoc)
    End Function

    ''' <summary>
    ''' Writes the item file of an order or reception (numero.Ddo in its folder): a "*" line with
    ''' the header fields, a "~" line with the extra header and foot data, and one "{" line per
    ''' grid row with its cells separated by tabs, as AbrirRecepciones reads them back.
    ''' </summary>
    Friend Function GuardaOrdenCompraoRecepction(ByVal ntipo As Integer, ByVal grid As DataGridView, ByVal numero As Integer, ByVal headera As String,
                                                 ByVal headerb As String, ByVal pie As String, ByVal otrasCabeceras As String) As Boolean
        If numero = 0 Then Return False
        Try
            Using sw As New System.IO.StreamWriter(CarpetaOrdenCyR(ntipo) & numero & ".Ddo", False)
                sw.WriteLine("*" & headera & headerb)
                sw.WriteLine("~" & otrasCabeceras & "~" & pie)
                For r As Integer = 0 To grid.Rows.Count - 1
                    If grid.Rows(r).IsNewRow Then Continue For
                    Dim celdas As New List(Of String)
                    For c As Integer = 0 To grid.ColumnCount - 1
                        Dim v As Object = grid.Item(c, r).Value
                        celdas.Add(If(v Is Nothing OrElse IsDBNull(v), "", v.ToString.Replace(vbTab, " ")))
                    Next
                    sw.WriteLine("{" & String.Join(vbTab, celdas))
                Next
            End Using
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el documento " & numero & "!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Orden o recepción")
            Return False
        End Try
    End Function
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

            Dim antipTran As Boolean = True
            ' Negative amounts such as change rows are left out of every slot.
            If ElMontoVal < 0 Then antipTran = False
            If antipTran Then
                ' Local-currency category 1 and unknown categories add to slot 0 with no detail
                ' text; foreign currency in categories 1, 4, 9 and unknown goes to slot 4 or 10.
                Select Case categoriamedio
                    Case 1
                        If monedCV = Mone.ToString Then
                            ElValorMontosDBL(0) += ElMontoVal
                        Else
                            ElValorMontosDBL(4) += ElMontoVal
                            ElValorPagoDetallesSTR(4) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        End If
                    Case 2
                        ElValorMontosDBL(1) += ElMontoVal
                        ElValorPagoDetallesSTR(1) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 3
                        ElValorMontosDBL(2) += ElMontoVal
                        ElValorPagoDetallesSTR(2) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 4
                        If monedCV = Mone.ToString Then
                            ElValorMontosDBL(3) += ElMontoVal
                            ElValorPagoDetallesSTR(3) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        Else ' monedad extranjera
                            ElValorMontosDBL(10) += ElMontoVal
                            ElValorPagoDetallesSTR(10) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        End If
                    Case 5
                        ElValorMontosDBL(6) += ElMontoVal
                        ElValorPagoDetallesSTR(6) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 6
                        ElValorMontosDBL(11) += ElMontoVal
                        ElValorPagoDetallesSTR(11) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 7
                        ElValorMontosDBL(7) += ElMontoVal
                        ElValorPagoDetallesSTR(7) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 8
                        ElValorMontosDBL(9) += ElMontoVal
                        ElValorPagoDetallesSTR(9) = Elquemonstris & " " & cuota_texto & detallepagoIF
                    Case 9
                        If monedCV = Mone.ToString Then
                            ElValorMontosDBL(5) += ElMontoVal
                            ElValorPagoDetallesSTR(5) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        Else ' monedad extranjera
                            ElValorMontosDBL(10) += ElMontoVal
                            ElValorPagoDetallesSTR(10) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        End If
                    Case Else
                        If monedCV = Mone.ToString Then
                            ElValorMontosDBL(0) += ElMontoVal
                        Else
                            ElValorMontosDBL(4) += ElMontoVal
                            ElValorPagoDetallesSTR(4) = Elquemonstris & " " & cuota_texto & detallepagoIF
                        End If
                End Select
            End If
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
#End Region

End Module
