''' <summary>
''' Programs the fiscal printer whose name Setup puts in Label2: the eight header and footer
''' lines, its date and time, the three tax rates and the payment method names (ConsolaFiscal
''' sends each to the model's driver). The printer keeps them; nothing is stored here.
''' </summary>
Public Class Conffiscal

    Private Sub Conffiscal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtfecha.Value = Now
        dthora.Value = Now
        numiva1.Value = CDec(Math.Min(99, Math.Max(0, Iva1)))
        numiva2.Value = CDec(Math.Min(99, Math.Max(0, Iva2)))
        numiva3.Value = CDec(Math.Min(99, Math.Max(0, Iva3)))
    End Sub

    Private Sub Resultado(ByVal nok As Boolean, ByVal nque As String)
        If nok Then
            MsgBox("¡" & nque & " programado satisfactoriamente!", MsgBoxStyle.Information, Label2.Text)
        Else
            MsgBox("¡No se pudo programar: " & nque & "!" & vbCrLf & "La impresora no respondió o su modelo no admite la función.", MsgBoxStyle.Exclamation, Label2.Text)
        End If
    End Sub

    Private Sub BtnEncabezados_Click(sender As Object, e As EventArgs) Handles BtnEncabezados.Click
        Dim t() As String = {txtenc1.Text, txtenc2.Text, txtenc3.Text, txtenc4.Text, txtenc5.Text, txtenc6.Text, txtenc7.Text, txtenc8.Text}
        Resultado(New ConsolaFiscal(Label2.Text).Encabezados(t), "Encabezado")
    End Sub

    Private Sub BtnPies_Click(sender As Object, e As EventArgs) Handles BtnPies.Click
        Dim t() As String = {txtpie1.Text, txtpie2.Text, txtpie3.Text, txtpie4.Text, txtpie5.Text, txtpie6.Text, txtpie7.Text, txtpie8.Text}
        Resultado(New ConsolaFiscal(Label2.Text).PiesDePagina(t), "Pie de página")
    End Sub

    Private Sub BtnFechaHora_Click(sender As Object, e As EventArgs) Handles BtnFechaHora.Click
        Resultado(New ConsolaFiscal(Label2.Text).FechaHora(dtfecha.Value, dthora.Value), "Fecha y hora")
    End Sub

    Private Sub BtnTasas_Click(sender As Object, e As EventArgs) Handles BtnTasas.Click
        Resultado(New ConsolaFiscal(Label2.Text).TasasIva(numiva1.Value, numiva2.Value, numiva3.Value), "Tasas de " & IVApais.ToString)
    End Sub

    Private Sub BtnMedios_Click(sender As Object, e As EventArgs) Handles BtnMedios.Click
        Resultado(New ConsolaFiscal(Label2.Text).MediosDePago(), "Medios de pago")
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
