' This partial form class fills the dbchanges list with pending kitchen-order lines and runs the
' product search for a sale. Pending lines come either from the npedido table or from the dbcuenta
' grid. SetChangeStateCmds then sets lcmdr to 'i' on the same lines, and GetAllCmdsOrders skips
' those lines afterwards. A search tries the typed code as a product code first, then as a pseudo
' code that points to a main product code. FindPseudoCodInVentas sets PrecioiPseudo and
' CantPseudo, and FindProductosCodInVentas reads them when it picks the shown price, so they must
' run in that order. Each query shares CoN, MyCommand, MyAdapter and MyData, opening with
' ConectaLe and closing with CN_Close.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient.MySqlCommand
Imports MySql.Data


Partial Public Class ventas
    Inherits System.Windows.Forms.Form

#Region "BLOQUE  Entrada"

    ''' <summary>
    ''' Loads the npedido lines for table Nmesa and the current place type that have a station (lcmd
    ''' &gt; 0) and are not yet marked 'i'. Returns True only when at least one row was added; a
    ''' failed connection or an empty result returns False and leaves dbchanges empty.
    ''' </summary>
    Private Function GetAllCmdsOrders(ByVal Nmesa As Integer, ByVal Incta As Integer) As Boolean
        ModMain.ELocal_inicia(dbchanges)
        ' Cleared up front so rows from an earlier call never mix with this result, even when the
        ' method returns False.
        dbchanges.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        'limpiamos los pedidos ya transferidos 
        Dim tpl As Integer = DevTiposPuestosINT(Strings.Left(lblTipoPlace.Text, 1))
        Dim agregar2 As String = ""
        ' Place type 2 narrows the lines to lempty = YoSoy. Types 0 and 1 narrow them to one
        ' account, stored zero-based: Incta 3 gives lcuenta=2, while Incta 0 keeps all accounts.
        ' Any other type adds no filter.
        If tpl = 2 Then agregar2 = " and lempty=@yosoy" Else If tpl = 0 Or tpl = 1 Then If Incta > 0 Then agregar2 = " and lcuenta=" & Incta - 1
        Try

            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Nmesa and tpl are integers joined into the text; only YoSoy goes in as a parameter,
            ' and only when the filter uses it.
            MyCommand.CommandText = "select * FROM npedido where lmesa=" & Nmesa & " and ltipoi=" & tpl & agregar2 & " and lcmd > 0 and lcmdr <>'i'"
            MyCommand.Parameters.Clear()
            If tpl = 2 Then MyCommand.Parameters.AddWithValue("@yosoy", YoSoy)
            MyAdapter.Fill(MyData)
            Dim Booleano As Boolean = False
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1

                    ' Column order is quantity, code, description, price and subtotal as "0.00"
                    ' strings, tax name, unit, department, lden, cost, station, state, three combo
                    ' fields, message and priority. GetAllCmdsOrdersAlternateRapida adds rows in
                    ' the same order. A non-numeric lcant, lprecio, lsubtotal or lcosto makes CDbl
                    ' throw, which ends in the Catch.
                    dbchanges.Rows.Add(CDbl(MyData.Rows(i)("lcant").ToString), MyData.Rows(i)("lcode").ToString, MyData.Rows(i)("ldescribe").ToString, Format(CDbl(MyData.Rows(i)("lprecio").ToString), "0.00"), Format(CDbl(MyData.Rows(i)("lsubtotal").ToString), "0.00"),
                                                      DevTaxNameSTR(Val(MyData.Rows(i)("liva").ToString)), MyData.Rows(i)("lmedida").ToString, MyData.Rows(i)("ldeparta").ToString, MyData.Rows(i)("lden").ToString, CDbl(MyData.Rows(i)("lcosto").ToString),
                                                       MyData.Rows(i)("lcmd").ToString, MyData.Rows(i)("lcmdr").ToString, MyData.Rows(i)("lcont1").ToString, MyData.Rows(i)("lcont2").ToString, MyData.Rows(i)("lcont3").ToString, MyData.Rows(i)("lmsg").ToString, Val(MyData.Rows(i)("npriory").ToString))
                Next
                Booleano = True
            End If

            ' The connection is closed on the success path and in the Catch, so neither path
            ' leaves CoN open.
            CN_Close(CoN)
            Return Booleano

        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error al recuperar proceso de comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Builds the same dbchanges rows from the dbcuenta grid instead of the database, with no
    ''' connection. Grid column 10 is the station, 11 the state and 24 the priority. Returns True
    ''' only when at least one line was copied.
    ''' </summary>
    Private Function GetAllCmdsOrdersAlternateRapida() As Boolean
        ModMain.ELocal_inicia(dbchanges)
        dbchanges.Rows.Clear()
        Try
            Dim x As Integer = 0

            For i As Integer = 0 To dbcuenta.Rows.Count - 1
                ' Same rule as the SQL in GetAllCmdsOrders: a station above zero and a state other
                ' than "i". VB's And evaluates both sides.
                If Val(dbcuenta.Item(10, i).Value) > 0 And dbcuenta.Item(11, i).Value <> "i" Then
                    ' Held as Double so Format applies a numeric mask; a cell that cannot convert
                    ' throws, which ends in the Catch with a message.
                    Dim vsw3, vsw4, vsw9 As Double
                    vsw3 = dbcuenta.Item(3, i).Value ' precio
                    vsw4 = dbcuenta.Item(4, i).Value ' subtotal
                    vsw9 = dbcuenta.Item(9, i).Value ' costo

                    dbchanges.Rows.Add(dbcuenta.Item(0, i).Value, dbcuenta.Item(1, i).Value, dbcuenta.Item(2, i).Value, Format(vsw3, "0.00"), Format(vsw4, "0.00"),
                                       dbcuenta.Item(5, i).Value, dbcuenta.Item(6, i).Value, dbcuenta.Item(7, i).Value, dbcuenta.Item(8, i).Value, vsw9,
                        Val(dbcuenta.Item(10, i).Value), dbcuenta.Item(11, i).Value, dbcuenta.Item(12, i).Value, dbcuenta.Item(13, i).Value, dbcuenta.Item(14, i).Value, dbcuenta.Item(15, i).Value, Val(dbcuenta.Item(24, i).Value))
                    ' Counts copied lines; the return value depends only on this count.
                    x += 1
                End If

            Next
            If x > 0 Then Return True Else Return False
        Catch ex As Exception
            MsgBox("Error al recuperar proceso de comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets lcmdr='i' on the lines GetAllCmdsOrders would return for the same table, place type and
    ''' account, so a later load skips them. An optional list of stations narrows the change
    ''' further. Returns -1 when EjecutaParam reports success and 0 otherwise.
    ''' </summary>
    Private Function SetChangeStateCmds(ByVal nmesa As Integer, ByVal Incta As Integer, Optional ByVal estaciones As String = "") As Integer

        Dim NnTipoP As Integer = DevTiposPuestosINT(Strings.Left(lblTipoPlace.Text, 1))
        Dim agregar2 As String = ""

        ' Same place-type and account filter as in GetAllCmdsOrders, so both methods select the
        ' same set of lines.
        If NnTipoP = 2 Then agregar2 = " and lempty=@yosoy" Else If NnTipoP = 0 Or NnTipoP = 1 Then If Incta > 0 Then agregar2 = " and lcuenta=" & Incta - 1
        ' Stations given as "1,3" limit the change to the lines of those stations.
        If estaciones <> "" Then agregar2 &= " and find_in_set(lcmd, @estaciones)"
        Dim UPsenT As String = "UPDATE npedido SET lcmdr='i' where lmesa=" & nmesa & " and ltipoi=" & NnTipoP & " and lcmd > 0 and lcmdr <>'i'" & agregar2
        ' Both parameters are always passed, even when the text does not use them; estaciones is
        ' then the empty default.
        If EjecutaParam(UPsenT, "@yosoy", YoSoy, "@estaciones", estaciones) Then Return -1 Else Return 0
    End Function

#End Region

#Region "MetodoParaBuscar"

    ''' <summary>
    ''' elan is set to 0 here and to 2 in txtcant, so it records which of the two boxes has focus.
    ''' Selecting the whole text makes the next keystrokes replace the previous code.
    ''' </summary>
    Private Sub txtsearch_GotFocus(sender As Object, e As EventArgs) Handles txtsearch.GotFocus
        elan = 0
        If txtsearch.Text <> "" Then
            txtsearch.SelectionStart = 0
            txtsearch.SelectionLength = Len(txtsearch.Text)
        End If
        If txtsearch.Enabled Then txtsearch.BackColor = Color.LightGreen
    End Sub
    Private Sub txtsearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Only Enter starts a search; every other key falls through to normal typing.
        If e.KeyChar <> Chr(13) Then Exit Sub
        EjecutarTxtSearckProcess()
    End Sub

    ''' <summary>
    ''' Splits a scale barcode into a product code and a weight, taking each with Mid from its start
    ''' position and length.
    ''' </summary>
    Private Sub ActuaLaBalanza()
        Dim Tsearch As String = Mid(txtsearch.Text, codiDesde, CodiHasta)
        Dim Pchain As String = Mid(txtsearch.Text, PesoDesde, PesoHasta)
        ' The last three digits become decimals: "01250" gives "01,250", which reads as 1.25 where
        ' the comma is the decimal separator. A weight string shorter than three characters gives
        ' Strings.Left a negative length, which throws.
        Pchain = Strings.Left(Pchain, Val(Pchain.Length) - 3) & "," & Strings.Right(Pchain, 3)

        ' A non-numeric weight leaves txtsearch untouched and runs no search.
        If Not IsNumeric(Pchain) Then Exit Sub
        ' The box is reduced to the code part before the lookup, so the search never sees the
        ' weight digits.
        txtsearch.Text = Tsearch
        BuscaPorProductos(txtsearch.Text)
        'CodiDesdw --> Desde donde arranca el codigo,   CodiHasta --> Cuantas letras ocupa el codigo
        'PesoDesde --> Desde donde arranca el PESo,     PesoHasta--> Cuantas letras ocupa el PESO
        If lbltipounidad.Text = "KG" Then txtcant.Text = CDbl(Pchain) : txtcant.Enabled = False : EmularQuanty()
    End Sub
#End Region
    ''' <summary>
    ''' Selecting the whole quantity lets a new value overwrite it; elan = 2 marks this box as the
    ''' active one.
    ''' </summary>
    Private Sub txtcant_GotFocus(sender As Object, e As EventArgs) Handles txtcant.GotFocus
        If txtcant.Text <> "" Then
            txtcant.SelectionStart = 0
            txtcant.SelectionLength = Len(txtcant.Text)
        End If
        elan = 2
        If txtcant.Enabled Then txtcant.BackColor = Color.LightGreen
    End Sub


    ''' <summary>
    ''' Tries Bfind as a product code first. If that fails, it tries Bfind as a pseudo code and then
    ''' looks up the main code found there. Returns True when a product was loaded. On failure it
    ''' clears the controls, warns the user and returns focus to the search box.
    ''' </summary>
    Friend Function BuscaPorProductos(ByVal Bfind As String) As Boolean
        Dim paresa, pares1 As String
        Dim Estepe As Boolean = False
        ' Reset so a previous pseudo lookup cannot change which price level
        ' FindProductosCodInVentas shows.
        PrecioiPseudo = 0 : CantPseudo = 1

        If Not FindProductosCodInVentas(Bfind) Then
            If FindPseudoCodInVentas(Bfind) Then
                ' Saved because FindProductosCodInVentas overwrites LblCode and lblfind.
                paresa = LblCode.Text
                pares1 = lblfind.Text
                If FindProductosCodInVentas(paresa) Then
                    ' The pseudo description is appended after the product text. For example,
                    ' "Refresco" with "Pack 6" becomes "Refresco Pack 6", placed after any
                    ' discount note.
                    lblfind.Text += " " & pares1
                Else
                    Estepe = True
                End If
            Else
                Estepe = True
            End If
        End If

        If Estepe Then
            Limpiarctrls()
            txtsearch.Text = ""
            txtcant.Text = ""
            Timer2.Enabled = True
            ' Reset again so the failed pseudo lookup leaves no price level or quantity behind.
            CantPseudo = 1 : PrecioiPseudo = 0
            MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
            txtsearch.Focus()
            BloqueoSupervisor(txtsearch.Text)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Looks up a pseudo code in pseudoprod and uses the first match. It puts the main code in
    ''' LblCode and the extra description in lblfind. It also sets PrecioiPseudo, the price level
    ''' used later, and CantPseudo. An empty code returns False without querying.
    ''' </summary>
    Friend Function FindPseudoCodInVentas(ByVal Bfind As String) As Boolean
        Dim Repertorio As Boolean = False
        If Bfind = "" Then FindPseudoCodInVentas = False : Exit Function
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc=@bfind"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                LblCode.Text = MyData.Rows(0)("pcodemain").ToString
                lblfind.Text = MyData.Rows(0)("pdescribeextra").ToString
                PrecioiPseudo = Val(MyData.Rows(0)("priceunit").ToString)
                ' The text is converted to CantPseudo implicitly; a non-numeric value throws, and
                ' the Catch closes the connection and returns False.
                CantPseudo = MyData.Rows(0)("pqtyby").ToString

                Repertorio = True
            End If
            CN_Close(CoN)
            Return Repertorio
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Loads the first productos row for Bfind into the labels, price list, combo tags and image,
    ''' and returns True when a row exists. When no row matches, it returns False and the labels
    ''' keep their previous contents.
    ''' </summary>
    Friend Function FindProductosCodInVentas(ByVal Bfind As String) As Boolean

        ' While a delivery waits for confirmation, the user gets a warning and the function
        ' returns False without querying.
        If Isdelivery Then MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega") : Exit Function
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from productos where pcode =@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Booleano As Boolean = False
            If MyData.Rows.Count > 0 Then
                Limpiarctrls()
                Label16.Text = "Existencia"
                Label13.Text = "Tipo"
                Label15.Text = IVApais.ToString

                LblCode.Text = MyData.Rows(0)("pcode").ToString
                lblfind.Text = MyData.Rows(0)("pdescribe").ToString
                lbldepartamento.Text = MyData.Rows(0)("pdepartamento").ToString
                If IsContribuyente Then
                    ' Only a contributor gets the product's own tax (piva); SinImp or a
                    ' non-contributor always gets tax 0.
                    If SinImp Then LblIvaTipo.Text = DevTaxNameSTR(0) Else LblIvaTipo.Text = DevTaxNameSTR(Val(MyData.Rows(0)("piva").ToString))
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If
                lbltipounidad.Text = MyData.Rows(0)("pmedida").ToString
                lblfindexiste.Text = My_Formati(CDbl(MyData.Rows(0)("pexiste").ToString), DevFormatoUnidadINT(lbltipounidad.Text), 0)
                lblfindCmd.Text = Val(MyData.Rows(0)("pcmd").ToString)
                lblfindDen.Text = Val(MyData.Rows(0)("pden").ToString)
                ' A product with lden 1 shows "~" in place of its stock figure.
                If lblfindDen.Text = "1" Then lblfindexiste.Text = "~"
                lblidDisc.Text = Val(MyData.Rows(0)("pdisc").ToString)
                Dim MaxDealer2 As Double = 0
                Dim MaxDealer3 As Double = 0
                If IsNumeric(MyData.Rows(0)("pmaxp2").ToString) Then MaxDealer2 = MyData.Rows(0)("pmaxp2").ToString
                If IsNumeric(MyData.Rows(0)("pmaxp3").ToString) Then MaxDealer3 = MyData.Rows(0)("pmaxp3").ToString
                lblfind8.Text = MaxDealer2
                lblfind9.Text = MaxDealer3
                Dim dctproducto As Double = 0
                If IsNumeric(MyData.Rows(0)("pdescuenta").ToString) Then dctproducto = MyData.Rows(0)("pdescuenta").ToString
                lbldcto_prod.Text = dctproducto
                ' A discount above zero marks lbladd.Tag "A", starts Timer2 and appends the rate
                ' to the name; 10 gives " - (Dcto x 10%)".
                If dctproducto > 0 Then lbladd.Tag = "A" : Timer2.Enabled = True : lblfind.Text += " - (Dcto x " & CDbl(lbldcto_prod.Text) & "%)"
                Dim Cost As Double = 0
                lblotracambia.Text = Val(MyData.Rows(0)("pmoneydif").ToString)
                ' The conversion rate comes from the product's own currency (pmoneydif). A
                ' per-product rate (ptasac) replaces it when SiTasaCambioxprod is on and the rate
                ' is above zero.
                Dim MonedaDeFijacion As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim monedadefijacion2 As Double = 0
                If IsNumeric(MyData.Rows(0)("ptasac").ToString) Then monedadefijacion2 = MyData.Rows(0)("ptasac").ToString
                If SiTasaCambioxprod And monedadefijacion2 > 0 Then MonedaDeFijacion = monedadefijacion2
                If IsNumeric(MyData.Rows(0)("pcosto").ToString) Then Cost = MyData.Rows(0)("pcosto").ToString
                ' Cost and all five prices go through PriceInDifMoneyUPS with the same rate, so
                ' they stay in one currency.
                Cost = PriceInDifMoneyUPS(Cost, MonedaDeFijacion)
                lblfindcosto.Text = Cost

                IPrecio1 = 0 : IPrecio2 = 0 : IPrecio3 = 0 : IPrecio4 = 0 : IPrecio5 = 0
                If IsNumeric(MyData.Rows(0)("pventa1").ToString) Then IPrecio1 = MyData.Rows(0)("pventa1").ToString
                If IsNumeric(MyData.Rows(0)("pventa2").ToString) Then IPrecio2 = MyData.Rows(0)("pventa2").ToString
                If IsNumeric(MyData.Rows(0)("pventa3").ToString) Then IPrecio3 = MyData.Rows(0)("pventa3").ToString
                If IsNumeric(MyData.Rows(0)("pventa4").ToString) Then IPrecio4 = MyData.Rows(0)("pventa4").ToString
                If IsNumeric(MyData.Rows(0)("pventa5").ToString) Then IPrecio5 = MyData.Rows(0)("pventa5").ToString

                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, MonedaDeFijacion)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, MonedaDeFijacion)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, MonedaDeFijacion)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, MonedaDeFijacion)
                IPrecio5 = PriceInDifMoneyUPS(IPrecio5, MonedaDeFijacion)

                ' When a collection currency is set, the prices are converted a second time with
                ' that currency's collection rate; the cost is not.
                If MonedaAlgoritmo > 0 Then
                    Dim Deviza As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo)) ' MonedaDeCobroVcambio
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, Deviza)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, Deviza)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, Deviza)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, Deviza)
                    IPrecio5 = PriceInDifMoneyDownS(IPrecio5, Deviza)
                End If

                TxtPrecio.Items.Clear()
                If IPrecio1 > 0 Then TxtPrecio.Items.Add(My_Formati(IPrecio1, decTot, 1))
                ' Levels 2 and 3 are listed only when their pmaxp limit is 0; levels 1 and 4 only
                ' when above zero. IPrecio5 is never listed.
                If IPrecio2 > 0 And MaxDealer2 = 0 Then TxtPrecio.Items.Add(My_Formati(IPrecio2, decTot, 1))
                If IPrecio3 > 0 And MaxDealer3 = 0 Then TxtPrecio.Items.Add(My_Formati(IPrecio3, decTot, 1))
                If IPrecio4 > 0 Then TxtPrecio.Items.Add(My_Formati(IPrecio4, decTot, 1))


                ' The shown price starts at level 1. PredBs2 or the menu Tag (2, 3 or 4) can
                ' change it when that level is above zero, and the customer limit then overrides
                ' those.
                TxtPrecio.Text = My_Formati(IPrecio1, decTot, 1)
                If PredBs2 And IPrecio2 > 0 Then TxtPrecio.Text = My_Formati(IPrecio2, decTot, 1)
                If Val(TodosLosPreciosToolStripMenuItem.Tag) = 2 Then
                    If IPrecio2 > 0 Then TxtPrecio.Text = My_Formati(IPrecio2, decTot, 1)
                ElseIf Val(TodosLosPreciosToolStripMenuItem.Tag) = 3 Then
                    If IPrecio3 > 0 Then TxtPrecio.Text = My_Formati(IPrecio3, decTot, 1)
                ElseIf Val(TodosLosPreciosToolStripMenuItem.Tag) = 4 Then
                    If IPrecio4 > 0 Then TxtPrecio.Text = My_Formati(IPrecio4, decTot, 1)
                End If
                'limitador
                If Val(LblIdCl.Text) > 0 And Val(LblLimitarPrecio.Text) > 0 Then
                    ' Applies only when a customer is selected; a limit outside 1-4 keeps the
                    ' earlier choice, and the chosen level is shown even if it is 0.
                    If Val(LblLimitarPrecio.Text) = 1 Then TxtPrecio.Text = My_Formati(IPrecio1, decTot, 1) Else If Val(LblLimitarPrecio.Text) = 2 Then TxtPrecio.Text = My_Formati(IPrecio2, decTot, 1) Else If Val(LblLimitarPrecio.Text) = 3 Then TxtPrecio.Text = My_Formati(IPrecio3, decTot, 1) Else If Val(LblLimitarPrecio.Text) = 4 Then TxtPrecio.Text = My_Formati(IPrecio4, decTot, 1)
                End If


                ' A pseudo code's price level is applied last, so it wins over everything above. A
                ' level of 2, 3 or 4 picks that price, and any other positive value picks level 1.
                If CantPseudo > 0 And PrecioiPseudo > 0 Then
                    If PrecioiPseudo = 2 Then
                        TxtPrecio.Text = My_Formati(IPrecio2, decTot, 1)
                    ElseIf PrecioiPseudo = 3 Then
                        TxtPrecio.Text = My_Formati(IPrecio3, decTot, 1)
                    ElseIf PrecioiPseudo = 4 Then
                        TxtPrecio.Text = My_Formati(IPrecio4, decTot, 1)
                    Else
                        TxtPrecio.Text = My_Formati(IPrecio1, decTot, 1)
                    End If
                End If
                ' Each combo slot shows its name in Text and keeps its numeric id in Tag.
                ct1.Text = MyData.Rows(0)("pncombo").ToString
                ct1.Tag = Val(MyData.Rows(0)("pcont1").ToString)
                ct2.Text = MyData.Rows(0)("pncombo1").ToString
                ct2.Tag = Val(MyData.Rows(0)("pcont2").ToString)
                ct3.Text = MyData.Rows(0)("pncombo2").ToString
                ct3.Tag = Val(MyData.Rows(0)("pcont3").ToString)

                Dim liters As Double = 0
                If IsNumeric(MyData.Rows(0)("plitros").ToString) Then liters = MyData.Rows(0)("plitros").ToString
                lbllitros.Text = liters
                lblgrados.Text = Val(MyData.Rows(0)("pgrados").ToString)
                lblespecie.Text = MyData.Rows(0)("pespecie").ToString
                '''''''''''''''''''''DIsplay''''''''''''''''''
                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & TxtPrecio.Text)
                LblVendeSinex.Text = Val(MyData.Rows(0)("pwneg").ToString)
                lbllock.Text = Val(MyData.Rows(0)("plock").ToString)
                ' The lock check runs after DisplayLCD, so the customer display has already shown
                ' the product name when the label turns red.
                If Val(lbllock.Text) = 1 Then lblfind.BackColor = Color.Red : lblfind.Text = "Producto Bloqueado para Venta"
                ''''''''''''''''''''''''''''''
                Dim pheso As Boolean = True
                ' A scale counts as configured unless BalTipo is empty or "No Definida". With a
                ' scale, a KG unit and an enabled box, the quantity box is disabled and tagged 1;
                ' otherwise it is enabled only when the choose-quantity menu item is checked.
                If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then pheso = False
                If pheso And lbltipounidad.Text = "KG" And txtcant.Enabled Then txtcant.Enabled = False : txtcant.Tag = 1 Else If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then txtcant.Enabled = True
                Try
                    ' Any exception while loading the image clears the picture instead of failing
                    ' the search.
                    pbimage1.Image = Returnimage(Bfind, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbimage1.Image = Nothing
                End Try
                pict3.BackgroundImage = My.Resources.add
                ' Keeps the searched text in the box's Tag after the product has loaded.
                txtsearch.Tag = txtsearch.Text
                MensajitoEmergente()
                Booleano = True

            End If
            CN_Close(CoN)
            Return Booleano
        Catch ex As Exception
            ' The message includes Err.Description, and the connection is closed before returning
            ' False.
            MsgBox("Existe un error en la Nomenclatura de este producto" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "Error al encontrar este producto")
            CN_Close(CoN)
            Return False
        End Try


    End Function
#Region "Übergabe"
#End Region
End Class
