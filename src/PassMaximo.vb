''' <summary>
''' The waiter identifies with his key (vcode of mesoneros) to open the table or bar the
''' restaurant screen is opening; Restaurantset.FinalIngresarPlace checks him for that place and
''' leaves the answer in HRespA. Cancelled, HRespA stays False.
''' </summary>
Public Class PassMaximo
    Private Sub PassMaximo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub PassMaximo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HRespA = False
        txtclave.Text = ""
        txtclave.Focus()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If txtclave.Text = "" Then Exit Sub
        If Restaurantset.FinalIngresarPlace(txtclave.Text, 0) Then
            Me.Close()
        Else
            HRespA = False
            MsgBox("¡Clave de mesonero no válida o sin acceso a este puesto!", MsgBoxStyle.Exclamation, "Identificación del Mesonero")
            txtclave.Text = ""
            txtclave.Focus()
        End If
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        HRespA = False
        Me.Close()
    End Sub

    Private Sub txtclave_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclave.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            btnaceptar.PerformClick()
        End If
    End Sub
End Class
