''' <summary>
''' List of the services (table servicios), searched by code or description as TextBox1 is typed.
''' lblllamada says who opened it and what "Agregar" (btnadd) does with the chosen service:
''' "admin" adds it to the hotel account of AdminProceso, "reserva" to the reservation of
''' Reservaciones, "Productos de Servicio" opens it in the services inventory (iServicios);
''' "General" only lists them.
''' </summary>
Public Class ListadoServicios
    Private Sub ListadoServicios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub ListadoServicios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        db1.Columns.Clear()
        For Each titulo As String In New String() {"Código", "Descripción", "Departamento", "Precio", "Moneda", "Impuesto", "Unidad"}
            db1.Columns.Add(titulo, titulo)
        Next
        db1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        lblmensaje.Text = ""
        ListarServicios()
        TextBox1.Focus()
    End Sub

    Private Sub ListarServicios()
        db1.Rows.Clear()
        Dim sql As String = "SELECT scode,sdescribe,sdepartamento,sventa1,smoneydif,siva,smedida FROM servicios"
        Dim busca As String = TextBox1.Text.Trim
        Dim t As DataTable
        If busca <> "" Then
            t = ConsultaParam(sql & " WHERE scode LIKE @b OR sdescribe LIKE @b OR sdepartamento LIKE @b ORDER BY sdescribe", "@b", "%" & busca & "%")
        Else
            t = ConsultaParam(sql & " ORDER BY sdescribe")
        End If
        For Each r As DataRow In t.Rows
            Dim iva As String = r("siva").ToString
            If IsNumeric(iva) Then iva = DevTaxNameSTR(CInt(Val(iva)))
            db1.Rows.Add(r("scode").ToString, r("sdescribe").ToString, r("sdepartamento").ToString, My_Formati(NumeroDe(r("sventa1")), decTot, 1),
                         DevMonedaSTR(CInt(Val(r("smoneydif").ToString))), iva, r("smedida").ToString)
        Next
        lblencontrados.Text = db1.RowCount & " Servicios"
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Focused Then ListarServicios()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ListarServicios()
            If db1.RowCount > 0 Then db1.Focus()
        ElseIf e.KeyCode = Keys.Down And db1.RowCount > 0 Then
            db1.Focus()
        End If
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If btnadd.Enabled Then Agregar()
    End Sub

    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If btnadd.Enabled Then Agregar()
        End If
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        Agregar()
    End Sub

    ''' <summary>
    ''' Hands the service of the current row to the window that opened the list. An account or a
    ''' reservation may take several; the services inventory takes one and the list closes.
    ''' </summary>
    Private Sub Agregar()
        If db1.CurrentRow Is Nothing Then Exit Sub
        Dim code As String = db1.CurrentRow.Cells(0).Value.ToString
        Dim describe As String = db1.CurrentRow.Cells(1).Value.ToString
        Select Case lblllamada.Text
            Case "admin"
                If AdminProceso.BuscaporinServicios(code) Then
                    lblmensaje.Text = "Agregado a la cuenta: " & describe
                Else
                    MsgBox("¡No se pudo agregar el servicio " & code & " a la cuenta!", MsgBoxStyle.Exclamation, "Servicios")
                End If
            Case "reserva"
                If Reservaciones.BuscaporinServicios(code) Then
                    lblmensaje.Text = "Agregado a la reservación: " & describe
                Else
                    MsgBox("¡No se pudo agregar el servicio " & code & " a la reservación!", MsgBoxStyle.Exclamation, "Servicios")
                End If
            Case "Productos de Servicio"
                iServicios.FindServicio(code)
                Me.Close()
        End Select
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
