Imports LicenciasDordaBex

''' <summary>
''' Support partner's key (Setup, "Soporte"): a key the licence server accepts for the company
''' opens the support actions of Setup (SopDeclneNot); any other leaves them closed.
''' </summary>
Public Class PartnerKey

    Private Sub PartnerKey_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtclave.Text = ""
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        Dim servidor As New ServidorLicencias
        SopDeclneNot = servidor.ValidarSocio(RifEmpresa.ToString, Trim(txtclave.Text))
        If SopDeclneNot Then
            Me.Close()
        Else
            MsgBox("¡Clave de soporte no válida!", MsgBoxStyle.Exclamation, "Soporte")
            txtclave.Focus()
        End If
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class
