''' <summary>
''' The tax books that Libros and AuditoriaFiscal show: the sales book (ventas), the purchases
''' book (lista_compras) and the VAT summary of a period, with the withholdings of pivva.
''' </summary>
Partial Module ModMain

    ''' <summary>
    ''' Fiscal documents issued between f1 and f2 (invoices, credit and debit notes; with todos
    ''' every document type, voided ones included) with their exempt amount, bases, taxes and VAT
    ''' withheld.
    ''' </summary>
    Friend Function LibroVentasTabla(ByVal f1 As Date, ByVal f2 As Date, ByVal todos As Boolean) As DataTable
        Dim sql As String = "SELECT fdate AS Fecha, ftipo AS Tipo, fnumero AS Numero, fclienterif AS RIF, fclienten AS Cliente," &
                            " ftotal AS Total, fexento AS Exento, fbase1 AS Base1, fiva1 AS Impuesto1, fbase2 AS Base2, fiva2 AS Impuesto2," &
                            " fbase3 AS Base3, fiva3 AS Impuesto3, fretiva AS Retenido FROM ventas WHERE fdate BETWEEN @f1 AND @f2" &
                            IIf(todos, "", " AND ftipo IN ('FCT','NCD','NDB')") & " ORDER BY fdate, ftipo, fnumero"
        Return ConsultaParam(sql, "@f1", FechaFormatedYMD(f1), "@f2", FechaFormatedYMD(f2))
    End Function

    ''' <summary>
    ''' Confirmed purchases (buy_conforma 1) dated between f1 and f2 with the supplier's tax ID.
    ''' </summary>
    Friend Function LibroComprasTabla(ByVal f1 As Date, ByVal f2 As Date) As DataTable
        Dim sql As String = "SELECT l.buy_fecha AS Fecha, l.buy_numerof AS Numero, p.srif AS RIF, l.buy_provnombre AS Proveedor," &
                            " l.buy_total AS Total, l.buy_exento AS Exento, l.buy_base AS Base, l.buy_iva AS Impuesto" &
                            " FROM lista_compras l LEFT JOIN proveedores p ON p.sproid=l.buy_idprov" &
                            " WHERE l.buy_conforma=1 AND l.buy_fecha BETWEEN @f1 AND @f2 ORDER BY l.buy_fecha, l.buy_numerof"
        Return ConsultaParam(sql, "@f1", FechaFormatedYMD(f1), "@f2", FechaFormatedYMD(f2))
    End Function

    ''' <summary>
    ''' VAT of the period f1 to f2, from its sales book and purchases book as LibroVentasTabla
    ''' (fiscal documents only) and LibroComprasTabla read them: tax charged on sales (credit
    ''' notes subtract), tax paid on purchases, VAT withheld by customers and by the company
    ''' (pivva, not void), and the tax to pay.
    ''' </summary>
    Friend Function ResumenIvaTabla(ByVal libroVentas As DataTable, ByVal libroCompras As DataTable, ByVal f1 As Date, ByVal f2 As Date) As DataTable
        Dim debito, credito, bases, compras As Double
        For Each r As DataRow In libroVentas.Rows
            Dim signo As Integer = IIf(r("Tipo").ToString = "NCD", -1, 1)
            debito += signo * (NumeroDe(r("Impuesto1")) + NumeroDe(r("Impuesto2")) + NumeroDe(r("Impuesto3")))
            bases += signo * (NumeroDe(r("Base1")) + NumeroDe(r("Base2")) + NumeroDe(r("Base3")))
        Next
        For Each r As DataRow In libroCompras.Rows
            credito += NumeroDe(r("Impuesto"))
            compras += NumeroDe(r("Base"))
        Next
        Dim retenidas, emitidas As Double
        For Each r As DataRow In ConsultaParam("SELECT pitipo, SUM(pimonto) AS monto FROM pivva WHERE pifecha BETWEEN @f1 AND @f2" &
                                               " AND piname<>'ANULADO' GROUP BY pitipo", "@f1", FechaFormatedYMD(f1), "@f2", FechaFormatedYMD(f2)).Rows
            If Val(r("pitipo").ToString) = 1 Then retenidas = NumeroDe(r("monto")) Else emitidas = NumeroDe(r("monto"))
        Next
        Dim t As New DataTable
        t.Columns.Add("Concepto")
        t.Columns.Add("Monto")
        t.Rows.Add("Bases imponibles de ventas", My_Formati(bases, decTot, 1))
        t.Rows.Add("Débito fiscal (" & IVApais.ToString & " de ventas)", My_Formati(debito, decTot, 1))
        t.Rows.Add("Bases imponibles de compras", My_Formati(compras, decTot, 1))
        t.Rows.Add("Crédito fiscal (" & IVApais.ToString & " de compras)", My_Formati(credito, decTot, 1))
        t.Rows.Add("Retenciones de " & IVApais.ToString & " recibidas", My_Formati(retenidas, decTot, 1))
        t.Rows.Add("Retenciones de " & IVApais.ToString & " emitidas", My_Formati(emitidas, decTot, 1))
        t.Rows.Add("Impuesto a pagar", My_Formati(debito - credito - retenidas, decTot, 1))
        Return t
    End Function
End Module
