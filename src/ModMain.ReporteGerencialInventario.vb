' Builds a pipe-separated inventory report from every product row whose pden is not 1, writes it
' to a text file named after nfile, and returns True when the whole run finishes or False when the
' connection or any later step fails. Each row's quantities, costs and sale prices are read as
' text, normalised with Reemplazardecimales, passed through a currency step keyed on the row's
' code, and stripped of tax when YesIva is set. The row is then added into one of four 27-slot
' accumulator arrays, chosen by its pmedida unit, with some units first scaled by a constant.
' After the loop, six sections are printed in order: movements, movement costs, current stock,
' current cost, gross sale prices and profit. Each section shows the four arrays as UNIDAD,
' METROS, KILOGRAMOS and LITROS rows plus a combined row, and the money sections add columns
' converted with Vmonexa1 and Vmonexa2.
Partial Module ModMain


    ''' <summary>
    ''' nfile is inserted between the fixed prefix rgiAll and the .Res extension, so the caller
    ''' chooses the file name. Opening with OpenMode.Output replaces any earlier file of that name.
    ''' didowork stays False unless the Try block reaches its end.
    ''' </summary>
    Friend Function ReporteGerencialInventarioAll(ByVal nfile As String) As Boolean
        Dim didowork As Boolean
        Dim ts As String
        ' For nfile "01" the path is RutaMain, then EmpFolder, then Data\rgiAll01.Res, joined
        ' exactly as given with no separator added between RutaMain and EmpFolder.
        ts = RutaMain.ToString + EmpFolder + "Data\rgiAll" + nfile + ".Res"
        Dim Linea As New System.Text.StringBuilder

        ' When ConectaLe reports failure, the function leaves before the Try and returns the
        ' default False, without creating the file or touching MyData.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        ' MyData, MyCommand and MyAdapter are not declared in this function, so the same objects
        ' are reused. A fresh DataTable keeps rows from any earlier fill out of this report.
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Rows with pden equal to 1 are excluded. Under SQL comparison rules, a row whose pden is
        ' NULL is excluded as well. The ordering by pdescribe changes no figure, because rows are
        ' only summed.
        MyCommand.CommandText = "select pcode, pventa1, pventa2, pmedida, pexiste, pdeposito1, pdeposito2, pdeposito3, pdeposito4, pdeposito5, pdeposito6, pdeposito7, pdeposito8, pdeposito9, pdeposito10, pcomprometido, pproduce, pcostoinventi, pentradasx, psalidasx, pajustadox, ptotalentradas, ptotalsalidas, ptotalajustado, pinventarioinicial, pcosto, pinproduce, ptotinproduce, pproducido, ptotalproducido, pmoneydif, piva FROM productos WHERE pden <> 1 order By pdescribe ASC;"
        MyAdapter.SelectCommand = MyCommand
        ' The fill runs inside the Try, so a failing query makes the function return False instead
        ' of raising to the caller.
        Try
            MyAdapter.Fill(MyData)

            ' File number 1 is fixed, and that same number is closed in both the success path and
            ' the failure path. If the query returns no rows, the file is still created, stays
            ' empty, and the function returns True.
            FileOpen(1, ts, OpenMode.Output)

            If MyData.Rows.Count > 0 Then
                Dim ix As Integer
                ' The four arrays share one slot layout: 0 local stock, 1 all ten deposits summed,
                ' 2 and 3 always 0, 4 TApa (always 0), 5 pcomprometido, 6 pproduce, 7 the row
                ' total, 8 ptotalentradas, 9 ptotalsalidas, 10 ptotalajustado, 11 ptotalproducido,
                ' 12 ptotinproduce, 13 pcostoinventi, 14 pentradasx, 15 pinproduce, 16 psalidasx,
                ' 17 to 19 cost and both sale prices times the row total, 20 pajustadox, 21
                ' pproducido, 22 pinventarioinicial. Slots 23 to 26 are never touched.
                Dim Xlts(26), Lts(26), Uds(26), Mts(26) As Double
                Dim tXlt, tXud, tUd, tMt As Double
                ' These hold only the current row's values and are overwritten on every pass, so
                ' nothing carries over from one product to the next.
                Dim TInvIni, TEx, TD1, TD2, TD3, TD4, TD5, TD6, TD7, TD8, TD9, TD10, TApa, TComp, TProd, TPar, TEN, TEx2, TEnp, TPrdo, tPnp, tEnts, TEnpx, TSals, Tajus, tPro As Double
                ' These, like tXlt, tXud, tUd and tMt, are reused by several printing sections for
                ' different totals. Each one must be recomputed before the section that prints it.
                Dim TExDepxTot, TExAlmpor, TicMd, TicMx, TMv, TCostMov As Double
                Dim ComTl, EXLOCUN As String
                Dim CCosIn, CCosRe, CEnt, CEnp As Double
                Dim PV1U, PV2U As Double
                Dim MonIn As Short
                Dim IVAp As String
                Dim GananciasCAmbio1, GananciasCAmbio2, GananciasCAmbio3, GananciasCAmbio4, GananciasCAmbio5, GananciasCAmbio6, GananciasCAmbio7, GananciasCAmbio8 As Double

                For ix = 0 To MyData.Rows.Count - 1

                    ' MonIn selects the row's currency code. Val turns a blank or non-numeric
                    ' pmoneydif into 0.
                    MonIn = Val(MyData.Rows(ix)("pmoneydif").ToString)
                    IVAp = Val(MyData.Rows(ix)("piva").ToString)

                    ' Every numeric column is read as text and passed through Reemplazardecimales
                    ' before any arithmetic. A null field therefore arrives as an empty string
                    ' rather than DBNull.
                    TInvIni = Reemplazardecimales(MyData.Rows(ix)("pinventarioinicial").ToString)
                    TEx = Reemplazardecimales(MyData.Rows(ix)("pexiste").ToString)
                    TD1 = Reemplazardecimales(MyData.Rows(ix)("pdeposito1").ToString)
                    TD2 = Reemplazardecimales(MyData.Rows(ix)("pdeposito2").ToString)
                    TD3 = Reemplazardecimales(MyData.Rows(ix)("pdeposito3").ToString)
                    TD4 = Reemplazardecimales(MyData.Rows(ix)("pdeposito4").ToString)
                    TD5 = Reemplazardecimales(MyData.Rows(ix)("pdeposito5").ToString)
                    TD6 = Reemplazardecimales(MyData.Rows(ix)("pdeposito6").ToString)
                    TD7 = Reemplazardecimales(MyData.Rows(ix)("pdeposito7").ToString)
                    TD8 = Reemplazardecimales(MyData.Rows(ix)("pdeposito8").ToString)
                    TD9 = Reemplazardecimales(MyData.Rows(ix)("pdeposito9").ToString)
                    TD10 = Reemplazardecimales(MyData.Rows(ix)("pdeposito10").ToString)
                    ' TApa is fixed at 0, so the Apartado column and slot 4 always report 0, even
                    ' though TApa is still part of TPar.
                    TApa = 0
                    TComp = Reemplazardecimales(MyData.Rows(ix)("pcomprometido").ToString)
                    TProd = Reemplazardecimales(MyData.Rows(ix)("pproduce").ToString)
                    ' TPar is the product's full quantity: local stock, all ten deposits,
                    ' committed and in production. For example, 10 local, 5 across deposits, 2
                    ' committed and 3 in production give 20. The cost and both sale prices are
                    ' later multiplied by this figure.
                    TPar = TEx + TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10 + TApa + TComp + TProd
                    TEN = Reemplazardecimales(MyData.Rows(ix)("pentradasx").ToString)
                    TEnpx = Reemplazardecimales(MyData.Rows(ix)("pinproduce").ToString)
                    TSals = Reemplazardecimales(MyData.Rows(ix)("psalidasx").ToString)
                    Tajus = Reemplazardecimales(MyData.Rows(ix)("pajustadox").ToString)
                    tPro = Reemplazardecimales(MyData.Rows(ix)("pproducido").ToString)
                    TEx2 = Reemplazardecimales(MyData.Rows(ix)("ptotalentradas").ToString)
                    TEnp = Reemplazardecimales(MyData.Rows(ix)("ptotalsalidas").ToString)
                    TPrdo = Reemplazardecimales(MyData.Rows(ix)("ptotalajustado").ToString)
                    tPnp = Reemplazardecimales(MyData.Rows(ix)("ptotalproducido").ToString)
                    tEnts = Reemplazardecimales(MyData.Rows(ix)("ptotinproduce").ToString)

                    ' CCosIn is used as stored. Unlike CCosRe and the two sale prices, it does not
                    ' go through the currency step below.
                    CCosIn = Reemplazardecimales(MyData.Rows(ix)("pcostoinventi").ToString)
                    CCosRe = Reemplazardecimales(MyData.Rows(ix)("pcosto").ToString)
                    PV1U = Reemplazardecimales(MyData.Rows(ix)("pventa1").ToString)
                    PV2U = Reemplazardecimales(MyData.Rows(ix)("pventa2").ToString)

                    ' The cost and both sale prices go through PriceInDifMoneyUPS, using the
                    ' exchange value looked up for the row's pmoneydif code. Every product's
                    ' values are therefore summed after the same conversion step, keyed on its own
                    ' code. The lookup is repeated for each of the three values.
                    CCosRe = PriceInDifMoneyUPS(CCosRe, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonIn)))
                    PV1U = PriceInDifMoneyUPS(PV1U, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonIn)))
                    PV2U = PriceInDifMoneyUPS(PV2U, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonIn)))

                    Dim taxnow As Double
                    ' taxnow is the rate found for the row's piva code, reached through its tax
                    ' name. It is used only when YesIva is set.
                    taxnow = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(ix)("piva").ToString)))
                    If YesIva Then
                        ' The divisor is built as text. A rate of 16 formats as "16.00", or
                        ' "16,00" where comma is the decimal separator, and becomes "1.1600" with
                        ' the separator removed. Val reads it as 1.16, so a price of 116 becomes 100.
                        ' The "00" padding makes a rate of 5 give "1.05" rather than "1.5". The
                        ' text form only works for rates below 100.
                        PV1U = My_Formati(PV1U / Val("1." & Replace(Replace(Format(taxnow, "00.00"), ",", ""), ".", "")), decTot)
                        PV2U = My_Formati(PV2U / Val("1." & Replace(Replace(Format(taxnow, "00.00"), ",", ""), ".", "")), decTot)
                    End If

                    ' pmedida is compared as text against the names DevUniMedidaStr returns, and
                    ' the first match decides which accumulator receives the row. Index 0 goes to
                    ' Xlts and index 6 goes to Uds, both with no scaling.
                    EXLOCUN = MyData.Rows(ix)("pmedida").ToString

                    If EXLOCUN = DevUniMedidaStr(0) Then

                        Xlts(22) += TInvIni
                        Xlts(0) += TEx
                        Xlts(1) += TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10
                        Xlts(2) += 0
                        Xlts(3) += 0
                        Xlts(4) += TApa
                        Xlts(5) += TComp
                        Xlts(6) += TProd
                        Xlts(7) += TPar
                        Xlts(8) += TEx2
                        Xlts(9) += TEnp
                        Xlts(10) += TPrdo
                        Xlts(11) += tPnp
                        Xlts(12) += tEnts
                        Xlts(13) += CCosIn
                        Xlts(14) += TEN
                        Xlts(15) += TEnpx
                        Xlts(16) += TSals
                        Xlts(20) += Tajus
                        Xlts(21) += tPro
                        ' Cost and prices are weighted by quantity. A unit cost of 2.5 with TPar
                        ' 40 adds 100 to slot 17, and a sale price of 4 adds 160 to slot 18.
                        Xlts(17) += CCosRe * TPar
                        Xlts(18) += PV1U * TPar
                        Xlts(19) += PV2U * TPar
                    ElseIf EXLOCUN = DevUniMedidaStr(6) Then
                        Uds(22) += TInvIni
                        Uds(0) += TEx
                        Uds(1) += TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10
                        Uds(2) += 0
                        Uds(3) += 0
                        Uds(4) += TApa
                        Uds(5) += TComp
                        Uds(6) += TProd
                        Uds(7) += TPar
                        Uds(8) += TEx2
                        Uds(9) += TEnp
                        Uds(10) += TPrdo
                        Uds(11) += tPnp
                        Uds(12) += tEnts
                        Uds(13) += CCosIn
                        Uds(14) += TEN
                        Uds(15) += TEnpx
                        Uds(16) += TSals
                        Uds(20) += Tajus
                        Uds(21) += tPro
                        Uds(17) += CCosRe * TPar
                        Uds(18) += PV1U * TPar
                        Uds(19) += PV2U * TPar
                    Else
                        ' NoX chooses the accumulator for the remaining units: 0 sends the row to
                        ' Mts and 1 sends it to Lts. A unit that matches none of the branches
                        ' below keeps NoX at 0 and the unscaled copies, so it is added to Mts
                        ' unchanged.
                        Dim NoX As Short = 0
                        Dim CcoX As Double = 0
                        Dim TincxT, TExcx, TD1cx, TApaCx, TcomcX, TprodCx, TParcx, TEnCx, TEnpCx, TCsalx, TCajus, Tcproduce As Double
                        ' The copies start equal to the raw quantities. The branches that do no
                        ' rescaling therefore add them unchanged, and only the rescaling branches
                        ' overwrite them.
                        TincxT = TInvIni
                        TExcx = TEx
                        TD1cx = TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10
                        TApaCx = TApa
                        TcomcX = TComp
                        TprodCx = TProd
                        TEnCx = TEN
                        TCsalx = TSals
                        TEnpCx = TEnpx
                        TCajus = Tajus
                        Tcproduce = tPro

                        If EXLOCUN = DevUniMedidaStr(3) Then
                            ' Indexes 3 and 8 send unscaled quantities to Mts.
                            CcoX = 0
                            NoX = 0
                        ElseIf EXLOCUN = DevUniMedidaStr(1) Then
                            NoX = 0
                            ' Index 1 divides every quantity by 1000 but still sends the row to
                            ' Mts, so 2500 becomes 2.5.
                            TincxT = TInvIni / 1000
                            TExcx = TEx / 1000
                            TD1cx = (TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10) / 1000
                            TApaCx = TApa / 1000
                            TcomcX = TComp / 1000
                            TprodCx = TProd / 1000
                            TEnCx = TEN / 1000
                            TCsalx = TSals / 1000
                            TEnpCx = TEnpx / 1000
                            TCajus = Tajus / 1000
                            Tcproduce = tPro / 1000

                        ElseIf EXLOCUN = DevUniMedidaStr(4) Then
                            ' Index 4 sends unscaled quantities to Lts.
                            NoX = 1

                        ElseIf EXLOCUN = DevUniMedidaStr(5) Then
                            ' Indexes 5 and 9 divide every quantity by 1000 and send the result to
                            ' Lts.
                            NoX = 1
                            TincxT = TInvIni / 1000
                            TExcx = TEx / 1000
                            TD1cx = (TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10) / 1000
                            TApaCx = TApa / 1000
                            TcomcX = TComp / 1000
                            TprodCx = TProd / 1000
                            TEnCx = TEN / 1000
                            TCsalx = TSals / 1000
                            TEnpCx = TEnpx / 1000
                            TCajus = Tajus / 1000
                            Tcproduce = tPro / 1000

                        ElseIf EXLOCUN = DevUniMedidaStr(7) Then
                            NoX = 1
                            ' Index 7 divides by 33.814 before adding to Lts, so 67.628 becomes 2.
                            TincxT = TInvIni / 33.814
                            TExcx = TEx / 33.814
                            TD1cx = (TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10) / 33.814
                            TApaCx = TApa / 33.814
                            TcomcX = TComp / 33.814
                            TprodCx = TProd / 33.814
                            TEnCx = TEN / 33.814
                            TCsalx = TSals / 33.814
                            TEnpCx = TEnpx / 33.814
                            TCajus = Tajus / 33.814
                            Tcproduce = tPro / 33.814

                        ElseIf EXLOCUN = DevUniMedidaStr(2) Then
                            NoX = 1
                            ' Index 2 is the only branch that multiplies: a quantity of 2 becomes
                            ' 7.57 in Lts.
                            TincxT = TInvIni * 3.785
                            TExcx = TEx * 3.785
                            TD1cx = (TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10) * 3.785
                            TApaCx = TApa * 3.785
                            TcomcX = TComp * 3.785
                            TprodCx = TProd * 3.785
                            TEnCx = TEN * 3.785
                            TCsalx = TSals * 3.785
                            TEnpCx = TEnpx * 3.785
                            TCajus = Tajus * 3.785
                            Tcproduce = tPro * 3.785

                        ElseIf EXLOCUN = DevUniMedidaStr(8) Then
                            CcoX = 0
                            NoX = 0
                        ElseIf EXLOCUN = DevUniMedidaStr(9) Then
                            NoX = 1
                            TincxT = TInvIni / 1000
                            TExcx = TEx / 1000
                            TD1cx = (TD1 + TD2 + TD3 + TD4 + TD5 + TD6 + TD7 + TD8 + TD9 + TD10) / 1000
                            TApaCx = TApa / 1000
                            TcomcX = TComp / 1000
                            TprodCx = TProd / 1000
                            TEnCx = TEN / 1000
                            TCsalx = TSals / 1000
                            TEnpCx = TEnpx / 1000
                            TCajus = Tajus / 1000
                            Tcproduce = tPro / 1000

                        End If

                        ' TParcx is rebuilt from the scaled parts, so cost and prices are
                        ' multiplied by the converted quantity. For example, 2500 under index 1
                        ' gives 2.5, and a cost of 10 then adds 25 to slot 17.
                        TParcx = TExcx + TD1cx + TApaCx + TcomcX + TprodCx

                        If NoX = 0 Then

                            Mts(22) += TincxT
                            Mts(0) += TExcx
                            Mts(1) += TD1cx
                            Mts(2) += 0
                            Mts(3) += 0
                            Mts(4) += TApaCx
                            Mts(5) += TcomcX
                            Mts(6) += TprodCx
                            Mts(7) += TParcx
                            ' Slots 8 to 13 receive the unscaled values read from the
                            ' row, not the converted ones.
                            Mts(8) += TEx2
                            Mts(9) += TEnp
                            Mts(10) += TPrdo
                            Mts(11) += tPnp
                            Mts(12) += tEnts
                            Mts(13) += CCosIn
                            Mts(14) += TEnCx
                            Mts(15) += TEnpCx
                            Mts(16) += TCsalx
                            Mts(20) += TCajus
                            Mts(21) += Tcproduce
                            Mts(17) += CCosRe * TParcx
                            Mts(18) += PV1U * TParcx
                            Mts(19) += PV2U * TParcx
                        Else
                            Lts(22) += TincxT
                            Lts(0) += TExcx
                            Lts(1) += TD1cx
                            Lts(2) += 0
                            Lts(3) += 0
                            Lts(4) += TApaCx
                            Lts(5) += TcomcX
                            Lts(6) += TprodCx
                            Lts(7) += TParcx
                            Lts(8) += TEx2
                            Lts(9) += TEnp
                            Lts(10) += TPrdo
                            Lts(11) += tPnp
                            Lts(12) += tEnts
                            Lts(13) += CCosIn
                            Lts(14) += TEnCx
                            Lts(15) += TEnpCx
                            Lts(16) += TCsalx
                            Lts(20) += TCajus
                            Lts(21) += Tcproduce
                            Lts(17) += CCosRe * TParcx
                            Lts(18) += PV1U * TParcx
                            Lts(19) += PV2U * TParcx
                        End If

                    End If
                Next

                ' Linea is cleared before each section, and each section is written with a single
                ' PrintLine. The last row of a section has no vbCrLf because PrintLine adds its
                ' own line end.
                Linea.Length = 0
                Linea.Append("*** Movimientos de Inventario" & vbCrLf)
                Linea.Append("Unidad de Medida|Existencia Inicial|Entradas|Entradas por Producción|Salidas|Salidas por Producción|Ajustes|Existencia Actual" & vbCrLf)

                ' The columns follow the header: slots 22, 14, 15, 16, 21 and 20, then slot 7 as
                ' the current stock. The UNIDAD row is concatenated without My_Formati, so its
                ' numbers appear in the default Double text form.
                Linea.Append("UNIDAD|" & Xlts(22) & "|" & Xlts(14) &
                             "|" & Xlts(15) & "|" & Xlts(16) & "|" & Xlts(21) &
                             "|" & Xlts(20) & "|" & Xlts(7) & vbCrLf)

                ' Across every section, Uds feeds the METROS row, Mts the KILOGRAMOS row and Lts
                ' the LITROS row.
                Linea.Append("METROS|" & My_Formati(Uds(22), 3, 1) & "|" & My_Formati(Uds(14), 3, 1) &
                             "|" & My_Formati(Uds(15), 3, 1) & "|" & My_Formati(Uds(16), 3, 1) & "|" & My_Formati(Uds(21), 3, 1) &
                             "|" & My_Formati(Uds(20), 3, 1) & "|" & My_Formati(Uds(7), 3, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(Mts(22), 3, 1) & "|" & My_Formati(Mts(14), 3, 1) &
                             "|" & My_Formati(Mts(15), 3, 1) & "|" & My_Formati(Mts(16), 3, 1) & "|" & My_Formati(Mts(21), 3, 1) &
                             "|" & My_Formati(Mts(20), 3, 1) & "|" & My_Formati(Mts(7), 3, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(Lts(22), 3, 1) & "|" & My_Formati(Lts(14), 3, 1) &
                             "|" & My_Formati(Lts(15), 3, 1) & "|" & My_Formati(Lts(16), 3, 1) & "|" & My_Formati(Lts(21), 3, 1) &
                             "|" & My_Formati(Lts(20), 3, 1) & "|" & My_Formati(Lts(7), 3, 1) & vbCrLf)

                ' Each combined column adds one slot across all four arrays, mixing the rescaled
                ' Mts and Lts values with the unscaled Xlts and Uds values.
                tXlt = Lts(22) + Uds(22) + Mts(22) + Xlts(22)
                tXud = Lts(14) + Uds(14) + Mts(14) + Xlts(14)
                tUd = Lts(15) + Uds(15) + Mts(15) + Xlts(15)
                tMt = Lts(16) + Uds(16) + Mts(16) + Xlts(16)

                TicMd = Lts(21) + Uds(21) + Mts(21) + Xlts(21)
                TicMx = Lts(20) + Uds(20) + Mts(20) + Xlts(20)
                TExAlmpor = Lts(7) + Uds(7) + Mts(7) + Xlts(7)

                ' Only the last column, the combined stock total, is formatted with decTot and 3
                ' instead of 3 and 1.
                Linea.Append("TODAS|" & My_Formati(tXlt, 3, 1) & "|" & My_Formati(tXud, 3, 1) &
                             "|" & My_Formati(tUd, 3, 1) & "|" & My_Formati(tMt, 3, 1) & "|" & My_Formati(TicMd, 3, 1) &
                             "|" & My_Formati(TicMx, 3, 1) & "|" & My_Formati(TExAlmpor, decTot, 3))
                PrintLine(1, Linea.ToString)

                Linea.Length = 0
                Linea.Append("*** Costos de Movimiento de Inventario" & vbCrLf)
                Linea.Append("Unidad de Medida|Costo Inicial " & Mone.ToString & "|Costo Entradas " & Mone.ToString & "|Costo Entradas P/Producción " & Mone.ToString & "|Costo Salidas " & Mone.ToString & "|Costo Salidas P/Producción " & Mone.ToString & "|Costo Ajustado " & Mone.ToString & vbCrLf)

                ' The cost columns follow the header: slot 13 initial, 8 entries, 12 production
                ' entries, 9 exits, 11 production exits and 10 adjusted, all formatted with
                ' decTot.
                Linea.Append("UNIDAD|" & My_Formati(Xlts(13), decTot, 1) & "|" & My_Formati(Xlts(8), decTot, 1) &
                                "|" & My_Formati(Xlts(12), decTot, 1) & "|" & My_Formati(Xlts(9), decTot, 1) & "|" & My_Formati(Xlts(11), decTot, 1) &
                                "|" & My_Formati(Xlts(10), decTot, 1) & vbCrLf)

                Linea.Append("METROS|" & My_Formati(Uds(13), decTot, 1) & "|" & My_Formati(Uds(8), decTot, 1) &
                                "|" & My_Formati(Uds(12), decTot, 1) & "|" & My_Formati(Uds(9), decTot, 1) & "|" & My_Formati(Uds(11), decTot, 1) &
                                "|" & My_Formati(Uds(10), decTot, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(Mts(13), decTot, 1) & "|" & My_Formati(Mts(8), decTot, 1) &
                                "|" & My_Formati(Mts(12), decTot, 1) & "|" & My_Formati(Mts(9), decTot, 1) & "|" & My_Formati(Mts(11), decTot, 1) &
                                "|" & My_Formati(Mts(10), decTot, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(Lts(13), decTot, 1) & "|" & My_Formati(Lts(8), decTot, 1) &
                                "|" & My_Formati(Lts(12), decTot, 1) & "|" & My_Formati(Lts(9), decTot, 1) & "|" & My_Formati(Lts(11), decTot, 1) &
                                "|" & My_Formati(Lts(10), decTot, 1) & vbCrLf)

                ' tXlt, tXud, tUd, tMt, CEnt and CEnp now hold the six combined cost columns. They
                ' must be set before TCostMov is computed below, and later sections then overwrite
                ' them.
                tXlt = Lts(13) + Uds(13) + Mts(13) + Xlts(13)
                tXud = Lts(8) + Uds(8) + Mts(8) + Xlts(8)
                tUd = Lts(12) + Uds(12) + Mts(12) + Xlts(12)
                tMt = Lts(9) + Uds(9) + Mts(9) + Xlts(9)
                CEnt = Lts(11) + Uds(11) + Mts(11) + Xlts(11)
                CEnp = Lts(10) + Uds(10) + Mts(10) + Xlts(10)

                Linea.Append("TODOS|" & My_Formati(tXlt, decTot, 1) & "|" & My_Formati(tXud, decTot, 1) &
                             "|" & My_Formati(tUd, decTot, 1) & "|" & My_Formati(tMt, decTot, 1) & "|" & My_Formati(CEnt, decTot, 1) &
                             "|" & My_Formati(CEnp, decTot, 1))
                PrintLine(1, Linea.ToString)

                ' TCostMov is the cost implied by movements: initial cost plus both kinds of
                ' entry, minus exits, production exits and adjustments. For example, 1000 + 400 +
                ' 100 − (300 + 50 + 20) = 1130. It is kept for the difference check in the
                ' current-cost section.
                TCostMov = tXlt + tXud + tUd - (tMt + CEnt + CEnp)

                Linea.Length = 0
                Linea.Append("*** Existencias Actuales de Inventario" & vbCrLf)
                Linea.Append("Unidad de Medida|Existencia Local|Deposito 1|Deposito 2|Deposito 3|Apartado|Comprometido|En Producción|Total Exstencias" & vbCrLf)


                ' The Deposito 1 column holds all ten deposits summed. Deposito 2, Deposito 3 and
                ' Apartado read slots that only ever receive 0.
                Linea.Append("UNIDAD|" & Xlts(0) & "|" & Xlts(1) &
                             "|" & Xlts(2) & "|" & Xlts(3) & "|" & Xlts(4) &
                             "|" & Xlts(5) & "|" & Xlts(6) & "|" & Xlts(7) & vbCrLf)

                Linea.Append("METROS|" & My_Formati(Uds(0), 3, 1) & "|" & My_Formati(Uds(1), 3, 1) &
                             "|" & My_Formati(Uds(2), 3, 1) & "|" & My_Formati(Uds(3), 3, 1) & "|" & My_Formati(Uds(4), 3, 1) &
                             "|" & My_Formati(Uds(5), 3, 1) & "|" & My_Formati(Uds(6), 3, 1) & "|" & My_Formati(Uds(7), 3, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(Mts(0), 3, 1) & "|" & My_Formati(Mts(1), 3, 1) &
                             "|" & My_Formati(Mts(2), 3, 1) & "|" & My_Formati(Mts(3), 3, 1) & "|" & My_Formati(Mts(4), 3, 1) &
                             "|" & My_Formati(Mts(5), 3, 1) & "|" & My_Formati(Mts(6), 3, 1) & "|" & My_Formati(Mts(7), 3, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(Lts(0), 3, 1) & "|" & My_Formati(Lts(1), 3, 1) &
                             "|" & My_Formati(Lts(2), 3, 1) & "|" & My_Formati(Lts(3), 3, 1) & "|" & My_Formati(Lts(4), 3, 1) &
                             "|" & My_Formati(Lts(5), 3, 1) & "|" & My_Formati(Lts(6), 3, 1) & "|" & My_Formati(Lts(7), 3, 1) & vbCrLf)

                ' The combined stock row reuses the temporaries for slots 0 to 7. This overwrite
                ' is possible only because TCostMov has already captured the cost totals.
                TicMd = Xlts(0) + Uds(0) + Mts(0) + Lts(0)
                TicMx = Xlts(1) + Uds(1) + Mts(1) + Lts(1)
                TExAlmpor = Xlts(2) + Uds(2) + Mts(2) + Lts(2)
                tMt = Xlts(3) + Uds(3) + Mts(3) + Lts(3)
                tXlt = Xlts(4) + Uds(4) + Mts(4) + Lts(4)
                tXud = Xlts(5) + Uds(5) + Mts(5) + Lts(5)
                tUd = Xlts(6) + Uds(6) + Mts(6) + Lts(6)
                TExDepxTot = Xlts(7) + Uds(7) + Mts(7) + Lts(7)

                Linea.Append("TODAS|" & My_Formati(TicMd, 3, 1) & "|" & My_Formati(TicMx, 3, 1) &
                             "|" & My_Formati(TExAlmpor, 3, 1) & "|" & My_Formati(tMt, 3, 1) & "|" & My_Formati(tXlt, 3, 1) &
                             "|" & My_Formati(tXud, 3, 1) & "|" & My_Formati(tUd, 3, 1) & "|" & My_Formati(TExDepxTot, 3, 1) & vbCrLf)

                ' TMv is the same sum as TExDepxTot, printed again as a single grand total.
                TMv = Lts(7) + Uds(7) + Mts(7) + Xlts(7)

                Linea.Append("Todas las Existencias en todas las ubicaciones |" & My_Formati(TMv, 3, 1))
                PrintLine(1, Linea.ToString)

                Linea.Length = 0
                Linea.Append("*** Costos Actuales de Inventario" & vbCrLf)
                Linea.Append("Unidad de Medida|Costo Actual en " & Mone.ToString & "|Costo Actual en " & Monex1.ToString & "|Costo Actual en " & Monex2.ToString & vbCrLf)

                ' Current cost is slot 17, the quantity-weighted CCosRe. The second and third
                ' columns pass it through PriceInDifMoneyDownS with Vmonexa1 and Vmonexa2,
                ' matching the Monex1 and Monex2 headers.
                Linea.Append("UNIDAD|" & My_Formati(Xlts(17), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Xlts(17), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Xlts(17), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("METROS|" & My_Formati(Uds(17), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Uds(17), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Uds(17), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(Mts(17), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Mts(17), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Mts(17), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(Lts(17), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Lts(17), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Lts(17), Vmonexa2), decTot, 1) & vbCrLf)

                tXlt = Lts(17) + Uds(17) + Mts(17) + Xlts(17)
                Linea.Append("TODOS|" & My_Formati(tXlt, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa2), decTot, 1) & vbCrLf)

                ' tUd is reused for the gap between current cost and TCostMov. With a current cost
                ' of 1200 and TCostMov 1130, the gap is 70 and the manual-change message is
                ' printed. A gap of 0 or less keeps the no-difference text, but the signed value
                ' is still printed.
                tUd = tXlt - TCostMov

                ComTl = "No Hay diferencias en costos de Invetarios."
                If tUd > 0 Then ComTl = "Diferencia en Costos de inventario ocasionada por cambiar los precios de Costo de forma manual (No por compras)."

                Linea.Append(ComTl & "|" & My_Formati(tUd, decTot, 1))
                PrintLine(1, Linea.ToString)

                Linea.Length = 0
                ' The sale prices are slots 18 and 19, weighted by quantity and already net of tax
                ' when YesIva was set. Each price list gets its own three currency columns.
                Linea.Append("*** Precios de Venta Brutos (Sin " & IVApais.ToString & ")" & vbCrLf)
                Linea.Append("Unidad de Medida|Precio Venta(1) en " & Mone.ToString & "|Precio Venta (1) en " & Monex1.ToString & "|Precio Venta (1) en " &
                             Monex2.ToString & "|Precio Venta(2) en " & Mone.ToString & "|Precio Venta (2) en " & Monex1.ToString & "|Precio Venta (2) en " & Monex2.ToString & vbCrLf)

                Linea.Append("UNIDAD|" & My_Formati(Xlts(18), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Xlts(18), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Xlts(18), Vmonexa2), decTot, 1) & "|" & My_Formati(Xlts(19), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Xlts(19), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Xlts(19), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("METROS|" & My_Formati(Uds(18), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Uds(18), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Uds(18), Vmonexa2), decTot, 1) & "|" & My_Formati(Uds(19), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Uds(19), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Uds(19), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(Mts(18), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Mts(18), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Mts(18), Vmonexa2), decTot, 1) & "|" & My_Formati(Mts(19), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Mts(19), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Mts(19), Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(Lts(18), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Lts(18), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Lts(18), Vmonexa2), decTot, 1) & "|" & My_Formati(Lts(19), decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(Lts(19), Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(Lts(19), Vmonexa2), decTot, 1) & vbCrLf)

                tXlt = Lts(18) + Uds(18) + Mts(18) + Xlts(18)
                tXud = Lts(19) + Uds(19) + Mts(19) + Xlts(19)

                Linea.Append("TODOS|" & My_Formati(tXlt, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa2), decTot, 1) & "|" & My_Formati(tXud, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(tXud, Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(tXud, Vmonexa2), decTot, 1))
                PrintLine(1, Linea.ToString)
                Linea.Length = 0

                ' Profit for each group is sale value minus cost value, per price list. Sale 800
                ' against cost 1000 gives −200.
                GananciasCAmbio1 = Xlts(18) - Xlts(17)
                GananciasCAmbio2 = Xlts(19) - Xlts(17)
                GananciasCAmbio3 = Uds(18) - Uds(17)
                GananciasCAmbio4 = Uds(19) - Uds(17)
                GananciasCAmbio5 = Mts(18) - Mts(17)
                GananciasCAmbio6 = Mts(19) - Mts(17)
                GananciasCAmbio7 = Lts(18) - Lts(17)
                GananciasCAmbio8 = Lts(19) - Lts(17)

                ' Negative results are set to 0 before printing and before the combined sums. A
                ' loss in one group therefore does not reduce the total: 300 plus a clamped −200
                ' totals 300.
                If GananciasCAmbio1 < 0 Then GananciasCAmbio1 = 0
                If GananciasCAmbio2 < 0 Then GananciasCAmbio2 = 0
                If GananciasCAmbio3 < 0 Then GananciasCAmbio3 = 0
                If GananciasCAmbio4 < 0 Then GananciasCAmbio4 = 0
                If GananciasCAmbio5 < 0 Then GananciasCAmbio5 = 0
                If GananciasCAmbio6 < 0 Then GananciasCAmbio6 = 0
                If GananciasCAmbio7 < 0 Then GananciasCAmbio7 = 0
                If GananciasCAmbio8 < 0 Then GananciasCAmbio8 = 0

                Linea.Append("*** Ganancia/Utilidad (P.Ventas-" & IVApais.ToString & "-P.costo=UTILIDAD)" & vbCrLf)
                Linea.Append("Unidad de Medida|En Precio Venta (1) " & Mone.ToString & "|En Precio Venta (1) en " & Monex1.ToString & "|En Precio Venta (1) en " &
                            Monex2.ToString & "|En Precio Venta(2) en " & Mone.ToString & "|En Precio Venta (2) en " & Monex1.ToString & "|En Precio Venta (2) en " & Monex2.ToString & vbCrLf)

                Linea.Append("UNIDAD|" & My_Formati(GananciasCAmbio1, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio1, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio1, Vmonexa2), decTot, 1) & "|" & My_Formati(GananciasCAmbio2, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio2, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio2, Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("METROS|" & My_Formati(GananciasCAmbio3, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio3, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio3, Vmonexa2), decTot, 1) & "|" & My_Formati(GananciasCAmbio4, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio4, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio4, Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("KILOGRAMOS|" & My_Formati(GananciasCAmbio5, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio5, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio5, Vmonexa2), decTot, 1) & "|" & My_Formati(GananciasCAmbio6, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio6, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio6, Vmonexa2), decTot, 1) & vbCrLf)

                Linea.Append("LITROS|" & My_Formati(GananciasCAmbio7, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio7, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio7, Vmonexa2), decTot, 1) & "|" & My_Formati(GananciasCAmbio8, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio8, Vmonexa1), decTot, 1) &
                               "|" & My_Formati(PriceInDifMoneyDownS(GananciasCAmbio8, Vmonexa2), decTot, 1) & vbCrLf)

                ' tXlt sums the four groups' price-1 profits and tXud sums their price-2 profits,
                ' both after clamping.
                tXlt = GananciasCAmbio1 + GananciasCAmbio3 + GananciasCAmbio5 + GananciasCAmbio7
                tXud = GananciasCAmbio2 + GananciasCAmbio4 + GananciasCAmbio6 + GananciasCAmbio8

                Linea.Append("TODOS|" & My_Formati(tXlt, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(tXlt, Vmonexa2), decTot, 1) & "|" & My_Formati(tXud, decTot, 1) & "|" & My_Formati(PriceInDifMoneyDownS(tXud, Vmonexa1), decTot, 1) &
                                "|" & My_Formati(PriceInDifMoneyDownS(tXud, Vmonexa2), decTot, 1))
                PrintLine(1, Linea.ToString)

            End If

            ' On success the connection and the file are closed and True is returned, whether or
            ' not any rows were found.
            CN_Close(CoN)
            FileClose(1)
            didowork = True

        Catch ex As Exception
            ' Any exception from the fill, the file writes or the formatting lands here. The
            ' connection and file number 1 are closed, the exception is discarded, and False is
            ' returned.
            CN_Close(CoN)
            FileClose(1)
            didowork = False
        End Try

        Return didowork
    End Function

End Module
