''' <summary>
''' Fiscal audit (opened with the yearly audit key): every document issued in a period from
''' ventas, voided ones included, with its exempt amount, bases, taxes and VAT withheld, and
''' the totals of the fiscal documents; printed, and with a fiscal printer its fiscal memory
''' report of the same dates (ConsolaFiscal).
''' </summary>
Public Class AuditoriaFiscal

    Private Sub AuditoriaFiscal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        date2.Value = Today
        date1.Value = New Date(Today.Year, Today.Month, 1)
        BtnMemoria.Enabled = Pfiscal
        Mostrar()
    End Sub

    Private Sub Mostrar()
        Dim t As DataTable = LibroVentasTabla(date1.Value.Date, date2.Value.Date, True)
        db1.DataSource = t
        Dim total, bases, impuestos As Double
        For Each r As DataRow In t.Rows
            If r("Tipo").ToString <> "FCT" And r("Tipo").ToString <> "NCD" And r("Tipo").ToString <> "NDB" Then Continue For
            Dim signo As Integer = IIf(r("Tipo").ToString = "NCD", -1, 1)
            total += signo * NumeroDe(r("Total"))
            bases += signo * (NumeroDe(r("Base1")) + NumeroDe(r("Base2")) + NumeroDe(r("Base3")))
            impuestos += signo * (NumeroDe(r("Impuesto1")) + NumeroDe(r("Impuesto2")) + NumeroDe(r("Impuesto3")))
        Next
        lbltotales.Text = t.Rows.Count & " documento(s)   Total fiscal: " & My_Formati(total, decTot, 1) & "   Bases: " & My_Formati(bases, decTot, 1) &
                          "   " & IVApais.ToString & ": " & My_Formati(impuestos, decTot, 1)
    End Sub

    Private Sub BtnMostrar_Click(sender As Object, e As EventArgs) Handles BtnMostrar.Click
        Mostrar()
    End Sub

    Private Sub BtnMemoria_Click(sender As Object, e As EventArgs) Handles BtnMemoria.Click
        PFNerror = False
        If Not New ConsolaFiscal(ImpFact.ToString).MemoriaPorFechas(date1.Value, date2.Value) Or PFNerror Then
            MsgBox("¡No se pudo imprimir el reporte de memoria fiscal!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ImprimirListado(Me.Text & " del " & Format(date1.Value, "dd/MM/yyyy") & " al " & Format(date2.Value, "dd/MM/yyyy"), TablaDeGrid(db1))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
