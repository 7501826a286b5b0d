Imports MySql.Data.MySqlClient

''' <summary>
''' Pieces shared by the purchase and inventory windows: a product and a supplier read by code,
''' the stock locations (local stock and deposits 1 to 10), the product search opened for a
''' window, the next number of a document, and the purchase documents (orders, receptions and
''' purchases): their header in ordencyr and their lines in a file of their folder, one line per
''' row of the 16-column grid that RecepcInven builds.
''' </summary>
Partial Module ModMain

#Region "Productos y proveedores"
    ''' <summary>
    ''' The productos row of a code, or Nothing when there is none.
    ''' </summary>
    Friend Function ProductoLeer(ByVal codigo As String) As DataRow
        If Trim(codigo) = "" Then Return Nothing
        Dim t As DataTable = ConsultaParam("select * from productos where pcode=@c", "@c", Trim(codigo))
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)
    End Function

    ''' <summary>
    ''' The product of a code for a line of documento; Nothing, said in a message, when there is none or it is composite.
    ''' </summary>
    Friend Function ProductoParaDocCompra(ByVal codigo As String, ByVal documento As String, ByVal titulo As String) As DataRow
        Dim r As DataRow = ProductoLeer(codigo)
        If r Is Nothing Then
            MsgBox("¡No existe el producto " & codigo & "!", MsgBoxStyle.Exclamation, titulo)
        ElseIf Val(r("pden").ToString) = 1 Then
            MsgBox("¡No puede incluir un producto Compuesto en " & documento & "!", MsgBoxStyle.Exclamation, titulo)
            Return Nothing
        End If
        Return r
    End Function

    ''' <summary>
    ''' Total stock of a product row: local stock and the ten deposits.
    ''' </summary>
    Friend Function ExistenciaTotal(ByVal r As DataRow) As Double
        Dim total As Double = NumeroDe(r("pexiste"))
        For i As Integer = 1 To 10
            total += NumeroDe(r("pdeposito" & i))
        Next
        Return total
    End Function

    ''' <summary>
    ''' Rate of the currency a product is priced in (pmoneydif); 0 for the main currency.
    ''' </summary>
    Friend Function TasaMonedaProducto(ByVal r As DataRow) As Double
        Dim moneda As Integer = CInt(Val(r("pmoneydif").ToString))
        If moneda = 0 Then Return 0
        Return DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneda))
    End Function

    ''' <summary>
    ''' A cost or price column of a product row in the main currency.
    ''' </summary>
    Friend Function ValorEnMonedaPrincipal(ByVal r As DataRow, ByVal campo As String) As Double
        Return PriceInDifMoneyUPS(NumeroDe(r(campo)), TasaMonedaProducto(r))
    End Function

    ''' <summary>
    ''' The supplier (sproid, snombre, srif) whose tax id is rif, dots and dashes left out on both
    ''' sides; Nothing when there is none.
    ''' </summary>
    Friend Function ProveedorPorRif(ByVal rif As String) As DataRow
        Dim limpio As String = Replace(Replace(Trim(rif), ".", ""), "-", "")
        If limpio = "" Then Return Nothing
        Dim t As DataTable = ConsultaParam("select sproid, snombre, srif from proveedores where replace(replace(srif,'-',''),'.','')=@r", "@r", limpio)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)
    End Function

    ''' <summary>
    ''' Shows the supplier of the tax id typed in rif: its tax id in rif, its name in nombre and,
    ''' when id is given, its sproid in id. False, said in a message titled titulo, when there is none.
    ''' </summary>
    Friend Function ProveedorMostrar(ByVal rif As TextBox, ByVal nombre As TextBox, ByVal id As Label, ByVal titulo As String) As Boolean
        Dim p As DataRow = ProveedorPorRif(rif.Text)
        If p Is Nothing Then
            MsgBox("¡No existe el proveedor con el " & IDpais.ToString & " " & rif.Text & "!", MsgBoxStyle.Exclamation, titulo)
            Return False
        End If
        If id IsNot Nothing Then id.Text = p("sproid").ToString
        rif.Text = p("srif").ToString
        nombre.Text = p("snombre").ToString.ToUpper
        Return True
    End Function
#End Region

#Region "Ubicaciones"
    ''' <summary>
    ''' Fills a combo with the stock locations: index 0 is local stock, 1 to 10 the deposits.
    ''' </summary>
    Friend Sub UbicacionesLlenar(ByVal combo As ComboBox)
        combo.Items.Clear()
        For i As Integer = 0 To 10
            combo.Items.Add(DevGlobalUbicationSTR(i))
        Next
        combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Index of a location text: "Deposito 3" gives 3, local stock and any other text 0.
    ''' </summary>
    Friend Function UbicacionIndice(ByVal texto As String) As Integer
        If Strings.Left(texto, 9) = "Deposito " Then Return CInt(Val(Mid(texto, 10)))
        Return 0
    End Function

    ''' <summary>
    ''' The site code the Stock class takes: "EX" for local stock, "D1" to "D10" for a deposit.
    ''' </summary>
    Friend Function UbicacionSitio(ByVal indice As Integer) As String
        If indice <= 0 Or indice > 10 Then Return "EX"
        Return "D" & indice
    End Function

    ''' <summary>
    ''' The productos column that holds the stock of a location.
    ''' </summary>
    Friend Function UbicacionCampo(ByVal indice As Integer) As String
        If indice <= 0 Or indice > 10 Then Return "pexiste"
        Return "pdeposito" & indice
    End Function
#End Region

#Region "Busqueda y numeración"
    ''' <summary>
    ''' Opens the product search for a window: lblllamada names the window that gets the chosen
    ''' code. A window shown as a dialog opens it as a dialog, an MDI window as an MDI child.
    ''' </summary>
    Friend Sub BusquedaParaLlamada(ByVal llamada As String, ByVal modal As Boolean)
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = llamada
        Busqueda.Tladd.Enabled = True
        If modal Then
            Busqueda.ShowDialog()
        Else
            Busqueda.MdiParent = Main
            Busqueda.Show()
            Busqueda.TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Asks for a file and exports the grid's rows to it, tab separated, as the report windows do.
    ''' </summary>
    Friend Sub ExportarListado(ByVal grid As DataGridView, ByVal titulo As String)
        If grid.Rows.Count = 0 Then Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.Title = "Exportar " & titulo
        sfd.Filter = "Archivo de Excel (*.csv) |*.csv|Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If sfd.ShowDialog <> DialogResult.OK Then Exit Sub
        If ExportarReporteS(grid, titulo, sfd.FileName, "", vbTab, False) Then
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Else
            MsgBox("Imposible Exportar archivo", vbExclamation, "Exportar")
        End If
    End Sub

    ''' <summary>
    ''' Next control number of purchases and expenses, which share one sequence: one more than
    ''' the highest used in lista_compras and lista_gastos.
    ''' </summary>
    Friend Function SiguienteControlCompras() As Integer
        Return CInt(Math.Max(Val(VerificarEstabilidadCorre("compras")), Val(VerificarEstabilidadCorre("gastos")))) + 1
    End Function

    ''' <summary>
    ''' Fills the combos of a purchase or expense: the document types it can be and the debts it can generate.
    ''' </summary>
    Friend Sub TiposCompraGastosLlenar(ByVal tipos As ComboBox, ByVal deudas As ComboBox)
        tipos.Items.Clear()
        For Each i As Integer In {0, 5, 2, 3}
            tipos.Items.Add(TipoDocCompraGastosSTR(i))
        Next
        deudas.Items.Clear()
        For i As Short = 0 To 2
            deudas.Items.Add(DevolverDeudadefineSTR(i))
        Next
    End Sub
#End Region

#Region "Documentos de compra: ordenes, recepciones y compras"
    ''' <summary>
    ''' Folder of the line files: 0 purchase orders, 1 receptions, 2 purchases.
    ''' </summary>
    Friend Function CarpetaDocCompra(ByVal tipo As Integer) As String
        Dim subcarpeta As String = "OrdCom\"
        If tipo = 1 Then subcarpeta = "RecpMer\"
        If tipo = 2 Then subcarpeta = "Compras\"
        Dim carpeta As String = RutaMain.ToString & EmpFolder & subcarpeta
        If Not My.Computer.FileSystem.DirectoryExists(carpeta) Then My.Computer.FileSystem.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>
    ''' The 16 columns of an order, reception or purchase grid, as RecepcInven.PrepararColumnas
    ''' lays them out: 0 quantity, 1 code, 2 description, 3 tax, 4 presentation, 5 cost,
    ''' 6 subtotal, 7 unit, 8 product type, 9 package quantity, 10 tax amount, 11 empty,
    ''' 12 status, 13 check, 14 received quantity, 15 location.
    ''' </summary>
    Friend Sub ColumnasDocCompra(ByVal grid As DataGridView, ByVal moneda As String)
        grid.Columns.Clear()
        Dim titulos() As String = {"Cantidad", "Código", "Descripción", IVApais.ToString, "Presentación", "Costo " & moneda, "Sub Total " & moneda,
                                   "Tipo", "CCE", "Qty", "VTax", "Empty", "PR", "check", "Diferencia", "Ubicación"}
        For i As Integer = 0 To titulos.Length - 1
            grid.Columns.Add("c" & i, titulos(i))
        Next
        For Each i As Integer In {0, 5, 6, 14}
            grid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        grid.Columns(2).Width = 220
        For i As Integer = 8 To 13
            grid.Columns(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' The 16 cells of a line for a product row: quantity and unit cost in the document's
    ''' currency, the location it goes to or comes from.
    ''' </summary>
    Friend Function LineaDocCompra(ByVal r As DataRow, ByVal cantidad As Double, ByVal costo As Double, ByVal ubicacion As String) As Object()
        Dim medida As String = r("pmedida").ToString
        Dim subtotal As Double = cantidad * costo
        Dim impuesto As String = DevTaxNameSTR(CInt(Val(r("piva").ToString)))
        Dim vtax As Double = subtotal * DevTaxNowValorDbl(impuesto) / 100
        Return New Object() {My_Formati(cantidad, DevFormatoUnidadINT(medida), 0), r("pcode").ToString.ToUpper, r("pdescribe").ToString, impuesto,
                             r("pmedempaque").ToString, My_Formati(costo, decTot, 0), My_Formati(subtotal, decTot, 0), medida,
                             CInt(Val(r("pden").ToString)), NumeroDe(r("pempaque")), My_Formati(vtax, decTot, 0), "", "0", "0", "", ubicacion}
    End Function

    ''' <summary>
    ''' Adds a product line to an order or purchase grid; a line of the same code and location
    ''' takes the quantity and the new cost instead.
    ''' </summary>
    Friend Sub AgregarLineaDocCompra(ByVal grid As DataGridView, ByVal r As DataRow, ByVal cantidad As Double, ByVal costo As Double, ByVal ubicacion As String)
        For i As Integer = 0 To grid.Rows.Count - 1
            If CStr(grid.Item(1, i).Value) = r("pcode").ToString.ToUpper And CStr(If(grid.Item(15, i).Value, "")) = ubicacion Then
                cantidad += NumeroDe(grid.Item(0, i).Value)
                grid.Rows(i).SetValues(LineaDocCompra(r, cantidad, costo, ubicacion))
                Exit Sub
            End If
        Next
        grid.Rows.Add(LineaDocCompra(r, cantidad, costo, ubicacion))
    End Sub

    ''' <summary>
    ''' Subtotal, tax and total of an order, reception or purchase grid.
    ''' </summary>
    Friend Function TotalesDocCompra(ByVal grid As DataGridView) As Double()
        Dim subtotal As Double = 0, impuesto As Double = 0
        For i As Integer = 0 To grid.Rows.Count - 1
            subtotal += NumeroDe(grid.Item(6, i).Value)
            impuesto += NumeroDe(grid.Item(10, i).Value)
        Next
        Return New Double() {subtotal, impuesto, subtotal + impuesto}
    End Function

    ''' <summary>
    ''' Writes the line file of an order (tipo 0), reception (1) or purchase (2) number nro: a
    ''' header line "*" with the "^" fields of cabeceraA and cabeceraB, two "~" lines with the
    ''' footer and the other headers, and a "{" line per grid row with its cells separated by tabs.
    ''' </summary>
    Friend Function GuardaOrdenCompraoRecepction(ByVal tipo As Integer, ByVal grid As DataGridView, ByVal nro As Integer, ByVal cabeceraA As String,
                                                 ByVal cabeceraB As String, ByVal pie As String, ByVal otrasCabeceras As String) As Boolean
        If nro <= 0 Then Return False
        Dim archivo As String = CarpetaDocCompra(tipo) & nro & ".Ddo"
        Try
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("*" & cabeceraA & cabeceraB)
            sb.AppendLine("~" & Replace(pie, vbCrLf, " "))
            sb.AppendLine("~" & Replace(otrasCabeceras, vbCrLf, " "))
            For i As Integer = 0 To grid.Rows.Count - 1
                If grid.Rows(i).IsNewRow Then Continue For
                Dim celdas As New List(Of String)
                For c As Integer = 0 To grid.Columns.Count - 1
                    celdas.Add(Replace(If(grid.Item(c, i).Value, "").ToString, vbTab, " "))
                Next
                sb.AppendLine("{" & String.Join(vbTab, celdas))
            Next
            ' Without a byte order mark: RecepcInven reads the header line back with LineInput,
            ' which would take the mark as the line's first character.
            My.Computer.FileSystem.WriteAllText(archivo, sb.ToString, False, New System.Text.UTF8Encoding(False))
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el documento " & nro & "!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Guardar documento")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the line file of an order, reception or purchase: the header fields (at least 20)
    ''' go to cabecera, and each line comes back with at least 16 cells. Nothing when the file
    ''' is not there.
    ''' </summary>
    Friend Function LeerDocCompra(ByVal tipo As Integer, ByVal nro As Integer, ByRef cabecera() As String) As List(Of String())
        Dim archivo As String = CarpetaDocCompra(tipo) & nro & ".Ddo"
        cabecera = New String(19) {}
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return Nothing
        Dim lineas As New List(Of String())
        For Each linea As String In IO.File.ReadAllLines(archivo)
            If Strings.Left(linea, 1) = "*" Then
                Dim h() As String = Split(Mid(linea, 2), "^")
                For i As Integer = 0 To Math.Min(h.Length, 20) - 1
                    cabecera(i) = h(i)
                Next
            ElseIf Strings.Left(linea, 1) = "{" Then
                Dim c() As String = Split(Mid(linea, 2), vbTab)
                If c.Length < 16 Then ReDim Preserve c(15)
                lineas.Add(c)
            End If
        Next
        Return lineas
    End Function

    ''' <summary>
    ''' Creates the ordencyr row of an order (tipo 0) or reception (tipo 1) number nro: date,
    ''' supplier, currency, status and document type.
    ''' </summary>
    Friend Function CrearOrdenesOCandMore(ByVal tipo As Integer, ByVal nro As Integer, ByVal fecha As String, ByVal idprov As Integer, ByVal rif As String,
                                          ByVal nombre As String, ByVal moneda As Integer, ByVal status As Integer, ByVal tipodoc As Integer) As Boolean
        Return EjecutaParam("INSERT INTO ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) VALUES(@t,@n,@f,@i,@r,@nom,@m,@s,@d)",
                            "@t", tipo, "@n", nro, "@f", FechaFormatedYMD(fecha), "@i", idprov, "@r", Replace(rif, "'", ""),
                            "@nom", Strings.Left(Replace(nombre, "'", ""), 70), "@m", moneda, "@s", status, "@d", tipodoc)
    End Function

    ''' <summary>
    ''' The ordencyr row of an order or reception, or Nothing.
    ''' </summary>
    Friend Function OrdenCompraLeer(ByVal tipo As Integer, ByVal nro As Integer) As DataRow
        Dim t As DataTable = ConsultaParam("select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo=@t and oidlist=@n",
                                           "@t", tipo, "@n", nro)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)
    End Function
#End Region

End Module
