' Stand-in for The Factory HKA fiscal printer library (a device SDK: class TfhkaNet.IF.VE.Tfhka, its
' data types S1PrinterData, S2PrinterData, S3PrinterData, S6PrinterData, S7PrinterData and
' TfhkaNet.IF.PrinterStatus) that src/FiscalPrinters_TheFactory*.vb and src/ModMain.vb use. No printer
' is attached: every command is written to the fiscal journal and answered as a ready printer would,
' from the printer memory of MemoriaFiscal.vb. The program sends the printer's text commands through
' SendCmd; the stand-in follows the ones that change what the data types report back, in the shapes
' the program builds them:
'   items      "G" + "F+" (invoice), "C+" (credit note) or "D+" (debit note) + tax code + price "||"
'              quantity "||" description; or tax character (" ", "!", """", "#") + 10 price digits
'              (2 decimals) + 8 quantity digits (3 decimals) + description, with "d" + tax code in
'              front for a credit note. The first item opens the document.
'   "@"        comment line             "3"          subtotal
'   "p-", "p+", "GP-*", "GP+*"          discount or surcharge in percent
'   "1" + 2 digits                      payment of what is left, which closes the document
'   "2" + 2 digits + 12 digits          payment of an amount (2 decimals); the document closes
'                                       once it is paid
'   "7"        cancels the document     "80..."      non-fiscal line, "810" ends that document
'   "PT"       tax rates                "PG", "PF"   date (ddMMyy) and time (HHmmss)
' Every other command is only written to the journal. All system flags read 0, no cheque is in the
' slip and the printer reports no error.
Imports System.Globalization
Imports StandIns

Namespace TfhkaNet.[IF]

    Public Class PrinterStatus
        Public ReadOnly Property PrinterErrorCode As Integer

        Friend Sub New(codigoError As Integer)
            PrinterErrorCode = codigoError
        End Sub
    End Class

End Namespace

Namespace TfhkaNet.[IF].VE

    Public Class S1PrinterData
        Public ReadOnly Property CurrentPrinterDateTime As DateTime
        Public ReadOnly Property RegisteredMachineNumber As String
        Public ReadOnly Property RIF As String
        Public ReadOnly Property LastInvoiceNumber As Integer
        Public ReadOnly Property LastCreditNoteNumber As Integer
        Public ReadOnly Property LastDebitNoteNumber As Integer
        Public ReadOnly Property DailyClosureCounter As Integer
        Public ReadOnly Property TotalDailySales As Double

        Friend Sub New(m As MemoriaFiscal)
            CurrentPrinterDateTime = m.Ahora
            RegisteredMachineNumber = MemoriaFiscal.Serial
            RIF = MemoriaFiscal.Rif
            LastInvoiceNumber = m.UltimaFactura
            LastCreditNoteNumber = m.UltimaNotaCredito
            LastDebitNoteNumber = m.UltimaNotaDebito
            DailyClosureCounter = m.UltimoZ
            TotalDailySales = CDbl(m.VentasDelDia)
        End Sub
    End Class

    ''' <summary>
    ''' The open fiscal document; all 0 when none is open.
    ''' </summary>
    Public Class S2PrinterData
        Public ReadOnly Property NumberPaymentsMade As Integer
        Public ReadOnly Property QuantityArticles As Integer
        Public ReadOnly Property AmountPayable As Double

        Friend Sub New(d As DocumentoFiscal)
            If d Is Nothing Then Return
            NumberPaymentsMade = d.Pagos
            QuantityArticles = d.Articulos
            AmountPayable = CDbl(d.PorPagar)
        End Sub
    End Class

    Public Class S3PrinterData
        Public ReadOnly Property AllSystemFlags As Integer()

        Friend Sub New(banderas As Integer())
            AllSystemFlags = banderas
        End Sub
    End Class

    ''' <summary>
    ''' Bit_Slip is 1 when a cheque is in the slip station; the stand-in has none.
    ''' </summary>
    Public Class S6PrinterData
        Public ReadOnly Property Bit_Slip As Integer
    End Class

    ''' <summary>
    ''' The MICR line of the last cheque read; empty, since none is read.
    ''' </summary>
    Public Class S7PrinterData
        Public ReadOnly Property MICR As String = ""
    End Class

    Public Class Tfhka
        ''' <summary>The printer's system flags (0 to 63).</summary>
        Private ReadOnly Banderas(63) As Integer
        Private ReadOnly Memoria As MemoriaFiscal = MemoriaFiscal.De("TfhkaNet")

#Region "Port and status"
        Public Function OpenFpCtrl(puerto As String) As Boolean
            Memoria.Anotar("OpenFpCtrl", puerto)
            Memoria.PuertoAbierto = True
            Return True
        End Function

        Public Sub CloseFpCtrl()
            Memoria.Anotar("CloseFpCtrl")
            Memoria.PuertoAbierto = False
        End Sub

        Public ReadOnly Property StatusPort As Boolean
            Get
                Return Memoria.PuertoAbierto
            End Get
        End Property

        Public Function CheckFPrinter() As Boolean
            Memoria.Anotar("CheckFPrinter")
            Return True
        End Function

        ''' <summary>
        ''' The drawer answers as connected.
        ''' </summary>
        Public Function CheckDrawer() As Boolean
            Memoria.Anotar("CheckDrawer")
            Return True
        End Function

        Public Function GetPrinterStatus() As TfhkaNet.[IF].PrinterStatus
            Memoria.Anotar("GetPrinterStatus")
            Return New TfhkaNet.[IF].PrinterStatus(0)
        End Function

        Public Function GetS1PrinterData() As S1PrinterData
            Memoria.Anotar("GetS1PrinterData")
            Return New S1PrinterData(Memoria)
        End Function

        Public Function GetS2PrinterData() As S2PrinterData
            Memoria.Anotar("GetS2PrinterData")
            Return New S2PrinterData(Memoria.Documento)
        End Function

        Public Function GetS3PrinterData() As S3PrinterData
            Memoria.Anotar("GetS3PrinterData")
            Return New S3PrinterData(DirectCast(Banderas.Clone(), Integer()))
        End Function

        Public Function GetS6PrinterData() As S6PrinterData
            Memoria.Anotar("GetS6PrinterData")
            Return New S6PrinterData
        End Function

        Public Function GetS7PrinterData() As S7PrinterData
            Memoria.Anotar("GetS7PrinterData")
            Return New S7PrinterData
        End Function
#End Region

#Region "Reports"
        Public Sub PrintZReport()
            Memoria.Anotar("PrintZReport")
            Memoria.ReporteZ()
        End Sub

        ''' <summary>
        ''' Fiscal memory report by Z number range.
        ''' </summary>
        Public Sub PrintZReport(desdeZ As Integer, hastaZ As Integer)
            Memoria.Anotar("PrintZReport", desdeZ, hastaZ)
        End Sub

        ''' <summary>
        ''' Fiscal memory report by date range.
        ''' </summary>
        Public Sub PrintZReport(desdeFecha As DateTime, hastaFecha As DateTime)
            Memoria.Anotar("PrintZReport", desdeFecha.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), hastaFecha.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        End Sub

        Public Sub PrintXReport()
            Memoria.Anotar("PrintXReport")
            Memoria.ReporteX()
        End Sub
#End Region

#Region "Commands"
        ''' <summary>
        ''' Sends one text command; every command is accepted.
        ''' </summary>
        Public Function SendCmd(comando As String) As Boolean
            Memoria.Anotar("SendCmd", comando)
            Ejecutar(If(comando, ""))
            Return True
        End Function

        ''' <summary>
        ''' Sends one text command and returns the printer's reply, which for an accepted command
        ''' carries no data: empty.
        ''' </summary>
        Public Function SendCmdFel(comando As String) As String
            Memoria.Anotar("SendCmdFel", comando)
            Ejecutar(If(comando, ""))
            Return ""
        End Function

        Private Sub Ejecutar(c As String)
            If c.StartsWith("GP-*") OrElse c.StartsWith("GP+*") Then
                Dim p As Decimal = LeerMonto(c.Substring(4))
                Memoria.AjustarPorcentaje(If(c(2) = "-"c, "DESCUENTO", "RECARGO"), If(c(2) = "-"c, -p, p))
            ElseIf c.Length > 4 AndAlso c(0) = "G"c AndAlso c(2) = "+"c AndAlso "FCD".IndexOf(c(1)) >= 0 Then
                Dim partes() As String = c.Substring(4).Split(New String() {"||"}, 3, StringSplitOptions.None)
                If partes.Length = 3 Then
                    Articulo(If(c(1) = "C"c, DocumentoFiscal.NotaCredito, If(c(1) = "D"c, DocumentoFiscal.NotaDebito, DocumentoFiscal.Factura)),
                             partes(2), LeerMonto(partes(0), 0), LeerMonto(partes(1), 0), CInt(Val(c(3))))
                End If
            ElseIf c.StartsWith("@") Then
                Memoria.AgregarLinea(c.Substring(1))
            ElseIf c.StartsWith("p-") OrElse c.StartsWith("p+") Then
                Dim p As Decimal = LeerMonto(c.Substring(2))
                Memoria.AjustarPorcentaje(If(c(1) = "-"c, "DESCUENTO", "RECARGO"), If(c(1) = "-"c, -p, p))
            ElseIf c.StartsWith("810") Then
                Memoria.CerrarNoFiscal()
            ElseIf c.StartsWith("80") Then
                If Memoria.Documento Is Nothing Then Memoria.LineaNoFiscal()
            ElseIf c = "3" Then
                If Memoria.Documento IsNot Nothing Then Memoria.Anotar("SUBTOTAL", Texto(Memoria.Documento.Total))
            ElseIf c = "7" Then
                Memoria.AnularDocumento()
            ElseIf c.Length = 3 AndAlso c(0) = "1"c AndAlso SoloDigitos(c) Then
                If Memoria.Documento IsNot Nothing Then
                    Memoria.AgregarPago(c.Substring(1), Memoria.Documento.PorPagar)
                    Memoria.CerrarDocumento()
                End If
            ElseIf c.Length > 3 AndAlso c(0) = "2"c AndAlso SoloDigitos(c) Then
                If Memoria.Documento IsNot Nothing Then
                    Memoria.AgregarPago(c.Substring(1, 2), LeerMonto(c.Substring(3), 2))
                    If Memoria.Documento.PorPagar = 0D Then Memoria.CerrarDocumento()
                End If
            ElseIf c.Length > 19 AndAlso c(0) = "d"c AndAlso Char.IsDigit(c(1)) AndAlso SoloDigitos(c.Substring(2, 18)) Then
                ArticuloDeLongitudFija(DocumentoFiscal.NotaCredito, c.Substring(2), CInt(Val(c(1))))
            ElseIf c.Length > 18 AndAlso " !""#".IndexOf(c(0)) >= 0 AndAlso SoloDigitos(c.Substring(1, 18)) Then
                ArticuloDeLongitudFija(DocumentoFiscal.Factura, c.Substring(1), " !""#".IndexOf(c(0)))
            ElseIf c.StartsWith("PT") Then
                TasasDeImpuesto(c.Substring(2))
            ElseIf c.StartsWith("PG") Then
                Dim f As DateTime
                If MemoriaFiscal.LeerFechaHora(c.Substring(2), "ddMMyy", f) Then Memoria.PonerReloj(f.Date + Memoria.Ahora.TimeOfDay)
            ElseIf c.StartsWith("PF") Then
                Dim h As DateTime
                Dim t As String = c.Substring(2).Trim()
                If MemoriaFiscal.LeerFechaHora(t, If(t.Length = 4, "HHmm", "HHmmss"), h) Then Memoria.PonerReloj(Memoria.Ahora.Date + h.TimeOfDay)
            End If
        End Sub

        Private Shared Function SoloDigitos(s As String) As Boolean
            For Each ch As Char In s
                If Not Char.IsDigit(ch) Then Return False
            Next
            Return s.Length > 0
        End Function

        ''' <summary>
        ''' An item line; the first item opens a document of the kind it belongs to.
        ''' </summary>
        Private Sub Articulo(tipo As String, descripcion As String, precio As Decimal, cantidad As Decimal, codigoTasa As Integer)
            If Memoria.Documento Is Nothing Then
                Memoria.CerrarNoFiscal()
                Memoria.AbrirDocumento(tipo)
            End If
            Memoria.AgregarArticulo(descripcion, precio, cantidad, codigoTasa)
        End Sub

        ''' <summary>
        ''' 10 price digits with 2 decimals, 8 quantity digits with 3 decimals, then the description
        ''' (the layout of system flag 21 at 0).
        ''' </summary>
        Private Sub ArticuloDeLongitudFija(tipo As String, resto As String, codigoTasa As Integer)
            Articulo(tipo, resto.Substring(18), LeerMonto(resto.Substring(0, 10), 2), LeerMonto(resto.Substring(10, 8), 3), codigoTasa)
        End Sub

        ''' <summary>
        ''' Three rates of 5 characters (a 0 and 4 digits with 2 decimals, "01600" is 16 %), or of 6
        ''' when written with a decimal point ("016.00").
        ''' </summary>
        Private Sub TasasDeImpuesto(campos As String)
            Dim ancho As Integer = If(campos.Contains("."), 6, 5)
            If campos.Length < 3 * ancho Then Return
            For i As Integer = 1 To 3
                Memoria.Tasas(i) = LeerMonto(campos.Substring((i - 1) * ancho, ancho), 2)
            Next
            Memoria.Guardar()
        End Sub
#End Region
    End Class

End Namespace
