''' <summary>
''' Reads a QR ticket of products: the reader types the ticket's text ("code|quantity" items
''' separated by "£") into txtqr and ends with Enter. The text goes to the window that opened it:
''' the sales screen (ventas.ActuaElTicketQR, the default) or, after PreparaEntorno(1), the
''' inventory adjustment (AjustesAll.ActuaElTicketQR); both add the products and close it.
''' </summary>
Public Class TiqketQR
    Dim Llamada As Integer = 0

    ''' <summary>
    ''' 0 sends the ticket to the sales screen, 1 to the inventory adjustment.
    ''' </summary>
    Friend Sub PreparaEntorno(ByVal nllamada As Integer)
        Llamada = nllamada
    End Sub

    Private Sub TiqketQR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub TiqketQR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblmensaje.Text = If(Llamada = 1, "Lea el Ticket QR de los productos a ajustar", "Lea el Ticket QR de los productos a vender")
        txtqr.Text = ""
        txtqr.Focus()
    End Sub

    Private Sub txtqr_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqr.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            Procesar()
        End If
    End Sub

    Private Sub Procesar()
        Dim texto As String = txtqr.Text.Trim
        If texto = "" Then Exit Sub
        If Llamada = 1 Then
            AjustesAll.ActuaElTicketQR(texto)
        Else
            ventas.ActuaElTicketQR(texto)
        End If
        If Not Me.IsDisposed Then Me.Close()
    End Sub

    Private Sub btnprocesar_Click(sender As Object, e As EventArgs) Handles btnprocesar.Click
        Procesar()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub
End Class
