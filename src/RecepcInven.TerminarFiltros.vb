Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

#Region "Nueva recepción y orden de compra"
    Private Sub MnuFileFromFilial_Click(sender As Object, e As EventArgs) Handles MnuFileFromFilial.Click
        NuewRecepción(3)
    End Sub

    ''' <summary>
    ''' Opens the list of purchase orders; the one picked there fills this reception
    ''' (ListOc hands it to PrepararOrdenNro).
    ''' </summary>
    Private Sub tlfind_Click(sender As Object, e As EventArgs) Handles tlfind.Click
        If FormIsOpenYet("ListOc") Then ListOc.Close()
        ListOc.Tag = "13"
        ListOc.Preparic(0)
        ListOc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Puts the weight read from the scale as the quantity received of the product found.
    ''' </summary>
    Private Sub mnuincluirpeso_Click(sender As Object, e As EventArgs) Handles mnuincluirpeso.Click
        If txtcant.ReadOnly Or txtcant.Enabled = False Then Exit Sub
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then
            MsgBox("¡No hay Balanza definida en este equipo!", MsgBoxStyle.Exclamation, "Balanza digital")
            Exit Sub
        End If
        Dim bal As New Balanzas_all
        Dim peso As String = bal.PesoOnly_BalanzaNumber()
        If peso = "X" Then
            MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
        ElseIf peso = "" Then
            MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
        ElseIf Not IsNumeric(peso) Then
            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Exclamation, "Balanza digital")
        Else
            txtcant.Text = Reemplazardecimales(peso)
            txtcant.Focus()
        End If
    End Sub
#End Region

#Region "Terminar recepción"
    ''' <summary>
    ''' Finishes the reception without touching the stock: it is stored as received and left for
    ''' the purchase that loads it to apply ("Parcialmente aplicada").
    ''' </summary>
    Private Sub YPrepararParaCargaPorComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YPrepararParaCargaPorComprasToolStripMenuItem.Click
        If Not PuedeTerminarRecepcion() Then Exit Sub
        If MsgBox("¿Desea Terminar la Recepción # " & lblrecepnro.Text & " y dejarla para su carga por Compras?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Terminar Recepción") = MsgBoxResult.No Then Exit Sub
        CerrarRecepcion(3)
    End Sub

    ''' <summary>
    ''' Finishes the reception and adds the quantities received to the stock of the place each
    ''' line was received in, at the line's cost. All lines applied leaves it "Totalmente
    ''' aplicada"; a line that failed leaves it "Parcialmente aplicada".
    ''' </summary>
    Private Sub AplicarExistenciasAlInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarExistenciasAlInventarioToolStripMenuItem.Click
        If Not PuedeTerminarRecepcion() Then Exit Sub
        If MsgBox("¿Desea Terminar la Recepción # " & lblrecepnro.Text & " e incluir las cantidades recibidas en el Inventario?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Terminar Recepción") = MsgBoxResult.No Then Exit Sub
        Dim stockx As New Stock
        Dim fallas As Integer = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            Dim recibido As Double = NumeroDe(db1.Item(14, i).Value)
            If recibido <= 0 Then Continue For
            Dim costo As Double = NumeroDe(db1.Item(5, i).Value) * recibido
            If LblMonedaOrden.Text <> Mone.ToString Then costo = PriceInDifMoneyUPS(costo, DevMonedaValorcambioInternaDBL(LblMonedaOrden.Text))
            ' "Existencia Local" is the store's own stock; "Deposito n" goes to deposit n.
            Dim sitio As String = UbicacionSitio(DevGlobalUbicationINT(CStr(If(db1.Item(15, i).Value, ""))))
            If stockx.Set_IngresoExistenciasProducts(CStr(db1.Item(1, i).Value), recibido, costo, sitio, lblrecepnro.Text) <> 1 Then
                fallas += 1
                ColorearUnaLinea(db1, i, Color.LightSalmon)
            End If
        Next
        CerrarRecepcion(If(fallas = 0, CShort(2), CShort(3)))
        If fallas > 0 Then MsgBox("¡No se pudo incluir en el inventario " & fallas & " producto(s) de la Recepción!", MsgBoxStyle.Exclamation, "Inclusión incompleta")
    End Sub

    ''' <summary>
    ''' A reception is finished only once it holds its supplier and its lines.
    ''' </summary>
    Private Function PuedeTerminarRecepcion() As Boolean
        If txtprov.Text = "" Then
            MsgBox("No puede Terminar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            Return False
        End If
        If db1.Rows.Count = 0 Then
            MsgBox("No puede Terminar una Recepción sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Stores the reception with its final status and leaves the screen as after saving.
    ''' </summary>
    Private Sub CerrarRecepcion(ByVal nstatus As Short)
        If Not CBool(GuardaRecepcCompraAqui(nstatus)) Then
            MsgBox("¡No se pudo guardar la Recepción!", MsgBoxStyle.Exclamation, "Terminar Recepción")
            Exit Sub
        End If
        AbrirRecepciones(CStr(Val(lblrecepnro.Text)), LblMonedaOrden.Text)
        lockpanel(True)
        LockFunciones(True)
        locksearch(True)
        tlfind.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tlnew.Enabled = True
        EsMuyNuevo = 0
        Nbuscar()
        MsgBox("¡Recepción # " & lblrecepnro.Text & " Terminada (" & LoStatusOrdenCompraSTR(nstatus) & ")!", MsgBoxStyle.Information, "Terminar Recepción")
    End Sub
#End Region

#Region "Imprimir y exportar"
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then
            MsgBox("¡Debe guardar la Recepción de Mercancía antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Recepción no almacenada")
            Exit Sub
        End If
        ImprimirListado("Recepción de Mercancía # " & lblrecepnro.Text & " - " & txtprov.Text & " (" & lblstatusret.Text & ")", TablaDeGrid(db1))
    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton2.Click
        Exportarlo(0)
    End Sub
#End Region

#Region "Histórico de recepciones"
    ''' <summary>
    ''' Chooses what the list of receptions is filtered by. The filters that need a text wait
    ''' for it in txtbuscar; the others list at once.
    ''' </summary>
    Private Sub ElegirFiltro(ByVal nfiltro As String, ByVal pideTexto As Boolean)
        txtbuscar.Enabled = pideTexto
        txtbuscar.Text = ""
        lblque.Text = nfiltro
        If pideTexto Then
            txtbuscar.Focus()
        Else
            Nbuscar()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ElegirFiltro("No filtrar", False)
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ElegirFiltro("Por fecha", True)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ElegirFiltro("Por proveedor", True)
    End Sub

    Private Sub mnuporidprovee_Click(sender As Object, e As EventArgs) Handles mnuporidprovee.Click
        ElegirFiltro("Por " & IDpais.ToString & " proveedor", True)
    End Sub

    Private Sub PorIdProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorIdProveedorToolStripMenuItem.Click
        ElegirFiltro("Por ID proveedor", True)
    End Sub

    Private Sub PorAplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorAplicarToolStripMenuItem.Click
        ElegirFiltro("Por aplicar", False)
    End Sub

    Private Sub ParcialmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParcialmenteAplicadaToolStripMenuItem.Click
        ElegirFiltro("Parcialmente aplicada", False)
    End Sub

    Private Sub TotalmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalmenteAplicadaToolStripMenuItem.Click
        ElegirFiltro("Totalmente aplicada", False)
    End Sub

    Private Sub MostrarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarTodoToolStripMenuItem.Click
        ElegirFiltro("Mostrar Todo", False)
    End Sub

    ''' <summary>
    ''' The search runs on Enter, with the filter chosen.
    ''' </summary>
    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Nbuscar()
    End Sub

    Private Sub dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        AbrirRecepcionListada()
    End Sub

    Private Sub dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then AbrirRecepcionListada()
    End Sub

    ''' <summary>
    ''' Shows the reception of the row chosen in the list, in its own currency. A reception being
    ''' entered is not replaced.
    ''' </summary>
    Private Sub AbrirRecepcionListada()
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        If tlsave.Enabled Then
            MsgBox("¡Guarde o cancele la Recepción en proceso antes de abrir otra!", MsgBoxStyle.Exclamation, "Recepción en proceso")
            Exit Sub
        End If
        If Slrow1 < 0 Or Slrow1 >= dbhistoric.Rows.Count Then Slrow1 = 0
        Dim nro As Integer = CInt(Val(dbhistoric.Item(1, Slrow1).Value))
        LblMonedaOrden.Text = DevMonedaSTR(CInt(Val(dbhistoric.Item(6, Slrow1).Value)))
        PrepararColumnas()
        If AbrirRecepciones(CStr(nro), LblMonedaOrden.Text) Then
            EsMuyNuevo = 0
            TabControl1.SelectTab(0)
        Else
            MsgBox("¡No se encuentra el archivo de la Recepción # " & nro & "!", MsgBoxStyle.Exclamation, "Recepción no encontrada")
        End If
    End Sub
#End Region

#Region "Datos del documento"
    ''' <summary>
    ''' Enter moves through the document's fields in the order they sit on the screen, and from
    ''' the last one to the product search.
    ''' </summary>
    Private Sub DatosDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipodoc.KeyPress, txtnumfac.KeyPress, txtcontrolnro.KeyPress,
            txtemite.KeyPress, txtobservadoc.KeyPress, txtdaterecibe.KeyPress, txthora.KeyPress, txttransporte.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        If sender Is cmbtipodoc Then
            txtnumfac.Focus()
        ElseIf sender Is txtnumfac Then
            txtcontrolnro.Focus()
        ElseIf sender Is txtcontrolnro Then
            txtemite.Focus()
        ElseIf sender Is txtemite Then
            txtobservadoc.Focus()
        ElseIf sender Is txtobservadoc Then
            txtdaterecibe.Focus()
        ElseIf sender Is txtdaterecibe Then
            txthora.Focus()
        ElseIf sender Is txthora Then
            txttransporte.Focus()
        Else
            txtsearch.Focus()
        End If
    End Sub
#End Region

End Class
