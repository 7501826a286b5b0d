Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The availability query's own check, as CalcularStausReserva does for the reservation:
    ''' nights between its two dates, guests (adults and children) and rooms asked for, each
    ''' marked accepted or missing; the query can be confirmed (tloksi) only when all three are
    ''' there.
    ''' </summary>
    Sub calcularstausconsulta()
        lblnochescn.Text = Calcnoches(date1cn.Value, date2cn.Value)
        lblhuespedescn.Text = nhuespedadulto.Value + nhuespedkids.Value
        lblhabitacionescn.Text = nhabitacn.Value
        Dim completos As Integer = 0
        If Val(lblnochescn.Text) > 0 Then
            completos += 1 : pictcn1.BackgroundImage = My.Resources.accept
        Else
            pictcn1.BackgroundImage = My.Resources._error
        End If
        If Val(lblhuespedescn.Text) > 0 Then
            completos += 1 : pictcn2.BackgroundImage = My.Resources.accept
        Else
            pictcn2.BackgroundImage = My.Resources._error
        End If
        If Val(lblhabitacionescn.Text) > 0 Then
            completos += 1 : pictcn3.BackgroundImage = My.Resources.accept
        Else
            pictcn3.BackgroundImage = My.Resources._error
        End If
        tloksi.Enabled = (completos = 3)
    End Sub

    ''' <summary>
    ''' Prints (iNorma True) or previews the listed reservations (i 0), with the status filter of
    ''' the list as subtitle.
    ''' </summary>
    Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        If i <> 0 Then Exit Sub
        Dim pres As New OpcionPrint
        Dim columnas As Integer() = {0, 1, 2, 3, 4, 5, 6, 7, 9, 10}
        Dim anchos As Integer() = {80, 40, 80, 80, 90, 60, 50, 50, 180, 180}
        Dim avances As Integer() = {0, 80, 40, 80, 80, 90, 60, 50, 50, 180}
        Dim alineado As Integer() = {0, 0, 0, 0, 0, 1, 1, 1, 0, 0}
        Dim totales As String() = {"", "", "", "", "", "", "", "", "", ""}
        Dim anchosTotales As Integer() = New Integer(9) {}
        pres.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado de Reservaciones", Label44.Text, 7, 8, True, columnas, anchos, avances, alineado, totales, anchosTotales, 0, True)
    End Sub

End Class
