' Handlers on the account form for hotel service lines and account-level actions: adding and
' removing services, re-saving the service grid, renewing, handing over, changing rooms,
' annulling, opening the reservation calendar, refreshing restaurant charges and printing the
' registration card. Most actions are gated by shared form state: an enabled tlsave means unsaved
' edits, lblidcta holds the account id and lblstatus holds the account state. Protected actions
' call Seguro and then read HRespA before going on. Removing a service logs a return, edits the
' grid, rewrites every stored service line through GuardarDatosinService, then reloads and
' re-totals.
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tladdservicio.Click
        ' Services can't be added while the save button is enabled, so the account must be saved
        ' first.
        If Me.tlsave.Enabled = True Then Exit Sub
        ' Val returns 0 for empty or non-numeric text, so an unsaved account or a blank id stops
        ' here; "12abc" would still pass as 12.
        If Val(Me.lblidcta.Text) = Nothing Then Exit Sub
        If Me.lblstatus.Text = "Historica" Or Me.lblstatus.Text = "Finalizada" Then Exit Sub

        ListadoServicios.lblllamada.Text = "admin"
        ListadoServicios.btnadd.Enabled = True
        ListadoServicios.ShowDialog()
    End Sub
    Private Sub tlquitaservicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlquitaservicio.Click
        If Me.tlsave.Enabled = True Then Exit Sub
        If Val(Me.lblidcta.Text) = Nothing Then Exit Sub

        ' Style 36 is Yes/No buttons with a question icon.
        Dim Yx5 As String = MsgBox("¿Desea Eliminar este Servicio de la cuenta actual?", 36, "Eliminar Servicio de cuenta")
        If Yx5 = vbNo Then Exit Sub

        'verificar seguridad del Usuario:
        If DevItemsYes > 0 Then
            ' HRespA is cleared before Seguro so a True left over from an earlier check can't let
            ' this removal through.
            HRespA = False
            ' The description is built from columns 0, 1 and 2 of the selected row Slrow4.
            Seguro(42, "Quitar Producto (" & Me.dbservicios.Item(0, Me.Slrow4).Value & " x " & Me.dbservicios.Item(1, Me.Slrow4).Value & " - " & Me.dbservicios.Item(2, Me.Slrow4).Value & ")")
            If HRespA = False Then Exit Sub
        End If
        'agregar devolucion de producto al diario:
        InforMarDevolucionesFromVentasAdd(Val(Me.LblPedido.Text), DevTiposPuestosINT("Hotel"), Val(Me.lblidcta.Text), 0, Main.lblfecaja.Text, Main.LblHora.Text, Me.dbservicios.Item(0, Me.Slrow4).Value, Me.dbservicios.Item(1, Me.Slrow4).Value, Me.dbservicios.Item(2, Me.Slrow4).Value, Me.dbservicios.Item(3, Me.Slrow4).Value, Me.dbservicios.Item(6, Me.Slrow4).Value, Val(Me.dbservicios.Item(8, Me.Slrow4).Value), "", 0, GetIdNombreCaja(EstacionDiarioTurno))

        ' With a single row left the grid is cleared outright instead of removing by index.
        If Me.dbservicios.Rows.Count > 1 Then
            Me.dbservicios.Rows.RemoveAt(Me.Slrow4)
        Else
            Me.dbservicios.Rows.Clear()
        End If

        ' Reloading from the database comes before the status, view and sum calls, so totals are
        ' computed from the stored lines.
        If GuardarDatosinService() = True Then
            LlenarServicios(Val(Me.lblidcta.Text))
            MsgBox("¡Servicio Removido Satisfactoriamente!", 64, "Servicio Removido de la cuenta actual")
            CalcularStatusSalida()
            HServlooks(False)
            SumarCuentas()
        End If

    End Sub

    Friend Function GuardarDatosinService() As Boolean
        ' Ly counts successful inserts only and is compared with the grid row count at the end.
        Dim Ly As Integer
        ' Every service line of this account (ltipoi 4, lcuenta 1) is deleted and then re-inserted
        ' from the grid. An empty grid leaves the account with no services. The result is False
        ' when this delete or any of the inserts fails.
        If CrearVarios("delete from npedido where lmesa=" & Val(Me.lblidcta.Text) & " and ltipoi =4 and lcuenta=1;", 0) = False Then
            Return False
        End If

        Dim P As Integer
        For P = 0 To Me.dbservicios.Rows.Count - 1

            Dim Cant As Double = Me.dbservicios.Item(3, P).Value
            Dim Precio As Double = Me.dbservicios.Item(4, P).Value
            Dim Total As Double = Me.dbservicios.Item(9, P).Value
            ' LlenarServicios showed the price, subtotal and cost (columns 3, 4 and 9) converted when
            ' Iscambiado is set; they are stored back in the original currency.
            If Iscambiado Then
                Cant = PriceInDifMoneyUPS(Cant, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                Precio = PriceInDifMoneyUPS(Precio, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                Total = PriceInDifMoneyUPS(Total, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
            End If
            ' The 4 and 1 passed here match the delete filter above, so saving again replaces the
            ' lines instead of adding duplicates. A failed insert leaves Ly uncounted.
            If AddProductenPlaces(Val(Me.lblidcta.Text), 4, 1, Me.dbservicios.Item(0, P).Value, Me.dbservicios.Item(1, P).Value, Me.dbservicios.Item(2, P).Value, Cant, Precio, DevTaxNameINT(Me.dbservicios.Item(5, P).Value), Me.dbservicios.Item(6, P).Value, Me.dbservicios.Item(7, P).Value, Val(Me.dbservicios.Item(8, P).Value), Total, Val(Me.dbservicios.Item(10, P).Value), Me.dbservicios.Item(11, P).Value, Me.dbservicios.Item(12, P).Value, Me.dbservicios.Item(13, P).Value, Me.dbservicios.Item(14, P).Value, YoSoy, Me.dbservicios.Item(15, P).Value, 0, 0, Me.dbservicios.Item(19, P).Value, Val(Me.dbservicios.Item(20, P).Value), Me.dbservicios.Item(21, P).Value, 0, 0) = True Then
                Ly += 1
            End If
        Next

        ' Three rows with two successful inserts give 2 = 3 and return False; an empty grid after
        ' a successful delete gives 0 = 0 and returns True.
        Return Ly = Me.dbservicios.Rows.Count
    End Function

    Private Sub thabitacion_Enter(sender As Object, e As EventArgs) Handles thabitacion.Enter
        ' Entering either tab runs the same check against the save button and tab2.
        VerificalValidarGuardar(tlsave, tab2)
    End Sub
    Private Sub thuespedes_Enter(sender As Object, e As EventArgs) Handles thuespedes.Enter
        VerificalValidarGuardar(tlsave, tab2)
    End Sub

    Private Sub tlrenovar_Click(sender As Object, e As EventArgs) Handles tlrenovar.Click
        ' Renewal needs status "Aplicada" and at least 60 in lblporcentout; 59.9 exits, 60
        ' proceeds.
        If Me.lblstatus.Text <> "Aplicada" Then Exit Sub
        If Val(Me.lblporcentout.Text) < 60 Then Exit Sub

        ' TimeProcess is given the stay type before the renewal dialog is prepared and shown.
        TimeProcess(Me.cmbestadia.Text)

        Renovar.haberlo(0)
        Renovar.ShowDialog()
    End Sub

    Private Sub EntregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tlentregar.Click
        ' No status check is made here; once confirmed, the form state is reset and the form is
        ' closed and disposed.
        Dim YX4 As Short = MsgBox("¿Desea Entregar esta Habitación previamente Aplicada y Facturada?", 36, "Finiquitar cuenta aplicada")
        If YX4 = vbNo Then Exit Sub

        ReiniciaProcesos()

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tlcambiarhabita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcambiarhabita.Click
        ' A room change is allowed only on accounts in status "Aplicada", then needs confirmation
        ' and security code 111.
        If Me.lblstatus.Text <> "Aplicada" Then Exit Sub

        Dim YX4 As Short = MsgBox("¿Confirme que desea Cambiar la Habitación o Espacio de esta cuenta?", 36, "Procesar cambio de Habitaciones")
        If YX4 = vbNo Then Exit Sub

        'VERIFICAR SEGURIDAD DE USUARIO:
        Seguro(111, "Cambiar habitaciones o espacios en cuenta " & lblidcta.Text)
        If HRespA = False Then Exit Sub

        ' The account id is passed as a number through the dialog's label before it is shown.
        EditChangeHabit.lblidcta.Text = Val(Me.lblidcta.Text)
        EditChangeHabit.ShowDialog()
    End Sub

    Private Sub AnularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnularToolStripMenuItem.Click
        If Me.lblstatus.Text <> "Aplicada" Then Exit Sub

        ' The label texts are compared as numbers; checks run in order (restaurant, other
        ' services, payments) and the first positive value stops with its own message.
        If lbltotalrest.Text > 0 Then
            MsgBox("¡No puede anular una cuenta que posee un saldo deudor en el restaurante!", 48, "Error al inetntar eliminar cuenta") : Exit Sub
        End If
        If lbltototrser.Text > 0 Then
            MsgBox("¡No puede anular una cuenta que posee un saldo deudor en Otros Servicios!", 48, "Error al inetntar eliminar cuenta") : Exit Sub
        End If
        If Me.lblabonado.Text > 0 Then
            MsgBox("¡No puede anular una cuenta que posee Abonos o Pagos Previos!", 48, "Error al inetntar eliminar cuenta") : Exit Sub
        End If

        Dim YX4 As Short = MsgBox("¿Confirme que desea Anular esta cuenta en su totalidad?", 36, "Anular y eliminar cuenta")
        If YX4 = vbNo Then Exit Sub
        'VERIFICAR SEGURIDAD DE USUARIO:
        Seguro(111, "Anular y eliminar cuenta " & lblidcta.Text)
        If HRespA = False Then Exit Sub

        Dim Yieldx As Short = 0

        ' Rooms are released and the form reset only when the status change succeeds; on failure
        ' nothing is shown.
        If ChangueStatusFin(Val(Me.lblidcta.Text), Me.lbltotaltodo.Text) = True Then

            'lIBERAR LAS HABITACIONES OCUPADAS Y RESERVADAS
            FindCuentaLocal(Val(Me.lblidcta.Text))

            ReiniciaProcesos()
            MsgBox("Cuenta Anulada Satisfactoriamente", 64, "Anulación Satisfactoria")

        End If

    End Sub

    Private Sub tlcronogramareserva_Click(sender As Object, e As EventArgs) Handles tlcronogramareserva.Click
        ' The calendar for all rooms is prepared first, and the dialog opens only when that
        ' returns True.
        Dim RsUv As Boolean = CalendarReserves.PreparaEntornoCalendarhab("Todas", "", "")
        If RsUv = True Then
            CalendarReserves.ShowDialog()
        Else
            MsgBox("¡No existen cronograma de reservas para ninguna habitación!", 48, "Habitaciones sin cronograma")
        End If

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Restaurant lines are reloaded before totals are summed, and both status calculations run
        ' after the new totals.
        LlenarRestaurante(Val(Me.lblidcta.Text))
        SumarCuentas()
        CalcularStatusRegistro()
        CalcularStatusSalida()
    End Sub

    Private Sub TarjetaDeRegistroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TarjetaDeRegistroToolStripMenuItem.Click
        If Me.tlsave.Enabled = True Then Exit Sub
        If Val(Me.lblidcta.Text) = Nothing Then Exit Sub

        ' Page1 is reset to 1 before each print run.
        Page1 = 1

        ImprimirOrdenes(0, True)
    End Sub

    ''' <summary>
    ''' Only Una = 0 does anything. With Inorma True, the print dialog is shown and the document
    ''' goes straight to the printer; with False, a preview opens instead. Any exception ends in one
    ''' error message.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal Una As Short, ByVal Inorma As Boolean)
        Dim Dc As Printing.PrintDocument = Nothing
        Dim PrView As PrintPreviewDialog = Nothing
        Dim PrDiag As PrintDialog = Nothing
        Dim resp As DialogResult
        Try
            Dc = New Printing.PrintDocument()
            Dim Pg = New Printing.PageSettings()
            PrView = New PrintPreviewDialog()
            PrDiag = New PrintDialog()
            PrDiag.UseEXDialog = True

            Dc.DefaultPageSettings = Pg
            PrDiag.Document = Dc

            If Una = 0 Then
                If Inorma = True Then
                    resp = PrDiag.ShowDialog()
                    If resp = DialogResult.OK Then

                        ' The page handler is attached only after the user confirms, so cancelling
                        ' prints nothing.
                        AddHandler Dc.PrintPage, AddressOf Imprime_Detalle
                        ' StandardPrintController prints without the progress dialog Windows Forms
                        ' shows by default.
                        Dc.PrintController = New Printing.StandardPrintController()
                        Dc.Print()
                    End If
                Else

                    AddHandler Dc.PrintPage, AddressOf Imprime_Detalle
                    PrView.Document = Dc
                    PrView.ShowDialog()
                End If
            End If

        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        Finally
            ' Disposal sits in Finally, so the dialogs and document are released after cancel,
            ' error or a closed preview, since ShowDialog blocks until then.
            If PrView IsNot Nothing Then PrView.Dispose()
            If PrDiag IsNot Nothing Then PrDiag.Dispose()
            If Dc IsNot Nothing Then Dc.Dispose()
        End Try
    End Sub

End Class
