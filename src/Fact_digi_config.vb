''' <summary>
''' Settings of the digital-invoice provider that Setup names ("Factura Digital ..."). The provider
''' class (FctDig_*) names its fields through ListarConfOptions and keeps them in its own settings
''' file (OpenConfDfacture / Save_ConfDfacture, in the company's Servicios folder) as one line of
''' "||"-separated fields: 0 to 2 the texts of Lbldet1 to Lbldet3, 3 to 6 the choices of CmbM1 to
''' CmbM4, 7 to 16 the resolution and numbering (E-mision), 18 and 19 the texts of Lbldet3Ext and
''' Lbldet4Ext (the service URL). Field 17 is kept as read.
''' </summary>
Public Class Fact_digi_config

    Private Proveedor As FctDigital.Proveedor = FctDigital.Proveedor.Ninguno
    Private Campos(19) As String

    ''' <summary>
    ''' Picks the provider of nimpresora, lets it name the fields and fills them from its file.
    ''' </summary>
    Friend Sub PreparaEntorno(ByVal nimpresora As String)
        LblProveedor.Text = nimpresora
        Proveedor = FctDigital.Elegir(nimpresora)
        BtnGuardar.Enabled = (Proveedor <> FctDigital.Proveedor.Ninguno)
        GrpNumeracion.Visible = (Proveedor = FctDigital.Proveedor.EmisionCo)
        Dim leido As String = ""
        Dim enlace As String = ""
        Select Case Proveedor
            Case FctDigital.Proveedor.CG
                Dim p As New FctDig_CGImprenta : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.Novus
                Dim p As New FctDig_Novus : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.Smart
                Dim p As New FctDig_smart : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.Serdimpre
                Dim p As New FctDig_Serdimpre : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.TheFhkaVE
                Dim p As New FctDig_TheFhkaVE : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.Unidigital
                Dim p As New FctDig_Unidigital : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case FctDigital.Proveedor.EmisionCo
                Dim p As New FctDig_emisionCo : p.ListarConfOptions() : leido = p.OpenConfDfacture() : enlace = p.GetLinkDefault()
            Case Else
                FctDigital.NoDisponible(nimpresora)
        End Select
        Dim partes() As String = Split(leido, "||")
        ReDim Campos(19)
        For i As Integer = 0 To Math.Min(19, UBound(partes))
            Campos(i) = partes(i)
        Next
        For i As Integer = 0 To 19
            If Campos(i) Is Nothing Then Campos(i) = ""
        Next
        TxtDet1.Text = Campos(0)
        TxtDet2.Text = Campos(1)
        TxtDet3.Text = Campos(2)
        Elegir(CmbM1, Campos(3))
        Elegir(CmbM2, Campos(4))
        Elegir(CmbM3, Campos(5))
        Elegir(CmbM4, Campos(6))
        For i As Integer = 7 To 16
            CampoNumeracion(i).Text = Campos(i)
        Next
        TxtDet3Ext.Text = Campos(18)
        TxtDet4Ext.Text = IIf(Campos(19) = "", enlace, Campos(19))
    End Sub

    ''' <summary>
    ''' Selects the stored choice, or the first one when nothing (or an unknown text) is stored.
    ''' </summary>
    Private Sub Elegir(ByVal cmb As ComboBox, ByVal valor As String)
        cmb.SelectedIndex = -1
        If cmb.Items.Contains(valor) Then
            cmb.SelectedItem = valor
        ElseIf cmb.Items.Count > 0 Then
            cmb.SelectedIndex = 0
        End If
    End Sub

    Private Function CampoNumeracion(ByVal nindice As Integer) As TextBox
        Return CType(GrpNumeracion.Controls("TxtCampo" & nindice), TextBox)
    End Function

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        Campos(0) = TxtDet1.Text
        Campos(1) = TxtDet2.Text
        Campos(2) = TxtDet3.Text
        Campos(3) = CmbM1.Text
        Campos(4) = CmbM2.Text
        Campos(5) = CmbM3.Text
        Campos(6) = CmbM4.Text
        For i As Integer = 7 To 16
            Campos(i) = CampoNumeracion(i).Text
        Next
        Campos(18) = TxtDet3Ext.Text
        Campos(19) = TxtDet4Ext.Text
        ' "|" inside a value would split it into two fields when the provider reads the line.
        For i As Integer = 0 To 19
            Campos(i) = Replace(Replace(Campos(i), "|", ""), vbCrLf, " ")
        Next
        Dim linea As String = Join(Campos, "||")
        Try
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Servicios")
        Catch ex As Exception
        End Try
        Dim ok As Boolean = False
        Select Case Proveedor
            Case FctDigital.Proveedor.CG : ok = New FctDig_CGImprenta().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.Novus : ok = New FctDig_Novus().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.Smart : ok = New FctDig_smart().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.Serdimpre : ok = New FctDig_Serdimpre().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.TheFhkaVE : ok = New FctDig_TheFhkaVE().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.Unidigital : ok = New FctDig_Unidigital().Save_ConfDfacture(linea)
            Case FctDigital.Proveedor.EmisionCo : ok = New FctDig_emisionCo().Save_ConfDfacture(linea)
        End Select
        If ok Then
            MsgBox("¡Configuración guardada satisfactoriamente!", MsgBoxStyle.Information, LblProveedor.Text)
            Me.Close()
        Else
            MsgBox("¡No se pudo guardar la configuración!", MsgBoxStyle.Exclamation, LblProveedor.Text)
        End If
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
