Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim slrowPed As Integer = 0
    Dim SlRowSEarch As Integer = 0
    Dim SlRowPays As Integer = 0
    Private ReadOnly Esther As New Prod_listados
    Dim CostoContornos As Double = 0.0
    Dim MonedaAlgoritmo As Byte = 0
    Dim PrecioiPseudo As Int16 = 0
    Dim CantPseudo As Double = 1.0
    Dim Pro As New Stock
    Dim ComoBuscoAqui As Int16 = 0
    Dim NoClear As Boolean = False 'es para u proceso... de los q tienen un resultad
    Dim sizeItemsGrid As Int16 = 50
    ''' <summary>
    ''' The bound 14 gives fifteen slots, indexes 0 to 14.
    ''' </summary>
    Dim ElValorMontosDBL(14) As Double
    Dim ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Dim MetodoFacturaUNooDos As Byte = 0
    Dim TipoDoci As String = "FCT"
    Dim nCmds As New ComandasAllRead

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True; a call from the finalizer
            ' passes False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its resources if a component's
            ' Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
