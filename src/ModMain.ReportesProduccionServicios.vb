' Writes three tab-separated report files under RutaMain & EmpFolder & "Data\" from MySQL data:
' production-related products, services, and daily sales totals grouped by department, line or
' supplier. Each function calls ConectaLe, gives the shared MyCommand the connection CoN, fills a
' fresh MyData through the shared MyAdapter, and writes one PrintLine per row or group to file
' number 1. Because every function uses file number 1 and the same module-level command, adapter
' and table, two of them must not run at the same time. The daily report works in two phases: it
' first loads the list of groups, then reconnects and sums products for each group.
Imports System.Text
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst

Partial Module ModMain

    Friend Function ReportedeProduccionInventarios(ByVal nfile As String) As Boolean

        ' Returns False before any file is created if the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        ' The nfile argument only distinguishes output files, for example nfile "X" gives
        ' ...Data\fPRDcc-INX.Res.
        Dim hfile As String = RutaMain.ToString & EmpFolder & "Data\" & "fPRDcc-IN" & nfile & ".Res"

        Dim hRecord As New System.Text.StringBuilder
        Dim iRec As Integer

        ' A new table is needed because Fill appends to any rows already held by the shared
        ' MyData.
        MyData = New DataTable

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode,pmedida,pdescribe,pdepaid,pdepartamento,pproid,pproveedor,piva,pden,pcosto,pexiste,pdeposito1,pdeposito2,pdeposito3,pcomprometido,pproduce,pcostoxuniini,pinventarioinicial,pcostoinventi,pentradasx,ptotalentradas,psalidasx,ptotalsalidas,pajustadox,ptotalajustado,pcosto,pproducido,ptotalproducido,pinproduce,ptotinproduce" & _
                                " FROM productos where pproduce >0 or pproducido >0 or pinproduce >0 order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            ' OpenMode.Output creates the file or truncates an existing one, so a run with no rows
            ' still leaves an empty file.
            FileOpen(1, hfile, OpenMode.Output)

            If MyData.Rows.Count > 0 Then
                Dim hnModPrdt As String

                Dim hModCant, hModCosto As Double

                For iRec = 0 To MyData.Rows.Count - 1
                    ' Resetting Length reuses one builder per product instead of allocating a new
                    ' one.
                    hRecord.Length = 0
                    hRecord.Append(MyData.Rows(iRec)("pcode").ToString & vbTab & MyData.Rows(iRec)("pdescribe").ToString & vbTab & MyData.Rows(iRec)("pdepaid").ToString & vbTab & MyData.Rows(iRec)("pdepartamento").ToString & vbTab)
                    ' The numeric piva code is turned into a tax name with DevTaxNameSTR before
                    ' being written.
                    hRecord.Append(MyData.Rows(iRec)("pproid").ToString & vbTab & MyData.Rows(iRec)("pproveedor").ToString & vbTab & DevTaxNameSTR(Val(MyData.Rows(iRec)("piva").ToString)) & vbTab)

                    hnModPrdt = MyData.Rows(iRec)("pmedida").ToString
                    hModCant = 0
                    hModCosto = 0
                    ' The guard avoids a division by zero when there was no opening inventory; the
                    ' third field then becomes 0.
                    If Reemplazardecimales(MyData.Rows(iRec)("pinventarioinicial").ToString) > 0 Then
                        ' hModCant holds the average opening unit cost here, for example a cost of
                        ' 250 over 100 units gives 2.5.
                        hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pcostoinventi").ToString) / Reemplazardecimales(MyData.Rows(iRec)("pinventarioinicial").ToString), decTot, 0)
                    Else
                        hModCant = 0
                    End If
                    hRecord.Append(Reemplazardecimales(MyData.Rows(iRec)("pinventarioinicial").ToString) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pcostoinventi").ToString), decTot, 0) & vbTab & hModCant & vbTab)

                    ' Quantities are rounded with the precision DevFormatoUnidadINT returns for
                    ' the product's pmedida, while money uses decTot.
                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pproduce").ToString), DevFormatoUnidadINT(hnModPrdt), 0)
                    ' This cost is recomputed as unit cost times quantity instead of being read
                    ' from a stored total, unlike the next two blocks.
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("pcosto").ToString) * hModCant
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab)

                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pproducido").ToString), DevFormatoUnidadINT(hnModPrdt), 0)
                    ' For produced and in-production amounts the stored totals are written as they
                    ' are.
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("ptotalproducido").ToString)
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab)

                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pinproduce").ToString), DevFormatoUnidadINT(hnModPrdt), 0)
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("ptotinproduce").ToString)
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab)

                    ' Entries are reported net of what is in production, for example 10 entries
                    ' with 12 in production gives -2, which is raised to 0 below.
                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pentradasx").ToString) - (Reemplazardecimales(MyData.Rows(iRec)("pinproduce").ToString)), DevFormatoUnidadINT(hnModPrdt), 0)
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("ptotalentradas").ToString) - (Reemplazardecimales(MyData.Rows(iRec)("ptotinproduce").ToString))
                    If hModCant < 0 Then
                        hModCant = 0
                    End If
                    If hModCosto < 0 Then
                        hModCosto = 0
                    End If
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab)

                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("psalidasx").ToString), DevFormatoUnidadINT(hnModPrdt), 0)
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("psalidasx").ToString) * Reemplazardecimales(MyData.Rows(iRec)("pcosto").ToString)
                    ' Three fields are written for outputs: the quantity, its cost at pcosto, and
                    ' the stored ptotalsalidas value.
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab & CDbl(Reemplazardecimales(MyData.Rows(iRec)("ptotalsalidas").ToString)) & vbTab)

                    hModCant = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("pajustadox").ToString), DevFormatoUnidadINT(hnModPrdt), 0)
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("ptotalajustado").ToString)
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab)

                    ' Total stock is the sum of pexiste, the three deposits, pcomprometido and
                    ' pproduce, valued at pcosto on the next line.
                    hModCant = CDbl(Reemplazardecimales(MyData.Rows(iRec)("pexiste").ToString)) + Reemplazardecimales(MyData.Rows(iRec)("pdeposito1").ToString) + Reemplazardecimales(MyData.Rows(iRec)("pdeposito2").ToString) + Reemplazardecimales(MyData.Rows(iRec)("pdeposito3").ToString) + Reemplazardecimales(MyData.Rows(iRec)("pcomprometido").ToString) + Reemplazardecimales(MyData.Rows(iRec)("pproduce").ToString)
                    hModCosto = Reemplazardecimales(MyData.Rows(iRec)("pcosto").ToString) * hModCant
                    ' The pden value closes the record with no trailing tab, so every product line
                    ' has the same field count.
                    hRecord.Append(hModCant & vbTab & My_Formati(hModCosto, decTot, 0) & vbTab & Val(MyData.Rows(iRec)("pden").ToString))

                    PrintLine(1, hRecord.ToString)
                Next
            Else
                'NO HAY REGISTROS
            End If

            CN_Close(CoN)
            ' The Finally block repeats CN_Close and FileClose, so they also run after an error or
            ' an early return.
            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' Errors are reported through Errores_locales and the caller only sees False.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Function

    Friend Function ReportedeServicios(ByVal nfile As String) As Boolean

        ' Same naming scheme as the production report, with the fS-IN prefix.
        Dim hfile As String = RutaMain.ToString & EmpFolder & "Data\" & "fS-IN" & nfile & ".Res"

        Dim hRecord As New System.Text.StringBuilder
        Dim iRec As Integer

        Dim dbTotalValor, dbTotalIva As Double

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' Exit Function here returns False, the default value of the Boolean result.
            Exit Function
        End If

        MyData = New DataTable

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, scosto, ssalidasx, stotalsalidas, siva, smoneydif FROM servicios order by sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        ' Fill runs before the Try, so a query error here reaches the caller instead of
        ' Errores_locales.
        MyAdapter.Fill(MyData)

        Try
            FileOpen(1, hfile, OpenMode.Output)

            If MyData.Rows.Count > 0 Then
                For iRec = 0 To MyData.Rows.Count - 1
                    hRecord.Length = 0
                    ' The stored output total is rounded to decTot and used as the base for the
                    ' tax amount.
                    dbTotalValor = My_Formati(Reemplazardecimales(MyData.Rows(iRec)("stotalsalidas").ToString), decTot, 0)
                    ' Tax is the total times the current rate over 100, for example 200 at rate 16
                    ' gives 32.
                    dbTotalIva = My_Formati(dbTotalValor * Format(DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(iRec)("siva").ToString))), "00.00") / 100, decTot, 0)

                    ' Each service line has a fixed third field "SERVICIOS", quantity rounded to 3
                    ' decimals, and cost computed as scosto times ssalidasx.
                    hRecord.Append(MyData.Rows(iRec)("scode").ToString & vbTab & MyData.Rows(iRec)("sdescribe").ToString & vbTab & "SERVICIOS" & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(iRec)("scosto").ToString), decTot, 0) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(iRec)("ssalidasx").ToString), 3, 0) & vbTab & My_Formati(Reemplazardecimales(MyData.Rows(iRec)("scosto").ToString) * Reemplazardecimales(MyData.Rows(iRec)("ssalidasx").ToString), decTot, 0) & vbTab & dbTotalValor & vbTab & dbTotalIva & vbTab & Val(MyData.Rows(iRec)("smoneydif").ToString))

                    PrintLine(1, hRecord.ToString)
                Next
            Else
                'NO HAY REGISTROS
            End If

            CN_Close(CoN)
            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de Servicios")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Function

    Friend Function ReportePorDepartDiario(ByVal nfile As String, ByVal hp1 As Short) As Boolean
        'P1:   0==DEL DIA: valores de venta centralizados en la fecha de caja
        '      2==DEL DIA:    PRODUCTOS POR PROVEEDOR
        '      1==DEL DIA:    PRODUCTOS POR SUPER FAMILIA
        '      3==DEL DIA:    PRODUCTOS POR LINEA FAMILIA
        '      4==DEL DIA:    PRODUCTOS POR DEPARTAMENTO
        Dim hcArts As Integer
        ' autor holds one row per group, column 0 the code and column 1 the name, filled from
        ' whichever query runs below.
        Dim autor(0, 2), hfile As String
        Dim ixc, iba As Integer
        Dim Dba, DbaX As String
        Dim hFam As Short = 0

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' Option 2 groups by supplier; every other option reads groups from mlinea with a
        ' ltipolinea chosen from hp1.
        If hp1 = 2 Then
            MyCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC;"
            Dba = "sproid"
            DbaX = "snombre"
        Else
            If hp1 = 1 Then
                ' hFam stays 0 for option 0, so that option reads mlinea rows with ltipolinea 0.
                hFam = 3
            ElseIf hp1 = 3 Then
                hFam = 1
            ElseIf hp1 = 4 Then
                hFam = 2
            End If
            MyCommand.CommandText = "select lcodigo,llinea from mlinea where ltipolinea=" & CStr(hFam) & " order by llinea ASC;"
            Dba = "lcodigo"
            DbaX = "llinea"
        End If

        ReDim autor(0, 2)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count > 0 Then
                ixc = Val(MyData.Rows.Count)
                ' ReDim with upper bound ixc makes ixc + 1 rows, one more than the groups loaded.
                ReDim autor(ixc, 2)

                For iba = 0 To MyData.Rows.Count - 1
                    autor(iba, 0) = MyData.Rows(iba)(Dba).ToString
                    autor(iba, 1) = MyData.Rows(iba)(DbaX).ToString
                Next
                hcArts = ixc
                ' For option 0 the extra last row gets code "0", so the loop below also sums
                ' products whose pdepaid is 0.
                If hp1 = 0 Then autor(hcArts, 0) = "0"
            End If

            CN_Close(CoN)
            ' No groups means no file is written and the function returns False.
            If hcArts = 0 Then Exit Function

        Catch ex As Exception
            CN_Close(CoN)

            Return False
        End Try

        Dim dbLx, dbCo, dbCs, dbIv As Double

        hfile = RutaMain.ToString & EmpFolder & "Data\" & "fDDD-SAX" & nfile & ".Res"

        ' Supplier reports go to a separate fPPP-SRX file; all other options share the fDDD-SAX
        ' name.
        If hp1 = 2 Then hfile = RutaMain.ToString & EmpFolder & "Data\" & "fPPP-SRX" & nfile & ".Res"

        FileOpen(1, hfile, OpenMode.Output)

        ' A second connection is opened for the per-group sums; the output file is closed if it
        ' fails.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            FileClose(1)
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN

        Try
            ' The loop runs through hcArts inclusive, covering the extra row added above.
            For ix = 0 To hcArts
                ' Parameters are cleared each pass because the same shared command is reused for
                ' every group.
                MyCommand.Parameters.Clear()
                MyCommand.Parameters.AddWithValue("@codigo", autor(ix, 0))
                If hp1 = 2 Then
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pproid=@codigo and phoy > 0;"

                Else
                    MyCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pdepaid=@codigo and phoy > 0;"
                End If

                MyAdapter.SelectCommand = MyCommand
                Try
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Dim hd As Integer
                        Dim hcad As String = ""

                        For hd = 0 To MyData.Rows.Count - 1
                            ' Fields are added only when IsNumeric accepts them, so non-numeric
                            ' values count as nothing.
                            If IsNumeric(MyData.Rows(hd)("phoy").ToString) Then dbLx += My_Formati(Reemplazardecimales(MyData.Rows(hd)("phoy").ToString), decTot, 0)
                            Dim bbb1, bbb2 As Double
                            If IsNumeric(MyData.Rows(hd)("ptotalhoy").ToString) Then bbb1 = My_Formati(Reemplazardecimales(MyData.Rows(hd)("ptotalhoy").ToString), decTot, 0)
                            If IsNumeric(MyData.Rows(hd)("pcosto").ToString) Then bbb2 = My_Formati(Reemplazardecimales(MyData.Rows(hd)("phoy").ToString) * Reemplazardecimales(MyData.Rows(hd)("pcosto").ToString), decTot, 0)
                            ' Products with pden equal to 1 contribute no cost to the group.
                            If Val(MyData.Rows(hd)("pden").ToString) = 1 Then bbb2 = 0
                            Dim dbIvaNm As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(hd)("piva").ToString)))
                            dbCo += bbb1
                            dbCs += bbb2
                            ' Tax is rounded per product before being added, so the group total
                            ' can differ slightly from taxing the group sum.
                            dbIv += My_Formati(bbb1 * Format(dbIvaNm, "00.00") / 100, decTot, 0)
                        Next

                        ' Clearing is required because the next Fill appends to this same table
                        ' and would otherwise sum these rows again.
                        MyData.Rows.Clear()
                        ' Fields are code, name, quantity to 3 decimals, sales, cost and tax;
                        ' groups with no sales today write no line.
                        PrintLine(1, autor(ix, 0) & vbTab & autor(ix, 1) & vbTab & My_Formati(dbLx, 3, 0) & vbTab & My_Formati(dbCo, decTot, 0) & vbTab & My_Formati(dbCs, decTot, 0) & vbTab & My_Formati(dbIv, decTot, 0))

                        ' Totals are reset only after a line is written, which is the only place
                        ' they were increased.
                        dbLx = 0
                        dbCo = 0
                        dbCs = 0
                        dbIv = 0

                    End If
                Catch ex As Exception

                End Try
            Next
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            '************************************************************************************GENERAL SERVICIO
            dbLx = 0
            dbCo = 0
            dbCs = 0

            ' Only option 0 adds a services line and the control line after the groups.
            If hp1 = 0 Then
                If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then
                    MyData = New DataTable
                    MyCommand.Connection = CoN
                    MyCommand.CommandText = "select shoy, stotalhoy, scosto, siva FROM servicios where shoy > 0;"

                    MyAdapter.SelectCommand = MyCommand
                    Try
                        MyAdapter.Fill(MyData)
                        If MyData.Rows.Count > 0 Then
                            Dim dd As Integer
                            Dim bbb1 As Double

                            For dd = 0 To MyData.Rows.Count - 1
                                If IsNumeric(MyData.Rows(dd)("shoy").ToString) Then dbLx += My_Formati(Reemplazardecimales(MyData.Rows(dd)("shoy").ToString), decTot, 0)
                                If IsNumeric(MyData.Rows(dd)("stotalhoy").ToString) Then bbb1 = My_Formati(Reemplazardecimales(MyData.Rows(dd)("stotalhoy").ToString), decTot, 0)
                                dbCo += bbb1
                                If IsNumeric(MyData.Rows(dd)("scosto").ToString) Then dbCs += My_Formati(Reemplazardecimales(MyData.Rows(dd)("shoy").ToString) * Reemplazardecimales(MyData.Rows(dd)("scosto").ToString), decTot, 0)
                                Dim dbIvaNm As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(dd)("siva").ToString)))
                                dbIv += My_Formati(bbb1 * Format(dbIvaNm, "00.00") / 100, decTot, 0)
                            Next

                            MyData.Rows.Clear()
                            ' The services line uses code 0 and the name "Servicios" in the same
                            ' six-field layout as the group lines.
                            PrintLine(1, 0 & vbTab & "Servicios" & vbTab & My_Formati(dbLx, 3, 0) & vbTab & My_Formati(dbCo, decTot, 0) & vbTab & My_Formati(dbCs, decTot, 0) & vbTab & My_Formati(dbIv, decTot, 0))

                            dbLx = 0
                            dbCo = 0
                            dbCs = 0

                        End If
                        CN_Close(CoN)
                    Catch ex As Exception
                        CN_Close(CoN)
                    End Try

                End If

                Dim mMes As String = ""
                Dim mDDMMAA As String = nfile '"30/11/2015"
                ' The cash date starts from the main form's label and is replaced by nfile when
                ' nfile parses as a date.
                Dim mfe As Date = My.Forms.Main.lblfecaja.Text
                If IsDate(mDDMMAA) Then
                    mfe = CDate(nfile)
                End If

                ' mMes takes the form MM-YYYY and mDDMMAA the form DD/MM/YYYY, both with two-digit
                ' day and month.
                mMes = Format(mfe.Month, "00") & "-" & mfe.Year
                mDDMMAA = Format(mfe.Day, "00") & "/" & Format(mfe.Month, "00") & "/" & mfe.Year

                Dim mLine As String = ObtieneLineaCTRLSDeparta(mMes, mDDMMAA, 0)
                ' The line from ObtieneLineaCTRLSDeparta is written only when it is not empty.
                If mLine <> "" Then PrintLine(1, mLine)
            End If

            FileClose(1)

            Return True

        Catch ex As Exception
            FileClose(1)
            CN_Close(CoN)
            ' The output file is closed before the error is reported, so a partial file may
            ' remain.
            Errores_locales(Err.Number, ex.Message, "Generando reporte por departamentos diarios")
            Return False
        End Try

    End Function

End Module
