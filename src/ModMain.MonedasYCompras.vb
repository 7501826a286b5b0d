' Helpers for a sales and purchasing program: currency conversion and currency lists, client
' lookup, applying supplier credit notes to purchases or expenses, grid row colouring, and POS
' voucher printing. The database methods share the module-level CoN, MyCommand, MyAdapter and
' MyData. Each opens with ConectaLe, fills MyData, and calls CN_Close before returning or before
' issuing updates through CrearVarios, so two of these calls must not overlap.
' BuscarFacturaCompraOriginal hands over to BuscarEnGastosTambien when no purchase matches.
' Results come back either as pipe-delimited strings that callers split by position or as numeric
' status codes.
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Net.Dns
Imports System.Text
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Math


Partial Module ModMain


    ''' <summary>
    ''' Returns the digit at 1-based position ilo of donde, read through Val. For example, donde
    ''' "3051" with ilo 2 gives 0. A non-digit character, or an ilo past the end, also gives 0,
    ''' while an ilo below 1 makes Mid throw.
    ''' </summary>
    Friend Function DevuelveParametroCobroyPago(ilo As Integer, donde As String) As Integer
        Dim lopa As String = 1
        ' An empty parameter string yields 1, unlike an out-of-range position, which yields 0.
        If donde = "" Then Return lopa
        lopa = Mid(donde, ilo, 1)
        Return Val(lopa)

    End Function

    ''' <summary>
    ''' Rebuilds the items of oblo, which must be a ComboBox, with one currency label per country,
    ''' in the order the country list supplies. Jmone above 0 gives the long symbol followed by the
    ''' short one; otherwise only the short symbol is shown.
    ''' </summary>
    Friend Sub ListarMonedas(oblo As Object, Jmone As Integer)
        Dim cmone As New ComboBox
        Dim milist As New Prod_listados
        milist.Country_list_integred(cmone)
        Dim milog As DataCountryIntegred
        Dim Lmone As String
        Dim Oato As New ComboBox
        Dim ior As Integer
        Oato = oblo
        Oato.Items.Clear()
        For ior = 0 To cmone.Items.Count - 1
            Dim cp As New Prod_listados
            ' Each listed country name is turned into its code, and that code is what fetches the
            ' country's currency data.
            Dim ccod As Integer = cp.Dev_Code_Countries_IntegratedINT(cmone.Items(ior).ToString)
            milog = milist.Dev_Data_Integrated_Countries(ccod)
            Lmone = milog.monedaSimboloCortoPaisSTR
            If Jmone > 0 Then
                Lmone = milog.monedaSimboloLargoPaisSTR & " " & milog.monedaSimboloCortoPaisSTR
            End If
            Oato.Items.Add(Lmone)
        Next
    End Sub

    ''' <summary>
    ''' Hands the values to the TrabajaSucursal form through the text of its labels, which the form
    ''' reads after it opens. They must be set before ShowDialog, because that call blocks until the
    ''' form is closed.
    ''' </summary>
    Friend Sub EntornoSucursalPrepara(keylo As Integer, Parametras As String, sentencia As String, IdSucursal As Integer, Nomostrar As Boolean)

        TrabajaSucursal.lblaqui.Text = keylo
        TrabajaSucursal.lblparametros.Text = Parametras
        TrabajaSucursal.lblsentencias.Text = sentencia
        TrabajaSucursal.lblall.Text = IdSucursal
        TrabajaSucursal.ShowDialog()

    End Sub
#Region "Monedas Multiples"
    ''' <summary>
    ''' Converts by multiplying. With a rate of 36.5, a price of 100 becomes 3650 before My_Formati
    ''' applies decTot. The price comes back unchanged when the multi-currency option is off or the
    ''' rate is zero or negative.
    ''' </summary>
    Friend Function PriceInDifMoneyUPS(elprecio As Double, VTASA As Double) As Double
        'recibe el precio y la tasa de cambio. (lo multiplica)
        If PvpEnOtraMOneda = False Then Return elprecio
        If VTASA <= 0 Then Return elprecio
        Dim epmoto As Double = elprecio * VTASA
        Return My_Formati(epmoto, decTot, 0)
    End Function

    ''' <summary>
    ''' Inverse of PriceInDifMoneyUPS: 3650 at rate 36.5 gives 100. The rate check also keeps the
    ''' division away from zero.
    ''' </summary>
    Friend Function PriceInDifMoneyDownS(elprecio As Double, VTASA As Double) As Double
        'recibe el precio y la tasa de cambio. (lo divide)
        If PvpEnOtraMOneda = False Then Return elprecio
        If VTASA <= 0 Then Return elprecio
        Dim epmoto As Double = elprecio / VTASA
        Return My_Formati(epmoto, decTot, 0)
    End Function

#End Region

    ''' <summary>
    ''' Finds one client and returns 19 pipe-joined fields from the first matching row. Callers
    ''' index the fields by position, so the order must not change. Any failure returns an empty
    ''' string: empty input, no connection, no row, or an exception.
    ''' </summary>
    Friend Function ObtenerDatosdeClientes(Bfind As String, Op As Integer) As String
        Dim ResForm As String
        If Bfind = "" Then Return ""
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim CCnd As String
        ' Op 0 matches the numeric id, with Val so that "12abc" looks up 12. Op 2 matches civacio1
        ' exactly. Every other Op matches the tax id with dots and dashes ignored.
        If Op = 0 Then
            CCnd = " where cid=" & Val(Bfind)
        ElseIf Op = 2 Then
            CCnd = " where civacio1='" & MySqlHelper.EscapeString(Bfind) & "'"
        Else
            ' Both sides are stripped the same way, so "J-12.345.678" and "J12345678" match each
            ' other.
            Bfind = Replace(Trim(Bfind), ".", "")
            Bfind = Replace(Bfind, "-", "")
            CCnd = " where replace(replace(crif,'-',''),'.','')='" & MySqlHelper.EscapeString(Bfind) & "'"
        End If

        MyCommand.CommandText = "select cid, crif, cnombre, cdireccion, ccorreo, ctelefono,cdeuda,ciafavor,ciafavor1,ciafavor2,cidvende,cvende1, cestado, civendefijo, cpagado,ccontribuy,cidentifica,cjuridic,climitar,cfechamaxlim,cinterndtas,civacio1 from clientes" & CCnd & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ResForm = ""
            If MyData.Rows.Count > 0 Then
                ' Money fields go through Reemplazardecimales and My_Formati. Flag-like fields go
                ' through Val, so an empty value becomes 0.
                ResForm = MyData.Rows(0).Item("Cid").ToString _
                & "|" & MyData.Rows(0).Item("cnombre").ToString.ToUpper _
                & "|" & Trim(MyData.Rows(0).Item("crif").ToString.ToUpper) _
                & "|" & MyData.Rows(0).Item("cdireccion").ToString _
                & "|" & MyData.Rows(0).Item("ctelefono").ToString _
                & "|" & MyData.Rows(0).Item("ccorreo").ToString _
                & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cdeuda").ToString), decTot, 0) _
                & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor").ToString), decTot, 0) _
                & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("cpagado").ToString), decTot, 0) _
                & "|" & Val(MyData.Rows(0).Item("cjuridic").ToString) _
                & "|" & Val(MyData.Rows(0).Item("cidentifica").ToString) _
                & "|" & Val(MyData.Rows(0).Item("ccontribuy").ToString) _
                & "|" & MyData.Rows(0).Item("cestado").ToString _
                & "|" & MyData.Rows(0).Item("cinterndtas").ToString _
                & "|" & MyData.Rows(0).Item("climitar").ToString _
                & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor1").ToString), decTot, 0) _
                & "|" & My_Formati(Reemplazardecimales(MyData.Rows(0).Item("ciafavor2").ToString), decTot, 0) _
                & "|" & Val(MyData.Rows(0).Item("cfechamaxlim").ToString) _
                & "|" & MyData.Rows(0).Item("civacio1").ToString

            End If
            CN_Close(CoN)
            Return ResForm
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Applies a credit note of totalnota to the confirmed purchase (Buy_conforma=1, buy_doc other
    ''' than 1) numbered bfind from supplier idpr. It returns 200 once a purchase is found and
    ''' handled, whatever the updates report. Without a match it returns the expense search's code,
    ''' and on connection failure or an exception it returns 0.
    ''' </summary>
    Friend Function BuscarFacturaCompraOriginal(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short 'retorna si se encontroo
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select buy_codigo,buy_fecha,buy_fechaa,Buy_pagado,buy_otrsaldoajustado,buy_define,buy_tasacambio from lista_compras where buy_numerof ='" & MySqlHelper.EscapeString(If(bfind, "")) & "' and Buy_conforma=1 and buy_idprov ='" & idpr & "' and buy_doc<>1"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim DeudaActual As Double
            Dim Vtasa As Double
            If MyData.Rows.Count > 0 Then
                Dim facodigo As String = MyData.Rows(0).Item("buy_codigo").ToString
                Dim fechabase As String = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("buy_fecha").ToString)
                Dim Moneda As Short = Val(MyData.Rows(0).Item("buy_define").ToString)
                Vtasa = Reemplazardecimales(MyData.Rows(0).Item("buy_tasacambio").ToString)
                Dim saldoaj As Double = Reemplazardecimales(MyData.Rows(0).Item("buy_otrsaldoajustado").ToString)
                Dim montopagado As Double = Reemplazardecimales(MyData.Rows(0).Item("Buy_pagado").ToString)
                ' The connection is closed as soon as the row is read, before the CrearVarios
                ' updates run.
                CN_Close(CoN)
                ' Outstanding debt is the adjusted balance minus the amount paid, floored at zero.
                ' For example, 500 and 200 give a debt of 300.
                If montopagado >= saldoaj Then
                    DeudaActual = 0
                Else
                    DeudaActual = saldoaj - montopagado
                End If
                Dim MontoEnMonedaReal As Double = totalnota
                Dim mmonedarealQuedara As Double = DeudaActual
                'verifique si es dolar
                If Moneda = 2 And Vtasa > 0 Then
                    MontoEnMonedaReal = totalnota / Vtasa
                    mmonedarealQuedara = DeudaActual * Vtasa
                End If

                ' Continuing the example, 200 is no more than the debt of 300, so only the
                ' purchase's paid amount rises.
                If MontoEnMonedaReal <= DeudaActual Then 'es menor o igual que la deuda
                    If CrearVarios("UPDATE lista_compras SET Buy_pagado=Buy_pagado+" & PrepararMontosDBLparaDB(MontoEnMonedaReal) & " where buy_codigo='" & MySqlHelper.EscapeString(facodigo) & "'", 0) Then
                        MsgBox("¡Nota de Credito Descontada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                    End If
                Else
                    If DeudaActual = 0 Then
                        ' With nothing owed, the whole note goes to the supplier's ssaldoa.
                        ' Replace turns a comma decimal separator into a dot for the SQL text.
                        If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota, ",", ".") & " where sproid=" & idpr & "", 0) Then
                            MsgBox("¡Se ha creado un saldo a Favor sobre el Proveedor actual!", MsgBoxStyle.Information, "Documento Ajustado")
                        End If
                    Else
                        ' Partial case: the debt is paid off in full, and the rest goes to the
                        ' supplier. A note of 16000 at rate 40 pays 300 and adds 16000 - 300*40 =
                        ' 4000 to ssaldoa.
                        If CrearVarios("UPDATE lista_compras SET Buy_pagado=Buy_pagado + " & PrepararMontosDBLparaDB(DeudaActual) & " where buy_codigo='" & MySqlHelper.EscapeString(facodigo) & "'", 0) Then
                            ' The supplier update runs only when the purchase update reports
                            ' success.
                            If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota - mmonedarealQuedara, ",", ".") & " where sproid=" & idpr & "", 0) Then

                                MsgBox("¡Nota de Credito Rebajada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                            End If
                        End If
                    End If
                End If
                Return 200
            Else 'verifico en las notas de gastos
                CN_Close(CoN)
                ' No matching purchase, so the same note is tried against the supplier's expense
                ' documents.
                Return BuscarEnGastosTambien(bfind, idpr, totalnota, NroFactura)
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same debt, currency and split logic as BuscarFacturaCompraOriginal, but applied to
    ''' lista_gastos, with no confirmation filter. It returns 200 when a document is handled, 1 when
    ''' none matches, and 0 on connection failure or an exception.
    ''' </summary>
    Friend Function BuscarEnGastosTambien(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select gref, gfecha, gfechavence, gotrsaldoajustado, gpagado,gtasacambio,gdefine from lista_gastos where gnumerof='" & MySqlHelper.EscapeString(If(bfind, "")) & "' and gidprov='" & idpr & "'"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim DeudaActual As Double
            Dim Vtasa As Double
            If MyData.Rows.Count > 0 Then
                Dim facodigo As String = MyData.Rows(0).Item("gref").ToString
                Dim fechabase As String = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gfecha").ToString)
                Dim Moneda As Short = Val(MyData.Rows(0).Item("gdefine").ToString)
                Vtasa = Reemplazardecimales(MyData.Rows(0).Item("gtasacambio").ToString)
                Dim saldoaj As Double = Reemplazardecimales(MyData.Rows(0).Item("gotrsaldoajustado").ToString)
                Dim montopagado As Double = Reemplazardecimales(MyData.Rows(0).Item("gpagado").ToString)
                CN_Close(CoN)
                If montopagado >= saldoaj Then
                    DeudaActual = 0
                Else
                    DeudaActual = saldoaj - montopagado
                End If

                Dim MontoEnMonedaReal As Double = totalnota
                Dim monedarealQuedara As Double = DeudaActual
                'verifique si es dolar
                If Moneda = 2 And Vtasa > 0 Then
                    MontoEnMonedaReal = totalnota / Vtasa
                    monedarealQuedara = DeudaActual * Vtasa
                End If

                ' The worked example for purchases applies here in the same way, with gpagado in
                ' place of Buy_pagado.
                If MontoEnMonedaReal <= DeudaActual Then
                    If CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & PrepararMontosDBLparaDB(MontoEnMonedaReal) & " where gref='" & MySqlHelper.EscapeString(facodigo) & "'", 0) Then
                        MsgBox("¡Nota de Credito Descontada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                    End If
                Else
                    If DeudaActual = 0 Then
                        If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota, ",", ".") & " where sproid=" & idpr & "", 0) Then
                            MsgBox("¡Se ha creado un saldo a Favor sobre el Proveedor actual!", MsgBoxStyle.Information, "Documento Ajustado")
                        End If
                    Else
                        If CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & PrepararMontosDBLparaDB(DeudaActual) & " where gref='" & MySqlHelper.EscapeString(facodigo) & "'", 0) Then
                            ' The supplier balance increases only after the expense update reports
                            ' success.
                            If CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota - monedarealQuedara, ",", ".") & " where sproid=" & idpr & "", 0) Then
                                MsgBox("¡Nota de Credito Rebajada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                            End If
                        End If
                    End If
                End If
                Return 200
            Else
                CN_Close(CoN)
                Return 1
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Compares montocomp with what a purchase (itp 0) or an expense (any other itp) has already
    ''' paid. It returns "M|paid|excess" when montocomp is larger and "P|montocomp|0" otherwise.
    ''' Empty input, no connection or an exception gives "F|0".
    ''' </summary>
    Friend Function GetDocCompraDBL(bfind As String, itp As Integer, montocomp As Double) As String

        If bfind = "" Then Return "F|0"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return "F|0"
        MyData = New DataTable
        MyCommand.Connection = CoN
        If itp = 0 Then
            MyCommand.CommandText = "select Buy_total, buy_pagado from lista_compras where buy_codigo='" & MySqlHelper.EscapeString(bfind) & "';"
        Else
            MyCommand.CommandText = "select gbtotal,gpagado from lista_gastos where gref='" & MySqlHelper.EscapeString(bfind) & "';"
        End If

        MyAdapter.SelectCommand = MyCommand
        Dim montopagado As Double = 0
        Dim montocobrado As Double = 0
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                If itp = 0 Then
                    ' The text is converted to Double implicitly. A NULL column gives an empty
                    ' string, which fails to convert, so the catch returns "F|0".
                    montocobrado = MyData.Rows(0).Item("Buy_total").ToString
                    montopagado = MyData.Rows(0).Item("Buy_pagado").ToString
                Else
                    montocobrado = MyData.Rows(0).Item("gbtotal").ToString
                    montopagado = MyData.Rows(0).Item("gpagado").ToString
                End If
            End If
            CN_Close(CoN)

            ' A negative paid amount counts as zero. A document that is not found also leaves paid
            ' at 0, so any positive montocomp comes back as all excess.
            If montopagado < 0 Then montopagado = 0
            Dim saldoactual As Double = 0
            Dim saldoafavor As Double = 0


            Dim retorna As String
            ' Example: montocomp 150 and paid 100 give saldoactual 50, and saldoafavor 150 - 50 =
            ' 100, so the result is "M|100|50". Saldoafavor always equals the paid amount.
            If montocomp > montopagado Then 'es a favor
                saldoactual = montocomp - montopagado 'es loq eda a favor
                saldoafavor = montocomp - saldoactual
                retorna = "M|" & saldoafavor & "|" & saldoactual
            Else
                retorna = "P|" & montocomp & "|" & 0
            End If
            Return retorna

        Catch ex As Exception
            CN_Close(CoN)
            Return "F|0"
        End Try

    End Function

    ''' <summary>
    ''' Paints rows in alternating bands: rows 0, 2, 4 and so on get cosa1, and the others get
    ''' white. Any exception is swallowed, which can leave the grid partly painted.
    ''' </summary>
    Friend Sub ColorearInterFilas(spp As DataGridView, cosa1 As Color)

        Try
            Dim a As Integer
            Dim toca As Boolean = False
            For a = 0 To spp.Rows.Count - 1
                If toca = False Then
                    Dim ic As Integer
                    For ic = 0 To spp.ColumnCount - 1
                        spp.Item(ic, a).Style.BackColor = cosa1
                    Next
                    toca = True
                Else
                    Dim ic As Integer
                    For ic = 0 To spp.ColumnCount - 1
                        spp.Item(ic, a).Style.BackColor = Color.White
                    Next
                    toca = False
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Paints every cell of row nfilas. An out-of-range row index raises an error that is
    ''' swallowed, so nothing changes.
    ''' </summary>
    Friend Sub ColorearUnaLinea(spp As DataGridView, nfilas As Integer, cosa1 As Color)
        Try
            Dim ic As Integer
            For ic = 0 To spp.ColumnCount - 1
                spp.Item(ic, nfilas).Style.BackColor = cosa1
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts how often the one-character string ncaract appears in etext. A longer ncaract never
    ''' matches, and an empty etext gives 0.
    ''' </summary>
    Friend Function ChrInStrQty(etext As String, ncaract As String) As Integer
        Dim a As Integer
        Dim cont As Integer = 0
        For a = 0 To etext.Length - 1
            If Mid(etext, a + 1, 1) = ncaract Then
                cont = cont + 1
            End If
        Next
        Return cont
    End Function

    ''' <summary>
    ''' Prints each voucher in a "|"-separated list and returns True when the summed print results
    ''' reach at least 1. The loop stops one short of the last segment, so the list is expected to
    ''' end with "|": "a|b|" prints a and b.
    ''' </summary>
    Friend Function ReciboAllPos(nvaouchers As String) As Boolean
        Dim mipos As New MchSePotocols
        Dim cadenas As String = ""
        If nvaouchers = "" Then Return False
        Dim matriz1() As String
        Dim matriz2() As String
        matriz1 = Split(nvaouchers, "|")
        Dim satis As Integer = 0
        Try
            Dim i As Integer
            For i = 0 To UBound(matriz1) - 1
                ' From each segment, the first tab-separated field is taken. Its fifth
                ' "*"-separated part is the voucher text. Fewer parts raise an error, and the
                ' catch turns that into False.
                matriz2 = Split(matriz1(i), ControlChars.Tab)
                cadenas = matriz2(0)
                matriz2 = Split(cadenas, "*")
                cadenas = matriz2(4)


                Dim imptxt As String = Replace(cadenas, "\\", "\")

                ' An empty voucher text returns False immediately, so later vouchers are not
                ' printed.
                If imptxt = "" Then
                    Return False
                End If
                Dim lparam As Integer = ChrInStrQty(imptxt, ":")
                ' Text without a colon gets one after its first character, so "X123" becomes
                ' "X:123".
                If lparam = 0 Then
                    imptxt = Left(imptxt, 1) & ":" & Mid(imptxt, 2)
                End If


                If Pfiscal = False Then
                    Dim milist As New Facturacion
                    satis = satis + milist.ReciboPos(ImpPedi.ToString, imptxt)
                Else
                    ' Each fiscal voucher waits two seconds first, so n vouchers add about 2n
                    ' seconds.
                    System.Threading.Thread.Sleep(2000)
                    Dim milog As New Fiscales
                    Dim prob As Boolean = milog.Set_RecibosPOS(ImpFact.ToString, imptxt)
                    ' A True result from the fiscal printer counts as one success.
                    If prob <> 0 Then satis = satis + 1
                End If

            Next
            If satis >= 1 Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Swaps a print font: the old one is disposed and the new one returned in its place.
    ''' </summary>
    Friend Function CambiarFuente(ByVal viejo As Font, ByVal nuevo As Font) As Font
        ' The caller must not use viejo after this call. If viejo and nuevo are the same object,
        ' the returned font is already disposed.
        viejo.Dispose()
        Return nuevo
    End Function

End Module
