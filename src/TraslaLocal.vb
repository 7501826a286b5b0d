''' <summary>
''' Quick transfer of one product between its own locations (local stock and deposits 1 to 10):
''' shows the stock of each and moves a quantity from one to another through the Stock class.
''' The product window prepares it with PrepararTodo before showing it.
''' </summary>
Public Class TraslaLocal
    Private Codigo As String = ""
    Private Medida As String = ""
    Private TipoProducto As Integer = 0

    ''' <summary>
    ''' The product to move: code, description, unit and product type (1 composite, which holds no
    ''' stock of its own).
    ''' </summary>
    Friend Sub PrepararTodo(ByVal ncodigo As String, ByVal ndescribe As String, ByVal nunidad As String, ByVal ntipo As Integer)
        Codigo = ncodigo
        Medida = nunidad
        TipoProducto = ntipo
        LblProducto.Text = ncodigo & "  " & ndescribe
        LblUnidad.Text = nunidad
    End Sub

    Private Sub TraslaLocal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UbicacionesLlenar(CmbDesde)
        UbicacionesLlenar(CmbHacia)
        CmbHacia.SelectedIndex = 1
        DbExistencias.Columns.Clear()
        DbExistencias.Columns.Add("ubica", "Ubicación")
        DbExistencias.Columns.Add("existe", "Existencia")
        DbExistencias.Columns(0).Width = 200
        DbExistencias.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Mostrar()
        If TipoProducto = 1 Then
            MsgBox("¡Un producto Compuesto no tiene existencias propias que trasladar!", MsgBoxStyle.Exclamation, Text)
            BtnTrasladar.Enabled = False
        End If
    End Sub

    Private Sub Mostrar()
        DbExistencias.Rows.Clear()
        Dim r As DataRow = ProductoLeer(Codigo)
        If r Is Nothing Then BtnTrasladar.Enabled = False : Exit Sub
        For i As Integer = 0 To 10
            DbExistencias.Rows.Add(DevGlobalUbicationSTR(i), My_Formati(NumeroDe(r(UbicacionCampo(i))), DevFormatoUnidadINT(Medida), 0))
        Next
    End Sub

    Private Sub BtnTrasladar_Click(sender As Object, e As EventArgs) Handles BtnTrasladar.Click
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        If cantidad <= 0 Then TxtCantidad.Focus() : Exit Sub
        If CmbDesde.SelectedIndex = CmbHacia.SelectedIndex Then
            MsgBox("¡El origen y el destino son la misma ubicación!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        Dim stk As New Stock
        If cantidad > stk.GET_ExistenceInUbicaTry(Codigo, CShort(CmbDesde.SelectedIndex)) Then
            MsgBox("¡No hay existencia suficiente en " & CmbDesde.Text & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If stk.Set_TRasladosEnviadosLocal(Codigo, cantidad, UbicacionSitio(CmbDesde.SelectedIndex)) <> 1 Then
            MsgBox("¡No se pudo realizar el traslado!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        stk.Set_TRasladosRecibidos(Codigo, cantidad, UbicacionSitio(CmbHacia.SelectedIndex))
        TxtCantidad.Text = ""
        Mostrar()
        MsgBox("¡Trasladado " & cantidad & " " & Medida & " de " & CmbDesde.Text & " a " & CmbHacia.Text & "!", MsgBoxStyle.Information, Text)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub TraslaLocal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The product window shows the stock it moved as soon as it is back.
        If invent.Visible AndAlso Codigo <> "" Then invent.FindProduct(Codigo)
        Dispose()
    End Sub
End Class
