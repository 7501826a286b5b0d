' Exposes the exported functions of the native BEMAFI32.DLL library to .NET as Shared methods, so
' callers invoke them without creating an instance of FiscalPrinters_Bematech. Each declaration
' has an empty body. The runtime binds the call to the DLL export whose name matches the method.
' It converts string arguments to ANSI, captures the Win32 last error because SetLastError is
' True, and hands back the native Integer result unchanged. Most text parameters use VBByRefStr:
' the native side receives a buffer built from the caller's string, and whatever it writes there
' is copied back into the same variable. The class holds no state of its own and imposes no order
' on the calls.
Imports System.Runtime.InteropServices

Partial Public Class FiscalPrinters_Bematech

    ' LibFuncoes
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CambiaSimboloMoneda(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef SimboloMoneda As String) As Integer
    End Function
    ''' <summary>
    ''' Alicuota crosses as a VBByRefStr ANSI buffer, while the second argument is a plain 32-bit
    ''' Integer passed by value. Native arguments bind by position, so reordering these parameters
    ''' breaks the call without any compile-time error.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ProgramaAlicuota(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Alicuota As String, ByVal ICMS_ISS As Integer) As Integer
    End Function
    ''' <summary>
    ''' Takes no arguments, so only the Integer return and the captured last error report the
    ''' outcome. BEMAFI32.DLL is loaded on the first call of any declaration here, so a missing DLL
    ''' surfaces then as DllNotFoundException rather than at startup.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ProgramaHorarioDeVerano() As Integer
    End Function
    ''' <summary>
    ''' Indice goes by value and Departamento by reference. Because the string is VBByRefStr, any
    ''' text the native code writes into the buffer replaces the caller's variable after the call
    ''' returns.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CrearDepartamento(ByVal Indice As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Departamento As String) As Integer
    End Function
    ''' <summary>
    ''' Shares the Integer-then-string shape of Bematech_FI_CrearDepartamento. Keep the Integer
    ''' first, since swapping the two would hand the native side a string pointer where it reads a
    ''' number.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CrearTotalizadorSinIcms(ByVal Indice As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Totalizador As String) As Integer
    End Function
    ''' <summary>
    ''' No EntryPoint is given, so the method name is also the DLL export looked up at runtime.
    ''' Renaming this or any other declaration here makes the call fail with
    ''' EntryPointNotFoundException.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ProgramaRedondeo() As Integer
    End Function
    ''' <summary>
    ''' Parameterless like Bematech_FI_ProgramaRedondeo; the two are separate exports, and nothing
    ''' in this class stops both from being called one after the other.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ProgramaTruncamiento() As Integer
    End Function
    ''' <summary>
    ''' Lineas is a 32-bit Integer copied by value, so the native side cannot change the caller's
    ''' variable.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LineasEntreCupones(ByVal Lineas As Integer) As Integer
    End Function
    ''' <summary>
    ''' No range check happens on the managed side; whatever Integer the caller supplies for Dots
    ''' reaches the DLL unchanged.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_EspacioEntreLineas(ByVal Dots As Integer) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FuerzaImpactoAgujas(ByVal FuerzaImpacto As Integer) As Integer
    End Function

    ' LibVentas
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbreCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef RIF As String) As Integer
    End Function
    ''' <summary>
    ''' Takes two VBByRefStr arguments. Under CharSet.Ansi, characters in Nombre that the system
    ''' ANSI code page cannot represent may not arrive unchanged, so accented text depends on that
    ''' code page.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbreComprobanteDeVenta(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef RIF As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Nombre As String) As Integer
    End Function
    ''' <summary>
    ''' Adds Direccion as a third string to the shape of Bematech_FI_AbreComprobanteDeVenta. Each of
    ''' the three strings is converted to ANSI on the way in and copied back on the way out.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbreComprobanteDeVentaEx(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef RIF As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Nombre As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Direccion As String) As Integer
    End Function
    ''' <summary>
    ''' Takes ten string parameters, with the date and time split into separate Dia, Mes, Ano, Hora,
    ''' Minuto and Secundo strings. The marshaler does no date formatting, so the caller decides
    ''' padding, for example whether month 3 is sent as "3" or "03".
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbreNotaDeCredito(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Nombre As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroSerie As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef RIF As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Dia As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Mes As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Ano As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Hora As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Minuto As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Secundo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef COO As String) As Integer
    End Function
    ''' <summary>
    ''' Nine parameters in a fixed order; CasasDecimales is the only one passed as an Integer by
    ''' value. Cantidad and ValorUnit are text, so 1.5 formatted with ToString under a culture that
    ''' uses a decimal comma arrives as "1,5".
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_DevolucionArticulo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descripcion As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Alicuota As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoCantidad As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cantidad As String, ByVal CasasDecimales As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorUnit As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoDescuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorDesc As String) As Integer
    End Function
    ''' <summary>
    ''' Same parameter layout as Bematech_FI_DevolucionArticulo, so argument-building code can serve
    ''' both, provided the order from Codigo through Descuento is kept.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VendeArticulo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descripcion As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Alicuota As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoCantidad As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cantidad As String, ByVal CasasDecimales As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorUnitario As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoDescuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descuento As String) As Integer
    End Function
    ''' <summary>
    ''' Takes no identifier, so which item it acts on is decided inside the DLL.
    ''' Bematech_FI_AnulaArticuloGenerico, by contrast, receives the item number as text.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AnulaArticuloAnterior() As Integer
    End Function
    ''' <summary>
    ''' NumeroArticulo is a string even though it names a number, so turning 7 into "7" or into a
    ''' padded form is the caller's job.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AnulaArticuloGenerico(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroArticulo As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AnulaCupon() As Integer
    End Function
    ''' <summary>
    ''' Takes two strings, FormaPago then Mensaje, against the six taken by Bematech_FI_CierraCupon.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierraCuponReducido(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Mensaje As String) As Integer
    End Function
    ''' <summary>
    ''' Six strings in fixed order, amounts included as text. A literal works as an argument because
    ''' VB passes a temporary copy to a ByRef parameter, but anything the DLL writes back into that
    ''' copy is then lost.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierraCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DescuentoIncremento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoDescuentoIncremento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorIncrementoDescuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Mensaje As String) As Integer
    End Function
    ''' <summary>
    ''' Nine strings, including IndiceDepartamento as text. ValorUnitario comes before Cantidad
    ''' here, the reverse of Bematech_FI_VendeArticulo, so code shared between the two must not
    ''' reuse the positional order.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VendeArticuloDepartamento(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descripcion As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Alicuota As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorUnitario As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cantidad As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Acrecimo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef IndiceDepartamento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef UnidadMedida As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ExtenderDescripcionArticulo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Descripcion As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_UsaUnidadMedida(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef UnidadMedida As String) As Integer
    End Function
    ''' <summary>
    ''' Valor is text like every other amount in this class, so its decimal separator comes from
    ''' however the caller formats it.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_RectificaFormasPago(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaOrigen As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaDestino As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' Three strings describe the adjustment. This and Bematech_FI_EfectuaFormaPago and
    ''' Bematech_FI_FinalizarCierreCupon are separate exports, and the class keeps no record of
    ''' which have already been called.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_IniciaCierreCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef IncrementoDescuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef TipoIncrementoDescuento As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorIncrementoDescuento As String) As Integer
    End Function
    ''' <summary>
    ''' Takes a single string where Bematech_FI_IniciaCierreCupon takes three. The two are distinct
    ''' entry points, not overloads, since each method name maps to its own export.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_IniciaCierreCuponIGTF(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Nmontovalor As String) As Integer
    End Function
    ''' <summary>
    ''' FormaPago and ValorFormaPago are both strings. Repeated calls are independent native calls,
    ''' and no amounts are totalled on the managed side.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_EfectuaFormaPago(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorFormaPago As String) As Integer
    End Function
    ''' <summary>
    ''' Adds a third string, DescripcionOpcional, to the shape of Bematech_FI_EfectuaFormaPago.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_EfectuaFormaPagoDescripcionForma(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorFormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DescripcionOpcional As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FinalizarCierreCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Mensaje As String) As Integer
    End Function

    ' LibReportes
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaX() As Integer
    End Function
    ''' <summary>
    ''' Differs from Bematech_FI_LecturaX only in the export it calls; both are parameterless.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaXSerial() As Integer
    End Function
    ''' <summary>
    ''' Fecha and Hora are ByRef strings, so the call can hand values back. If the native side
    ''' writes into them, pass variables that are already long enough, such as Space(10), because it
    ''' sees a buffer sized from the string given.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ReduccionZ(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Fecha As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Hora As String) As Integer
    End Function
    ''' <summary>
    ''' cTexto is a single string; any line breaks in it pass through as raw characters after ANSI
    ''' conversion.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_InformeGerencial(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cTexto As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_InformeGerencialTEF(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cTexto As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierraInformeGerencial() As Integer
    End Function
    ''' <summary>
    ''' The start and end of the range are two separate strings, and the declaration does not check
    ''' that the first precedes the second.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaMemoriaFiscalFecha(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cFechaInicial As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cFechaFinal As String) As Integer
    End Function
    ''' <summary>
    ''' Same two-string shape as the date-range reading, but cReduccionInicial and cReduccionFinal
    ''' are numbers sent as text.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaMemoriaFiscalReduccion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cReduccionInicial As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cReduccionFinal As String) As Integer
    End Function
    ''' <summary>
    ''' Serial counterpart of Bematech_FI_LecturaMemoriaFiscalFecha, with an identical signature.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaMemoriaFiscalSerialFecha(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cFechaInicial As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cFechaFinal As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LecturaMemoriaFiscalSerialReduccion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cReduccionInicial As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cReduccionFinal As String) As Integer
    End Function
    ''' <summary>
    ''' IndiceTotalizador is text here, unlike Bematech_FI_CrearTotalizadorSinIcms, which takes its
    ''' index as a by-value Integer.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_RecebimientoNoFiscal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef IndiceTotalizador As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String) As Integer
    End Function
    ''' <summary>
    ''' NumeroCupon travels as text, the same type Bematech_FI_NumeroCupon uses, so no numeric
    ''' conversion is needed to move a value between them.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbreComprobanteNoFiscalVinculado(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroCupon As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ImprimeComprobanteNoFiscalVinculado(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Texto As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_UsaComprobanteNoFiscalVinculadoTEF(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Texto As String) As Integer
    End Function
    ''' <summary>
    ''' Parameterless and matches Bematech_FI_AbreComprobanteNoFiscalVinculado by name, but nothing
    ''' here tracks whether that one was called first.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierraComprobanteNoFiscalVinculado() As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Sangria(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' Puts Valor before FormaPago, the same order as Bematech_FI_AperturaDelDia;
    ''' Bematech_FI_RecebimientoNoFiscal instead puts its index first.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Provision(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String) As Integer
    End Function
    ''' <summary>
    ''' To read text back through NumeroSerie, size the variable beforehand, for example with
    ''' Space(15). The returned characters can only fill the buffer built from the string that was
    ''' passed.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroSerie(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroSerie As String) As Integer
    End Function
    ''' <summary>
    ''' SubTotal comes back as text in the caller's variable. Parsing it into a number is left to
    ''' the caller and must match the format the DLL writes, which this declaration does not define.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_SubTotal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef SubTotal As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroCupon As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VersionFirmwareMFD(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef VersionFirmware As String) As Integer
    End Function
    ''' <summary>
    ''' Two ByRef strings in one call, so each needs its own sized variable if both are read.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CGC_IE(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef CGC As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef IE As String) As Integer
    End Function
    ''' <summary>
    ''' Starts a run of single-string declarations, each a separate export with the same VBByRefStr
    ''' read-back rules.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_GranTotal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef GranTotal As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Cancelamientos(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorCancelamientos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Descuentos(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorDescuentos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroOperacionesNoFiscales(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroOperaciones As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroCuponesAnulados(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroCancelamientos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroIntervenciones(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroIntervenciones As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroReducciones(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroReducciones As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroSustituicionesPropietario(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroSustituiciones As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_UltimoArticuloVendido(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroArticulo As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ClichePropietario(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cliche As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroCaja(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroCaja As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroTienda(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroTienda As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_SimboloMoneda(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef SimboloMoneda As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_MinutosPrendida(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Minutos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_MinutosImprimiendo(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Minutos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaModoOperacion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Modo As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaEpromConectada(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Flag As String) As Integer
    End Function
    ''' <summary>
    ''' Flag is a ByRef Integer, unlike the string queries. The native side gets a pointer to a
    ''' 32-bit slot and writes into it directly, so no pre-sizing is needed and the result is read
    ''' as a number.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FlagsFiscales(ByRef Flag As Integer) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ValorPagoUltimoCupon(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorCupon As String) As Integer
    End Function
    ''' <summary>
    ''' Fecha and Hora are both ByRef buffers, so reading both needs two variables of sufficient
    ''' length.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FechaHoraImpresora(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Fecha As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Hora As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ContadoresTotalizadoresNoFiscales(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Contadores As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaTotalizadoresNoFiscales(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Totalizadores As String) As Integer
    End Function
    ''' <summary>
    ''' Same two-string shape as Bematech_FI_FechaHoraImpresora; only the export called differs.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FechaHoraReducion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Fecha As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Hora As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_FechaMovimiento(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Fecha As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaTruncamiento(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Flag As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Agregado(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ValorIncrementos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ContadorBilletePasaje(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ContadorPasaje As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaAlicuotasIss(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef AlicuotasIss As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaFormasPago(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Formas As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaRecebimientoNoFiscal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Recebimientos As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaDepartamentos(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Departamentos As String) As Integer
    End Function
    ''' <summary>
    ''' This is the one string marshaled as AnsiBStr instead of VBByRefStr. It travels as a
    ''' length-prefixed BSTR of ANSI characters. Because it is ByRef, a BSTR the native side puts in
    ''' its place is converted back into TipoImpresora, so the result is not bound to the original
    ''' string's length.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaTipoImpresora(<MarshalAs(UnmanagedType.AnsiBStr)> ByRef TipoImpresora As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaTotalizadoresParciales(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cTotalizadores As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_RetornoAlicuotas(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cAliquotas As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_DatosUltimaReduccion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef datosreduccion As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_MonitoramentoPapel(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Lineas As String) As Integer
    End Function
    ''' <summary>
    ''' Both strings are VBByRefStr, so either can be written by the native side, and pre-sizing
    ''' applies to whichever carries a result.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ValorFormaPago(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ValorTotalizadorNoFiscal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Totalizador As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_NumeroComprobanteFiscal(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef NumeroCupon As String) As Integer
    End Function

    ' LibFuncoes
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CodigoBarrasITFMFD(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String) As Integer
    End Function
    ''' <summary>
    ''' Each barcode declaration takes the code as one string, and nothing on the managed side
    ''' checks its length or characters.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CodigoBarrasEAN13MFD(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CodigoBarrasCODE128MFD(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Codigo As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_Autenticacion() As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ProgramaCaracterAutenticacion(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Parametros As String) As Integer
    End Function

    ' LibAcciones
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AccionaGaveta() As Integer
    End Function
    ''' <summary>
    ''' EstadoGaveta is a ByRef Integer filled by the native side, the same pointer-to-Int32 pattern
    ''' as Bematech_FI_FlagsFiscales.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaEstadoGaveta(ByRef EstadoGaveta As Integer) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ResetaImpresora() As Integer
    End Function
    ''' <summary>
    ''' Nothing here records whether the port is open, so pairing this with
    ''' Bematech_FI_CierraPuertaSerial is up to the caller.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AbrePuertaSerial() As Integer
    End Function
    ''' <summary>
    ''' Three ByRef Integers, each a pointer to a 32-bit slot the native side can write. The order
    ''' ACK, st1, ST2 matters because binding is positional.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaEstadoImpresora(ByRef ACK As Integer, ByRef st1 As Integer, ByRef ST2 As Integer) As Integer
    End Function
    ''' <summary>
    ''' Identical signature to Bematech_FI_VerificaEstadoImpresora, so the same three variables can
    ''' be reused for either call.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_RetornoImpresora(ByRef ACK As Integer, ByRef st1 As Integer, ByRef ST2 As Integer) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierraPuertaSerial() As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VerificaImpresoraPrendida() As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ImprimeConfiguracionesImpresora() As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ImprimeDepartamentos() As Integer
    End Function
    ''' <summary>
    ''' Takes Valor then FormaPago, in the same order as Bematech_FI_Provision.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_AperturaDelDia(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Valor As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef FormaPago As String) As Integer
    End Function
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_CierreDelDia() As Integer
    End Function
    ''' <summary>
    ''' Ten parameters mix VBByRefStr strings with four by-value Integers, Fechas, Cantidad, Vias
    ''' and Firma, at positions 3, 4, 9 and 10. A mismatch in that layout is not caught at compile
    ''' time.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ImpresionCarne(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Titulo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Percelas As String, ByVal Fechas As Integer, ByVal Cantidad As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Texto As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cliente As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef RG_CPF As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Cupon As String, ByVal Vias As Integer, ByVal Firma As Integer) As Integer
    End Function
    ''' <summary>
    ''' Modelo is the only Integer, passed by value in second position; Puerta, Peso, PrecioKilo and
    ''' Total are all VBByRefStr.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_InfoBalanza(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Puerta As String, ByVal Modelo As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Peso As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef PrecioKilo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef Total As String) As Integer
    End Function
    ''' <summary>
    ''' When Version is read back, it must be pre-sized like the other result strings.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_VersionDll(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Version As String) As Integer
    End Function
    ''' <summary>
    ''' The declaration states no required length for RETORNO, so callers choose a size large enough
    ''' for what they expect back.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_LeerArchivoRetorno(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef RETORNO As String) As Integer
    End Function
    ''' <summary>
    ''' Takes four strings, cTipo, cDadoInicial, cDadoFinal and cUsuario, in fixed order. As with
    ''' every declaration here, the Integer result comes back unchanged, and interpreting it is up
    ''' to the caller.
    ''' </summary>
    <DllImport("BEMAFI32.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function Bematech_FI_ImpresionCintaDetalle(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef cTipo As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cDadoInicial As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cDadoFinal As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef cUsuario As String) As Integer
    End Function

End Class
