Imports System.Web.Script.Serialization

''' <summary>
''' Orders taken in the online store. "Actualizar" asks the store (its address and key are the
''' settings of the Tienda Virtual window) for its orders with {"clave":..,"accion":"pedidos"};
''' the store answers {"pedidos":[{"numero","fecha","cliente","telefono","direccion","total",
''' "items":[{"codigo","descripcion","cantidad","precio"}]}]}. The orders are listed with the
''' items of the chosen one, which can be printed. With no store answering, the failure is
''' shown.
''' </summary>
Public Class PedidosRemotos
    ''' <summary>
    ''' Items of each listed order, by the order's row.
    ''' </summary>
    Private Items As New List(Of Object())

    ''' <summary>
    ''' Closing disposes the form, so reopening it always loads again and asks the store once more.
    ''' </summary>
    Private Sub PedidosRemotos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub PedidosRemotos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        dbpedidos.Columns.Clear()
        For Each titulo As String In New String() {"Pedido", "Fecha", "Cliente", "Teléfono", "Dirección", "Total"}
            dbpedidos.Columns.Add(titulo, titulo)
        Next
        dbitems.Columns.Clear()
        For Each titulo As String In New String() {"Código", "Descripción", "Cantidad", "Precio", "Importe"}
            dbitems.Columns.Add(titulo, titulo)
        Next
        ' The columns right-aligned here are Total in the orders grid and Cantidad, Precio and
        ' Importe (2 to 4) in the items grid.
        dbpedidos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For c As Integer = 2 To 4
            dbitems.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        lblestado.Text = ""
        Actualizar()
    End Sub

    ''' <summary>
    ''' The result is "" for a missing dictionary, a missing key or a null value. The invariant
    ''' culture makes a number such as 12.5 read as "12.5" whatever the regional settings are.
    ''' </summary>
    Private Shared Function Campo(ByVal d As Dictionary(Of String, Object), ByVal nombre As String) As String
        If d Is Nothing OrElse Not d.ContainsKey(nombre) OrElse d(nombre) Is Nothing Then Return ""
        Return Convert.ToString(d(nombre), Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Numero(ByVal d As Dictionary(Of String, Object), ByVal nombre As String) As Double
        Dim v As Double
        ' A field that is missing or not a number gives 0. NumberStyles.Any with the invariant
        ' culture reads "1,234.50" as 1234.5.
        If Double.TryParse(Campo(d, nombre), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v) Then Return v
        Return 0
    End Function

    ''' <summary>
    ''' Reads the store's orders and lists them.
    ''' </summary>
    Private Sub Actualizar()
        dbpedidos.Rows.Clear()
        dbitems.Rows.Clear()
        ' The three are cleared together because Items(i) must always match row i of dbpedidos.
        Items.Clear()
        ' Only the first word of the setting is used as the address. The added space makes Split
        ' return at least one element, so an empty setting gives "" instead of an error.
        Dim url As String = Split(ServicioUrlLeer("tiendavirtual") & " ", " ")(0).Trim
        ' Each name and value is passed through TiendaVirtualForm.Js, which gives the form
        ' {"clave":…,"accion":"pedidos"}.
        Dim cuerpo As String = "{" & TiendaVirtualForm.Js("clave") & ":" & TiendaVirtualForm.Js(ServicioUrlLeer("tiendavirtualclave")) & "," & TiendaVirtualForm.Js("accion") & ":" & TiendaVirtualForm.Js("pedidos") & "}"
        Dim detalle As String = ""
        Dim respuesta As String = ServicioEnviar(url, cuerpo, "application/json", detalle)
        ' A Nothing answer means there was no communication, and detalle carries the reason shown
        ' to the user.
        If respuesta Is Nothing Then
            lblestado.Text = Format(Now, "HH:mm:ss") & " Sin comunicación con la Tienda Virtual: " & detalle
            Exit Sub
        End If
        Try
            ' JavaScriptSerializer returns JSON objects as Dictionary(Of String, Object) and
            ' arrays as Object(). TryCast turns any other shape into Nothing, so an answer without
            ' a "pedidos" array lists no orders.
            Dim raiz As Dictionary(Of String, Object) = TryCast(New JavaScriptSerializer().DeserializeObject(respuesta), Dictionary(Of String, Object))
            Dim pedidos As Object() = Nothing
            If raiz IsNot Nothing AndAlso raiz.ContainsKey("pedidos") Then pedidos = TryCast(raiz("pedidos"), Object())
            If pedidos IsNot Nothing Then
                For Each o As Object In pedidos
                    Dim p As Dictionary(Of String, Object) = TryCast(o, Dictionary(Of String, Object))
                    ' An entry that is not an object adds neither a row nor an Items entry, which
                    ' keeps the two aligned.
                    If p Is Nothing Then Continue For
                    dbpedidos.Rows.Add(Campo(p, "numero"), Campo(p, "fecha"), Campo(p, "cliente"), Campo(p, "telefono"), Campo(p, "direccion"), My_Formati(Numero(p, "total"), decTot, 1))
                    Dim its As Object() = Nothing
                    If p.ContainsKey("items") Then its = TryCast(p("items"), Object())
                    ' An order without items still gets an empty array, so the index of each row
                    ' keeps pointing at its own items.
                    Items.Add(If(its, New Object() {}))
                Next
            End If
            lblestado.Text = Format(Now, "HH:mm:ss") & " " & dbpedidos.RowCount & " pedidos en la Tienda Virtual"
        Catch ex As Exception
            lblestado.Text = Format(Now, "HH:mm:ss") & " Respuesta no válida de la Tienda Virtual: " & ex.Message
        End Try
        ' The items of the first order are shown after a refresh.
        If dbpedidos.RowCount > 0 Then MostrarItems(0)
    End Sub

    Private Sub MostrarItems(ByVal fila As Integer)
        dbitems.Rows.Clear()
        ' An index outside Items, such as one from a selection change while the grids are being
        ' cleared, leaves the items grid empty.
        If fila < 0 Or fila >= Items.Count Then Exit Sub
        For Each o As Object In Items(fila)
            Dim it As Dictionary(Of String, Object) = TryCast(o, Dictionary(Of String, Object))
            If it Is Nothing Then Continue For
            ' Importe is worked out here from the quantity and price the store sends, for example
            ' 2 × 3.5 = 7, and the quantity is shown with 3 decimals.
            Dim cant As Double = Numero(it, "cantidad"), precio As Double = Numero(it, "precio")
            dbitems.Rows.Add(Campo(it, "codigo"), Campo(it, "descripcion"), My_Formati(cant, 3, 1), My_Formati(precio, decTot, 1), My_Formati(cant * precio, decTot, 1))
        Next
    End Sub

    Private Sub dbpedidos_SelectionChanged(sender As Object, e As EventArgs) Handles dbpedidos.SelectionChanged
        If dbpedidos.CurrentRow Is Nothing Then Exit Sub
        MostrarItems(dbpedidos.CurrentRow.Index)
    End Sub

    Private Sub btnactualizar_Click(sender As Object, e As EventArgs) Handles btnactualizar.Click
        Actualizar()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        If dbpedidos.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = dbpedidos.CurrentRow
        ' The header is built from the cells of the current order, and the body is the items grid,
        ' which MostrarItems has filled for that same row.
        ImprimirListado("Pedido " & r.Cells(0).Value.ToString & " del " & r.Cells(1).Value.ToString & " - " & r.Cells(2).Value.ToString & " " & r.Cells(3).Value.ToString &
                        " - Total " & r.Cells(5).Value.ToString, TablaDeGrid(dbitems))
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
