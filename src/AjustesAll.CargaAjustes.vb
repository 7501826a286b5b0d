' Manages an inventory adjustment form: it fills the option lists, loads a saved adjustment,
' totals its lines, lists stored adjustments by date range and chains keyboard entry between
' fields. Loading a saved adjustment goes through CargarUnAjustePrevio, which first reads the item
' lines from a tab-separated file into the dbajuste grid through AbrirlosAutofiles and then reads
' the header from the trajustes table. AbrirlosAutofiles sets informarviejaversion, and the header
' step then reads that flag. Both database reads share the form-level MyData, MyCommand, MyAdapter
' and CoN objects, open them with ConectaLe and release them with CN_Close on both the normal and
' the exception path.
Imports VB = Microsoft.VisualBasic
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the three combo lists and their items. dedondeagarro matches the origin by exact
    ''' text, so the deposit strings added here must stay identical to the ones compared there.
    ''' Index 0, the local stock entry, is the only origin without a numbered deposit.
    ''' </summary>
    Public Sub llenarListaAjust()
        cmborigena.Items.Clear()
        cmborigena.Text = ""
        cmborigena.Items.Add("Existencia Local")
        cmborigena.Items.Add("Deposito 1")
        cmborigena.Items.Add("Deposito 2")
        cmborigena.Items.Add("Deposito 3")
        cmborigena.Items.Add("Deposito 4")
        cmborigena.Items.Add("Deposito 5")
        cmborigena.Items.Add("Deposito 6")
        cmborigena.Items.Add("Deposito 7")
        cmborigena.Items.Add("Deposito 8")
        cmborigena.Items.Add("Deposito 9")
        cmborigena.Items.Add("Deposito 10")

        cmbmotivo.Items.Clear()
        cmbmotivo.Items.Add("Desincorporación")
        cmbmotivo.Items.Add("Extravio de Productos")
        cmbmotivo.Items.Add("Uso propio")
        cmbmotivo.Items.Add("Reposición")
        cmbmotivo.Items.Add("Garantía")
        cmbmotivo.Items.Add("Vencido(s) Dañado(s)")
        cmbtipoajuste.Items.Clear()
        cmbtipoajuste.Items.Add("Entrada")
        cmbtipoajuste.Items.Add("Salida")
    End Sub

    ''' <summary>
    ''' Returns True only when the file read succeeds and a trajustes row with this reference
    ''' exists. If ConectaLe fails, Exit Function returns the default False, but the grid has
    ''' already been filled from the file.
    ''' </summary>
    Private Function CargarUnAjustePrevio(ByVal idajuste As Integer) As Boolean
        If AbrirlosAutofiles(idajuste) Then
            llenarListaAjust()
            If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                Exit Function
            End If
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The integer id is concatenated straight into the SQL text. A missing row leaves
            ' iResult False, while the grid keeps the lines read from the file.
            MyCommand.CommandText = "select trasref, tras_fecha, trresponsable,trmotivo,trextras, trvacio from trajustes where trasref=" & idajuste & ";"

            Try
                MyAdapter.SelectCommand = MyCommand

                MyAdapter.Fill(MyData)

                Dim iResult As Boolean = False
                If MyData.Rows.Count > 0 Then
                    lblnu1.Text = MyData.Rows(0).Item("trasref").ToString
                    ' The date box first gets the cash date from Main. The stored date replaces it
                    ' only when the reformatted value parses as a date, so an unparseable stored
                    ' date leaves the cash date showing.
                    Dim FechaInMyData As String = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("tras_fecha").ToString)
                    lblfechaajuste.Text = Main.lblfecaja.Text
                    If VB.IsDate(FechaInMyData) Then
                        lblfechaajuste.Value = FechaInMyData
                    End If
                    txtresponsable.Text = MyData.Rows(0).Item("trresponsable").ToString
                    txtfirmaajuste.Text = MyData.Rows(0).Item("trvacio").ToString
                    ' Old-layout file lines carry the marker "ax1" in columns 8 and 22. For those
                    ' rows, the motive and extras come from the header instead. The flag holds
                    ' whatever the last file line set it to.
                    If informarviejaversion Then
                        Dim jx As Integer
                        For jx = 0 To dbajuste.RowCount - 1
                            ' Or is not short-circuiting, so both cells are read on every row.
                            If dbajuste.Item(8, jx).Value = "ax1" Or dbajuste.Item(22, jx).Value = "ax1" Then
                                dbajuste.Item(8, jx).Value = MyData.Rows(0).Item("trmotivo").ToString
                                dbajuste.Item(22, jx).Value = MyData.Rows(0).Item("trextras").ToString
                            End If
                        Next
                    End If
                    iResult = True
                Else
                End If
                ' The connection is closed on both the success and the exception path before
                ' returning.
                CN_Close(CoN)
                Return iResult
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Resets the header for a new adjustment. Setting lblnu1 to 0 is what makes Suma_autoconsumo
    ''' skip the per-row colouring and the applied/incomplete status.
    ''' </summary>
    Private Sub LimpiarDatosAutoconsumo()
        lblfechaajuste.Text = Main.lblfecaja.Text
        txtresponsable.Text = ""
        txtfirmaajuste.Text = ""
        txtcomentarios.Text = ""
        cmbmotivo.Text = ""
        cmborigena.Text = ""
        cmbtipoajuste.Text = ""
        txtcant.Text = ""
        Label8.BackColor = MyColorDordaBex
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        txtbuscarajuste.Text = ""
        lblnu1.Text = 0
        llenarListaAjust()
        dbajuste.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Clears the product panel, sets every stock label to 0 and resets the currency label to Mone.
    ''' It then disables the action buttons through ActivarBotones(False).
    ''' </summary>
    Public Sub LimpiarAjustes()
        lblcodigo1.Text = ""
        lblelproducto.Text = ""
        lbltipoprod.Text = ""
        lblpexiste.Text = 0
        lblexlocal.Text = 0
        lblex1.Text = 0
        lblex2.Text = 0
        lblex3.Text = 0
        lblex4.Text = 0
        lblex5.Text = 0
        lblex6.Text = 0
        lblex7.Text = 0
        lblex8.Text = 0
        lblex9.Text = 0
        lblex10.Text = 0
        txttip.Text = ""
        lblpcosto.Text = 0
        txtcant.Text = ""
        lblmonedal.Text = Mone.ToString
        ActivarBotones(False)
    End Sub


    ''' <summary>
    ''' Does nothing while txtbuscarajuste is disabled. Otherwise it opens the shared Busqueda form
    ''' as an MDI child of Main, tagged "28" with the caller label "Ajustes".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not txtbuscarajuste.Enabled Then Exit Sub

        cmborigena.Focus()

        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Ajustes"
        Busqueda.Tladd.Enabled = True

        Busqueda.MdiParent = Main
        Busqueda.Show()

    End Sub
    ''' <summary>
    ''' Forwards to Button2 only when it is enabled, so the same guard in Button2_Click still
    ''' applies.
    ''' </summary>
    Private Sub BuscarPr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPr.Click
        If Button2.Enabled Then
            Button2.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the footer totals from dbajuste. Columns 2 and 3 add straight into the entry and
    ''' exit counts. Columns 4 and 5 are amounts, converted to the local currency with the row rate
    ''' whenever the row currency in column 6 differs from Mone. Column 24 marks a line as applied
    ''' with "OK".
    ''' </summary>
    Public Sub Suma_autoconsumo()
        lbltodositems.Text = 0
        Label18.Text = "Total de Entradas en " & Mone.ToString
        Label20.Text = "Total de Salidas en " & Mone.ToString
        Label23.Text = "Total de Entradas en " & Monex1.ToString
        Label26.Text = "Total de Salidas en " & Monex1.ToString
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        Dim i As Int16, subt(4) As Double
        Dim tote As Double = 0
        Dim porci As Double
        lblPorcentualAjusteHecho.Text = 0
        For i = 0 To dbajuste.Rows.Count - 1
            If IsNumeric(dbajuste.Item(2, i).Value) Then
                subt(0) += dbajuste.Item(2, i).Value
            End If
            If IsNumeric(dbajuste.Item(3, i).Value) Then
                subt(1) += dbajuste.Item(3, i).Value
            End If
            Dim dado1, dado2 As Double
            dado1 = 0
            dado2 = 0
            If IsNumeric(dbajuste.Item(4, i).Value) Then
                dado1 = dbajuste.Item(4, i).Value
            End If
            If IsNumeric(dbajuste.Item(5, i).Value) Then
                dado2 = dbajuste.Item(5, i).Value
            End If
            Dim tc As Double = 0

            If IsNumeric(dbajuste.Item(23, i).Value) Then
                tc = dbajuste.Item(23, i).Value
            End If
            ' A zero or non-numeric rate in column 23, as set for old-layout file lines, falls
            ' back to the rate looked up from the row currency code.
            If tc = 0 Then
                tc = DevMonedaValorcambioInternaDBL(dbajuste.Item(6, i).Value.ToString)
            End If
            ' tote accumulates every row's rate, including local-currency rows, to build the
            ' average rate used for the secondary-currency totals.
            tote += tc
            If dbajuste.Item(6, i).Value <> Mone.ToString Then
                ' Only positive amounts are converted, so zero or negative values stay as they
                ' are.
                If dado1 > 0 Then
                    dado1 = PriceInDifMoneyUPS(dado1, tc)
                End If
                If dado2 > 0 Then
                    dado2 = PriceInDifMoneyUPS(dado2, tc)
                End If
            End If
            Dim totalitem As Double
            totalitem = dado1 + dado2
            subt(2) += dado1
            subt(3) += dado2

            ' Only saved adjustments (lblnu1 > 0) are coloured and counted. The label text is used
            ' as a numeric counter of lines marked "OK".
            If Val(lblnu1.Text) > 0 Then
                If dbajuste.Item(24, i).Value = "OK" Then
                    lblPorcentualAjusteHecho.Text += 1
                    ColorearUnaLinea(dbajuste, i, Color.LightGreen)
                Else
                    ColorearUnaLinea(dbajuste, i, Color.LightYellow)
                End If
            End If
        Next
        lbltentradas.Text = subt(0)
        lbltsalidas.Text = subt(1)
        lbltottalentradas.Text = My_Formati(subt(2), decTot, 1)
        lbltotalsalidas.Text = My_Formati(subt(3), decTot, 1)

        ' porci is the average rate: three rows with rates 1, 1 and 4 give tote 6 and i 3, so
        ' porci is 2. With no rows, porci stays 0.
        If i > 0 Then porci = tote / i
        Lbltotalentradasx.Text = My_Formati(PriceInDifMoneyDownS(subt(2), porci), decTot, 1)
        LbltotalsalidasX.Text = My_Formati(PriceInDifMoneyDownS(subt(3), porci), decTot, 1)

        lbltodositems.Text = dbajuste.Rows.Count
        ' Status is shown only for a saved adjustment that has lines. For example, 5 rows with 3
        ' marked OK give "Ajuste incompleto 3 de 5" on red, and the button changes to "Terminar
        ' Ajuste".
        If dbajuste.RowCount > 0 And Val(lblnu1.Text) > 0 Then
            cmdproceder.Text = "Aplicar Ajuste"
            If Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
                Label8.Text = "Ajustes Aplicado Satisfactoriamente " & Val(lblPorcentualAjusteHecho.Text) & " de " & dbajuste.RowCount
                Label8.BackColor = MyColorDordaBex
            Else
                Label8.Text = "Ajuste incompleto " & Val(lblPorcentualAjusteHecho.Text) & " de " & dbajuste.RowCount
                Label8.BackColor = Color.Red
                cmdproceder.Text = "Terminar Ajuste"
                cmdproceder.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the eleven db1 columns on every call, then fills one row per stored adjustment in
    ''' the date range, newest first. The values passed to Rows.Add are positional and must follow
    ''' this column order.
    ''' </summary>
    Private Function CargarAjustes(ByVal fecha1 As String, ByVal fecha2 As String, Optional ByVal ClearRows As Boolean = False) As Boolean
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Numero")
        db1.Columns.Add(2, "Responsable")
        db1.Columns.Add(3, "Concepto")
        db1.Columns.Add(4, "Entradas")
        db1.Columns.Add(5, "Salidas")
        db1.Columns.Add(6, "Estado")
        db1.Columns.Add(7, "Equipo")
        db1.Columns.Add(8, "Firma")
        db1.Columns.Add(9, "Extras")
        db1.Columns.Add(10, "Status")

        ' The date column format follows EF_fechas applied to the first date, choosing between
        ' month-first and day-first display.
        If EF_fechas(fecha1) Then
            db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(2).Width = 150
        db1.Columns(3).Width = 150

        CargarAjustes = False
        ' Both bounds are reformatted year-month-day, and BETWEEN includes both ends of the range.
        Dim iConsul As String = "tras_fecha BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select tras_fecha,trasref,trresponsable,trmotivo,trextras,trst,trequipo,trvacio,trorigen,trcant,trcosto from trajustes where " & iConsul & " order by tras_fecha Desc;"

        Try
            MyAdapter.SelectCommand = MyCommand

            MyAdapter.Fill(MyData)

            ' Old rows are cleared only after the fill succeeds. An exception before this point
            ' leaves the previous listing in place.
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    Dim iCant As Double = 0
                    Dim iCosto As Double = 0

                    ' The quantity and cost strings pass through Reemplazardecimales before
                    ' formatting with decTot decimals into columns 4 and 5.
                    iCant = Reemplazardecimales(MyData.Rows(i).Item("trcant").ToString)
                    iCosto = Reemplazardecimales(MyData.Rows(i).Item("trcosto").ToString)
                    Dim EstadoAjuste As String = "Completada"
                    ' trorigen "2" marks an adjustment as incomplete, and its row is painted light
                    ' yellow. Any other value shows "Completada".
                    If MyData.Rows(i).Item("trorigen").ToString = "2" Then
                        EstadoAjuste = "Incompleta"
                    End If
                    ' trst is parsed with Val, so empty or non-numeric text becomes 0 and shows
                    ' "Libre".
                    Dim iFila As Integer = db1.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("tras_fecha").ToString),
                                 MyData.Rows(i).Item("trasref").ToString,
                                 MyData.Rows(i).Item("trresponsable").ToString,
                                 MyData.Rows(i).Item("trmotivo").ToString,
                                 My_Formati(iCant, decTot, 1),
                                 My_Formati(iCosto, decTot, 1),
                                 DevValorBusy(CInt(Val(MyData.Rows(i).Item("trst").ToString))),
                                 MyData.Rows(i).Item("trequipo").ToString,
                                 MyData.Rows(i).Item("trvacio").ToString,
                                 MyData.Rows(i).Item("trextras").ToString,
                                 EstadoAjuste)
                    If EstadoAjuste = "Incompleta" Then
                        ColorearUnaLinea(db1, iFila, Color.LightYellow)
                    End If
                Next
            Else
            End If
            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Function
    ''' <summary>
    ''' Maps 1 to "Ocupado" and every other value, including 0, to "Libre".
    ''' </summary>
    Private Function DevValorBusy(ByVal ilo As Integer) As String
        If ilo = 1 Then
            Return "Ocupado"
        Else
            Return "Libre"
        End If
    End Function
    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        ' Reloading is skipped while the status menu item reads "Ocupado". The picker values are
        ' passed to the string date parameters by implicit conversion.
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        CargarAjustes(date1.Value, date2.Value)
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reads Ar&lt;nfile&gt;.dat under the company's Cuentas folder, one grid row per line. When
    ''' the file does not exist, the grid is left untouched and the function returns the default
    ''' False.
    ''' </summary>
    Public Function AbrirlosAutofiles(ByVal nfile As String) As Boolean
        Dim afile As String = RutaMain.ToString & EmpFolder & "Cuentas\Ar" & nfile & ".dat"
        Dim Gelines As System.Text.StringBuilder = New System.Text.StringBuilder
        If My.Computer.FileSystem.FileExists(afile) Then
            Try
                dbajuste.Rows.Clear()
                ' File number 1 is fixed. The Finally block closes it on both the success and the
                ' failure path.
                FileOpen(1, afile, OpenMode.Input)
                While Not EOF(1)
                    Dim Protegepe(26) As String
                    Gelines.Length = 0
                    ' Fifteen tabs are appended so that short lines still split into enough
                    ' fields. A 9-field line becomes 24 fields (indexes 0 to 23). A line with
                    ' fewer than 9 fields throws, and the catch returns False.
                    Gelines.Append(LineInput(1) & StrDup(15, vbTab))
                    Protegepe = Split(Gelines.ToString, vbTab)
                    ' Empty fields 20, 21 and 23 become "0" so that the later numeric checks in
                    ' Suma_autoconsumo treat them as numbers.
                    If Protegepe(20) = "" Then Protegepe(20) = "0"
                    If Protegepe(21) = "" Then Protegepe(21) = "0"
                    If Protegepe(23) = "" Then Protegepe(23) = "0"

                    Dim prob(24) As String
                    prob(0) = Protegepe(0)
                    prob(1) = Protegepe(1)
                    Dim yup As Boolean = True
                    ' Field 4 decides the layout. If it is numeric, the line is the current layout
                    ' and fields 0 to 23 copy straight across. Otherwise it is the old layout,
                    ' remapped column by column.
                    If Not IsNumeric(Protegepe(4)) Then
                        yup = False
                    End If
                    If yup Then
                        prob(2) = Protegepe(2)
                        prob(3) = Protegepe(3)
                        prob(4) = Protegepe(4)
                        prob(5) = Protegepe(5)
                        prob(6) = Protegepe(6)
                        prob(7) = Protegepe(7)
                        prob(8) = Protegepe(8)
                        prob(9) = Protegepe(9)
                        prob(10) = Protegepe(10)
                        prob(11) = Protegepe(11)
                        prob(12) = Protegepe(12)
                        prob(13) = Protegepe(13)
                        prob(14) = Protegepe(14)
                        prob(15) = Protegepe(15)
                        prob(16) = Protegepe(16)
                        prob(17) = Protegepe(17)
                        prob(18) = Protegepe(18)
                        prob(19) = Protegepe(19)
                        prob(20) = Protegepe(20)
                        prob(21) = Protegepe(21)
                        prob(22) = Protegepe(22)
                        prob(23) = Protegepe(23)
                        informarviejaversion = False
                    Else
                        ' Old layout: fields 3 and 5 swap into columns 5 and 3, amounts become 0,
                        ' field 20 becomes the currency and field 4 moves to column 7. Columns 8
                        ' and 22 get the "ax1" marker that CargarUnAjustePrevio replaces. The rate
                        ' is set to 0 so it is looked up by currency code.
                        prob(2) = 0
                        prob(3) = Protegepe(5)
                        prob(4) = 0
                        prob(5) = Protegepe(3)
                        prob(6) = Protegepe(20)
                        prob(7) = Protegepe(4)
                        prob(8) = "ax1"
                        prob(9) = Protegepe(7)
                        prob(10) = Protegepe(8)
                        prob(11) = Protegepe(9)
                        prob(12) = Protegepe(10)
                        prob(13) = Protegepe(11)
                        prob(14) = Protegepe(12)
                        prob(15) = Protegepe(13)
                        prob(16) = Protegepe(14)
                        prob(17) = Protegepe(15)
                        prob(18) = Protegepe(16)
                        prob(19) = Protegepe(17)
                        prob(20) = Protegepe(18)
                        prob(21) = Protegepe(19)
                        prob(22) = "ax1"
                        prob(23) = 0
                        informarviejaversion = True
                    End If

                    ' prob(24) is never set, so a freshly read row never counts as "OK" in
                    ' Suma_autoconsumo.
                    dbajuste.Rows.Add(prob)
                End While
                ' True is set only after every line has been read. A failure on any line returns
                ' False, and the rows added up to that point stay in the grid.
                AbrirlosAutofiles = True
            Catch ex As Exception
                FileClose(1)
                AbrirlosAutofiles = False
            Finally
                FileClose(1)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Enter moves through the fields in order: date, responsible, search box. A second chain runs
    ''' origin, type, motive, comments, quantity, then the add button.
    ''' </summary>
    Private Sub lblfechaajuste_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblfechaajuste.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtresponsable.Focus()
        End If
    End Sub

    Private Sub lblfechaajuste_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblfechaajuste.ValueChanged
        ' The Focused check means only user edits call agiliza. Programmatic changes, such as
        ' those from the loaders and clear routines, do not.
        If lblfechaajuste.Focused Then
            agiliza()
        End If
    End Sub

    Private Sub txtresponsable_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtresponsable.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtbuscarajuste.Focus()
        End If
    End Sub
    Private Sub txtresponsable_TextChanged(sender As Object, e As System.EventArgs) Handles txtresponsable.TextChanged
        If txtresponsable.Focused Then
            agiliza()
        End If
    End Sub
    Private Sub cmborigena_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmborigena.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbtipoajuste.Focus()
        End If

    End Sub

    Private Sub cmborigena_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmborigena.SelectedIndexChanged
        ' dedondeagarro runs before agiliza so that the available stock shown already matches the
        ' newly chosen origin.
        If cmborigena.Focused Then
            dedondeagarro()
            agiliza()
        End If
    End Sub
    ''' <summary>
    ''' Shows the stock for the chosen origin. A txttip value of 1 shows "~" instead of a stock
    ''' figure. Any origin text not matching a deposit, including empty text and "Existencia Local",
    ''' shows the local stock.
    ''' </summary>
    Public Sub dedondeagarro()
        If Val(txttip.Text) = 1 Then
            lblpexiste.Text = "~"
        ElseIf cmborigena.Text = "Deposito 1" Then
            lblpexiste.Text = lblex1.Text
        ElseIf cmborigena.Text = "Deposito 2" Then
            lblpexiste.Text = lblex2.Text
        ElseIf cmborigena.Text = "Deposito 3" Then
            lblpexiste.Text = lblex3.Text
        ElseIf cmborigena.Text = "Deposito 4" Then
            lblpexiste.Text = lblex4.Text
        ElseIf cmborigena.Text = "Deposito 5" Then
            lblpexiste.Text = lblex5.Text
        ElseIf cmborigena.Text = "Deposito 6" Then
            lblpexiste.Text = lblex6.Text
        ElseIf cmborigena.Text = "Deposito 7" Then
            lblpexiste.Text = lblex7.Text
        ElseIf cmborigena.Text = "Deposito 8" Then
            lblpexiste.Text = lblex8.Text
        ElseIf cmborigena.Text = "Deposito 9" Then
            lblpexiste.Text = lblex9.Text
        ElseIf cmborigena.Text = "Deposito 10" Then
            lblpexiste.Text = lblex10.Text
        Else
            lblpexiste.Text = lblexlocal.Text
        End If
    End Sub

    Private Sub cmbtipoajuste_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipoajuste.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbmotivo.Focus()
        End If
    End Sub

    Private Sub cmbtipoajuste_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipoajuste.SelectedIndexChanged
        If cmbtipoajuste.Focused Then agiliza()
    End Sub

    Private Sub cmbmotivo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmotivo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcomentarios.Focus()
        End If
    End Sub

    Private Sub cmbmotivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmotivo.SelectedIndexChanged
        If cmbmotivo.Focused Then agiliza()
    End Sub

    Private Sub txt2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomentarios.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcant.Focus()
        End If
    End Sub

    Private Sub txt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomentarios.TextChanged
        If txtcomentarios.Focused Then agiliza()
    End Sub

    Private Sub txtcant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged
        If txtcant.Focused Then agiliza()
    End Sub

    Private Sub txtcant_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' When the product unit equals DevUniMedidaStr(0), only digits, Backspace and Enter are
        ' accepted. Other units also accept a decimal separator, and a typed '.' or ',' is first
        ' replaced with the character from Cambiadecimales.
        If lbltipoprod.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
                Case Else
                    e.KeyChar = ""
            End Select
        End If

        ' Enter passes the filter in both branches and then triggers the add button, so pressing
        ' Enter in the quantity box adds the line.
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnagrega.PerformClick()
        End If
    End Sub
End Class
