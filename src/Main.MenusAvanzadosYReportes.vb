Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports TfhkaNet
Imports DPFP
Imports DPFP.Capture
Imports System.IO.Ports

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub ComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprasToolStripMenuItem.Click
        ' Purchases are entered only at the main site, so at a branch the handler warns and leaves
        ' before asking for permission. Compare the expense purchases handler below, which uses
        ' the same branch gate but no permission check.
        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales, Las compras solo deben ser cargadas solo en la Sede principal, y luego trasladado los productos a las sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada para Sucursales")
            Exit Sub
        End If
        ' Seguro is called with a numeric access code and a description of the action. The handler
        ' then reads HRespA and opens the window only when it is True. Code 10 is also used for
        ' the purchase analysis and price list comparison menus.
        Seguro(10, "Ingresar a compras de productos")
        If HRespA = False Then
            Exit Sub
        End If
        ' Setting MdiParent before Show opens the purchases window as a child inside this main
        ' window rather than as a separate top-level window.
        compraspro.MdiParent = Me
        compraspro.Show()
    End Sub

    Private Sub OrdenesDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesDeCompraToolStripMenuItem.Click
        ' Purchase orders are not gated on soy_sucursal, unlike purchases, so branches can open
        ' them once Seguro grants access.
        Seguro(119, "Ingreso a Ordenes de compras")
        If HRespA = False Then
            Exit Sub
        End If
        OrdenC.MdiParent = Me
        OrdenC.Show()
    End Sub

    Private Sub ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Click
        ' Same branch refusal as for purchases, but once past it the expense window opens with no
        ' call to Seguro at all.
        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales, Las compras solo deben ser cargadas solo en la Sede principal, y luego trasladado los productos a las sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada para Sucursales")
            Exit Sub
        End If
        Gastos.MdiParent = Me
        Gastos.Show()
    End Sub

    Private Sub InventariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventariosToolStripMenuItem.Click
        ' The handler does nothing but call Seguro, so whatever this menu opens depends entirely
        ' on that call. HRespA is not read here.
        Seguro(2, "")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles InventariosDeServiciosToolStripMenuItem.Click
        ' Like the inventory menu, the services inventory entry hands everything to Seguro, here
        ' with code 34 and an empty description.
        Seguro(34, "")
    End Sub

    Private Sub InventarioDeEquiposYMobiliarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventarioDeEquiposYMobiliarioToolStripMenuItem.Click
        ' Code 91 guards equipment and furniture, internal supplies and fixed costs alike.
        ' Permission for one of them therefore follows the same rule as for the others.
        Seguro(91, "Ingresar a Equipos y Mobiliario")
        If HRespA = False Then
            Exit Sub
        End If
        muebles.MdiParent = Me
        muebles.Show()
    End Sub

    Private Sub MnuInsumos_Click(sender As Object, e As EventArgs) Handles MnuInsumos.Click
        Seguro(91, "Ingresar a Insumos y articulos internos")
        If HRespA = False Then
            Exit Sub
        End If
        InsumosInv.MdiParent = Me
        InsumosInv.Show()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ProcesosDeProducciónToolStripMenuItem.Click
        ' Production processes are handled entirely inside Seguro with code 94, and no window is
        ' opened here.
        Seguro(94, "Producción y procesos")
    End Sub

    Private Sub FichaDeClientesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FichaDeClientesToolStripMenuItem1.Click
        Seguro(20, "Ingreso a ficha de clientes")
        If HRespA = False Then
            Exit Sub
        End If
        Clientes.MdiParent = Me
        Clientes.Show()
    End Sub

    Private Sub ClientesPorGruposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesPorGruposToolStripMenuItem.Click
        ' Customer groups also go only through Seguro, with code 40.
        Seguro(40, "Grupo de clientes")
    End Sub

    Private Sub VehiculosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VehiculosToolStripMenuItem1.Click
        Seguro(113, "Ingresar en VEHICULOS")
        If HRespA = False Then
            Exit Sub
        End If
        Vehiculos.MdiParent = Me
        Vehiculos.Show()
    End Sub

    Private Sub HuespedesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HuespedesToolStripMenuItem.Click
        ' Guests and service orders open with no permission check or branch test, so any user who
        ' reaches the menu can open them.
        Huespedes.MdiParent = Me
        Huespedes.Show()
    End Sub

    Private Sub DefinirTasaDeCambioDeMonedasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTasaDeCambioDeMonedasToolStripMenuItem.Click
        ' The rate dialog needs the currencies to be defined, which this tests by Monex1 being
        ' non-empty. Without currencies, permission is not even asked.
        If Monex1.ToString <> "" Then
            Seguro(103, "Redefinir valor de cambio de monedas")
            If HRespA = False Then
                Exit Sub
            End If
            ' SeriedeAcciLocales(0) runs on the dialog before it is shown modally.
            MoneyAllsType.SeriedeAcciLocales(0)
            MoneyAllsType.ShowDialog()
        Else
            MsgBox("¡No estan definidas las monedas para establecer el cambio!", vbExclamation, "Faltan los datos de las monedas")
        End If
    End Sub

    Private Sub CajaChicaValoresAcumuladosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CajaChicaValoresAcumuladosToolStripMenuItem.Click
        ' The day state and labels are refreshed first, so lblfecaja and the menus match the
        ' database before the petty cash window opens.
        UpdateHeres()
        If soy_sucursal Then
            ' At a branch or for a remote company, the refusal happens only when the matching
            ' route check fails. A reachable main route lets the handler go on to Seguro.
            If Not CheckRutaMainInSucursales() Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
                Exit Sub
            End If
        End If
        If WhereIam Then
            If Not CheckRutaMaininRemote() Then
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                Exit Sub
            End If
        End If
        Seguro(110, "Ingresar a Valores acumulados - Caja Chica")
        If HRespA = False Then
            Exit Sub
        End If
        CajaChica.MdiParent = Me
        CajaChica.Show()
    End Sub

    Private Sub mnuajustarinv_Click(sender As Object, e As EventArgs) Handles mnuajustarinv.Click
        ' Code 11 covers product adjustments.
        Seguro(11, "Ajuste de Productos")
        If HRespA = False Then
            Exit Sub
        End If
        AjustesAll.MdiParent = Me
        AjustesAll.Show()
    End Sub

    Private Sub OrdenesDeServicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesDeServicioToolStripMenuItem.Click
        OrderServices.MdiParent = Me
        OrderServices.Show()
    End Sub

    Private Sub mnuauxilio_Click(sender As Object, e As EventArgs) Handles mnuauxilio.Click
        ' Help is shown for the "ineedhelp" topic with an empty second argument.
        Showhelp1("ineedhelp", "")
    End Sub

    Private Sub mnuenviarabalanzas_Click(sender As Object, e As EventArgs) Handles mnuenviarabalanzas.Click
        ' Two gates run in order: the scale configuration flag hCodiBool, then LimitarUsuarios
        ' with code 1002, whose refusal message speaks of editing products. Only after both pass
        ' does the modal dialog open.
        If hCodiBool = False Then
            MsgBox("¡La configuración Actual de Balanza, No esta establecida!", vbExclamation, "No aplica esta opción")
            Exit Sub
        End If
        If LimitarUsuarios(1002) = False Then
            MsgBox("¡No está autorizado para Editar Productos!", vbExclamation, "No autorizado a Editar")
            Exit Sub
        End If
        BalStreCon.ShowDialog()
    End Sub

    Private Sub RecepciónDeMercancíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecepciónDeMercancíaToolStripMenuItem.Click
        ' FormIsOpenYet looks up the window by its name as a string, so the text must match the
        ' form's name exactly. When the window is already open, the user gets a message instead of
        ' a second permission prompt.
        If Not FormIsOpenYet("RecepcInven") Then
            Seguro(117, "Ingresar a Recepción de Mercancia")
            If HRespA = False Then
                Exit Sub
            End If
            RecepcInven.MdiParent = Me
            RecepcInven.Show()
        Else
            MsgBox("¡Ya esta abierto el módulo de Recepción de Mercancia!", vbExclamation, "Recepción de Mercancia")
        End If
    End Sub

    Private Sub DepartamentosYMarcasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepartamentosYMarcasToolStripMenuItem.Click
        If Not FormIsOpenYet("Departamentos") Then
            Seguro(108, "Ingresar a Departamentos, lineas y marcas")
            If HRespA = False Then
                Exit Sub
            End If
            ' An integer is assigned to a Text property here, so it is stored as the text "0".
            ' IniciaLocal(0) prepares the window before it opens modally.
            Departamentos.lblllamada.Text = 0
            Departamentos.IniciaLocal(0)
            Departamentos.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", vbExclamation, "Departamentos")
        End If
    End Sub

    Private Sub mnupriceconsulter_Click(sender As Object, e As EventArgs) Handles mnupriceconsulter.Click
        PriceConsulter.Show()
    End Sub

    Private Sub CronogramaDeHabitacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CronogramaDeHabitacionesToolStripMenuItem.Click
        ' The schedule dialog opens only when PreparaEntornoCalendarhab, called with two empty
        ' strings, reports True. False means there is no reservation schedule, and a message is
        ' shown instead.
        If PlaningHab.PreparaEntornoCalendarhab("", "") = True Then
            PlaningHab.ShowDialog()
        Else
            MsgBox("¡No existen cronograma de reservas para ninguna habitación!", vbExclamation, "Habitaciones sin cronograma")
        End If
    End Sub

    Private Sub AnalisisDeComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnalisisDeComprasToolStripMenuItem.Click
        Seguro(10, "Recomendaciones en compras")
        If HRespA = False Then
            Exit Sub
        End If
        ' Id and action are set to 0 together with a generic supplier name, so the analysis starts
        ' without a particular supplier.
        ComprasAnalist.LblIdProveedor.Text = 0
        ComprasAnalist.LblAccion.Text = 0
        ComprasAnalist.Lblnameprovee.Text = "PROVEEDOR NO ESPECIFICO"
        ' Each frequency is given twice, as display text and as a number in Tag. Delivery gets
        ' Text "3 días" and Tag 3, visits get "7 días" and 7. Any change must keep the two in
        ' step.
        ComprasAnalist.Lblfrecdesp.Text = 3 & " días"
        ComprasAnalist.Lblfrecdesp.Tag = 3
        ComprasAnalist.LblFrecVisit.Text = 7 & " días"
        ComprasAnalist.LblFrecVisit.Tag = 7
        ComprasAnalist.MdiParent = Me
        ComprasAnalist.Show()
    End Sub

    Private Sub CompararListasDePreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompararListasDePreciosToolStripMenuItem.Click
        Seguro(10, "Comparación de listas de precios para compras")
        If HRespA = False Then
            Exit Sub
        End If
        ComparaPriceList.MdiParent = Me
        ComparaPriceList.Show()
    End Sub

    Private Sub FormularioDeProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormularioDeProveedorToolStripMenuItem.Click
        ' Here the open-window check is the only gate; there is no call to Seguro before the
        ' supplier form opens.
        If FormIsOpenYet("FrmProveedor") = True Then
            MsgBox("Ya esta abierto el modulo de Formulario de Proveedores", vbExclamation, "Módulo ya abierto")
            Exit Sub
        End If
        FrmProveedor.MdiParent = Me
        FrmProveedor.Show()
    End Sub

    Private Sub BandejaDeComandaOnlineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BandejaDeComandaOnlineToolStripMenuItem.Click
        ComandasPantalla.Show()
    End Sub

    Private Sub TiendaVirtualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiendaVirtualToolStripMenuItem.Click
        ' The virtual store settings need TiendaVirtualYes before the permission check runs. Code
        ' 103 is the same as for currency exchange rates.
        If TiendaVirtualYes = True Then
            Seguro(103, "Redefinir datos de Tienda Virtual")
            If HRespA = False Then
                Exit Sub
            End If
            TiendaVirtualForm.ShowDialog()
        Else
            MsgBox("¡No está configurado este módulo de Tienda Virtual!", vbExclamation, "Módulo no disponible")
        End If
    End Sub

    Private Sub Mnupedidovirtulstore_Click(sender As Object, e As EventArgs) Handles Mnupedidovirtulstore.Click
        PedidosRemotos.MdiParent = Me
        PedidosRemotos.Show()
    End Sub

    Private Sub RecepciónDeTrasladosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RecepciónDeTrasladosToolStripMenuItem.Click
        ' Receiving transfers and sending them share code 14.
        Seguro(14, "Recepción de traslados desde sucursales")
        If HRespA = False Then
            Exit Sub
        End If
        TrasladosRecibidos.MdiParent = Me
        TrasladosRecibidos.Show()
    End Sub

    Private Sub TrasladarProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasladarProductosToolStripMenuItem.Click
        Seguro(14, "Traslado de productos")
        If HRespA = False Then
            Exit Sub
        End If
        Traslados.MdiParent = Me
        Traslados.Show()
    End Sub

    Private Sub mnuListarFilial_Click(sender As Object, e As EventArgs) Handles mnuListarFilial.Click
        ' Legaliza must return True before the permission check for affiliated companies runs.
        If Legaliza() = False Then
            Exit Sub
        End If
        Seguro(49, "Ingresando a empresas filiales")
        If HRespA = False Then
            Exit Sub
        End If
        ' The status label is reset before the modal dialog opens, so each opening starts with no
        ' pending change shown.
        EmpresasFilialesMain.lblcambioprocess.Text = "Ningún cambio por implementar"
        EmpresasFilialesMain.ShowDialog()
    End Sub

    Private Sub PaquetesYCombosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaquetesYCombosToolStripMenuItem.Click
        ' Same pattern as departments: an open-window check by name, then code 108, then the call
        ' flag set to "0" before a modal open.
        If Not FormIsOpenYet("PaqueteProd") Then
            Seguro(108, "Ingresar a Paquetes o Combos")
            If HRespA = False Then
                Exit Sub
            End If
            PaqueteProd.LblLlamada.Text = 0
            PaqueteProd.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", vbExclamation, "Departamentos")
        End If
    End Sub

    Private Sub ReporteDeDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeDocumentosToolStripMenuItem.Click
        Seguro(17, "Reporte de Documentos")
        If HRespA = False Then
            Exit Sub
        End If
        ' Both date bounds come from lblfecaja, the business day that UpdateHeres reads from
        ' dailydat, not from the computer clock. The report therefore opens on the current program
        ' day in the currency Mone.
        RventasNew.SetDatosIniciales("",
                                     "",
                                     lblfecaja.Text,
                                     lblfecaja.Text,
                                     "Reporte de Documentos",
                                     "",
                                     "",
                                     Mone.ToString, 1)
        RventasNew.MdiParent = Me
        RventasNew.Show()
    End Sub

    Private Sub ReporteFinancieroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteFinancieroToolStripMenuItem.Click
        Seguro(17, "Reporte Financiero")
        If HRespA = False Then
            Exit Sub
        End If
        ' The financial report also opens on the program day for both bounds, with its numeric
        ' arguments at 0 and both flags False.
        Rfinanciero.SetDatosIniciales("", "", lblfecaja.Text, lblfecaja.Text, "Reporte Financiero", 0, 0, 0, False, False)
        Rfinanciero.MdiParent = Me
        Rfinanciero.Show()
    End Sub

    Private Sub MnuRepEgresos_Click(sender As Object, e As EventArgs) Handles MnuRepEgresos.Click
        Seguro(17, "Reporte deEgresos")
        If HRespA = False Then
            Exit Sub
        End If
        ' The expense report receives only the program day as its single date, along with the
        ' currency.
        EgresoGastoExt.SetDatosIniciales(True, "", "", lblfecaja.Text, Mone.ToString)
        EgresoGastoExt.MdiParent = Me
        EgresoGastoExt.Show()
    End Sub

    Private Sub AuditoriaSeniatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AuditoriaSeniatToolStripMenuItem.Click
        Seguro(38, "Auditoría por Deberes Formales")
        If HRespA = False Then
            Exit Sub
        End If
        ' After Seguro allows access, a typed key is also required.
        Dim pass1 As String = InputBox("¡Introduzca su clave de Auditoria!", "Función de Soporte")
        ' Assigning the label text to a Date converts it with the system's regional format, so a
        ' date text the system cannot read raises an error here.
        Dim fechafilter As Date = lblfecaja.Text
        Dim pais As String = "fiscal"
        ' The label in the key depends on the country code: 170 and 862 each get their own, and
        ' any other code uses the default.
        If MyCodeCountry = 170 Then
            pais = "dian"
        ElseIf MyCodeCountry = 862 Then
            pais = "seniat"
        End If
        ' The key is the country label followed by the year of the program date. A wrong entry, or
        ' Cancel, which gives an empty string, exits without any message.
        Dim savepass As String = pais & fechafilter.Year
        If pass1 <> savepass Then Exit Sub
        AuditoriaFiscal.MdiParent = Me
        AuditoriaFiscal.Show()
    End Sub

    Private Sub mnuRetIvaRecibe_Click(sender As Object, e As EventArgs) Handles mnuRetIvaRecibe.Click
        Seguro(63, "Retenciones de Impuestos Recibidas")
        If HRespA = False Then
            Exit Sub
        End If
        ' Issued and received tax withholdings both use code 63, and the ISLR ones below share 92
        ' with the municipal withholdings.
        RetenidoIVA.MdiParent = Me
        RetenidoIVA.Show()
    End Sub

    Private Sub mnuRetIvaEmite_Click(sender As Object, e As EventArgs) Handles mnuRetIvaEmite.Click
        Seguro(63, "Retenciones de Impuestos Emitidas")
        If HRespA = False Then
            Exit Sub
        End If
        RetencionesIVA.MdiParent = Me
        RetencionesIVA.Show()
    End Sub

    Private Sub mnuRetISLRRecibe_Click(sender As Object, e As EventArgs) Handles mnuRetISLRRecibe.Click
        Seguro(92, "Retenciones de ISLR recibidas")
        If HRespA = False Then
            Exit Sub
        End If
        RetenidoISLR.MdiParent = Me
        RetenidoISLR.Show()
    End Sub

    Private Sub mnuRetISLREmite_Click(sender As Object, e As EventArgs) Handles mnuRetISLREmite.Click
        Seguro(92, "Retenciones de ISLR Emitidas")
        If HRespA = False Then
            Exit Sub
        End If
        RetencionesISLR.MdiParent = Me
        RetencionesISLR.Show()
    End Sub

    Private Sub ValidadorDePedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValidadorDePedidosToolStripMenuItem.Click
        ' The order validator opens modally with no permission check.
        ValidadorDocumentos.ShowDialog()
    End Sub

    Private Sub DespachosDirectosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DespachosDirectosToolStripMenuItem.Click
        MsgBox("Funcion adicional aun en desarrollo")
    End Sub

    Private Sub mnuCososFijos_Click(sender As Object, e As EventArgs) Handles mnuCososFijos.Click
        Seguro(91, "Ingresar a Costos Fijos")
        If HRespA = False Then
            Exit Sub
        End If
        CostosFijos.MdiParent = Me
        CostosFijos.Show()
    End Sub

    Private Sub EmisiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmisiónToolStripMenuItem.Click
        Seguro(92, "Retenciones Municipales Emitidas")
        If HRespA = False Then
            Exit Sub
        End If
        RetMcpalEmite.MdiParent = Me
        RetMcpalEmite.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Seguro(92, "Retenciones Municipales Recibidas")
        If HRespA = False Then
            Exit Sub
        End If
        RetMcpal.MdiParent = Me
        RetMcpal.Show()
    End Sub

    Private Sub mnuconteoManualVendidoDiario_Click(sender As Object, e As EventArgs) Handles mnuconteoManualVendidoDiario.Click
        Seguro(102, "Conteo Manual de inventarios sobre ventas diarias")
        If HRespA = False Then
            Exit Sub
        End If
        ' The manual count starts with 0 as its first argument and the program day for both dates,
        ' so it checks the products sold on that business day.
        ContarInventManual.SetDatosIniciales(0,
                                             "Comprobación Manual de Productos Vendidos en el día",
                                             lblfecaja.Text,
                                             lblfecaja.Text)
        ContarInventManual.MdiParent = Me
        ContarInventManual.Show()
    End Sub

    Private Sub EnviarSMSMasivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnviarSMSMasivoToolStripMenuItem.Click
        Seguro(124, "Acceso a Envío Masivo de SMS")
        If HRespA = False Then
            Exit Sub
        End If
        ' The warning is shown only after permission is granted and before the SMS window opens.
        MsgBox("¡El envío de mensajería masiva por SMS de forma inapropiada puede generar Sanciones Penales!", vbExclamation, "Regulación sobre el uso de SMS de forma masiva")
        SmsProfile.MdiParent = Me
        SmsProfile.Show()
    End Sub

    Private Sub RetencionesPorRecibirDelClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesPorRecibirDelClienteToolStripMenuItem.Click
        RetencionesByGet.MdiParent = Me
        RetencionesByGet.Show()
    End Sub

    Private Sub ProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProveedoresToolStripMenuItem.Click
        Seguro(7, "Ingreso a ficha de proveedores")
        If HRespA = False Then
            Exit Sub
        End If
        proveedor.MdiParent = Me
        proveedor.Show()
    End Sub

    Private Sub PagoAProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagoAProveedoresToolStripMenuItem.Click
        ' The open-window test comes before Seguro, so a user is not asked for permission for a
        ' window that is already open elsewhere.
        If FormIsOpenYet("PagoProveedores") Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", vbExclamation, "Módulo abierto desde otra función")
            Exit Sub
        End If
        Seguro(7, "Ingreso a Pago de proveedores")
        If HRespA = False Then
            Exit Sub
        End If
        PagoProveedores.MdiParent = Me
        PagoProveedores.Show()
    End Sub

    Private Sub LibrosDeVentaCompraYResumenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrosDeVentaCompraYResumenToolStripMenuItem.Click
        Seguro(38, "Libro de Ventas Compras y Resumen")
        If HRespA = False Then
            Exit Sub
        End If
        ' DateTimePicker.Value takes the label text through the same implicit conversion to Date,
        ' so the regional format matters here too. The period is set to "Mes" before the window is
        ' shown.
        Libros.date1.Value = lblfecaja.Text
        Libros.cmbmoving.Text = "Mes"
        Libros.MdiParent = Me
        Libros.Show()
    End Sub

    Private Sub LibroDeEntradasSalidasYAjustesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibroDeEntradasSalidasYAjustesToolStripMenuItem.Click
        Seguro(37, "Históricos Reportes")
        If HRespA = False Then
            Exit Sub
        End If
        ' Historical reports are prepared with mode 1, the program day as both bounds and the
        ' "Mes" period.
        Reportes.PrepararEntorno(1, lblfecaja.Text, lblfecaja.Text, "Mes")
        Reportes.MdiParent = Me
        Reportes.Show()
    End Sub

    Private Sub CheckListDeDeberesFormalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckListDeDeberesFormalesToolStripMenuItem.Click
        Seguro(37, "Check List de Deberes Formales")
        If HRespA = False Then
            Exit Sub
        End If
        CheckListDF.MdiParent = Me
        CheckListDF.Show()
    End Sub

    Private Sub ReporteDeHoteleríaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeHoteleríaToolStripMenuItem.Click
        Seguro(37, "Reporte de Hotelería")
        If HRespA = False Then
            Exit Sub
        End If
        RepHoteleria.MdiParent = Me
        RepHoteleria.Show()
    End Sub

    Private Sub TlRepHot_Click(sender As Object, e As EventArgs) Handles TlRepHot.Click
        ' PerformClick sends the toolbar button through the menu handler, so both entry points get
        ' the same code 37 permission check.
        ReporteDeHoteleríaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub EsquemaGráficoDeReservacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsquemaGráficoDeReservacionesToolStripMenuItem.Click
        CalendarReservesGraphic.MdiParent = Me
        CalendarReservesGraphic.Show()
    End Sub

    Private Sub EstacionDeAutopagoClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstacionDeAutopagoClienteToolStripMenuItem.Click
        ' Self-pay opens modally with no permission check.
        AutoPagoPedido.ShowDialog()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the designer's component container is disposed here, and only on an explicit
        ' dispose. The base Form then releases the controls themselves.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
