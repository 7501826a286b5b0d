''' <summary>
''' Holds a flat record of auto-implemented String properties with no methods, constructor or
''' validation, so every value, including amounts, dates, flags and lists, is kept as raw text.
''' </summary>
Class MyMegaSoftJason
    Property codRespuesta As String
    Property mensajeRespuesta As String
    Property nombreVoucher As String
    Property numSeq As String
    Property numeroTarjeta As String
    Property cedula As String
    ''' <summary>
    ''' Amounts are plain strings: nothing here parses or checks their format, so numeric conversion
    ''' and culture handling fall to whatever code reads them.
    ''' </summary>
    Property montoTransaccion As String
    Property montoAvance As String
    Property montoServicios As String
    Property montoServiciosAprobado As String
    Property montoDonativo As String
    Property tipoCuenta As String
    Property tipoTarjeta As String
    ''' <summary>
    ''' Dates and times likewise stay in whatever text format was assigned.
    ''' </summary>
    Property fechaExpiracion As String
    Property existeCopiaVoucher As String
    Property fechaTransaccion As String
    Property horaTransaccion As String
    Property terminalVirtual As String
    Property tipoTransaccion As String
    Property numeroAutorizacion As String
    Property codigoAfiliacion As String
    Property tid As String
    Property numeroReferencia As String
    Property nombreAutorizador As String
    Property codigoAdquiriente As String
    Property numeroLote As String
    Property tipoProducto As String
    Property bancoEmisorCheque As String
    Property numeroCuenta As String
    Property numeroCheque As String
    Property tipoMonedaFiat As String
    Property descrMonedaFiat As String
    Property montoCriptomoneda As String
    Property tipoCriptomoneda As String
    Property descrCriptomoneda As String
    Property tipoMoneda As String
    Property montoDivisa As String
    Property descrMoneda As String
    Property archivoCierre As String
    ''' <summary>
    ''' Flag properties are String, not Boolean, so comparisons must match the exact stored text.
    ''' </summary>
    Property flagImpresion As String
    Property medioPago As String
    Property voucherServicios As String
    ''' <summary>
    ''' List-named properties hold one String, not a collection, so any splitting is up to callers.
    ''' </summary>
    Property listaTransServiciosOLB As String
    Property numeroTarjetaEnmascarado As String
    Property listaSaldosPrepago As String
    Property saldoDisponible As String
    Property numSeqOrden As String
    Property idOrden As String
    Property montoTransaccionDolares As String
    Property montoFinanciado As String
    ''' <summary>
    ''' Any property never assigned stays Nothing, not an empty string.
    ''' </summary>
    Property montoFinanciadoDolares As String
End Class
