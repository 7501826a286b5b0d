' Looks up a scanned code in the MySQL `productos` or `servicios` table and fills the
' self-checkout form with the first matching row: description, tax, stock, converted cost and the
' selling price to show. Both lookups share the form-level `CoN`, `MyCommand`, `MyAdapter`,
' `MyData` and `IPrecio1`–`IPrecio5` state. Each one opens the connection with `ConectaLe`, runs a
' parameterized select, clears the form through `LimpiarCtrls`, copies the row into the labels,
' closes the connection and loads the item picture through `BringImage`. `DevolverArticulo` works
' on a row of the `db1` grid instead. It releases the stock committed for that row and records the
' return.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Data
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports PrtFiscal_Dev
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a product row matched. A miss clears the form and returns False
    ''' without any message. A failed connection returns False before any control is touched.
    ''' </summary>
    Friend Function FindProductosCodInVentas(ByVal Bfind As String) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        ' A fresh table is needed because `Fill` appends rows, so a reused table would keep the
        ' previous item in `Rows(0)`.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim CampoSeek As String = "pcode"
        CampoSeek = "pcode"
        MyCommand.CommandText = "select * FROM productos" & " where " & CampoSeek & "=@bfind"
        ' `MyCommand` is shared by every lookup, so old parameters must be removed first, or
        ' `@bfind` would be added a second time.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Defaults to False and only becomes True at the end of the matched branch.
            FindProductosCodInVentas = False
            ' Clearing runs before the row check, so a miss leaves the form blank with the scan
            ' prompt, and a later exception can leave it half filled.
            LimpiarCtrls()
            If MyData.Rows.Count > 0 Then
                LblCode.Text = MyData.Rows(0).Item("pcode").ToString
                lblfind.Text = MyData.Rows(0).Item("pdescribe").ToString

                ' The message uses the plain description, because the discount suffix is added
                ' further down.
                AvisarMensaje(lblfind.Text)
                lbldepartament.Text = MyData.Rows(0).Item("pdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("pmedida").ToString
                lblGarantia.Text = ""
                lblextrax.Text = MyData.Rows(0).Item("pextras").ToString
                lblsubdep.Text = MyData.Rows(0).Item("psublinea").ToString
                ' `Val` turns empty or non-numeric column text into 0, so these labels always hold
                ' a number.
                lblFindCmd.Text = Val(MyData.Rows(0).Item("pcmd").ToString)
                lblden.Text = Val(MyData.Rows(0).Item("pden").ToString)
                ' `LimpiarCtrls` resets `lblfindexiste` to empty, so the "~" only appears for the
                ' current item when `pden` is 1.
                If lblden.Text = "1" Then lblfindexiste.Text = "~"
                lblidDisc.Text = Val(MyData.Rows(0).Item("pdisc").ToString)
                ' Customers that are not tax payers always get the name for tax code 0, whatever
                ' `piva` holds.
                If IsContribuyente = True Then 'Si es contribuyente le cargo los impuestos
                    LblIvaTipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If

                Dim Bdepos As String = "pexiste"
                ' `lblubica` values 1 to 10 read stock from `pdeposito1`–`pdeposito10`; any other
                ' value reads `pexiste`. For example, "3" gives "pdeposito3", while "0" or "11"
                ' fall back to `pexiste`.
                If Val(lblubica.Text) > 0 And Val(lblubica.Text) < 11 Then
                    Bdepos = "pdeposito" & Val(lblubica.Text)
                End If
                ' Stock is formatted with the decimal count that `DevFormatoUnidadINT` gives for
                ' the unit of measure in `lbltipounidad`.
                lblexiste.Text = My_Formati(MyData.Rows(0).Item(Bdepos).ToString(), DevFormatoUnidadINT(lbltipounidad.Text), 0)
                Dim VarMaxP2 As Double = 0
                Dim VarMaxP3 As Double = 0
                ' The `IsNumeric` guards keep null or text columns at 0 instead of raising a
                ' conversion error.
                If IsNumeric(MyData.Rows(0).Item("pmaxp2").ToString()) Then VarMaxP2 = MyData.Rows(0).Item("pmaxp2").ToString()
                If IsNumeric(MyData.Rows(0).Item("pmaxp3").ToString()) Then VarMaxP3 = MyData.Rows(0).Item("pmaxp3").ToString()
                lblfind8.Text = VarMaxP2
                lblfind9.Text = VarMaxP3

                Dim DctoProd As Double = 0
                If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString()) Then DctoProd = MyData.Rows(0).Item("pdescuenta").ToString()
                Lbldcto_prod.Text = DctoProd
                ' A positive discount tags `lbladd` with "A", starts `Timer2` and appends the rate
                ' to the description. For example, 10 gives " - (Dcto x 10%)".
                If DctoProd > 0 Then
                    lbladd.Tag = "A"
                    Timer2.Enabled = True
                    lblfind.Text &= " - (Dcto x " & CDbl(Lbldcto_prod.Text) & "%)"
                End If

                Dim Costos As Double = 0
                lblotracambia.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString) 'Monedas Bss
                ' The conversion rate comes from the currency code in `pmoneydif`. When
                ' per-product rates are enabled and `ptasac` is positive, that product rate
                ' replaces it.
                Dim VardifMoney As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim TasaPro As Double = 0
                If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then TasaPro = MyData.Rows(0).Item("ptasac").ToString
                If SiTasaCambioxprod = True And TasaPro > 0 Then VardifMoney = TasaPro 'LO TRAJE DE CIRUGIA



                If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then Costos = MyData.Rows(0).Item("pcosto").ToString
                ' Cost and all five price levels pass through `PriceInDifMoneyUPS` with the same
                ' rate, so they stay in one currency.
                Costos = PriceInDifMoneyUPS(Costos, VardifMoney)
                lblcostos.Text = Costos
                'asumimos la primera divisa como principal
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0
                ' Each price level stays 0 when its column is not numeric, and a zero level can
                ' still be chosen by the client-limit or pseudo rules below.
                If IsNumeric(MyData.Rows(0).Item("pventa1").ToString) Then IPrecio1 = MyData.Rows(0).Item("pventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa2").ToString) Then IPrecio2 = MyData.Rows(0).Item("pventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa3").ToString) Then IPrecio3 = MyData.Rows(0).Item("pventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa4").ToString) Then IPrecio4 = MyData.Rows(0).Item("pventa4").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa5").ToString) Then IPrecio5 = MyData.Rows(0).Item("pventa5").ToString
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, VardifMoney)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, VardifMoney)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, VardifMoney)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, VardifMoney)
                IPrecio5 = PriceInDifMoneyUPS(IPrecio5, VardifMoney)
                'Todos los items se ajustan segun configuración en el menu monedas
                If MonedaAlgoritmo > 0 Then
                    ' When a collection currency is configured, every level is then brought down
                    ' with that currency's charging rate through `PriceInDifMoneyDownS`.
                    Dim VDifCobro As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, VDifCobro)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, VDifCobro)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, VDifCobro)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, VDifCobro)
                    IPrecio5 = PriceInDifMoneyDownS(IPrecio5, VDifCobro)
                End If

                ' Each rule below overwrites the one before, so the last one that applies wins.
                ' Level 1 is the default, then level 2 under `PredBs2` if it is nonzero, then the
                ' client limit, then the pseudo setting. For example, with a client limit of 3 and
                ' `PrecioiPseudo` 2, level 2 is shown. `IPrecio5` is never shown.
                txtprecio.Text = My_Formati(IPrecio1, decTot, 1)
                If PredBs2 = True And IPrecio2 > 0 Then
                    txtprecio.Text = My_Formati(IPrecio2, decTot, 1)
                End If
                ' Applies only when a client id is loaded. Limit values above 4 keep the earlier
                ' choice.
                If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then
                    If Val(lblLimitarPrecio.Text) = 1 Then txtprecio.Text = My_Formati(IPrecio1, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 2 Then txtprecio.Text = My_Formati(IPrecio2, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 3 Then txtprecio.Text = My_Formati(IPrecio3, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 4 Then txtprecio.Text = My_Formati(IPrecio4, decTot, 1)
                End If
                ' `PrecioiPseudo` values other than 2, 3 or 4 fall back to level 1.
                If CantPseudo > 0 And PrecioiPseudo > 0 Then
                    If PrecioiPseudo = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, decTot, 1)
                    ElseIf PrecioiPseudo = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, decTot, 1)
                    ElseIf PrecioiPseudo = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, decTot, 1)
                    Else
                        txtprecio.Text = My_Formati(IPrecio1, decTot, 1)
                    End If
                End If
                ' The final label re-formats whatever price text was chosen and prefixes the
                ' currency symbol `Mone`.
                lblPrecioFin.Text = Mone.ToString + " " + My_Formati(txtprecio.Text, decTot, 1)
                ct1.Text = MyData.Rows(0).Item("pncombo").ToString
                ' Each `ct` label shows a combo name and keeps its numeric content in `Tag`.
                ct1.Tag = Val(MyData.Rows(0).Item("pcont1").ToString)
                ct2.Text = MyData.Rows(0).Item("pncombo1").ToString
                ct2.Tag = Val(MyData.Rows(0).Item("pcont2").ToString)
                ct3.Text = MyData.Rows(0).Item("pncombo2").ToString
                ct3.Tag = Val(MyData.Rows(0).Item("pcont3").ToString)


                'CONTROL DE LOTES
                Dim Glitros As Double = 0
                If IsNumeric(MyData.Rows(0).Item("plitros").ToString) Then Glitros = MyData.Rows(0).Item("plitros").ToString
                lbllitros.Text = Glitros
                lblgrados.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
                lblespecie.Text = MyData.Rows(0).Item("pespecie").ToString
                LblLock.Text = Val(MyData.Rows(0).Item("plock").ToString)
                ' A locked item (`plock` = 1) is painted red; `LimpiarCtrls` restores the
                ' transparent background for the next item.
                If Val(LblLock.Text) = 1 Then lblfind.BackColor = Color.Red
                LblvendeSinEx.Text = Val(MyData.Rows(0).Item("pwneg").ToString)

                ' The searched text is kept in `Tag`. `Timer1` is only started after a hit,
                ' because `LimpiarCtrls` stops it.
                TxtSearch.Tag = TxtSearch.Text
                Timer1.Enabled = True
                FindProductosCodInVentas = True
            End If
            ' The connection is closed before the picture is loaded, since `BringImage` reads only
            ' from disk.
            CN_Close(CoN)

            ' Runs on both hit and miss, so an unknown code can still show the error picture.
            BringImage(Bfind)

            Return FindProductosCodInVentas
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & ex.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The previous image is disposed first, because an image opened with `Image.FromFile` keeps
    ''' its file locked until it is disposed.
    ''' </summary>
    Sub BringImage(ByVal bfind As String)
        If pbImage1.Image IsNot Nothing Then pbImage1.Image.Dispose()
        pbImage1.Image = Nothing
        Try
            ' The picture path is `RutaMain` + `EmpFolder` + "Data\" + code + ".jpg". If that file
            ' is missing, "Errores\ERRORIMAGEL.jpg" is used instead, and if that is also missing
            ' the box stays empty.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Data\" + bfind + ".jpg") = True Then
                pbImage1.Image = Returnimage(bfind, RutaMain.ToString + EmpFolder + "Data\", ".jpg")
            Else
                If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Errores\" + "ERRORIMAGEL.jpg") = True Then
                    pbImage1.Image = System.Drawing.Image.FromFile(RutaMain.ToString + EmpFolder + "Errores\" + "ERRORIMAGEL.jpg")
                End If
            End If

        Catch ex As Exception
            ' Any load error leaves the picture box empty instead of stopping the lookup.
            pbImage1.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the product lookup, but against `servicios`. The form is only cleared inside
    ''' the branches, and a miss also empties the search and quantity boxes, warns the user and
    ''' returns focus to the search box.
    ''' </summary>
    Friend Function BuscaPorinServicios(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM servicios where scode=@bfind "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Starts False and is only set to True in the matched branch.
            BuscaPorinServicios = False
            If MyData.Rows.Count > 0 Then
                LimpiarCtrls()
                LblCode.Text = MyData.Rows(0).Item("scode").ToString
                lblfind.Text = MyData.Rows(0).Item("sdescribe").ToString
                AvisarMensaje(lblfind.Text)

                lbldepartament.Text = MyData.Rows(0).Item("sdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("smedida").ToString
                lblGarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("sextras").ToString
                If IsContribuyente = True Then
                    LblIvaTipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString)) 'Si es contribuyente le cargo los impuestos  
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If
                ' Services carry no stock or maximum prices, so those labels are forced to 0.
                lblfind8.Text = 0
                lblfind9.Text = 0
                lblexiste.Text = 0
                lblotracambia.Text = Val(MyData.Rows(0).Item("smoneydif").ToString) 'Monedas Bss
                Dim Costos As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then Costos = MyData.Rows(0).Item("scosto").ToString
                ' Uses the same rate rule as products, with `smoneydif` and `stasac`.
                Dim VardifMoney As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim TasaPro As Double = 0
                If IsNumeric(MyData.Rows(0).Item("stasac").ToString) Then TasaPro = MyData.Rows(0).Item("stasac").ToString
                If SiTasaCambioxprod = True And TasaPro > 0 Then VardifMoney = TasaPro 'LO TRAJE DE CIRUGIA
                lblcostos.Text = PriceInDifMoneyUPS(Costos, VardifMoney)

                ' Only four price levels are read for services, so `IPrecio5` stays 0.
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0
                If IsNumeric(MyData.Rows(0).Item("sventa1").ToString) Then IPrecio1 = MyData.Rows(0).Item("sventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa2").ToString) Then IPrecio2 = MyData.Rows(0).Item("sventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa3").ToString) Then IPrecio3 = MyData.Rows(0).Item("sventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa4").ToString) Then IPrecio4 = MyData.Rows(0).Item("sventa4").ToString

                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, VardifMoney)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, VardifMoney)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, VardifMoney)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, VardifMoney)
                'Todos los items se ajustan segun configuración en el menu monedas
                If MonedaAlgoritmo > 0 Then
                    Dim VDifCobro As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, VDifCobro)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, VDifCobro)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, VDifCobro)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, VDifCobro)

                End If

                txtprecio.Text = My_Formati(IPrecio1, decTot, 1)
                If PredBs2 = True And IPrecio2 > 0 Then
                    txtprecio.Text = IPrecio2
                End If
                ' There is no pseudo-price override here, so the client limit is the last rule
                ' applied.
                If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then
                    If Val(lblLimitarPrecio.Text) = 1 Then txtprecio.Text = My_Formati(IPrecio1, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 2 Then txtprecio.Text = My_Formati(IPrecio2, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 3 Then txtprecio.Text = My_Formati(IPrecio3, decTot, 1)
                    If Val(lblLimitarPrecio.Text) = 4 Then txtprecio.Text = My_Formati(IPrecio4, decTot, 1)
                End If

                lblPrecioFin.Text = Mone.ToString + " " + My_Formati(txtprecio.Text, decTot, 1)
                ' Discount and commission are shown with two decimals; non-numeric values become
                ' 0.
                If IsNumeric(MyData.Rows(0).Item("sdescuenta").ToString) Then
                    Lbldcto_prod.Text = My_Formati(MyData.Rows(0).Item("sdescuenta").ToString, 2, 0)
                Else
                    Lbldcto_prod.Text = 0
                    lblseriales.Text = 0
                End If

                If IsNumeric(MyData.Rows(0).Item("scomision").ToString) Then
                    lblcom_prod.Text = My_Formati(MyData.Rows(0).Item("scomision").ToString, 2, 0)
                Else
                    lblcom_prod.Text = 0
                End If

                TxtSearch.Tag = TxtSearch.Text
                Timer1.Enabled = True
                BuscaPorinServicios = True

            Else
                ' The miss branch clears the form only here, so a connection failure keeps the
                ' previous item on screen.
                LimpiarCtrls()
                TxtSearch.Text = ""
                txtcant.Text = ""
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                TxtSearch.Focus()
                BuscaPorinServicios = False
            End If
            ' The picture is loaded before the connection is closed; `BringImage` does not use the
            ' connection, so this order has no effect on it.
            BringImage(bfind)
            CN_Close(CoN)

            Return BuscaPorinServicios
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & ex.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Resets every item field to empty or "0", stops `Timer1`, restores the label colors and
    ''' releases the picture. The lookups rely on this so that fields they do not set, such as
    ''' `lblsubdep` for services, do not keep the previous item's values. Only `IPrecio1`–`IPrecio4`
    ''' are reset here.
    ''' </summary>
    Sub LimpiarCtrls()
        lblfind.Text = ""
        LblCode.Text = ""
        AvisarMensaje("Coloque el Producto en el Lector de Códigos de Barra")
        lblPrecioFin.Text = ""
        lbldepartament.Text = ""
        lbltipounidad.Text = ""
        lblGarantia.Text = ""
        lblextrax.Text = ""
        lblsubdep.Text = ""
        LblIvaTipo.Text = ""
        lblexiste.Text = ""
        lblextrax.Text = ""
        lblcostos.Text = 0
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblseriales.Text = 0
        lblden.Text = ""
        lblfindexiste.Text = ""
        txtprecio.Text = ""
        lblidDisc.Text = 0
        cmbEmpaque.Text = "N/A"
        lblqtyempaque.Text = 0
        Timer1.Enabled = False
        lblfind.ForeColor = Color.Black
        lblotracambia.Text = 0
        IPrecio1 = 0
        IPrecio2 = 0
        IPrecio3 = 0
        IPrecio4 = 0
        LblLock.Text = 0
        lblfind.BackColor = System.Drawing.Color.Transparent
        Lbldcto_prod.Text = 0
        lblcom_prod.Text = 0
        lbllote.Text = 0
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblnlote.Text = ""
        lblnlote.Tag = ""
        lblfechalote.Text = ""
        lbllatalla.Text = "0"
        lblelcolor.Text = "0"
        lbllitros.Text = 0
        lblgrados.Text = 0
        lblespecie.Text = ""
        LblvendeSinEx.Text = 0
        lblutcode.Text = ""
        If pbImage1.Image IsNot Nothing Then pbImage1.Image.Dispose()
        pbImage1.Image = Nothing
    End Sub

    ''' <summary>
    ''' Takes back `Canti` units of the `db1` row at index `ndonde`. The stock release must report
    ''' 1, otherwise the user is warned and False is returned before anything else changes. Only
    ''' after that does it run `Des_ContorneaR` and record the return.
    ''' </summary>
    Private Function DevolverArticulo(ByVal Eltipo As Integer, ByVal Codi As String, ByVal Canti As Double, ByVal ndonde As Integer) As Boolean

        ' The log entry is written before any check, so failed returns are logged too.
        TrazasLogs("Devolución AUTOPAGO de Item|Pedido: " & lblPedido.Text & "|" & Canti & " x " & Codi & " No disponible x " & My_Formati(0, decTot, 1))

        ' Column 8 holds the row type. Type 1 releases a combo, types 4 and 5 release no stock at
        ' all, and every other type releases a plain product, using the code in column 1.
        If db1.Item(8, ndonde).Value = 1 Then
            Dim Glogway As Integer = Pro.Des_Combos_Compromete(db1.Item(1, ndonde).Value, Canti, 0)
            If Glogway <> 1 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        ElseIf db1.Item(8, ndonde).Value <> 4 And db1.Item(8, ndonde).Value <> 5 Then
            Dim PCanti As Integer = Pro.Des_ComprometeProducts(db1.Item(1, ndonde).Value, Canti, 0)
            If PCanti <> 1 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            End If
        End If

        ' Runs only after the stock release succeeded, using the value in column 26 of the same
        ' row.
        Des_ContorneaR(db1.Item(26, ndonde).Value, ndonde, Canti)
        Dim ITipoPlace As Integer = DevTiposPuestosINT(lblTipoPlace.Text)
        Dim Br As Double = db1.Item(3, ndonde).Value
        Dim BrZ As Double = Br * Canti
        ' Records the return against the order, the place type and number, the adjusted account
        ' number and the cashier's date and time from `Main`. It passes the unit price from column
        ' 3 and the row's columns 1, 2, 6 and 8.
        InforMarDevolucionesFromVentasAdd(Val(lblPedido.Text), ITipoPlace, Val(lblNroPlace.Text), DevNumeroCuentaAjustadoInt(Val(lblCuentaNumero.Text)), Main.lblfecaja.Text, Main.LblHora.Text, Canti, db1.Item(1, ndonde).Value, db1.Item(2, ndonde).Value, Br, db1.Item(6, ndonde).Value, Val(db1.Item(8, ndonde).Value), LblMesname.Text, 0, GetIdNombreCaja(EstacionDiarioTurno))

        Return True
    End Function

End Class
