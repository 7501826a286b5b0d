Imports MySql.Data.MySqlClient
Imports TfhkaNet

Partial Public Class Facturador
    Inherits System.Windows.Forms.Form


    Private Sub TlPagaryFacturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlPagaryFacturar.Click

        If dbItems.RowCount = 0 Then
            MsgBox("¡No hay nada que facturar!", vbExclamation + vbOKOnly, "Factura Vacia")
            Exit Sub
        End If
        ' Shows a message when SoyFacturadorPOSCaja is 0; the checks below run after it either
        ' way.
        If SoyFacturadorPOSCaja = 0 Then
            MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", vbCritical + vbOKOnly, "Función no permitida para este Equipos")

        End If

        ' lblTotalCuenta is filled by AutoSumaFac, so it holds a formatted number; CDbl raises an
        ' InvalidCastException if the text is not numeric, and nothing here catches it.
        If CDbl(Me.lblTotalCuenta.Text) <= 0 Then
            MsgBox("¡No hay monto en valores para facturar!", vbExclamation + vbOKOnly, "No hay Monto para facturar")
            Exit Sub
        End If


        If Pfiscal Then
            ' The printer description in ImpFact must begin with the 16 characters "Impresora
            ' Fiscal"; any other printer description stops the sale before any printer call is
            ' made.
            If Microsoft.VisualBasic.Left(ImpFact.ToString, 16) <> "Impresora Fiscal" Then
                MsgBox("¡No se ha detectado la Impresora Fiscal!", vbCritical + vbOKOnly, "Impresora Fiscal")
                Exit Sub
            Else
                ' PFNerror is cleared before the printer calls, so the test further down reads its
                ' state after these calls rather than a value left from an earlier sale.
                PFNerror = False
                Dim Pfiscales As New Fiscales
                Pfiscales.Get_FuncionesPF(ImpFact.ToString, 0)
                ' A False result means the printer date does not match the PC; Set_IniciaPF is
                ' called and the check is retried exactly once, and a second mismatch stops the
                ' sale.
                Dim rs As Boolean = Pfiscales.Get_fechayhoraPF(ImpFact.ToString)
                If Not rs Then ' No coencide la fecha de la impresora con el PC
                    Pfiscales.Set_IniciaPF(ImpFact.ToString)
                    rs = Pfiscales.Get_fechayhoraPF(ImpFact.ToString)
                    If Not rs Then
                        MsgBox("¡No coinciden las fecha de la impresora y del día actual!", vbExclamation, "Datos incorrectos")
                        Exit Sub
                    End If
                End If
                If PFNerror = True Then
                    MsgBox("No hay comunicación con la Impresora", vbCritical + vbOKOnly, "Impresora Fiscal")
                    Exit Sub
                End If
            End If
        Else
            ' Without a fiscal printer, the program's cash date in Main is compared as text with
            ' today formatted dd/MM/yyyy; a difference only warns, and the sale still goes on.
            If My.Forms.Main.lblfecaja.Text <> Today.Date.ToString("dd/MM/yyyy") Then
                MsgBox("¡La fecha del programa: " & My.Forms.Main.lblfecaja.Text & " es diferente a la fecha del computador: " & Today.Date & ", Tenga este detalle en consideración antes de facturar!", vbExclamation + vbOKOnly, "Fecha del programa distinta a la fecha del computador")
            End If
        End If

        ' This display uses a fixed two-decimal format, and ProcesarPagoNuevo then rewrites the
        ' same display using decTot decimals.
        DisplayLCD("Total a Pagar ", "" & Mone.ToString & "" & " " & Format(CDbl(Me.lblTotalCuenta.Text), "0.00"))
        ProcesarPagoNuevo()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Stores the order number in the cuentavinc row of the account and returns the result of
    ''' CrearVarios; the SQL text is built directly from the two integers.
    ''' </summary>
    Function VincularNroPedidoaCuenta(ByVal cctaid As Integer, ByVal nroPedido As Integer) As Boolean
        Dim insert As String = "UPDATE cuentavinc SET cpedidopago=" & nroPedido & " WHERE cctaid=" & cctaid & ""
        If CrearVarios(insert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The same pattern for prereserv, keyed by prid; ProcesarPagoNuevo passes the reservation id
    ''' here through the parameter named cctaid.
    ''' </summary>
    Function VincularNroPedidoaReserva(ByVal cctaid As Integer, ByVal nroPedido As Integer) As Boolean
        Dim insert As String = "UPDATE prereserv SET prfully=" & nroPedido & " WHERE prid=" & cctaid & ""
        If CrearVarios(insert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Makes sure the sale has an order number, copies totals and customer data into the PagoNew
    ''' default form, and shows it modally; this form closes only if FacturaCerrada is set once the
    ''' dialog returns.
    ''' </summary>
    Sub ProcesarPagoNuevo()

        ' Val returns 0 for empty or non-numeric text, so a number is taken from AumentarNumbers
        ' only on the first call; later calls reuse it and do not link it again.
        If Val(Me.lblPedido.Text) = 0 Then
            Me.lblPedido.Text = AumentarNumbers("i"c)
            'aqui vincula el nro de pedido a la cuenta
            If dbItems.Rows.Count = 1 Then
                VincularNroPedidoaCuenta(Val(Me.lblIdCuenta.Text), Val(Me.lblPedido.Text))
            Else
                VincularNroPedidoaReserva(Val(Me.lblIdReserva.Text), Val(Me.lblPedido.Text))
            End If
        End If
        My.Forms.PagoNew.LblPedidoE.Text = "Pedido # " & Me.lblPedido.Text
        My.Forms.PagoNew.LblPedidoE.Tag = Me.lblPedido.Text
        My.Forms.PagoNew.lblsub.Text = Me.lblSub.Text
        My.Forms.PagoNew.LblFinal.Text = My_Formati(CDbl(Me.lblTotalCuenta.Text), decTot, 1)
        ' My.Forms returns the same PagoNew instance while it is not disposed, so predefined
        ' payments, surcharges, tips and prior payments are reset to 0 to keep values from an
        ' earlier sale out.
        My.Forms.PagoNew.LblPredefinirPagos.Text = 0
        My.Forms.PagoNew.lblprd.Text = CDbl(Me.lblprd.Text)
        My.Forms.PagoNew.lbldesc1.Text = CDbl(Me.LblDesc1.Text)
        My.Forms.PagoNew.lblrper.Text = 0
        My.Forms.PagoNew.lblrecar.Text = 0
        My.Forms.PagoNew.LblPropinaA.Text = 0
        My.Forms.PagoNew.LblPropinaB.Text = 0
        My.Forms.PagoNew.LblPropinaMain.Text = 0
        My.Forms.PagoNew.lblpayprev.Tag = ""
        My.Forms.PagoNew.lblpayprev.Text = 0
        My.Forms.PagoNew.LblHuespedName.Text = Me.lblNameHuesped.Text
        My.Forms.PagoNew.LblHUespedci.Text = Me.lblCiHuesped.Text
        My.Forms.PagoNew.lbliva.Text = Me.LblTotalImpuestos.Text

        DisplayLCD("Total a Pagar ", "" & Mone.ToString & "" & " " & My_Formati(CDbl(Me.lblTotalCuenta.Text), decTot, 1))
        EscribeInVisorPublicity(True, Me.txtNombreTitular.Text, My_Formati(CDbl(Me.lblTotalCuenta.Text), decTot, 1), Me.lbltotalarticulos.Text)

        ' A result of 0 means a guest, and only the guest id is passed. Otherwise lblidcl is 0 and
        ' name, RIF, address, phone and email are copied. Comparing text with Nothing in VB treats
        ' an empty string as equal, so empty fields leave PagoNew's values unchanged.
        If Me.Amor.CustomerOrHuespedByte(Me.cmbCustomerorHuesped.Text) = 0 Then 'Huesped
            My.Forms.PagoNew.lblidcl.Text = Val(Me.lblidHuspedorCustomer.Text)
        Else 'Customer o Razon Social
            My.Forms.PagoNew.lblidcl.Text = 0

            If Me.txtNombreTitular.Text <> Nothing Then
                My.Forms.PagoNew.LblNcliente.Text = UCase(Me.txtNombreTitular.Text)
            End If
            If Me.txtRifTitular.Text <> Nothing Then
                My.Forms.PagoNew.TxtRif.Text = UCase(Me.txtRifTitular.Text)
            End If
            If Me.lblDirv.Text <> Nothing Then
                My.Forms.PagoNew.TxtDirv.Text = Me.lblDirv.Text
            End If
            If Me.lbltelV.Text <> Nothing Then
                My.Forms.PagoNew.TxtTelV.Text = Me.lbltelV.Text
            End If
            If Me.LblEmail.Text <> "" Then
                My.Forms.PagoNew.LblEmail.Text = Me.LblEmail.Text
            End If
        End If

        My.Forms.PagoNew.Tag = ""
        My.Forms.PagoNew.lblllamada.Text = 1
        My.Forms.PagoNew.lbldetcuenta.Text = "Cuenta Hotel " & Me.lblIdCuenta.Text
        My.Forms.PagoNew.lbltotalarticulos.Text = Me.lbltotalarticulos.Text
        My.Forms.PagoNew.lbltotalreal.Text = Me.lblTotalCuenta.Text
        ' ShowDialog blocks until PagoNew closes, so FacturaCerrada is read only after the payment
        ' form has finished.
        My.Forms.PagoNew.ShowDialog()
        If FacturaCerrada Then Close()


    End Sub


    ''' <summary>
    ''' Rebuilds every total from the dbItems grid. Base amounts are grouped by tax name, the
    ''' product discount percent from lblprd is applied to each group, and IVA is computed for the
    ''' first three rates before the labels and lblTotalCuenta are written. Any exception is shown
    ''' in a message box, and labels written before it keep their new values.
    ''' </summary>
    Friend Sub AutoSumaFac()
        'calcula y Suma a la etiqueta
        lblCtaRestaurant.Text = 0
        Try
            Dim mcosto, mCant, sumaw, sumax As Double
            Dim sumab1, sumab2, sumab3, sumab4, IVAb1, IVAb2, IVAb3 As Double
            Dim sumaTotalVenta, sumaBaseImp, SumaIVA As Double
            Dim sumaTotalServicio As Double
            Dim montosdesc(5) As Double
            Dim fila As Short
            Dim mImpTasa As Double

            ' Columns read per row: 0 quantity, 4 base amount, 5 tax name and 9 unit cost.
            ' Non-numeric cells count as 0 instead of raising an error.
            For fila = 0 To dbItems.Rows.Count - 1
                Dim mBaseImp As Double = 0
                If IsNumeric(dbItems.Item(4, fila).Value) Then
                    mBaseImp = dbItems.Item(4, fila).Value
                End If
                ' The tax name in column 5 is matched against DevTaxNameSTR(1) to
                ' DevTaxNameSTR(4); any other name, including an empty one, goes into sumaw, the
                ' exempt group.
                If dbItems.Item(5, fila).Value = DevTaxNameSTR(1) Then 'b1
                    sumab1 += mBaseImp
                ElseIf dbItems.Item(5, fila).Value = DevTaxNameSTR(2) Then 'b2
                    sumab2 += mBaseImp
                ElseIf dbItems.Item(5, fila).Value = DevTaxNameSTR(3) Then 'b3
                    sumab3 += mBaseImp
                ElseIf dbItems.Item(5, fila).Value = DevTaxNameSTR(4) Then 'b4
                    sumab4 += mBaseImp
                Else
                    sumaw += mBaseImp
                End If
                Dim mCantProd As Double = 0
                If IsNumeric(dbItems.Item(0, fila).Value) Then
                    mCantProd = dbItems.Item(0, fila).Value
                End If
                mCant += mCantProd
                Dim mcostoProd As Double = 0
                If IsNumeric(dbItems.Item(9, fila).Value) Then
                    mcostoProd = dbItems.Item(9, fila).Value
                End If
                ' Cost accumulates unit cost times quantity; for example, 2 units at 3.50 add
                ' 7.00.
                mcosto += mcostoProd * mCantProd

                ' A row with text in any of columns 12 to 14 is painted light coral, and the
                ' others are painted white before the alternating color is applied.
                If dbItems.Item(12, fila).Value <> "" Or dbItems.Item(13, fila).Value <> "" Or dbItems.Item(14, fila).Value <> "" Then
                    ColorearUnaLinea(dbItems, fila, Color.LightCoral)
                Else
                    ColorearUnaLinea(dbItems, fila, Color.White)
                End If
            Next
            ColorearInterFilas(dbItems, Color.Gainsboro)

            ' The subtotal is taken before the discount, so lblSub shows the amount before
            ' discount while the group labels show it after.
            sumaBaseImp = CDbl(My_Formati((sumab1 + sumab2 + sumab3 + sumab4 + sumaw), decTot, 0))

            'Calculos con la base imponible
            Dim Mporcentajefinal As Double = CDbl(Me.lblprd.Text)
            'Calculo de Descuento de Productos
            montosdesc(0) = (sumab1 * Mporcentajefinal) / 100
            ' Each group loses the same percentage; for example, sumab1 = 200 with lblprd = 10
            ' gives montosdesc(0) = 20 and sumab1 = 180.
            montosdesc(1) = (sumab2 * Mporcentajefinal) / 100
            montosdesc(2) = (sumab3 * Mporcentajefinal) / 100
            montosdesc(3) = (sumab4 * Mporcentajefinal) / 100
            montosdesc(4) = (sumaw * Mporcentajefinal) / 100
            sumab1 = CDbl(My_Formati(sumab1 - montosdesc(0), decTot, 0))
            sumab2 = CDbl(My_Formati(sumab2 - montosdesc(1), decTot, 0))
            sumab3 = CDbl(My_Formati(sumab3 - montosdesc(2), decTot, 0))
            sumab4 = CDbl(My_Formati(sumab4 - montosdesc(3), decTot, 0))
            sumaw = CDbl(My_Formati(sumaw - montosdesc(4), decTot, 0))
            ' Val always reads a period as the decimal point. A rate of 16 becomes "16.00" or
            ' "16,00", and "1600" once the separator is removed, so either way the result is 0.16. The two-digit format only holds for
            ' rates from 0 to 99.99.
            IVAb1 = CDbl(My_Formati(sumab1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0))
            ' Only the first three groups get IVA, so group b4 and the exempt group add no tax.
            ' For example, sumab1 = 180 at Iva1 = 16 gives IVAb1 = 28.80.
            IVAb2 = CDbl(My_Formati(sumab2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0))
            IVAb3 = CDbl(My_Formati(sumab3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0))

            SumaIVA = CDbl(My_Formati(IVAb1 + IVAb2 + IVAb3, decTot, 0))

            sumaTotalVenta = CDbl(My_Formati(sumab1 + sumab2 + sumab3 + sumab4, decTot, 0))
            sumax = CDbl(My_Formati(sumaTotalVenta + sumaw, decTot, 0))

            Label12.Text = "No Aplica"
            lbldescribeiva.Text = "" & IVApais.ToString & " Exonerado"
            ' For a taxpayer, a single nonzero rate shows that rate and stores it in the Tag.
            ' Several nonzero rates show "Varias Tasas" with Iva1 in the Tag. A non-taxpayer keeps
            ' the exempt text and an unchanged Tag.
            If IsContribuyente = True Then
                If IVAb1 = 0 And IVAb2 = 0 And IVAb3 = 0 Then
                    Label12.Text = "No Aplica"
                    lbldescribeiva.Text = "" & IVApais.ToString & " Exonerado"
                    lbldescribeiva.Tag = 0
                ElseIf IVAb1 > 0 And IVAb2 = 0 And IVAb3 = 0 Then
                    Label12.Text = "Base Imp. " & Iva1 & " % " & Mone.ToString
                    lbldescribeiva.Text = "" & IVApais.ToString & " " & Iva1 & " %"
                    lbldescribeiva.Tag = Iva1
                ElseIf IVAb2 > 0 And IVAb1 = 0 And IVAb3 = 0 Then
                    Label12.Text = "Base Imp. " & Iva2 & " % " & Mone.ToString
                    lbldescribeiva.Text = "" & IVApais.ToString & " " & Iva2 & " %"
                    lbldescribeiva.Tag = Iva2
                ElseIf IVAb3 > 0 And IVAb1 = 0 And IVAb2 = 0 Then
                    Label12.Text = "Base Imp. " & Iva3 & " % " & Mone.ToString
                    lbldescribeiva.Text = "" & IVApais.ToString & " " & Iva3 & " %"
                    lbldescribeiva.Tag = Iva3
                Else
                    Label12.Text = "Total Bases Imp. " & Mone.ToString
                    lbldescribeiva.Text = "Varias Tasas " & IVApais.ToString & " %"
                    lbldescribeiva.Tag = Iva1
                End If
            End If
            ' The service total stays 0, so lblserv1 shows zero and adds nothing to the sale
            ' total.
            mImpTasa = 0
            sumaTotalServicio = 0

            lblb1.Text = My_Formati(sumab1, decTot, 1)
            lblb2.Text = My_Formati(sumab2, decTot, 1)
            lblb3.Text = My_Formati(sumab3, decTot, 1)
            lblb4.Text = My_Formati(sumab4, decTot, 1)
            lblexento.Text = My_Formati(sumaw, decTot, 1)
            lblSub.Text = My_Formati(sumaBaseImp, decTot, 1)

            lbli1.Text = My_Formati(IVAb1, decTot, 1)
            lbli2.Text = My_Formati(IVAb2, decTot, 1)
            lbli3.Text = My_Formati(IVAb3, decTot, 1)
            lblbases.Text = My_Formati(sumaTotalVenta, decTot, 1)
            LblTotalImpuestos.Text = My_Formati(SumaIVA, decTot, 1)

            LblDesc1.Text = My_Formati(montosdesc(0) + montosdesc(1) + montosdesc(2) + montosdesc(3) + montosdesc(4), decTot, 1)
            lblserv1.Text = My_Formati(sumaTotalServicio, decTot, 1)
            ' The item count is formatted with three decimals whatever decTot is.
            lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(mCant, 3, 1))
            lblcosto.Text = My_Formati(mcosto, decTot, 0)

            'Aqui esta la suma con el Iva
            Dim tgtf As Double = 0
            ' The IGTF amount is added to the total only when its label holds a number; otherwise
            ' it counts as 0.
            If IsNumeric(lbligtf.Text) Then
                tgtf = CDbl(lbligtf.Text)
            End If
            'Aqui la Cuenta de Restaurant Inyectada - se desglosa
            lblCtaRestaurant.Text = My_Formati(nmontoGresturan, decTot, 1)

            'SUMA DE TODO para el TOTAL DE VENTA
            lblTotalVenta.Text = My_Formati(sumaTotalVenta + sumaw + SumaIVA + sumaTotalServicio + tgtf, decTot, 1)
            ' A cost above twice the sale total only warns; the totals below are still written.
            If mcosto > (CDbl(lblTotalVenta.Text) * 2) Then
                MsgBox("Aqui un detalle con un costo errado de: " & mcosto, MsgBoxStyle.Exclamation + vbOKOnly, "Error de validación de sumas")

            End If

            lblTotalCuenta.Text = lblTotalVenta.Text

            If PvpEnOtraMOneda = True Then
                ' The total in the other currency uses the general exchange rate from
                ' lblTasaCambioGeneral.
                lbltotalCuentaDiv.Text = My_Formati(PriceInDifMoneyDownS(CDbl(lblTotalCuenta.Text), CDbl(lblTasaCambioGeneral.Text)), decTot, 1)
            End If
            Lc1.Text = lblTotalVenta.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en proceso")
        End Try
    End Sub


    ''' <summary>
    ''' For each row of dbCuentas, builds a room description and subtracts the discount from the
    ''' price. The price is converted to the billing currency and, when YesIva is set, IVA is
    ''' removed before a HOTEL line is added to dbItems. LlenarRestaurante then runs for that
    ''' account even when no line was added.
    ''' </summary>
    Sub IncluirServicioHotel()
        Dim k As Integer

        For k = 0 To dbCuentas.Rows.Count - 1
            Dim musa As Integer = Val(dbCuentas(16, k).Value)
            Dim mhab As String = dbCuentas.Item(1, k).Value
            Dim diahastaIndex As String = dbCuentas(4, k).Value.ToUpper & " x " & dbCuentas(8, k).Value & " HABIT. NRO " & mhab & " Desde " & dbCuentas(6, k).Value & " Hasta: " & dbCuentas(7, k).Value & " Cuenta Nro. " & musa


            Dim Mcant As Double = 1
            Dim mDescto As Double = dbCuentas(13, k).Value
            Dim PreCio As Double = dbCuentas(12, k).Value
            Dim myMonex As Double = DevMonedaValorcambioInternaDBL(lblMonedaFact.Text)

            ' A positive discount in column 13 switches the rate to the general exchange rate and
            ' is subtracted from the price in column 12.
            If mDescto > 0 Then
                myMonex = CDbl(lblTasaCambioGeneral.Text)
                PreCio -= mDescto
            End If

            ' A price of zero or less after the discount adds no hotel line.
            If PreCio > 0 Then
                'conversion de moneda a la moneda de Facturacion
                If lblMonedaFact.Text <> Mone.ToString Then
                    PreCio = CDbl(My_Formati(PriceInDifMoneyUPS(CDbl(PreCio), CDbl(myMonex)), decTot, 1))
                End If

                Dim Mivas As String = DevTaxNameSTR(Val(dbCuentas(11, k).Value))
                If YesIva = True Then
                    ' Prices here include tax, so the price is divided by 1 plus the rate; a rate
                    ' of 16 gives Val("1.1600") = 1.16, and 116 / 1.16 = 100.
                    PreCio = CDbl(My_Formati(PreCio / Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Mivas), "00.00"), ",", ""), ".", "")), decTot, 0))
                End If

                Dim mbaseimp As Double = CDbl(My_Formati(PreCio, decTot, 0))
                Dim mSubTotal As Double = CDbl(My_Formati(mbaseimp, decTot, 0))
                Dim mbaseimpPrint As Double = mbaseimp
                Dim mSubTotalPrint As Double = mSubTotal

                ' The print values are converted back with the Monex1 rate and, with YesIva, tax
                ' is added again; they fill the display columns, while columns 3 and 4 keep the
                ' net amounts.
                If PvpEnOtraMOneda = True Then
                    If lblMonedaFact.Text <> Mone.ToString Then
                        mbaseimpPrint = PriceInDifMoneyDownS(mbaseimpPrint, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                        If YesIva = True Then
                            mbaseimpPrint = CDbl(My_Formati(mbaseimpPrint * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Mivas), "00.00"), ",", ""), ".", "")), decTot, 0))
                        End If
                        mSubTotalPrint = CDbl(My_Formati(mbaseimpPrint * Mcant, decTot, 0))
                    End If
                End If

                'Añadir la nueva lineas de servicios

                dbItems.Rows.Add(Mcant, "HOTEL", diahastaIndex, mbaseimp, mSubTotal, Mivas, DevUniMedidaStr(0), "HOTEL", "4", 0, 0, "", "", "", "", "", "", "", "", 0, 0, "", My_Formati(mbaseimpPrint, decTot, 1), My_Formati(mSubTotalPrint, decTot, 1), 0, 0, ItemCodeSignatureUnique())

            End If
            'Incluye los items en el resstaurant
            LlenarRestaurante(musa, myMonex)
        Next

    End Sub




End Class
