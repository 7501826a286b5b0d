' Stand-in for the DFiscalCOM fiscal printer driver (a device SDK, class DFiscalCOM.DFiscalCOMClass)
' that src/FiscalPrinters_CorpEcrs.vb drives. No printer is attached: every command is written to the
' fiscal journal and answered as a ready printer would, from the printer memory of MemoriaFiscal.vb
' (open document, counters, Z and X numbers, clock). Only the members the program calls, with the
' signatures it uses. Return codes as the callers read them: 0 is done and a positive code is an
' error (7, "Error de Comando", for a command the open document does not allow); CancelarCF and
' AbrirCajonDinero answer -1 (true) when done.
Imports System.Globalization
Imports StandIns

Namespace DFiscalCOM

    Public Class RetornoAbrirCFDatos
        Public uiNumeroDocumento As UInteger
    End Class

    Public Class RetornoContadoresDatos
        Public uiUltimaFactura As UInteger
        Public uiUltimaNotaCredito As UInteger
    End Class

    Public Class RetornoEstadoDatos
        Public iEstado As Integer
    End Class

    Public Class RetornoFechaHoraDatos
        Public sFecha As String = ""
        Public shora As String = ""
    End Class

    Public Class RetornoJornadaDatos
        Public usNumeroZ As UShort
    End Class

    Public Class RetornoFiscalizacionDatos
        Public sRifContribuyente As String = ""
    End Class

    Public Class RetornoSerializacionDatos
        Public sSerialFiscal As String = ""
    End Class

    Public Class DFiscalCOMClass
        Private Const Listo As Integer = 0
        Private Const ErrorDeComando As Integer = 7
        Private Const ErrorDeParametro As Integer = 14
        Private Const Verdadero As Integer = -1

        Private ReadOnly Memoria As MemoriaFiscal = MemoriaFiscal.De("DFiscalCOM")

        Private _abrirCF As New RetornoAbrirCFDatos
        Private _contadores As New RetornoContadoresDatos
        Private _estado As New RetornoEstadoDatos
        Private _fechaHora As New RetornoFechaHoraDatos
        Private _jornada As New RetornoJornadaDatos
        Private _fiscalizacion As New RetornoFiscalizacionDatos
        Private _serializacion As New RetornoSerializacionDatos

#Region "Port and status"
        Public ReadOnly Property isPuertoSerialAbierto As Boolean
            Get
                Return Memoria.PuertoAbierto
            End Get
        End Property

        Public Function AbrirPuerto(puerto As String) As Integer
            Memoria.Anotar("AbrirPuerto", puerto)
            Memoria.PuertoAbierto = True
            Return Listo
        End Function

        Public Function CerrarPuerto() As Integer
            Memoria.Anotar("CerrarPuerto")
            Memoria.PuertoAbierto = False
            Return Listo
        End Function

        Public Function ObtenerEstado() As Integer
            Memoria.Anotar("ObtenerEstado")
            ' The status is fixed at 0 whatever document the printer memory holds, where a real
            ' printer's status reply reflects its actual state.
            _estado = New RetornoEstadoDatos With {.iEstado = 0}
            Return Listo
        End Function

        Public ReadOnly Property RetornoObtenerEstado As RetornoEstadoDatos
            Get
                Return _estado
            End Get
        End Property

        Public Function ObtenerFechaHora() As Integer
            Memoria.Anotar("ObtenerFechaHora")
            Dim ahora As DateTime = Memoria.Ahora
            _fechaHora = New RetornoFechaHoraDatos With {
                .sFecha = ahora.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture),
                .shora = ahora.ToString("HH:mm:ss", CultureInfo.InvariantCulture)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoObtenerFechaHora As RetornoFechaHoraDatos
            Get
                Return _fechaHora
            End Get
        End Property

        Public Function ObtenerDatosSerializacion() As Integer
            Memoria.Anotar("ObtenerDatosSerializacion")
            _serializacion = New RetornoSerializacionDatos With {.sSerialFiscal = MemoriaFiscal.Serial}
            Return Listo
        End Function

        Public ReadOnly Property RetornoObtenerDatosSerializacion As RetornoSerializacionDatos
            Get
                Return _serializacion
            End Get
        End Property

        Public Function ObtenerDatosFiscalizacion() As Integer
            Memoria.Anotar("ObtenerDatosFiscalizacion")
            _fiscalizacion = New RetornoFiscalizacionDatos With {.sRifContribuyente = MemoriaFiscal.Rif}
            Return Listo
        End Function

        Public ReadOnly Property RetornoObtenerDatosFiscalizacion As RetornoFiscalizacionDatos
            Get
                Return _fiscalizacion
            End Get
        End Property

        Public Function ObtenerContadores() As Integer
            Memoria.Anotar("ObtenerContadores")
            _contadores = New RetornoContadoresDatos With {
                .uiUltimaFactura = CUInt(Memoria.UltimaFactura),
                .uiUltimaNotaCredito = CUInt(Memoria.UltimaNotaCredito)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoObtenerContadores As RetornoContadoresDatos
            Get
                Return _contadores
            End Get
        End Property

        ''' <summary>
        ''' Reads the day's data (jornada): the number of the last Z report.
        ''' </summary>
        Public Function ObtenerReporteZElectronico(numero As Integer) As Integer
            Memoria.Anotar("ObtenerReporteZElectronico", numero)
            _jornada = New RetornoJornadaDatos With {.usNumeroZ = CUShort(Memoria.UltimoZ)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoDatosJornada As RetornoJornadaDatos
            Get
                Return _jornada
            End Get
        End Property
#End Region

#Region "Settings"
        ''' <summary>
        ''' Date as ddMMyyyy and time as HHmm.
        ''' </summary>
        Public Function ConfigurarFechaHora(fecha As String, hora As String) As Integer
            Memoria.Anotar("ConfigurarFechaHora", fecha, hora)
            Dim f As DateTime
            If Not MemoriaFiscal.LeerFechaHora(fecha & hora, "ddMMyyyyHHmm", f) Then Return ErrorDeParametro
            Memoria.PonerReloj(f)
            Return Listo
        End Function

        ''' <summary>
        ''' The exchange rate, as digits with two implied decimals.
        ''' </summary>
        Public Function ConfigurarTasa(tasa As ULong) As Integer
            ' The rate is only written to the journal and kept nowhere, while a real printer's
            ' configure command stores the rate on the device.
            Memoria.Anotar("ConfigurarTasa", Texto(LeerMonto(tasa.ToString(CultureInfo.InvariantCulture))))
            Return Listo
        End Function

        ''' <summary>
        ''' Header lines, and footer lines in ConfigurarLineasCola, are only journaled and not
        ''' stored, unlike the device, which keeps them for later documents.
        ''' </summary>
        Public Function ConfigurarLineasEncabezado(linea As Integer, texto As String) As Integer
            Memoria.Anotar("ConfigurarLineasEncabezado", linea, texto)
            Return Listo
        End Function

        Public Function ConfigurarLineasCola(linea As Integer, texto As String) As Integer
            Memoria.Anotar("ConfigurarLineasCola", linea, texto)
            Return Listo
        End Function

        Public Function AbrirCajonDinero(cajon As Integer) As Integer
            Memoria.Anotar("AbrirCajonDinero", cajon)
            Return Verdadero
        End Function
#End Region

#Region "Fiscal documents"
        ''' <summary>
        ''' Opens an invoice (tipo 0) or a credit note (tipo 2, with the affected invoice's date,
        ''' number and printer serial). Refused while another fiscal document is open; a non-fiscal
        ''' one left open ends here.
        ''' </summary>
        Public Function AbrirCF(tipo As Integer, cliente As String, rif As String, fechaAfectada As String, facturaAfectada As String, serialAfectado As String) As Integer
            Memoria.Anotar("AbrirCF", tipo, cliente, rif, fechaAfectada, facturaAfectada, serialAfectado)
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            Memoria.CerrarNoFiscal()
            Dim d As DocumentoFiscal = Memoria.AbrirDocumento(If(tipo = 2, DocumentoFiscal.NotaCredito, DocumentoFiscal.Factura))
            d.Lineas.Add(cliente & " " & rif)
            _abrirCF = New RetornoAbrirCFDatos With {.uiNumeroDocumento = CUInt(d.Numero)}
            Return Listo
        End Function

        Public ReadOnly Property RetornoAbrirCF As RetornoAbrirCFDatos
            Get
                Return _abrirCF
            End Get
        End Property

        Public Function LineaComentarioCF(texto As String) As Integer
            Memoria.Anotar("LineaComentarioCF", texto)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AgregarLinea(texto)
            Return Listo
        End Function

        ''' <summary>
        ''' One item line: its amount as digits with two implied decimals, and its tax code.
        ''' </summary>
        Public Function ItemFactura(tipo As Integer, descripcion As String, monto As String, codigoTasa As Integer) As Integer
            Memoria.Anotar("ItemFactura", tipo, descripcion, monto, codigoTasa)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AgregarArticulo(descripcion, LeerMonto(monto), 1D, codigoTasa)
            Return Listo
        End Function

        Public Function DescuentoGlobal(descripcion As String, porcentaje As String) As Integer
            Memoria.Anotar("DescuentoGlobal", descripcion, porcentaje)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AjustarPorcentaje(descripcion, -LeerMonto(porcentaje))
            Return Listo
        End Function

        Public Function RecargoGlobal(descripcion As String, porcentaje As String) As Integer
            Memoria.Anotar("RecargoGlobal", descripcion, porcentaje)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AjustarPorcentaje(descripcion, LeerMonto(porcentaje))
            Return Listo
        End Function

        ''' <summary>
        ''' The subtotal; a non-zero amount is the IGTF, added to the total.
        ''' </summary>
        Public Function SubtotalCF(igtf As String) As Integer
            Memoria.Anotar("SubtotalCF", igtf)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Dim monto As Decimal = LeerMonto(igtf)
            If monto <> 0D Then Memoria.AjustarMonto("IGTF", monto)
            Memoria.Anotar("SUBTOTAL", Texto(Memoria.Documento.Total))
            Return Listo
        End Function

        Public Function PagoCF(tipo As Integer, medio As String, monto As String, anular As Boolean) As Integer
            Memoria.Anotar("PagoCF", tipo, medio, monto, anular)
            If Memoria.Documento Is Nothing Then Return ErrorDeComando
            Memoria.AgregarPago(medio, LeerMonto(monto))
            Return Listo
        End Function

        Public Function CerrarCF() As Integer
            Memoria.Anotar("CerrarCF")
            If Memoria.CerrarDocumento() Is Nothing Then Return ErrorDeComando
            Return Listo
        End Function

        Public Function CancelarCF() As Integer
            Memoria.Anotar("CancelarCF")
            Memoria.AnularDocumento()
            Return Verdadero
        End Function
#End Region

#Region "Non-fiscal documents"
        Public Function AbrirDNF() As Integer
            Memoria.Anotar("AbrirDNF")
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            Memoria.AbrirNoFiscal()
            Return Listo
        End Function

        Public Function LineaDNF(texto As String) As Integer
            Memoria.Anotar("LineaDNF", texto)
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            ' The line's text reaches only the journal through Anotar; LineaNoFiscal is called
            ' without it, where the device would print it.
            Memoria.LineaNoFiscal()
            Return Listo
        End Function

        ''' <summary>
        ''' A non-fiscal line with print attributes; the journal keeps them as they were sent.
        ''' </summary>
        Public Function LineaDNF_TextoEnriquecido(texto As String, atributo1 As Boolean, atributo2 As Boolean, atributo3 As Boolean,
                                                  atributo4 As Boolean, atributo5 As Boolean, atributo6 As Boolean,
                                                  valor1 As Integer, valor2 As Integer, valor3 As Integer, atributo7 As Boolean) As Integer
            Memoria.Anotar("LineaDNF_TextoEnriquecido", texto, atributo1, atributo2, atributo3, atributo4, atributo5, atributo6,
                           valor1, valor2, valor3, atributo7)
            If Memoria.Documento IsNot Nothing Then Return ErrorDeComando
            Memoria.LineaNoFiscal()
            Return Listo
        End Function

        Public Function CerrarDNF() As Integer
            Memoria.Anotar("CerrarDNF")
            Memoria.CerrarNoFiscal()
            Return Listo
        End Function
#End Region

#Region "Reports"
        Public Function ReporteZ() As Integer
            Memoria.Anotar("ReporteZ")
            Memoria.ReporteZ()
            Return Listo
        End Function

        Public Function ReporteX() As Integer
            Memoria.Anotar("ReporteX")
            Memoria.ReporteX()
            Return Listo
        End Function

        ''' <summary>
        ''' Fiscal memory report by Z number range.
        ''' </summary>
        Public Function ReporteMF(desdeZ As UInteger, hastaZ As UInteger) As Integer
            ' Only journaled: no fiscal memory report is produced, and the range is not checked
            ' against the Z numbers the memory holds.
            Memoria.Anotar("ReporteMF", desdeZ, hastaZ)
            Return Listo
        End Function

        ''' <summary>
        ''' Fiscal memory report by date range (ddMMyyyy).
        ''' </summary>
        Public Function ReporteMF(tipo As UInteger, desdeFecha As String, hastaFecha As String) As Integer
            Memoria.Anotar("ReporteMF", tipo, desdeFecha, hastaFecha)
            Return Listo
        End Function

        ''' <summary>
        ''' Reprint from the audit memory, from the document given.
        ''' </summary>
        Public Function BusquedaReimpresionMa(modo As Integer, tipoDocumento As Integer, desde As String) As Integer
            Memoria.Anotar("BusquedaReimpresionMa", modo, tipoDocumento, desde)
            Return Listo
        End Function
#End Region
    End Class

End Namespace
