' Builds two report files from the products and transfers tables and can also record daily
' inventory statistics. ReportedeInventarios reads all products and writes one tab-separated line
' per product. It also sums sixteen totals, which it either returns as pipe-joined text in
' DFactureAnswerSTR or passes to CrearEstadisticaInventDiaria for an INSERT into iestainvent.
' ReportedeTrasladosRecibido writes one pipe-separated line per received transfer. Both reports
' share the module-level CoN, MyCommand, MyAdapter and MyData objects and file number 1, so they
' cannot run at the same time.
Partial Module ModMain


    ''' <summary>
    ''' Returns False when ConectaLe fails or any step throws, and True once every product line is
    ''' written. nfile becomes part of the output file name, and when Nestadictica is set it also
    ''' decides where the totals go.
    ''' </summary>
    Friend Function ReportedeInventarios(ByVal nfile As String, Optional ByVal Nestadictica As Boolean = False) As Boolean
        ' On a failed connection the function returns before any file is opened, so an earlier
        ' report file is left untouched.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        ' The path is RutaMain, then EmpFolder, then Data\fR-IN, nfile and .Res; with nfile
        ' "Itempo" the file name is fR-INItempo.Res.
        Dim reportefile As String = RutaMain.ToString & EmpFolder & "Data\fR-IN" & nfile & ".Res"
        Dim dline As Text.StringBuilder = New Text.StringBuilder
        ' MyData is replaced on each call, so rows from a report built earlier on the shared table
        ' are not mixed in.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim nfield As String = ""
        ' These running totals start at zero. Names ending in _qty collect quantities and the
        ' others collect the matching totals; the pairs are later reported in that order.
        Dim istarinv, istarinv_qty, ifinalinv, ifinalinv_qty, iininv, iininv_qty, ioutvinv, ioutvinv_qty, _
            ioutajinv, ioutajinv_qty, iinprodinv, iinprodinv_qty, ioutprodinv, ioutprodinv_qty, isendsuc, isendsuc_qty As Double
        If "7" = 0 Or "7" = 5 Or "7" = 9 Then nfield = ",plinid,psublinea,pmarid,pmarca,papartado,pcomision"
        ' Each column read by name below must appear in this list. Sorting by pdescribe fixes the
        ' order of lines in the file.
        MyCommand.CommandText = "select pcode,pdescribe,pdepaid,pdepartamento,pden,pproid,pproveedor,piva,pmedida,pcosto,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido,pproduce,pcostoxuniini,pinventarioinicial,pcostoinventi,pentradasx,ptotalentradas,psalidasx,ptotalsalidas,pajustadox,ptotalajustado,pcostosalen,ptrasladoenviado,ptrasladorecibido,pproducido,ptotalproducido,pinproduce,ptotinproduce,pventa1,pmoneydif" & nfield & " FROM productos order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The file is opened before the row check, so an empty products table still leaves an
            ' empty report. OpenMode.Output truncates any earlier file of that name.
            FileOpen(1, reportefile, OpenMode.Output)
            If MyData.Rows.Count > 0 Then
                For g As Integer = 0 To MyData.Rows.Count - 1
                    Dim nunidad As String = MyData.Rows(g).Item("pmedida").ToString
                    ' dline is cleared and reused for each product. Fields are tab-separated, and
                    ' their order here is the layout that readers of the file depend on.
                    dline.Length = 0 : dline.Append(MyData.Rows(g).Item("pcode").ToString & vbTab & MyData.Rows(g).Item("pdescribe").ToString & vbTab & MyData.Rows(g).Item("pdepaid").ToString & vbTab & MyData.Rows(g).Item("pdepartamento").ToString & vbTab)
                    ' The tax column holds the name DevTaxNameSTR returns for piva, not the raw
                    ' piva code.
                    dline.Append(MyData.Rows(g).Item("pproid").ToString & vbTab & MyData.Rows(g).Item("pproveedor").ToString & vbTab & DevTaxNameSTR(Val(MyData.Rows(g).Item("piva").ToString)) & vbTab)

                    ' pinventarioinicial is converted without an IsNumeric check, so a null or
                    ' non-numeric value throws and the Catch ends the whole report with False.
                    Dim tstockinv_int As Double = CDbl(MyData.Rows(g).Item("pinventarioinicial").ToString)

                    Dim tstockinv_mont As Double = 0
                    ' A non-numeric pcostoinventi counts as 0 instead of aborting the report.
                    If IsNumeric(MyData.Rows(g).Item("pcostoinventi").ToString) = True Then tstockinv_mont = CDbl(MyData.Rows(g).Item("pcostoinventi").ToString)
                    Dim tstockinv_unit As Double = 0
                    ' Unit cost is derived only when the amount is positive and the quantity is
                    ' non-zero, which avoids dividing by zero. For example, 500 over 50 units
                    ' gives 10; otherwise the value stays 0.
                    If tstockinv_mont > 0 AndAlso tstockinv_int <> 0 Then tstockinv_unit = tstockinv_mont / tstockinv_int
                    ' Quantities are formatted with the value DevFormatoUnidadINT returns for the
                    ' product's pmedida, while amounts use decTot; the unit cost is appended
                    ' unformatted.
                    dline.Append(My_Formati(tstockinv_int, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab & My_Formati(tstockinv_mont, decTot, 1) & vbTab & tstockinv_unit & vbTab)
                    istarinv_qty = istarinv_qty + tstockinv_int : istarinv = istarinv + tstockinv_mont

                    Dim tcomision As Double = 0

                    If "7" = 0 Then tcomision = CDbl(MyData.Rows(g).Item("papartado").ToString())

                    Dim tentradasx = CDbl(MyData.Rows(g).Item("pentradasx").ToString)
                    Dim tsalidasx = CDbl(MyData.Rows(g).Item("psalidasx").ToString)
                    Dim tajustadox = CDbl(MyData.Rows(g).Item("pajustadox").ToString)
                    ' Final stock is pexiste plus the ten deposit columns, pcomprometido,
                    ' tcomision and pproduce. For example, 10 on hand, 5 in pdeposito1 and 2
                    ' committed give 17.
                    Dim tstockfinal = CDbl(MyData.Rows(g).Item("pexiste").ToString) + CDbl(MyData.Rows(g).Item("pdeposito1").ToString) + CDbl(MyData.Rows(g).Item("pdeposito2").ToString) + CDbl(MyData.Rows(g).Item("pdeposito3").ToString) + CDbl(MyData.Rows(g).Item("pdeposito4").ToString) + CDbl(MyData.Rows(g).Item("pdeposito5").ToString) + CDbl(MyData.Rows(g).Item("pdeposito6").ToString) + CDbl(MyData.Rows(g).Item("pdeposito7").ToString) + CDbl(MyData.Rows(g).Item("pdeposito8").ToString) + CDbl(MyData.Rows(g).Item("pdeposito9").ToString) + CDbl(MyData.Rows(g).Item("pdeposito10").ToString) + CDbl(MyData.Rows(g).Item("pcomprometido").ToString) + tcomision + CDbl(MyData.Rows(g).Item("pproduce").ToString)
                    dline.Append(My_Formati(tentradasx, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab & My_Formati(tsalidasx, CInt(DevFormatoUnidadINT(nunidad)), 1) & _
                                    vbTab & My_Formati(tajustadox, CInt(DevFormatoUnidadINT(nunidad)), 1) & _
                                  vbTab & My_Formati(tstockfinal, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab)
                    ' The entry, outgoing and adjustment quantities are summed exactly as stored,
                    ' with no sign change.
                    iininv_qty = iininv_qty + tentradasx : ioutvinv_qty = ioutvinv_qty + tsalidasx
                    ioutajinv_qty = ioutajinv_qty + tajustadox
                    ifinalinv_qty = ifinalinv_qty + tstockfinal

                    Dim NewPRecio As Double = 0
                    ' pcostosalen prices both the outgoing cost and the final-stock value. If it
                    ' is non-numeric it counts as 0, which makes both values 0.
                    If IsNumeric(MyData.Rows(g).Item("pcostosalen").ToString) = True Then NewPRecio = CDbl(MyData.Rows(g).Item("pcostosalen").ToString)
                    ' For example, a price of 3 with 20 units out gives ipcosto1 of 60, and 17
                    ' units of final stock give ipcosto3 of 51.
                    Dim ipcosto1 = NewPRecio * tsalidasx
                    Dim ipcosto3 = NewPRecio * tstockfinal
                    Dim isalidaxsiniva As Double = 0
                    Dim iivavalor As Double = 0
                    If IsNumeric(MyData.Rows(g).Item("ptotalsalidas").ToString) = True Then isalidaxsiniva = CDbl(MyData.Rows(g).Item("ptotalsalidas").ToString)
                    ' The rate is looked up through the same tax name that is written in the tax
                    ' column.
                    Dim itiva = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(g).Item("piva").ToString)))

                    ' Only a positive ptotalsalidas is split into a net amount and tax. Zero,
                    ' negative or non-numeric values leave the tax at 0.
                    If isalidaxsiniva > 0 Then
                        ' When YesIva is set, the stored total is treated as tax-inclusive and
                        ' divided by one plus the rate. The divisor is built by formatting the
                        ' rate as 00.00, removing separators and prefixing "1.". So 16 becomes
                        ' 1.1600, and 116 becomes a net 100; a rate of 5 becomes 05.00, giving
                        ' 1.05.
                        If YesIva = True Then
                            'Returneando el valor sin iva
                            isalidaxsiniva = My_Formati(isalidaxsiniva / Val("1." & Replace(Replace(Format(itiva, "00.00"), ",", ""), ".", "")), decTot, 0) : End If
                        ' Tax is the rate as a percent of the net amount, so 100 at 16 gives 16.
                        ' Without YesIva the stored total is taken as already net.
                        iivavalor = My_Formati(isalidaxsiniva * Format(itiva, "00.00") / 100, decTot, 0)
                    End If
                    Dim tentradastotal = CDbl(MyData.Rows(g).Item("ptotalentradas").ToString)
                    Dim tajustadototal = CDbl(MyData.Rows(g).Item("ptotalajustado").ToString)

                    ' The outgoing value total sums ipcosto1 rather than ptotalsalidas. The entry
                    ' and adjustment totals take ptotalentradas and ptotalajustado as stored.
                    ioutvinv = ioutvinv + ipcosto1 : iininv = iininv + tentradastotal
                    ifinalinv = ifinalinv + ipcosto3 : ioutajinv = ioutajinv + tajustadototal
                    Dim RawDataSTR As String = ""


                    If "7" = 0 Or "7" = 5 Or "7" = 9 Then
                        RawDataSTR = MyData.Rows(g).Item("plinid").ToString & vbTab & MyData.Rows(g).Item("psublinea").ToString & vbTab & _
                                     MyData.Rows(g).Item("pmarid").ToString & vbTab & MyData.Rows(g).Item("pmarca").ToString & vbTab & vbTab & _
                                     CDbl(MyData.Rows(g).Item("pcomision").ToString) & vbTab
                    End If

                    Dim tproducidoxtraslado = CDbl(MyData.Rows(g).Item("ptrasladoenviado").ToString)
                    Dim trecibidoxtraslado = CDbl(MyData.Rows(g).Item("ptrasladorecibido").ToString)
                    ' isendsuc sums ptrasladorecibido, while isendsuc_qty sums ptrasladoenviado.
                    isendsuc = isendsuc + trecibidoxtraslado : isendsuc_qty = isendsuc_qty + tproducidoxtraslado
                    'TOTAL PRODUCIDO 

                    Dim tproduccionexpres = CDbl(MyData.Rows(g).Item("pproducido").ToString)
                    Dim tproduccionexpres_qty = CDbl(MyData.Rows(g).Item("ptotalproducido").ToString)
                    ' ioutprodinv_qty sums pproducido and ioutprodinv sums ptotalproducido. The
                    ' pinproduce and ptotinproduce pair below is summed the same way into the
                    ' iinprodinv totals.
                    ioutprodinv_qty = ioutprodinv_qty + tproduccionexpres : ioutprodinv = ioutprodinv + tproduccionexpres_qty
                    Dim tcomproduce = CDbl(MyData.Rows(g).Item("pinproduce").ToString)
                    Dim tcomproduce_qty = CDbl(MyData.Rows(g).Item("ptotinproduce").ToString)
                    iinprodinv_qty = iinprodinv_qty + tcomproduce : iinprodinv = iinprodinv + tcomproduce_qty
                    ' The remaining fields, in order, are the entry total, net outgoing, outgoing
                    ' cost, adjustment total and final-stock value. Next come sent and received
                    ' transfer quantities, pden, RawDataSTR and tax. Then produced and
                    ' in-production quantities and totals, pventa1, pmoneydif and pcosto.
                    dline.Append(My_Formati(tentradastotal, decTot, 1) & vbTab & My_Formati(isalidaxsiniva, decTot, 1) & _
                                vbTab & My_Formati(ipcosto1, decTot, 1) & vbTab & My_Formati(tajustadototal, decTot, 1) & _
                                vbTab & My_Formati(ipcosto3, decTot, 1) & vbTab & My_Formati(tproducidoxtraslado, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab & _
                                My_Formati(trecibidoxtraslado, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab & _
                                Val(MyData.Rows(g).Item("pden").ToString) & vbTab & _
                                RawDataSTR & _
                                iivavalor & vbTab & My_Formati(tproduccionexpres, CInt(DevFormatoUnidadINT(nunidad)), 1) & _
                                vbTab & My_Formati(tproduccionexpres_qty, decTot, 1) & _
                                vbTab & My_Formati(tcomproduce, CInt(DevFormatoUnidadINT(nunidad)), 1) & vbTab & My_Formati(tcomproduce_qty, decTot, 1) & _
                                vbTab & My_Formati(CDbl(MyData.Rows(g).Item("pventa1").ToString), decTot, 1) & _
                                vbTab & Val(MyData.Rows(g).Item("pmoneydif").ToString) & vbTab & _
                                My_Formati(CDbl(MyData.Rows(g).Item("pcosto").ToString), decTot, 1))

                    ' Each product ends up as exactly one line, written only after all of its
                    ' fields are built.
                    PrintLine(1, dline.ToString)
                Next
            End If
            ' The connection and the file are closed before the totals are handed on, so the
            ' report file is complete before any statistics are produced.
            CN_Close(CoN) : FileClose(1)
            If Nestadictica = True Then
                ' With nfile "Itempo" the totals go back to the caller as text; any other nfile is
                ' passed on as the statistics date.
                If nfile = "Itempo" Then
                    DFactureAnswerSTR.Length = 0
                    ' Seventeen pipe-separated values, each pair given as the total and then its
                    ' _qty, in this order: start, final, entries, outgoing, adjustments,
                    ' in-production, produced and transfers. The last value is the exchange rate
                    ' for Monex1.
                    DFactureAnswerSTR.Append(istarinv & "|" & istarinv_qty & "|" & ifinalinv & "|" & ifinalinv_qty & "|" & iininv & _
                                         "|" & iininv_qty & "|" & ioutvinv & "|" & ioutvinv_qty & "|" & ioutajinv & _
                                         "|" & ioutajinv_qty & "|" & iinprodinv & "|" & iinprodinv_qty & "|" & ioutprodinv & "|" & ioutprodinv_qty & _
                                         "|" & isendsuc & "|" & isendsuc_qty & "|" & _
                                         DevMonedaValorcambioInternaDBL(Monex1.ToString))
                Else
                    ' nfile is passed as idate, and CrearEstadisticaInventDiaria removes Dai-imag
                    ' from it before date formatting.
                    CrearEstadisticaInventDiaria(nfile, istarinv, istarinv_qty, ifinalinv, ifinalinv_qty, iininv, iininv_qty, _
                                             ioutvinv, ioutvinv_qty, ioutajinv, ioutajinv_qty, iinprodinv, iinprodinv_qty, _
                                             ioutprodinv, ioutprodinv_qty, isendsuc, isendsuc_qty, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
            End If
            Return True
        Catch ex As Exception
            ' File number 1 is closed here as well, so a failure part-way through the loop does
            ' not leave the number held for the next report that reuses it.
            CN_Close(CoN) : FileClose(1)
            ' Lines written before the failure stay in the truncated file on disk.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario") : Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes each received transfer, ordered by ts_idorder, to Data\RTRRFS-IN plus nfile plus
    ''' .Res. Returns False on a failed connection or on any exception.
    ''' </summary>
    Friend Function ReportedeTrasladosRecibido(ByVal nfile As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim reportefile As String = RutaMain.ToString & EmpFolder & "Data\RTRRFS-IN" & nfile & ".Res"
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only rows with ts_tipotras equal to 1 are read, so the type field written below is
        ' always 1.
        MyCommand.CommandText = "select * from trasladomain where ts_tipotras=1 order by ts_idorder Asc"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The file is opened only when rows exist. With no received transfers no file is
            ' created or overwritten, and the function still returns True.
            If MyData.Rows.Count > 0 Then
                FileOpen(1, reportefile, OpenMode.Output)
                Dim dline As Text.StringBuilder = New Text.StringBuilder
                For g As Integer = 0 To MyData.Rows.Count - 1
                    Dim ntras As Short = CShort(Val(MyData.Rows(g).Item("ts_tipotras").ToString))
                    Dim ntipodoc As Short = CShort(Val(MyData.Rows(g).Item("ts_tipodoc").ToString))
                    ' A null or non-numeric quantity or fail value throws here and ends the report
                    ' through the Catch.
                    Dim tquanty As Double = CDbl(MyData.Rows(g).Item("ts_quanty").ToString)
                    Dim tfail As Double = CDbl(MyData.Rows(g).Item("ts_fail").ToString)
                    ' Fields are pipe-separated. The extended cost is ts_costofull times the
                    ' quantity, so 12.5 for 4 units gives 50. The two consecutive "|" after
                    ' ntipodoc leave one empty field before ts_lotes. ts_fail and ts_d0 through
                    ' ts_d10 are formatted with ntipodoc in place of decTot.
                    dline.Length = 0 : dline.Append(Val(MyData.Rows(g).Item("ts_idorder").ToString) & "|" & FechaFormatedCustomFromYMD(MyData.Rows(g).Item("ts_dateorder").ToString) & _
                    "|" & ntras & "|" & MyData.Rows(g).Item("ts_code").ToString & _
                    "|" & MyData.Rows(g).Item("ts_describe").ToString & "|" & tquanty & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_costofct").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_costofull").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_costofull").ToString) * tquanty, decTot, 1) & _
                    "|" & DevGlobalUbicationSTR(Val(MyData.Rows(g).Item("ts_ubicfrom").ToString)) & "|" & DevGlobalUbicationSTR(Val(MyData.Rows(g).Item("ts_ubiclocal").ToString)) & _
                    "|" & ntipodoc & "|" & _
                    "|" & Val(MyData.Rows(g).Item("ts_lotes").ToString) & "|" & MyData.Rows(g).Item("ts_fechalote").ToString & _
                    "|" & Val(MyData.Rows(g).Item("ts_talla").ToString) & "|" & Val(MyData.Rows(g).Item("ts_color").ToString) & _
                    "|" & MyData.Rows(g).Item("ts_userfrom").ToString & "|" & MyData.Rows(g).Item("ts_pcfrom").ToString & _
                    "|" & MyData.Rows(g).Item("ts_userlocal").ToString & "|" & MyData.Rows(g).Item("ts_pclocal").ToString & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_costodirecto").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_costoindirecto").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pv1").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pr1").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pv2").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pr2").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pv3").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pr3").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pv4").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pr4").ToString), decTot, 1) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pv5").ToString), decTot, 1) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_pr5").ToString), decTot, 1) & _
                    "|" & FechaFormatedCustomFromYMD(MyData.Rows(g).Item("ts_dateprocess").ToString) & "|" & My_Formati(tfail, ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d0").ToString), ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d1").ToString), ntipodoc, 0) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d2").ToString), ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d3").ToString), ntipodoc, 0) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d4").ToString), ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d5").ToString), ntipodoc, 0) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d6").ToString), ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d7").ToString), ntipodoc, 0) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d8").ToString), ntipodoc, 0) & "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d9").ToString), ntipodoc, 0) & _
                    "|" & My_Formati(CDbl(MyData.Rows(g).Item("ts_d10").ToString), ntipodoc, 0) & _
                    "|" & Val(MyData.Rows(g).Item("ts_moneda").ToString))
                    ' Each transfer row produces exactly one line, in ts_idorder order.
                    PrintLine(1, dline.ToString)
                Next
                ' The file is closed inside the branch because that is the only place it is
                ' opened.
                FileClose(1)
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' The Catch closes file number 1 whether or not the failure happened after it was
            ' opened.
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de traslados reibidos de sucursales") : Return False
        End Try
    End Function


    ''' <summary>
    ''' Inserts one iestainvent row holding the date, the sixteen totals and the exchange rate.
    ''' Returns the Boolean result of CrearVarios, which is called with 1 as its second argument.
    ''' </summary>
    Public Function CrearEstadisticaInventDiaria(ByVal idate As String, ByVal istarinv As Double, ByVal istarinv_qty As Double, _
                                            ByVal ifinalinv As Double, ByVal ifinalinv_qty As Double, _
                                            ByVal iininv As Double, ByVal iininv_qty As Double, _
                                            ByVal ioutvinv As Double, ByVal ioutvinv_qty As Double, _
                                            ByVal ioutajinv As Double, ByVal ioutajinv_qty As Double, _
                                            ByVal iinprodinv As Double, ByVal iinprodinv_qty As Double, _
                                       ByVal ioutprodinv As Double, ByVal ioutprodinv_qty As Double, _
                                       ByVal isendsuc As Double, ByVal isendsuc_qty As Double, _
                                            ByVal itasacambio As Double) As Boolean


        ' Every occurrence of Dai-imag is removed, so only the rest of the text is formatted as a
        ' date.
        idate = Replace(idate, "Dai-imag", "")
        ' Values are concatenated into the SQL text, with each number passed through
        ' PrepararMontosDBLparaDB and the date quoted. The eighteen column names and the eighteen
        ' values must stay in the same order.
        Dim comand As String = "INSERT INTO iestainvent(idate,istarinv,istarinv_qty," & vbCrLf & _
   "ifinalinv,ifinalinv_qty," & vbCrLf & _
   "iininv,iininv_qty," & vbCrLf & _
   "ioutvinv,ioutvinv_qty," & vbCrLf & _
   "ioutajinv,ioutajinv_qty," & vbCrLf & _
   "iinprodinv,iinprodinv_qty," & vbCrLf & _
   "ioutprodinv,ioutprodinv_qty," & vbCrLf & _
   "isendsuc,isendsuc_qty,itasacambio) values('" & _
   FechaFormatedYMD(idate) & "'," & _
   PrepararMontosDBLparaDB(istarinv) & "," & PrepararMontosDBLparaDB(istarinv_qty) & "," & _
   PrepararMontosDBLparaDB(ifinalinv) & "," & PrepararMontosDBLparaDB(ifinalinv_qty) & "," & _
   PrepararMontosDBLparaDB(iininv) & "," & PrepararMontosDBLparaDB(iininv_qty) & "," & _
   PrepararMontosDBLparaDB(ioutvinv) & "," & PrepararMontosDBLparaDB(ioutvinv_qty) & "," & _
   PrepararMontosDBLparaDB(ioutajinv) & "," & PrepararMontosDBLparaDB(ioutajinv_qty) & "," & _
   PrepararMontosDBLparaDB(iinprodinv) & "," & PrepararMontosDBLparaDB(iinprodinv_qty) & "," & _
   PrepararMontosDBLparaDB(ioutprodinv) & "," & PrepararMontosDBLparaDB(ioutprodinv_qty) & "," & _
   PrepararMontosDBLparaDB(isendsuc) & "," & PrepararMontosDBLparaDB(isendsuc_qty) & "," & _
   PrepararMontosDBLparaDB(itasacambio) & ")"
        ' True only when CrearVarios reports success; otherwise False.
        If CrearVarios(comand, 1) = True Then Return True
        Return False
    End Function

End Module
