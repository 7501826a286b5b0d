''' <summary>
''' Settings and functions of the card gateway (Merchant_TheFactoryHka): the merchant data kept
''' in its settings file, the address of the gateway service, and its functions (purchase,
''' void, batch close, reports, vouchers), each showing the gateway's answer.
''' </summary>
Public Class MerchantOtp
    Private ReadOnly Pasarela As New Merchant_TheFactoryHka
    Private Const NumeroPasarela As Byte = 5

    Private Sub MerchantOtp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pasarela.Funciones_listadas(CmbFuncion)
        CmbFuncion.SelectedIndex = 0
        Dim archivo As String = RutaLocal.ToString & "clmalm11" & NumeroPasarela & ".dat"
        Dim linea As String = ""
        Try
            If My.Computer.FileSystem.FileExists(archivo) Then
                For Each l As String In My.Computer.FileSystem.ReadAllText(archivo).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    linea = Mid(l, 2)
                Next
            End If
        Catch ex As Exception
        End Try
        Dim d() As String = Split(linea & "|||||||", "|")
        TxtMerchant.Text = d(0) : TxtUsuario.Text = d(1) : TxtSucursal.Text = d(3)
        TxtCaja.Text = d(4) : TxtTelefono.Text = d(5) : TxtBancos.Text = d(6)
        TxtUrl.Text = ServicioUrlLeer("pasarela" & NumeroPasarela)
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        Dim linea As String = TxtMerchant.Text.Trim & "|" & TxtUsuario.Text.Trim & "||" & TxtSucursal.Text.Trim & "|" &
                              TxtCaja.Text.Trim & "|" & TxtTelefono.Text.Trim & "|" & TxtBancos.Text.Trim
        If Pasarela.CierraConfVpos(linea) And ServicioUrlGuardar("pasarela" & NumeroPasarela, TxtUrl.Text) Then
            Pasarela.IniciarConf()
            MsgBox("¡Configuración guardada!", MsgBoxStyle.Information, Text)
        Else
            MsgBox("¡No se pudo guardar la configuración!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub BtnEjecutar_Click(sender As Object, e As EventArgs) Handles BtnEjecutar.Click
        Pasarela.IniciarConf()
        Dim respuesta As String = ""
        Select Case CmbFuncion.SelectedIndex
            Case 0, 1
                respuesta = Pasarela.Compra_TarjetaS(CmbFuncion.SelectedIndex + 1, NumeroDe(TxtValor.Text), "", "0")
            Case 2, 3
                Dim idAnula As String = InputBox("Referencia de la operación a anular", Text)
                If idAnula = "" Then Exit Sub
                respuesta = Pasarela.AnulaCompra_TarjetaS(CmbFuncion.SelectedIndex - 1, NumeroDe(TxtValor.Text), "", idAnula)
            Case 4, 5, 6
                respuesta = Pasarela.Imprime_ReporteSitef(CmbFuncion.SelectedIndex - 3)
            Case 7
                respuesta = Pasarela.Imprime_Voucher(Val(TxtValor.Text))
            Case 8
                respuesta = Pasarela.Muestra_Voucher(Val(TxtValor.Text))
        End Select
        Dim partes() As String = Split(respuesta & "||||", "|")
        MsgBox(If(partes(3) <> "", partes(3), respuesta), If(partes(0) = "201", MsgBoxStyle.Information, MsgBoxStyle.Exclamation), CmbFuncion.Text)
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
