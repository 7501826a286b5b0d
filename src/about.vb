''' <summary>
''' About box: program, version, the company in use and the state of the licence.
''' </summary>
Public Class about

    Private Sub about_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblprograma.Text = "Sistemas DordaBex - Hotel"
        lblversion.Text = "Versión " & Application.ProductVersion
        lblempresa.Text = NombreEmpresa.ToString & vbCrLf & RifEmpresa.ToString
        lbllicencia.Text = If(Ltrue, "Programa activado", DemMensajeTipo(LdemoX))
        lblbase.Text = "Base de datos: " & DBGlobal & " en " & Ser_localHost
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
