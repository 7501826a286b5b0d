' Manages the adjustment list grid (dbajuste) of this stock-adjustment form and prints it. Adding
' a product checks the quantity and the stock at the chosen origin, either directly or through a
' compound-stock check, and then appends a row. Editing copies a row back into the entry controls
' and deletes it, so the item goes back in through the same checks. After each add, edit or
' removal the totals are recalculated with Suma_autoconsumo, and the panels are locked or unlocked
' depending on whether rows remain. The fields slrow1 (dbajuste) and slrow2 (db1) carry the
' selected row from the grid event handlers to the action handlers.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Runtime.Remoting.Contexts

Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the product and quantity in the entry controls, appends them to dbajuste,
    ''' recalculates totals, locks the header panel and clears the entry controls for the next
    ''' product. Any failed check shows a message and returns before a row is added.
    ''' </summary>
    Private Sub btnagrega_Click(sender As Object, e As EventArgs) Handles btnagrega.Click
        Dim ex1 As Short = 0
        ' With no product code loaded, there is nothing to add.
        If lblcodigo1.Text = "" Then
            Exit Sub
        End If
        Dim Cant As Double = 0
        Dim sigla As String = ""
        Dim deposito As Short = 0
        Dim StockDpos As Double = 0
        Dim ExitoDialogo As Integer = 0
        ' A non-numeric quantity leaves Cant at 0, which is handled the same way as an explicit
        ' zero further down.
        If IsNumeric(txtcant.Text) = True Then Cant = CDbl(txtcant.Text)
        ' The product lookup runs before lblpexiste is read, so the stock check below uses the
        ' label's value as it stands after Buscar_ProdAjustes.
        Buscar_ProdAjustes(txtbuscarajuste.Text)

        If IsNumeric(lblpexiste.Text) = True Then
            '--------------------------
            StockDpos = CDbl(lblpexiste.Text)
        End If

        ' A zero or unparsable quantity only returns focus to the quantity box, and nothing is
        ' added.
        If Cant = 0 Then
            txtcant.Focus()
        Else
            ' Writes the parsed number back, so the later CDbl(txtcant.Text) calls read the
            ' normalised value.
            txtcant.Text = Cant
            '---------------------
            sigla = "EX"
            If cmborigena.Text = "Deposito 1" Then
                sigla = "D1"
                deposito = 1
            ElseIf cmborigena.Text = "Deposito 2" Then
                sigla = "D2"
                deposito = 2
            ElseIf cmborigena.Text = "Deposito 3" Then
                sigla = "D3"
                deposito = 3
            ElseIf cmborigena.Text = "Deposito 4" Then
                sigla = "D4"
                deposito = 4
            ElseIf cmborigena.Text = "Deposito 5" Then
                sigla = "D5"
                deposito = 5
            ElseIf cmborigena.Text = "Deposito 6" Then
                sigla = "D6"
                deposito = 6
            ElseIf cmborigena.Text = "Deposito 7" Then
                sigla = "D7"
                deposito = 7
            ElseIf cmborigena.Text = "Deposito 8" Then
                sigla = "D8"
                deposito = 8
            ElseIf cmborigena.Text = "Deposito 9" Then
                sigla = "D9"
                deposito = 9
            ElseIf cmborigena.Text = "Deposito 10" Then
                sigla = "D10"
                deposito = 10
            End If
            '---------
            If cmbtipoajuste.Text = "Entrada" Then
                ' ex1 carries the direction to ADDFilaAjuste: 1 for an entry, 0 for anything else.
                ex1 = 1
            Else        '-- si es salida 

                ex1 = 0

                ' When txttip is 1, stock is checked by Stock.Get_ExisteCombos for the code,
                ' quantity and sigla rather than against lblpexiste. Only a result of exactly 1
                ' lets the outbound adjustment continue.
                If Val(txttip.Text) = 1 Then
                    Dim ex As New Stock
                    ' On this path StockDpos is zeroed, so the row is added with a stock value of
                    ' 0.
                    StockDpos = 0
                    ExitoDialogo = ex.Get_ExisteCombos(lblcodigo1.Text, CDbl(txtcant.Text), sigla)
                    If ExitoDialogo <> 1 Then
                        MsgBox("¡No existe suficiente existencia para Ajustar en Compuestos en (" & cmborigena.Text & ") para cubrir este Ajuste!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                        txtcant.Focus()
                        Exit Sub
                    End If

                Else
                    '------------
                    If CDbl(txtcant.Text) > StockDpos Then
                        ' For example, with 10 in stock at the origin, an outbound quantity of 12
                        ' is rejected here, while 10 passes.
                        MsgBox("¡No existe suficiente existencia en (" & cmborigena.Text & ") para cubrir este Ajuste!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                        txtcant.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' A code already listed with the same Entrada/Salida condition is allowed only after a
            ' warning and an explicit Yes.
            If ComprobarElCodigoinList(lblcodigo1.Text, cmbtipoajuste.Text, dbajuste) = True Then
                MsgBox("¡Ya existe este codigo en el listado en la misma de condición de Entrada o Salida!", MsgBoxStyle.Exclamation, "Verifique producto y condición de Inclusión")
                Dim msg As Short = MsgBox("¿Desea incluir el producto de todas maneras a pesar de la advertencia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Producto ya existente en listado")
                If msg = vbNo Then
                    Exit Sub
                End If
                '----------
                If cmbtipoajuste.Text = "Salida" Then
                    ' A blank or non-numeric lblyavantantos counts as 0 already queued.
                    If IsNumeric(lblyavantantos.Text) = False Then lblyavantantos.Text = 0
                    Dim validando As Double = 0
                    ' For a repeated outbound item, the room left is the stock minus what is
                    ' already queued. For example, stock 10 with 6 queued leaves 4, so a quantity
                    ' of 5 is rejected.
                    validando = CDbl(lblpexiste.Text) - CDbl(lblyavantantos.Text)
                    If CDbl(txtcant.Text) > validando Then
                        MsgBox("¡Hey, ya hay " & lblyavantantos.Text & " Productos registrados para ajustar, no puedes agregar esta cantidad!", MsgBoxStyle.Exclamation, "Cantidad de Ajuste supera la existencia")
                        Exit Sub
                    End If
                End If
            End If
            '-------------
            Call ADDFilaAjuste(CDbl(txtcant.Text), StockDpos, ex1)
            Suma_autoconsumo()
            Call Grid_Autoscrolling(dbajuste)

            ' Once the list has rows, the header panel is locked and both "proceed" and "remove
            ' all" are enabled.
            If dbajuste.Rows.Count > 0 Then
                LockPanelA(True)
                cmdproceder.Enabled = True
                tlkill2.Enabled = True
            Else
                '--
            End If
            '------------ 
            Call Guardarhere(YoSoy)
            Call LimpiarAjustes()
            txtbuscarajuste.Text = ""
            ' Add stays disabled until another product is loaded.
            btnagrega.Enabled = False
            txtbuscarajuste.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Moves the selected row back into the entry controls and deletes it from the list, so the
    ''' user can change it and re-add it through btnagrega's checks. slrow1 must already point at a
    ''' valid row.
    ''' </summary>
    Private Sub tledit1_Click(sender As Object, e As EventArgs) Handles tledit1.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim msgs As Short = MsgBox("¿Confirme que desea Modificar este Item: " & dbajuste.Item(0, slrow1).Value & " - " & dbajuste.Item(1, slrow1).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar Item del listado")
        If msgs = vbNo Then
            Exit Sub
        End If
        txtbuscarajuste.Text = dbajuste.Item(0, slrow1).Value
        Buscar_ProdAjustes(txtbuscarajuste.Text)
        Dim EnT As Double = 0
        Dim EnL As Double = 0
        ' Column 2 holds the entry quantity and column 3 the outbound quantity. A non-numeric cell
        ' counts as 0.
        If IsNumeric(dbajuste.Item(2, slrow1).Value) Then EnT = dbajuste.Item(2, slrow1).Value
        If IsNumeric(dbajuste.Item(3, slrow1).Value) Then EnL = dbajuste.Item(3, slrow1).Value
        ' A row with a positive entry quantity is restored as "Entrada". Anything else is restored
        ' as "Salida" with the column 3 quantity.
        If EnT > 0 Then
            txtcant.Text = EnT
            cmbtipoajuste.Text = "Entrada"
        Else
            txtcant.Text = EnL
            cmbtipoajuste.Text = "Salida"
        End If

        ' Columns 7, 8 and 22 restore the origin, reason and comments, matching the columns the
        ' acta printout reads.
        cmborigena.Text = dbajuste.Item(7, slrow1).Value
        cmbmotivo.Text = dbajuste.Item(8, slrow1).Value
        txtcomentarios.Text = dbajuste.Item(22, slrow1).Value
        '------------------------
        dbajuste.Rows.RemoveAt(slrow1)
        Suma_autoconsumo()
        '-------------
        If dbajuste.Rows.Count = 0 Then
            LockPanelA(False)
            LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True
            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        Else
            '-----
        End If
        ' Row actions are disabled again until the user selects another row.
        Call ActivarBotones(False)
    End Sub
    ''' <summary>
    ''' Removes the row at slrow1 after confirmation and recalculates totals. When the list becomes
    ''' empty, the header and product panels are unlocked and proceeding is disabled.
    ''' </summary>
    Private Sub tlkill1_Click(sender As Object, e As EventArgs) Handles tlkill1.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim msgs As Short = MsgBox("¿Confirme que desea remover el Item: " & dbajuste.Item(0, slrow1).Value & " - " & dbajuste.Item(1, slrow1).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remover el item seleccionado")
        If msgs = vbNo Then
            Exit Sub
        End If
        '------------
        dbajuste.Rows.RemoveAt(slrow1)
        Suma_autoconsumo()
        '------------
        If dbajuste.Rows.Count = 0 Then
            LockPanelA(False)
            LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True
            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        Else
            '-----
        End If
        Call ActivarBotones(False)
    End Sub
    ''' <summary>
    ''' Clears the whole list after confirmation. The row count is then always 0, so the form always
    ''' returns to its editable state.
    ''' </summary>
    Private Sub tlkill2_Click(sender As Object, e As EventArgs) Handles tlkill2.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim msgs As Short = MsgBox("¿Confirme que desea Remover todos los items del listado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remover todos del listado")
        If msgs = vbNo Then
            Exit Sub
        End If
        '-------------
        dbajuste.Rows.Clear()

        Suma_autoconsumo()
        '--
        If dbajuste.Rows.Count = 0 Then
            LockPanelA(False)
            LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True
            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        Else
            '-----
        End If
    End Sub
    ''' <summary>
    ''' Keyboard and mouse selection both record the current row in slrow1 and enable the row
    ''' actions. While lblnu1 holds a positive number, selection enables nothing.
    ''' </summary>
    Private Sub dbajuste_KeyUp(sender As Object, e As KeyEventArgs) Handles dbajuste.KeyUp
        If dbajuste.Rows.Count = 0 Then Exit Sub
        If Val(lblnu1.Text) > 0 Then
            Exit Sub
        End If
        slrow1 = dbajuste.CurrentRow.Index
        Call ActivarBotones(True)
    End Sub
    Private Sub dbajuste_MouseUp(sender As Object, e As MouseEventArgs) Handles dbajuste.MouseUp
        If dbajuste.Rows.Count = 0 Then Exit Sub
        If Val(lblnu1.Text) > 0 Then
            Exit Sub
        End If
        slrow1 = dbajuste.CurrentRow.Index
        Call ActivarBotones(True)
    End Sub

    ''' <summary>
    ''' Double-clicking a history row opens that adjustment through proceder.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then Exit Sub
        slrow2 = db1.CurrentRow.Index
        Call proceder(slrow2)
    End Sub

    ''' <summary>
    ''' Enter on a history row opens it like a double-click. Any other key only updates slrow2.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub
        '---
        slrow2 = db1.CurrentRow.Index
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call proceder(slrow2)
        Else
            '-----
        End If
    End Sub
    ''' <summary>
    ''' Keeps slrow2 in step with arrow-key navigation in db1.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp

        If db1.Rows.Count = 0 Then Exit Sub

        slrow2 = db1.CurrentRow.Index

    End Sub

    ''' <summary>
    ''' Loads the adjustment whose key is in column 1 of db1 row lin. On success it switches to the
    ''' second tab and recalculates totals. Nothing happens while the status menu item reads
    ''' "Ocupado".
    ''' </summary>
    Sub proceder(ByVal lin As Integer)
        If EstadoToolStripMenuItem.Text = "Ocupado" Then
            Exit Sub
        End If
        Dim carg As Boolean = CargarUnAjustePrevio(db1.Item(1, lin).Value)
        If carg = True Then
            TabControl1.SelectTab(1)
            Suma_autoconsumo()
        Else
            MsgBox("¡No se encuentra el registro solicitado", MsgBoxStyle.Critical, "Ajuste de Productos")
        End If
    End Sub

    ''' <summary>
    ''' Prints the history grid db1 using layout 0 of imprimirtodos.
    ''' </summary>
    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Call imprimirtodos(0, True)
    End Sub

    ''' <summary>
    ''' Sends one of two fixed layouts to OpcionPrint.MadeReportPrinted. Layout 0 prints db1 with
    ''' lblopcione as its title. Layout 1 prints dbajuste with a totals line built from the four
    ''' total labels. Other values of i print nothing. anchos holds the grid column indexes in print
    ''' order, and the other arrays are passed by position alongside it.
    ''' </summary>
    Sub imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)
        Dim anchos() As Integer
        Dim ifehas() As Integer
        Dim posicion() As Integer
        Dim poscolumn_ As Integer()
        Dim imprecio As Boolean = False
        Dim unira() As String
        Dim weaX As Integer()

        Dim print As New OpcionPrint
        If i = 0 Then

            '----
            anchos = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8}
            ifehas = New Integer() {70, 100, 150, 150, 100, 100, 50, 60, 50}
            posicion = New Integer() {0, 70, 100, 150, 150, 100, 100, 50, 60}
            poscolumn_ = New Integer() {0, 0, 0, 0, 1, 1, 0, 0, 0}
            '--------------
            unira = New String() {"", "", "", "", "", "", "", "", ""}
            weaX = New Integer() {70, 100, 150, 150, 100, 100, 50, 60, 50}
            '---
            print.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, lblopcione.Text, "", 7, 7, True, anchos, ifehas, posicion, poscolumn_, unira, weaX, 0, True)
        ElseIf i = 1 Then
            '----
            Dim were1 As String = "en proceso de Ajuste"
            ' The title names the acta number once lblnu1 holds a positive number. Otherwise the
            ' list is described as still in process.
            If Val(lblnu1.Text) > 0 Then were1 = "Ajustados, Acta Nro. " & lblnu1.Text
            anchos = New Integer() {0, 1, 2, 3, 4, 5, 6, 10, 7, 22}
            ifehas = New Integer() {100, 200, 100, 100, 100, 100, 40, 40, 100, 100}
            posicion = New Integer() {0, 100, 200, 100, 100, 100, 120, 40, 60, 100}
            poscolumn_ = New Integer() {0, 0, 1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0}
            '--------------
            unira = New String() {"", "Totales", lbltentradas.Text, lbltsalidas.Text, lbltottalentradas.Text, lbltotalsalidas.Text, "", "", "", ""}
            weaX = New Integer() {100, 200, 100, 100, 100, 100, 40, 60, 100, 40}
            print.MadeReportPrinted(iNorma, dbajuste, dbajuste.RowCount - 1, "Listado de Productos " & were1, "", 6, 7, False, anchos, ifehas, posicion, poscolumn_, unira, weaX, 0, True)
        End If


    End Sub
    ''' <summary>
    ''' Opens the list-based adjustment window as an MDI child of Main. It is blocked while the form
    ''' is "Ocupado" and requires Seguro(60, "") to leave HRespA True.
    ''' </summary>
    Private Sub AjusteATravesDeListadosDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjusteATravesDeListadosDeProductosToolStripMenuItem.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then
            Exit Sub
        End If
        Call Seguro(60, "")
        If HRespA = False Then Exit Sub
        Ajlistados.MdiParent = Main
        Ajlistados.Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' The toolbar buttons raise their menu items' clicks, so the busy and permission checks in
        ' those handlers still run.
        Call AjusteATravesDeListadosDeProductosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Call TerminalDeRecolecciónToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Call AdministrarDatosRecolectadosToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Exports db1 to the file chosen in the dialog. The same tab delimiter is passed whichever
    ''' filter is chosen. Both a False result and an exception end in an error message.
    ''' </summary>
    Private Sub ExportarListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Exportar Listado Histórico de Ajustes"
        saveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim ex As Boolean = ModMain.ExportarReporteS(db1, "Exportar Listado Histórico de Ajustes", saveFileDialog1.FileName, "", vbTab, False)
                If ex = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información! " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub

    ''' <summary>
    ''' Page handler for printing the acta. Each call draws the header block and then dbajuste rows,
    ''' starting at the shared counter ItemsImpresos and continuing until the page is full or the
    ''' counter passes maximoTotal. Because the counter keeps its value between calls, each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private Sub Imprime_Acta(sender As Object, ev As PrintPageEventArgs)
        Dim FechaFit As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim stdVerdana7 As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim start As Single
        Dim start2 As Single

        ' Drawing starts 70 units above and left of the margin box, and every x-offset below is
        ' measured from this shifted origin.
        start = ev.MarginBounds.Top - 70
        start2 = ev.MarginBounds.Left - 70
        Dim RightAlign As StringFormat = New StringFormat()
        Dim StringAc As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim StringAc2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        StringAc.Alignment = StringAlignment.Center
        StringAc2.Alignment = StringAlignment.Near
        RightAlign.Alignment = StringAlignment.Far
        Dim engr As New Facturacion
        ' TituloReportes draws the report title and returns the y position where the acta heading
        ' continues.
        start = engr.TituloReportes(ev, start, start2, 0, 0, 0, 1, 1)
        '-----------------------titulo 
        '----- SUPERIOR
        Dim xx As New Rectangle(start2, start, ev.MarginBounds.Width() + 160, 20)
        ev.Graphics.DrawString("ACTA DE AJUSTE # " & lblnu1.Text, FechaFit, Brushes.Blue, xx, StringAc)
        start += FechaFit.GetHeight(ev.Graphics)

        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ' Labels are right-aligned to end at x=140 and their values start at x=150, giving a fixed
        ' gutter between them.
        ev.Graphics.DrawString("Responsable", stdVerdana7, Brushes.Black, 140, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(txtresponsable.Text.ToUpper, stdVerdana7, Brushes.Black, 150, start)
        start += stdVerdana7.GetHeight(ev.Graphics) + 3

        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Fecha de Ajuste", stdVerdana7, Brushes.Black, 140, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(lblfechaajuste.Text, stdVerdana7, Brushes.Black, 150, start)
        start += stdVerdana7.GetHeight(ev.Graphics) + 3

        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Aprobado por", stdVerdana7, Brushes.Black, 140, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(txtfirmaajuste.Text, stdVerdana7, Brushes.Black, 150, start)
        start += stdVerdana7.GetHeight(ev.Graphics) + 3

        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Entradas ", stdVerdana7, Brushes.Black, 140, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ' The y position is not advanced after the entry count, so "Total Entradas" shares this
        ' line at x=400/410. The salidas pair below follows the same pattern.
        ev.Graphics.DrawString(lbltentradas.Text, stdVerdana7, Brushes.Black, 150, start)



        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Total Entradas en " & Mone.ToString, stdVerdana7, Brushes.Black, 400, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(lbltottalentradas.Text, stdVerdana7, Brushes.Black, 410, start)

        start += stdVerdana7.GetHeight(ev.Graphics) + 3

        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Salidas ", stdVerdana7, Brushes.Black, 140, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(lbltsalidas.Text, stdVerdana7, Brushes.Black, 150, start)


        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Total Salidas en " & Mone.ToString, stdVerdana7, Brushes.Black, 400, start, RightAlign)
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 9, FontStyle.Regular))
        ev.Graphics.DrawString(lbltotalsalidas.Text, stdVerdana7, Brushes.Black, 410, start)
        start += stdVerdana7.GetHeight(ev.Graphics) + 3

        '---------------
        ev.Graphics.DrawLine(Pens.Gray, start2, start, ev.MarginBounds.Width() + 160, start)
        start += 10

        ' The column x-offsets (95, 280, 80, 50, 130, 100, 10) must match those used for the data
        ' rows and the totals. Otherwise headers and values drift apart.
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 7, FontStyle.Bold))
        ev.Graphics.DrawString("Codigo", stdVerdana7, Brushes.Black, start2, start)
        start2 += 95
        ev.Graphics.DrawString("Descripción", stdVerdana7, Brushes.Black, start2, start)
        start2 += 280
        ev.Graphics.DrawString("Entradas", stdVerdana7, Brushes.Black, start2, start, RightAlign)
        start2 += 80
        ev.Graphics.DrawString("Salidas", stdVerdana7, Brushes.Black, start2, start, RightAlign)
        start2 += 50
        ev.Graphics.DrawString("Tipo ", stdVerdana7, Brushes.Black, start2, start, RightAlign)
        start2 += 130
        ev.Graphics.DrawString("Costo Entradas " & Mone.ToString, stdVerdana7, Brushes.Black, start2, start, RightAlign)
        start2 += 100
        ev.Graphics.DrawString("Costo Salidas " & Mone.ToString, stdVerdana7, Brushes.Black, start2, start, RightAlign)
        start2 += 10
        ev.Graphics.DrawString("Motivo y Observaciones", stdVerdana7, Brushes.Black, start2, start)

        start += stdVerdana7.GetHeight(ev.Graphics) + 2
        stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 7, FontStyle.Regular))
        start2 = ev.MarginBounds.Left - 70
        ' As a Do...Loop, this always prints at least one row per page before testing the bounds.
        ' Rows are printed through the index equal to maximoTotal. For example, with maximoTotal
        ' 4, rows 0 to 4 print and the counter ends at 5.
        Do
            ev.Graphics.DrawString(dbajuste.Item(0, ItemsImpresos).Value, stdVerdana7, Brushes.Black, start2, start)
            start2 += 95
            ' The description is clipped to a 275-wide, single-line box so that long text cannot
            ' overlap the Entradas column.
            Dim rddf As New Rectangle(start2, start, 275, stdVerdana7.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(dbajuste.Item(1, ItemsImpresos).Value, stdVerdana7, Brushes.Black, rddf, StringAc2)
            start2 += 280
            ev.Graphics.DrawString(dbajuste.Item(2, ItemsImpresos).Value, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 80
            ev.Graphics.DrawString(dbajuste.Item(3, ItemsImpresos).Value, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 50
            ' The type text from column 10 is cut to 18 characters to fit its 130-unit slot.
            ev.Graphics.DrawString(Strings.Left(dbajuste.Item(10, ItemsImpresos).Value, 18), stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 130
            ev.Graphics.DrawString(My_Formati(dbajuste.Item(4, ItemsImpresos).Value, decTot, 1), stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 100
            ev.Graphics.DrawString(My_Formati(dbajuste.Item(5, ItemsImpresos).Value, decTot, 1), stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 10
            ' Reason and comments use 6pt. The font is returned to 7pt straight afterwards, so the
            ' next row and the lot line keep the normal size.
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 6, FontStyle.Regular))
            ev.Graphics.DrawString(dbajuste.Item(8, ItemsImpresos).Value & " - " & dbajuste.Item(22, ItemsImpresos).Value, stdVerdana7, Brushes.Black, start2, start)
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 7, FontStyle.Regular))
            start2 = ev.MarginBounds.Left - 70

            Dim lotex As String = ""
            ' A lot line is added only when both column 13 and column 14 are non-empty, and it
            ' takes an extra line of height under the row.
            If CStr(dbajuste.Item(13, ItemsImpresos).Value) <> "" And CStr(dbajuste.Item(14, ItemsImpresos).Value) <> "" Then
                lotex = " Lote # " & dbajuste.Item(13, ItemsImpresos).Value & "-" & dbajuste.Item(14, ItemsImpresos).Value
                start += stdVerdana7.GetHeight(ev.Graphics) + 2
                ev.Graphics.DrawString(lotex, stdVerdana7, Brushes.Black, start2 + 100, start)
            End If

            ItemsImpresos += 1
            start += stdVerdana7.GetHeight(ev.Graphics) + 1
            ' The bottom-margin test runs after the row is drawn, so the last row on a page can
            ' extend past MarginBounds.Bottom.
            If start >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal Then Exit Do
        Loop


        ' The totals, both currencies and the closing text print only on the page where the row
        ' counter has passed maximoTotal. Other pages end with a continuation note and request
        ' another page.
        If ItemsImpresos > maximoTotal Then
            start += stdVerdana7.GetHeight(ev.Graphics)
            ev.Graphics.DrawLine(Pens.Gray, start2, start, ev.MarginBounds.Width() + 160, start)
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 7, FontStyle.Bold))
            ' The offsets are stepped exactly as in the header, so the quantity totals land under
            ' Entradas and Salidas and the cost totals under the cost columns.
            start2 += 95
            start2 += 280
            ev.Graphics.DrawString(lbltentradas.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 80
            ev.Graphics.DrawString(lbltsalidas.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 50
            start2 += 130
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 6, FontStyle.Bold))
            ev.Graphics.DrawString(Mone.ToString & " " & lbltottalentradas.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 100
            ev.Graphics.DrawString(Mone.ToString & " " & lbltotalsalidas.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 = ev.MarginBounds.Left - 70
            start += stdVerdana7.GetHeight(ev.Graphics)

            start2 += 95
            start2 += 280
            start2 += 80
            start2 += 50
            start2 += 130
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 6, FontStyle.Bold))
            ' A second line repeats the cost totals with Monex1 and the "x" labels under the same
            ' two cost columns.
            ev.Graphics.DrawString(Monex1.ToString & " " & Lbltotalentradasx.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)
            start2 += 100
            ev.Graphics.DrawString(Monex1.ToString & " " & LbltotalsalidasX.Text, stdVerdana7, Brushes.Black, start2, start, RightAlign)

            start2 = ev.MarginBounds.Left - 70
            start += stdVerdana7.GetHeight(ev.Graphics)
            '-------------------------------
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 6, FontStyle.Regular))
            ev.Graphics.DrawString("Sistemas Ejemplo - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas-ejemplo.example", stdVerdana7, Brushes.Black, start2, ev.MarginBounds.Bottom + 20)

            ' Resetting the counter lets a later print of the acta start again from the first row.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            start += stdVerdana7.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", stdVerdana7, Brushes.Black, start2, start)

            start += stdVerdana7.GetHeight(ev.Graphics)
            stdVerdana7 = CambiarFuente(stdVerdana7, New Font("Arial", 6, FontStyle.Regular))
            ev.Graphics.DrawString("Sistemas Ejemplo - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas-ejemplo.example", stdVerdana7, Brushes.Black, start2, ev.MarginBounds.Bottom + 20)
            ' page1 counts the continuation pages, and HasMorePages makes the print engine call
            ' this handler again for the rest of the rows.
            page1 += 1
            ev.HasMorePages = True
        End If
        ' Only the two fonts held at the end are disposed here.
        FechaFit.Dispose()
        stdVerdana7.Dispose()
    End Sub
End Class
