' Recomputes every total of the document held in the grid db1 and writes them into the form's
' labels; the menu handler only closes the form. AutosumaEmisiones makes one pass over the rows,
' adding each row's price times quantity to one of five buckets chosen by the tax name in column
' 5, and colouring rows by their returned quantity. It then applies the global discount percentage
' to each bucket and computes VAT for the first three buckets only. It adds the table surcharge
' and the IGTF amount to reach lbltotalventa. Its inputs come partly from labels
' (lblPorcenDescGlogalFCT, lblprr, lbligtf, lbltipo), and it writes normalised values back into
' lblprr and lbligtf.
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Friend Sub AutosumaEmisiones()

        Dim I As Short
        Dim Qty As Integer
        Dim valor As Double
        Dim valor2 As Double
        Dim Totaliva As Double
        Dim totaliva2 As Double
        Dim totaliva3 As Double
        Dim totaliva4 As Double
        Dim totaliva5 As Double
        Dim totaliva7 As Double

        Dim Desc1 As Double
        Dim Desc2 As Double
        Dim Desc3 As Double
        Dim Desc4 As Double
        Dim Desc5 As Double

        Dim Desc1S As Double
        Dim Desc2S As Double
        Dim Desc3S As Double
        Dim Desc4S As Double
        Dim Desc5S As Double

        Dim Totaliva1S As Double
        Dim Totaliva2S As Double
        Dim Totaliva3S As Double
        Dim Totaliva4S As Double
        Dim Totaliva5S As Double

        Dim iv11 As Double
        Dim iv12 As Double
        Dim iv13 As Double
        Dim iv11S As Double
        Dim iv12S As Double
        Dim iv13S As Double
        Dim TotalArt As Double
        Dim TotalQty As Double
        Dim CostoTot As Double
        Dim RenglonTag As Integer = 0

        Dim descripcionIva As String

        ' ********** VALOR POR RENGLON
        Dim ValorRenglon As Double
        Dim Cant As Double
        ' *****************************************************************
        Dim BaseImponible As Boolean


        ' Per-row pass: every accumulator below is only ever added to, so the whole result is
        ' rebuilt from the grid each time this runs.
        For I = 0 To db1.Rows.Count - 1
            valor = 0
            valor2 = 0
            ValorRenglon = 0
            BaseImponible = False
            Cant = 0

            ' A cell that is not numeric counts as 0 here, so a blank price or quantity adds
            ' nothing instead of raising an error.
            If IsNumeric(db1.Item(3, I).Value) Then valor = db1.Item(3, I).Value
            If IsNumeric(db1.Item(0, I).Value) Then valor2 = db1.Item(0, I).Value
            If IsNumeric(db1.Item(18, I).Value) Then Cant = db1.Item(18, I).Value  '' Cantidad Devuelta

            Dim DescRenglon As Double = My_Formati((valor * ValorRenglon / 100), decTot)

            valor = My_Formati(valor - DescRenglon, decTot)

            ' Line amount is price times quantity, rounded to decTot decimals; for example 12.50 ×
            ' 3 gives 37.50.
            valor = My_Formati(valor * valor2, decTot)

            ' Accumulates column 4 minus the computed line amount for each row; the sum is shown
            ' in lbldesprotot.
            totaliva7 = totaliva7 + My_Formati(CDbl(db1.Item(4, I).Value) - (valor), decTot) 'SUMA DESCUENTO

            ' The first matching tax name wins, so if two DevTaxNameSTR entries are equal only the
            ' earlier bucket receives the row; any other value, including an empty cell, falls to
            ' the fifth bucket shown as lblex.
            Select Case db1.Item(5, I).Value

                Case DevTaxNameSTR(1)
                    If BaseImponible Then
                        Totaliva1S = Totaliva1S + valor
                    Else

                        Totaliva = Totaliva + valor

                    End If
                Case DevTaxNameSTR(2)
                    If BaseImponible Then
                        Totaliva2S = Totaliva2S + valor
                    Else
                        totaliva2 = totaliva2 + valor

                    End If
                Case DevTaxNameSTR(3)
                    If BaseImponible Then
                        Totaliva3S = Totaliva3S + valor
                    Else
                        totaliva3 = totaliva3 + valor

                    End If

                Case DevTaxNameSTR(4)
                    If BaseImponible Then
                        Totaliva4S = Totaliva4S + valor
                    Else

                        totaliva4 = totaliva4 + valor

                    End If


                Case Else
                    If BaseImponible Then
                        Totaliva5S = Totaliva5S + valor

                    Else
                        totaliva5 = totaliva5 + valor

                    End If

            End Select
            ' TotalArt sums the quantities from column 0, not the amounts.
            TotalArt = TotalArt + valor2
            Dim valor4 As Double = 0
            If IsNumeric(db1.Item(9, I).Value) Then
                valor4 = db1.Item(9, I).Value
            End If
            ' Cost is the unit cost in column 9 times quantity, with a non-numeric cost counting
            ' as 0.
            CostoTot = CostoTot + (valor4 * valor2)
            TotalQty = TotalQty + Cant
            ' A row whose returned quantity equals its quantity is fully returned and turns light
            ' gray; a partial return turns light coral; other rows keep their colour.
            If valor2 = db1.Item(18, I).Value Then
                ColorearUnaLinea(db1, I, Color.LightGray)
            ElseIf db1.Item(18, I).Value > 0 Then
                ColorearUnaLinea(db1, I, Color.LightCoral)
            End If
        Next
        '*****************************************************
        '********************* TOTALES ***********************
        Dim porcen As Double = 0
        Dim prr As Double = 0
        ' Cleared first so a previous second-currency amount does not stay visible when
        ' PvpEnOtraMOneda is off.
        lbllaotraMoneda.Text = ""

        If IsContribuyente Then
            lbliva.Text = Iva1 & " %"
        End If
        ' With no valid percentage, porcen stays 0 and every discount below is 0.
        If IsNumeric(lblPorcenDescGlogalFCT.Text) Then
            porcen = CDbl(lblPorcenDescGlogalFCT.Text)
        End If
        If IsNumeric(lblprr.Text) Then
            prr = lblprr.Text
        End If

        ' ******************* CALCULO DE IMPUESTOS * ******************************
        ' IVA 1, IVA2, IVA3,*************************************************


        Desc1 = (Totaliva * porcen / 100)
        ' Discounts are kept unrounded and summed as they are; only the bucket is rounded.
        ' Example: bucket 100 with porcen 10 gives a discount of 10 and a bucket of 90.
        Desc2 = (totaliva2 * porcen / 100)
        Desc3 = (totaliva3 * porcen / 100)
        Desc4 = (totaliva4 * porcen / 100)
        Desc5 = (totaliva5 * porcen / 100)
        Desc1S = (Totaliva1S * porcen / 100)
        Desc2S = (Totaliva2S * porcen / 100)
        Desc3S = (Totaliva3S * porcen / 100)
        Desc4S = (Totaliva4S * porcen / 100)
        Desc5S = (Totaliva5S * porcen / 100)


        Totaliva = My_Formati(Totaliva - Desc1, decTot)
        totaliva2 = My_Formati(totaliva2 - Desc2, decTot)
        totaliva3 = My_Formati(totaliva3 - Desc3, decTot)
        totaliva4 = My_Formati(totaliva4 - Desc4, decTot)
        totaliva5 = My_Formati(totaliva5 - Desc5, decTot)
        Totaliva1S = My_Formati(Totaliva1S - Desc1S, decTot)
        Totaliva2S = My_Formati(Totaliva2S - Desc2S, decTot)
        Totaliva3S = My_Formati(Totaliva3S - Desc3S, decTot)
        Totaliva4S = My_Formati(Totaliva4S - Desc4S, decTot)
        Totaliva5S = My_Formati(Totaliva5S - Desc5S, decTot)

        Dim DescTotal As Double = Desc1 + Desc2 + Desc3 + Desc4 + Desc5
        Dim DescTotalS As Double = Desc1S + Desc2S + Desc3S + Desc4S + Desc5S

        ' This turns a percentage into a fraction. With 16, Format gives "16.00" or "16,00".
        ' Removing the comma and the dot and prefixing "0." yields 0.16 either way, and 7.5
        ' yields 0.075. Example: 90.00 × 0.16 = 14.40. The two-digit format holds only for rates
        ' below 100.
        iv11 = My_Formati(Totaliva * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot)
        ' Only the first three buckets carry VAT; the fourth and fifth add their base to the
        ' totals with no tax.
        iv12 = My_Formati(totaliva2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot)
        iv13 = My_Formati(totaliva3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot)
        iv11S = My_Formati(Totaliva1S * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot)
        iv12S = My_Formati(Totaliva2S * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot)
        iv13S = My_Formati(Totaliva3S * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot)

        '--------------------Base Imponible-----------
        Dim BaseTotal As Double = Totaliva + totaliva2 + totaliva3 + totaliva4 + totaliva5
        Dim BaseTotalS As Double = Totaliva1S + Totaliva2S + Totaliva3S + Totaliva4S + Totaliva5S
        '---------------------Iva-------
        Dim IvaTotal As Double = iv11 + iv12 + iv13
        Dim IvaTotalS As Double = iv11S + iv12S + iv13S

        descripcionIva = "Exento"
        If IsContribuyente Then
            ' The label names a single rate only when exactly one of the three taxes is positive;
            ' any mix, or a negative tax, shows "Var. %". When IsContribuyente is false, "Exento"
            ' is kept.
            If iv11 = 0 And iv12 = 0 And iv13 = 0 Then
                descripcionIva = ""
            ElseIf iv11 > 0 And iv12 = 0 And iv13 = 0 Then
                descripcionIva = Format(Iva1, "00") & " %"
            ElseIf iv12 > 0 And iv11 = 0 And iv13 = 0 Then
                descripcionIva = Format(Iva2, "00") & " %"
            ElseIf iv13 > 0 And iv11 = 0 And iv12 = 0 Then
                descripcionIva = Format(Iva3, "00") & " %"
            Else
                descripcionIva = "Var. %"
            End If
        End If

        lbldesc.Text = My_Formati(DescTotal, decTot, 1)
        lbldespro.Text = Qty
        lbldesprotot.Text = My_Formati(totaliva7, decTot, 1) 'SUMA DEL DESCUENTO
        lblb1.Text = My_Formati(Totaliva, decTot, 1)
        lblb2.Text = My_Formati(totaliva2, decTot, 1)
        lblb3.Text = My_Formati(totaliva3, decTot, 1)
        lblb4.Text = My_Formati(totaliva4, decTot, 1)
        lblex.Text = My_Formati(totaliva5, decTot, 1)
        lbli1.Text = My_Formati(iv11, decTot, 1)
        lbli2.Text = My_Formati(iv12, decTot, 1)
        lbli3.Text = My_Formati(iv13, decTot, 1)
        '********************TERCEROS********************
        lblB1T.Text = My_Formati(Totaliva1S, decTot, 1)
        lblb2T.Text = My_Formati(Totaliva2S, decTot, 1)
        lblb3T.Text = My_Formati(Totaliva3S, decTot, 1)
        lblb4T.Text = My_Formati(Totaliva4S, decTot, 1)
        lblexT.Text = My_Formati(Totaliva5S, decTot, 1)
        lbli1T.Text = My_Formati(iv11S, decTot, 1)
        lbli2T.Text = My_Formati(iv12S, decTot, 1)
        lbli3T.Text = My_Formati(iv13S, decTot, 1)
        '************************************************
        lbliva.Text = descripcionIva
        lbltotcosto.Text = My_Formati(CostoTot, decTot, 1)

        ' The discounts are added back, so the subtotal is the pre-discount base: 90 plus 10 shows
        ' 100.
        LBLSUBtotal.Text = My_Formati(BaseTotal + BaseTotalS + DescTotal + DescTotalS, decTot, 1)
        lblimpuestos.Text = My_Formati(IvaTotal + IvaTotalS, decTot, 1)
        lblTotalVentaTerceros.Text = My_Formati(BaseTotalS + IvaTotalS, decTot, 1)


        '--------------- TABLE RECARGO MESA ---------
        Dim ValorRecargo As Double = 0
        ' And binds tighter than Or, so each document type is paired only with its own flag (Mesa
        ' with YesMes, and so on).
        If lbltipo.Text = "Mesa" And YesMes Or lbltipo.Text = "Barra" And YesBar Or lbltipo.Text = "Delivery" And YesDeliv Then
            If prr > 0 Then
                lblprr.Text = prr
                ' The surcharge is taken from the subtotal label text, which is the pre-discount
                ' amount. A subtotal of 100 with prr 10 gives 10.
                ValorRecargo = LBLSUBtotal.Text * Format(prr, "00.00") / 100
            End If
        End If
        '----------------FIN RECARGO MESA------------

        lblrecarga.Text = My_Formati(ValorRecargo, decTot, 1)
        '***********************************************
        '------------------INICIO IGTF-------------------
        Dim SolAIGTF As Double = 0
        ' With an empty grid the IGTF part stays 0, whatever lbligtf holds.
        If db1.RowCount > 0 Then
            If IsNumeric(lbligtf.Text) Then
                ' A negative IGTF entry is rewritten in the label as its absolute value before it
                ' is passed to DevCalculoTotalIGTF.
                If CDbl(lbligtf.Text) < 0 Then lbligtf.Text = My_Formati(Math.Abs(CDbl(lbligtf.Text)), decTot, 1)
                SolAIGTF = DevCalculoTotalIGTF(lbligtf.Text)
            End If

        End If
        '------------------Total Venta-------------------    

        Dim totalmonedanac As Double = BaseTotal + IvaTotal + BaseTotalS + IvaTotalS + ValorRecargo + SolAIGTF



        LblShowIGTF.Text = My_Formati(SolAIGTF, decTot, 1)
        lbltotalventa.Text = My_Formati(totalmonedanac, decTot, 1)


        ' Row count comes straight from the grid, not from any filtered subset.
        lblrenglon.Text = db1.Rows.Count
        lblrenglon.Tag = RenglonTag
        ' Quantity totals are formatted with three decimals before FormatearTotalesenCantidades is
        ' applied.
        lblqtydevuelto.Text = FormatearTotalesenCantidades(My_Formati(TotalQty, 3, 0))
        lbltotalarticulos1.Text = FormatearTotalesenCantidades(My_Formati(TotalArt, 3, 0))
        ' Uses the freshly written lbltotalventa text, so it must run after that label is set.
        lblhidemone.Text = My_Formati(LTmonedaCH(lblvtasaCambioX.Text, lbltotalventa.Text, lblmoneda.Text), decTot, 0)

        If PvpEnOtraMOneda Then
            ' Also depends on lbltotalventa being updated above; shown only when PvpEnOtraMOneda
            ' is true.
            lbllaotraMoneda.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lbltotalventa.Text, lbltasacambio1.Text), decTot, 1)

        End If


    End Sub
End Class
