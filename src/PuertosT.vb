''' <summary>
''' Port picker for the devices of the configuration (cash drawer, display, scale, fiscal
''' printer): the caller names the device in lbldiposi, its current port in lbltoshow and, where
''' the fiscal printer can drive the device, a hint in lblademas. The chosen port goes back into the
''' configuration's field for that device.
''' </summary>
Public Class PuertosT

    Private Sub PuertosT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstpuertos.Items.Clear()
        For Each p As String In IO.Ports.SerialPort.GetPortNames()
            If Not lstpuertos.Items.Contains(p) Then lstpuertos.Items.Add(p)
        Next
        ' The usual serial and parallel names, for devices not plugged in yet.
        For i As Integer = 1 To 9
            If Not lstpuertos.Items.Contains("COM" & i) Then lstpuertos.Items.Add("COM" & i)
        Next
        If lbldiposi.Text = "Impresora Fiscal" Then
            lstpuertos.Items.Add("IP")
        Else
            lstpuertos.Items.Add("LPT1")
            lstpuertos.Items.Add("USB")
        End If
        If lblademas.Text <> "" Then lstpuertos.Items.Add("Impresora Fiscal")
        lblademas.Visible = (lblademas.Text <> "")
        If lstpuertos.Items.Contains(lbltoshow.Text) Then lstpuertos.SelectedItem = lbltoshow.Text
        Me.Text = "Puerto de " & lbldiposi.Text
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If lstpuertos.SelectedIndex < 0 Then Exit Sub
        Dim puerto As String = lstpuertos.SelectedItem.ToString
        Select Case lbldiposi.Text
            Case "Gaveta" : Setup.txtpuertogaveta.Text = puerto
            Case "Display" : Setup.txtpuertodisplay.Text = puerto
            Case "Balanza digital" : Setup.txtpuertobalanza.Text = puerto
            Case "Impresora Fiscal"
                ' The alternate printer's button is the one that opened the picker when it has the
                ' focus.
                If Setup.BtnFiscalPortAddAlterna.Focused Then
                    Setup.TxtpuertoprinterAlterna.Text = puerto
                Else
                    Setup.Txtpuertoprinter.Text = puerto
                End If
        End Select
        lbltoshow.Text = puerto
        Me.Close()
    End Sub

    Private Sub lstpuertos_DoubleClick(sender As Object, e As EventArgs) Handles lstpuertos.DoubleClick
        BtnAceptar.PerformClick()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub PuertosT_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Each device sets its labels again on a fresh instance.
        Me.Dispose()
    End Sub
End Class
