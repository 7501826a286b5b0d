' Builds and outputs a credit note. NCDMake copies every value the document needs into class-level
' fields and string buffers, then picks a page-drawing handler from the print model name and the
' country code. It reserves or reuses a document number, then sends one or more copies to the
' printer or writes a PDF. The PrintPage handlers receive only the sender and event arguments, so
' these fields are the channel between this method and the drawing code, and all of them must be
' filled before Print is called. A number taken with AumentarNumbers is handed back with
' DisminuirNumbers when nothing reached paper or the PDF failed, and the Boolean result tells the
' caller whether output was produced.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing.Printing
Imports merchant
Imports System.Text
Imports System.Drawing.Font
Imports System.Windows.Forms
Imports System.Web

Partial Public Class Facturacion
    'Bases Imponibles Terceros
    '-------------------- PRINTER SETTINGS -----------------------

    Public Function NCDMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String,
                                 ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                 ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                                 ByVal tili As String, ByVal icorreo As String, ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmision As String, ByVal vendedor As String,
                                  ByVal HUespedName As String, ByVal HuespedCi As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                                 ByVal BasesImpo As Double(), ByVal TaxAmount As Double(), ByVal BasesImpoThrids As Double(), ByVal TaxAmountThirds As Double(), ByVal NdocAfectado As String, ByVal fechafect As String, ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal NmontoIGTF As Double,
                                 ByVal CUFE As String, ByVal VeroImprimir As Boolean) As Boolean

        ' eTipoDoc is set to 1 before the layout is loaded. The layout is looked up under "LE"
        ' followed by the model name, e.g. "LEForma Libre Carta". When CargarConfDoc reports
        ' False, the generic "LE" defaults are loaded instead.
        eTipoDoc = 1
        If CargarConfDoc("LE" & ModelodeImpresionDoc) = False Then
            CargarConfDefault("LE")
        End If

        ' Val turns the option text into a number and yields 0 for text that does not start with
        ' digits, so a blank option gives maxItems = 0. The counters and coordinates below reset
        ' pagination state, so a new call does not continue from where a previous document
        ' stopped.
        maxItems = Val(Plt_Opciones(20))
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        objtt = Obji
        ' Each StringBuilder is a shared field reused between calls. Setting Length to 0 empties
        ' it before appending; without this, the new value would follow the previous document's
        ' text.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim Etiq = ""
        ' In VB the comparison binds tighter than Not, so this reads as Ltrue being False and
        ' LdemoX not equal to 2. Only then is the customer name prefixed, e.g. "acme" becomes
        ' "DEMO ACME". The name is upper-cased in every case.
        If Not Ltrue And Not LdemoX = 2 Then
            Etiq = "DEMO "
        End If
        clinti1.Append(Etiq & clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        FechaAfecta1.Length = 0
        FechaAfecta1.Append(fechafect)
        Lahora1.Length = 0
        Lahora1.Append(HoraEmision)
        'NREF
        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)
        'vendedor
        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)
        Transportes1.Length = 0
        Transportes1.Append(HUespedName)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(HuespedCi)
        ' Clear has the same effect here as setting Length to 0 on the other buffers.
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' The payment arrays are stored by reference, not copied, so later changes the caller
        ' makes to them are visible through these fields. Both arrays must have at least 11
        ' elements, because indexes up to 10 are read below.
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet
        LocalTaxIGTF = NmontoIGTF
        'MONTOS DE PAGOS RECIBIDOS
        MontosPagos1.Length = 0

        ' Each positive amount adds one segment made of the DevCategoriaMedioPagoSTR label, the
        ' text of Mone and the amount followed by "/ ". For example, 50 in slot 0 gives the
        ' category-1 label, Mone, then "50/ ". Zero or negative amounts add nothing, and slot 8 is
        ' never read.
        If iValorPagoMontos(0) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & iValorPagoMontos(0) & "/ ")
        End If
        ' For slots 1 to 10, the matching entry of the detail array has its Length read whenever
        ' the amount is positive, so that entry must not be Nothing.
        If iValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & iValorPagoMontos(1) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(1).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(1) & ")"
        End If
        If iValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & iValorPagoMontos(2) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(2).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(2) & ")"
        End If
        If iValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(3) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(3).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(3) & ")"
        End If
        ' Slots 4 and 10 both use category 10, and slots 3 and 9 both use category 4, so two slots
        ' can produce the same label in one line.
        If iValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(4) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(4).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(4) & ")"
        End If
        If iValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & iValorPagoMontos(5) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(5).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(5) & ")"
        End If
        If iValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & iValorPagoMontos(6) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(6).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(6) & ")"
        End If
        If iValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & iValorPagoMontos(7) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(7).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(7) & ")"
        End If
        If iValorPagoMontos(9) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(9) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(9).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(9) & ")"
        End If
        If iValorPagoMontos(10) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(10) & "/ ")
            Dim comentS1 = " "
            If iValorPagoDetalles(10).Length > 1 Then comentS1 = " (" & iValorPagoDetalles(10) & ")"
        End If

        'MENSAJE DEFINIDO
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        ' MONEDA SELECCIONADA
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)

        ' Totals, discount and surcharge values go into fields for the handlers. BasesImpo needs
        ' at least five elements and TaxAmount at least three; only those positions are read.
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        b1 = BasesImpo(0)
        b2 = BasesImpo(1)
        b3 = BasesImpo(2)
        b4 = BasesImpo(3)
        be = BasesImpo(4)
        i1 = TaxAmount(0)
        i2 = TaxAmount(1)
        i3 = TaxAmount(2)

        '--------------- DATA TERCEROS --------------------
        clintiTercerosSTR.Clear()
        ' Third-party customer data and its bases and taxes follow the same pattern.
        ' BasesImpoThrids and TaxAmountThirds need the same minimum sizes as their own-sale
        ' counterparts.
        clintiTercerosSTR.Append(clintiTerceros)
        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)

        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)
        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)

        LocalVmoneda1 = MoneTCambio
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' Obji is late bound and must expose Rows with a Count. maximoTotal holds the last row
        ' index, so three rows give 2 and an empty table gives -1.
        maximoTotal = objtt.Rows.Count - 1

        ' A new PrintDocument per call means the handler added below is attached to it only once.
        ' copiasEnviadas counts completed Print calls and decides, in the Catch blocks, whether
        ' the reserved number is handed back.
        Dim pd As New PrintDocument
        Dim copiasEnviadas As Integer = 0

        ' The model name must match a Case text exactly. Anything else reaches the empty Case
        ' Else, and the method returns False without printing or touching the number counter.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Carta"

                Try
                    ' Every country branch here attaches Flegal, so the letter format draws the
                    ' same way for any MyCodeCountry.
                    If MyCodeCountry = 32 Then
                        AddHandler pd.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd.PrintPage, AddressOf Flegal
                    Else
                        AddHandler pd.PrintPage, AddressOf Flegal
                    End If

                    ' A value of "0" in nrft asks for a fresh number from the counter, with
                    ' Ncopias1 copies. Any other value is used as the number as it stands, with
                    ' NcopiasRemote copies. The number is fixed before the loop, so every copy
                    ' carries the same one.
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                        Localcopias = Ncopias1
                    Else
                        NCreditoGeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    ' The loop runs from 0 to Localcopias inclusive, so Localcopias = 2 sends
                    ' three print jobs and 0 sends one.
                    For m = 0 To Localcopias
                        ' The printer name is set only when ValPrinter accepts it; otherwise the
                        ' PrintDocument keeps its default printer.
                        If ValPrinter(ImpresoraAsignada) Then
                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' StandardPrintController prints without the progress dialog that
                        ' PrintDocument shows by default.
                        pd.PrintController = New StandardPrintController()
                        pd.Print()
                        copiasEnviadas += 1
                    Next
                    Return True

                Catch ex As Exception
                    ' The counter is stepped back only when this call advanced it. A number passed
                    ' in through nrft is left alone. No step back happens once a copy has been
                    ' sent, since that number is already on paper.
                    If nrft = "0" AndAlso copiasEnviadas = 0 Then
                        DisminuirNumbers("b"c)
                    End If

                    ' The message shows the full exception text, including the stack trace.
                    ' Returning False tells the caller that output did not complete.
                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try

            Case "Forma Libre Ticket"
                ' tipoTicket is set before the handler is attached. This model and "Ticket
                ' Extendido SF 40 Car" use 2, while the Mini and SF 30 models use 3.
                tipoTicket = 2
                Try
                    ' Only code 170 selects FlegalTicket_CO; 32, 862 and any other code use
                    ' FlegalTicket_VE.
                    If MyCodeCountry = 32 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    Else
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    End If


                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                        Localcopias = Ncopias1
                    Else
                        NCreditoGeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For m = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd.PrintController = New StandardPrintController()
                        pd.Print()
                        copiasEnviadas += 1
                    Next
                    Return True

                Catch ex As Exception
                    ' Same rule as the letter format: a number is handed back only when this call
                    ' reserved it and no copy has been sent.
                    If nrft = "0" AndAlso copiasEnviadas = 0 Then
                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try


            Case "Ticket Extendido Mini"
                ' Same flow as the ticket format above, with tipoTicket 3 instead of 2.
                tipoTicket = 3
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    Else
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_VE
                    End If


                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                        Localcopias = Ncopias1
                    Else
                        NCreditoGeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For m = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd.PrintController = New StandardPrintController()
                        pd.Print()
                        copiasEnviadas += 1
                    Next
                    Return True

                Catch ex As Exception
                    If nrft = "0" AndAlso copiasEnviadas = 0 Then
                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try


            Case "Ticket Extendido SF 40 Car"
                tipoTicket = 2
                Try
                    ' The SF models use the FlegalTicket_SF handlers, again choosing the _CO
                    ' variant only for code 170.
                    If MyCodeCountry = 32 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If


                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                        Localcopias = Ncopias1
                    Else
                        NCreditoGeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For m = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd.PrintController = New StandardPrintController()
                        pd.Print()
                        copiasEnviadas += 1
                    Next
                    Return True

                Catch ex As Exception
                    If nrft = "0" AndAlso copiasEnviadas = 0 Then
                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try


            Case "Ticket Extendido SF 30 Car"
                ' Same handlers as the SF 40 model; only tipoTicket differs.
                tipoTicket = 3
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler pd.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If


                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                        Localcopias = Ncopias1
                    Else
                        NCreditoGeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For m = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) Then
                            pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd.PrintController = New StandardPrintController()
                        pd.Print()
                        copiasEnviadas += 1
                    Next
                    Return True

                Catch ex As Exception
                    If nrft = "0" AndAlso copiasEnviadas = 0 Then
                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try

            ' The PDF path has no printer, no copy loop and no copy count. The file goes under
            ' RutaMain, EmpFolder and "Clientes\" as "NCD" plus the number, so number 125 gives
            ' NCD125.pdf in that folder.
            Case "Documento Virtual en PDF"
                Try
                    If nrft = "0" Then
                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = nrft
                    End If

                    Dim docVirtual As New dPdf

                    ' Most values come from the fields filled above, but MontoTotalThirds and
                    ' Tot_Desc are passed straight from the parameters, which hold the same
                    ' values. Cond_pago1 goes through ToString and CBool, which turns "True" or
                    ' "False" back into the same Boolean.
                    If docVirtual.PDFDocFiscal(RutaMain.ToString & EmpFolder & "Clientes\" & "NCD" & NCreditoGeneral & ".pdf",
                                          NCreditoGeneral, NControlft, 1, Obji, montoSub, montoApagar1, MontoTotalThirds, prdes1, Tot_Desc, prRec1, Tot_Recargo1, CBool(Cond_pago1.ToString),
                                         clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString,
                                          Transportes1.ToString, cajasbulticos1.ToString, MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo1.ToString, CInt(PedNum1),
                                         BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MonedaSe.ToString, MoneTCambio, 0, 0, NdocAfectado1.ToString, FechaAfecta1.ToString, NmontoIGTF) = True Then
                        MsgBox("Documento PDF Satisfactorio en Ruta (" & RutaMain.ToString & EmpFolder & "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                        Return True
                    Else
                        ' When PDFDocFiscal returns False, a number reserved by this call is
                        ' handed back and False is returned with no message shown.
                        If nrft = "0" Then
                            DisminuirNumbers("b"c)
                        End If
                        Return False
                    End If

                Catch ex As Exception
                    ' Here the number is handed back on any exception when this call reserved it,
                    ' since there is no copy count to check.
                    If nrft = "0" Then
                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try

            Case Else


        End Select

        ' Reached only through the empty Case Else, since every matched case returns from inside
        ' its Try.
        Return False
    End Function

End Class
