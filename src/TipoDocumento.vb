''' <summary>
''' Kind of document held in eTipoDoc while a sale document is printed: 0 is an invoice (1 a
''' credit note and 2 a debit note, as Facturacion sets them).
''' </summary>
Public Enum TipoDocumento
    Factura = 0
End Enum
