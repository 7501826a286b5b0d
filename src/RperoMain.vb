''' <summary>
''' Activation of the program (menu "Activar Programa" and functions closed in demo mode): shows
''' the company and workstation to activate and takes the activation key, which the licence
''' server must accept.
''' </summary>
Public Class RperoMain

    Private Sub RperoMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblempresa.Text = NombreEmpresa.ToString
        lblrif.Text = IDpais.ToString & ": " & RifEmpresa.ToString
        lblequipo.Text = "Equipo: " & YoSoy
        txtclave.Text = ""
        lblestado.Text = If(Ltrue, "¡Licencia Activada!", "Licencia sin Activar - Modo demostrativo")
    End Sub

    Private Sub btnactivar_Click(sender As Object, e As EventArgs) Handles btnactivar.Click
        If Trim(txtclave.Text) = "" Then
            MsgBox("¡Escriba la clave de activación!", MsgBoxStyle.Exclamation, "Activar Programa")
            txtclave.Focus()
            Exit Sub
        End If
        Dim licencia As New ParamOnlyDordaBex
        If licencia.ActivarLicencia(RifEmpresa.ToString, Trim(txtclave.Text)) Then
            Main.Check_()
            MsgBox("¡Licencia Activada!", MsgBoxStyle.Information, "Activar Programa")
            Me.Close()
        Else
            MsgBox("¡La clave de activación no fue aceptada!" & vbCrLf & "El programa sigue en modo demostrativo.", MsgBoxStyle.Exclamation, "Activar Programa")
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class
