''' <summary>
''' Entry of stock of one product outside a purchase: a quantity at a unit cost enters the chosen
''' location through Stock.Set_IncluirExcluirExistProducts, which also keeps the movement and
''' the entry. The product window prepares it with PrepararTodo before showing it.
''' </summary>
Public Class Entradasinv
    Private Codigo As String = ""
    Private Medida As String = ""

    ''' <summary>
    ''' The product: code, unit, full cost, price 1 and currency as the product window shows
    ''' them, and its description.
    ''' </summary>
    Friend Sub PrepararTodo(ByVal ncodigo As String, ByVal nunidad As String, ByVal ncosto As String, ByVal nprecio As String, ByVal nmoneda As String, ByVal ndescribe As String)
        Codigo = ncodigo
        Medida = nunidad
        LblProducto.Text = ncodigo & "  " & ndescribe
        LblUnidad.Text = nunidad
        TxtCosto.Text = My_Formati(NumeroDe(ncosto), decTot, 0)
        LblMoneda.Text = nmoneda
        LblPrecio.Text = "Precio 1: " & nprecio & " " & nmoneda
        TxtCantidad.Text = ""
        TxtDetalle.Text = ""
    End Sub

    Private Sub Entradasinv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UbicacionesLlenar(CmbUbica)
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        If cantidad <= 0 Then TxtCantidad.Focus() : Exit Sub
        Dim costo As Double = NumeroDe(TxtCosto.Text)
        ' The movement's cost goes in the main currency.
        If LblMoneda.Text <> Mone.ToString Then costo = PriceInDifMoneyUPS(costo, DevMonedaValorcambioInternaDBL(LblMoneda.Text))
        Dim dep(10) As Double
        dep(CmbUbica.SelectedIndex) = cantidad
        Dim detalle As String = "Entrada de existencia"
        If Trim(TxtDetalle.Text) <> "" Then detalle &= " " & Trim(TxtDetalle.Text)
        Dim stk As New Stock
        If stk.Set_IncluirExcluirExistProducts(Codigo, cantidad, 1, costo, dep(0), dep(1), dep(2), dep(3), dep(4), dep(5), dep(6), dep(7), dep(8), dep(9), dep(10),
                                               detalle, "ENTRADA", 0, 0) Then
            InformaAlModificarInventario(Main.lblfecaja.Text, 0, Codigo, LblProducto.Text, cantidad, 0, costo, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text),
                                         detalle, UsuarioEnMemoriaTemporal, YoSoy, False, 0)
            MsgBox("¡Ingresado " & cantidad & " " & Medida & " en " & CmbUbica.Text & "!", MsgBoxStyle.Information, Text)
            Close()
        Else
            MsgBox("¡No se pudo dar entrada al producto!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Entradasinv_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The product window shows the new stock as soon as it is back.
        If invent.Visible AndAlso Codigo <> "" Then invent.FindProduct(Codigo)
        Dispose()
    End Sub
End Class
