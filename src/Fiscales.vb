''' <summary>
''' The program's one door to the fiscal printers. Every member takes the configured printer name
''' (ImpFact, "Impresora Fiscal ..." as Prod_listados lists them), picks the driver class that
''' serves that model and hands the call on: The Factory HKA models to FiscalPrinters_TheFactory,
''' Bematech to FiscalPrinters_Bematech, Vmax to FiscalPrinters_Vmax and the other models to
''' FiscalPrinters_CorpEcrs. A name that is not a fiscal printer reaches no driver.
''' </summary>
Public Class Fiscales

    Friend Enum Controlador
        Ninguno
        TheFactory
        Bematech
        Vmax
        CorpEcrs
    End Enum

    ''' <summary>
    ''' The models that FiscalPrinters_TheFactory drives (its BIO_, ACLPP9_, Tas_, Oki_, Star7000_,
    ''' Cust_ and Pantum_ documents).
    ''' </summary>
    Private Shared ReadOnly ModelosTheFactory() As String = {
        "Impresora Fiscal ACLAS PP9", "Impresora Fiscal ACLAS PP9 PLUS", "Impresora Fiscal BIXOLON SRP-280",
        "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812", "Impresora Fiscal HKA 80",
        "Impresora Fiscal HKA 112", "Impresora Fiscal HKA 20", "Impresora Fiscal STAR HSP7000", "Impresora Fiscal OKI",
        "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1125_OLD", "Impresora Fiscal Dascom Tally 1140",
        "Impresora Fiscal Dascom DT230", "Impresora Fiscal Custom Kube", "Impresora Fiscal Pantum 3100DL"}

    ''' <summary>
    ''' Full-width (slip, dot-matrix and laser) models; the rest print on a roll.
    ''' </summary>
    Private Shared ReadOnly ModelosAnchos() As String = {
        "Impresora Fiscal OKI", "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1125_OLD",
        "Impresora Fiscal Dascom Tally 1140", "Impresora Fiscal Pantum 3100DL"}

    ''' <summary>
    ''' Amount pattern of the printers whose driver does not report one, the same 8.2 layout that
    ''' FiscalPrinters_TheFactory uses by default.
    ''' </summary>
    Private Const FormatoMontoBase As String = "00000000.00"

    Friend Shared Function Elegir(ByVal nimpresora As String) As Controlador
        If Strings.Left(nimpresora, 16) <> "Impresora Fiscal" Then Return Controlador.Ninguno
        If nimpresora.Contains("Bematech") Then Return Controlador.Bematech
        If nimpresora.Contains("Vmax") Then Return Controlador.Vmax
        If Array.IndexOf(ModelosTheFactory, nimpresora) >= 0 Then Return Controlador.TheFactory
        Return Controlador.CorpEcrs
    End Function

    ''' <summary>
    ''' Characters per line of the model: 48 on the Bematech, 80 on the full-width models and 40
    ''' on the other roll printers.
    ''' </summary>
    Private Function Columnas(ByVal nimpresora As String) As Short
        If Elegir(nimpresora) = Controlador.Bematech Then Return 48
        If Array.IndexOf(ModelosAnchos, nimpresora) >= 0 Then Return 80
        Return 40
    End Function

    ''' <summary>
    ''' Opens (or reopens) the printer's port.
    ''' </summary>
    Friend Sub Set_IniciaPF(ByVal nimpresora As String)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    drv.BIO_IniciarPuertosInForze()
                Case Controlador.Bematech
                    If FiscalPrinters_Bematech.Bematech_FI_AbrePuertaSerial() <> 1 Then PFNerror = True
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    drv.Vx_Inicia()
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    drv.QUO_IniciarPuertosInForze()
            End Select
        Catch ex As Exception
            PFNerror = True
        End Try
    End Sub

    ''' <summary>
    ''' Closes the printer's port, also when the settings keep it open between documents.
    ''' </summary>
    Friend Sub Set_CerrarPuertos(ByVal nimpresora As String)
        Dim mantener As Boolean = KeepPortFPOpen
        Try
            KeepPortFPOpen = False
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    drv.BIO_Closeport()
                Case Controlador.Bematech
                    FiscalPrinters_Bematech.Bematech_FI_CierraPuertaSerial()
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    drv.Vx_Closeport()
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    drv.QUO_CerrarPuerto()
            End Select
        Catch ex As Exception
        Finally
            KeepPortFPOpen = mantener
        End Try
    End Sub

    ''' <summary>
    ''' Reads date, time, serial, tax ID, Z number and the next document number from the printer
    ''' into the shared fields (Pfdate, pftime, NFacturaGeneral, ...). ntipo is 0 for an invoice, 1
    ''' for a credit note and 2 for a debit note.
    ''' </summary>
    Friend Sub Get_FuncionesPF(ByVal nimpresora As String, ByVal ntipo As Short)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    drv.BIO_func(ntipo)
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    drv.BM_Funciones()
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    drv.Vx_Funciones(ntipo)
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    drv.QUO_func(ntipo)
            End Select
        Catch ex As Exception
            PFNerror = True
        End Try
    End Sub

    ''' <summary>
    ''' True when the printer's date, as Get_FuncionesPF read it, is the program's date; otherwise
    ''' the driver tells the user why not.
    ''' </summary>
    Friend Function Get_fechayhoraPF(ByVal nimpresora As String) As Boolean
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_fechaPrinter()
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    Return drv.BM_FechaPrinter()
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_fechaPrinter()
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_fechaPrinter()
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The largest amount the printer takes, from the amount pattern of its driver: 8 whole digits
    ''' and 2 decimals allow 99,999,999.99. nmodo 3 returns that limit; nmodo 1 returns how much
    ''' ntotal goes over it, 0 when it fits.
    ''' </summary>
    Friend Function GET_Restricci_Money(ByVal nimpresora As String, ByVal ntotal As Double, ByVal nmodo As Integer) As Double
        Dim formato As String = FormatoMontoBase
        If Elegir(nimpresora) = Controlador.TheFactory Then
            Try
                Dim drv As New FiscalPrinters_TheFactory
                drv.BIO_Iniciopts()
                drv.BIO_Checkflagf21()
                drv.BIO_Closeport()
                formato = drv.BIO_FormatoMonto
            Catch ex As Exception
            End Try
        End If
        Dim partes() As String = Split(formato, ".")
        Dim decimales As Integer = 0
        If UBound(partes) > 0 Then decimales = partes(1).Length
        Dim limite As Double = 10 ^ partes(0).Length - 10 ^ (-decimales)
        If nmodo = 1 Then
            If ntotal > limite Then Return ntotal - limite
            Return 0
        End If
        Return limite
    End Function

    ''' <summary>
    ''' Prints the daily Z closing.
    ''' </summary>
    Friend Function Set_CierreZ(ByVal nimpresora As String) As Boolean
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_CierreZ()
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    Return drv.BM_CierreZ()
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_CierreZ()
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_CierreZ()
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Prints payment receipt nrecibo from alldata (the ReciboDatos of RecibosGenerales) as a
    ''' non-fiscal document.
    ''' </summary>
    Friend Function Set_ReciboAll(ByVal nimpresora As String, ByVal nrecibo As Integer, ByVal alldata As Object) As Boolean
        Dim ancho As Short = Columnas(nimpresora)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_ReciboPago(nrecibo, alldata, ancho)
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    Return drv.BM_ReciboPago(nrecibo, alldata, ancho)
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_ReciboPago(nrecibo, alldata, ancho)
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_ReciboPago(nrecibo, alldata, ancho)
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Prints the card-terminal voucher held in the text file narchivo as a non-fiscal document.
    ''' </summary>
    Friend Function Set_RecibosPOS(ByVal nimpresora As String, ByVal narchivo As String) As Boolean
        Dim ancho As Short = Columnas(nimpresora)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_ReciboPOS(narchivo, ancho)
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    Return drv.BM_ReciboPos(narchivo)
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_ReciboPos(narchivo, ancho)
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_ReciboPOS(narchivo, ancho)
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Prints the delivery ticket: ndetalles is "name|ID|address|dispatcher|date|time|phone", Obji
    ''' the grid of the order.
    ''' </summary>
    Friend Function SET_DeliveryPrint(ByVal nimpresora As String, ByVal ndetalles As String, ByVal Obji As Object,
                                      ByVal ntotal As Double, ByVal nfecha As String) As Boolean
        Dim ancho As Short = Columnas(nimpresora)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_Delivery(ndetalles, Obji, ntotal, nfecha, ancho)
                Case Controlador.Bematech
                    Dim drv As New FiscalPrinters_Bematech
                    Return drv.BM_Delivery(ndetalles, Obji, ntotal, nfecha, ancho)
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_Delivery(ndetalles, Obji, ntotal, nfecha, ancho)
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_Delivery(ndetalles, Obji, ntotal, nfecha, ancho)
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Prints the order of place npedido (grid Obji) with the customer's data and the totals as a
    ''' non-fiscal document. The Bematech driver prints no orders.
    ''' </summary>
    Friend Function Set_Pedidos(ByVal nimpresora As String, ByVal npedido As String, ByVal Obji As Object, ByVal nrif As String,
                                ByVal ncliente As String, ByVal nmesonero As String, ByVal ndireccion As String, ByVal ntelefono As String,
                                ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double,
                                ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double) As Boolean
        Dim ancho As Short = Columnas(nimpresora)
        Try
            Select Case Elegir(nimpresora)
                Case Controlador.TheFactory
                    Dim drv As New FiscalPrinters_TheFactory
                    Return drv.BIO_Pedidos(npedido, Obji, nrif, ncliente, nmesonero, ndireccion, ntelefono, prdes, Tot_Desc, prRec, Tot_Recargo,
                                           SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, ancho)
                Case Controlador.Vmax
                    Dim drv As New FiscalPrinters_Vmax
                    Return drv.Vx_Pedidos(npedido, Obji, nrif, ncliente, nmesonero, ndireccion, ntelefono, prdes, Tot_Desc, prRec, Tot_Recargo,
                                          SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, ancho)
                Case Controlador.CorpEcrs
                    Dim drv As New FiscalPrinters_CorpEcrs
                    Return drv.QUO_Pedidos(npedido, Obji, nrif, ncliente, nmesonero, ndireccion, ntelefono, prdes, Tot_Desc, prRec, Tot_Recargo,
                                           SubTotal, TotalDoc, b1, b2, b3, be, i1, i2, i3, ancho)
            End Select
        Catch ex As Exception
        End Try
        Return False
    End Function
End Class
