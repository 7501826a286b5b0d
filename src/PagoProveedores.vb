''' <summary>
''' Supplier payments: the supplier debts of Cuenta (deudasupplierlist) with their balances; a
''' payment is recorded on the selected document and withdrawn from the chosen bank.
''' </summary>
Public Class PagoProveedores
    Public Sub New()
        InitializeComponent()
        PreparaEntornodeCuentas(2, 0, "", 0, 0)
        Me.Text = "Pago a Proveedores"
    End Sub
End Class
