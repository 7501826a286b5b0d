' Takes what is typed or scanned into the search box, resolves it into a product, service, scale
' label or ticket, checks price, quantity, lock and stock, and appends the line to the current
' order. Control runs from the Enter key through EjecutarTxtSearckProcess to the lookup, then to
' EmularQuanty (directly, through ActuaLaBalanza, or through ProMaked), and finally to AddItem,
' which writes the line and reloads the grid. The steps share state through form labels read after
' the lookup (LblCode, lblfind, lbltipounidad, lblden, lblcostos and others) and through the
' fields CantPseudo and PrecioiPseudo. Once DbPagos holds any payment row, no further item can be
' added.
Imports MySql.Data.MySqlClient
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the order grid from scratch. Image columns sit at indices 0 and 8 to 12, and text
    ''' columns sit at 1 to 7. Each column's Name is its index as a string, so code can address a
    ''' column either way.
    ''' </summary>
    Public Sub IniciarGridPedido()
        Dim ColQ As New DataGridViewImageColumn
        Dim colMas As New DataGridViewImageColumn
        Dim colQmenos As New DataGridViewImageColumn
        Dim colQcot As New DataGridViewImageColumn
        Dim ColNoteInfo As New DataGridViewImageColumn
        Dim colPrior As New DataGridViewImageColumn
        With ColQ
            .Name = "0"
            .HeaderText = "."
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        With colMas
            .Name = "8"
            .HeaderText = ""
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        With colQmenos
            .Name = "9"
            .HeaderText = ""
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        With colQcot
            .Name = "10"
            .HeaderText = "Contorno"
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        With ColNoteInfo
            .Name = "11"
            .HeaderText = "Mensaje"
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        With colPrior
            .Name = "12"
            .HeaderText = "Prioridad"
            .ImageLayout = DataGridViewImageCellLayout.Zoom
        End With
        ' Clearing first lets this run again without duplicating columns. The order of the Add
        ' calls fixes the column indices used below.
        DbItems.Columns.Clear() : DbItems.Columns.Add(ColQ)
        DbItems.Columns.Add(1, "Producto") : DbItems.Columns.Add(2, "Precio " & Mone.ToString)
        DbItems.Columns.Add(3, "Sub Total " & Mone.ToString) : DbItems.Columns.Add(4, "Cantidad")
        DbItems.Columns.Add(5, "Código") : DbItems.Columns.Add(6, "CCE")
        DbItems.Columns.Add(7, "QuitCode")
        DbItems.Columns.Add(colMas) : DbItems.Columns.Add(colQmenos)

        DbItems.Columns.Add(colQcot)
        DbItems.Columns.Add(ColNoteInfo)
        DbItems.Columns.Add(colPrior)

        ' Código, CCE and QuitCode (indices 5, 6 and 7) stay hidden.
        DbItems.Columns(5).Visible = False : DbItems.Columns(6).Visible = False

        ' The product column gets three ninths of the grid width. For example, a width of 700
        ' gives 233.33, which is converted to 233.
        DbItems.Columns(1).Width = (DbItems.Width / 9) * 3
        DbItems.Columns(7).Visible = False
        DbItems.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbItems.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbItems.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DbItems.Rows.Clear()
        ELocal_inicia(db1)
    End Sub
    '<----- Codigo o peso
    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        ' Only the Enter key (character 13) triggers a search.
        If e.KeyChar = Chr(13) Then
            ' Apostrophes are stripped and the cleaned text is written back into the box. If
            ' nothing is left, no search runs.
            TxtSearch.Text = Replace(Trim(TxtSearch.Text), "'", "")
            If TxtSearch.Text <> "" Then
                EjecutarTxtSearckProcess(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sipulse becomes True only when the lookup succeeds and the quantity need not be defined by
    ''' hand. In that case PulsarAceptar is called, but only if nopulse is True. Otherwise
    ''' BloqAddQty(True) is called so the user can enter a quantity.
    ''' </summary>
    Public Sub EjecutarTxtSearckProcess(ByVal nopulse As Boolean)
        Dim Sipulse As Boolean = False
        ' The quantity is reset to 1 before every lookup, so a previous quantity never carries
        ' over.
        txtcant.Text = 1
        If DbPagos.RowCount > 0 Then
            MsgBox("No Puede Incluir mas Items la Cuenta ya fue procesada", MsgBoxStyle.Exclamation, "Cuenta Totalmente Pagada")
            Exit Sub
        End If

        ' Service mode uses its own lookup and skips all scale-label and ticket detection.
        If lbltipe1.Text = "Servicios" Then
            If BuscaPorinServicios(TxtSearch.Text) = False Then Exit Sub
            If LblCode.Text = "" Then Exit Sub

            If lblDefineQty.Text = "Definir Cantidad" Then
                BloqAddQty(True)
            Else
                Sipulse = True
            End If
        Else

            ' comprueba si es una etiueta de balanza
            If ComoBuscoAqui = 1 Then
                If Len(TxtSearch.Text) < 13 Then
                    MsgBox("El Código de Etiqueta Especificada debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida")
                    Exit Sub
                End If
                ActuaLaBalanza()
            ElseIf ComoBuscoAqui = 2 Then
                If Len(TxtSearch.Text) < 13 Then
                    MsgBox("El Código de Ticket Especificado debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida")
                    Exit Sub
                End If
                ticketinf.ShowDialog()
                Exit Sub
            Else
                ' In automatic mode, an entry longer than 12 characters whose first two characters
                ' are numeric and equal HValorcheckBalC is treated as a scale label. For example,
                ' "2012345001500" has the prefix 20.
                If hCodiBool And HcheckBalC Then
                    If Len(Me.TxtSearch.Text) > 12 Then
                        Dim micod As String = Microsoft.VisualBasic.Left(TxtSearch.Text, 2)
                        If IsNumeric(micod) Then
                            If Val(micod) = HValorcheckBalC Then
                                ActuaLaBalanza()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The same prefix test against HValorcheckBalB opens the ticket dialog. The C
                ' check runs first, so if both prefix values are the same, the entry is read as a
                ' scale label.
                If Hbaldesglose And HcheckBalB Then
                    If Len(TxtSearch.Text) > 12 Then
                        Dim micod As String = Microsoft.VisualBasic.Left(TxtSearch.Text, 2)
                        If IsNumeric(micod) Then
                            If Val(micod) = HValorcheckBalB Then
                                ticketinf.ShowDialog()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Anything not recognised above falls back to a plain product lookup.
                If BuscaPorProductos(TxtSearch.Text) = False Then Exit Sub
                If LblCode.Text = "" Then Exit Sub
                If lblDefineQty.Text = "Definir Cantidad" Then
                    BloqAddQty(True)
                Else
                    Sipulse = True
                End If
            End If
        End If

        If Sipulse = True Then
            If nopulse = True Then
                PulsarAceptar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mid takes a start position and a length, so CodiHasta and PesoHasta are used as lengths, not
    ''' end positions.
    ''' </summary>
    Private Sub ActuaLaBalanza()
        Dim Pcod As String = Mid(TxtSearch.Text, CodiDesde, CodiHasta)
        Dim PPeso As String = Mid(TxtSearch.Text, PesoDesde, PesoHasta)
        ' The last three digits of the weight become the decimals. For example, "01500" becomes
        ' "01,500". The piece must have at least three characters. IsNumeric and the CDbl below
        ' read the comma under the current culture.
        PPeso = Microsoft.VisualBasic.Left(PPeso, Val(PPeso.Length) - 3) & "," & Microsoft.VisualBasic.Right(PPeso, 3)
        If Not IsNumeric(PPeso) Then Exit Sub
        TxtSearch.Text = Pcod
        ' The lookup result is not checked here. The weight is applied only when the looked-up
        ' unit is KG.
        BuscaPorProductos(TxtSearch.Text)
        If lbltipounidad.Text = "KG" Then
            txtcant.Text = CDbl(PPeso)
            ' The field is disabled so the weight read from the label cannot be edited before it
            ' is added.
            txtcant.Enabled = False
            EmularQuanty()
        End If
    End Sub

    ''' <summary>
    ''' The scale is read only when a scale type is configured and the product unit is KG. If the
    ''' reading fails, nothing is added. Otherwise the typed quantity goes straight to EmularQuanty.
    ''' </summary>
    Friend Sub ProMaked()
        Dim Blanza As Boolean = True
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then Blanza = False
        If Blanza = True And lbltipounidad.Text = "KG" Then
            If DeBalanza() = True Then
                EmularQuanty()
            End If
        Else
            EmularQuanty()
        End If
    End Sub


    ''' <summary>
    ''' Shows the message in lblExplica and starts Timer2.
    ''' </summary>
    Public Sub AvisarMensaje(ByVal nexplic As String)

        Timer2.Enabled = True
        lblExplica.Text = nexplic
    End Sub

    '''''' Aqui traer el peso de la balanza
    Private Function DeBalanza() As Boolean    '<------------------------
        ' Maps the scale's reply to an outcome. "X" means a communication error, "" means a
        ' timeout, and "XI" or any other non-numeric text means the scale is unlevel or below
        ' zero. A numeric reply is written to txtcant and accepted only when it is not zero.
        Dim Bl As New Balanzas_all

        Dim PesoS As String
        PesoS = Bl.PesoOnly_BalanzaNumber()
        If PesoS = "X" Then
            AvisarMensaje("¡Error en la comunicación con la Balanza!")
            Return False
        ElseIf PesoS = "" Then
            AvisarMensaje("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.")
            Return False
        ElseIf PesoS = "XI" Then
            AvisarMensaje("¡Balanza Desnivelada o con Peso Inferior a Cero!")
            Return False
        End If
        If IsNumeric(PesoS) Then
            txtcant.Text = Reemplazardecimales(PesoS)
            ' The text is compared numerically, so any zero reading, such as "0" or "0.000",
            ' counts as an empty scale.
            If txtcant.Text = 0 Then
                AvisarMensaje("¡No hay Peso en la balanza!")
                Return False
            Else
                Return True
            End If
        Else
            AvisarMensaje("¡Balanza Desnivelada o con Peso Inferior a Cero!")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Resolves an associated pseudo code into its main code, description, unit price and pack
    ''' quantity, using only the first matching row. An empty code returns the default False without
    ''' any query.
    ''' </summary>
    Friend Function FindPseudoCodInVentas(ByVal Bfind As String) As Boolean
        If Bfind = "" Then Exit Function
        If Not conectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        ' MyCommand, MyAdapter and MyData are shared, so the parameters are cleared before reuse.
        ' The connection is closed on both the success and the error path.
        MyData = New DataTable : MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc=@pcodeasoc"
        MyCommand.Parameters.AddWithValue("@pcodeasoc", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Dim Ithere As Boolean
        Try
            MyAdapter.Fill(MyData) : Ithere = False
            If MyData.Rows.Count > 0 Then
                LblCode.Text = MyData.Rows(0).Item("pcodemain").ToString
                lblfind.Text = MyData.Rows(0).Item("pdescribeextra").ToString
                PrecioiPseudo = Val(MyData.Rows(0).Item("priceunit").ToString)
                CantPseudo = CDbl(MyData.Rows(0).Item("pqtyby").ToString)
                AvisarMensaje(lblfind.Text)
                Ithere = True
            End If
            CN_Close(CoN) : Return Ithere
        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try
    End Function
    ''' <summary>
    ''' Validates the entry and routes it by product type (lblden). Type 1 commits combo stock, 2 is
    ''' refused as raw material, 4 is added with no stock call, and 5 ends with the default False.
    ''' Any other type commits product stock. For both stock calls, qd 1 adds the item, 2 means
    ''' insufficient stock and 3 means a data error. Any other qd value ends with the default False.
    ''' </summary>
    Friend Function EmularQuanty() As Boolean
        If lblfind.Text = "" Then Return False
        If Me.TxtSearch.Text = "" Then Return False
        If Me.LblCode.Text = "" Then Return False
        If Not IsNumeric(Me.txtcant.Text) Then Return False
        Dim MiPrecio1 As Double = 0
        If IsNumeric(txtprecio.Text) Then
            MiPrecio1 = CDbl(txtprecio.Text)
        End If
        If MiPrecio1 <= 0 Then
            MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
            Return False
        End If
        If MonedaAlgoritmo > 0 Then
            ' The price check and the cost-margin check below use this converted price. AddItem
            ' re-reads txtprecio and converts it again.
            Dim MonedaValorCambio As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
            MiPrecio1 = PriceInDifMoneyUPS(MiPrecio1, MonedaValorCambio)
        End If
        Dim Blanza As Boolean = True
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then Blanza = False
        ' Without a scale, a quantity of "0" becomes 1. With a scale, 0 stays and is refused by
        ' the check below.
        If txtcant.Text = "0" And Blanza = False Then txtcant.Text = 1
        If CantPseudo = 0 Then CantPseudo = 1
        ' Quantity is scaled by the pseudo-code pack size, with zero treated as 1. For example, 2
        ' scanned packs of 6 give 12. When a later check fails, the typed value is put back, so
        ' the next call scales the typed value again and not the scaled one.
        Dim CantTecleada As String = txtcant.Text
        txtcant.Text = CDbl(txtcant.Text) * CantPseudo
        If Not IsNumeric(txtcant.Text) Then
            MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            txtcant.Text = CantTecleada
            Return False
        End If
        If CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Igual a Cero")
            txtcant.Text = CantTecleada
            Return False
        End If
        ' A price below the cost in lblcostos is refused, and focus returns to the search box.
        If MiPrecio1 < CDbl(lblcostos.Text) Then
            MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            txtcant.Text = CantTecleada
            TxtSearch.Focus()
            Return False
        End If
        ' The unit equal to DevUniMedidaStr(0) is rounded to a whole number. Other units get as
        ' many decimals as DevFormatoUnidadINT returns. For example, 3 gives "0.000", so 1.23456
        ' becomes 1.235.
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            txtcant.Text = Format(CDbl(txtcant.Text), "0")
        Else
            Dim mifor As String = "0." & StrDup(DevFormatoUnidadINT(lbltipounidad.Text), "0")
            txtcant.Text = Format(CDbl(txtcant.Text), mifor)
        End If
        ' The lock check runs after the quantity checks. On a locked product, all entry controls
        ' are cleared rather than just the quantity being restored.
        If Val(LblLock.Text) = 1 Then
            MsgBox("¡El producto esta Bloqueado para la Venta!", MsgBoxStyle.Exclamation, "Producto Bloqueado")
            LimpiarCtrls()
            TxtSearch.Clear()
            TxtSearch.Focus()
            Return False
        End If


        Dim qd As Integer
        'combos
        If Val(lblden.Text) = 1 Then
            ' The last argument is True when LblvendeSinEx is non-zero, which is passed to the
            ' stock call as permission to sell beyond stock.
            qd = Pro.Set_Combos_Compromete(Me.LblCode.Text, CDbl(Me.txtcant.Text), 0, Not (Val(Me.LblvendeSinEx.Text) = 0))
            If qd = 1 Then
                AddItem(CDbl(txtcant.Text))
                Return True
            ElseIf qd = 2 Then
                MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                txtcant.Text = CantTecleada
                Return False
            ElseIf qd = 3 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                txtcant.Text = CantTecleada
            End If

        ElseIf Val(lblden.Text) = 2 Then
            MsgBox("¡Este producto no se puede Vender por ser Materia Prima!", MsgBoxStyle.Exclamation, "Materia Prima")
            txtcant.Text = CantTecleada
            TxtSearch.Focus()
            Return False
        ElseIf Val(lblden.Text) = 4 Then    ' TIPO PEDIDO
            AddItem(CDbl(txtcant.Text))
            Return True
        Else
            If Val(lblden.Text) = 5 Then
                ' Ingredientes para la preparacion de Recetas
                Exit Function
            End If
            qd = Pro.Set_ComprometeProducts(Me.LblCode.Text, CDbl(Me.txtcant.Text), 0, Not (Val(Me.LblvendeSinEx.Text) = 0))
            If qd = 1 Then
                AddItem(CDbl(txtcant.Text))
                Return True
            ElseIf qd = 2 Then
                MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                txtcant.Text = CantTecleada
                Return False
            ElseIf qd = 3 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                txtcant.Text = CantTecleada
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Builds the final unit price and line total and writes the line to the order. The price
    ''' passes through quantity tiers, currency conversion, tax removal and then the product
    ''' discount, in that order.
    ''' </summary>
    Private Sub AddItem(ByVal Cuantos As Double)
        Dim MiTaxNow As Double = DevTaxNowValorDbl(LblIvaTipo.Text)
        If VerificaryCreaPedidos() = False Then
            MsgBox("¡Error tratando de obtener el numero de pedido!", MsgBoxStyle.Information, "Imposible obtener numero de pedido")
            Exit Sub
        End If
        Dim Laplica As Boolean = False
        ' The quantity tier prices are skipped when a client is set and lblLimitarPrecio is above
        ' zero.
        If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then Laplica = True
        ' Colocar descuento si existe
        Dim PrecioBase As Double = CDbl(txtprecio.Text)
        Dim MiPrecio1 As Double = My_Formati(PrecioBase, decTot, 0)
        ' Precio mayor  o especial qty
        If Laplica = False Then
            ' The IPrecio3 tier is tested after IPrecio2, so it wins when both thresholds are met.
            ' For example, with thresholds 6 and 12 and a quantity of 12, IPrecio3 is used.
            If IPrecio2 > 0 And CDbl(lblfind8.Text) > 1 Then
                If Cuantos >= CDbl(lblfind8.Text) Then
                    MiPrecio1 = My_Formati(IPrecio2, decTot, 0)
                End If
            End If
            If IPrecio3 > 0 And CDbl(lblfind9.Text) > 1 Then
                If Cuantos >= CDbl(lblfind9.Text) Then
                    MiPrecio1 = My_Formati(IPrecio3, decTot, 0)
                End If
            End If
        End If

        '' ULTIMA LLAMADA>
        If MonedaAlgoritmo > 0 Then
            Dim MonedaValorCambio As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
            MiPrecio1 = PriceInDifMoneyUPS(MiPrecio1, MonedaValorCambio)
        End If

        ' Enviar el precio dividido
        If YesIva = True Then
            ' The divisor is built from the tax rate's digits. A rate of 16 becomes "16.00", then
            ' "1600", then 1.16, so a price of 116 becomes 100. A rate of 5 gives "05.00", which
            ' yields 1.05.
            MiPrecio1 = My_Formati(MiPrecio1 / Val("1." & Replace(Replace(Format(MiTaxNow, "00.00"), ",", ""), ".", "")), decTot, 0)
        End If


        ' The percentage discount is taken off the price after tax removal. For example, 100 with
        ' 10 gives 90. The result never goes below zero.
        If CDbl(Lbldcto_prod.Text) > 0 Then
            Dim dcto As Double = CDbl(Lbldcto_prod.Text)
            Dim MontDcto As Double = My_Formati(MiPrecio1 * dcto / 100, decTot, 0)
            MiPrecio1 = My_Formati(MiPrecio1 - MontDcto, decTot, 0)
            If MiPrecio1 < 0 Then MiPrecio1 = 0
        End If
        Dim CantPxCant As Double = My_Formati(MiPrecio1 * Cuantos, decTot, 0)
        Dim Mcostos As Double = My_Formati(CDbl(lblcostos.Text), decTot, 0)
        ' Calcular descuento y sumar articulo
        If Not IsNumeric(Lbldcto_prod.Text) Then Lbldcto_prod.Text = 0
        Dim Pxdesc As Double = CDbl(Lbldcto_prod.Text)
        Dim Tipinfoplace As Int16 = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim vdb1 As DataGridView = New DataGridView : vdb1 = db1
        ' The unique signature is passed with the line and, on success, used to mark that same row
        ' through ContornearHere.
        Dim SignatUniq As String = ItemCodeSignatureUnique()
        ' 0 PRODUCTS
        ' 1 DELIVERY
        ' 2 PICKUP
        If Not AddProductenPlaces(Val(lblNroPlace.Text), Tipinfoplace, DevNumeroCuentaAjustadoInt(Val(Me.lblCuentaNumero.Text)), Cuantos, LblCode.Text, lblfind.Text, My_Formati(MiPrecio1, decTot, 0), My_Formati(CantPxCant, decTot, 0), DevTaxNameINT(LblIvaTipo.Text), lbltipounidad.Text, lbldepartamento.Text, Val(lblden.Text), My_Formati(Mcostos, decTot, 0), Val(lblFindCmd.Text), "0", "", "", "", YoSoy, "", CDbl(lblmiserv.Text), CDbl(lblmidesc.Text), CDbl(lbllitros.Text), Val(lblgrados.Text), lblespecie.Text, 0, 0, SignatUniq, Val(lblidDisc.Text)) Then
            ' On failure an incident is reported, but the grid reload, log entry and control reset
            ' below still run.
            MsgBox("Error al registrar producto en Pedido, Informe a su gerente acerca de este error", MsgBoxStyle.Exclamation, "Error al generar Pedido") : ReportarInicidencia()
        Else
            ContornearHere(SignatUniq)
        End If

        RecargarItems()
        ' The log records the unit price after tax removal and discount, not the typed price.
        TrazasLogs("Inclusión AUTOPAGO Item Producto|Pedido: " & lblPedido.Text & "|" & Cuantos & " x " & LblCode.Text & " " & lblExplica.Text & " x " & My_Formati(MiPrecio1, decTot, 1))
        LimpiarCtrls() : TxtSearch.Text = "" : txtcant.Text = ""
        Grid_Autoscrolling(db1)
        TxtSearch.Focus()
    End Sub

End Class
