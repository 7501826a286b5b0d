''' <summary>
''' Purchases of products: the header of a purchase is its lista_compras row (buy_codigo is the
''' control number that purchases and expenses share) and its lines are in its file (Compras
''' folder), in the grid layout of orders and receptions. A purchase is saved pending
''' (Buy_conforma 0) and applied (1): applying enters each line's quantity into its location
''' through the Stock class, takes the line's cost as the product's invoice cost, records the
''' supplier's debt when the purchase generates one, and marks the order or reception it came
''' from as applied. Lines come from the product search (lblllamada "Compras"), from an order
''' (ListOc Tag "11") or from a reception (ListOc Tag "14"). Opened with Tag = control number it
''' shows that purchase; LeerComprasPorAplicarCompletas applies every complete pending purchase
''' at the end of the day.
''' </summary>
Public Class compraspro
    Private NroControl As Integer = 0
    Private Aplicada As Boolean = False
    Private OrigenTipo As Integer = -1
    Private OrigenNro As Integer = 0

    Private Sub compraspro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TiposCompraGastosLlenar(CmbTipoDoc, CmbDeuda)
        UbicacionesLlenar(CmbUbica)
        ColumnasDocCompra(DbCompra, Mone.ToString)
        Nueva()
        If Val(If(Tag, "").ToString) > 0 Then
            CargarCompra(CInt(Val(Tag.ToString)))
            ' Opened to show a purchase: nothing to edit or start here.
            Bloquear(True)
            BtnNuevo.Enabled = False : BtnAbrir.Enabled = False
        End If
    End Sub

    Private Sub Nueva()
        NroControl = 0 : Aplicada = False : OrigenTipo = -1 : OrigenNro = 0
        LblControl.Text = "0"
        LblEstado.Text = "Por aplicar"
        txtnrordene.Text = ""
        TxtRif.Text = "" : TxtProveedor.Text = "" : LblIdProv.Text = "0"
        CmbTipoDoc.Text = TipoDocCompraGastosSTR(0)
        CmbDeuda.Text = DevolverDeudadefineSTR(1)
        TxtNumero.Text = "" : TxtNroControl.Text = "" : TxtTasa.Text = "0"
        If IsDate(Main.lblfecaja.Text) Then DtFecha.Value = CDate(Main.lblfecaja.Text) : DtVence.Value = DtFecha.Value
        DbCompra.Rows.Clear()
        LimpiarProducto()
        Bloquear(False)
        Totales()
        Text = "Compras de Productos"
    End Sub

    Private Sub Bloquear(ByVal si As Boolean)
        For Each t As TextBox In {TxtRif, TxtNumero, TxtNroControl, TxtTasa, txtsearch, txtcant, txtcosto}
            t.ReadOnly = si
        Next
        For Each c As Control In New Control() {CmbTipoDoc, CmbDeuda, CmbUbica, DtFecha, DtVence, BtnOrden, BtnRecepcion, BtnBuscar, BtnAgregarLinea, BtnQuitar, BtnGuardar, BtnAplicar}
            c.Enabled = Not si
        Next
    End Sub

    Private Sub LimpiarProducto()
        LblProducto.Text = "" : LblProducto.Tag = Nothing
        txtsearch.Text = "" : txtcant.Text = "" : txtcosto.Text = ""
    End Sub

    Private Sub Totales()
        Dim t() As Double = TotalesDocCompra(DbCompra)
        LblSubTotal.Text = "Sub Total " & My_Formati(t(0), decTot, 1) & " " & Mone.ToString
        LblImpuesto.Text = IVApais.ToString & " " & My_Formati(t(1), decTot, 1)
        LblTotal.Text = "Total " & My_Formati(t(2), decTot, 1) & " " & Mone.ToString
        LblTotal.Tag = t(2)
    End Sub

    ''' <summary>
    ''' Takes the product of the code as the one to add, with its invoice cost in the main
    ''' currency; a composite product is refused. False when there is no such product.
    ''' </summary>
    Friend Function Buscar_producto_enCompras(ByVal bfind As String, ByVal modo As Integer) As Boolean
        If Aplicada Then Return False
        Dim r As DataRow = ProductoParaDocCompra(bfind, "una Compra", Text)
        If r Is Nothing Then Return False
        txtsearch.Text = r("pcode").ToString
        LblProducto.Text = r("pdescribe").ToString.ToUpper
        LblProducto.Tag = r("pcode").ToString
        txtcosto.Text = My_Formati(ValorEnMonedaPrincipal(r, "pcostoreal"), decTot, 0)
        txtcant.Focus()
        Return True
    End Function

    Private Sub AgregarLinea()
        If LblProducto.Tag Is Nothing Then txtsearch.Focus() : Exit Sub
        Dim cantidad As Double = NumeroDe(txtcant.Text)
        If cantidad <= 0 Then txtcant.Focus() : Exit Sub
        Dim r As DataRow = ProductoLeer(CStr(LblProducto.Tag))
        If r Is Nothing Then Exit Sub
        AgregarLineaDocCompra(DbCompra, r, cantidad, NumeroDe(txtcosto.Text), CmbUbica.Text)
        LimpiarProducto()
        Totales()
        txtsearch.Focus()
    End Sub

    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) AndAlso Trim(txtsearch.Text) <> "" Then
            e.Handled = True
            Buscar_producto_enCompras(Trim(txtsearch.Text), 1)
        End If
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress, txtcosto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : AgregarLinea()
    End Sub

    Private Sub BtnAgregarLinea_Click(sender As Object, e As EventArgs) Handles BtnAgregarLinea.Click
        AgregarLinea()
    End Sub

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        BusquedaParaLlamada("Compras", Modal)
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbCompra.CurrentRow Is Nothing Then Exit Sub
        DbCompra.Rows.Remove(DbCompra.CurrentRow)
        Totales()
    End Sub

    Private Sub TxtRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRif.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Or TxtRif.ReadOnly Then Exit Sub
        e.Handled = True
        If ProveedorMostrar(TxtRif, TxtProveedor, LblIdProv, Text) Then TxtNumero.Focus()
    End Sub

#Region "Ordenes y recepciones"
    Private Sub BtnOrden_Click(sender As Object, e As EventArgs) Handles BtnOrden.Click
        ListOc.Tag = "11"
        ListOc.Preparic(0)
        ListOc.MdiParent = Main
        ListOc.Show()
    End Sub

    Private Sub BtnRecepcion_Click(sender As Object, e As EventArgs) Handles BtnRecepcion.Click
        ListOc.Tag = "14"
        ListOc.Preparic(1)
        ListOc.MdiParent = Main
        ListOc.Show()
    End Sub

    ''' <summary>
    ''' Takes the supplier and the lines of purchase order nro.
    ''' </summary>
    Friend Sub TraerOrdendeCompra(ByVal nro As Integer)
        TraerDocumento(0, nro)
    End Sub

    ''' <summary>
    ''' Takes the supplier, the document data and the received quantities of reception nro.
    ''' </summary>
    Friend Sub TraerOrdendeRecepcion(ByVal nro As Integer)
        TraerDocumento(1, nro)
    End Sub

    Private Sub TraerDocumento(ByVal tipo As Integer, ByVal nro As Integer)
        Dim nombre As String = If(tipo = 0, "La Orden de Compra ", "La Recepción ")
        If Aplicada Then Exit Sub
        Dim o As DataRow = OrdenCompraLeer(tipo, nro)
        If o Is Nothing Then
            MsgBox("¡No existe " & nombre & nro & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        Dim st As Integer = CInt(Val(o("ostatus").ToString))
        If st = 2 Or st = 4 Then
            MsgBox("¡" & nombre & nro & " está " & LoStatusOrdenCompraSTR(st) & "!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        Dim cab() As String = Nothing
        Dim lineas As List(Of String()) = LeerDocCompra(tipo, nro, cab)
        If lineas Is Nothing OrElse lineas.Count = 0 Then
            MsgBox("¡" & nombre & nro & " no tiene productos!", MsgBoxStyle.Exclamation, Text) : Exit Sub
        End If
        LblIdProv.Text = o("oidprov").ToString
        TxtRif.Text = o("orifprov").ToString
        TxtProveedor.Text = o("onombreprov").ToString.ToUpper
        If tipo = 1 Then
            If CmbTipoDoc.Items.Contains(cab(6)) Then CmbTipoDoc.Text = cab(6)
            TxtNumero.Text = If(cab(7), "")
            TxtNroControl.Text = If(cab(12), "")
        End If
        DbCompra.Rows.Clear()
        Dim faltan As String = ""
        For Each l As String() In lineas
            Dim r As DataRow = ProductoLeer(l(1))
            If r Is Nothing Then faltan &= " " & l(1) : Continue For
            ' A reception brings what was received; an order what was ordered.
            Dim cantidad As Double = If(tipo = 1 AndAlso IsNumeric(l(14)), NumeroDe(l(14)), NumeroDe(l(0)))
            If cantidad <= 0 Then Continue For
            Dim ubica As String = If(l(15), "")
            If ubica = "" Then ubica = DevGlobalUbicationSTR(0)
            AgregarLineaDocCompra(DbCompra, r, cantidad, NumeroDe(l(5)), ubica)
        Next
        If faltan <> "" Then MsgBox("¡No existen en el inventario:" & faltan & "!", MsgBoxStyle.Exclamation, Text)
        OrigenTipo = tipo : OrigenNro = nro
        txtnrordene.Text = nro
        Totales()
    End Sub
#End Region

#Region "Guardar, abrir y aplicar"
    Private Function MontoDeuda(ByVal total As Double, ByVal define As Integer, ByVal tasa As Double) As Double
        If define = 2 And tasa > 0 Then Return My_Formati(total / tasa, decTot, 0)
        Return total
    End Function

    ''' <summary>
    ''' Saves the purchase pending: its lista_compras row (a new control number for a new one)
    ''' and its line file. False, with the reason shown, when data is missing.
    ''' </summary>
    Private Function Guardar() As Boolean
        If Aplicada Then Return False
        If Val(LblIdProv.Text) = 0 Then MsgBox("¡Indique el proveedor!", MsgBoxStyle.Exclamation, Text) : TxtRif.Focus() : Return False
        If Trim(TxtNumero.Text) = "" Then MsgBox("¡Indique el número del documento!", MsgBoxStyle.Exclamation, Text) : TxtNumero.Focus() : Return False
        If DbCompra.Rows.Count = 0 Then MsgBox("¡La compra no tiene productos!", MsgBoxStyle.Exclamation, Text) : txtsearch.Focus() : Return False
        Dim define As Integer = DevolverDeudadefineINT(CmbDeuda.Text)
        Dim tasa As Double = NumeroDe(TxtTasa.Text)
        If define = 2 And tasa <= 0 Then MsgBox("¡Indique la tasa de cambio de la deuda!", MsgBoxStyle.Exclamation, Text) : TxtTasa.Focus() : Return False
        Dim repetida As DataTable = ConsultaParam("select buy_codigo from lista_compras where buy_numerof=@n and buy_idprov=@p and buy_codigo<>@c",
                                                  "@n", Trim(TxtNumero.Text), "@p", CInt(Val(LblIdProv.Text)), "@c", NroControl)
        If repetida.Rows.Count > 0 Then
            MsgBox("¡Ya está registrado el documento " & TxtNumero.Text & " de este proveedor (control " & repetida.Rows(0)(0).ToString & ")!", MsgBoxStyle.Exclamation, Text)
            Return False
        End If
        Totales()
        Dim total As Double = CDbl(LblTotal.Tag)
        Dim deuda As Double = MontoDeuda(total, define, tasa)
        Dim valores() As Object = {"@f", FechaFormatedYMD(DtFecha.Value), "@v", FechaFormatedYMD(DtVence.Value), "@n", Trim(TxtNumero.Text),
                                   "@p", CInt(Val(LblIdProv.Text)), "@pn", Strings.Left(TxtProveedor.Text, 70), "@d", TipoDocCompraGastosINT(CmbTipoDoc.Text),
                                   "@def", define, "@t", tasa, "@tot", total, "@aj", deuda, "@pag", If(define = 0, deuda, 0), "@c", NroControl}
        If NroControl = 0 Then
            NroControl = SiguienteControlCompras()
            valores(valores.Length - 1) = NroControl
            If Not EjecutaParam("INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_idprov,buy_provnombre,buy_doc,buy_define,buy_tasacambio,buy_total,buy_otrsaldoajustado,Buy_pagado,Buy_conforma) " &
                                "VALUES(@c,@f,@v,@n,@p,@pn,@d,@def,@t,@tot,@aj,@pag,0)", valores) Then
                NroControl = 0
                Return False
            End If
        Else
            If Not EjecutaParam("UPDATE lista_compras SET buy_fecha=@f,buy_fechaa=@v,buy_numerof=@n,buy_idprov=@p,buy_provnombre=@pn,buy_doc=@d,buy_define=@def," &
                                "buy_tasacambio=@t,buy_total=@tot,buy_otrsaldoajustado=@aj,Buy_pagado=@pag WHERE buy_codigo=@c AND Buy_conforma=0", valores) Then Return False
        End If
        ' Header fields in the positions of the receptions: control, date, supplier id, tax id,
        ' name, 6 document type, 7 number, 8 issue date, 12 control number, 13 status, 14 and 15
        ' the order or reception it came from.
        Dim cabecera As String = NroControl & "^" & DtFecha.Value.ToString("dd/MM/yyyy") & "^" & Val(LblIdProv.Text) & "^" & TxtRif.Text & "^" & TxtProveedor.Text & "^^" &
                                 CmbTipoDoc.Text & "^" & Trim(TxtNumero.Text) & "^" & DtFecha.Value.ToString("dd/MM/yyyy") & "^^^^" & Trim(TxtNroControl.Text) & "^0^" &
                                 OrigenNro & "^" & OrigenTipo
        If Not GuardaOrdenCompraoRecepction(2, DbCompra, NroControl, cabecera, "", "", "") Then Return False
        LblControl.Text = NroControl
        Text = "Compra Control # " & NroControl
        Return True
    End Function

    ''' <summary>
    ''' Shows purchase number nro, locked when it is applied. False when there is no such purchase.
    ''' </summary>
    Private Function CargarCompra(ByVal nro As Integer) As Boolean
        Dim t As DataTable = ConsultaParam("select * from lista_compras where buy_codigo=@c", "@c", nro)
        If t.Rows.Count = 0 Then
            MsgBox("¡No existe la compra con control " & nro & "!", MsgBoxStyle.Exclamation, Text)
            Return False
        End If
        Dim c As DataRow = t.Rows(0)
        Nueva()
        NroControl = nro
        LblControl.Text = nro
        Aplicada = Val(c("Buy_conforma").ToString) = 1
        LblEstado.Text = If(Aplicada, "Aplicada", "Por aplicar")
        LblIdProv.Text = c("buy_idprov").ToString
        TxtProveedor.Text = c("buy_provnombre").ToString.ToUpper
        Dim p As DataTable = ConsultaParam("select srif from proveedores where sproid=@i", "@i", CInt(Val(LblIdProv.Text)))
        If p.Rows.Count > 0 Then TxtRif.Text = p.Rows(0)("srif").ToString
        TxtNumero.Text = c("buy_numerof").ToString
        CmbTipoDoc.Text = TipoDocCompraGastosSTR(CInt(Val(c("buy_doc").ToString)))
        CmbDeuda.Text = DevolverDeudadefineSTR(CShort(Val(c("buy_define").ToString)))
        TxtTasa.Text = My_Formati(NumeroDe(c("buy_tasacambio")), decTot, 0)
        If IsDate(c("buy_fecha").ToString) Then DtFecha.Value = CDate(c("buy_fecha"))
        If IsDate(c("buy_fechaa").ToString) Then DtVence.Value = CDate(c("buy_fechaa"))
        Dim cab() As String = Nothing
        Dim lineas As List(Of String()) = LeerDocCompra(2, nro, cab)
        If lineas IsNot Nothing Then
            For Each l As String() In lineas
                DbCompra.Rows.Add(l.Take(16).Cast(Of Object).ToArray)
            Next
        End If
        TxtNroControl.Text = If(cab(12), "")
        OrigenNro = CInt(Val(cab(14)))
        OrigenTipo = If(cab(15) Is Nothing OrElse cab(15) = "", -1, CInt(Val(cab(15))))
        If OrigenNro > 0 Then txtnrordene.Text = OrigenNro
        Bloquear(Aplicada)
        Totales()
        Text = "Compra Control # " & nro
        Return True
    End Function

    ''' <summary>
    ''' Applies pending purchase nro: every product of its lines must exist; each line enters its
    ''' quantity at its location (Stock.Set_IncluirExcluirExistProducts, which also keeps the
    ''' movement and the entry) and sets the product's invoice cost; the purchase is marked
    ''' applied, its debt recorded and its order or reception marked applied. False when it
    ''' could not be applied.
    ''' </summary>
    Private Function AplicarCompra(ByVal nro As Integer) As Boolean
        Dim t As DataTable = ConsultaParam("select * from lista_compras where buy_codigo=@c and Buy_conforma=0", "@c", nro)
        If t.Rows.Count = 0 Then Return False
        Dim c As DataRow = t.Rows(0)
        Dim cab() As String = Nothing
        Dim lineas As List(Of String()) = LeerDocCompra(2, nro, cab)
        If lineas Is Nothing OrElse lineas.Count = 0 Then Return False
        Dim productos As New List(Of DataRow)
        For Each l As String() In lineas
            Dim r As DataRow = ProductoLeer(l(1))
            If r Is Nothing Then
                MsgBox("¡No existe el producto " & l(1) & " de la compra " & nro & "!", MsgBoxStyle.Exclamation, "Aplicar compra")
                Return False
            End If
            productos.Add(r)
        Next
        Dim numero As String = c("buy_numerof").ToString
        Dim proveedor As String = c("buy_provnombre").ToString
        Dim stk As New Stock
        Dim fallos As Integer = 0
        For i As Integer = 0 To lineas.Count - 1
            Dim l() As String = lineas(i)
            Dim cantidad As Double = NumeroDe(l(0))
            Dim costo As Double = NumeroDe(l(5))
            Dim dep(10) As Double
            dep(UbicacionIndice(If(l(15), ""))) = cantidad
            ' The movement's text is "Compra de " and the supplier, and its document the number,
            ' which is how the product's history finds this purchase again.
            If stk.Set_IncluirExcluirExistProducts(l(1), cantidad, 1, costo, dep(0), dep(1), dep(2), dep(3), dep(4), dep(5), dep(6), dep(7), dep(8), dep(9), dep(10),
                                                   "Compra de " & proveedor, numero, 0, nro) Then
                Dim costoProd As Double = PriceInDifMoneyDownS(costo, TasaMonedaProducto(productos(i)))
                EjecutaParam("UPDATE productos SET pchistoric=pcosto, pcostoreal=@cr, pcosto=@cr*(1+(pgastos+pdesc1)/100) WHERE pcode=@c", "@cr", costoProd, "@c", l(1))
            Else
                fallos += 1
            End If
        Next
        ' The purchases book reads the exempt amount, the taxed base and the tax of the lines.
        Dim exento As Double = 0, base As Double = 0, iva As Double = 0
        For Each l As String() In lineas
            If NumeroDe(l(10)) = 0 Then
                exento += NumeroDe(l(6))
            Else
                base += NumeroDe(l(6))
                iva += NumeroDe(l(10))
            End If
        Next
        EjecutaParam("UPDATE lista_compras SET Buy_conforma=1, buy_exento=@e, buy_base=@b, buy_iva=@i WHERE buy_codigo=@c",
                     "@e", exento, "@b", base, "@i", iva, "@c", nro)
        Dim define As Integer = CInt(Val(c("buy_define").ToString))
        If define > 0 Then
            Inst_CrearEditarDeudaSupplierxDocs(0, CByte(define), CInt(Val(c("buy_idprov").ToString)), nro, CByte(Val(c("buy_doc").ToString)), numero,
                                               FechaFormatedCustomFromYMD(c("buy_fecha")), FechaFormatedCustomFromYMD(c("buy_fechaa")), CByte(If(define = 2, 1, 0)),
                                               NumeroDe(c("buy_otrsaldoajustado")), 0, NumeroDe(c("buy_tasacambio")), 0, nro, "", 0, UsuarioEnMemoriaTemporal, 0, "Compra " & numero)
        End If
        Dim origen As Integer = CInt(Val(cab(14)))
        If origen > 0 And (cab(15) = "0" Or cab(15) = "1") Then
            EjecutaParam("UPDATE ordencyr SET ostatus=2 WHERE otipo=@t AND oidlist=@n", "@t", CInt(cab(15)), "@n", origen)
        End If
        If fallos > 0 Then MsgBox("¡" & fallos & " productos de la compra " & nro & " no recibieron su existencia!", MsgBoxStyle.Exclamation, "Aplicar compra")
        Return True
    End Function

    ''' <summary>
    ''' Applies every pending purchase that is complete (supplier, document number and lines) and
    ''' returns how many were applied.
    ''' </summary>
    Friend Function LeerComprasPorAplicarCompletas() As Integer
        Dim aplicadas As Integer = 0
        Dim t As DataTable = ConsultaParam("select buy_codigo from lista_compras where Buy_conforma=0 and buy_idprov>0 and buy_numerof<>'' order by buy_codigo")
        For Each r As DataRow In t.Rows
            If AplicarCompra(CInt(Val(r("buy_codigo").ToString))) Then aplicadas += 1
        Next
        Return aplicadas
    End Function

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If NroControl > 0 Then
            Seguro(118, "Editar compra sin aplicar # " & NroControl)
            If HRespA = False Then Exit Sub
        End If
        If Guardar() Then MsgBox("¡Compra guardada con el control " & NroControl & "!", MsgBoxStyle.Information, Text)
    End Sub

    Private Sub BtnAplicar_Click(sender As Object, e As EventArgs) Handles BtnAplicar.Click
        If MsgBox("¿Aplicar la compra al inventario?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Seguro(115, "Aplicar Compra de productos")
        If HRespA = False Then Exit Sub
        If Not Guardar() Then Exit Sub
        If AplicarCompra(NroControl) Then
            MsgBox("¡Compra " & NroControl & " aplicada al inventario!", MsgBoxStyle.Information, Text)
            CargarCompra(NroControl)
        End If
    End Sub

    Private Sub BtnAbrir_Click(sender As Object, e As EventArgs) Handles BtnAbrir.Click
        Dim nro As String = InputBox("Número de control de la compra", Text)
        If Val(nro) > 0 Then CargarCompra(CInt(Val(nro)))
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        Nueva()
    End Sub
#End Region

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If DbCompra.Rows.Count = 0 Then Exit Sub
        Dim tabla As DataTable = TablaDeGrid(DbCompra)
        tabla.Rows.Add(tabla.NewRow)
        tabla.Rows(tabla.Rows.Count - 1)(0) = LblTotal.Text
        ImprimirListado("Compra Control # " & LblControl.Text & "  " & TxtProveedor.Text & "  " & CmbTipoDoc.Text & " " & TxtNumero.Text, tabla)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub compraspro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
