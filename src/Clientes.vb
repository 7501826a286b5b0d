''' <summary>
''' Customers master (table clientes): every customer with its tax ID, name, address, phones,
''' e-mail, taxpayer data, credit limit and balances, added, edited and deleted in the grid.
''' </summary>
Public Class Clientes
    Public Sub New()
        InitializeComponent()
        Consulta = "SELECT * FROM clientes ORDER BY cnombre"
    End Sub
End Class
