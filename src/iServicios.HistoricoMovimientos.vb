' Shows the movement history of the code in txtcode in the dbhistoric grid, and lets the user
' print or export it and open the sale document behind a row. VerHistoricMovimientos chooses a
' period from the menu option, reads archived rows from a yearly tab-delimited file and, for some
' options, adds live rows that GetHist_MoveS reads from the Moveproducts table. Both sources fill
' the same nine grid columns, and the hidden ninth column carries the internal document id that
' Hacer later reads. The grid must already be loaded before printing, exporting or opening a
' document, and the chosen row is tracked in slrow by the click and key handlers.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the grid ends with at least one row, and enables print and export
    ''' only in that case. iopt 0 loads live rows only, 1 is the current month, 2 the previous
    ''' month, 3 the current year and 4 the previous year.
    ''' </summary>
    Public Function VerHistoricMovimientos(ByVal iopt As Integer, ByVal icode As String, ByVal itipounid As String) As Boolean
        dbhistoric.Rows.Clear()
        dbhistoric.Columns.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        ' With no code entered the grid is left empty, and the function returns False by default.
        If txtcode.Text = "" Then Exit Function

        ' The column order here must match the order of the arrays built in GetHist_MoveS and in
        ' the archive loop, because rows are added by position.
        dbhistoric.Columns.Add(CStr(0), "Fecha")
        dbhistoric.Columns.Add(CStr(1), "Documento")
        dbhistoric.Columns.Add(CStr(2), "Descripción")
        dbhistoric.Columns.Add(CStr(3), "Entrada")
        dbhistoric.Columns.Add(CStr(4), "Costo Uni. " & Mone.ToString)
        dbhistoric.Columns.Add(CStr(5), "Salida")
        dbhistoric.Columns.Add(CStr(6), "PVP Uni. " & Mone.ToString)
        dbhistoric.Columns.Add(CStr(7), "Exist. Actual")
        dbhistoric.Columns.Add(CStr(8), "Doc Interno")

        dbhistoric.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 80
        dbhistoric.Columns(1).Width = 70
        dbhistoric.Columns(2).Width = 140
        dbhistoric.Columns(3).Width = 50
        dbhistoric.Columns(5).Width = 50

        ' Column 8 holds the internal document id that Hacer uses, so it stays in the grid but
        ' hidden.
        dbhistoric.Columns(8).Visible = False
        ' While cmdsalvar is enabled only the headers are shown and nothing is loaded.
        If cmdsalvar.Enabled = True Then Exit Function

        Dim st As Integer
        st = 3
        ' st is the first numeric argument to My_Formati for quantities, in the same position
        ' where decTot is passed for money. Every menu handler in this file passes
        ' DevUniMedidaStr(0), so from them st is 0.
        If itipounid = DevUniMedidaStr(0) Then st = 0

        If iopt = 0 Then
            GetHist_MoveS(txtcode.Text, 1, st)

            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                Return True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                Return False
            End If
        Else
            Dim yearwork As String = ""
            Dim monthw As String = ""
            ' The reference period comes from the date text in Main.lblfecaja, converted
            ' implicitly to a DateTime. This throws if that text is not a date.
            Dim dbh As DateTime = Main.lblfecaja.Text
            yearwork = dbh.Year
            monthw = Format(dbh.Month, "00")
            If iopt = 4 Then
                yearwork = CStr(dbh.Year - 1)
            End If
            ' Previous month wraps around the year: a January reference gives monthw "12" and
            ' yearwork one year earlier. Otherwise the month goes down by one and is re-padded to
            ' two digits, so 10 becomes "09".
            If iopt = 2 Then
                If monthw = "01" Then
                    yearwork = Val(yearwork) - 1
                    monthw = "12"
                Else
                    Dim otherm As Integer
                    otherm = Val(monthw)
                    otherm = otherm - 1
                    monthw = Format(otherm, "00")
                End If
            End If
            ' Archived movements are kept in one file per code and year, named code plus year with
            ' the .d3x extension. If that file is missing, the archive step is skipped.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\s\" & icode & yearwork & ".d3x") Then
                Try
                    FileOpen(1, RutaMain.ToString & EmpFolder & "Data\inh\s\" & icode & yearwork & ".d3x", OpenMode.Input)
                    Do Until EOF(1)
                        Dim rrhh() As String
                        Dim agrega As Boolean = False
                        ' Four extra tabs are added so that a line with at least seven fields can
                        ' still be indexed up to rrhh(10). For example, an eight-field line splits
                        ' into twelve entries and rrhh(9) is empty.
                        rrhh = Split(LineInput(1) & Chr(9) & Chr(9) & Chr(9) & Chr(9), Chr(9))
                        Dim xho(8) As String
                        xho(0) = rrhh(0)
                        xho(1) = rrhh(1)
                        xho(2) = rrhh(2)
                        ' A "*" in field 9 marks the newer layout. In it, field 3 is the quantity,
                        ' field 4 the unit amount, field 6 the direction (0 means an entry), field
                        ' 8 the stock and field 10 the internal document id.
                        If rrhh(9) = "*" Then ' version reciente
                            If IsNumeric(rrhh(3)) Then rrhh(3) = My_Formati(rrhh(3), st, 1)
                            If IsNumeric(rrhh(4)) Then rrhh(4) = My_Formati(rrhh(4), decTot, 1)
                            ' Example: a "*" line with field 6 equal to "0" puts its quantity and
                            ' cost under Entrada and Costo, and Salida shows 0. Any nonzero value
                            ' moves them to Salida and PVP instead.
                            If Val(rrhh(6)) = 0 Then
                                xho(3) = rrhh(3)
                                xho(4) = rrhh(4)
                                xho(5) = 0
                                xho(6) = My_Formati(0, decTot, 1)
                            Else
                                xho(3) = 0
                                xho(4) = My_Formati(0, decTot, 1)
                                xho(5) = rrhh(3)
                                xho(6) = rrhh(4)
                            End If
                            xho(7) = rrhh(8)
                            xho(8) = Val(rrhh(10))
                        Else
                            If IsNumeric(rrhh(3)) Then rrhh(3) = My_Formati(rrhh(3), st, 1)
                            If IsNumeric(rrhh(4)) Then rrhh(4) = My_Formati(rrhh(4), decTot, 1)
                            xho(3) = rrhh(3)
                            xho(4) = rrhh(4)
                            If IsNumeric(rrhh(5)) Then rrhh(5) = My_Formati(rrhh(5), st, 1)
                            If IsNumeric(rrhh(6)) Then rrhh(6) = My_Formati(rrhh(6), decTot, 1)
                            xho(5) = rrhh(5)
                            xho(6) = rrhh(6)
                            If IsNumeric(rrhh(7)) Then xho(7) = My_Formati(rrhh(7), st, 1)
                            xho(8) = 0
                        End If
                        ' Months are matched on the text after the "dd/" prefix, so a date of the
                        ' form dd/MM/yyyy compares its "MM/yyyy" part. Options 3 and 4, and any
                        ' other value, keep every line of the year file.
                        If iopt = 1 Then
                            If Mid(rrhh(0), 4) = monthw & "/" & yearwork Then agrega = True
                        ElseIf iopt = 2 Then
                            If Mid(rrhh(0), 4) = monthw & "/" & yearwork Then agrega = True
                        ElseIf iopt = 3 Then
                            agrega = True
                        ElseIf iopt = 4 Then
                            agrega = True
                        Else
                            agrega = True
                        End If
                        If agrega Then dbhistoric.Rows.Add(xho)
                    Loop
                Catch ex As Exception
                    ' Any read or index error ends the load with False and leaves print and export
                    ' disabled. Finally still closes file number 1.
                    Return False
                Finally
                    FileClose(1)
                End Try
            End If
            ' For the current month and the current year, live rows from the database are added
            ' after the archived rows, with no period filter applied to them.
            If iopt = 1 Or iopt = 3 Then
                GetHist_MoveS(txtcode.Text, 1, st)
            End If

            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                Return True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Adds one grid row for each Moveproducts record with the given code and mprser value. Returns
    ''' True after a successful fill, and False when the connection or the query fails.
    ''' </summary>
    Friend Function GetHist_MoveS(ByVal ncode As String, ByVal ProdoServ As Short, ByVal itipounid As Integer) As Boolean
        ' ConectaLe opens the shared connection CoN, which is also used by the shared MyCommand
        ' and MyAdapter below.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False : Exit Function
        End If

        ' Makes sure the archive folder that VerHistoricMovimientos reads from exists.
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Data\inh\s") Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Data\inh\s")
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        ' The code is bound as a parameter. ProdoServ is a Short, so adding it to the text can
        ' only insert a number.
        MyCommand.CommandText = "select * FROM Moveproducts where mcode=@mcode and mprser=" & CStr(ProdoServ) & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@mcode", ncode)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()

            If MyData.Rows.Count > 0 Then
                Dim mjj As Integer
                ' cc is reused for every record; Rows.Add copies its values into new cells, so
                ' earlier rows are not changed.
                Dim cc(8) As String
                For mjj = 0 To MyData.Rows.Count - 1
                    ' fecha - numero_documento - concepto - entrada - costo_unitario - salida - pvp_unitario - saldo_existencia - Documento_Interno
                    cc(0) = FechaFormatedCustomFromYMD(MyData.Rows(mjj)("mdate").ToString)
                    cc(1) = MyData.Rows(mjj)("mdoc").ToString
                    cc(2) = MyData.Rows(mjj)("mdescribe").ToString
                    ' A zero mlink marks an entry: quantity and cost go to Entrada and Costo. Any
                    ' other value moves them to Salida and PVP.
                    If Val(MyData.Rows(mjj)("mlink").ToString) = 0 Then ' entradas
                        cc(3) = My_Formati(Reemplazardecimales(MyData.Rows(mjj)("mcantidad").ToString), itipounid, 0)
                        cc(4) = My_Formati(Reemplazardecimales(MyData.Rows(mjj)("mcosto").ToString), decTot, 1)
                        cc(5) = "0"
                        cc(6) = My_Formati(0, decTot, 1)
                    Else
                        cc(3) = "0"
                        cc(4) = My_Formati(0, decTot, 1)
                        cc(5) = My_Formati(Reemplazardecimales(MyData.Rows(mjj)("mcantidad").ToString), itipounid, 0)
                        cc(6) = My_Formati(Reemplazardecimales(MyData.Rows(mjj)("mcosto").ToString), decTot, 1)
                    End If
                    ' The stock column only passes through Reemplazardecimales, unlike the
                    ' My_Formati formatting used for the other numbers.
                    cc(7) = Reemplazardecimales(MyData.Rows(mjj)("mexistefinal").ToString)
                    cc(8) = Val(MyData.Rows(mjj)("mdocinternal").ToString)
                    dbhistoric.Rows.Add(cc)
                Next mjj
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            ' On failure the connection is closed and the function returns its default False.
            CN_Close(CoN) : Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Each period handler sets lblquebusca after loading, and that label becomes the title used by
    ''' export and print.
    ''' </summary>
    Private Sub MesActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MesActualToolStripMenuItem.Click
        VerHistoricMovimientos(1, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Mes Actual"
    End Sub
    Private Sub MesAnteriorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MesAnteriorToolStripMenuItem.Click
        VerHistoricMovimientos(2, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Mes Anterior"
    End Sub

    Private Sub AñoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñoActualToolStripMenuItem.Click
        VerHistoricMovimientos(3, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Año Actual"
    End Sub
    Private Sub AñoAnteriorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñoAnteriorToolStripMenuItem.Click
        VerHistoricMovimientos(4, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Año Anterior"
    End Sub

    ''' <summary>
    ''' Exports the grid as tab-delimited text under a title built from the period label, code and
    ''' description. Exceptions are ignored without a message.
    ''' </summary>
    Private Sub tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Dim SaveFDialog As New SaveFileDialog()
        SaveFDialog.Title = "Exportar " & lblquebusca.Text & " " & txtcode.Text & " - " & txtdescribe.Text
        SaveFDialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFDialog.ShowDialog() = DialogResult.OK Then
                If ExportarReporteS(dbhistoric, lblquebusca.Text & " " & txtcode.Text & " - " & txtdescribe.Text, SaveFDialog.FileName, "", Chr(9), True) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tlprt1_Click(sender As Object, e As EventArgs) Handles tlprt1.Click

        Dim oPrint As New OpcionPrint()

        ' Only the eight visible columns are printed. An alignment of 1 marks the numeric columns
        ' 3 to 7, which are right-aligned in the grid.
        Dim cols() As Integer = {0, 1, 2, 3, 4, 5, 6, 7}
        Dim colsW() As Integer = {60, 60, 150, 80, 100, 80, 100, 80}
        Dim colsTit() As Integer = {0, 60, 60, 150, 80, 100, 80, 100}
        Dim colsalign() As Integer = {0, 0, 0, 1, 1, 1, 1, 1}

        Dim sign(7) As String
        sign(0) = "" : sign(1) = "" : sign(2) = "" : sign(3) = "" : sign(4) = "" : sign(5) = "" : sign(6) = "" : sign(7) = ""
        Dim widthhead(7) As Integer
        widthhead(0) = 0 : widthhead(1) = 60 : widthhead(2) = 60 : widthhead(3) = 80 : widthhead(4) = 80 : widthhead(5) = 80 : widthhead(6) = 50 : widthhead(7) = 50

        oPrint.MadeReportPrinted(True, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblquebusca.Text, 6, 7, False, cols, colsW, colsTit, colsalign, sign, widthhead, 0, False)
    End Sub

    ''' <summary>
    ''' Exports the full services list through ExportarReporteSS. It is blocked while cmdsalvar is
    ''' enabled, and exceptions are ignored.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim SaveFDialog As New SaveFileDialog()

        SaveFDialog.Title = "Exportar Listado de Servicios "
        SaveFDialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFDialog.ShowDialog() = DialogResult.OK Then
                ExportarReporteSS(SaveFDialog.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets the shared counters maxItems, ItemsImpresos and itemsActuales before ListadosS runs,
    ''' so counts from an earlier listing do not carry over.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        maxItems = 45
        ItemsImpresos = 0
        itemsActuales = 0
        ListadosS()
    End Sub
    ''' <summary>
    ''' Opens accservi only when the form is not in its cmdsalvar state, Legaliza passes, and Seguro
    ''' leaves HRespA set to True.
    ''' </summary>
    Private Sub AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Click

        If cmdsalvar.Enabled = True Then Exit Sub
        If Not Legaliza() Then Exit Sub
        Seguro(36, "Edición avanzada de Servicios")
        If Not HRespA Then Exit Sub
        accservi.Show()
    End Sub
    ''' <summary>
    ''' Opens the source document of the row in slrow, which the click and key handlers update. Only
    ''' descriptions starting with "VENTA", in any case, are handled; every other row ends in the
    ''' "not available" message.
    ''' </summary>
    Private Sub Hacer()
        If cmdsalvar.Enabled = True Then Exit Sub
        If dbhistoric.Rows.Count = 0 Then Exit Sub

        Dim adentro As Boolean = False

        Dim cdente As String = Strings.Left(dbhistoric(2, slrow).Value, 5)
        Dim ATipo As String
        Dim Aid As Integer
        Select Case cdente.ToUpper
            Case "VENTA"
                ' If the emisiones form is already open, the method leaves after its own message
                ' and does not show the final one.
                If FormIsOpenYet("emisiones") Then MsgBox("¡El Módulo para mostrar el documento ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto") : Exit Sub
                'busco en las facturas
                ATipo = "FCT"
                ' Aid stays 0 for older archived rows, which have no internal id, so nuevo stays
                ' True for them.
                If Val(dbhistoric(8, slrow).Value) > 0 Then
                    Aid = Val(dbhistoric(8, slrow).Value)
                End If
                Dim nuevo As Boolean = True
                If Aid > 0 Then nuevo = False
                ' The row is looked up first as FCT and then as NTE, using the internal id,
                ' document number and date. Emisiones is shown modally only when one of the two
                ' lookups succeeds.
                adentro = MostrarMyDocumento(Aid, dbhistoric(1, slrow).Value, ATipo, dbhistoric(0, slrow).Value, nuevo, 1)
                If Not adentro Then
                    ATipo = "NTE"
                    adentro = MostrarMyDocumento(Aid, dbhistoric(1, slrow).Value, ATipo, dbhistoric(0, slrow).Value, nuevo, 1)
                End If
                If adentro Then
                    Emisiones.ShowDialog()
                End If
        End Select
        If Not adentro Then MsgBox("¡Documento no disponible o no aplica para el tipo de movimiento!", MsgBoxStyle.Exclamation, "Detalles mas específicos")
    End Sub
    ''' <summary>
    ''' Click and KeyUp keep slrow on the current grid row so that Hacer opens the selected entry.
    ''' </summary>
    Private Sub dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        Hacer()
    End Sub

    ''' <summary>
    ''' Enter (character 13) opens the document, just as a double-click does.
    ''' </summary>
    Private Sub dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        If e.KeyChar = Chr(13) Then
            Hacer()
        End If
    End Sub

    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow = dbhistoric.CurrentRow.Index
    End Sub
End Class
