''' <summary>
''' Branches (table sucursal): the server of each (suc_ip) is where TrabajaSucursal replicates; suc_anun 1 leaves a branch out.
''' Listed and edited through TablaMaestra.
''' </summary>
Public Class SucursalesMain
    Inherits TablaMaestra

    Public Sub New()
        InitializeComponent()
        Tabla = "sucursal"
    End Sub

    Private Sub SucursalesMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = lblopcione.Text
    End Sub
End Class
