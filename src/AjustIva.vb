''' <summary>
''' Asked by UpdateTasasIva when sales of the month in lblmonth ("MM/yyyy") carry no tax rate
''' yet (ventas.fvaliv1 empty): Aceptar stores the rate given for those sales of the month.
''' </summary>
Public Class AjustIva

    Private Sub AjustIva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        numvalor.Value = CDec(Math.Min(99, Math.Max(0, Iva1)))
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Dim inicio As String = "01/" & lblmonth.Text
        If EjecutaParam("UPDATE ventas SET fvaliv1=@v WHERE fdate BETWEEN @fini AND @ffin AND fvaliv1 IS NULL",
                        "@v", CDbl(numvalor.Value), "@fini", FechaFormatedYMD(inicio), "@ffin", FechaFormatedYMD(Fin_del_Mes(inicio))) Then
            Me.Close()
        Else
            MsgBox("¡No se pudo guardar el valor del " & IVApais.ToString & "!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
