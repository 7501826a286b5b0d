Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

#Region "Arranque"
    ''' <summary>
    ''' The publicity of the welcome panel: the images (jpg, png, bmp) of the company's
    ''' Publicidad folder shown one after the other; without images, the departments of the
    ''' inventory, each shown as its price list.
    ''' </summary>
    Sub IiniciaConfigPublicity()
        lblruta.Text = RutaMain.ToString & EmpFolder & "Publicidad\"
        ListBox1.Items.Clear()
        If My.Computer.FileSystem.DirectoryExists(lblruta.Text) Then
            For Each archivo As String In My.Computer.FileSystem.GetFiles(lblruta.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg", "*.png", "*.bmp")
                ListBox1.Items.Add(IO.Path.GetFileName(archivo))
            Next
        End If
        lblOopciones.Text = "Imagen"
        If ListBox1.Items.Count = 0 Then
            lblOopciones.Text = "Script"
            For Each r As DataRow In ConsultaParam("select distinct pdepartamento from productos where pdepartamento<>'' order by pdepartamento;").Rows
                ListBox1.Items.Add(r("pdepartamento").ToString)
            Next
        End If
        ficha1 = 0
        fichaMaxItems = ListBox1.Items.Count
    End Sub

    ''' <summary>
    ''' Columns of the product search grid: code, description and price, as
    ''' ListarProductosBusqueda fills them.
    ''' </summary>
    Sub IniciarGridBusqueda()
        DbBuscar.Columns.Clear()
        DbBuscar.Columns.Add("0", "Código")
        DbBuscar.Columns.Add("1", "Descripción")
        DbBuscar.Columns.Add("2", "Precio " & Mone.ToString)
        DbBuscar.Columns(1).Width = 300
        DbBuscar.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbBuscar.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The station's own place: another station holding it open is told, and an order left open
    ''' on it is loaded to go on with it.
    ''' </summary>
    Sub ComprobarEnusoResturantes()
        If CheckTableOn(lblTipoPlace.Text, CInt(Val(lblNroPlace.Text))) Then
            MsgBox("¡El Puesto (" & lblTipoPlace.Text & " " & lblNroPlace.Text & ") esta abierto por Otro Equipo!", MsgBoxStyle.Exclamation, "Puesto Abierto")
        End If
        If SiExiste(CInt(Val(lblNroPlace.Text)), CShort(DevTiposPuestosINT(lblTipoPlace.Text))) Then
            CargarSuPedido(True, lblTipoPlace.Text, CInt(Val(lblNroPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        End If
    End Sub

    ''' <summary>
    ''' The order grid takes the row height of the screen size and shows the order loaded.
    ''' </summary>
    Sub LocaliniciaAutoGrid()
        DbItems.AllowUserToAddRows = False
        DbItems.RowTemplate.Height = sizeItemsGrid
        CargarVisual()
    End Sub
#End Region

#Region "Cliente y pedido"
    ''' <summary>
    ''' No customer chosen: the order is billed to a new customer to be typed or searched.
    ''' </summary>
    Sub NuevoCliente()
        LblIdCl.Text = 0
        lblCliente.Text = ""
        LblRifCL.Text = ""
        LblDirCL.Text = ""
        LblTelCL.Text = ""
        LblEmailCL.Text = ""
        LblContribuyente.Text = 0
        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        lblLimitarPrecio.Text = 0
        Label3.Text = "Cliente .... XXXXXX"
        lblComantario.Text = "Luego, Pulse Buscar..."
    End Sub

    ''' <summary>
    ''' The order has a number (taken when it has none) and its place is registered as in use.
    ''' False when no number could be taken.
    ''' </summary>
    Private Function VerificaryCreaPedidos() As Boolean
        If Val(lblPedido.Text) = 0 Then lblPedido.Text = AumentarNumbers("i"c)
        If Val(lblPedido.Text) = 0 Then Return False
        Dim nro As Integer = CInt(Val(lblNroPlace.Text))
        If Not SiExiste(nro, CShort(DevTiposPuestosINT(lblTipoPlace.Text))) Then
            EN_UsoAll(CChar(Strings.Left(lblTipoPlace.Text & "M", 1)), nro, 1, Main.lblfecaja.Text, Main.LblHora.Text, LblMesname.Text, CInt(Val(LblIdCl.Text)),
                      LblRifCL.Text, lblCliente.Text, LblDirCL.Text, LblTelCL.Text, NumeroDe(lblmidesc.Text), NumeroDe(LblDesc1.Text), NumeroDe(lblmiserv.Text),
                      NumeroDe(lblserv1.Text), "", CInt(Val(lblPedido.Text)), LblEmailCL.Text)
        End If
        Return True
    End Function

    ''' <summary>
    ''' True: the product found waits for its quantity (the plus, minus and add buttons work, the
    ''' search box waits); False: back to searching.
    ''' </summary>
    Private Sub BloqAddQty(ByVal truep As Boolean)
        TlMenos.Enabled = truep
        tlMas.Enabled = truep
        TlAdd.Enabled = truep
        TxtSearch.Enabled = Not truep
        If truep Then TlAdd.Focus() Else TxtSearch.Focus()
    End Sub

    ''' <summary>
    ''' The product found is added at once, as pressing Incluir does.
    ''' </summary>
    Private Sub PulsarAceptar()
        ProMaked()
    End Sub

    ''' <summary>
    ''' The side items committed for a line (columns 12 to 14, "code|...") go back to stock for
    ''' the quantity returned; a line returned whole loses them.
    ''' </summary>
    Private Sub Des_ContorneaR(ByVal iditem As Object, ByVal fila As Integer, ByVal canti As Double)
        For col As Integer = 12 To 14
            devolvercont(CStr(If(db1.Item(col, fila).Value, "")), canti)
        Next
        If canti >= NumeroDe(db1.Item(0, fila).Value) Then
            IncluirContornoItem(CStr(iditem), "", "", "", CInt(Val(lblNroPlace.Text)), CByte(DevTiposPuestosINT(lblTipoPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        End If
    End Sub

    ''' <summary>
    ''' A department's price list drawn as the welcome panel's picture: its products with their
    ''' first price, as many as fit.
    ''' </summary>
    Private Sub MostrarInvent(ByVal depto As String)
        Dim ancho As Integer = Math.Max(Pb1.Width, 400)
        Dim alto As Integer = Math.Max(Pb1.Height, 300)
        Dim lienzo As New Bitmap(ancho, alto)
        Using g As Graphics = Graphics.FromImage(lienzo)
            g.Clear(Color.White)
            Using titulo As New Font("Segoe UI", 22, FontStyle.Bold), linea As New Font("Segoe UI", 14)
                g.DrawString(depto, titulo, Brushes.Black, 10, 10)
                Dim y As Single = 60
                For Each r As DataRow In ConsultaParam("select pdescribe, pventa1 from productos where pdepartamento=@d and plock=0 order by pdescribe;", "@d", depto).Rows
                    If y + 30 > alto Then Exit For
                    g.DrawString(r("pdescribe").ToString, linea, Brushes.Black, 10, y)
                    Dim precio As String = Mone.ToString & " " & My_Formati(NumeroDe(r("pventa1")), decTot, 1)
                    g.DrawString(precio, linea, Brushes.Maroon, ancho - g.MeasureString(precio, linea).Width - 10, y)
                    y += 30
                Next
            End Using
        End Using
        Pb1.Image = lienzo
    End Sub
#End Region

#Region "Pagos y cierre"
    ''' <summary>
    ''' Payments of the order against its total, as Emisiones sums them: what is paid (column 4,
    ''' in Mone, change given back signed "-"), what is missing or the change owed, and the same
    ''' in Monex1 where prices are shown in it.
    ''' </summary>
    Private Sub SumaPagos()
        Dim total As Double = NumeroDe(lblTotalVenta.Text)
        Dim pagado As Double = SumarGridPagos(DbPagos, lblpgo)
        LblPagadoDev.Text = My_Formati(pagado, decTot, 1)
        MostrarFaltaOVuelto(total, pagado, LblFalta, Label9)
        LblPagadoE.Text = Mone.ToString & " " & LblPagadoDev.Text
        LblFaltaE.Text = Mone.ToString & " " & LblFalta.Text
        LblPagadoEDIV.Text = ""
        LblFaltaEDIV.Text = ""
        If PvpEnOtraMOneda Then
            Dim tasa As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            LblPagadoEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(pagado, tasa), decTot, 1)
            LblFaltaEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(NumeroDe(LblFalta.Text), tasa), decTot, 1)
        End If
    End Sub

    ''' <summary>
    ''' True covers the screen with the waiting panel while the invoice is issued; False gives
    ''' the screen back.
    ''' </summary>
    Private Sub BloquearPantalla(ByVal truep As Boolean)
        If truep Then
            Plock.Dock = DockStyle.Fill
            Plock.BringToFront()
        Else
            Plock.Dock = DockStyle.None
        End If
        TableAllP.Enabled = Not truep
        Plock.Visible = truep
        Refresh()
    End Sub

    ''' <summary>
    ''' Closes the order once its invoice is issued (number in NFacturaGeneral): its items leave
    ''' stock, the document is recorded (header, lines, payments, customer debt), the place is
    ''' freed and the station goes back to its welcome panel for the next customer.
    ''' </summary>
    Private Sub ListoII(ByVal TipoDoc As String, ByVal Condicion1 As String, ByVal TotalaCredito As Double, ByVal FVencimiento1 As String,
                        ByVal IDVendedor As Integer, ByVal NombreVendedor As String, ByVal NmontoIGTF As Double, ByVal MetValCredit As Boolean,
                        ByVal PropinBs As Double, ByVal PropinaUSD As Double)
        VerificaryCreaPedidos()
        Dim pedido As Integer = CInt(Val(lblPedido.Text))
        CostoContornos = 0
        If Not ListoItemsFin(db1, pedido, CostoContornos) Then
            MsgBox("¡No se pudo procesar la salida de inventario de todos los items!", MsgBoxStyle.Exclamation, "Salida de inventario")
        End If
        Dim cabecera As New Dictionary(Of String, Object) From {
            {"fclienteid", CInt(Val(LblIdCl.Text))}, {"fclienten", lblCliente.Text.ToUpper}, {"fclienterif", LblRifCL.Text.ToUpper},
            {"fclientedir", LblDirCL.Text}, {"fclientetele", LblTelCL.Text}, {"ftotal", NumeroDe(lblTotalVenta.Text)},
            {"fcostot", NumeroDe(lblcostos.Text) + CostoContornos}, {"fpdesc", NumeroDe(Lblprd.Text)}, {"fdescuento", NumeroDe(LblDesc1.Text)},
            {"fprec", NumeroDe(lblporser.Text)}, {"frecargo", NumeroDe(lblserv1.Text)}, {"fbase1", NumeroDe(lblb1.Text)}, {"fbase2", NumeroDe(lblb2.Text)},
            {"fbase3", NumeroDe(lblb3.Text)}, {"fbase4t", NumeroDe(lblb4.Text)}, {"fexento", NumeroDe(lblex.Text)},
            {"fiva1", NumeroDe(lbli1.Text)}, {"fiva2", NumeroDe(lbli2.Text)}, {"fiva3", NumeroDe(lbli3.Text)}, {"fmoneda", Mone.ToString},
            {"fameri", DevMonedaValorcambioDeCobroDBL(Monex1.ToString)}, {"fcondicion", Condicion1}, {"fvende", NombreVendedor},
            {"fidvende", CStr(IDVendedor)}, {"fespec", NumeroDe(lblIgtf.Text)},
            {"facumul", PropinBs + PriceInDifMoneyUPS(PropinaUSD, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))},
            {"fmensaje", "AutoPago " & lblTipoPlace.Text & " " & lblNroPlace.Text}}
        RegistrarVentaCerrada(db1, pedido, TipoDoc, cabecera, TotalaCredito, FVencimiento1, IDVendedor, NumeroDe(lblserv1.Text))
        Dim tipoPuesto As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim nro As Integer = CInt(Val(lblNroPlace.Text))
        BorrarTodosLosItems(nro, CByte(tipoPuesto), DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        EN_UsoAll(CChar(Strings.Left(lblTipoPlace.Text & "M", 1)), nro, 0, Main.lblfecaja.Text, Main.LblHora.Text, "", 0, "", "", "", "", 0, 0, 0, 0, "", 0, "")
        db1.Rows.Clear()
        DbItems.Rows.Clear()
        DbPagos.Rows.Clear()
        lblPedido.Text = 0
        lblmidesc.Text = 0
        AutosumaFac()
        MontarPanelMain(True)
    End Sub
#End Region

End Class
