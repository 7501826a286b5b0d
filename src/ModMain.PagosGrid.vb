Partial Module ModMain

    ''' <summary>
    ''' Loads the active payments (ispagos, sstatuspayme 0) of an order and document type into a
    ''' payments grid laid out by ConfiguraGridPagos, in the same columns PagoNew fills: a line
    ''' going out (sdebehaber) shows its amounts with a leading minus, and each method shows its
    ''' picture (Servicios\ppayp&lt;id&gt;.png, or the default one).
    ''' </summary>
    Friend Sub CargarPagosEnGrid(ByVal grid As DataGridView, ByVal idpedido As Integer, ByVal stipoDocumento As Byte)
        Dim t As DataTable = ConsultaParam("select * from ispagos WHERE sidped=@p and stipodoc=@t and sstatuspayme=0", "@p", idpedido, "@t", stipoDocumento)
        grid.Rows.Clear()
        For Each r As DataRow In t.Rows
            Dim ideMonmeta As Byte = CByte(Val(r("sidvinccpay").ToString))
            Dim debe As Boolean = CBool(r("sdebehaber").ToString)
            Dim signo As String = If(debe, "-", "")
            grid.Rows.Add(New Object() {Nothing, r("sdeta").ToString, DevMonedaSTR(CInt(Val(r("smoneda").ToString))),
                                        signo & My_Formati(NumeroDe(r("smontob")), decTot, 1), signo & My_Formati(NumeroDe(r("smontoa")), decTot, 1),
                                        r("sref").ToString, ideMonmeta, CInt(Val(r("sidpayme").ToString)), CInt(Val(r("sidped").ToString)),
                                        DevCategoriaMedioPagoSTR(CByte(Val(r("stipopago").ToString))), My_Formati(NumeroDe(r("stcambio")), decTot, 1),
                                        FechaFormatedCustomFromYMD(r("sdatepayme").ToString), FechaFormatedCustomFromYMD(r("stime_reg").ToString),
                                        CInt(Val(r("sidbank").ToString)), debe, CBool(r("sstatuspayme").ToString), CBool(r("sambito").ToString),
                                        FechaFormatedCustomFromYMD(r("sdatepay").ToString), CInt(Val(r("sidbankget").ToString)), r("sphone").ToString,
                                        r("sdetb").ToString, CInt(Val(r("scontar").ToString)), CInt(Val(r("sfree").ToString)), CBool(r("sinborrable").ToString),
                                        CInt(Val(r("stipodoc").ToString)), CInt(Val(r("sidcomplent").ToString)), CInt(Val(r("sidrelation").ToString))})
            grid.Rows(grid.RowCount - 1).Height = 60
            Dim imagen As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & ideMonmeta & ".png"
            If Not My.Computer.FileSystem.FileExists(imagen) Then imagen = RutaLocal.ToString & "Others\xidefault.png"
            Try
                grid.Rows(grid.RowCount - 1).Cells(0).Value = Image.FromFile(imagen)
            Catch ex As Exception
                grid.Rows(grid.RowCount - 1).Cells(0).Value = Nothing
            End Try
        Next
    End Sub

    ''' <summary>
    ''' What the rows of a payments grid pay (column 4, in Mone, change given back signed "-"); pago
    ''' shows how: the method of the only row, the several-methods category for more rows, "" for none.
    ''' </summary>
    Friend Function SumarGridPagos(ByVal grid As DataGridView, ByVal pago As Label) As Double
        Dim pagado As Double = 0
        For j As Integer = 0 To grid.RowCount - 1
            pagado += NumeroDe(grid.Item(4, j).Value)
        Next
        If grid.RowCount > 1 Then
            pago.Text = DevCategoriaMedioPagoSTR(11)
        ElseIf grid.RowCount = 1 Then
            pago.Text = CStr(grid.Item(9, 0).Value)
        Else
            pago.Text = ""
        End If
        Return pagado
    End Function

    ''' <summary>
    ''' What is missing of the total, or the change owed when more was paid, into falta; titulo says
    ''' which of the two it is (or an exact payment) in its colour.
    ''' </summary>
    Friend Sub MostrarFaltaOVuelto(ByVal total As Double, ByVal pagado As Double, ByVal falta As Label, ByVal titulo As Label)
        If pagado > total Then
            falta.Text = My_Formati(pagado - total, decTot, 1)
            titulo.Text = "Vuelto o Cambio" : titulo.ForeColor = Color.Blue
        ElseIf pagado < total Then
            falta.Text = My_Formati(total - pagado, decTot, 1)
            titulo.Text = "Falta" : titulo.ForeColor = Color.Maroon
        Else
            falta.Text = My_Formati(0, decTot, 1)
            titulo.Text = "Pago Exacto" : titulo.ForeColor = Color.Black
        End If
    End Sub

End Module
