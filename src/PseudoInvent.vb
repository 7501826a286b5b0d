''' <summary>
''' Alternate codes of a product (table pseudoprod): a code read at the sale (pcodeasoc) that
''' sells the product (pcodemain) with its own description, a quantity multiplier (pqtyby) and
''' the price level it takes (priceunit: 0 the price the sale takes anyway, 1 to 4 price 1 to 4). The
''' product window prepares it with PrepareEntornoDatos.
''' </summary>
Public Class PseudoInvent
    Private Codigo As String = ""

    ''' <summary>
    ''' The product whose alternate codes are shown; nmodo 0 is the product window's.
    ''' </summary>
    Friend Sub PrepareEntornoDatos(ByVal ncodigo As String, ByVal ndescribe As String, ByVal nmodo As Integer)
        Codigo = ncodigo
        LblProducto.Text = ncodigo & "  " & ndescribe
        TxtDescribe.Text = ndescribe
    End Sub

    Private Sub PseudoInvent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbPrecio.Items.Clear()
        CmbPrecio.Items.AddRange(New Object() {"Precio del producto", "Precio 1", "Precio 2", "Precio 3", "Precio 4"})
        CmbPrecio.SelectedIndex = 0
        DbPseudo.Columns.Clear()
        For Each t As String In {"Código alterno", "Descripción", "Cantidad", "Precio"}
            DbPseudo.Columns.Add("c" & DbPseudo.Columns.Count, t)
        Next
        DbPseudo.Columns(1).Width = 260
        Cargar()
    End Sub

    Private Sub Cargar()
        DbPseudo.Rows.Clear()
        Dim t As DataTable = ConsultaParam("select pcodeasoc, pdescribeextra, pqtyby, priceunit from pseudoprod where pcodemain=@c order by pcodeasoc", "@c", Codigo)
        For Each r As DataRow In t.Rows
            DbPseudo.Rows.Add(r("pcodeasoc").ToString, r("pdescribeextra").ToString, NumeroDe(r("pqtyby")), CmbPrecio.Items(Math.Max(0, Math.Min(4, CInt(Val(r("priceunit").ToString))))))
        Next
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Dim alterno As String = Trim(TxtAlterno.Text)
        If alterno = "" Or Codigo = "" Then TxtAlterno.Focus() : Exit Sub
        Dim cantidad As Double = NumeroDe(TxtCantidad.Text)
        If cantidad <= 0 Then TxtCantidad.Focus() : Exit Sub
        ' A code already taken by a product or by another alternate code would be ambiguous at the sale.
        If ProductoLeer(alterno) IsNot Nothing OrElse ConsultaParam("select pcodemain from pseudoprod where pcodeasoc=@a", "@a", alterno).Rows.Count > 0 Then
            MsgBox("¡El código " & alterno & " ya está en uso!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        If EjecutaParam("INSERT INTO pseudoprod(pcodeasoc,pcodemain,pdescribeextra,pqtyby,priceunit) VALUES(@a,@c,@d,@q,@p)", "@a", alterno, "@c", Codigo,
                        "@d", Trim(TxtDescribe.Text), "@q", cantidad, "@p", CmbPrecio.SelectedIndex) Then
            TxtAlterno.Text = "" : TxtCantidad.Text = "1"
            Cargar()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If DbPseudo.CurrentRow Is Nothing Then Exit Sub
        Dim alterno As String = CStr(DbPseudo.Item(0, DbPseudo.CurrentRow.Index).Value)
        If MsgBox("¿Eliminar el código alterno " & alterno & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        If EjecutaParam("DELETE FROM pseudoprod WHERE pcodeasoc=@a AND pcodemain=@c", "@a", alterno, "@c", Codigo) Then Cargar()
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub PseudoInvent_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
