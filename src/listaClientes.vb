''' <summary>
''' Customers list and picker (table clientes), searched by tax ID or name as TextBox1 is typed.
''' chkopcion.Text says who opened it, and a picked customer (double click, Enter or Seleccionar)
''' is handed to that window: "adminpr" to the hotel account, "reservaciones0"/"reservaciones1"
''' to the reservation's client or guest, "Reserva-New" to the new reservation, "Agregar
''' Resultados a Ventas", "... a Delivery", "... a Pagos", "... a Pagos Nuevo" to the sales,
''' delivery and payment screens, and "... a Reportes H" to the reports (tax ID|name in
''' yumanyitemp). "Listado de clientes" only lists.
''' </summary>
Public Class listaClientes

    Private Sub listaClientes_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Listar(TextBox1.Text)
        BtnSeleccionar.Visible = (chkopcion.Text <> "Listado de clientes")
        TextBox1.Focus()
    End Sub

    Private Sub Listar(ByVal texto As String)
        Dim t As DataTable = ConsultaParam("SELECT cid, crif, cnombre, cdireccion, ctelefono, ccorreo, cdeuda FROM clientes" &
                                           " WHERE crif LIKE @b OR cnombre LIKE @b ORDER BY cnombre LIMIT 500", "@b", "%" & Trim(texto) & "%")
        db1.DataSource = t
        Dim titulos() As String = {"ID", IDpais.ToString, "Nombre", "Dirección", "Teléfono", "Correo", "Deuda"}
        For i As Integer = 0 To Math.Min(titulos.Length, db1.Columns.Count) - 1
            db1.Columns(i).HeaderText = titulos(i)
        Next
        lblcuantos.Text = t.Rows.Count & " cliente(s)"
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Listar(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Down And db1.Rows.Count > 0 Then db1.Focus()
        If e.KeyCode = Keys.Enter And db1.Rows.Count = 1 Then Seleccionar() : e.SuppressKeyPress = True
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then Seleccionar() : e.Handled = True
    End Sub

    Private Sub db1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellDoubleClick
        If e.RowIndex >= 0 Then Seleccionar()
    End Sub

    Private Sub BtnSeleccionar_Click(sender As Object, e As EventArgs) Handles BtnSeleccionar.Click
        Seleccionar()
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the current row to the window named by chkopcion and closes.
    ''' </summary>
    Private Sub Seleccionar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim nid As Integer = Val(db1.CurrentRow.Cells("cid").Value.ToString)
        Dim nrif As String = db1.CurrentRow.Cells("crif").Value.ToString
        Dim nnombre As String = db1.CurrentRow.Cells("cnombre").Value.ToString
        Select Case chkopcion.Text
            Case "Listado de clientes"
                Exit Sub
            Case "adminpr"
                AdminProceso.lblidcliente.Text = nid
            Case "reservaciones0"
                Reservaciones.DatosClientesAqui(nid, 0, 0)
            Case "reservaciones1"
                Reservaciones.DatosClientesAqui(nid, 0, 1)
            Case "Reserva-New"
                ReservasNew.lblidHuspedorCustomer.Text = nid
            Case "Agregar Resultados a Ventas"
                ventas.LblIdCl.Text = nid
                ventas.LocalCliente(nid, 1)
            Case "Agregar Resultados a Delivery"
                Delivery.LblIdCl.Text = nid
                Delivery.txtrif.Text = nrif
                Delivery.txtcliente.Text = nnombre
                Delivery.txtdir.Text = db1.CurrentRow.Cells("cdireccion").Value.ToString
                Delivery.txttel.Text = db1.CurrentRow.Cells("ctelefono").Value.ToString
            Case "Agregar Resultados a Pagos"
                Pagos.BuscarClienteAqui(nid, 0)
            Case "Agregar Resultados a Pagos Nuevo"
                PagoNew.TxtSearch.Text = nrif
                If PagoNew.LocalCliente(nid, 0) Then
                    PagoNew.TxtSearch.Tag = nrif
                    PagoNew.ClonarCliente()
                End If
            Case "Agregar Resultados a Reportes H"
                Reportes.yumanyitemp = nrif & "|" & nnombre
        End Select
        Me.Close()
    End Sub
End Class
