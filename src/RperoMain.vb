''' <summary>
''' Licence state of the program, shown when a function needs the activated program or from the
''' menu while it is not activated. It only informs: activation is done by the distributor, and
''' nothing here changes the licence.
''' </summary>
Public Class RperoMain

    Private Sub RperoMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblestado.Text = If(Ltrue, "Programa activado", DemMensajeTipo(LdemoX))
        lblequipo.Text = "Equipo: " & YoSoy & vbCrLf & "Empresa: " & NombreEmpresa.ToString & " " & RifEmpresa.ToString
        lblinfo.Text = "Para activar el programa comuníquese con su distribuidor e indique los datos de este equipo y de la empresa."
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
