' Writes the day's sold and returned products and services to tab-separated .Res files in the
' company's Data folder, and resets the daily and monthly counters in the products, services,
' movement and transfer tables. Each report calls ConectaLe, fills the module-level MyData through
' the shared MyCommand and MyAdapter on CoN, writes one line per row whose day quantity is
' positive to file number 1, and closes with CN_Close. Because the four reports share those
' objects and that file number, they cannot run at the same time. The daily reset zeroes phoy,
' pehoy, shoy and sehoy, the columns the reports filter on, so the reports must run before it or
' they find no rows.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Text
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DFiscalCOM
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Web

Partial Module ModMain



    ''' <summary>
    ''' Returns True only after every product sold today has been written; a failed connection, an
    ''' empty result or an exception returns False. Each line has code, description, department id
    ''' and name, supplier id and name, tax name, quantity, total, cost of the quantity, pden,
    ''' summed stock and tax amount.
    ''' </summary>
    Friend Function ReportedeProductosVendidosDiario(ByVal nfile As String) As Boolean
        ' Only nfile varies the name, so a second call with the same nfile overwrites the earlier
        ' file once it finds rows.
        Dim RutaSave As String = RutaMain.ToString & EmpFolder & "Data\fP-IN" & nfile & ".Res"
        Dim linea As New System.Text.StringBuilder

        ' Exit Function leaves the Boolean result at its default False, and no file is created.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function

        Else

            ' A fresh table per call keeps rows and columns from an earlier query out of this one.
            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, phoy, piva, ptotalhoy, pden,pmedida,pmoneydif,ptasac FROM productos where phoy > 0 order by pdescribe ASC"
            Try

                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim extraio As Boolean = False
                ' With no rows the file is never opened, so an older file of the same name is left
                ' as it was.
                If MyData.Rows.Count > 0 Then
                    FileOpen(1, RutaSave, OpenMode.Output, OpenAccess.Write)
                    Dim NumArr As Integer

                    For NumArr = 0 To MyData.Rows.Count - 1
                        ' Setting Length to 0 clears the one builder so each row starts empty.
                        linea.Length = 0
                        linea.Append(MyData.Rows(NumArr).Item("pcode").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdescribe").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdepaid").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdepartamento").ToString & vbTab)
                        linea.Append(MyData.Rows(NumArr).Item("pproid").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pproveedor").ToString & vbTab _
                                     & DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("piva").ToString)) & vbTab)

                        ' The tax code is turned into a name and then into the current rate for
                        ' that name.
                        Dim Monto_iva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("piva").ToString)))
                        ' The total is rounded to decTot, multiplied by the rate as text with two
                        ' decimals, divided by 100 and rounded again. For example, ptotalhoy 250
                        ' and a rate of 12.5 give 250 × 12.50 / 100 = 31.25.
                        Dim Impuesto As Double = My_Formati(CDbl(My_Formati(Reemplazardecimales(MyData.Rows(NumArr).Item("ptotalhoy").ToString), decTot, 0)) * Format(Monto_iva, "00.00") / 100, decTot, 0)

                        ' Starts from the stored unit cost, which the next steps may convert or
                        ' zero before it is multiplied by the quantity.
                        Dim pcostounit As Double = Reemplazardecimales(MyData.Rows(NumArr).Item("pcosto").ToString)
                        Dim moneydif As Short = Val(MyData.Rows(NumArr).Item("pmoneydif").ToString)
                        ' A positive pmoneydif converts the cost with that currency's exchange
                        ' value, unless SiTasaCambioxprod is on and the product has its own
                        ' positive ptasac, which is used instead.
                        If moneydif > 0 Then
                            Dim Valor_Cambiario As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneydif))
                            Dim Valor_tasac_prod As Double = 0
                            ' A non-numeric or null ptasac keeps the value at 0, so the currency's
                            ' exchange value stays in effect.
                            If IsNumeric(MyData.Rows(NumArr).Item("ptasac").ToString) Then
                                Valor_tasac_prod = MyData.Rows(NumArr).Item("ptasac").ToString
                            End If
                            If SiTasaCambioxprod And Valor_tasac_prod > 0 Then
                                Valor_Cambiario = Valor_tasac_prod
                            End If
                            pcostounit = PriceInDifMoneyUPS(pcostounit, Valor_Cambiario)
                        End If
                        ' When pden is 1, the cost column for the product is written as 0.
                        If Val(MyData.Rows(NumArr).Item("pden").ToString) = 1 Then
                            pcostounit = 0
                        End If

                        ' Stock is pexiste plus all ten deposits; pcomprometido and pproduce are
                        ' not counted here. For example, pexiste 5 and pdeposito1 3 with the rest
                        ' 0 give 8.
                        Dim pinvenini As Double = CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pexiste").ToString)) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito1").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito2").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito3").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito4").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito5").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito6").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito7").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito8").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito9").ToString) + Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito10").ToString)

                        ' Quantity uses 3 decimals, and stock uses the decimals
                        ' DevFormatoUnidadINT gives for the unit in pmedida. The cost column is
                        ' phoy × pcostounit, so 2 units at 7.5 give 15 before rounding to decTot.
                        linea.Append(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("phoy").ToString)), 3, 0) & vbTab _
                                     & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("ptotalhoy").ToString)), decTot, 0) & vbTab _
                                      & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("phoy").ToString)) * pcostounit, decTot, 0) & vbTab _
                                     & MyData.Rows(NumArr).Item("pden").ToString & vbTab _
                                     & My_Formati(pinvenini, DevFormatoUnidadINT(MyData.Rows(NumArr).Item("pmedida").ToString), 0) & vbTab _
                                     & My_Formati(Impuesto, decTot, 0))

                        PrintLine(1, linea.ToString)
                    Next
                    ' Set only after the loop ends, so a row that throws midway leads to the Catch
                    ' and a False result.
                    extraio = True
                    FileClose(1)
                End If
                CN_Close(CoN)
                Return extraio

            Catch ex As Exception
                ' The handler closes both the connection and file 1 before logging, so the next
                ' report can reuse that file number.
                CN_Close(CoN)
                FileClose(1)
                Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario de vendido hoy")
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Writes the services sold today to fSP-IN&lt;nfile&gt;.Res and returns True only when at
    ''' least one row was written. Services have no department id or supplier, so those columns and
    ''' the later stock columns are written as fixed zeros and empty fields.
    ''' </summary>
    Friend Function ReportedeServiciosVendidosDiario(ByVal nfile As String) As Boolean
        Dim RutaSave As String = RutaMain.ToString & EmpFolder & "Data\fSP-IN" & nfile & ".Res"
        Dim linea As New System.Text.StringBuilder


        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function

        Else

            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, stotalhoy, shoy, stotalsalidas, siva FROM servicios where shoy > 0 order by sdescribe ASC"
            Try

                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim extraio As Boolean = False
                If MyData.Rows.Count > 0 Then
                    ' Unlike the product report, the file is opened with OpenShare.Shared.
                    FileOpen(1, RutaSave, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                    Dim NumArr As Integer

                    For NumArr = 0 To MyData.Rows.Count - 1
                        linea.Length = 0
                        linea.Append(MyData.Rows(NumArr).Item("scode").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("sdescribe").ToString & vbTab _
                                     & 0 & vbTab _
                                     & MyData.Rows(NumArr).Item("sdepartamento").ToString & vbTab)
                        linea.Append(0 & vbTab _
                                     & vbTab _
                                     & DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("siva").ToString)) & vbTab)

                        ' Tax uses the same rate lookup and the same two-step rounding as the
                        ' product report, applied to stotalhoy.
                        Dim Monto_iva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("siva").ToString)))
                        Dim Impuesto As Double = My_Formati(CDbl(My_Formati(Reemplazardecimales(MyData.Rows(NumArr).Item("stotalhoy").ToString), decTot, 0)) * Format(Monto_iva, "00.00") / 100, decTot, 0)

                        ' The cost column is shoy × scosto, with no currency conversion and no
                        ' pden rule. The sold services line ends with a 0 field before the tax
                        ' amount.
                        linea.Append(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("shoy").ToString)), 3, 0) & vbTab _
                                     & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("stotalhoy").ToString)), decTot, 0) & vbTab _
                                      & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("shoy").ToString)) * CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("scosto").ToString)), decTot, 0) & vbTab _
                                     & "0" & vbTab _
                                     & "0" & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & 0 & vbTab _
                                     & My_Formati(Impuesto, decTot, 0))

                        PrintLine(1, linea.ToString)
                    Next
                    extraio = True
                End If
                ' FileClose runs on both the rows and no-rows paths before the result is returned.
                CN_Close(CoN)
                FileClose(1)
                Return extraio

            Catch ex As Exception
                CN_Close(CoN)
                FileClose(1)
                Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
                Return False
            End Try
        End If

    End Function
    ''' <summary>
    ''' Writes the products returned today (pehoy &gt; 0) to fP-EN&lt;nfile&gt;.Res; True after all
    ''' rows are written, False on a failed connection, no rows or an exception.
    ''' </summary>
    Friend Function ReporteDevueltos_ProductosVendidosDiario(ByVal nfile As String) As Boolean
        Dim RutaSave As String = RutaMain.ToString & EmpFolder & "Data\fP-EN" & nfile & ".Res"
        Dim linea As New System.Text.StringBuilder

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function

        Else

            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce, pehoy, piva, petotalhoy, pden FROM productos where pehoy > 0 order by pdescribe ASC"

            ' Fill runs inside the Try, so a query failure here is caught by this
            ' function's handler.
            Try

                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                If MyData.Rows.Count > 0 Then
                    FileOpen(1, RutaSave, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                    Dim NumArr As Integer

                    For NumArr = 0 To MyData.Rows.Count - 1
                        linea.Length = 0
                        linea.Append(MyData.Rows(NumArr).Item("pcode").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdescribe").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdepaid").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pdepartamento").ToString & vbTab)
                        linea.Append(MyData.Rows(NumArr).Item("pproid").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("pproveedor").ToString & vbTab _
                                     & DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("piva").ToString)) & vbTab)

                        Dim Monto_iva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("piva").ToString)))
                        Dim Impuesto As Double = My_Formati(CDbl(My_Formati(Reemplazardecimales(MyData.Rows(NumArr).Item("petotalhoy").ToString), decTot, 0)) * Format(Monto_iva, "00.00") / 100, decTot, 0)

                        ' The cost is used as stored, with no currency conversion and no pden
                        ' rule.
                        Dim pcostounit As Double = Reemplazardecimales(MyData.Rows(NumArr).Item("pcosto").ToString)

                        ' Stock here is only pexiste plus the first three deposits, always
                        ' formatted with 3 decimals, unlike the ten-deposit sum with unit-based
                        ' decimals in the sold products report.
                        linea.Append(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pehoy").ToString)), 3, 0) & vbTab _
                                     & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("petotalhoy").ToString)), decTot, 0) & vbTab _
                                      & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pehoy").ToString)) * pcostounit, decTot, 0) & vbTab _
                                     & MyData.Rows(NumArr).Item("pden").ToString & vbTab _
                                     & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pexiste").ToString)) + _
                                              CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito1").ToString)) + _
                                              CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito2").ToString)) + _
                                              CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("pdeposito3").ToString)), 3, 0) & vbTab _
                                     & My_Formati(Impuesto, decTot, 0))

                        PrintLine(1, linea.ToString)
                    Next
                    ' The Finally block runs after this Return as well, so CN_Close and
                    ' FileClose(1) are called a second time.
                    CN_Close(CoN)
                    FileClose(1)
                    Return True
                Else
                    ' No rows: the file is not opened and the result is False.
                    CN_Close(CoN)
                    Return False
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario devueltos hoy")
                Return False
            Finally
                CN_Close(CoN)
                FileClose(1)
            End Try

        End If

    End Function

    ''' <summary>
    ''' The rows are filtered on sehoy, and the quantity and totals written are read from sehoy
    ''' and setotalhoy.
    ''' </summary>
    Friend Function ReporteDevueltos_ServiciosVendidosDiario(ByVal nfile As String) As Boolean
        ' Writes the services returned today to fSP-EN<nfile>.Res, using the same columns and tax
        ' rounding as the sold services report.
        Dim RutaSave As String = RutaMain.ToString & EmpFolder & "Data\fSP-EN" & nfile & ".Res"
        Dim linea As New System.Text.StringBuilder


        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function

        Else

            MyData = New DataTable

            MyCommand.Connection = CoN
            MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, setotalhoy, sehoy, stotalsalidas, siva FROM servicios where sehoy > 0 order by sdescribe ASC"
            Try

                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)

                If MyData.Rows.Count > 0 Then
                    FileOpen(1, RutaSave, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                    Dim NumArr As Integer

                    For NumArr = 0 To MyData.Rows.Count - 1
                        linea.Length = 0
                        linea.Append(MyData.Rows(NumArr).Item("scode").ToString & vbTab _
                                     & MyData.Rows(NumArr).Item("sdescribe").ToString & vbTab _
                                     & 0 & vbTab _
                                     & MyData.Rows(NumArr).Item("sdepartamento").ToString & vbTab)
                        linea.Append(0 & vbTab _
                                     & vbTab _
                                     & DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("siva").ToString)) & vbTab)

                        Dim Monto_iva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(NumArr).Item("siva").ToString)))
                        Dim Impuesto As Double = My_Formati(CDbl(My_Formati(Reemplazardecimales(MyData.Rows(NumArr).Item("setotalhoy").ToString), decTot, 0)) * Format(Monto_iva, "00.00") / 100, decTot, 0)

                        ' Compared with the sold services line, this one has no 0 field before the
                        ' tax amount, so it carries one field fewer.
                        linea.Append(My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("sehoy").ToString)), 3, 0) & vbTab _
                                     & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("setotalhoy").ToString)), decTot, 0) & vbTab _
                                      & My_Formati(CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("sehoy").ToString)) * CDbl(Reemplazardecimales(MyData.Rows(NumArr).Item("scosto").ToString)), decTot, 0) & vbTab _
                                     & "0" & vbTab _
                                     & "0" & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & vbTab _
                                     & My_Formati(Impuesto, decTot, 0))

                        PrintLine(1, linea.ToString)
                    Next
                    CN_Close(CoN)
                    FileClose(1)
                    Return True
                Else
                    FileClose(1)
                    CN_Close(CoN)
                    Return False
                End If

            Catch ex As Exception
                CN_Close(CoN)
                ' The logged context text is the same one the sold services report uses.
                Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
                Return False
            Finally
                CN_Close(CoN)
                FileClose(1)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Runs four independent resets and counts how many report success. It returns True if any one
    ''' succeeds, so True does not mean every table was reset. For example, if only the services
    ''' update succeeds, FlagBien is 1 and the result is True.
    ''' </summary>
    Public Function IniciarProductosyServiciosHoy() As Boolean
        ' Counts successful steps; with four steps it stays between 0 and 4.
        Dim FlagBien As Byte = 0

        ' Zeroes the day's sold and returned quantities and totals for products that the reports
        ' read.
        If CrearVarios("UPDATE productos SET phoy=0, ptotalhoy=0, pehoy=0, petotalhoy=0", 1) Then
            FlagBien += 1
        End If

        If CrearVarios("UPDATE servicios SET shoy=0, stotalhoy=0, sehoy=0, setotalhoy=0", 1) Then
            FlagBien += 1
        End If

        ' Moveproducts is cleared only when Hist_MoveSaves returns True; otherwise its rows are
        ' kept and the step adds nothing to the count.
        If Hist_MoveSaves() Then
            If CrearVarios("DELETE FROM Moveproducts", 1) Then
                FlagBien += 1
            End If
        End If

        If CrearVarios("DELETE FROM checkinvoice", 1) Then
            FlagBien += 1
        End If

        If FlagBien > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sets the opening cost from pchistoric and the opening inventory from all stock, including
    ''' pcomprometido and pproduce. It values that inventory at pcostosalen and zeroes the monthly
    ''' movement, transfer and production counters. For example, pexiste 10, pdeposito1 2,
    ''' pcomprometido 1 and pproduce 0 give 13, and at pcostosalen 4 the value is 52.
    ''' </summary>
    Public Function IniciarInventarioyServiciosMensual() As Boolean
        If CrearVarios("UPDATE productos SET pcostoxuniini=pchistoric, pinventarioinicial=(pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 + pcomprometido + pproduce),pcostoinventi=(pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 + pcomprometido + pproduce) * pcostosalen,pentradasx=0, ptotalentradas=0, psalidasx=0, ptotalsalidas=0, pajustadox=0, ptotalajustado=0, ptrasladoenviado=0, ptrasladorecibido=0,pproducido=0,ptotalproducido=0,pinproduce=0, ptotinproduce=0;", 1) Then
            ' Runs only after the product update succeeds, and its own result is ignored, so the
            ' function returns True even if this update fails.
            CrearVarios("UPDATE servicios SET ssalidasx=0, stotalsalidas=0;", 0)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Deletes only transfer rows with ts_tipotras = 1; rows of any other type stay. The result is
    ''' whatever CrearVarios reports.
    ''' </summary>
    Public Function IniciarTrasladosRecibidosMensual() As Boolean
        If CrearVarios("delete from trasladomain where ts_tipotras=1", 1) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module  'ModMain
