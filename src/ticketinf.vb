''' <summary>
''' "Searching ticket" notice of the sales screens: shown when a scale's itemised ticket is read,
''' it runs the ticket's lookup for the window that opened it and shows its progress in
''' lblmensaje. For the sales screen that is ventas.ActuaElTicketDesglose, which closes it; for
''' the self-service order (AutoPagoPedido) the ticket's products are looked up here the same
''' way and added to the order.
''' </summary>
Public Class ticketinf
    Dim Llamador As Form = Nothing

    Private Sub ticketinf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Llamador = Form.ActiveForm
        If Not (TypeOf Llamador Is ventas Or TypeOf Llamador Is AutoPagoPedido) Then
            If FormIsOpenYet("ventas") Then
                Llamador = ventas
            ElseIf FormIsOpenYet("AutoPagoPedido") Then
                Llamador = AutoPagoPedido
            Else
                Llamador = Nothing
            End If
        End If
        lblmensaje.Text = "¡Buscando Ticket en Datos, espere un momento!"
    End Sub

    Private Sub ticketinf_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        If TypeOf Llamador Is AutoPagoPedido Then
            DesglosarEnAutoPago(DirectCast(Llamador, AutoPagoPedido))
        ElseIf TypeOf Llamador Is ventas Then
            DirectCast(Llamador, ventas).ActuaElTicketDesglose()
        End If
        If Not Me.IsDisposed Then Me.Close()
    End Sub

    ''' <summary>
    ''' The ticket number is read from characters 2 to 6 of the scanned code; each product line of
    ''' the ticket ("&lt;!--code|quantity in thousandths|..") is added to the order. The ticket is
    ''' deleted from the ticket data once every line went in.
    ''' </summary>
    Private Sub DesglosarEnAutoPago(ByVal auto As AutoPagoPedido)
        Dim nroTicket As String = CStr(Val(Mid(auto.TxtSearch.Text, 2, 5)))
        If DesgloseMainSer_bal.ToString = "" Then
            auto.TxtSearch.Text = ""
            MsgBox("¡No se ha establecido un Servidor de Datos de Tickets Externos!", MsgBoxStyle.Exclamation, "No esta definida en configuración")
            Exit Sub
        End If
        Dim datosTickets As New TicketCasMy
        Dim lineas As String() = Nothing
        Dim intentos As Integer = 0
        Do
            lineas = datosTickets.FindTicketDEs(nroTicket)
            intentos += 1
            If lineas Is Nothing OrElse UBound(lineas) < 1 Then
                lblmensaje.Text = "¡Reintentando busqueda " & intentos & " de 3 en Ticket en Datos!"
                Me.Refresh()
                System.Threading.Thread.Sleep(1000)
            End If
        Loop Until (lineas IsNot Nothing AndAlso UBound(lineas) > 0) Or intentos = 3
        If lineas Is Nothing OrElse UBound(lineas) < 1 Then
            auto.TxtSearch.Text = ""
            MsgBox("¡No existe el Ticket " & nroTicket & "!", MsgBoxStyle.Information, "Ticket Inválido")
            Exit Sub
        End If
        Dim agregados As Integer = 0, fallas As Integer = 0
        For i As Integer = 0 To UBound(lineas) - 1
            Dim partes As String() = Split(lineas(i), "|")
            If Strings.Left(partes(0), 4) <> "<!--" Or partes.Length < 2 Then
                fallas += 1
                Continue For
            End If
            Dim code As String = Mid(partes(0), 5)
            Dim cant As String = Trim(partes(1))
            If IsNumeric(cant) Then cant = Format(Val(cant), "0000")
            cant = Reemplazardecimales(Strings.Left(cant, Len(cant) - 3) & "." & Strings.Right(cant, 3))
            auto.TxtSearch.Text = code
            If auto.BuscaPorProductos(code) Then
                auto.txtcant.Text = CDbl(cant)
                If auto.EmularQuanty() Then
                    agregados += 1
                Else
                    fallas += 1
                    lblmensaje.Text = "¡Fallo al cargar Productos " & code & "!"
                End If
            Else
                fallas += 1
                lblmensaje.Text = "¡Fallo al cargar el Producto " & code & "!"
            End If
            Me.Refresh()
        Next
        If fallas = 0 Then
            datosTickets.PNDBAccess_DELETE_SOME(nroTicket)
        Else
            MsgBox("¡Error al Agregar Productos, " & fallas & " Sin Agregar!", MsgBoxStyle.Exclamation, "No se Agregaron Todos los productos")
        End If
        auto.TxtSearch.Text = ""
    End Sub
End Class
