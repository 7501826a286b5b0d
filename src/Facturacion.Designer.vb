Partial Class Facturacion
    Private CorX As Integer
    Private Cory As Integer
    Private TemporalObject As ReciboDatosInlude
    Private Sub RecibosHojaCarta(sender As System.Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente As New Font("Arial", 8, FontStyle.Bold)
        Dim FuenteT As New Font("Arial", 14, FontStyle.Bold)
        Dim StrForm As New StringFormat(StringFormatFlags.NoClip)
        StrForm.Alignment = StringAlignment.Near
        Dim StrFormR As New StringFormat()
        StrFormR.Alignment = StringAlignment.Far
        Cory = (1 * fuente.GetHeight(ev.Graphics))
        CorX = ev.MarginBounds.Left - 70

        Cory = TituloReportes(ev, Cory, CorX, 0, 0, 0, 1, 1)

        Dim datos As New ReciboDatos

        Dim recttit As New Rectangle(CorX, Cory, ev.MarginBounds.Width + 190, FuenteT.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(datos.reciboNro & Format(Val(ModMain.NreciboX), "000000"), FuenteT, Brushes.Black, recttit, StrForm)
        Cory += FuenteT.GetHeight(ev.Graphics) * 2
        Dim Corxx As Integer = 250
        fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(datos.nombre, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)


        fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(datos.rifCedula, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(datos.concepto, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, fuente, Brushes.Black, Corxx + 20, Cory)

        Cory += (fuente.GetHeight(ev.Graphics) * 2)
        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.fechaEmite, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.horaEmite, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.ambitoDocumento, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.numeroDocumento, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.monedaDoc, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)

        fuente = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(datos.tasaCambioMoneda, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, fuente, Brushes.Black, Corxx + 20, Cory)
        Cory += (fuente.GetHeight(ev.Graphics) + 5)
        If TemporalObject.fechaInicio <> "" Then
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(datos.fechaInicio, fuente, Brushes.Black, Corxx, Cory, StrFormR)
            fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, fuente, Brushes.Black, Corxx + 20, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
        End If
        If TemporalObject.totalDeudaInicial <> "" Then
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(datos.totalDeudaInicial, fuente, Brushes.Black, Corxx, Cory, StrFormR)
            fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, fuente, Brushes.Black, Corxx + 20, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
        End If
        If TemporalObject.totalPagosPrevios <> "" Then
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(datos.totalPagosPrevios, fuente, Brushes.Black, Corxx, Cory, StrFormR)
            fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, fuente, Brushes.Black, Corxx + 20, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
        End If
        If TemporalObject.totalRecibo <> "" Then
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(datos.totalRecibo, fuente, Brushes.Black, Corxx, Cory, StrFormR)
            fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, fuente, Brushes.Black, Corxx + 20, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
        End If
        If TemporalObject.totalDeuda <> "" Then
            fuente = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(datos.totalDeuda, fuente, Brushes.Black, Corxx, Cory, StrFormR)
            fuente = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, fuente, Brushes.Black, Corxx + 20, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
        End If
        If TemporalObject.listadoPagosCodif <> "" Then
            fuente = New Font("Arial", 11, FontStyle.Bold)
            ev.Graphics.DrawString(datos.titulodeMediosPagosCobros, fuente, Brushes.Black, CorX, Cory)
            Cory += (fuente.GetHeight(ev.Graphics) + 5)
            fuente = New Font("Arial", 10, FontStyle.Bold)
            Dim TpvArr() As String = Split(TemporalObject.listadoPagosCodif, " -!>", -1, CompareMethod.Binary)
            For yy As Integer = 0 To UBound(TpvArr)
                Dim linea() As String = Split(TpvArr(yy), "|", , CompareMethod.Binary)
                Dim XX As Integer = CorX
                Dim XA As Integer = 109
                For xi As Integer = 0 To UBound(linea)
                    Dim Rec As New Rectangle(XX, Cory, XA, fuente.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(linea(xi), fuente, Brushes.Black, Rec, StrForm)
                    XX += XA
                Next
                If yy = 0 Then fuente = New Font("Arial", 10, FontStyle.Regular)
                Cory += fuente.GetHeight(ev.Graphics)
            Next
        End If

        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)

        Cory += fuente.GetHeight(ev.Graphics) + 10
        fuente = New Font("Arial", 14, FontStyle.Regular)
        ev.Graphics.DrawString(datos.totalRecibo, fuente, Brushes.Black, Corxx, Cory, StrFormR)
        fuente = New Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, fuente, Brushes.Black, Corxx + 20, Cory)

        Cory += fuente.GetHeight(ev.Graphics) * 2
        fuente = New Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)

        Cory += fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "  " & DirEmpresa.ToString & " - " & TelEmpresa.ToString, fuente, Brushes.Gray, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Sistemas DordaBex - Hotel   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example 1.0.29", fuente, Brushes.Gray, CorX, Cory)
        Cory += fuente.GetHeight(ev.Graphics)

        Cory = 20

        ev.HasMorePages = False
    End Sub
End Class
