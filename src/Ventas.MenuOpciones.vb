' Handles the sales form's menu and toolbar actions: price mode, billing and query currency,
' ticket search modes, client lookup, order printing and panel layout. Each action checks form
' state flags first, and sensitive changes call Seguro and continue only if HRespA is then True.
' Toolbar buttons and duplicate menu entries reach the real handler through PerformClick, so they
' share its guards. Client rows read from the clientes table by LocalCliente fill the client
' labels, which the delivery dialog and order printing then read.
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Text
Imports com.merkasistemas.merchantw
Imports PrtFiscal_DevPrSeInst
Imports DFiscalCOM
Imports DTPDFiscalCOM
Imports System.Drawing.Imaging
Imports com.famar.pda.dispositivos
Imports VmaxComVe.Venezuela

Partial Public Class ventas
    Inherits System.Windows.Forms.Form


    Private Sub AgregarProductoGenericoGravadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarProductoGenericoGravadoToolStripMenuItem.Click
        ' Switching to generic-product entry is refused while a product is located in lblfind, so
        ' a half-entered line cannot change type.
        If lblfind.Text <> Nothing Then
            MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", MsgBoxStyle.Information, "Alternar Tipos")
            Exit Sub
        End If

        If DesactivarCTRS = True Then
            MsgBox("¡Función No Disponible o Bloqueda!", MsgBoxStyle.Exclamation, "Configuración del Programa")
            Exit Sub
        Else
            ' The argument 0 is passed unchanged to BuscarporGenericoF10; the generic item here is
            ' the taxed one, per the menu item's name.
            BuscarporGenericoF10(0)
        End If
    End Sub

    Private Sub AgregarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Ventas"
        listaClientes.Show()
    End Sub

    Private Sub TodosLosPreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosPreciosToolStripMenuItem.Click
        ' Authorization code 16 guards all three price-mode items; nothing below runs unless
        ' HRespA is True after this call.
        Seguro(16, "Cambiar precio de Caja a permitir todos")
        If HRespA = False Then Exit Sub
        Me.TodosLosPreciosToolStripMenuItem.Checked = True
        Me.SoloPrecio1ToolStripMenuItem.Checked = False
        Me.SoloPrecio2ToolStripMenuItem.Checked = False
        Me.TodosLosPreciosToolStripMenuItem.Tag = 0
    End Sub

    Private Sub SoloPrecio1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio1ToolStripMenuItem.Click
        ' Restricting to a single price is offered only when SiDifPriceXCaja is on; returning to
        ' all prices has no such condition.
        If SiDifPriceXCaja = False Then Exit Sub

        Seguro(16, "Cambiar precio de Caja a Precio 1")
        If HRespA = False Then Exit Sub
        Me.TodosLosPreciosToolStripMenuItem.Checked = False
        Me.SoloPrecio1ToolStripMenuItem.Checked = True
        Me.SoloPrecio2ToolStripMenuItem.Checked = False
        Me.TodosLosPreciosToolStripMenuItem.Tag = 1
    End Sub

    Private Sub SoloPrecio2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio2ToolStripMenuItem.Click
        If SiDifPriceXCaja = False Then Exit Sub
        Seguro(16, "Cambiar precio de Caja a Precio 2")
        If HRespA = False Then Exit Sub
        Me.TodosLosPreciosToolStripMenuItem.Checked = False
        Me.SoloPrecio2ToolStripMenuItem.Checked = True
        Me.SoloPrecio1ToolStripMenuItem.Checked = False
        Me.TodosLosPreciosToolStripMenuItem.Tag = 2
    End Sub

    Private Sub mnuticketsQR_Click(sender As Object, e As EventArgs) Handles mnuticketsQR.Click
        'abre el formulario de busqueda por ticket y codigo qr segun configuración activada
        If hCodiBoolQR = False Then
            MsgBox("¡No existe configuración para Tickets QR, verifique la configuración!", MsgBoxStyle.Exclamation, "Ticket QR")
            Exit Sub
        Else
            ' A ticket read and a scale-label read both use the search input, so the QR dialog is
            ' blocked while scale mode is checked.
            If ModoBalanzaToolStripMenuItem.CheckState = CheckState.Checked Then
                MsgBox("¡No puede leer un Ticket mientras este esperando una lectura de Balanza!", MsgBoxStyle.Exclamation, "En espera de Lectura de Etiqueta de Balanza")
                Exit Sub
            Else
                TiqketQR.ShowDialog()
            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the totals tooltip from the subtotal, tax and total labels, adding lines in Monex1
    ''' and, if it is non-empty, Monex2 when PvpEnOtraMOneda is on. CDbl on the label text raises an
    ''' exception if a label does not hold a number.
    ''' </summary>
    Private Sub LbltotalventaClon_MouseHover(sender As Object, e As EventArgs)
        Dim vsms As New System.Text.StringBuilder
        vsms.Append("Sub Total " & Mone.ToString & " " & My_Formati(CDbl(lblsubTotal.Text), decTot) & vbNewLine)
        If PvpEnOtraMOneda = True Then
            vsms.Append("Sub Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblsubTotal.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1) & vbNewLine)
            If Monex2.ToString <> "" Then
                vsms.Append("Sub Total en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblsubTotal.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), decTot, 1) & vbNewLine & vbNewLine)
            End If
        End If
        vsms.Append("Impuestos " & Mone.ToString & " " & My_Formati(CDbl(LblTotalImpuestos.Text), decTot) & vbNewLine & vbNewLine)
        vsms.Append("Total a Pagar en " & Mone.ToString & " " & lbltotalVenta.Text & vbNewLine)
        If PvpEnOtraMOneda = True Then
            vsms.Append("Total a Pagar en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lbltotalVenta.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1) & vbNewLine)
            If Monex2.ToString <> "" Then
                vsms.Append("Total a Pagar en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lbltotalVenta.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), decTot, 1) & vbNewLine & vbNewLine)
            End If
        End If
        ' The tooltip text is set before its title and icon, so those two apply from the next time
        ' the tip is shown.
        tpl1.SetToolTip(Me.LblTotalVentaClon, vsms.ToString)
        tpl1.ToolTipTitle = "Totales"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub ClienteExistenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteExistenteToolStripMenuItem.Click
        ' Same action as adding a client, so both entries share the list dialog setup.
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ClienteTemporalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteTemporalToolStripMenuItem.Click
        ' Mode 2 is passed to Delivery.Hacer with the current client labels; Val turns an empty or
        ' non-numeric id into 0.
        Dim modx As Short = 2
        Delivery.Hacer(modx, CInt(Val(LblIdCl.Text)), LblNombreCL.Text, LblRifCL.Text, LblDirCL.Text, LblTelCL.Text, LblDespachador.Text)
        Delivery.ShowDialog()
    End Sub

    Private Sub mnuticketdes_Click(sender As Object, e As EventArgs) Handles mnuticketdes.Click
        ' With no breakdown-ticket configuration the item is forced back to unchecked, so it
        ' cannot appear active.
        If Hbaldesglose = False Then
            MsgBox("¡No existe configuración de Ticket Desglosado, verifique la configuración!", MsgBoxStyle.Exclamation, "Ticket Desglosado")
            mnuticketdes.CheckState = CheckState.Unchecked
            Exit Sub
        Else
            If ModoBalanzaToolStripMenuItem.CheckState = CheckState.Checked Then
                MsgBox("¡No puede leer un Ticket mientras este esperando una lectura de Balanza!", MsgBoxStyle.Exclamation, "En espera de Lectura de Etiqueta de Balanza")
                Exit Sub
            Else
                'segundo proceso agrego
                Label29.Text = "Esperando lectura del ticket"

                ' Toggle: turning off restores ComoBuscoAqui 0 and a white box; turning on sets
                ' ComoBuscoAqui 2, tints the search box light blue and focuses it so the next scan
                ' is read as a breakdown ticket.
                If mnuticketdes.CheckState = CheckState.Checked Then
                    'buscar tickets desglosados
                    mnuticketdes.CheckState = CheckState.Unchecked
                    txtsearch.BackColor = Color.White
                    ComoBuscoAqui = 0
                Else
                    mnuticketdes.CheckState = CheckState.Checked
                    txtsearch.BackColor = Color.LightBlue
                    ComoBuscoAqui = 2
                    txtsearch.Focus()
                End If
            End If
        End If
    End Sub

    Friend Function LocalCliente(Bfind As String, Op As Short) As Boolean
        ' Leaving here returns the Boolean default False, so a failed connection reads to callers
        ' as client not found.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN


        Dim _where As String = ""
        ' Op 0 matches by crif with dashes and dots removed on both sides, so J-12.345.678 and
        ' J12345678 match the same row. Any other Op matches cid by Val of Bfind, so non-numeric
        ' text searches for cid 0.
        If Op = 0 Then
            _where = " where replace(REPLACE(crif,'-',''),'.','')=@crif"
        Else
            _where = " where cid=" & Val(Bfind)
        End If

        Dim _query As String = "select cid, crif, cnombre, cdireccion, ctelefono, ccorreo, " &
            "cdeuda, ciafavor, cidvende, cvende1, cestado, civendefijo, cpagado, cfechaulcompra, " &
            "caplicaiva, cvendesimp, cfechabloquea, climitar from clientes" & _where & ""

        'ahora a buscar el cliente
        MyCommand.CommandText = _query
        ' The shared command keeps parameters from earlier queries, so they are cleared before the
        ' crif parameter is added.
        MyCommand.Parameters.Clear()
        If Op = 0 Then
            MyCommand.Parameters.AddWithValue("@crif", Trim(Replace(Replace(Bfind, "-", ""), ".", "")))
        End If
        MyAdapter.SelectCommand = MyCommand

        ' cleaning controls
        LimpiarClientes()

        Try
            Dim f As Boolean = False
            MyAdapter.Fill(MyData)
            ' Only the first row is used; if several rows match, the rest are ignored.
            If MyData.Rows.Count > 0 Then
                LblIdCl.Text = Val(MyData.Rows(0).Item("cid").ToString)
                LblRifCL.Text = MyData.Rows(0).Item("crif").ToString.ToUpper
                LblNombreCL.Text = MyData.Rows(0).Item("cnombre").ToString.ToUpper
                lblncliente.Text = LblNombreCL.Text
                LblDirCL.Text = MyData.Rows(0).Item("cdireccion").ToString
                LblTelCL.Text = MyData.Rows(0).Item("ctelefono").ToString
                LblEmailCL.Text = MyData.Rows(0).Item("ccorreo").ToString
                ' Val turns a null or empty climitar into 0, the same value LimpiarClientes sets.
                LblLimitarPrecio.Text = Val(MyData.Rows(0).Item("climitar").ToString)

                f = True
            End If
            ' The connection is closed on both the success and the error path before returning.
            CN_Close(CoN)
            Return f
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Error al buscar el cliente!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Clientes")
            Return False
        End Try
    End Function

    Private Sub TlPaqueteCombo_Click(sender As Object, e As EventArgs) Handles TlPaqueteCombo.Click
        ToolStripMenuItem3.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem3_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        'abre el formulario PaqueteProd, en el momento que esta en = 1 y el formulario activo
        If inEdit = True Then
            Exit Sub
        End If
        'mientras no este activo el formulario bloquearlo
        If Isdelivery = True Then
            MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega")
            Exit Sub
        End If
        ' FormIsOpenYet prevents a second package dialog; LblLlamada 1 is passed to the dialog
        ' before it is shown.
        If FormIsOpenYet("PaqueteProd") = False Then
            PaqueteProd.LblLlamada.Text = 1
            PaqueteProd.ShowDialog()
            Exit Sub
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", MsgBoxStyle.Exclamation, "Departamentos")
            Exit Sub
        End If
    End Sub

    Private Sub mnumoneda1_Click(sender As Object, e As EventArgs) Handles mnumoneda1.Click
        ' Returning to the base currency Mone needs no authorization, and only this item
        ' recalculates totals through AutoSumaFac.
        If OtraMonedaFac = False Then Exit Sub
        lblmoneda.Text = Mone.ToString
        MsgBox("Moneda para facturar Cambiada a: " & Mone.ToString, MsgBoxStyle.Information, "Cambio de Moneda")
        AutoSumaFac()

        Me.mnumoneda1.Checked = True
        Me.mnumoneda2.Checked = False
        Me.mnumoneda3.Checked = False
    End Sub

    Private Sub mnumoneda2_Click(sender As Object, e As EventArgs) Handles mnumoneda2.Click
        ' Foreign billing currencies are refused outright when a fiscal printer is in use.
        If Pfiscal = True Then
            'ignoramos esta función
            MsgBox("¡Función No permitida con Impresora Fiscal!", MsgBoxStyle.Exclamation, "Otra Moneda")
            Exit Sub
        Else
            If OtraMonedaFac = False Then Exit Sub
            HRespA = False
            ' Code 81 guards the currency change; HRespA is cleared first, so an earlier True
            ' cannot carry over.
            Seguro(81, "Cambiar moneda de facturación")
            If HRespA = False Then
                Exit Sub
            End If

            ' An empty Monex1 means no second currency is set, and the menu state stays as it was.
            If Monex1.ToString = "" Then
                Exit Sub
            Else
                lblmoneda.Text = Monex1.ToString
                MsgBox("Moneda para facturar Cambiada a: " & Monex1.ToString, MsgBoxStyle.Information, "Cambio de Moneda")

                Me.mnumoneda1.Checked = False
                Me.mnumoneda2.Checked = True
                Me.mnumoneda3.Checked = False
            End If
        End If
    End Sub

    Private Sub mnumoneda3_Click(sender As Object, e As EventArgs) Handles mnumoneda3.Click
        If Pfiscal = True Then
            'ignoramos esta función
            MsgBox("¡Función No permitida con Impresora Fiscal!", MsgBoxStyle.Exclamation, "Otra Moneda")
            Exit Sub
        Else
            If OtraMonedaFac = False Then Exit Sub
            ' Same code-81 check as Monex1, followed by a check that Monex2 is non-empty.
            Seguro(81, "Cambiar moneda de facturación")
            If HRespA = False Then
                Exit Sub
            End If

            If Monex2.ToString = "" Then
                Exit Sub
            Else
                lblmoneda.Text = Monex2.ToString
                MsgBox("Moneda para facturar Cambiada a: " & Monex2.ToString, MsgBoxStyle.Information, "Cambio de Moneda")

                Me.mnumoneda1.Checked = False
                Me.mnumoneda2.Checked = False
                Me.mnumoneda3.Checked = True
            End If
        End If
    End Sub

    Private Sub EnMonedaActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaActualToolStripMenuItem.Click
        ' These three items only set which currency the order printout uses;
        ' ImprimirPedidoOtrMoney reads their check marks.
        EnMonedaActualToolStripMenuItem.Checked = True
        EnMonedaAToolStripMenuItem.Checked = False
        EnMonedaBToolStripMenuItem.Checked = False
    End Sub

    Private Sub EnMonedaAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaAToolStripMenuItem.Click
        EnMonedaActualToolStripMenuItem.Checked = False
        EnMonedaAToolStripMenuItem.Checked = True
        EnMonedaBToolStripMenuItem.Checked = False
    End Sub

    Private Sub EnMonedaBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaBToolStripMenuItem.Click
        EnMonedaActualToolStripMenuItem.Checked = False
        EnMonedaAToolStripMenuItem.Checked = False
        EnMonedaBToolStripMenuItem.Checked = True
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        ImprimirPedidoOtrMoney()
    End Sub

    Private Sub ImprimirPedidoOtrMoney()
        ' Maps the check marks to a currency index: actual 0, A 1, B 2. Because B is tested last,
        ' it wins if both A and B are checked.
        Dim Monedax1 As Integer = 0
        If EnMonedaAToolStripMenuItem.Checked Then Monedax1 = 1
        If EnMonedaBToolStripMenuItem.Checked Then Monedax1 = 2

        ' Prints only an order in progress with at least one line in dbcuenta.
        If lblTipoPlace.Text <> "Pedido" Then
            MsgBox("Ningún pedido para imprimir", MsgBoxStyle.Exclamation, "No hay pedido en curso")
            Exit Sub
        End If

        If dbcuenta.Rows.Count = 0 Then Exit Sub

        Dim impresora As String = ImpPedi.ToString
        Dim T2 As String = "Pedido"
        ' The form title decides the heading, so a consignment order prints as Pedido de
        ' Consignación.
        If Me.Text = "Nuevo pedido de Consignación" Then T2 = "Pedido de Consignación"

        ' The fiscal printer path hands all totals to Fiscales.Set_Pedidos and ignores the chosen
        ' currency index.
        If impresora = "Usar Impresora Fiscal" Then
            Dim ImpFiscales As Fiscales
            ImpFiscales = New Fiscales
            ImpFiscales.Set_Pedidos(ImpFact.ToString, lblNroPlace.Text, dbcuenta, LblRifCL.Text, lblncliente.Text,
                                    LblMesname.Text, LblDirCL.Text, LblTelCL.Text, CDbl(Lblprd.Text), CDbl(LblDesc1.Text),
                                    CDbl(lblporser.Text), CDbl(lblserv1.Text), CDbl(lblsubTotal.Text), CDbl(lbltotalVenta.Text),
                                    CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblexento.Text),
                                    CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text))
            Exit Sub
        Else
            'pedido normal
            If impresora = "" Then
                Dim pInfo As New PrintDialog
                pInfo.UseEXDialog = True
                pInfo.AllowCurrentPage = False
                pInfo.AllowSomePages = False
                pInfo.ShowHelp = False
                pInfo.AllowPrintToFile = False
                If pInfo.ShowDialog() = DialogResult.OK Then
                    impresora = pInfo.PrinterSettings.PrinterName
                    pInfo.Reset()
                    pInfo.Dispose()
                Else
                    pInfo.Dispose()
                    Exit Sub
                End If
            End If

            ' tipoPedi is reset to Ticket when empty, so PedidosTodos always gets a format name.
            If tipoPedi.ToString = "" Then
                tipoPedi.Length = 0
                tipoPedi.Append("Ticket")
            End If

            Dim myFACTU As Facturacion
            myFACTU = New Facturacion
            ' The labels are parsed with CDbl and CInt, so each must hold numeric text or the
            ' print raises an exception. The last arguments pass the currency index from the top
            ' of this method.
            Call myFACTU.PedidosTodos(tipoPedi.ToString, impresora, T2, dbcuenta, CDbl(lblsubTotal.Text), CDbl(lbltotalVenta.Text), CDbl(Lblprd.Text),
                                CDbl(LblDesc1.Text), CDbl(lblporser.Text), CDbl(lblserv1.Text), False, lblncliente.Text, LblRifCL.Text, LblDirCL.Text,
                                LblTelCL.Text, Main.lblfecaja.Text, Main.lblfecaja.Text, LblMesname.Text, "", "", 0.0, "", CInt(lblNroPlace.Text),
                                CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblb4.Text), CDbl(lblexento.Text), CDbl(lbli1.Text),
                                CDbl(lbli2.Text), CDbl(lbli3.Text), CShort(Monedax1), False)
            Exit Sub
        End If
    End Sub

    Private Sub Txtprecio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtPrecio.SelectedIndexChanged
        ' The chosen price is stored in Tag only while the user has focus on the box, so changes
        ' made while focus is elsewhere, such as clearing in Limpiarctrls, leave Tag alone.
        If TxtPrecio.Focused = False Then
            Exit Sub
        Else
            TxtPrecio.Tag = TxtPrecio.Text
        End If

    End Sub

    Private Sub txtprecio_TextChanged(sender As Object, e As EventArgs) Handles TxtPrecio.TextChanged
        If TxtPrecio.Focused = False Then
            Exit Sub
        End If
    End Sub

    Private Sub EditarPrecioManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarPrecioManualmenteToolStripMenuItem.Click
        ' Manual pricing needs search text that is not SERVICIO and a located product in lblfind.
        If txtsearch.Text = "" Then Exit Sub
        If UCase(txtsearch.Text) = "SERVICIO" Then Exit Sub
        If lblfind.Text = "" Then
            MsgBox("¡Debe seleccionar un producto o servicio para cambiar su precio!", MsgBoxStyle.Exclamation, "Sin producto seleccionado")
            Exit Sub
        End If

        ' Once unlocked by code 15, later requests re-enable the box while EditandoPrecioN is
        ' still True, with no new authorization.
        If EditandoPrecioN = True Then
            TxtPrecio.Enabled = True
            TxtPrecio.Focus()
            Exit Sub
        End If

        HRespA = False
        Seguro(15, "Cambiar precio producto " & Me.LblCode.Text & "-" & lblfind.Text)
        If HRespA = False Then
            Exit Sub
        End If

        TxtPrecio.Enabled = True
        EditandoPrecioN = True
        TxtPrecio.Focus()
    End Sub

    Private Sub mnuConsult1_Click(sender As Object, e As EventArgs) Handles mnuConsult1.Click
        'label31, moneda de consulta menu clic
        If LblCode.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If

        ' MonedaAlgoritmo 0, 1 or 2 selects the query currency, and DevMonedaSTR of that index
        ' names it in Label31.
        MonedaAlgoritmo = 0
        Me.Label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        Me.mnuConsult1.Checked = True
        Me.MnuConsult2.Checked = False
        Me.MnuConsult3.Checked = False
    End Sub

    Private Sub MnuConsult2_Click(sender As Object, e As EventArgs) Handles MnuConsult2.Click
        'label31, moneda normal de sistema
        If LblCode.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If

        MonedaAlgoritmo = 1
        Me.Label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        Me.MnuConsult2.Checked = True
        Me.mnuConsult1.Checked = False
        Me.MnuConsult3.Checked = False
    End Sub

    Private Sub MnuConsult3_Click(sender As Object, e As EventArgs) Handles MnuConsult3.Click
        'label31 consulta en Moneda 2
        If LblCode.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If

        MonedaAlgoritmo = 2
        Me.Label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        Me.MnuConsult3.Checked = True
        Me.MnuConsult2.Checked = False
        Me.mnuConsult1.Checked = False
    End Sub

    Private Sub TlQrctrlf6_Click(sender As Object, e As EventArgs) Handles TlQrctrlf6.Click
        'lanza el item en el menu
        mnuticketsQR.PerformClick()

    End Sub

    Private Sub IniciarPruebasDeRobotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IniciarPruebasDeRobotToolStripMenuItem.Click
        ' Runs the sales test routine on products 1 to 6; the user is warned first, and a key that
        ' does not match the fixed string ends it silently.
        MsgBox("¡Esta función genera una serie de pruebas de facturación y ventas con los productos de codigo 1,2,3,4,5 y 6, asegurese de estar en modo demo o sin data real de cliente !", MsgBoxStyle.Exclamation, "Pruebas robotizadas de serie de facturación")
        Dim ClaveEvaluacion As String = InputBox("¡Introduzca su clave de Evaluación!", "Función de Soporte")
        If ClaveEvaluacion <> "SUPPORT_KEY_PLACEHOLDER" Then Exit Sub
        ' Val turns non-numeric input into 0, which is then passed as the test count.
        Dim NumPruebas As Integer = CInt(Val(InputBox("Introduzca el maximo de pruebas", "Inicio de protocolo automatizado")))
        ActivarRobotdePruebas(NumPruebas, "1", "2", "3", "4", "5", "6")
        Exit Sub
    End Sub
    'activar panel totals con el boton dropdown en el panel
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AjustarSizePanel()
    End Sub

    Public Sub AjustarSizePanel()
        'el otro mide 50
        If tblTotals.RowStyles(1).Height = 0 Then
            'activar ctrls de panel
            tblTotals.RowStyles(1).Height = 50
            tblppal.RowStyles(3).Height = 110
        Else
            'desactivar ctrls de panel
            tblTotals.RowStyles(1).Height = 0
            tblppal.RowStyles(3).Height = 60
        End If
    End Sub

    Private Sub label10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles label10.LinkClicked

    End Sub

    ''' <summary>
    ''' Resets every product-entry control between lines, then refocuses search and refreshes the
    ''' customer display with the place and the running total.
    ''' </summary>
    Public Sub Limpiarctrls()
        LblCode.Text = ""
        lblfind.Text = ""
        lblambitoservicio.Text = ""
        lbldepartamento.Text = ""
        LblIvaTipo.Text = ""
        lbltipounidad.Text = ""
        lblfindexiste.Text = ""
        lblfindcosto.Text = ""
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblidDisc.Text = 0
        lblfindCmd.Text = ""
        lblfindDen.Text = ""
        TxtPrecio.Items.Clear()
        TxtPrecio.Text = ""
        LblCode.Text = ""
        txtcant.Text = ""
        ct1.Text = ""
        ct1.Tag = ""
        ct2.Text = ""
        ct2.Tag = ""
        ct3.Text = ""
        ct3.Tag = ""
        lblcontorno.Text = ""
        lbldcto_prod.Text = 0
        pbimage1.Image = Nothing
        Label16.Text = ""
        Label13.Text = ""
        Label15.Text = ""
        lbllitros.Text = 0
        lblgrados.Text = 0
        lblespecie.Text = ""
        LblVendeSinex.Text = 0
        lbllock.Text = 0
        lblfind.BackColor = Color.Transparent
        ' The quantity box is re-enabled only when quantity choice is turned on; otherwise it
        ' keeps its current state.
        If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then txtcant.Enabled = True

        pict3.BackgroundImage = Nothing
        txtsearch.Focus()
        ' Shows the place type in upper case with its number, for example PEDIDO - 12, and the
        ' total prefixed by Mone.
        DisplayLCD(lblTipoPlace.Text.ToUpper & " - " & lblNroPlace.Text, Mone.ToString & " " & lbltotalVenta.Text)

        'limpiar monedas
        RecargarTasasHere()
    End Sub

    Public Sub LimpiarClientes()
        ' The client name shows Sin Definir rather than blank, and id and price limit go to 0, the
        ' values LocalCliente's Val calls give for missing data.
        LblIdCl.Text = 0
        LblRifCL.Text = ""
        LblNombreCL.Text = ""
        lblncliente.Text = "Sin Definir"
        LblDirCL.Text = ""
        LblTelCL.Text = ""
        LblEmailCL.Text = ""
        LblLimitarPrecio.Text = 0
    End Sub

    Private Sub txtcant_TextChanged(sender As Object, e As EventArgs) Handles txtcant.TextChanged
        'es la que va con la letra "C"
    End Sub

    Private Sub TlPriori_Click(sender As Object, e As EventArgs) Handles TlPriori.Click
        ' establecer la prioridad de impresión  según la fila actual
        ' seleccionada, el boton se puede activar o desactivar segun la configuración que se haga en cada uno de los puestos

        If CStr(dbcuenta.Item(11, slrow).Value) = "i" Then
            MsgBox("¡Ya fué impresa la orden de Cocina (comanda)!", MsgBoxStyle.Information, "No puede editar una orden ya impresa")
            Exit Sub
        End If

        ' Passes columns 24 and 26 of the selected row, the place type as a number, the adjusted
        ' account number and the place number to the priority dialog.
        ProridadPlatos.PreparaEspacio(CByte(Val(dbcuenta.Item(24, slrow).Value)), CStr(dbcuenta.Item(26, slrow).Value), CByte(DevTiposPuestosINT(Me.lblTipoPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblcuenta.Text))), CInt(Val(lblNroPlace.Text)))
        ProridadPlatos.ShowDialog()
        ' Places are reloaded after the dialog closes.
        Me.RecargarPuestos()
    End Sub

End Class
