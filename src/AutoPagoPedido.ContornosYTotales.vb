' Attaches up to three side items ("contornos") to an order line, redraws the order grid,
' recomputes the sale totals and checks a searched code against products and pseudo codes. The db1
' grid holds the loaded order. CargarVisual copies it into the DbItems display grid, and
' AutosumaFac reads db1 columns to fill every total label before handing off to SumaPagos.
' ContornearHere reads the Tag of ct1 to ct3 for each slot. It takes the dialog answer from the
' shared DFactureAnswerSTR, and it sends results to ModMain using the place and account labels
' that RecargarItems also uses to reload the order.
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

#Region "Includer"
    ''' <summary>
    ''' Each slot's Tag picks the mode: 0 skips the slot, 1 opens the ContornosI dialog, and 2 looks
    ''' up the fixed name in the slot's Text. Whatever the modes, the three results (empty when
    ''' skipped or rejected) go in one call to IncluirContornoItem.
    ''' </summary>
    Private Sub ContornearHere(iTemSign As String)
        ' When all three slots are 0, IncluirContornoItem is not called at all.
        If Val(ct1.Tag) = 0 And Val(ct2.Tag) = 0 And Val(ct3.Tag) = 0 Then Exit Sub 'nada que contornear
        'JUNTAR EN ADICIONAR
        Dim adicionartodo_0 As String = ""
        Dim adicionartodo_1 As String = ""
        Dim adicionartodo_2 As String = ""
        '----
        If Val(ct1.Tag) <> 0 Then
            ' lblcontorno doubles as the working name for the current slot; clearing it stops an
            ' earlier slot's name from being applied again.
            lblcontorno.Text = ""
            Dim lprecioIcont As String = ""
            Dim ltax As String = ""
            If Val(ct1.Tag) = 1 Then  'SI PUEDE AGREGAR NUEVOS CONTORNOS
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                ' The dialog answer is read as name|tax|price; an answer with fewer than three
                ' fields leaves lblcontorno empty, so the slot is skipped.
                Dim DatoCont() As String = DFactureAnswerSTR.ToString.Split("|")
                If DatoCont.Length > 2 Then
                    lblcontorno.Text = DatoCont(0)
                    ltax = DatoCont(1)
                    lprecioIcont = DatoCont(2)
                End If
            ElseIf Val(ct1.Tag) = 2 Then  'NO PUEDE AGREGAR NUEVOS CONTORNOS 
                ' The lookup answer has the price at index 1 and the tax at index 2, the reverse
                ' of the dialog answer.
                Dim ldato() As String = ModMain.TraerComTorno(ct1.Text).Split("|")
                If ldato.Length > 2 Then
                    lblcontorno.Text = ct1.Text
                    lprecioIcont = ldato(1)
                    ltax = ldato(2)
                End If
            End If
            If lblcontorno.Text <> "" Then
                ' Example: name "A", price "2.50", tax "T" and Tag 1 give "A|2.50|T|1|", checked
                ' with the quantity in txtcant.
                If ModMain.AplicarCont(lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct1.Tag & "|", txtcant.Text) = True Then
                    adicionartodo_0 = lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct1.Tag & "|"
                Else 'EXISTE, ADVERTIR

                End If
            End If
        End If
        ' Same steps as slot 1, using ct2.
        If Val(ct2.Tag) <> 0 Then
            lblcontorno.Text = ""
            Dim lprecioIcont As String = ""
            Dim ltax As String = ""
            If Val(ct2.Tag) = 1 Then  'SI PUEDE AGREGAR NUEVOS CONTORNOS
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                Dim DatoCont() As String = DFactureAnswerSTR.ToString.Split("|")
                If DatoCont.Length > 2 Then
                    lblcontorno.Text = DatoCont(0)
                    ltax = DatoCont(1)
                    lprecioIcont = DatoCont(2)
                End If
            ElseIf Val(ct2.Tag) = 2 Then  'NO PUEDE AGREGAR NUEVOS CONTORNOS 
                Dim ldato() As String = ModMain.TraerComTorno(ct2.Text).Split("|")
                If ldato.Length > 2 Then
                    lblcontorno.Text = ct2.Text
                    lprecioIcont = ldato(1)
                    ltax = ldato(2)
                End If
            End If
            If lblcontorno.Text <> "" Then
                If ModMain.AplicarCont(lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct2.Tag & "|", txtcant.Text) = True Then
                    adicionartodo_1 = lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct2.Tag & "|"
                Else 'EXISTE, ADVERTIR

                End If
            End If
        End If
        ' Same steps as slot 1, using ct3.
        If Val(ct3.Tag) <> 0 Then
            lblcontorno.Text = ""
            Dim lprecioIcont As String = ""
            Dim ltax As String = ""
            If Val(ct3.Tag) = 1 Then  'SI PUEDE AGREGAR NUEVOS CONTORNOS
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                Dim DatoCont() As String = DFactureAnswerSTR.ToString.Split("|")
                If DatoCont.Length > 2 Then
                    lblcontorno.Text = DatoCont(0)
                    ltax = DatoCont(1)
                    lprecioIcont = DatoCont(2)
                End If
            ElseIf Val(ct3.Tag) = 2 Then  'NO PUEDE AGREGAR NUEVOS CONTORNOS 
                Dim ldato() As String = ModMain.TraerComTorno(ct3.Text).Split("|")
                If ldato.Length > 2 Then
                    lblcontorno.Text = ct3.Text
                    lprecioIcont = ldato(1)
                    ltax = ldato(2)
                End If
            End If
            If lblcontorno.Text <> "" Then
                If ModMain.AplicarCont(lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct3.Tag & "|", txtcant.Text) = True Then
                    adicionartodo_2 = lblcontorno.Text & "|" & lprecioIcont & "|" & ltax & "|" & ct3.Tag & "|"
                End If
            End If
        End If

        ' The place type name and account number are converted by ModMain before the item is
        ' stored.
        ModMain.IncluirContornoItem(iTemSign, adicionartodo_0, adicionartodo_1, adicionartodo_2, Val(lblNroPlace.Text), ModMain.DevTiposPuestosINT(lblTipoPlace.Text), ModMain.DevNumeroCuentaAjustadoInt(Val(lblCuentaNumero.Text)))
    End Sub
    'Visualizar por sujetado en agregado en las tablas internas
    Public Sub RecargarItems()
        ' db1 must be reloaded first, because both CargarVisual and AutosumaFac read it.
        Dim tipoplace As Integer = ModMain.DevTiposPuestosINT(lblTipoPlace.Text)
        CargarSuPedido(True, tipoplace, Val(lblNroPlace.Text), ModMain.DevNumeroCuentaAjustadoInt(Val(lblCuentaNumero.Text)))
        CargarVisual()
        AutosumaFac()
    End Sub
    'Visualizar la grilla
    Public Sub CargarVisual()
        ' DbItems is rebuilt from scratch with one row per db1 row, so it always mirrors db1.
        DbItems.Rows.Clear()
        For i = 0 To db1.Rows.Count - 1
            Dim codigo As String = db1.Item(1, i).Value
            ' The tax value is stored as a Byte, so a value above 255 raises an overflow on
            ' conversion.
            Dim tax As Byte = Val(db1.Item(8, i).Value)
            Dim yesExento As String = db1.Item(26, i).Value

            'Verificacion 
            Dim LocalImage As System.Drawing.Bitmap = Nothing
            Try
                ' A picture named after the product code is loaded from the company Data folder,
                ' with a built-in image as the fallback. Any error leaves the cell without an
                ' image instead of stopping the loop.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & codigo & ".jpg") = True Then LocalImage = Returnimage(codigo, RutaMain.ToString & EmpFolder & "Data\", ".jpg") Else LocalImage = My.Resources.productx
            Catch ex As Exception
                LocalImage = Nothing
            End Try
            '---0--- |1|SR-3|----- ---2-----||--3--|| -4|
            DbItems.Rows.Add(LocalImage, db1.Item(2, i).Value, db1.Item(3, i).Value, db1.Item(4, i).Value, db1.Item(0, i).Value, codigo, tax, yesExento, My.Resources.editchek, My.Resources.cross, My.Resources.panContorno, My.Resources.comment, My.Resources.script_lightning)
            ' Each new row gets the configured height as soon as it is added.
            DbItems.Rows(DbItems.RowCount - 1).Height = sizeItemsGrid
        Next
    End Sub
#End Region

#Region "VerificadorDeDisponibilidad"
    Private Sub ReportarInicidencia()
        ' Sends the current type, code, description, quantity and order number shown on the form.
        ModMain.ReportarInicidencia(lbltipe1.Text, LblCode.Text, lblfind.Text, txtcant.Text, lblPedido.Text)
    End Sub

#End Region

#Region "Complementos de funciones"

    ''' <summary>
    ''' Returns False when some db1 row has the same code in column 1 and the same type in column
    ''' 13, and True otherwise. Example: with a row "100" of type 2, ("100", 2) gives False and
    ''' ("100", 1) gives True.
    ''' </summary>
    Public Function ComprobarCodigo(ecod As String, etipol As Int16) As Boolean
        ComprobarCodigo = False
        ' An empty code counts as not present and returns True without scanning.
        If ecod = "" Then Return True
        Dim i As Integer
        'Si encuentra el codigo retornar false
        For i = 0 To db1.Rows.Count - 1
            ' The loop does not stop early; any matching row sets the result.
            If db1.Item(1, i).Value = ecod And Val(db1.Item(13, i).Value) = etipol Then ComprobarCodigo = True
        Next
        If ComprobarCodigo = True Then Return False Else Return True
    End Function
    '============================== VISUALIZAR DATAGRID EN FACTURACION
    Friend Sub AutosumaFac()
        Dim totaliva1 As Double, MiCantItems As Double, MiCantBase As Double,
            totaliva2 As Double, totaliva3 As Double,
            totaliva4 As Double, otraimp As Double, SSTotal As Double,
            TotalLocal As Double, midesc As Double, minuteserv As Double

        ' Column 4 is summed as it stands, without multiplying by quantity, and goes into one of
        ' four buckets by matching the tax name in column 5. Unmatched names go to otraimp.
        For n As Int16 = 0 To db1.Rows.Count - 1
            'Acumula cantidad de items en datagrid
            Dim precio As Double = 0
            ' Non-numeric cells count as 0 here and for quantity and cost below.
            If IsNumeric(db1.Item(4, n).Value) = True Then
                precio = db1.Item(4, n).Value
            End If
            If db1.Item(5, n).Value = DevTaxNameSTR(1) Then
                totaliva1 += precio
            ElseIf db1.Item(5, n).Value = DevTaxNameSTR(2) Then
                totaliva2 += precio
            ElseIf db1.Item(5, n).Value = DevTaxNameSTR(3) Then
                totaliva3 += precio
            ElseIf db1.Item(5, n).Value = DevTaxNameSTR(4) Then
                totaliva4 += precio
            Else
                otraimp += precio
            End If
            Dim CantArtiulos As Double = 0
            'Cantidad
            If IsNumeric(db1.Item(0, n).Value) = True Then
                CantArtiulos = db1.Item(0, n).Value
            End If
            MiCantItems += CantArtiulos
            'Costo
            Dim unicostow As Double = 0
            If IsNumeric(db1.Item(9, n).Value) = True Then
                unicostow = db1.Item(9, n).Value
            End If
            ' The cost base is unit cost (column 9) times quantity (column 0).
            MiCantBase = MiCantBase + (unicostow * CantArtiulos)
            'Pintar de rojo los codigos no existentes
            If db1.Item(12, n).Value <> "" _
                Or db1.Item(13, n).Value <> "" _
                Or db1.Item(14, n).Value <> "" Then
                ' A row is painted coral when any of columns 12, 13 or 14 holds text.
                ColorearUnaLinea(db1, n, Color.LightCoral)
            Else
                ColorearUnaLinea(db1, n, Color.White)
            End If
        Next
        ColorearInterFilas(db1, Color.Gainsboro)
        'SUMA TOTAL GENERAL (divisasGRANMayor)
        SSTotal = My_Formati((totaliva1 + totaliva2 + totaliva3 + totaliva4 + otraimp), decTot, 0)
        'MODIFICAR PRECIOS POR DESCUENTO
        midesc = lblmidesc.Text
        '>>>>>>>>>>>>>>>>> PASO 1
        Dim DescuentosHechosenBase(5) As Double
        ' The discount percent applies to each bucket separately. Example: bucket 100 with 10%
        ' gives 10 off, leaving 90.
        DescuentosHechosenBase(0) = totaliva1 * midesc / 100
        DescuentosHechosenBase(1) = totaliva2 * midesc / 100
        DescuentosHechosenBase(2) = totaliva3 * midesc / 100
        DescuentosHechosenBase(3) = totaliva4 * midesc / 100
        DescuentosHechosenBase(4) = otraimp * midesc / 100
        '"......@@ 2
        totaliva1 = My_Formati(totaliva1 - DescuentosHechosenBase(0), decTot, 0)
        totaliva2 = My_Formati(totaliva2 - DescuentosHechosenBase(1), decTot, 0)
        totaliva3 = My_Formati(totaliva3 - DescuentosHechosenBase(2), decTot, 0)
        totaliva4 = My_Formati(totaliva4 - DescuentosHechosenBase(3), decTot, 0)
        otraimp = My_Formati(otraimp - DescuentosHechosenBase(4), decTot, 0)
        'acumulado del iva (.iMP)
        Dim v1 As Double = My_Formati(totaliva1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0)
        Dim v2 As Double = My_Formati(totaliva2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0)
        Dim v3 As Double = My_Formati(totaliva3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0)
        '2.4

        Dim SubTotalNK As Double = My_Formati((totaliva1 + totaliva2 + totaliva3 + totaliva4), decTot, 0)
        Dim totalimp As Double = My_Formati((v1 + v2 + v3), decTot, 0)

        ' The discounted base before tax; the service charge is computed on it.
        Dim mTotal As Double = My_Formati(SubTotalNK + otraimp, decTot, 0)
        'Aplicar Servicio si lo amerita
        minuteserv = lblmiserv.Text
        ' Reset first so a place without service shows 0.
        lblporser.Text = 0
        Dim midservC As Double = 0
        ' And binds tighter than Or, so each place type is paired with its own switch.
        If ((lblTipoPlace.Text = "Mesa") And (YesMes = True) _
            Or (lblTipoPlace.Text = "Barra") And (YesBar = True) _
            Or (lblTipoPlace.Text = "Delivery") And (YesDeliv = True)) Then
            If minuteserv > 0 Then
                lblporser.Text = minuteserv
                ' Example: base 90 with 10% service gives 9.
                midservC = My_Formati((mTotal *
                    Format(CDbl(lblporser.Text), "00.00")) / 100, decTot, 0)
            End If
        End If
        '--- APLICACIONES ------- "  
        '2.17
        lblb1.Text = My_Formati(totaliva1, decTot, 1)
        lblb2.Text = My_Formati(totaliva2, decTot, 1)
        lblb3.Text = My_Formati(totaliva3, decTot, 1)
        lblb4.Text = My_Formati(totaliva4, decTot, 1)
        lblex.Text = My_Formati(otraimp, decTot, 1)
        ' The subtotal label shows the sum before discount, not the discounted bases.
        lblSubTotal.Text = My_Formati(SSTotal, decTot, 1)
        lbli1.Text = My_Formati(v1, decTot, 1)
        lbli2.Text = My_Formati(v2, decTot, 1)
        lbli3.Text = My_Formati(v3, decTot, 1)
        Lblprd.Text = My_Formati(midesc, decTot, 0)
        LblDesc1.Text = My_Formati(DescuentosHechosenBase(0) + DescuentosHechosenBase(1) + DescuentosHechosenBase(2) + DescuentosHechosenBase(3) + DescuentosHechosenBase(4), decTot, 1)
        lblserv1.Text = My_Formati(midservC, decTot, 1)

        lblcostos.Text = My_Formati(MiCantBase, decTot, 0)
        'Verificar si hubo otro impuesto si se añadio Cargar el IGTF al total
        Dim inIgt As Double = 0
        ' IGTF is added only when its label holds a number.
        If IsNumeric(lblIgtf.Text) = True Then inIgt = lblIgtf.Text
        ' Example: base 90, tax 14.4, service 9 and no IGTF give 113.4.
        TotalLocal = SubTotalNK + otraimp + totalimp + midservC + inIgt
        'TOTAL 
        lblTotalVenta.Text = My_Formati(TotalLocal, decTot, 1)
        'TOTALES GENERALES Y DIVISAS----------------------------------
        lblTotalArticulos.Text = FormatearTotalesenCantidades(My_Formati(MiCantItems, 3, 1)) 'total de items
        LblTotalMain.Text = Mone.ToString & " " & My_Formati(TotalLocal, decTot, 1)
        'PRECIOS EN EVIDENCIA DE PAGO
        lblPayFinal.Text = Mone.ToString & " " & My_Formati(TotalLocal, decTot, 1)
        ' Cleared so foreign amounts from an earlier run disappear when the second currency is
        ' off.
        lblPayfinalDiv.Text = ""
        lblTotalMainDiv.Text = ""
        'Precio de la factura en moneda
        If PvpEnOtraMOneda = True Then
            'PRECIOS EN EVIDENCIA DE PAGO
            lblTotalMainDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(TotalLocal, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1)
            lblPayfinalDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(TotalLocal, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1)
        End If
        'verificar si hay items en la tabla para activar pagos
        If db1.RowCount > 0 Then
            ' Payment is enabled only while the order has rows.
            TbPay.Enabled = True
        Else
            TbPay.Enabled = False
        End If
        ' Runs after every total label has been set.
        SumaPagos()
    End Sub
#End Region

#Region "Estrategia de verificacion y adicion"

    ''' <summary>
    ''' First tries the text as a product code, then as a pseudo code. For a pseudo code, the
    ''' product behind it is looked up and the pseudo code's text is added to the description.
    ''' </summary>
    Friend Function BuscaPorProductos(Bfind As String) As Boolean
        Dim isEmpty As Boolean = False
        'Limpiar las variables globales de incremento en pseudo codigos
        PrecioiPseudo = 0
        CantPseudo = 1
        'PSEUDO O CODIGO?...
        If FindProductosCodInVentas(Bfind) = False Then
            If FindPseudoCodInVentas(Bfind) = True Then
                'Esto permite ver las variables nuevas 
                Dim auxCod As String = LblCode.Text
                Dim auxText As String = lblfind.Text
                'verifica si llega a encontrar el pseudo codigo en el producto
                If FindProductosCodInVentas(auxCod) = True Then
                    lblfind.Text += " " & auxText
                Else
                    isEmpty = True
                End If
            Else
                isEmpty = True
            End If
        End If
        ' On failure the form is cleared, the pseudo values are reset again, the user is warned
        ' and focus returns to the search box.
        If isEmpty = True Then
            LimpiarCtrls()
            TxtSearch.Text = ""
            txtcant.Text = ""
            CantPseudo = 1
            PrecioiPseudo = 0
            MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
            TxtSearch.Focus()
            Return False
        Else 'Puede hacer el matching y adicion automatica mientras no exceda cantidad 
            Return True
        End If
    End Function

#End Region

End Class
