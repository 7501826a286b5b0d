' Validates a payment screen and issues the legal invoice for a sale that comes from Facturador
' (when lblllamada is 1) or from ventas. FacturarLegal runs a chain of guard checks, each of which
' shows a message and exits on failure. It then reads totals and tax bases from the source form
' and invoices through StarInvoiceService, or through the fmanual dialog when Nofacturo is 1. It
' can also issue a remote dispatch and a dispatch guide, and finally hands the sale back through
' ListoHotelII or ListoII before closing. IClonInf mirrors the source form's totals into this
' form's labels.
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nofacturo picks the path: 1 opens the fmanual dialog instead of calling the invoice service,
    ''' and 0 also requires an invoice printer. Every check before BloquearPantalla(True) exits with
    ''' the screen still usable.
    ''' </summary>
    Private Sub FacturarLegal(ByVal Nofacturo As Short)
        If DbPagos.RowCount = 0 Then
            MsgBox("¡No ha determinado ningún pago!", MsgBoxStyle.Exclamation, "Hey, escoge los pagos")
            Exit Sub
        End If
        ' The label text is converted to a number for the comparison, so "0" and "0.00" both stop
        ' the sale, and non-numeric text raises a conversion error.
        If LblFinal.Text = 0 Then
            MsgBox("¡No se puede facturar en CERO!", MsgBoxStyle.Exclamation, "Imposible continuar")
            Exit Sub
        End If
        CerrarTeclado()
        ' Document code handed to ListoHotelII or ListoII when the sale is finally stored.
        Dim Tcod As String = "FCT"
        ' A value of 0 rejects the terminal before any other configuration flag is looked at.
        If SoyFacturadorPOSCaja = 0 Then
            MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", MsgBoxStyle.Critical, "Función no permitida para este Equipos")
            Exit Sub
        End If
        ' The rest of the method runs only inside the Else branch, that is, when prohibirfact is
        ' True.
        If Not prohibirfact Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Revise la Configuración del Programa (Este Equipo)")
            Exit Sub
        Else
            If Nofacturo = 0 Then
                ' In VB string equality vbNullString equals "", so an empty printer name is
                ' rejected as well.
                If ImpFact.ToString = vbNullString Then
                    MsgBox("¡No se ha definido desde configuración ninguna Impresora para facturar!", MsgBoxStyle.Critical, "Sim impresora para Facturación")
                    Exit Sub
                End If
            End If

            ' Client checks run only for a positive client id; an id of 0 or non-numeric text
            ' skips them.
            If Val(lblidcl.Text) > 0 Then
                ' The status is matched on the exact label wording, so rewording these labels
                ' elsewhere turns these checks off.
                If LblStatus.Text = "¡Cliente Inactivo!" Then
                    MsgBox("Cliente deshabilitado", MsgBoxStyle.Exclamation, "Cliente")
                    TxtSearch.Focus()
                    Exit Sub
                ElseIf LblStatus.Text = "¡Cliente con DOC Vencidos!" Then
                    Dim AvisoWN As Integer
                    ' The overdue count is fetched again, and the warning appears only if it is
                    ' above zero, whatever the label says.
                    AvisoWN = BuscarDocumentosVencidosClientesNew(CInt(Val(lblidcl.Text)), False)
                    If AvisoWN > 0 Then
                        MsgBox("¡Este cliente presenta un bloqueo por " & AvisoWN & " Documentos Vencidos por Pagar!", MsgBoxStyle.Exclamation, "Cliente con Deuda vencida")
                        ' The MsgBox result is held as Integer and compared with MsgBoxResult.No,
                        ' so any other answer goes on to the supervisor key.
                        Dim opcAlerta As Integer = MsgBox("¿Desea continuar con la facturación a pesar de la advertencia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Advertencia de Supervisor")
                        If opcAlerta = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            ' HRespA is cleared first so that a True left over from an earlier
                            ' authorization cannot pass this one. The sale continues only if
                            ' Seguro (code 104) leaves it True.
                            HRespA = False
                            Seguro(104, TxtRif.Text & " " & LblNcliente.Text)
                            If HRespA Then

                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            'omision de impuestos
            If deContadoOaCRedito Then
                ' A credit sale needs a selected client, because the limit is taken from that
                ' client's data.
                If Val(lblidcl.Text) = 0 Then
                    MsgBox("¡Debe existir un cliente con un limite de credito asignado!", MsgBoxStyle.Exclamation, "Clientes")
                    Exit Sub
                Else
                    ' Example: lbllimite "500" and a total of 600 is blocked. Non-numeric limit
                    ' text leaves AvisoWN at 0, so any positive total is blocked.
                    If IlimiteCredit > 0 Then
                        Dim AvisoWN As Double = 0
                        If IsNumeric(lbllimite.Text) Then
                            AvisoWN = lbllimite.Text
                        End If
                        If AvisoWN < LblFinal.Text Then
                            MsgBox("¡El total supera el limite de credito!", MsgBoxStyle.Exclamation, "Clientes")
                            Exit Sub
                        End If
                    End If
                End If
                Dim noeVerifica As Boolean = False 'si no debe verificar esto
                ' When KeyToFactaCredit is on, every credit sale needs Seguro authorization, read
                ' back through HRespA.
                If KeyToFactaCredit Then
                    If noeVerifica = False Then
                        MsgBox("¡Debe introducir su clave autorizada para Facturar a Crédito", MsgBoxStyle.Exclamation, "Validación para Facturar a Crédito")
                        Seguro(104, "Autorizar Facturación a Crédito " & TxtRif.Text & " " & LblNcliente.Text)
                        If HRespA Then

                        Else
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' Cash sale: with the change button enabled and, say, LblFalta at 5.00, invoicing
                ' waits until the change is handed out.
                If BtnVuelto.Enabled And LblFalta.Text > 0 Then
                    MsgBox("¡Debe dar el cambio o vuelto antes de facturar!", MsgBoxStyle.Exclamation, "Falta dar el Vuelto o Cambio")
                    Exit Sub
                End If
            End If


            ' Digital invoicing with an empty e-mail only warns. Answering Yes sends an empty
            ' address to the invoice service.
            If UsingDigInvoice And LblEmail.Text = "" Then
                MsgBox("¡No se ha designado un correo válido para la facturación Digital!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Sin correo especificado")
                ' A Byte is enough here because the Yes and No MsgBoxResult values are small
                ' integers.
                Dim opcrespuesta As Byte = MsgBox("¿Desea continuar con el proceso de facturación sin definir el correo?", MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cliente sin correo")
                If opcrespuesta = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Client data rules depend on MyCodeCountry; other codes skip this block.
            If MyCodeCountry = 32 Then
                ' Country 32 checks only when both the tax id and the name are longer than one
                ' character. A one-character id such as "J" skips them.
                If TxtRif.Text.Length > 1 And LblNcliente.Text.Length > 1 Then
                    If TxtDirv.Text.Length < 2 Then
                        MsgBox("¡Debe Especificar la dirección de Cliente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                        Exit Sub
                    End If
                    If LblNcliente.Text = vbNullString Then
                        MsgBox("¡Debe seleccionar la Letra de Contribuyente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                        Exit Sub
                    End If
                End If
            ElseIf MyCodeCountry = 170 Then
                ' IsNumeric must accept the whole id text, so separators such as "-" or letters
                ' make it fail.
                If Not IsNumeric(TxtRif.Text) Then
                    MsgBox("¡El Numero de " & Esther.DevIdentificaSTR(Val(LblIdentifica.Text)) & " tiene un formato incorrecto!", vbExclamation, "Datos incorrectos")
                    Exit Sub
                End If
            ElseIf MyCodeCountry = 862 Then
                ' Country 862 needs both name and id unless Pfiscal is set.
                If Not Pfiscal Then
                    If TxtRif.Text.Length < 1 Or LblNcliente.Text.Length < 1 Then
                        MsgBox("¡Debe colocar el Nombre y " & IDpais.ToString & " del cliente para facturar!", vbExclamation, "Datos incompletos")
                        Exit Sub
                    End If
                End If
            End If

            ' When lblrecar (filled from ventas.lblserv1 by IClonInf) is positive, a waiter must
            ' be chosen in cmbvende.
            If LovenDen Then
                If cmbvende.Text = "" And lblrecar.Text > 0 Then
                    MsgBox("¡Debe seleccionar un Mesonero!", MsgBoxStyle.Exclamation, "Mesonero")
                    If cmbvende.Enabled Then
                        cmbvende.Focus()
                    End If
                    Exit Sub
                End If
            End If



            ' Settings are reloaded from the database before the payment check, and a False result
            ' aborts before anything is printed.
            If Not CargarSetupValues() Then
                MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", MsgBoxStyle.Exclamation, "Imposible conectar con Base de datos")
                Exit Sub
            Else
                Dim ElTotal, Pago As Double
                ElTotal = LblFinal.Text
                Pago = LblPagado.Text

                ' SobreGiroMax is a tolerance: with a total of 100 and a tolerance of 5, a payment
                ' of 95 passes and 94 is rejected.
                If Pago + SobreGiroMax < ElTotal Then
                    MsgBox("¡El pago es inferior al Total, debe pagar la totalidad antes de continuar!", MsgBoxStyle.Exclamation, "Pago incompleto para procesar")
                    Exit Sub
                End If
                EsquemadePagoFacturar()
                ' From here on the screen is locked. The failure path unlocks it below, and the
                ' success path closes the form.
                BloquearPantalla(True)
                Dim det As String = ""
                ' Example for the ventas path: lblTipoPlace "Mesa" and lblNroPlace "12" give det =
                ' "Mesa 12".
                If Val(lblllamada.Text) = 1 Then
                    det = lbldetcuenta.Text
                Else
                    det = ventas.lblTipoPlace.Text & " " & Val(ventas.lblNroPlace.Text)
                End If

                ' Mone is the default currency, and only the ventas path replaces it with
                ' ventas.lblmoneda.
                Dim descmon As String = Mone.ToString
                Dim NdbDetallesItems As New DataGridView
                Dim precio, alicIva, vdesc, vserv, baseGrabable, baseGrabableoTRa, baseGrabableOTra1, baseGrabableOTra2, Exento, Otro1, Otro2, Otro3 As Double
                ' The Facturador path recalculates with AutoSumaFac before reading its labels and
                ' passes alicIva as 0. The ventas path passes lblporser. All values come from
                ' label text converted implicitly to Double.
                If Val(lblllamada.Text) = 1 Then
                    Facturador.AutoSumaFac()
                    NdbDetallesItems = Facturador.dbItems
                    precio = Facturador.lblprd.Text
                    alicIva = 0
                    vdesc = Facturador.LblDesc1.Text
                    vserv = Facturador.lblserv1.Text
                    baseGrabable = Facturador.lblb1.Text
                    baseGrabableoTRa = Facturador.lblb2.Text
                    baseGrabableOTra1 = Facturador.lblb3.Text
                    baseGrabableOTra2 = Facturador.lblb4.Text
                    Exento = Facturador.lblexento.Text
                    Otro1 = Facturador.lbli1.Text
                    Otro2 = Facturador.lbli2.Text
                    Otro3 = Facturador.lbli3.Text
                Else
                    NdbDetallesItems = ventas.dbcuenta
                    precio = ventas.Lblprd.Text
                    alicIva = ventas.lblporser.Text
                    vdesc = ventas.LblDesc1.Text
                    vserv = ventas.lblserv1.Text
                    baseGrabable = ventas.lblb1.Text
                    baseGrabableoTRa = ventas.lblb2.Text
                    baseGrabableOTra1 = ventas.lblb3.Text
                    baseGrabableOTra2 = ventas.lblb4.Text
                    Exento = ventas.lblexento.Text
                    Otro1 = ventas.lbli1.Text
                    Otro2 = ventas.lbli2.Text
                    Otro3 = ventas.lbli3.Text
                    descmon = ventas.lblmoneda.Text
                End If

                ' An exchange rate of 0 for the sale currency falls back to the rate of Monex1.
                Dim tcambioM As Double = DevMonedaValorcambioDeCobroDBL(descmon)
                If tcambioM = 0 Then
                    tcambioM = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                End If

                Dim IsDespachoRemoto As Boolean = False : Dim IsGuiaDespacho As Boolean = False
                ' A checkbox counts only while it is visible, so a hidden but checked box triggers
                ' nothing.
                If chkremota.Visible And chkremota.Checked Then
                    IsDespachoRemoto = True
                End If
                If chkguia.Visible And chkguia.Checked Then
                    IsGuiaDespacho = True
                End If

                ' VB array bounds are inclusive, so ImpValues has five slots (four taxable bases,
                ' then exempt) and ImpOtrosV has three.
                Dim ImpValues(4), ImpOtrosV(2) As Double


                'coloque impuesto nuevo

                ImpValues(0) = baseGrabable
                ImpValues(1) = baseGrabableoTRa
                ImpValues(2) = baseGrabableOTra1
                ImpValues(3) = baseGrabableOTra2
                ImpValues(4) = Exento

                ImpOtrosV(0) = Otro1
                ImpOtrosV(1) = Otro2
                ImpOtrosV(2) = Otro3

                'veriificacion de iMPUEStos:
                Dim TotBases(4), OtroS(2) As Double
                ' ImpuestoGeneral, TotBases and OtroS go into both services starting at zero.
                Dim ImpuestoGeneral As Double = 0

                ' After the manual dialog closes, execution falls through to remote dispatch,
                ' guide and saving, whatever the dialog did.
                If Nofacturo = 1 Then
                    fmanual.cmbdocumento.Enabled = True
                    fmanual.ShowDialog()
                Else
                    Dim MetodoFac As String = tipoFact.ToString
                    Dim ImpresoraFac As String = ImpFact.ToString
                    Dim SerieFac As String = SerieNroUniqueA
                    ' Method 1 switches printer, invoicing method and series all together to their
                    ' alternative settings.
                    If MetodoFacturaUNooDos = 1 Then
                        MetodoFac = tipoFactAlternative.ToString
                        ImpresoraFac = ImpFactAlternative.ToString
                        SerieFac = SerieNroUniqueB
                    End If
                    ' The amount excludes the tip: a total of 110 with a tip of 10 is invoiced as
                    ' 100, and the tip is printed on its own further down. On success
                    ' GavetaOpenIt(0) runs.
                    If StarInvoiceService(0, ImpresoraFac, 0, MetodoFac, lblpgo.Text, SerieFac, NdbDetallesItems, lblsub.Text, LblFinal.Text - LblPropinaMain.Text, ImpuestoGeneral, precio, vdesc, alicIva, vserv, deContadoOaCRedito,
                                             LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, Esther.DevContribuyeSTR(Val(LblContribuyente.Text)), Esther.DevJuridicoSTR(Val(LblJuridico.Text)),
                                             Esther.DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text,
                                             lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), cmbvende.Text.ToUpper, LblHuespedName.Text, LblHUespedci.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, Pago, det, Val(LblPedidoE.Tag), ImpValues, ImpOtrosV, TotBases, OtroS, descmon, tcambioM, 0, 0, "", lbladjuntar.Text, "", "", "", "", "", lblcaligtf.Text, False) Then
                        GavetaOpenIt(0)
                    Else
                        '''''''''''''''''''''''''si no se pudo facturar tenemos que activar la pantalla
                        MsgBox("¡No se pudo realizar la factura!", MsgBoxStyle.Exclamation, "Error al facturar")
                        ' Unlocks the screen before logging, because this branch exits without
                        ' closing the form.
                        BloquearPantalla(False)
                        Dim avisolog As Boolean = True  '#CLEAR_SERVICE
                        If avisolog Then
                            ' The log file name ends in a day-month-year stamp, so all failures of
                            ' one day are appended to the same file.
                            Dim NameFileLOG As String = RutaMain.ToString & EmpFolder & "Errores\InvoiceService_Log" & Date.Today.Date.ToString("dd-MM-yyyy") & ".txt"
                            Dim DatosFila As String = "Medio Print: " & ImpFact.ToString & "; Metodo:" & tipoFact.ToString & "; Total Invoice:" & CDbl(LblFinal.Text) & "; Forma:" & deContadoOaCRedito & "; Cliente:" & LblNcliente.Text.ToUpper & "; " & IDpais.ToString & ": " & TxtRif.Text.ToUpper & "; Dirección; " & TxtDirv.Text.ToUpper & "; Telef:" & TxtTelV.Text.ToUpper & "; Fecha: " & lblfechae.Text & " - " & lblfechavence.Text & " - Hora:" & PrepararFormatoTimeFree(Main.LblHora.Text)
                            GuardarCualquierDato_Append(NameFileLOG, DatosFila)
                        End If
                        Exit Sub
                    End If
                End If
                If IsDespachoRemoto Then
                    ' This second call passes NFacturaGeneral and the remote type and printer, and
                    ' its result is ignored. txtotrosmsg goes where the first call passes the
                    ' guest name.
                    StarInvoiceService(0, LTipoFactuRemoto.ToString, NFacturaGeneral, Limpreremota.ToString, lblpgo.Text, "", NdbDetallesItems, lblsub.Text, LblFinal.Text - LblPropinaMain.Text, ImpuestoGeneral, precio, vdesc, alicIva, vserv, deContadoOaCRedito,
                                         LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, LblNombreTerceros.Text, LblRifTerceros.Text, Esther.DevContribuyeSTR(Val(LblContribuyente.Text)), Esther.DevJuridicoSTR(Val(LblJuridico.Text)),
                                         Esther.DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text,
                                         lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), cmbvende.Text.ToUpper, txtotrosmsg.Text, "", ElValorMontosDBL, ElValorPagoDetallesSTR, Pago, det, Val(LblPedidoE.Tag), ImpValues, ImpOtrosV, TotBases, OtroS, descmon, tcambioM, 0, 0, "", lbladjuntar.Text, "", "", "", "", "", lblcaligtf.Text, False)
                End If
                ' The guide uses Main.lblfecaja as its date, the full LblFinal including tip, and
                ' the lblmonedaNTE currency and rate.
                If IsGuiaDespacho Then
                    Dim LDir As String = TxtDirv.Text
                    'Despachar en:
                    If Strings.Left(txtotrosmsg.Text, 13) = "Despachar en:" Then
                        LDir = txtotrosmsg.Text
                    End If

                    StarGuiaDespachoService(tipoguia.ToString, 0, ImpGuia.ToString, lblpgo.Text, "", NdbDetallesItems, lblsub.Text, LblFinal.Text, ImpuestoGeneral, precio, vdesc, alicIva, vserv, deContadoOaCRedito,
                                            LblNcliente.Text, TxtRif.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, LDir, Esther.DevContribuyeSTR(Val(LblContribuyente.Text)), Esther.DevJuridicoSTR(Val(LblJuridico.Text)),
                                         Esther.DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, Main.lblfecaja.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.LblHora.Text), cmbvende.Text, "", "", ElValorMontosDBL, ElValorPagoDetallesSTR, Pago,
                                            "Despacho de productos", Val(LblPedidoE.Tag), ImpValues, ImpOtrosV, TotBases, OtroS, lblmonedaNTE.Text, DevMonedaValorcambioDeCobroDBL(lblmonedaNTE.Text), NFacturaGeneral, lblcaligtf.Text, False)

                End If


                Dim ima As Integer = 0
                Dim imu As String = ""
                ' Example: "3-Ana" gives ima = 3 and imu = "Ana", but only when LovenDen is on and
                ' the number before "-" is positive.
                If Trim(cmbvende.Text) <> vbNullString Then
                    Dim espin() As String
                    espin = Split(cmbvende.Text, "-")
                    If LovenDen And Val(espin(0)) > 0 Then
                        ima = Val(espin(0))
                        imu = espin(1)
                    End If
                End If
                ' The customer is looked up or created by trimmed tax id when a client id exists
                ' or when all four contact fields are filled.
                If Val(lblidcl.Text) > 0 Or (TxtRif.Text <> vbNullString And LblNcliente.Text <> vbNullString And TxtDirv.Text <> vbNullString And TxtTelV.Text <> vbNullString) Then
                    BuscaroCrearCustomer(Trim(TxtRif.Text))
                End If
                If Val(lblllamada.Text) = 1 Then
                    ' A positive IGTF amount is copied into the source form and totals are
                    ' recalculated before ListoHotelII or ListoII stores the sale.
                    If lbltotigtf.Text > 0 Then 'si se guarda algun pago en IGFT entonces debo de renombrar el controlpanel de la ventana de facturador
                        Facturador.lbligtf.Text = lbltotigtf.Text
                        Facturador.AutoSumaFac()
                    End If
                Else
                    If lbltotigtf.Text > 0 Then 'si se guarda algun pago en IGFT entonces debo de renombrar el controlpanel de la ventana de atencion con ventas
                        ventas.lbligtf.Text = lbltotigtf.Text
                        ventas.AutoSumaFac()
                    End If
                End If

                Dim ImporteVen As Double = LblFinal.Text
                ' Only a credit sale keeps the total as the outstanding amount; a cash sale passes
                ' 0 and updates the customer display with the paid and missing amounts.
                If deContadoOaCRedito = False Then
                    ImporteVen = 0

                    DisplayLCD(Label21.Text & " " & LblPagadoE.Text, Label4.Text & " " & LblFaltaE.Text)
                    EscribeInVisorPublicity(False, "", "", "")
                End If

                'IMPRIMIR LA PROPINA
                If LblPropinaMain.Text > 0 Then
                    ' Tips go to the invoice printer with the invoice number NFacturaGeneral so
                    ' they can be matched to this invoice.
                    ImprimoPropinas(ImpFact.ToString, cmbvende.Text, LblPropinaA.Text, LblPropinaB.Text, LblPropinaMain.Text, Main.lblfecaja.Text, NFacturaGeneral)
                End If

                If Val(lblllamada.Text) = 1 Then
                    Facturador.ListoHotelII(Tcod, lbltipodevenTa.Text.ToUpper, ImporteVen, lblfechavence.Text, ima, imu, lblcaligtf.Text, MetValCredit, LblPropinaA.Text, LblPropinaB.Text)
                Else
                    ' The sale is stored with the customer the invoice was printed for.
                    ClonarCliente()
                    ventas.ListoII(Tcod, lbltipodevenTa.Text.ToUpper, ImporteVen, lblfechavence.Text, ima, imu, lblcaligtf.Text, MetValCredit, LblPropinaA.Text, LblPropinaB.Text)
                End If
                ' Set just before Close() and Main.Show(); these run only after the whole flow has
                ' gone through.
                PlugDoneExit = True
                Close()
                Main.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies totals from the same source form FacturarLegal uses, formatted with My_Formati and
    ''' decTot. Only the ventas path fills lblrper and lblrecar, and only the Facturador path fills
    ''' lbltotalreal.
    ''' </summary>
    Friend Sub IClonInf()
        If Val(lblllamada.Text) = 1 Then
            lbltotalreal.Text = Facturador.lblTotalVenta.Text
            lblsub.Text = My_Formati(Facturador.lblSub.Text, decTot, 1)
            lblprd.Text = Facturador.lblprd.Text
            lbldesc1.Text = Facturador.LblDesc1.Text
            lbliva.Text = My_Formati(Facturador.lbli1.Text, decTot, 1)
        Else
            lblsub.Text = My_Formati(ventas.lblsubTotal.Text, decTot, 1)
            lblprd.Text = ventas.Lblprd.Text
            lbldesc1.Text = ventas.LblDesc1.Text
            lblrper.Text = My_Formati(ventas.lblporser.Text, decTot, 1)
            lblrecar.Text = My_Formati(ventas.lblserv1.Text, decTot, 1)
            lbliva.Text = My_Formati(ventas.LblTotalImpuestos.Text, decTot, 1)
        End If
    End Sub

    Private Sub SeleccionarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarClienteToolStripMenuItem.Click
        ' While BloqueoClienteCambiar is set, the client list cannot be opened. Otherwise
        ' chkopcion's text is set before the list is shown modally.
        If BloqueoClienteCambiar Then
            MsgBox("Existe un Bloqueo que no permite cambiar al cliente, esto sucede cuando existe un pago procesado certificado", MsgBoxStyle.Exclamation, "Pago certificado no permite cambiar cliente")
        Else
            listaClientes.chkopcion.Text = "Agregar Resultados a Pagos Nuevo"
            listaClientes.ShowDialog()
        End If
    End Sub

End Class
