' Loads a table's open order into the self-payment form's item grid and bills it once the order is
' fully paid. CargarSuPedido reads the order rows for one place and account into db1, sets the
' service and discount labels, and can call GetDatosCuenta to fill the customer labels. Timer3
' cycles through ListBox1 to show rotating content. The invoice button checks payment, items,
' operators and billing mode before FacturacionLegal picks a printer, sends the invoice through
' StarInvoiceService and closes the sale with ListoII.
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid is cleared before anything else, so a failed connection or query leaves db1 empty
    ''' rather than holding an older order.
    ''' </summary>
    Friend Function CargarSuPedido(PreparaPuesto As Boolean, TipoPuesto As String, ante As Integer, ncuenta As Integer) As Boolean
        db1.Rows.Clear
        AutosumaFac
        ' Returns False before any query runs when the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim Est As Integer = DevTiposPuestosINT(TipoPuesto)
        Dim AplicarComision As Boolean = False
        ' Commission is only considered for place types 0, 1 and 3, each with its own flag; type 2
        ' or any other value leaves it off.
        If Est = 0 Then
            If YesMes Then AplicarComision = True
        ElseIf Est = 1 Then
            If YesBar Then AplicarComision = True
        ElseIf Est = 3 Then
            If YesDeliv Then AplicarComision = True
        End If
        Try

            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM npedido where lmesa =" & ante & " and ltipoi =" & Est & " and lcuenta =" & ncuenta & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim hayitem As Integer = 0
            Dim SaberTotal As Boolean = False
            Dim porc1 As Double
            Dim porc2 As Double
            If MyData.Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To MyData.Rows.Count - 1
                    Dim esMiuser As Boolean = False
                    ' Rows of type 2 are shown only when the first 50 characters of lempty match
                    ' those of YoSoy; rows of every other type are always shown.
                    If Val(MyData.Rows(i).Item("ltipoi").ToString()) = 2 Then
                        If Microsoft.VisualBasic.Left(MyData.Rows(i).Item("lempty").ToString(), 50) = Microsoft.VisualBasic.Left(YoSoy, 50) Then
                            esMiuser = True
                        End If
                    Else
                        esMiuser = True
                    End If
                    If esMiuser = True Then
                        ' The price and subtotal strings rely on implicit conversion to Double;
                        ' lDolar and lsubD keep the stored values for the grid's original-currency
                        ' columns.
                        Dim lDolar As Double = MyData.Rows(i).Item("lprecio").ToString()
                        Dim lsubD As Double = MyData.Rows(i).Item("lsubtotal").ToString()
                        Dim LcantP As Double = Reemplazardecimales(MyData.Rows(i).Item("lcant").ToString)
                        Dim lp As Double = lDolar
                        Dim lst As Double = lsubD
                        Dim ivaNames As String = DevTaxNameSTR(Val(MyData.Rows(i).Item("liva").ToString()))
                        Dim nPrioy As Byte = Val(MyData.Rows(i).Item("npriory").ToString())
                        Dim nThird As Byte = Val(MyData.Rows(i).Item("nthird").ToString())
                        Dim nIditem As String = MyData.Rows(i).Item("niditem").ToString()
                        Dim nDisc As Byte = Val(MyData.Rows(i).Item("ndisc").ToString())
                        ' With prices in another currency, lp is converted at the collection rate,
                        ' tax may be added, and lst is rebuilt as lp times quantity; otherwise lp
                        ' and lst equal the stored price and subtotal.
                        If PvpEnOtraMOneda Then
                            lp = PriceInDifMoneyDownS(lp, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                            ' The tax rate is written as "00.00", its comma or dot dropped and "1."
                            ' put in front, giving a multiplier. For example, a rate of 16 gives
                            ' "16,00", then "1600", then "1.1600", which is 1.16.
                            If YesIva Then lp = My_Formati(lp * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(ivaNames), "00.00"), ",", ""), ".", "")), decTot, False)
                            ' For example, lp 5.80 with quantity 3 gives lst 17.40.
                            lst = lp * LcantP
                        End If
                        Dim E_lumed As String = MyData.Rows(i).Item("lmedida").ToString()
                        ' The argument order must match db1's column layout; the three empty
                        ' strings fill columns that this load leaves blank.
                        db1.Rows.Add(My_Formati(LcantP, CShort(DevFormatoUnidadINT(E_lumed)), False), MyData.Rows(i).Item("lcode").ToString(), MyData.Rows(i).Item("ldescribe").ToString(), My_Formati(lDolar, decTot, True), My_Formati(lsubD, decTot, True), ivaNames, E_lumed, MyData.Rows(i).Item("ldeparta").ToString(),
                                     MyData.Rows(i).Item("lden").ToString(), Reemplazardecimales(MyData.Rows(i).Item("lcosto").ToString()), MyData.Rows(i).Item("lcmd").ToString(), MyData.Rows(i).Item("lcmdr").ToString(),
                                     MyData.Rows(i).Item("lcont1").ToString(), MyData.Rows(i).Item("lcont2").ToString(), MyData.Rows(i).Item("lcont3").ToString(), MyData.Rows(i).Item("lmsg").ToString(), "", "", "", CDbl(Reemplazardecimales(MyData.Rows(i).Item("nlitros").ToString())), MyData.Rows(i).Item("ngrados").ToString(), MyData.Rows(i).Item("nespecie").ToString(), My_Formati(lp, decTot, True), My_Formati(lst, decTot, True), nPrioy, nThird, nIditem, nDisc)
                    End If

                    ' These checks run for every row, including rows skipped above. porc1 and
                    ' porc2 end up with the last row's values, and an empty field in that row
                    ' resets them to 0. hayitem counts non-empty fields across all rows.
                    If MyData.Rows(i).Item("nserv1").ToString() = "" Then
                        porc1 = 0
                    Else
                        hayitem += 1
                        porc1 = Reemplazardecimales(MyData.Rows(i).Item("nserv1").ToString())
                    End If

                    If MyData.Rows(i).Item("ndesc1").ToString() = "" Then
                        porc2 = 0
                    Else
                        hayitem += 1
                        porc2 = Reemplazardecimales(MyData.Rows(i).Item("ndesc1").ToString())
                    End If
                Next

            End If
            ' The connection is closed before GetDatosCuenta runs, which does its own lookup.
            CN_Close(CoN)
            If PreparaPuesto = True Then GetDatosCuenta(Est, ante)

            ' Any path that reaches here returns True, even when the order had no rows.
            SaberTotal = True
            ' If no row carried a service or discount value, both labels fall back to 0, and the
            ' service label takes d10 when commission applies to this place type.
            If hayitem > 0 Then
                lblmiserv.Text = porc1
                lblmidesc.Text = porc2
            Else

                lblmiserv.Text = 0
                lblmidesc.Text = 0
                If AplicarComision = True Then lblmiserv.Text = d10
            End If
            ' AutosumaFac runs once on the emptied grid and again here, after the rows and
            ' percentages are in place.
            AutosumaFac

            Return SaberTotal
        Catch ex As Exception
            ' Rows already added before the exception stay in db1.
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' NuevoCliente runs first, so a missing or malformed record still leaves the customer fields
    ''' in their new-customer state.
    ''' </summary>
    Friend Function GetDatosCuenta(eup As Short, maP As Integer) As Boolean
        NuevoCliente
        Try
            Dim TS As String = GetDataPlacesInfo(eup, maP)
            If TS = "" Then Return False
            ' The place record is pipe-separated and is read by position. Fields 2, 8 to 12, 14,
            ' 17 and 19 are used, so a record with fewer than 20 fields throws. That exception is
            ' caught and returns False, with some labels already filled.
            Dim campos_() As String = Split(TS, "|")
            LblIdCl.Text = Val(campos_(9))
            Dim nombre_ = campos_(11)
            lblCliente.Text = nombre_
            LblRifCL.Text = campos_(10)
            LblDirCL.Text = campos_(12)
            LblTelCL.Text = campos_(14)
            LblEmailCL.Text = campos_(19)
            ' The place name is cut to 25 characters, and Val turns a non-numeric order or account
            ' field into 0.
            LblMesname.Text = Strings.Left(campos_(8), 25)
            lblPedido.Text = Val(campos_(17))
            lblCuentaNumero.Text = Val(campos_(2))
            Label3.Text = lblCliente.Text
            lblComantario.Text = "Cliente Existente - ID: " & LblIdCl.Text
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows one ListBox1 entry per tick, either as inventory script text or as an image from the
    ''' lblruta folder, depending on lblOopciones.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer3.Tick
        If fichaMaxItems > 0 Then

            ' The index wraps before use, so with fichaMaxItems 3 the entries shown are 0, 1, 2, 0
            ' and so on; fichaMaxItems must not exceed the number of ListBox1 items.
            If ficha1 = fichaMaxItems Then
                ficha1 = 0
            End If
            If lblOopciones.Text = "Script" Then
                MostrarInvent(ListBox1.Items(ficha1).ToString())
            Else
                Call New efectVisuales().MostrarImagenRuta(Pb1, lblruta.Text, ListBox1.Items(ficha1).ToString())
            End If
            ficha1 += 1
        End If
    End Sub

    Private Sub PbStar_Click(sender As Object, e As EventArgs) Handles PbStar.Click
        MontarPanelMain(False)
    End Sub

    Private Sub BtnFacturar_Click(sender As Object, e As EventArgs) Handles BtnFacturar.Click
        ' Payment is checked first. For example, 90 paid against a 100 total stops here before the
        ' grid, operators or billing mode are looked at.
        If CDbl(LblPagadoDev.Text) < CDbl(lblTotalVenta.Text) Then
            MsgBox("¡No está pagada la Totalidad de la Venta!", MsgBoxStyle.Exclamation, "Totalidad de la Venta NO Pagada")
            Return
        End If
        If db1.Rows.Count = 0 Then
            MsgBox("¡No hay Items para Facturar!", MsgBoxStyle.Information, "Facturación desde AutoPago")
            Return
        End If
        ' Main.UpdateHeres runs before the operator check.
        Main.UpdateHeres()
        If VerificarOperadoresEnTurno() = False Then Return
        ' Billing needs at least one of a fiscal device or digital invoicing to be enabled.
        If Pfiscal = False And UsingDigInvoice = False Then
            MsgBox("¡No puede procesar la facturación sino posee Equipo Fiscal o Facturación Digital!", MsgBoxStyle.Exclamation,
                   "Metodo de Facturación No Permitido")
            Return
        End If
        FacturacionLegal()
    End Sub

    Private Sub FacturacionLegal()
        ' A False prohibirfact blocks billing from this station.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation,
                   "Configuración de Seguridad al facturar")
            Return
        End If
        ' Both the tax ID and the name are required; digital invoicing also requires an email,
        ' since the invoice goes to that address.
        If LblRifCL.Text.Length < 1 Or lblCliente.Text.Length < 1 Then
            MsgBox("¡Debe Seleccionar un cliente para facturar!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Return
        End If
        If UsingDigInvoice And LblEmailCL.Text = "" Then
            MsgBox("¡El Cliente no tiene un correo válido para la facturación Digital!", MsgBoxStyle.Exclamation,
                   "Sin correo especificado")
            Return
        End If
        Dim Dobleprint As Boolean = False
        Dim alterimprinter As Boolean = False
        If ImpFact.ToString() <> "" And ImpFactAlternative.ToString() <> "" Then alterimprinter = True
        ' MetodoFacturaUNooDos is set to 0 here, so the primary printer, type and serial are used
        ' unless it becomes 1 before the check below.
        MetodoFacturaUNooDos = 0
        If alterimprinter Then
        End If
        Dim TipoSelected As String = tipoFact.ToString()
        Dim ImpressoraSelected As String = ImpFact.ToString()
        Dim ImpressoraSerie As String = SerieNroUniqueA
        If MetodoFacturaUNooDos = 1 Then
            TipoSelected = tipoFactAlternative.ToString()
            ImpressoraSelected = ImpFactAlternative.ToString()
            ImpressoraSerie = SerieNroUniqueB
        End If

        ' In VB an empty string equals Nothing, so a blank printer also triggers a reload of the
        ' local configuration and a second read of the primary values.
        If ImpressoraSelected = Nothing Then
            CONF_LOCAL_open()
            TipoSelected = tipoFact.ToString()
            ImpressoraSelected = ImpFact.ToString()
            ImpressoraSerie = SerieNroUniqueA
            If ImpressoraSelected = Nothing Then
                MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.Critical, "Facturación")
                Return
            End If
        End If
        Dim FaPago As String = "CONTADO"
        Dim Dintermedio As Boolean = False

        ' The screen is locked before billing, and both the failure return and the normal end
        ' unlock it.
        BloquearPantalla(True)
        ' This runs before ElValorMontosDBL and ElValorPagoDetallesSTR are passed to
        ' StarInvoiceService.
        EsquemadePagoFacturar(DbPagos, ElValorMontosDBL, ElValorPagoDetallesSTR)

        ' Five payment amounts and three order amounts are read from labels by implicit Double
        ' conversion; the manual-payment arrays are passed with all elements zero.
        Dim PagosFinalesDlbs(4) As Double
        PagosFinalesDlbs(0) = lblb1.Text
        PagosFinalesDlbs(1) = lblb2.Text
        PagosFinalesDlbs(2) = lblb3.Text
        PagosFinalesDlbs(3) = lblb4.Text
        PagosFinalesDlbs(4) = lblex.Text

        Dim pagosPedBS(2) As Double
        pagosPedBS(0) = lbli1.Text
        pagosPedBS(1) = lbli2.Text
        pagosPedBS(2) = lbli3.Text

        Dim PagosManualesDlbs(4) As Double
        Dim PagosManualessBS(2) As Double

        Dim MonexValor As Double = DevMonedaValorcambioDeCobroDBL(Mone.ToString())
        ' A zero rate for Mone falls back to the rate of Monex1.
        If MonexValor = 0 Then
            MonexValor = DevMonedaValorcambioDeCobroDBL(Monex1.ToString())
        End If

        Dim mulpers As Double = 0
        Dim expnotes As String = ""
        Dim titulo_ini_ As String = "AutoPago"
        Dim Efectivo_Banesco As Double = 0
        ' The primary invoice goes through StarInvoiceService. On failure the user is warned, the
        ' screen is unlocked, a log line is written and ListoII is never reached.
        If StarInvoiceService(
                0, ImpressoraSelected, 0, TipoSelected, lblpgo.Text, ImpressoraSerie, db1, lblSubTotal.Text, lblTotalVenta.Text, 0, Lblprd.Text, LblDesc1.Text, lblporser.Text, lblserv1.Text, Dintermedio, lblCliente.Text.ToUpper(), LblRifCL.Text.ToUpper(), LblDirCL.Text.ToUpper(), LblTelCL.Text.ToUpper(), LblEmailCL.Text.ToLower(), "", "", Esther.DevContribuyeSTR(Val(LblContribuyente.Text)), Esther.DevJuridicoSTR(Val(LblJuridico.Text)), Esther.DevIdentificaSTR(Val(LblIdentifica.Text)), "", Main.lblfecaja.Text, Main.lblfecaja.Text,
                PrepararFormatoTimeFree(Main.LblHora.Text), LblMesname.Text, "", "", ElValorMontosDBL, ElValorPagoDetallesSTR, LblPagadoDev.Text, "", Val(lblPedido.Text), PagosFinalesDlbs, pagosPedBS, PagosManualesDlbs, PagosManualessBS, Mone.ToString(), MonexValor, mulpers, 0, "", "", "", "", "", "", "", Efectivo_Banesco, False) = False Then

            MsgBox("¡No se pudo realizar la factura!", MsgBoxStyle.Exclamation, "Error al facturar")

            BloquearPantalla(False)
            Dim lofail As Boolean = True
            If lofail Then
                ' One log file per day (for example InvoiceService_Log05-03-2024.txt) under the
                ' company's Errores folder, appended to on each failure.
                Dim nob As String = RutaMain.ToString() & EmpFolder & "Errores\InvoiceService_Log" & Format(Today.Date, "dd-MM-yyyy") & ".txt"
                Dim Contem As String = "Medio Print: " & ImpFact.ToString() & "; Metodo:" & tipoFact.ToString() & "; Total Invoice:" & CDbl(lblTotalVenta.Text) & "; Forma:" & FaPago & "; Cliente:" & lblCliente.Text.ToUpper() & "; " & IDpais.ToString() & ": " & LblRifCL.Text.ToUpper() & "; Dirección; " & LblDirCL.Text.ToUpper() & "; Telef:" & LblTelCL.Text.ToUpper() & "; Fecha: " & Main.lblfecaja.Text & " - " & Main.lblfecaja.Text & " - Hora:" & PrepararFormatoTimeFree(Main.LblHora.Text)
                GuardarCualquierDato_Append(nob, Contem)
            End If
            Return
        End If

        ' When remote billing is on, a second call passes the remote settings and NFacturaGeneral;
        ' its result is not checked, so ListoII runs whatever it returns.
        If lremotaBool Then
            StarInvoiceService(
                0, LTipoFactuRemoto.ToString(), NFacturaGeneral, Limpreremota.ToString(), lblpgo.Text, ImpressoraSerie, db1, lblSubTotal.Text, lblTotalVenta.Text, 0, Lblprd.Text, LblDesc1.Text, lblporser.Text, lblserv1.Text, Dintermedio, lblCliente.Text.ToUpper(), LblRifCL.Text.ToUpper(), LblDirCL.Text.ToUpper(), LblTelCL.Text.ToUpper(), LblEmailCL.Text.ToLower(), "", "", Esther.DevContribuyeSTR(Val(LblContribuyente.Text)), Esther.DevJuridicoSTR(Val(LblJuridico.Text)), Esther.DevIdentificaSTR(Val(LblIdentifica.Text)), "", Main.lblfecaja.Text, Main.lblfecaja.Text,
                PrepararFormatoTimeFree(Main.LblHora.Text), LblMesname.Text, "", "", ElValorMontosDBL, ElValorPagoDetallesSTR, LblPagadoDev.Text, "", Val(lblPedido.Text), PagosFinalesDlbs, pagosPedBS, PagosManualesDlbs, PagosManualessBS, Mone.ToString(), MonexValor, mulpers, 0, "", "", "", "", "", "", "", Efectivo_Banesco, False)
        End If
        ' The sale is closed as a cash ("CONTADO") payment, only after the primary invoice has
        ' succeeded.
        ListoII(TipoDoci, FaPago, 0, Main.lblfecaja.Text, 0, expnotes, mulpers, False, 0, 0)

        BloquearPantalla(False)
    End Sub
End Class
