' Totals the restaurant, service and reservation grids and refreshes the form's summary labels,
' and loads one account's service orders into the services grid. The two tax-name summing methods
' put each row's amount into a bucket by matching its tax-name cell against DevTaxNameSTR(1) to
' (5), treating anything else as exempt. They apply Iva1 to Iva3 to the first three buckets, show
' the grand total, and colour rows whose status cells are filled. LlenarServicios clears the
' services grid, fills it from the npedido table and calls SumarServicios before and after, so the
' labels read zero before loading and match the new rows after a successful load. Reservation rows
' are summed by a numeric tax index instead, and the room-lock method walks the same reservation
' grid.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System

Imports System.Windows.Forms
Imports System.Drawing


Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

#Region " Sumas y  columnas pintadas de servicios y Restaurantes "


    ''' <summary>
    ''' The grid columns used are these: column 4 is the line amount, column 5 the tax name, and
    ''' columns 12 to 14 the payment status, invoice number and close date noted below. Nothing is
    ''' written back to the grid except row colours. With an empty grid every bucket stays zero and
    ''' the total label shows zero.
    ''' </summary>
    Friend Sub SumarRestaurant()
        lbltotalrest.Text = 0
        '12 statuspago 
        '13 no.factura
        '14 Zfechacierre
        Dim i As Int16
        Dim osub, subtsi, subtal1, subtal2, subtal3, subtal4, subtal5, sumtot, umimp As Double, pretot As New Double
        Dim pretotb1, impb1, impb2, impb3, impb4, TotimpSolos, SinImpu As Double
        For i = 0 To dbrestaurante.Rows.Count - 1
            pretot = 0
            ' Non-numeric or empty amounts count as zero, so such a row is still coloured but adds
            ' nothing.
            If IsNumeric(dbrestaurante.Item(4, i).Value) Then
                pretot = dbrestaurante.Item(4, i).Value
            End If
            '5 iva
            If dbrestaurante.Item(5, i).Value = DevTaxNameSTR(1) Then
                ' Tax names are tested in order 1 to 5 and the first match wins. A name matching
                ' none of them, including an empty cell, goes to the exempt bucket subtsi.
                subtal1 += pretot
            ElseIf dbrestaurante.Item(5, i).Value = DevTaxNameSTR(2) Then
                subtal2 += pretot
            ElseIf dbrestaurante.Item(5, i).Value = DevTaxNameSTR(3) Then
                subtal3 += pretot
            ElseIf dbrestaurante.Item(5, i).Value = DevTaxNameSTR(4) Then
                subtal4 += pretot
            ElseIf dbrestaurante.Item(5, i).Value = DevTaxNameSTR(5) Then
                subtal5 += pretot
            Else
                subtsi += pretot
            End If
            If IsNumeric(dbrestaurante.Item(0, i).Value) Then
                osub += CDbl(dbrestaurante.Item(0, i).Value)
            End If
            If IsNumeric(dbrestaurante.Item(9, i).Value) Then
                sumtot += CDbl(dbrestaurante.Item(9, i).Value)
            End If
            ' A row is highlighted as soon as any one of the three cells is non-empty. Otherwise
            ' it is set back to white, which clears a colour left by an earlier pass.
            If dbrestaurante.Item(12, i).Value <> "" Or dbrestaurante.Item(13, i).Value <> "" Or dbrestaurante.Item(14, i).Value <> "" Then
                ColorearUnaLinea(dbrestaurante, i, Color.LightCoral)

            Else
                ColorearUnaLinea(dbrestaurante, i, Color.White)

            End If
        Next
        'asignamos los totales 
        pretotb1 = My_Formati(subtal1 + subtal2 + subtal3 + subtal4 + subtal5 + subtsi, decTot)
        ' Both separators are removed, so a rate of 16 gives "16.00" or "16,00", then "0.1600",
        ' which reads as 0.16. A rate of 7 gives 0.07.
        impb1 = My_Formati(subtal1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot)
        impb2 = My_Formati(subtal2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot)
        impb3 = My_Formati(subtal3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot)
        ' Here the rate string is built from 0, so impb4 is always zero, and bucket 5 gets no tax
        ' line at all. Both buckets still count in the taxable base SinImpu.
        impb4 = My_Formati(subtal4 * Val("0." & Replace(Format(0, "00.00"), ",", "")), decTot)


        SinImpu = My_Formati(subtal1 + subtal2 + subtal3 + subtal4 + subtal5, decTot)
        TotimpSolos = My_Formati(impb1 + impb2 + impb3 + impb4, decTot)


        umimp = My_Formati(SinImpu + subtsi, decTot)
        Dim mmml1 As Boolean : mmml1 = False
        Dim suma1 As Double = 0.0
        ' The bucket and tax labels receive the raw Double sums, while the total label goes
        ' through My_Formati.
        lb1r.Text = subtal1 : lb2r.Text = subtal2 : lb3r.Text = subtal3 : lb4r.Text = subtal4 : lb5r.Text = subtal5 : lbexr.Text = subtsi
        lbi1r.Text = impb1 : lbi2r.Text = impb2 : lbi3r.Text = impb3 : lbi4r.Text = impb4
        ' The total is the base of the five taxed buckets, plus the exempt amount, plus the
        ' computed tax. Example: 100 under tax name 1 with Iva1 at 16, plus 20 exempt, gives 100 +
        ' 20 + 16 = 136.
        lbltotalrest.Text = My_Formati(SinImpu + subtsi + TotimpSolos + suma1, decTot, 1)

    End Sub

    ''' <summary>
    ''' ante is matched to lmesa, and only rows of the place type returned for "H" with lcuenta = 1
    ''' are read. Returns True only when at least one row was loaded, and False on no rows, a failed
    ''' connection or any exception.
    ''' </summary>
    Private Function LlenarServicios(ByVal ante As Integer) As Boolean
        Dim i As Integer
        dbservicios.Rows.Clear()
        ' Runs on the just-cleared grid, so the service labels read zero even when the connection
        ' below fails.
        SumarServicios()
            If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
            With dbservicios
            Dim tipo As Integer = DevTiposPuestosINT("H")
            Try
                MyData = New DataTable
                MyCommand.Connection = CoN
                MyCommand.CommandText = "select * FROM npedido where lmesa =" & ante & " and ltipoi =" & tipo & " and lcuenta=1;"
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim total As Int32 = 0
                Dim band As Boolean = False
                If MyData.Rows.Count > 0 Then
                    For i = 0 To MyData.Rows.Count - 1
                        ' Each value goes through ToString and an implicit conversion to Double. A
                        ' null field becomes an empty string, which makes the conversion throw and
                        ' sends control to the Catch.
                        Dim rate_x_und As Double = MyData.Rows(i)("lprecio").ToString
                        Dim subsin_t As Double = MyData.Rows(i)("lsubtotal").ToString
                        Dim cost As Double = MyData.Rows(i)("lcosto").ToString
                        Dim cant As Double = MyData.Rows(i)("lcant").ToString
                        Dim Taxname As String = DevTaxNameSTR(CInt(Val(MyData.Rows(i)("liva").ToString)))
                        ' When Iscambiado is set, price, subtotal and cost are converted with the
                        ' internal exchange value of the currency shown in lblmonedaProceso.
                        ' Quantity is left unchanged.
                        If Iscambiado Then
                            rate_x_und = PriceInDifMoneyDownS(rate_x_und, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                            subsin_t = PriceInDifMoneyDownS(subsin_t, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                            cost = PriceInDifMoneyDownS(cost, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                        End If
                        '
                        Dim PvpOtro, MountOtro As Double
                        ' The alternate price and amount start equal to the shown ones and fill
                        ' the last two grid columns. lcont1 to lcont3 land in columns 12 to 14,
                        ' the cells SumarServicios checks when colouring.
                        PvpOtro = rate_x_und
                        MountOtro = subsin_t
                        ' The alternate values are recomputed only when PvpEnOtraMOneda is on and
                        ' the process currency equals Mone.
                        If PvpEnOtraMOneda Then
                            If lblmonedaProceso.Text = Mone.ToString Then
                                PvpOtro = PriceInDifMoneyDownS(PvpOtro, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                                ' This uses the same digit handling as the tax rates but with a
                                ' leading 1, which gives a multiplier. A rate of 16 yields
                                ' "1.1600", so 10.00 becomes 11.60, and 3 units then give an
                                ' amount of 34.80.
                                If YesIva Then PvpOtro = My_Formati(PvpOtro * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(Taxname), "00.00"), ",", ""), ".", "")), decTot)
                                MountOtro = My_Formati(PvpOtro * cant, decTot)
                            End If
                        End If
                        '
                        .Rows.Add(cant, MyData.Rows(i)("lcode").ToString, MyData.Rows(i)("ldescribe").ToString, Format(rate_x_und, "0.00"), Format(subsin_t, "0.00"), Taxname, MyData.Rows(i)("lmedida").ToString, MyData.Rows(i)("ldeparta").ToString, MyData.Rows(i)("lden").ToString, cost, MyData.Rows(i)("lcmd").ToString, MyData.Rows(i)("lcmdr").ToString, MyData.Rows(i)("lcont1").ToString, MyData.Rows(i)("lcont2").ToString, MyData.Rows(i)("lcont3").ToString, MyData.Rows(i)("lmsg").ToString, "", "", "", 0, 0, "", My_Formati(PvpOtro, decTot, 1), My_Formati(MountOtro, decTot, 1))
                    Next
                    CN_Close(CoN)
                    ' Reordering runs after the connection is closed and before the totals are
                    ' recomputed, so it only rearranges grid rows.
                    If SiGroupMathProdutcs Then ReordenarRowsVentas(dbservicios)
                    band = True
                Else
                    CN_Close(CoN)
                End If
                ' Recomputes the labels and row colours from the loaded rows. This step is skipped
                ' when an exception is caught.
                SumarServicios()
                Return band
            Catch ex As Exception
                ' Rows added before the failure stay in the grid, and the labels keep the zero
                ' totals from the first call.
                CN_Close(CoN)
                Return False
            End Try
        End With
    End Function


    ''' <summary>
    ''' Applies the same bucketing, colouring and total as SumarRestaurant to dbservicios, writing
    ''' to the o-suffixed labels and lbltototrser. Its bucket-4 tax is likewise always zero.
    ''' </summary>
    Friend Sub SumarServicios()
        lbltototrser.Text = 0
        '12 statuspago 
        '13 no.factura
        '14 Zfechacierre
        Dim i As Int16
        Dim osub, subtsi, subtal1, subtal2, subtal3, subtal4, subtal5, sumtot, umimp As Double, pretot As New Double
        Dim pretotb1, impb1, impb2, impb3, impb4, TotimpSolos, SinImpu As Double

        For i = 0 To dbservicios.Rows.Count - 1
            pretot = 0
            If IsNumeric(dbservicios.Item(4, i).Value) Then
                pretot = dbservicios.Item(4, i).Value
            End If
            '5 iva
            If dbservicios.Item(5, i).Value = DevTaxNameSTR(1) Then
                subtal1 += pretot
            ElseIf dbservicios.Item(5, i).Value = DevTaxNameSTR(2) Then
                subtal2 += pretot
            ElseIf dbservicios.Item(5, i).Value = DevTaxNameSTR(3) Then
                subtal3 += pretot
            ElseIf dbservicios.Item(5, i).Value = DevTaxNameSTR(4) Then
                subtal4 += pretot
            ElseIf dbservicios.Item(5, i).Value = DevTaxNameSTR(5) Then
                subtal5 += pretot
            Else
                subtsi += pretot
            End If
            If IsNumeric(dbservicios.Item(0, i).Value) Then
                osub += CDbl(dbservicios.Item(0, i).Value)
            End If
            If IsNumeric(dbservicios.Item(9, i).Value) Then
                sumtot += CDbl(dbservicios.Item(9, i).Value)
            End If
            If dbservicios.Item(12, i).Value <> "" Or dbservicios.Item(13, i).Value <> "" Or dbservicios.Item(14, i).Value <> "" Then
                ColorearUnaLinea(dbservicios, i, Color.LightCoral)

            Else
                ColorearUnaLinea(dbservicios, i, Color.White)

            End If
        Next
        'asignamos los totales 
        pretotb1 = My_Formati(subtal1 + subtal2 + subtal3 + subtsi, decTot)
        impb1 = My_Formati(subtal1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot)
        impb2 = My_Formati(subtal2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot)
        impb3 = My_Formati(subtal3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot)
        impb4 = My_Formati(subtal4 * Val("0." & Replace(Format(0, "00.00"), ",", "")), decTot)


        SinImpu = My_Formati(subtal1 + subtal2 + subtal3 + subtal4 + subtal5, decTot)
        TotimpSolos = My_Formati(impb1 + impb2 + impb3 + impb4, decTot)
        umimp = My_Formati(SinImpu + subtsi, decTot)
        Dim mmml1 As Boolean : mmml1 = False
        Dim suma1 As Double = 0.0
        lb1o.Text = subtal1 : lb2o.Text = subtal2 : lb3o.Text = subtal3 : lb4o.Text = subtal4 : lb5o.Text = subtal5 : lbexo.Text = subtsi
        lbi1o.Text = impb1 : lbi2o.Text = impb2 : lbi3o.Text = impb3 : lbi4o.Text = impb4
        lbltototrser.Text = My_Formati(SinImpu + subtsi + TotimpSolos + suma1, decTot, 1)




    End Sub

    ''' <summary>
    ''' Sums reservation rows by a numeric tax index in column 6 rather than by tax name. Column 4
    ''' is the quantity and column 7 the unit price. Index 0 is shown as exempt, indexes 1 to 5 get
    ''' their own labels, and the room total adds all six.
    ''' </summary>
    Public Sub SumarReservacion()
        ' Slots 0 to 5 hold the amounts per tax index, and slot 6 counts rows that carry a room
        ' code.
        Dim subtotales As Double() = New Double(7) {}
        lblthabitaciones.Text = 0 : lbltb1.Text = 0 : lbltb2.Text = 0 : lbltb3.Text = 0 : lbltb4.Text = 0
        lbltbb5.Tag = 0 : lbltexento.Text = 0
        Dim k As Integer
        For k = 0 To dbreser.Rows.Count - 1
            ' A row counts toward the assigned-room figure only when its column 0 cell is
            ' non-empty.
            If dbreser.Item(0, k).Value <> "" Then subtotales(6) += 1
            Dim cant, subtsub As Double
            cant = 0
            If IsNumeric(dbreser.Item(4, k).Value) Then cant = dbreser.Item(4, k).Value
            ' Each line is rounded before it is added. Example: quantity 3 at 45.50 gives 136.50.
            ' Column 7 goes through CDbl without a numeric check, so a non-numeric price throws.
            subtsub = My_Formati(cant * CDbl(dbreser.Item(7, k).Value), decTot)
            ' An index outside 0 to 5 matches no branch. Such a row still counts in slot 6, but
            ' its amount is left out of every total.
            If dbreser.Item(6, k).Value = 0 Then
                subtotales(0) += subtsub

            ElseIf dbreser.Item(6, k).Value = 1 Then
                subtotales(1) += subtsub
            ElseIf dbreser.Item(6, k).Value = 2 Then
                subtotales(2) += subtsub
            ElseIf dbreser.Item(6, k).Value = 3 Then
                subtotales(3) += subtsub
            ElseIf dbreser.Item(6, k).Value = 4 Then
                subtotales(4) += subtsub
            ElseIf dbreser.Item(6, k).Value = 5 Then
                subtotales(5) += subtsub
            End If
        Next
        lblthabitaciones.Text = My_Formati(subtotales(0) + subtotales(1) + subtotales(2) + subtotales(3) + subtotales(4) + subtotales(5), decTot, 1)
        lbltb1.Text = My_Formati(subtotales(1), decTot, 1)
        lbltb2.Text = My_Formati(subtotales(2), decTot, 1)
        lbltb3.Text = My_Formati(subtotales(3), decTot, 1)
        lbltb4.Text = My_Formati(subtotales(4), decTot, 1)
        ' The bucket-5 total is stored in the Tag of lbltbb5, not in its Text.
        lbltbb5.Tag = My_Formati(subtotales(5), decTot, 1)
        lbltexento.Text = My_Formati(subtotales(0), decTot, 1)
        LblHabAsignada.Text = subtotales(6)
    End Sub

    ''' <summary>
    ''' Locks every room listed in the reservation grid for the account whose id is in lblidcta.
    ''' Rows with an empty room cell are skipped.
    ''' </summary>
    Public Sub AplicarLockHabitaforAllReservaNew()
        Dim k As Integer
        For k = 0 To dbreser.Rows.Count - 1
            If dbreser.Item(0, k).Value <> "" Then
                ' Val reads the leading number of the label text, so a non-numeric id is passed as
                ' 0.
                SetRoomLock(dbreser.Item(0, k).Value, 1, CInt(Val(lblidcta.Text)), 0)
            End If
        Next
    End Sub
#End Region


End Class
