' Shared piece of the fiscal printer stand-ins (DFiscalCOM.vb, VmaxComVe.vb, TfhkaNet.vb): the
' journal, a plain text file with one line for every command a stand-in is sent, and the printer's
' memory (open document, its lines, subtotal and payments, the document counters, the Z and X report
' numbers, the day's sales and the clock). No printer is attached; a run shows in the journal what
' would have been printed.
'
' Settings (environment variables):
'   HOTEL_FISCAL_JOURNAL  path of the journal; default fiscal-journal.txt beside the program. The
'                         counters are kept beside it, in the same name with the extension .state.
'   HOTEL_FISCAL_SERIAL   the registered serial the stand-ins report; default the machine name.
'   HOTEL_FISCAL_RIF      the taxpayer ID (RIF) the stand-ins report; default empty.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace StandIns

    ''' <summary>
    ''' The journal: each line is the time, the stand-in, the command and its arguments, tab
    ''' separated.
    ''' </summary>
    Friend NotInheritable Class DiarioFiscal
        Private Shared ReadOnly Cerrojo As New Object

        Friend Shared ReadOnly Property Ruta As String
            Get
                Dim r As String = Environment.GetEnvironmentVariable("HOTEL_FISCAL_JOURNAL")
                If String.IsNullOrEmpty(r) Then r = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiscal-journal.txt")
                Return r
            End Get
        End Property

        Friend Shared Sub Escribir(equipo As String, comando As String, ParamArray datos() As Object)
            Dim linea As New StringBuilder
            linea.Append(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            linea.Append(vbTab).Append(equipo).Append(vbTab).Append(Plano(comando))
            For Each d As Object In datos
                linea.Append(vbTab).Append(Plano(d))
            Next
            SyncLock Cerrojo
                File.AppendAllText(Ruta, linea.ToString() & Environment.NewLine, New UTF8Encoding(False))
            End SyncLock
        End Sub

        ''' <summary>
        ''' One value on one line: line breaks and tabs become spaces.
        ''' </summary>
        Private Shared Function Plano(d As Object) As String
            If d Is Nothing Then Return ""
            Return Convert.ToString(d, CultureInfo.InvariantCulture).Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function
    End Class

    ''' <summary>
    ''' Amounts as the callers send them: text with a decimal point or comma is read as written
    ''' ("12.50", "12,50"); digits alone carry implied decimals ("1250" is 12.50 with 2).
    ''' </summary>
    Friend Module Montos
        Friend Function LeerMonto(texto As String, Optional decimales As Integer = 2) As Decimal
            Dim t As String = If(texto, "").Trim()
            Dim v As Decimal = 0D
            If t.Contains(".") OrElse t.Contains(",") Then
                Decimal.TryParse(t.Replace(",", "."), NumberStyles.Number, CultureInfo.InvariantCulture, v)
                Return v
            End If
            If Decimal.TryParse(t, NumberStyles.Integer, CultureInfo.InvariantCulture, v) Then
                Return v / CDec(Math.Pow(10, decimales))
            End If
            Return 0D
        End Function

        Friend Function Texto(monto As Decimal) As String
            Return monto.ToString("0.00", CultureInfo.InvariantCulture)
        End Function
    End Module

    ''' <summary>
    ''' A fiscal document while it is open.
    ''' </summary>
    Friend Class DocumentoFiscal
        Friend Const Factura As String = "FACTURA"
        Friend Const NotaCredito As String = "NOTA DE CREDITO"
        Friend Const NotaDebito As String = "NOTA DE DEBITO"

        Friend Tipo As String
        Friend Numero As Integer
        Friend ReadOnly Lineas As New List(Of String)
        Friend Articulos As Integer
        ''' <summary>Items with their tax, after discounts, surcharges and IGTF.</summary>
        Friend Total As Decimal
        Friend Pagos As Integer
        Friend Pagado As Decimal

        Friend ReadOnly Property PorPagar As Decimal
            Get
                Return Math.Max(0D, Total - Pagado)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One printer's memory. The counters, the day's sales, the tax rates and the clock setting are
    ''' kept in the state file, so numbering goes on from one run of the program to the next.
    ''' </summary>
    Friend Class MemoriaFiscal
        Private Shared ReadOnly Memorias As New Dictionary(Of String, MemoriaFiscal)
        Private Shared ReadOnly CerrojoEstado As New Object

        Friend ReadOnly Equipo As String

        Friend UltimaFactura As Integer
        Friend UltimaNotaCredito As Integer
        Friend UltimaNotaDebito As Integer
        Friend UltimoZ As Integer
        Friend UltimoX As Integer
        ''' <summary>Invoices and debit notes closed since the last Z report.</summary>
        Friend VentasDelDia As Decimal
        ''' <summary>Seconds the printer's clock is set ahead of this machine's.</summary>
        Friend DesfaseReloj As Double
        ''' <summary>Tax rate in percent for tax codes 1 to 3; code 0 and the others are exempt.</summary>
        Friend ReadOnly Tasas(3) As Decimal

        Friend Documento As DocumentoFiscal
        Friend NoFiscalAbierto As Boolean
        Friend NoFiscalLineas As Integer
        Friend PuertoAbierto As Boolean

        Friend Shared Function De(equipo As String) As MemoriaFiscal
            SyncLock Memorias
                Dim m As MemoriaFiscal = Nothing
                If Not Memorias.TryGetValue(equipo, m) Then
                    m = New MemoriaFiscal(equipo)
                    Memorias.Add(equipo, m)
                End If
                Return m
            End SyncLock
        End Function

        Private Sub New(equipo As String)
            Me.Equipo = equipo
            Leer()
        End Sub

        Friend Shared ReadOnly Property Serial As String
            Get
                Dim s As String = Environment.GetEnvironmentVariable("HOTEL_FISCAL_SERIAL")
                If String.IsNullOrEmpty(s) Then s = Environment.MachineName
                Return s
            End Get
        End Property

        Friend Shared ReadOnly Property Rif As String
            Get
                Dim s As String = Environment.GetEnvironmentVariable("HOTEL_FISCAL_RIF")
                If s Is Nothing Then s = ""
                Return s
            End Get
        End Property

        Friend Sub Anotar(comando As String, ParamArray datos() As Object)
            DiarioFiscal.Escribir(Equipo, comando, datos)
        End Sub

#Region "Clock"
        Friend ReadOnly Property Ahora As DateTime
            Get
                Return DateTime.Now.AddSeconds(DesfaseReloj)
            End Get
        End Property

        Friend Sub PonerReloj(fechaHora As DateTime)
            DesfaseReloj = Math.Round((fechaHora - DateTime.Now).TotalSeconds)
            Guardar()
        End Sub

        ''' <summary>
        ''' Reads a date and time given as digits in the layout named (for example "ddMMyyyy" and
        ''' "HHmm"); False when they are not such a date.
        ''' </summary>
        Friend Shared Function LeerFechaHora(valor As String, formato As String, ByRef resultado As DateTime) As Boolean
            Return DateTime.TryParseExact(If(valor, "").Trim(), formato, CultureInfo.InvariantCulture, DateTimeStyles.None, resultado)
        End Function
#End Region

#Region "Fiscal documents"
        Private Function Ultimo(tipo As String) As Integer
            Select Case tipo
                Case DocumentoFiscal.NotaCredito : Return UltimaNotaCredito
                Case DocumentoFiscal.NotaDebito : Return UltimaNotaDebito
                Case Else : Return UltimaFactura
            End Select
        End Function

        ''' <summary>
        ''' Opens a document numbered as the next of its counter. The counter itself moves when the
        ''' document is closed.
        ''' </summary>
        Friend Function AbrirDocumento(tipo As String) As DocumentoFiscal
            Documento = New DocumentoFiscal With {.Tipo = tipo, .Numero = Ultimo(tipo) + 1}
            Anotar("DOCUMENTO ABIERTO", tipo, Documento.Numero)
            Return Documento
        End Function

        Friend Sub AgregarLinea(texto As String)
            If Documento IsNot Nothing Then Documento.Lineas.Add(texto)
        End Sub

        Friend Function Tasa(codigo As Integer) As Decimal
            If codigo >= 1 AndAlso codigo <= 3 Then Return Tasas(codigo)
            Return 0D
        End Function

        ''' <summary>
        ''' Adds an item: price times quantity plus the tax of its tax code.
        ''' </summary>
        Friend Sub AgregarArticulo(descripcion As String, precio As Decimal, cantidad As Decimal, codigoTasa As Integer)
            If Documento Is Nothing Then Return
            Dim monto As Decimal = Math.Round(precio * cantidad * (1D + Tasa(codigoTasa) / 100D), 2)
            Documento.Articulos += 1
            Documento.Total += monto
            Documento.Lineas.Add(descripcion & " " & cantidad.ToString(CultureInfo.InvariantCulture) & " x " & Texto(precio) & " = " & Texto(monto))
        End Sub

        ''' <summary>
        ''' A discount (negative) or surcharge (positive) in percent of the document's total so far.
        ''' </summary>
        Friend Sub AjustarPorcentaje(descripcion As String, porcentaje As Decimal)
            If Documento Is Nothing Then Return
            Dim monto As Decimal = Math.Round(Documento.Total * porcentaje / 100D, 2)
            Documento.Total += monto
            Documento.Lineas.Add(descripcion & " " & Texto(porcentaje) & "% = " & Texto(monto))
        End Sub

        ''' <summary>
        ''' A discount (negative) or charge (positive) given as an amount.
        ''' </summary>
        Friend Sub AjustarMonto(descripcion As String, monto As Decimal)
            If Documento Is Nothing Then Return
            Documento.Total += monto
            Documento.Lineas.Add(descripcion & " = " & Texto(monto))
        End Sub

        Friend Sub AgregarPago(medio As String, monto As Decimal)
            If Documento Is Nothing Then Return
            Documento.Pagos += 1
            Documento.Pagado += monto
            Documento.Lineas.Add("PAGO " & medio & " " & Texto(monto))
        End Sub

        ''' <summary>
        ''' Closes the open document: its counter takes its number and the day's sales grow by its
        ''' total (credit notes excepted). Returns the closed document, or Nothing when none was open.
        ''' </summary>
        Friend Function CerrarDocumento() As DocumentoFiscal
            Dim d As DocumentoFiscal = Documento
            If d Is Nothing Then Return Nothing
            Select Case d.Tipo
                Case DocumentoFiscal.NotaCredito
                    UltimaNotaCredito = d.Numero
                Case DocumentoFiscal.NotaDebito
                    UltimaNotaDebito = d.Numero
                    VentasDelDia += d.Total
                Case Else
                    UltimaFactura = d.Numero
                    VentasDelDia += d.Total
            End Select
            Documento = Nothing
            Guardar()
            Anotar("DOCUMENTO CERRADO", d.Tipo, d.Numero, "lineas=" & d.Lineas.Count, "articulos=" & d.Articulos,
                   "total=" & Texto(d.Total), "pagos=" & d.Pagos, "pagado=" & Texto(d.Pagado))
            Return d
        End Function

        ''' <summary>
        ''' Voids the open fiscal or non-fiscal document; its number is not used.
        ''' </summary>
        Friend Sub AnularDocumento()
            If Documento IsNot Nothing Then
                Anotar("DOCUMENTO ANULADO", Documento.Tipo, Documento.Numero, "lineas=" & Documento.Lineas.Count)
                Documento = Nothing
            End If
            If NoFiscalAbierto Then
                Anotar("DOCUMENTO NO FISCAL ANULADO", "lineas=" & NoFiscalLineas)
                NoFiscalAbierto = False
            End If
        End Sub
#End Region

#Region "Non-fiscal documents"
        Friend Sub AbrirNoFiscal()
            NoFiscalAbierto = True
            NoFiscalLineas = 0
        End Sub

        Friend Sub LineaNoFiscal()
            If Not NoFiscalAbierto Then AbrirNoFiscal()
            NoFiscalLineas += 1
        End Sub

        Friend Sub CerrarNoFiscal()
            If NoFiscalAbierto Then Anotar("DOCUMENTO NO FISCAL CERRADO", "lineas=" & NoFiscalLineas)
            NoFiscalAbierto = False
        End Sub
#End Region

#Region "Reports"
        ''' <summary>
        ''' The daily closure: the next Z number; the day's sales start again from zero.
        ''' </summary>
        Friend Function ReporteZ() As Integer
            UltimoZ += 1
            Anotar("REPORTE Z", UltimoZ, "ventas=" & Texto(VentasDelDia), "ultima factura=" & UltimaFactura,
                   "ultima nota de credito=" & UltimaNotaCredito, "ultima nota de debito=" & UltimaNotaDebito)
            VentasDelDia = 0D
            Guardar()
            Return UltimoZ
        End Function

        Friend Function ReporteX() As Integer
            UltimoX += 1
            Anotar("REPORTE X", UltimoX, "ventas=" & Texto(VentasDelDia), "ultima factura=" & UltimaFactura,
                   "ultima nota de credito=" & UltimaNotaCredito, "ultima nota de debito=" & UltimaNotaDebito)
            Guardar()
            Return UltimoX
        End Function
#End Region

#Region "State file"
        Private Shared ReadOnly Property RutaEstado As String
            Get
                Return Path.ChangeExtension(DiarioFiscal.Ruta, ".state")
            End Get
        End Property

        Private Function Valores() As Dictionary(Of String, String)
            Dim v As New Dictionary(Of String, String)
            v("UltimaFactura") = UltimaFactura.ToString(CultureInfo.InvariantCulture)
            v("UltimaNotaCredito") = UltimaNotaCredito.ToString(CultureInfo.InvariantCulture)
            v("UltimaNotaDebito") = UltimaNotaDebito.ToString(CultureInfo.InvariantCulture)
            v("UltimoZ") = UltimoZ.ToString(CultureInfo.InvariantCulture)
            v("UltimoX") = UltimoX.ToString(CultureInfo.InvariantCulture)
            v("VentasDelDia") = VentasDelDia.ToString(CultureInfo.InvariantCulture)
            v("DesfaseReloj") = DesfaseReloj.ToString(CultureInfo.InvariantCulture)
            For i As Integer = 1 To 3
                v("Tasa" & i) = Tasas(i).ToString(CultureInfo.InvariantCulture)
            Next
            Return v
        End Function

        Private Sub Leer()
            Dim v As New Dictionary(Of String, String)
            SyncLock CerrojoEstado
                If Not File.Exists(RutaEstado) Then Return
                For Each linea As String In File.ReadAllLines(RutaEstado)
                    Dim igual As Integer = linea.IndexOf("="c)
                    If linea.StartsWith(Equipo & ".") AndAlso igual > 0 Then
                        v(linea.Substring(Equipo.Length + 1, igual - Equipo.Length - 1)) = linea.Substring(igual + 1)
                    End If
                Next
            End SyncLock
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Dim s As String = Nothing
            If v.TryGetValue("UltimaFactura", s) Then Integer.TryParse(s, NumberStyles.Integer, inv, UltimaFactura)
            If v.TryGetValue("UltimaNotaCredito", s) Then Integer.TryParse(s, NumberStyles.Integer, inv, UltimaNotaCredito)
            If v.TryGetValue("UltimaNotaDebito", s) Then Integer.TryParse(s, NumberStyles.Integer, inv, UltimaNotaDebito)
            If v.TryGetValue("UltimoZ", s) Then Integer.TryParse(s, NumberStyles.Integer, inv, UltimoZ)
            If v.TryGetValue("UltimoX", s) Then Integer.TryParse(s, NumberStyles.Integer, inv, UltimoX)
            If v.TryGetValue("VentasDelDia", s) Then Decimal.TryParse(s, NumberStyles.Number, inv, VentasDelDia)
            If v.TryGetValue("DesfaseReloj", s) Then Double.TryParse(s, NumberStyles.Float, inv, DesfaseReloj)
            For i As Integer = 1 To 3
                If v.TryGetValue("Tasa" & i, s) Then Decimal.TryParse(s, NumberStyles.Number, inv, Tasas(i))
            Next
        End Sub

        ''' <summary>
        ''' Rewrites this printer's lines of the state file, leaving the other printers' lines.
        ''' </summary>
        Friend Sub Guardar()
            SyncLock CerrojoEstado
                Dim lineas As New List(Of String)
                If File.Exists(RutaEstado) Then
                    For Each linea As String In File.ReadAllLines(RutaEstado)
                        If Not linea.StartsWith(Equipo & ".") Then lineas.Add(linea)
                    Next
                End If
                For Each par As KeyValuePair(Of String, String) In Valores()
                    lineas.Add(Equipo & "." & par.Key & "=" & par.Value)
                Next
                File.WriteAllLines(RutaEstado, lineas)
            End SyncLock
        End Sub
#End Region
    End Class

End Namespace
