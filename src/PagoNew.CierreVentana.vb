' Guards the closing of the payment window and lets it start invoicing. If the amount paid has
' reached the final total, closing needs the user's confirmation and a Seguro check. On
' confirmation, the window deletes its category-0 payment lines. It then zeroes the IGTF on the
' calling form and recalculates that form's total. Last, it clears fields, saves local settings,
' closes the keyboard and disposes itself. The vendor list loads into cmbvende as "id-name" items.
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    Private Sub Pagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The check fires only when paid reaches or passes the final total, e.g. 100 paid against
        ' 100. PlugDoneExit stops it from firing a second time.
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) And PlugDoneExit = False Then
            MsgBox("Hey, No debería regresar a Ventas si ya recibió la totalidad del pago y esta listo para procesar,esto dejará el pago sin vinculación y se pudiese notar como un posible fraude!", MsgBoxStyle.Critical, "Salir luego de procesado el Pago")
            Dim iq = MsgBox("¿Desea de igual forma salir luego de haber realizado la totalidad del pago?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salir de Pagos de todos modos")
            If iq = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
            Seguro(42, "Salir de Pagos luego de haber pagado por " & LblPagado.Text)
            ' HRespA is read after Seguro; if it is False, closing is cancelled before anything is
            ' deleted.
            If HRespA = False Then
                e.Cancel = True : Exit Sub
            End If
            PlugDoneExit = True
            e.Cancel = False
            ' The credit is kept only by this window, so its Crédito line goes as Eliminar Pago deletes it.
            For Each fila As DataGridViewRow In DbPagos.Rows
                ' Val turns a non-numeric cell into 0.
                If DevCategoriaMedioPagoBYTE(fila.Cells(9).Value) = 0 Then Inst_Borrar_Pago(Val(fila.Cells(7).Value), Val(fila.Cells(24).Value))
            Next
        End If
        If lbltotigtf.Text <> 0 Then
            ' A value of 1 means Facturador called this window; any other value goes to Ventas.
            If Val(lblllamada.Text) = 1 Then
                Facturador.lbligtf.Text = 0
                Facturador.AutoSumaFac()
            Else
                Ventas.lbligtf.Text = 0
                Ventas.AutoSumaFac()
            End If

        End If
        TxtSearch.Text = "" : LblNcliente.Text = "" : TxtRif.Text = ""
        LocalConfSave()
        CerrarTeclado()
        Dispose()
    End Sub
    Public Sub CerrarTeclado()
        ' The check keeps Close from acting on a keyboard form that is not open.
        If FormIsOpenYet("KeyBoardnew") Then
            KeyboardNew.Close() : KeyboardNew.Dispose()
        End If
    End Sub
    Private Sub Llamarvende()
        ' If the connection fails, the method returns and cmbvende keeps its old items.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select vidvende, vnombre from vendedores;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            cmbvende.Items.Clear()
            If MyData.Rows.Count > 0 Then
                cmbvende.Items.Clear()
                For i As Integer = 0 To MyData.Rows.Count - 1
                    cmbvende.Items.Add(MyData.Rows(i).Item("vidvende").ToString() & "-" & MyData.Rows(i).Item("vnombre").ToString())
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' Errors are swallowed, and the connection is closed on both paths.
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 runs the same path as the Facturar menu item.
        FacturarToolStripMenuItem.PerformClick()

    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        FacturarLegal(0)
    End Sub
End Class
