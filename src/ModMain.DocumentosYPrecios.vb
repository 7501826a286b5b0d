Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Text
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Web.HttpUtility
Imports Hotel.Public_Class
Imports merchant

Partial Module ModMain

    ''' <summary>
    ''' Loads the first ventas row matching the filters into the Emisiones form, then opens its
    ''' lines through AbrirVentaNews. Returns True whenever a row was found, even if AbrirVentaNews
    ''' then returns False; it returns False on no match, a failed connection or any exception.
    ''' </summary>
    Friend Function MostrarMyDocumento(ByVal npedido As String, ByVal ndoc As String, ByVal eltipo As String, ByVal FechaSearch As String, ByVal PorPedido As Boolean, ByVal NuevoFormato As Byte) As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If


        ' MyData, MyCommand, MyAdapter and CoN are shared module state, so the parameter list is
        ' cleared before this query adds its own.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()

        ' An empty or "0" order number adds no condition, so the search can run on the document
        ' number and type alone.
        Dim Spedido As String = ""
        If npedido.Length > 0 Then
            If npedido <> "0" Then
                Spedido = "fpedid =@npedido"
                MyCommand.Parameters.AddWithValue("@npedido", npedido)
            End If
        End If

        If ndoc.Length > 0 Then

            If ndoc <> "0" Then
                ' At this point Spedido is either empty or holds the 16-character order clause, so
                ' a length above 6 means an order condition exists and the number must be joined
                ' with "and".
                If Spedido.Length > 6 Then
                    Spedido = Spedido & " and fnumero =@ndoc"


                Else
                    Spedido = "fnumero =@ndoc"

                End If
                MyCommand.Parameters.AddWithValue("@ndoc", ndoc)


            End If
        End If


        ' ftipo is always required. For example, npedido "", ndoc "125", eltipo "FCT" and no date
        ' give "select * from ventas where fnumero =@ndoc and ftipo =@eltipo;".
        If Spedido.Length > 0 Then Spedido = Spedido & " and "
        Spedido = Spedido & "ftipo =@eltipo"
        MyCommand.Parameters.AddWithValue("@eltipo", eltipo)

        Dim SFechaAAA As String = ""

        ' An empty FechaSearch adds no date filter. Otherwise it is converted with
        ' FechaFormatedYMD before binding, so it must be in a form that function reads.
        If FechaSearch <> "" Then
            SFechaAAA = " and fdate=@fecha"
            MyCommand.Parameters.AddWithValue("@fecha", FechaFormatedYMD(FechaSearch))
        End If

        MyCommand.CommandText = "select * from ventas where " & Spedido & SFechaAAA & ";"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim PedidoAnterior As String = ""

            Dim lexito As Boolean = False
            Dim eltipodoc As String = "FCT"

            ' Only the first row is read when several match, as can happen when the order and
            ' number are both left out.
            If MyData.Rows.Count > 0 Then
                Emisiones.lfecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                Emisiones.lvence.Text = MyData.Rows(0).Item("fvencimiento").ToString
                Emisiones.lhora.Text = MyData.Rows(0).Item("fhora").ToString
                Emisiones.lequipo.Text = MyData.Rows(0).Item("fequipo").ToString
                Emisiones.ltipo.Text = MyData.Rows(0).Item("ftipo").ToString
                Emisiones.lbltipo.Text = MyData.Rows(0).Item("ftransporte").ToString
                Emisiones.lbltable.Text = MyData.Rows(0).Item("fidvende").ToString
                PedidoAnterior = MyData.Rows(0).Item("fpedid").ToString
                Emisiones.lblpedido.Text = PedidoAnterior
                Emisiones.ldoc.Text = MyData.Rows(0).Item("fnumero").ToString
                Emisiones.lcondicion.Text = MyData.Rows(0).Item("fcondicion").ToString
                Emisiones.lctrl.Text = MyData.Rows(0).Item("fnfact2").ToString
                Emisiones.lserial.Text = MyData.Rows(0).Item("ffctcontrol").ToString
                Emisiones.lusuario.Text = MyData.Rows(0).Item("fuser").ToString
                Emisiones.lbluid.Text = MyData.Rows(0).Item("fuuid").ToString
                Emisiones.lblidcliente.Text = Val(MyData.Rows(0).Item("fclienteid").ToString)
                Emisiones.lblcliente.Text = MyData.Rows(0).Item("fclienten").ToString
                Emisiones.lblrif.Text = MyData.Rows(0).Item("fclienterif").ToString
                Emisiones.lbldir.Text = MyData.Rows(0).Item("fclientedir").ToString
                Emisiones.lbltel.Text = MyData.Rows(0).Item("fclientetele").ToString
                Emisiones.lbltel.Tag = Emisiones.lbltel.Text
                Emisiones.lblemail.Text = ""
                Emisiones.lblbultos.Text = MyData.Rows(0).Item("fcajas").ToString

                Emisiones.lblvendedor.Text = MyData.Rows(0).Item("fvende").ToString

                Emisiones.lextras.Text = MyData.Rows(0).Item("fmensaje").ToString

                Emisiones.lblcheckpos.Text = Val(MyData.Rows(0).Item("fcheckpos").ToString)

                Emisiones.lbligtf.Text = Reemplazardecimales(MyData.Rows(0).Item("fespec").ToString)
                Emisiones.lblmoneda.Text = MyData.Rows(0).Item("fmoneda").ToString
                Emisiones.lbltasacambio1.Text = Reemplazardecimales(MyData.Rows(0).Item("fameri").ToString)
                ' A blank stored currency falls back to Mone, and a non-numeric rate becomes 0 so
                ' the CDbl calls below do not fail.
                If MyData.Rows(0).Item("fmoneda").ToString = "" Then
                    Emisiones.lblmoneda.Text = Mone.ToString
                End If

                If Not IsNumeric(Emisiones.lbltasacambio1.Text) Then
                    Emisiones.lbltasacambio1.Text = 0
                End If

                ' For Monex1 the rate text is copied as stored. For any other currency it goes
                ' through CDbl and back to text, so it is rewritten in the current culture's
                ' number format.
                If Emisiones.lblmoneda.Text = Monex1.ToString Then
                    Emisiones.lblvtasaCambioX.Text = Emisiones.lbltasacambio1.Text
                Else
                    Emisiones.lblvtasaCambioX.Text = CDbl(Emisiones.lbltasacambio1.Text)
                End If

                If Not IsNumeric(Emisiones.lblvtasaCambioX.Text) Then
                    Emisiones.lblvtasaCambioX.Text = 0
                End If


                ' Only FCT, NCD, NDB and NTE set the tab caption. Any other ftipo keeps the "FCT"
                ' default in eltipodoc, and that value is what reaches AbrirVentaNews. The three
                ' note types also show the affected document from fnafec and its date from
                ' fvencimiento.
                If MyData.Rows(0).Item("ftipo").ToString = "FCT" Then
                    Emisiones.TabPage1.Text = "Detalles de Factura"
                    Emisiones.lafec.Text = ""
                    Emisiones.ldateafec.Text = ""
                    eltipodoc = "FCT"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NCD" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Credito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    eltipodoc = "NCD"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NDB" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Debito"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    eltipodoc = "NDB"
                ElseIf MyData.Rows(0).Item("ftipo").ToString = "NTE" Then
                    Emisiones.TabPage1.Text = "Detalles de Nota de Entrega"
                    Emisiones.ldateafec.Text = MyData.Rows(0).Item("fvencimiento").ToString
                    Emisiones.lafec.Text = MyData.Rows(0).Item("fnafec").ToString
                    eltipodoc = "NTE"
                End If

                ' ef 0 is used here, so these three amounts appear without thousands separators.
                Emisiones.lblprr.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("fprec").ToString), decTot, 0)
                Emisiones.lblPorcenDescGlogalFCT.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("fpdesc").ToString), decTot, 0)
                Emisiones.lblpropinas.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("facumul").ToString), decTot, 0)
                Emisiones.lblidterceros.Text = Val(MyData.Rows(0).Item("idnamethirds").ToString)

                lexito = True
            End If

            ' The shared connection is closed on both the found and the not-found paths before the
            ' document is opened. The Catch closes it on failure.
            CN_Close(CoN)


            If lexito Then
                ' CInt fails on a non-numeric fpedid. That exception is caught below, and the
                ' function then returns False. AutosumaEmisiones runs only when AbrirVentaNews
                ' reports success.
                Dim resp As Boolean = AbrirVentaNews(CInt(PedidoAnterior), eltipodoc, Emisiones.lfecha.Text, CDbl(Emisiones.lblvtasaCambioX.Text))
                If resp Then
                    Emisiones.AutosumaEmisiones()
                End If

            End If


            Return lexito

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Fills the EmiteRecibos form from the ventas row whose order and type both match. Returns
    ''' True when a row was found, and False on no match, a failed connection or an error during the
    ''' fill.
    ''' </summary>
    Friend Function MostrarReciboHistorico(ByVal npedido As String, ByVal ndoc As String, ByVal eltipo As String, ByVal NuevoFormato As Byte) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        Dim Spedido As String = "fpedid=@npedido and ftipo=@eltipo"
        MyCommand.Parameters.AddWithValue("@npedido", npedido)
        MyCommand.Parameters.AddWithValue("@eltipo", eltipo)

        MyCommand.CommandText = "select * from ventas where " & Spedido
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim PedidoAnterior As String = ""
            Dim lexito As Boolean = False
            Dim eltipodoc As String = ""
            If MyData.Rows.Count > 0 Then
                eltipodoc = MyData.Rows(0).Item("ftipo").ToString
                EmiteRecibos.Lbltiporecibo.Text = eltipodoc
                PedidoAnterior = MyData.Rows(0).Item("fpedid").ToString
                EmiteRecibos.lblPedidoInterno.Text = PedidoAnterior

                EmiteRecibos.LblFechaEmite.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)

                EmiteRecibos.LblHora.Text = MyData.Rows(0).Item("fhora").ToString
                EmiteRecibos.LblEquipo.Text = MyData.Rows(0).Item("fequipo").ToString
                EmiteRecibos.LblUsuario.Text = MyData.Rows(0).Item("fuser").ToString
                EmiteRecibos.lblconcepto.Tag = MyData.Rows(0).Item("fmensaje").ToString

                EmiteRecibos.LblRifCliente.Text = MyData.Rows(0).Item("fclienterif").ToString
                EmiteRecibos.LblNClientes.Text = MyData.Rows(0).Item("fclienten").ToString
                EmiteRecibos.LblNroDoc.Text = MyData.Rows(0).Item("fnumero").ToString
                EmiteRecibos.LblIdCliente.Text = Val(MyData.Rows(0).Item("fclienteid").ToString)

                ' The stored total is converted from its text form, and its sign is dropped for
                ' display. For example, -150.5 with decTot 2 shows as 150.50. A blank ftotal
                ' cannot be converted, so the Catch returns False.
                Dim montoenviado1 As Double = MyData.Rows(0).Item("ftotal").ToString


                EmiteRecibos.LblTotalRecibo.Text = My_Formati(Math.Abs(montoenviado1), decTot, 1)


                EmiteRecibos.LblMoneda.Text = MyData.Rows(0).Item("fmoneda").ToString


                EmiteRecibos.LblTasaCambio.Text = MyData.Rows(0).Item("fameri").ToString

                ' A blank currency falls back to Mone, as in MostrarMyDocumento.
                If EmiteRecibos.LblMoneda.Text = "" Then
                    EmiteRecibos.LblMoneda.Text = Mone.ToString
                End If


                EmiteRecibos.LblTasaCambio.Text = MyData.Rows(0).Item("fameri").ToString

                ' A missing or non-numeric rate is shown as 0. The rate is then formatted with
                ' thousands separators and decTot decimals.
                If Not IsNumeric(EmiteRecibos.LblTasaCambio.Text) Then
                    EmiteRecibos.LblTasaCambio.Text = 0
                End If

                EmiteRecibos.LblTasaCambio.Text = My_Formati(CDbl(EmiteRecibos.LblTasaCambio.Text), decTot, 1)

                lexito = True


            End If
            CN_Close(CoN)
            Return lexito
        Catch ex As Exception
            CN_Close(CoN)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Shifts each character code of S by the code of a key character plus 64, wrapping values past
    ''' 255. With an empty key, S is returned unchanged. UnEncryptStr reverses the shift when given
    ''' the same key.
    ''' </summary>
    Friend Function EncryptStr(ByVal S As String, ByVal p As String) As String

        ' Local variable declarations
        Dim i As Integer, PChar As Integer, EChar As Integer
        Dim TempStr As String = ""

        If Len(p) > 0 Then

            For i = 1 To Len(S)
                EChar = Asc(Mid$(S, i, 1))
                ' Past the key's length the index is i Mod Len(p) + 1. With a 3-character key, i=4
                ' uses key character 2, i=5 uses character 3 and i=6 uses character 1.
                If (i > Len(p)) Then
                    ' Password shorter than data : Repeat password
                    PChar = Asc(Mid$(p, i Mod Len(p) + 1, 1))
                Else
                    PChar = Asc(Mid$(p, i, 1))
                End If
                ' For example, code 65 with key code 66 gives 65+66+64 = 195, which is kept. Code
                ' 200 with key code 100 gives 364, which wraps to 108.
                EChar += PChar + 64

                If EChar > 255 Then
                    EChar -= 256
                End If

                ' Here I begin a trick, since all crl is allowed, i just use Chr(EChar) in a Var$
                ' dont work as verror$, but a string with space make windows broke.
                TempStr += Chr(EChar)
            Next i
        Else
            ' No password , just returning
            TempStr = S
        End If

        EncryptStr = TempStr
    End Function

    Friend Function UnEncryptStr(ByVal S As String, ByVal p As String) As String
        Dim i As Integer, PChar As Integer, DeCRYPT_Char As Integer
        Dim TempStr As String = ""

        ' Decoding picks key characters by the same rule as EncryptStr, so only the identical key
        ' restores the text.
        If Len(p) > 0 Then
            For i = 1 To Len(S)
                DeCRYPT_Char = Asc(Mid$(S, i, 1))
                If (i > Len(p)) Then
                    ' Password shorter than data : Repeat password
                    PChar = Asc(Mid$(p, i Mod Len(p) + 1, 1))
                Else
                    PChar = Asc(Mid$(p, i, 1))
                End If
                ' Subtracting the same amount and adding 256 when the result is negative undoes
                ' both EncryptStr examples: 195-130 = 65, and 108-164 = -56 becomes 200.
                DeCRYPT_Char -= PChar + 64

                If Sign(DeCRYPT_Char) = -1 Then
                    DeCRYPT_Char = 256 + DeCRYPT_Char
                End If
                ' Here I begin a trick, since all crl is allowed, i just use Chr(EChar) in a Var$
                ' dont work as verror$, but a string with space make windows broke.
                TempStr = TempStr + Chr(DeCRYPT_Char)
            Next i
        Else
            ' No password , just returning
            TempStr = S
        End If
        UnEncryptStr = TempStr
    End Function

    ''' <summary>
    ''' Reads the cost and sale prices for one code and returns them as pipe-separated text. senal 4
    ''' reads servicios, and any other value reads productos. A full reply has 12 fields: found
    ''' flag, currency, cost, prices 1 to 5, discount, a sixth price that is always 0, and the two
    ''' pmaxp values.
    ''' </summary>
    Friend Function ObtenerPricesUpdated(ByVal bfind As String, ByVal senal As Short) As String

        Dim CadenaSQL As String = ""

        Dim xprecio1 As Double
        Dim xprecio2 As Double
        Dim xprecio3 As Double
        Dim xprecio4 As Double
        Dim xprecio5 As Double
        Dim xprecio6 As Double
        Dim MonedaDif As Short = 0
        Dim xtasac As Double
        Dim xdescuento As Double
        Dim MontoCostoUP As Double = 0
        Dim xpmaxp2 As Double
        Dim xpmaxp3 As Double


        ' senal 5 and a failed connection both return the two-field "0|" rather than all 12
        ' fields, so callers must handle both lengths.
        If senal = 5 Then
            Return "0" & "|"
        End If

        If senal = 4 Then

            CadenaSQL = "select scosto, sventa1, sventa2, sventa3, sventa4, siva, scosto, sdescuenta, smoneydif,stasac FROM servicios where scode=@bfind"
        Else
            CadenaSQL = "select pcosto, pventa1, pventa2, pventa3, pventa4, pventa5,pmaxp2, pmaxp3, piva, pdescuenta, pmoneydif,ptasac FROM productos where pcode=@bfind"

        End If

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return "0" & "|"
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = CadenaSQL
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            MontoCostoUP = 0
            MonedaDif = 0

            xprecio1 = 0.0
            xprecio2 = 0.0
            xprecio3 = 0.0
            xprecio4 = 0.0
            xprecio5 = 0.0
            xtasac = 0.0
            xdescuento = 0.0
            xprecio6 = 0.0

            ' When no row matches, the flag stays "0" and every other field keeps its zero, so the
            ' reply is twelve zero fields.
            Dim MySwok As String = "0"
            If MyData.Rows.Count > 0 Then
                MySwok = "1"
                If senal = 4 Then
                    MonedaDif = Val(MyData.Rows(0).Item("smoneydif").ToString)
                    ' The rate is the internal rate of the item's currency. It is replaced by the
                    ' item's own stored rate when SiTasaCambioxprod is set and that rate is
                    ' positive. The cost and each price then go through PriceInDifMoneyUPS with
                    ' this rate.
                    Dim tasaoficial As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaDif))

                    Dim mydatin As Double = 0
                    If IsNumeric(MyData.Rows(0).Item("stasac").ToString) Then
                        mydatin = MyData.Rows(0).Item("stasac").ToString
                    End If
                    If SiTasaCambioxprod = True And mydatin > 0 Then
                        tasaoficial = mydatin
                    End If


                    If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then
                        MontoCostoUP = Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString)
                    End If
                    MontoCostoUP = PriceInDifMoneyUPS(MontoCostoUP, tasaoficial)

                    Dim TasaActual_IVA As String = DevTaxNameSTR(0)

                    If IsContribuyente = True Then

                        TasaActual_IVA = DevMonedaSTR(Val(MyData.Rows(0).Item("siva").ToString))
                    End If

                    ' The servicios query has no fifth price or pmaxp columns, so price 5 and both
                    ' maxima stay 0 in this branch.
                    xpmaxp2 = 0.0
                    xpmaxp3 = 0.0

                    ' Each price is kept only when it is above zero. CDbl fails on a blank or
                    ' non-numeric column, and the Catch then returns the all-zero reply.
                    If CDbl(MyData.Rows(0).Item("sventa1").ToString) > 0 Then
                        xprecio1 = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
                    End If

                    If CDbl(MyData.Rows(0).Item("sventa2").ToString) > 0 Then
                        xprecio2 = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
                    End If

                    If CDbl(MyData.Rows(0).Item("sventa3").ToString) > 0 Then
                        xprecio3 = Reemplazardecimales(MyData.Rows(0).Item("sventa3").ToString)
                    End If
                    If CDbl(MyData.Rows(0).Item("sventa4").ToString) > 0 Then
                        xprecio4 = Reemplazardecimales(MyData.Rows(0).Item("sventa4").ToString)
                    End If
                    xprecio1 = PriceInDifMoneyUPS(xprecio1, tasaoficial)
                    xprecio2 = PriceInDifMoneyUPS(xprecio2, tasaoficial)
                    xprecio3 = PriceInDifMoneyUPS(xprecio3, tasaoficial)
                    xprecio4 = PriceInDifMoneyUPS(xprecio4, tasaoficial)
                    ' The discount is rounded to 2 decimals by My_Formati without thousands
                    ' separators, then passed through Reemplazardecimales. For example, 12.345
                    ' becomes 12.35.
                    xdescuento = Reemplazardecimales(My_Formati(CDbl(MyData.Rows(0).Item("sdescuenta").ToString), 2, 0))
                    xprecio6 = 0.0
                Else
                    MonedaDif = Val(MyData.Rows(0).Item("pmoneydif").ToString)


                    Dim tasaoficial As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaDif))
                    Dim mydatin As Double = 0
                    If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then
                        mydatin = MyData.Rows(0).Item("ptasac").ToString
                    End If


                    If SiTasaCambioxprod = True And mydatin > 0 Then
                        tasaoficial = mydatin
                    End If


                    If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then
                        MontoCostoUP = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString)
                    End If
                    MontoCostoUP = PriceInDifMoneyUPS(MontoCostoUP, tasaoficial)
                    Dim TasaActual_IVA As String = DevTaxNameSTR(0)

                    If IsContribuyente = True Then
                        TasaActual_IVA = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
                    End If

                    ' pmaxp2 and pmaxp3 are converted straight from text, so a blank value sends
                    ' the whole call to the Catch path.
                    xpmaxp2 = MyData.Rows(0).Item("pmaxp2").ToString
                    xpmaxp3 = MyData.Rows(0).Item("pmaxp3").ToString

                    If CDbl(MyData.Rows(0).Item("pventa1").ToString) > 0 Then
                        xprecio1 = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString)
                    End If

                    If CDbl(MyData.Rows(0).Item("pventa2").ToString) > 0 Then
                        xprecio2 = Reemplazardecimales(MyData.Rows(0).Item("pventa2").ToString)

                    End If

                    If CDbl(MyData.Rows(0).Item("pventa3").ToString) > 0 Then
                        xprecio3 = Reemplazardecimales(MyData.Rows(0).Item("pventa3").ToString)
                    End If
                    If CDbl(MyData.Rows(0).Item("pventa4").ToString) > 0 Then
                        xprecio4 = Reemplazardecimales(MyData.Rows(0).Item("pventa4").ToString)
                    End If

                    If CDbl(MyData.Rows(0).Item("pventa5").ToString) > 0 Then
                        xprecio5 = Reemplazardecimales(MyData.Rows(0).Item("pventa5").ToString)
                    End If
                    xprecio1 = PriceInDifMoneyUPS(xprecio1, tasaoficial)
                    xprecio2 = PriceInDifMoneyUPS(xprecio2, tasaoficial)
                    xprecio3 = PriceInDifMoneyUPS(xprecio3, tasaoficial)
                    xprecio4 = PriceInDifMoneyUPS(xprecio4, tasaoficial)
                    xprecio5 = PriceInDifMoneyUPS(xprecio5, tasaoficial)

                    xdescuento = Reemplazardecimales(My_Formati(CDbl(MyData.Rows(0).Item("pdescuenta").ToString), 2, 0))
                    xprecio6 = 0.0
                End If
            End If
            CN_Close(CoN)
            ' CStr formats each number with the current culture, so the decimal separators in the
            ' reply follow the machine's settings.
            Return MySwok & "|" & CStr(MonedaDif) & "|" & CStr(MontoCostoUP) & "|" & CStr(xprecio1) & "|" & CStr(xprecio2) & "|" & CStr(xprecio3) & "|" & CStr(xprecio4) & "|" & CStr(xprecio5) & "|" & CStr(xdescuento) & "|" & CStr(xprecio6) & "|" & CStr(xpmaxp2) & "|" & CStr(xpmaxp3)
        Catch ex As Exception
            CN_Close(CoN)
            ' Any failure returns twelve zero fields, the same shape as a not-found reply, so the
            ' flag is the only way to tell it apart from a found item whose values are all zero.
            Return "0" & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0) & "|" & CStr(0)
        End Try

    End Function

End Module
