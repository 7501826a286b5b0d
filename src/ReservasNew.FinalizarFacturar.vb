' Manages the account grid of a reservation form, and the invoicing, finishing, editing and
' printing actions that depend on it. Clicking a row or releasing a key in dbCuentas flips the
' check in column 0 of the current row, and SeleccionarDocs then recounts the selection. That
' recount stores the last checked row in selectedI, which ValidarMOntoMaximoAbono and
' MOntarFactura read afterwards. Most actions exit while TlSave is enabled, so unsaved edits block
' invoicing, finishing and printing. Finishing writes the reservation status first, then resets
' the linked accounts through CrearVarios, then closes the form.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    Private Sub dbCuentas_Click(sender As Object, e As EventArgs) Handles dbCuentas.Click
        If dbCuentas.Rows.Count = 0 Then Exit Sub
        Tlactiones()
    End Sub
    Private Sub dbCuentas_KeyUp(sender As Object, e As KeyEventArgs) Handles dbCuentas.KeyUp
        If dbCuentas.Rows.Count = 0 Then Exit Sub
        Tlactiones()
    End Sub
    Private Sub Tlactiones()
        ' slrow2 is a form-level field, so the toggled row index stays available to other members
        ' after this call.
        slrow2 = dbCuentas.CurrentRow.Index
        ' Column 0 holds the selection flag; the current row is flipped between True and False.
        If dbCuentas(0, slrow2).Value Then
            dbCuentas(0, slrow2).Value = False
        Else
            dbCuentas(0, slrow2).Value = True
        End If
        ' The selection totals and button states are recomputed after every toggle, so they always
        ' match the grid.
        Call SeleccionarDocs()
    End Sub
    Private Function SeleccionarDocs() As Integer
        ' The function name doubles as the counter of checked rows. Labels and buttons are reset
        ' first, so each one ends enabled only when the checks below pass.
        SeleccionarDocs = 0
        lblSele.Text = 0
        TlFacturar.Enabled = False
        TlOpenCount.Enabled = False
        Dim g As Integer
        Dim tlebs As Double = 0
        Dim tDolares As Double = 0
        lblCtaNroSelect.Text = ""
        FacturarAdelantoToolStripMenuItem.Enabled = False
        For g = 0 To dbCuentas.Rows.Count - 1
            If dbCuentas(0, g).Value Then
                SeleccionarDocs = SeleccionarDocs + 1
                tlebs = tlebs + CDbl(dbCuentas(13, g).Value)
                tDolares = tDolares + CDbl(dbCuentas(14, g).Value)
                ' After the loop, selectedI is the last checked row. When exactly one row is
                ' checked, it is that row.
                selectedI = g
            End If
        Next
        lblSele.Text = (SeleccionarDocs)
        If Val(lblSele.Text) > 0 Then
            ' Invoicing is allowed only when the column 13 sum exceeds the column 14 sum. For
            ' example, 150 against 100 enables it, while 100 against 100 does not.
            If tlebs > tDolares Then
                TlFacturar.Enabled = True
                FacturarAdelantoToolStripMenuItem.Enabled = False
            End If
            ' A single selection also shows its column 17 number and allows an advance, but only
            ' when that row still has a positive balance.
            If SeleccionarDocs = 1 Then
                TlOpenCount.Enabled = True
                lblCtaNroSelect.Text = Val(dbCuentas(17, selectedI).Value)
                If ValidarMOntoMaximoAbono() > 0 Then FacturarAdelantoToolStripMenuItem.Enabled = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns column 13 minus column 14 for row selectedI. For example, 150 minus 100 gives 50,
    ''' the ceiling for an advance.
    ''' </summary>
    Private Function ValidarMOntoMaximoAbono() As Double
        Dim tlebs As Double = CDbl(dbCuentas(13, selectedI).Value)
        Dim tDolares As Double = CDbl(dbCuentas(14, selectedI).Value)
        Dim dum As Object = tlebs - tDolares
        ValidarMOntoMaximoAbono = CDbl(dum)

    End Function
    Private Function MontarCuentas() As Int32()
        Dim g As Integer
        ' VB sizes the array by its upper bound, so it holds the label value plus one entries.
        ' Entries past the checked rows stay 0.
        Dim Fpad(Val(lblTcuentasVinc.Text)) As Int32
        Dim i As Integer = 0
        For g = 0 To dbCuentas.Rows.Count - 1
            If dbCuentas(0, g).Value Then
                Fpad(i) = Val(dbCuentas(17, g).Value)
                i = i + 1
            End If
        Next
        Return Fpad
    End Function
    ''' <summary>
    ''' TlFinalizar starts disabled and is enabled only if the status in column 15 of each row maps
    ''' to 2.
    ''' </summary>
    Private Sub ActivarButtondeFin()
        TlFinalizar.Enabled = False
        Dim g As Integer
        Dim conttest As Integer = 0
        If dbCuentas.RowCount = 0 Then Exit Sub
        For g = 0 To dbCuentas.Rows.Count - 1
            If Amor.StatusCuentaByte(dbCuentas(15, g).Value) = 2 Then conttest = conttest + 1
        Next
        ' When the loop ends, g equals the row count. For example, with 3 rows g is 3, so the
        ' button is enabled only if all 3 rows counted.
        If conttest = g Then TlFinalizar.Enabled = True

    End Sub
    Private Sub TlFinalizar_Click(sender As Object, e As EventArgs) Handles TlFinalizar.Click
        If TlSave.Enabled Then Exit Sub
        ' Finishing is refused while the invoiced total is below the account total. For example,
        ' 80 invoiced against 100 stops here.
        If CDbl(lbltotfacturado1.Text) < CDbl(lbltotcuenta1.Text) Then
            MsgBox("¡No puede terminar un proceso de Reserva sin completar la facturación total!", MsgBoxStyle.Exclamation, "Proceso incompleto por facturación")
            Exit Sub
        End If
        Dim rp As Int16 = MsgBox("¿Desea cerrar el proceso de Reserva ya procesado y Facturado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finiquitar proceso de reserva")
        ' 7 is the No answer of MsgBox.
        If rp = 7 Then Exit Sub
        ' The reservation status is written first. If that update fails, the accounts are not
        ' reset and the form stays open.
        If Not (ChangueStatusFin(CInt(Val(lblIdReservaMain.Text)), CDbl(lbltotcuenta1.Text))) Then
            MsgBox("¡Ocurrió un error al ejecutar el cierre definituvo de la Reserva!", MsgBoxStyle.Exclamation, "Proceso incompleto por error")
            Exit Sub
        End If
        ReiniciaProcesos()
        Close()
        Dispose()
    End Sub
    Sub ReiniciaProcesos()
        ' Linked accounts of this reservation with cone 2 or 3 move to 4. The success message
        ' appears only when CrearVarios returns True.
        Dim cm As String = "UPDATE cuentavinc SET cone=4 WHERE cidreserva=" & Val(lblIdReservaMain.Text) & " and cone IN (2, 3)"
        If CrearVarios(cm, 0) Then MsgBox("Finalización Satisfactoria de la Reserva " & lblIdReservaMain.Text, MsgBoxStyle.Information, "Proceso Satisfactorio")
        Dim g As Integer
        For g = 0 To dbCuentas.RowCount - 1
            ' For each account number in column 17, npedido rows of type 4 are deleted for lcuenta
            ' 0 and 1. Both results are ignored.
            CrearVarios("delete from npedido where lmesa=" & Val(dbCuentas(17, g).Value) & " and ltipoi=4 and lcuenta=0", 0)
            CrearVarios("delete from npedido where lmesa=" & Val(dbCuentas(17, g).Value) & " and ltipoi=4 and lcuenta=1", 0)
        Next
        ' The Lobby form is refreshed only if it is open.
        If FormIsOpenYet("Lobby") Then Lobby.IniciarLugares(0)
    End Sub
    Public Function ChangueStatusFin(ByVal idreserv1 As Integer, ByVal mtotal As Double) As Boolean
        ' Sets prstatus to 4 and writes the same total into both prtotal and prabono. The result
        ' is the Boolean from CrearVarios.
        If CrearVarios("Update prereserv Set prstatus=4,prtotal=" & PrepararMontosDBLparaDB(mtotal) & ",prabono=" & PrepararMontosDBLparaDB(mtotal) & " where prid=" & idreserv1 & ";", 0) Then
            Return True
        Else
            Return False
        End If

    End Function
    Private Sub TlEdit_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        ' Reservations shown as Finalizada or Historica cannot enter edit mode.
        If lblStatus.Text = "Finalizada" Or lblStatus.Text = "Historica" Then Exit Sub
        Dim rp As Int16 = MsgBox("¿Confirme que desea modificar la información de esta Reserva?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Forzar edición de Reserva")
        If rp = 7 Then Exit Sub
        MsgBox("Al editar una reserva solo puede editar las condiciones generales, las cuentas incluidas ya facturadas o con Check-In no se verán afectadas", MsgBoxStyle.Information, "Limites del Proceso de Edición")
        Seguro(111, "Forzar edición de Reserva " & lblIdReservaMain.Text)
        ' HRespA is read right after Seguro, and edit mode opens only when it is True.
        If (HRespA) Then
            IsnEwOrEdit = 2
            PnlReserva.Enabled = True
            tab2.SelectTab(0)
            TlSave.Enabled = True
            TlEdit.Enabled = False
        End If
    End Sub

    Private Sub TlSave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        ' Nothing is stored unless validation passes, and the linked accounts are reloaded only
        ' after a successful store.
        If Not (UnivarlValidation()) Then Exit Sub
        If AlmacenarDatosReserva() Then
            LlenarCuentasVinculadas(CInt(Val(lblIdReservaMain.Text)))
            MsgBox("¡Proceso de Reserva y Cuentas procesadas Satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Dim cobdp As Integer = 0
            If dbreser.RowCount > 0 Then
                Dim g As Integer
                For g = 0 To dbreser.RowCount - 1
                    ' A row counts as modified when column 11 is 0 and its column 12 status is
                    ' neither CheckOutListo nor Finalizada.
                    If CDbl(dbreser(11, g).Value) = 0 Then
                        Dim cuid As Integer = Val(dbreser(10, g).Value)
                        If dbreser(12, g).Value <> "CheckOutListo" And dbreser(12, g).Value <> "Finalizada" Then cobdp = cobdp + 1
                    End If
                Next
                If cobdp > 0 Then
                    MsgBox("Se modificaron " & cobdp & " Cuentas vinculadas de " & dbreser.RowCount, MsgBoxStyle.Information, "Cambios en la Reserva procesados")
                Else
                    MsgBox("No se pudo modificar la Reserva actual", MsgBoxStyle.Exclamation, "Cambios No procesados")
                End If
            End If
            ' Disabling TlSave here lifts the block that the invoicing, finishing and printing
            ' actions check.
            TlSave.Enabled = False
        End If
    End Sub

    Private Sub cmbestadia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbestadia.KeyPress
        ' Pressing Enter moves focus to the arrival date.
        If e.KeyChar = Chr(13) Then
            dateIn.Focus()
        End If
    End Sub

    Private Sub FacturarCuentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarCuentaToolStripMenuItem.Click
        MOntarFactura(0)
    End Sub
    Private Sub FacturarAdelantoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarAdelantoToolStripMenuItem.Click
        MOntarFactura(1)
    End Sub

    ''' <summary>
    ''' nyd 0 invoices the selected accounts, and any other value invoices an advance whose amount
    ''' is asked for first.
    ''' </summary>
    Public Sub MOntarFactura(ByVal nyd As Byte)
        If TlSave.Enabled Then Exit Sub
        If dbCuentas.RowCount = 0 Then Exit Sub
        If Val(lblSele.Text) = 0 Then Exit Sub
        Dim AbonoGeneral As Double = 0
        If nyd > 0 Then
            Dim mtoMaximoAbono As Double = ValidarMOntoMaximoAbono()
            ' DFactureAnswerSTR is cleared before and after the dialog. Its first pipe-separated
            ' field is read as the amount, and a non-numeric value leaves it at 0.
            DFactureAnswerSTR.Length = 0
            Tpay_Cash.SetInfoData(1, "Facturar Adelanto a Cuenta(s)", "", "", lblMonedaFact.Text, 0, "", False, True, 0)
            Tpay_Cash.ShowDialog()
            Dim Response() As String = DFactureAnswerSTR.ToString.Split("|")
            If Response.Length > 0 Then
                If IsNumeric(Response(0)) Then AbonoGeneral = CDbl(Response(0))
            End If
            DFactureAnswerSTR.Length = 0
            ' With a balance of 50, an advance of 0 or 50 is rejected and 20 is accepted.
            If AbonoGeneral <= 0 Then
                MsgBox("¡El Monto del Adelanto:" & My_Formati(AbonoGeneral, decTot, 1) & " es inválido!", MsgBoxStyle.Exclamation, "Error en Monto de adelanto")
                Exit Sub
            ElseIf AbonoGeneral >= mtoMaximoAbono Then
                MsgBox("¡El monto del adelanto debe ser menor al saldo total por Facturar!", MsgBoxStyle.Exclamation, "Saldo Actual: " & My_Formati(mtoMaximoAbono, decTot, 1) & ", Monto de Adelanto:" & My_Formati(AbonoGeneral, decTot, 1))
                Exit Sub
            End If
        End If
        ' The selected account numbers from MontarCuentas go along with the customer, reservation,
        ' currency and rate. The Facturador dialog opens only if preparation succeeds.
        If Facturador.PreparaEntornoFacturar(nyd, AbonoGeneral, MontarCuentas(), CInt(Val(lblidHuspedorCustomer.Text)), Amor.CustomerOrHuespedByte(cmbCustomerorHuesped.Text) _
        , CInt(Val(lblIdReservaMain.Text)), txtRifTitular.Text, txtNombreTitular.Text, lblDirv.Text, lbltelV.Text, LblEmail.Text, lblMonedaFact.Text, CDbl(lblTasaCambioGeneral.Text), CInt(Val(lblpedido.Text))) Then
            lblCtaNroSelect.Text = ""
            TlSeleccAll.Text = "Quitar Selección"
            Call checkCheckIs()
            Facturador.ShowDialog()
        End If
        ' blpoqueotnCtas runs whether or not the invoice was prepared.
        Call blpoqueotnCtas()
    End Sub
    Private Sub tlPrint_Click(sender As Object, e As EventArgs) Handles tlPrint.Click
        If TlSave.Enabled Then Exit Sub
        If Val(lblIdReservaMain.Text) = 0 Then Exit Sub
        ' page1 is reset to 1 before each print run.
        page1 = 1
        ImprimirOrdenes(0, True)
    End Sub
    ''' <summary>
    ''' Only Una 0 does anything. Inorma True prints after the printer dialog returns OK, and False
    ''' shows a preview instead.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal Una As Int16, ByVal Inorma As Boolean)
        Try
            Dim documento1 As New Drawing.Printing.PrintDocument()
            Dim PageSetup1 As New Drawing.Printing.PageSettings
            Dim zview As New PrintPreviewDialog()
            Dim pd As New PrintDialog
            pd.UseEXDialog = True
            documento1.DefaultPageSettings = PageSetup1
            pd.Document = documento1
            If Una = 0 Then
                If Inorma = True Then
                    Dim zresul As DialogResult = pd.ShowDialog()
                    If zresul = DialogResult.OK Then
                        ' MaximoTotal is set to the last row index just before Print runs.
                        MaximoTotal = dbCuentas.RowCount - 1
                        AddHandler documento1.PrintPage, AddressOf Imprime_Detalle
                        ' StandardPrintController sends the job without showing a progress dialog.
                        documento1.PrintController = New Drawing.Printing.StandardPrintController
                        documento1.Print()
                    End If
                Else
                    AddHandler documento1.PrintPage, AddressOf Imprime_Detalle
                    zview.Document = documento1
                    zview.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Any exception during setup or printing produces the same generic message.
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub
End Class
