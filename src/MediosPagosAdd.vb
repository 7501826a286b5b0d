''' <summary>
''' Adds a payment line to an order on PagoNew: method, currency, amount and reference go to
''' ispagos for the order and document type, where PagoNew reads them back. Mode 1 is a payment
''' received; mode 2 is change given back to the customer (a line going out, which may pass
''' what is owed only when overdraft is allowed).
''' </summary>
Public Class MediosPagosAdd
    Private TipoDoc As String = "FCT"
    Private Pedido As Integer
    Private Modo As Byte
    Private Falta As Double
    Private Operador As String = ""
    Private Estacion As String = ""
    Private SobreGiro As Boolean

    Friend Sub PrepararlosPagos(ByVal nmodulo As Byte, ByVal ntipodoc As String, ByVal nsaldoDispo As Double, ByVal npedido As Integer,
                                ByVal nfalta As Double, ByVal nidcliente As Integer, ByVal nemail As String, ByVal nrif As String,
                                ByVal nmodo As Byte, ByVal nsoloEfectivo As Boolean, ByVal nsoloDevolucion As Boolean,
                                ByVal nmonto1 As Double, ByVal nmonto2 As Double, ByVal nmonto3 As Double, ByVal nmonto4 As Double,
                                ByVal nreferencia As String, ByVal nidbanco As Integer, ByVal nigtf As Boolean,
                                ByVal noperador As String, ByVal nestacion As String, ByVal nsobregiro As Boolean,
                                ByVal nextra1 As Boolean, ByVal nextra2 As Boolean)
        TipoDoc = ntipodoc : Pedido = npedido : Modo = nmodo
        Falta = Math.Abs(nfalta)
        Operador = noperador : Estacion = nestacion : SobreGiro = nsobregiro
        LblTitulo.Text = If(nmodo = 2, "Vuelto o Cambio al Cliente", "Registrar Pago")
        Text = LblTitulo.Text & " - " & nreferencia
        Label1.Text = If(nmodo = 2, "Vuelto", "Falta")
        LblFalta.Text = My_Formati(Falta, decTot, 1)
        LblDisponible.Text = If(nsaldoDispo > 0, "Saldo a favor: " & My_Formati(nsaldoDispo, decTot, 1), "")
        Dim prod As New Prod_listados
        CmbMedio.Items.Clear()
        For i As Byte = 1 To 12
            If nsoloEfectivo And i <> 1 And i <> 4 And i <> 10 Then Continue For
            If i = 5 And nsaldoDispo <= 0 Then Continue For
            CmbMedio.Items.Add(prod.DevCategoriaMedioPagoSTR(i))
        Next
        CmbMedio.SelectedIndex = 0
        CmbMoneda.Items.Clear()
        CmbMoneda.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then CmbMoneda.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then CmbMoneda.Items.Add(Monex2.ToString)
        CmbMoneda.SelectedIndex = 0
        TxtMonto.Text = My_Formati(Falta, decTot, 0)
        TxtRef.Text = ""
    End Sub

    Private Function Tasa() As Double
        If CmbMoneda.Text = Mone.ToString Then Return 1
        Return DevMonedaValorcambioDeCobroDBL(CmbMoneda.Text)
    End Function

    Private Sub CmbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMoneda.SelectedIndexChanged
        Dim t As Double = Tasa()
        LblTasa.Text = If(t = 1, "", "Tasa " & My_Formati(t, decTot, 1))
        If t > 0 Then TxtMonto.Text = My_Formati(Falta / t, decTot, 0)
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim monto As Double = NumeroDe(TxtMonto.Text)
        Dim t As Double = Tasa()
        If monto <= 0 Or t <= 0 Then
            MsgBox("¡Indique un monto válido!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim local As Double = My_Formati(monto * t, decTot, 0)
        If Modo = 2 And local > Falta And Not SobreGiro Then
            MsgBox("¡El vuelto no puede superar " & LblFalta.Text & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim prod As New Prod_listados
        Dim categoria As Byte = prod.DevCategoriaMedioPagoBYTE(CmbMedio.Text)
        Dim fecha As String = Main.lblfecaja.Text
        Dim ok As Boolean = Inst_AddEdit_PagosNew(False, 0, Pedido, DevTipoDocumentoSoloPagosByte(TipoDoc), categoria, categoria,
                                                  DevMonedaID(CmbMoneda.Text), local, monto, t, False, fecha, fecha, False, Modo = 2, 0,
                                                  TxtRef.Text.Trim, Format(Now, "HH:mm:ss"), 0, 0, CmbMedio.Text, CmbMoneda.Text, "", 1, False, 0, 0, Operador, Val(Estacion))
        If Not ok Then
            MsgBox("¡No se pudo registrar el pago!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Close()
    End Sub
End Class
