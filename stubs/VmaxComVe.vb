' Stand-in for the Vmax fiscal printer driver (a device SDK, class VmaxComVe.VmaxComClass) that
' src/FiscalPrinters_Vmax.vb drives. No printer is attached: every command is written to the fiscal
' journal and answered as a ready printer would, from the printer memory of MemoriaFiscal.vb (open
' document, counters, Z and X numbers, clock). Only the members the program calls, with the
' signatures it uses. Return codes as the callers read them: 0 is done, any other value an error
' (1 here: a command the open document does not allow, or a date or time that is not one).
Imports System.Globalization
Imports StandIns

Namespace VmaxComVe

    Public Class RetornoMIDatos
        Public sFecha As String = ""
        Public sHora As String = ""
        Public sSerial As String = ""
        Public sRif As String = ""
    End Class

    Public Class RetornoMFDatos
        Public uiUltNumZ As UInteger
    End Class

    Public Class RetornoContadoresDatos
        Public uiUltFacturaAbierta As UInteger
        Public uiUltNCAbierta As UInteger
    End Class

    Public Class RetornoAbrirFacturaDatos
        Public uiNumeroFactura As UInteger
    End Class

    Public Class VmaxComClass
        Private Const Listo As UInteger = 0UI
        Private Const ErrorDeComando As UInteger = 1UI

        Private ReadOnly Memoria As MemoriaFiscal = MemoriaFiscal.De("VmaxComVe")

        Private _mi As New RetornoMIDatos
        Private _mf As New RetornoMFDatos
        Private _contadores As New RetornoContadoresDatos
        Private _abrirFactura As New RetornoAbrirFacturaDatos

#Region "Port and status"
        Public Function AbrirPuerto(puerto As String) As UInteger
            Memoria.Anotar("AbrirPuerto", puerto)
            Memoria.PuertoAbierto = True
            Return Listo
        End Function

        Public Function CerrarPuerto() As UInteger
            Memoria.Anotar("CerrarPuerto")
            Memoria.PuertoAbierto = False
            Return Listo
        End Function

        Public Function ObtenerEstado() As UInteger
            Memoria.Anotar("ObtenerEstado")
            Return Listo
        End Function

        ''' <summary>
        ''' The information report: printer date (ddMMyyyy) and time, serial and taxpayer ID.
        ''' </summary>
        Public Function ObtenerReporteInformativo() As UInteger
            Memoria.Anotar("ObtenerReporteInformativo")
            Dim ahora As DateTime = Memoria.Ahora
            _mi = New RetornoMIDatos With {
                .sFecha = ahora.ToString("ddMMyyyy", CultureInfo.InvariantCulture),
                .sHora = ahora.ToString("HH:mm:ss", CultureInfo.InvariantCulture),
                .sSerial = MemoriaFiscal.Serial,
                .sRif = MemoriaFiscal.Rif}
            Return Listo
        End Function

        Public ReadOnly Property RetornoMI As RetornoMIDatos
            Get
                Return _mi
            End Get
        End Property

        Public Function ObtenerReporteMf(parametro As String) As UInteger
            Memoria.Anotar("ObtenerReporteMf", parametro)
            _mf = New RetornoMFDatos With {.uiUltNumZ = CUInt(Memoria.UltimoZ)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoMF As RetornoMFDatos
            Get
                Return _mf
            End Get
        End Property

        Public Function ObtenerContadores() As UInteger
            Memoria.Anotar("ObtenerContadores")
            _contadores = New RetornoContadoresDatos With {
                .uiUltFacturaAbierta = CUInt(Memoria.UltimaFactura),
                .uiUltNCAbierta = CUInt(Memoria.UltimaNotaCredito)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoContadores As RetornoContadoresDatos
            Get
                Return _contadores
            End Get
        End Property
#End Region

#Region "Settings"
        ''' <summary>
        ''' Date as ddMMyyyy and time as HHmm.
        ''' </summary>
        Public Function ConfigurarFechaHora(fecha As String, hora As String) As UInteger
            Memoria.Anotar("ConfigurarFechaHora", fecha, hora)
            Dim f As DateTime
            If Not MemoriaFiscal.LeerFechaHora(fecha & hora, "ddMMyyyyHHmm", f) Then Return ErrorDeComando
            Memoria.PonerReloj(f)
            Return Listo
        End Function

        Public Function ConfigurarLineasEncabezado(linea As Integer, texto As String) As UInteger
            Memoria.Anotar("ConfigurarLineasEncabezado", linea, texto)
            Return Listo
        End Function

        Public Function ConfigurarLineasCola(linea As Integer, texto As String) As UInteger
            Memoria.Anotar("ConfigurarLineasCola", linea, texto)
            Return Listo
        End Function

        Public Function AbrirCajonDinero(cajon As Integer) As Boolean
            Memoria.Anotar("AbrirCajonDinero", cajon)
            Return True
        End Function
#End Region

#Region "Fiscal documents"
        ''' <summary>
        ''' Opens an invoice (tipo "1") or a credit note (tipo "2", with the affected invoice's
        ''' number, printer serial, date and time). Refused while another fiscal document is open; a
        ''' non-fiscal one left open ends here.
        ''' </summary>
        Public Function AbrirCF(cliente As String, rif As String, tipo As String, facturaAfectada As String, serialAfectado As String,
                                fechaAfectada As String, horaAfectada As String, ancho As Short) As UInteger
            Memoria.Anotar("AbrirCF", cliente, rif, tipo, facturaAfectada, serialAfectado, fechaAfectada, horaAfectada, ancho)
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            Memoria.CerrarNoFiscal()
            Dim d As DocumentoFiscal = Memoria.AbrirDocumento(If(tipo = "2", DocumentoFiscal.NotaCredito, DocumentoFiscal.Factura))
            d.Lineas.Add(cliente & " " & rif)
            _abrirFactura = New RetornoAbrirFacturaDatos With {.uiNumeroFactura = CUInt(d.Numero)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoAbrirFactura As RetornoAbrirFacturaDatos
            Get
                Return _abrirFactura
            End Get
        End Property

        ''' <summary>
        ''' A sale item: quantity and price with a decimal point, and the tax code "0" to "4".
        ''' </summary>
        Public Function Item(descripcion As String, cantidad As String, precio As String, codigoTasa As String, tipo As Integer, ancho As Short) As UInteger
            Memoria.Anotar("Item", descripcion, cantidad, precio, codigoTasa, tipo, ancho)
            Return AgregarItem(descripcion, cantidad, precio, codigoTasa)
        End Function

        ''' <summary>
        ''' A returned item, on a credit note.
        ''' </summary>
        Public Function ItemDev(descripcion As String, cantidad As String, precio As String, codigoTasa As String, tipo As Integer, ancho As Short) As UInteger
            Memoria.Anotar("ItemDev", descripcion, cantidad, precio, codigoTasa, tipo, ancho)
            Return AgregarItem(descripcion, cantidad, precio, codigoTasa)
        End Function

        Private Function AgregarItem(descripcion As String, cantidad As String, precio As String, codigoTasa As String) As UInteger
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Dim codigo As Integer
            Integer.TryParse(codigoTasa, codigo)
            Memoria.AgregarArticulo(descripcion, LeerMonto(precio), LeerMonto(cantidad, 3), codigo)
            Return Listo
        End Function

        ''' <summary>
        ''' A discount given as amounts per tax: exempt, rate 1, rate 2, rate 3 and others.
        ''' </summary>
        Public Function DescuentoCF(descripcion As String, exento As String, tasa1 As String, tasa2 As String, tasa3 As String, otros As String) As UInteger
            Memoria.Anotar("DescuentoCF", descripcion, exento, tasa1, tasa2, tasa3, otros)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Dim monto As Decimal = LeerMonto(exento) + LeerMonto(otros) +
                LeerMonto(tasa1) * (1D + Memoria.Tasa(1) / 100D) +
                LeerMonto(tasa2) * (1D + Memoria.Tasa(2) / 100D) +
                LeerMonto(tasa3) * (1D + Memoria.Tasa(3) / 100D)
            Memoria.AjustarMonto(descripcion, -Math.Round(monto, 2))
            Return Listo
        End Function

        Public Function Subtotal() As UInteger
            Memoria.Anotar("Subtotal")
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.Anotar("SUBTOTAL", Texto(Memoria.Documento.Total))
            Return Listo
        End Function

        ''' <summary>
        ''' The subtotal with the IGTF amount, which is added to the total.
        ''' </summary>
        Public Function SubtotalT(igtf As String) As UInteger
            Memoria.Anotar("SubtotalT", igtf)
            Return SubtotalConIgtf(igtf)
        End Function

        Public Function SubtotalT_sinRetorno(igtf As String) As UInteger
            Memoria.Anotar("SubtotalT_sinRetorno", igtf)
            Return SubtotalConIgtf(igtf)
        End Function

        Private Function SubtotalConIgtf(igtf As String) As UInteger
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AjustarMonto("IGTF", LeerMonto(igtf))
            Memoria.Anotar("SUBTOTAL", Texto(Memoria.Documento.Total))
            Return Listo
        End Function

        Public Function PagoCF(monto As String, descripcion As String, tipo As Integer) As UInteger
            Memoria.Anotar("PagoCF", monto, descripcion, tipo)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AgregarPago(descripcion, LeerMonto(monto))
            Return Listo
        End Function

        Public Function Cerrar() As UInteger
            Memoria.Anotar("Cerrar")
            If Memoria.CerrarDocumento() Is Nothing Then Return ErrorDeComando
            Return Listo
        End Function

        Public Function Cancelar() As UInteger
            Memoria.Anotar("Cancelar")
            Memoria.AnularDocumento()
            Return Listo
        End Function
#End Region

#Region "Non-fiscal documents"
        Public Function AbrirDNF() As UInteger
            Memoria.Anotar("AbrirDNF")
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            Memoria.AbrirNoFiscal()
            Return Listo
        End Function

        ''' <summary>
        ''' A text line: in the open fiscal document as a comment, or in the non-fiscal document.
        ''' </summary>
        Public Function TextoNoFiscal(texto As String) As UInteger
            Memoria.Anotar("TextoNoFiscal", texto)
            If Memoria.Documento IsNot Nothing Then
                Memoria.AgregarLinea(texto)
            Else
                Memoria.LineaNoFiscal()
            End If
            Return Listo
        End Function

        Public Function CerrarDNF() As UInteger
            Memoria.Anotar("CerrarDNF")
            Memoria.CerrarNoFiscal()
            Return Listo
        End Function
#End Region

#Region "Reports"
        Public Function ReporteZ() As UInteger
            Memoria.Anotar("ReporteZ")
            Memoria.ReporteZ()
            Return Listo
        End Function

        Public Function ReporteX() As UInteger
            Memoria.Anotar("ReporteX")
            Memoria.ReporteX()
            Return Listo
        End Function

        ''' <summary>
        ''' Fiscal memory report by Z number range (four digits each).
        ''' </summary>
        Public Function ReporteMfNumZ(desdeZ As String, hastaZ As String) As UInteger
            Memoria.Anotar("ReporteMfNumZ", desdeZ, hastaZ)
            Return Listo
        End Function

        ''' <summary>
        ''' Fiscal memory report by date range (ddMMyyyy).
        ''' </summary>
        Public Function ReporteMfFecha(desdeFecha As String, hastaFecha As String) As UInteger
            Memoria.Anotar("ReporteMfFecha", desdeFecha, hastaFecha)
            Return Listo
        End Function

        Public Function ReimprimirDocumento(tipo As Short, desde As String) As UInteger
            Memoria.Anotar("ReimprimirDocumento", tipo, desde)
            Return Listo
        End Function
#End Region
    End Class

End Namespace
