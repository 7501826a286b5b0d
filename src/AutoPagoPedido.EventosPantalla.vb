Imports System.Drawing.Drawing2D

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

#Region "Ventana"
    ''' <summary>
    ''' The station is not closed while the account holds payments that were not invoiced.
    ''' </summary>
    Private Sub AutoPagoPedido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DbPagos.RowCount > 0 And db1.RowCount > 0 Then
            MsgBox("¡No puede cerrar mientras tenga pagos en proceso!", MsgBoxStyle.Exclamation, "Salir del Autopago")
            e.Cancel = True
            Exit Sub
        End If
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        If FormIsOpenYet("KeyboardNew") Then KeyboardNew.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With an open account the code reader's box takes the focus once the window is visible.
    ''' </summary>
    Private Sub AutoPagoPedido_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not PnlWelcome.Visible Then TxtSearch.Focus()
    End Sub

    ''' <summary>
    ''' The window's background: the program's colour fading to white.
    ''' </summary>
    Private Sub TableAllP_Paint(sender As Object, e As PaintEventArgs) Handles TableAllP.Paint
        Dim area As Rectangle = TableAllP.ClientRectangle
        If area.Width <= 0 Or area.Height <= 0 Then Exit Sub
        Using fondo As New LinearGradientBrush(area, MyColorDordaBex, Color.White, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(fondo, area)
        End Using
    End Sub
#End Region

#Region "Barra de pasos"
    Private Sub lblCustomer_Click(sender As Object, e As EventArgs) Handles lblCustomer.Click
        TabMain.SelectTab(1)
    End Sub

    Private Sub lblCountIn_Click(sender As Object, e As EventArgs) Handles lblCountIn.Click, btnBack.Click, btnBanc2.Click
        TabMain.SelectTab(0)
    End Sub

    Private Sub lblBusqueda_Click(sender As Object, e As EventArgs) Handles lblBusqueda.Click
        TabMain.SelectTab(2)
    End Sub

    Private Sub lblPagar_Click(sender As Object, e As EventArgs) Handles lblPagar.Click
        TabMain.SelectTab(3)
    End Sub

    ''' <summary>
    ''' "Descartar": every product of the account goes back to stock and leaves the account, and
    ''' the station returns to its welcome screen. An account with payments is not discarded.
    ''' </summary>
    Private Sub lblDescartar_Click(sender As Object, e As EventArgs) Handles lblDescartar.Click
        If db1.RowCount = 0 Then
            MontarPanelMain(True)
            Exit Sub
        End If
        If DbPagos.RowCount > 0 Then
            MsgBox("¡La cuenta ya tiene pagos registrados, no se puede descartar!", MsgBoxStyle.Exclamation, "Cuenta con pagos")
            Exit Sub
        End If
        If MsgBox("¿Desea descartar todos los productos de su cuenta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Descartar cuenta") = MsgBoxResult.No Then Exit Sub
        For i As Integer = db1.RowCount - 1 To 0 Step -1
            If DevolverArticulo(CInt(Val(db1.Item(8, i).Value)), CStr(db1.Item(1, i).Value), NumeroDe(db1.Item(0, i).Value), i) Then
                BorrarItemEspecifico(CStr(db1.Item(26, i).Value), CInt(Val(lblNroPlace.Text)), CByte(DevTiposPuestosINT(lblTipoPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
            End If
        Next
        RecargarItems()
        LimpiarCtrls()
        TxtSearch.Text = ""
        If db1.RowCount = 0 Then MontarPanelMain(True)
    End Sub
#End Region

#Region "Páginas"
    ''' <summary>
    ''' A touch on the order page gives the code reader's box its focus back.
    ''' </summary>
    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click
        TxtSearch.Focus()
    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click
        MostrarClienteActual()
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        MostrarClienteActual()
    End Sub

    ''' <summary>
    ''' The customer page shows the customer the account is billed to.
    ''' </summary>
    Private Sub MostrarClienteActual()
        If lblCliente.Text = "" Then Exit Sub
        Label3.Text = lblCliente.Text
        If Val(LblIdCl.Text) > 0 Then lblComantario.Text = "Cliente Existente - ID: " & LblIdCl.Text
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        ListarProductosBusqueda(txtSearchProducts.Text)
        txtSearchProducts.Focus()
    End Sub

    ''' <summary>
    ''' The payment page shows the account's payments and totals, and lets an account with
    ''' products be paid and invoiced.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        CargarPagosEnGrid(DbPagos, CInt(Val(lblPedido.Text)), DevTipoDocumentoSoloPagosByte(TipoDoci))
        AutosumaFac()
        BtnAddMedios.Enabled = db1.RowCount > 0
        BtnFacturar.Enabled = db1.RowCount > 0
    End Sub
#End Region

#Region "Cuenta"
    ''' <summary>
    ''' A product found for one code is dropped when another code is typed, so its quantity is
    ''' not added under the new code. TxtSearch.Tag holds the code the product was found by.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        If LblCode.Text = "" Then Exit Sub
        If TxtSearch.Text = CStr(TxtSearch.Tag) Then Exit Sub
        LimpiarCtrls()
    End Sub

    Private Sub tlMas_Click(sender As Object, e As EventArgs) Handles tlMas.Click
        CambiarCantidad(1)
    End Sub

    Private Sub TlMenos_Click(sender As Object, e As EventArgs) Handles TlMenos.Click
        CambiarCantidad(-1)
    End Sub

    ''' <summary>
    ''' The quantity of the product found goes up or down one unit, never below one.
    ''' </summary>
    Private Sub CambiarCantidad(ByVal paso As Integer)
        If LblCode.Text = "" Then Exit Sub
        Dim cant As Double = NumeroDe(txtcant.Text) + paso
        If cant < 1 Then cant = 1
        txtcant.Text = cant
    End Sub

    ''' <summary>
    ''' "Incluir": adds the product found with the quantity chosen (or weighed) to the account.
    ''' </summary>
    Private Sub TlAdd_Click(sender As Object, e As EventArgs) Handles TlAdd.Click
        If LblCode.Text = "" Then Exit Sub
        ProMaked()
        If LblCode.Text = "" Then BloqAddQty(False)
    End Sub

    Private Sub DbItems_KeyUp(sender As Object, e As KeyEventArgs) Handles DbItems.KeyUp
        If DbItems.RowCount = 0 Then Exit Sub
        slrowPed = DbItems.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' A touch on a line's pictures acts on that product: one more unit, remove it, add a side
    ''' dish, leave a message for its preparation or set its priority.
    ''' </summary>
    Private Sub DbItems_Click(sender As Object, e As EventArgs) Handles DbItems.Click
        If DbItems.RowCount = 0 OrElse DbItems.CurrentCell Is Nothing Then Exit Sub
        slrowPed = DbItems.CurrentRow.Index
        Dim columna As Integer = DbItems.CurrentCell.ColumnIndex
        If columna < 8 Then Exit Sub
        If slrowPed >= db1.RowCount Then Exit Sub
        If DbPagos.RowCount > 0 Then
            MsgBox("No Puede Modificar los Items la Cuenta ya fue procesada", MsgBoxStyle.Exclamation, "Cuenta Totalmente Pagada")
            Exit Sub
        End If
        Select Case columna
            Case 8
                ' The product is read again as if scanned, one more unit.
                TxtSearch.Text = CStr(db1.Item(1, slrowPed).Value)
                EjecutarTxtSearckProcess(True)
            Case 9
                QuitarItem(slrowPed)
            Case 10
                ContornoItem(slrowPed)
            Case 11
                MensajeItem(slrowPed)
            Case 12
                ProridadPlatos.PreparaEspacio(CByte(Val(db1.Item(24, slrowPed).Value)), CStr(db1.Item(26, slrowPed).Value), CByte(DevTiposPuestosINT(lblTipoPlace.Text)),
                                              DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))), CInt(Val(lblNroPlace.Text)))
                ProridadPlatos.ShowDialog()
                RecargarItems()
        End Select
    End Sub

    ''' <summary>
    ''' The product of the row goes back to stock and leaves the account.
    ''' </summary>
    Private Sub QuitarItem(ByVal fila As Integer)
        If MsgBox("¿Desea quitar " & CStr(db1.Item(2, fila).Value) & " de su cuenta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar producto") = MsgBoxResult.No Then Exit Sub
        If Not DevolverArticulo(CInt(Val(db1.Item(8, fila).Value)), CStr(db1.Item(1, fila).Value), NumeroDe(db1.Item(0, fila).Value), fila) Then Exit Sub
        BorrarItemEspecifico(CStr(db1.Item(26, fila).Value), CInt(Val(lblNroPlace.Text)), CByte(DevTiposPuestosINT(lblTipoPlace.Text)), DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        RecargarItems()
    End Sub

    ''' <summary>
    ''' A side dish chosen for the row's product takes its first free place of the three, with
    ''' its stock committed for the product's quantity.
    ''' </summary>
    Private Sub ContornoItem(ByVal fila As Integer)
        Dim cont() As String = {CStr(If(db1.Item(12, fila).Value, "")), CStr(If(db1.Item(13, fila).Value, "")), CStr(If(db1.Item(14, fila).Value, ""))}
        Dim libre As Integer = Array.IndexOf(cont, "")
        If libre < 0 Then
            MsgBox("¡El producto ya tiene sus tres contornos!", MsgBoxStyle.Exclamation, "Contornos")
            Exit Sub
        End If
        DFactureAnswerSTR.Length = 0
        ContornosI.PreparaEntorno(0)
        ContornosI.ShowDialog()
        ' The dialog answers name|tax|price; the line keeps name|price|tax|tag|.
        Dim dato() As String = DFactureAnswerSTR.ToString.Split("|"c)
        If dato.Length < 3 OrElse dato(0) = "" Then Exit Sub
        Dim registro As String = dato(0) & "|" & dato(2) & "|" & dato(1) & "|1|"
        If Not AplicarCont(registro, NumeroDe(db1.Item(0, fila).Value)) Then Exit Sub
        cont(libre) = registro
        IncluirContornoItem(CStr(db1.Item(26, fila).Value), cont(0), cont(1), cont(2), CInt(Val(lblNroPlace.Text)), CByte(DevTiposPuestosINT(lblTipoPlace.Text)),
                            DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        RecargarItems()
    End Sub

    ''' <summary>
    ''' The message for the kitchen about the row's product.
    ''' </summary>
    Private Sub MensajeItem(ByVal fila As Integer)
        Dim mensaje As String = InputBox("Mensaje para la preparación de " & CStr(db1.Item(2, fila).Value), "Mensaje del producto", CStr(If(db1.Item(15, fila).Value, "")))
        If mensaje = "" Then Exit Sub
        IncluirComentarioItem(CStr(db1.Item(26, fila).Value), Strings.Left(mensaje, 100), CInt(Val(lblNroPlace.Text)), CByte(DevTiposPuestosINT(lblTipoPlace.Text)),
                              DevNumeroCuentaAjustadoInt(CInt(Val(lblCuentaNumero.Text))))
        RecargarItems()
    End Sub
#End Region

#Region "Cliente"
    ''' <summary>
    ''' "Crear": the customer record is made (or corrected) with the number typed, and the account
    ''' is billed to it.
    ''' </summary>
    Private Sub BtnCrearNUevo_Click(sender As Object, e As EventArgs) Handles BtnCrearNUevo.Click
        Dim rif As String = lbladd.Text
        If rif = "Digite su Número de Identificación" Then rif = ""
        ClienteSet.PreparoEntorno(0, rif, 0, "", "", "", "", 0, 0, 0, "")
        ClienteSet.ShowDialog()
        Dim datos As String = ObtenerDatosdeClientes(ClienteSet.txtrif.Text, 1)
        If datos = "" Then Exit Sub
        Dim d() As String = Split(datos & "||||||||||||", "|")
        LblIdCl.Text = Val(d(0))
        lblCliente.Text = d(1)
        LblRifCL.Text = d(2)
        LblDirCL.Text = d(3)
        LblTelCL.Text = d(4)
        LblEmailCL.Text = d(5)
        LblJuridico.Text = Val(d(9))
        LblIdentifica.Text = Val(d(10))
        LblContribuyente.Text = Val(d(11))
        Label3.Text = lblCliente.Text
        lblComantario.Text = "Cliente Existente - ID: " & LblIdCl.Text
    End Sub
#End Region

#Region "Búsqueda mediante listado"
    ''' <summary>
    ''' Lists the products (or services) whose code starts with, or whose description holds, the
    ''' text typed: code, description and price.
    ''' </summary>
    Private Sub ListarProductosBusqueda(ByVal texto As String)
        DbBuscar.Rows.Clear()
        Dim t As DataTable
        If lbltipe1.Text = "Servicios" Then
            t = ConsultaParam("select scode as codigo, sdescribe as descripcion, sventa1 as precio from servicios where scode like @c or sdescribe like @d order by sdescribe limit 100",
                              "@c", Trim(texto) & "%", "@d", "%" & Trim(texto) & "%")
        Else
            t = ConsultaParam("select pcode as codigo, pdescribe as descripcion, pventa1 as precio from productos where pcode like @c or pdescribe like @d order by pdescribe limit 100",
                              "@c", Trim(texto) & "%", "@d", "%" & Trim(texto) & "%")
        End If
        For Each r As DataRow In t.Rows
            DbBuscar.Rows.Add(r("codigo").ToString, r("descripcion").ToString.ToUpper, My_Formati(NumeroDe(r("precio")), decTot, 1))
            DbBuscar.Rows(DbBuscar.RowCount - 1).Height = sizeItemsGrid
        Next
        SlRowSEarch = 0
    End Sub

    Private Sub txtSearchProducts_TextChanged(sender As Object, e As EventArgs) Handles txtSearchProducts.TextChanged
        ListarProductosBusqueda(txtSearchProducts.Text)
    End Sub

    ''' <summary>
    ''' Enter takes the product chosen in the list.
    ''' </summary>
    Private Sub txtSearchProducts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearchProducts.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        If DbBuscar.CurrentRow IsNot Nothing Then SlRowSEarch = DbBuscar.CurrentRow.Index
        ElegirProductoBusqueda()
    End Sub

    Private Sub BtnActivateKeyboard_Click(sender As Object, e As EventArgs) Handles BtnActivateKeyboard.Click
        KeyboardNew.PrepararKeyBoard(False, Text)
        KeyboardNew.Show()
        txtSearchProducts.Focus()
    End Sub

    Private Sub DbBuscar_Click(sender As Object, e As EventArgs) Handles DbBuscar.Click
        If DbBuscar.RowCount = 0 OrElse DbBuscar.CurrentRow Is Nothing Then Exit Sub
        SlRowSEarch = DbBuscar.CurrentRow.Index
        ElegirProductoBusqueda()
    End Sub

    Private Sub DbBuscar_KeyUp(sender As Object, e As KeyEventArgs) Handles DbBuscar.KeyUp
        If DbBuscar.RowCount = 0 OrElse DbBuscar.CurrentRow Is Nothing Then Exit Sub
        SlRowSEarch = DbBuscar.CurrentRow.Index
        If e.KeyCode = Keys.Enter Then ElegirProductoBusqueda()
    End Sub

    ''' <summary>
    ''' The product picked in the list is added to the account as if its code had been read.
    ''' </summary>
    Private Sub ElegirProductoBusqueda()
        If DbBuscar.RowCount = 0 Then Exit Sub
        If SlRowSEarch < 0 Or SlRowSEarch >= DbBuscar.RowCount Then Exit Sub
        Dim codigo As String = CStr(DbBuscar.Item(0, SlRowSEarch).Value)
        If codigo = "" Then Exit Sub
        TabMain.SelectTab(0)
        TxtSearch.Text = codigo
        EjecutarTxtSearckProcess(True)
    End Sub
#End Region

#Region "Pagos"
    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        If DbPagos.RowCount = 0 OrElse DbPagos.CurrentRow Is Nothing Then Exit Sub
        SlRowPays = DbPagos.CurrentRow.Index
    End Sub

    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        If DbPagos.RowCount = 0 OrElse DbPagos.CurrentRow Is Nothing Then Exit Sub
        SlRowPays = DbPagos.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' "Incluir Pago": a payment of what is still owed on the account, recorded for its order and
    ''' shown with the others.
    ''' </summary>
    Private Sub BtnAddMedios_Click(sender As Object, e As EventArgs) Handles BtnAddMedios.Click
        If db1.RowCount = 0 Then Exit Sub
        Dim falta As Double = NumeroDe(lblTotalVenta.Text) - NumeroDe(LblPagadoDev.Text)
        If falta <= 0 Then
            MsgBox("¡Ya esta pagado en su totalidad!", MsgBoxStyle.Exclamation, "Ya se completó el pago")
            Exit Sub
        End If
        MediosPagosAdd.PrepararlosPagos(1, TipoDoci, 0, CInt(Val(lblPedido.Text)), falta, CInt(Val(LblIdCl.Text)), LblEmailCL.Text, LblRifCL.Text, 1, False, False,
                                        0, 0, 0, 0, "Autopago pedido " & lblPedido.Text, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
        CargarPagosEnGrid(DbPagos, CInt(Val(lblPedido.Text)), DevTipoDocumentoSoloPagosByte(TipoDoci))
        SumaPagos()
    End Sub
#End Region

End Class
