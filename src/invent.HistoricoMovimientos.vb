' Builds the product movement history in the dbhistoric grid and lets the user act on it. There
' are two listings. The movements view merges a yearly tab-delimited history file with live
' Moveproducts rows from the database. The entries-and-exits view is built from a UNION of
' purchases and sales. Each loader rebuilds the grid columns and enables print and export only
' when rows result, and the print layout is chosen from the lblTipoReporte text. Grid clicks and
' key releases store the current row in slrow, and a double-click or Enter hands that row to
' Hacer, which opens the document behind it.
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the movements grid for the period between the two date pickers and returns True only
    ''' when the grid ends up with rows. Rows come from the history file of the end year, filtered
    ''' by date, followed by live database rows when the range reaches the current cash date.
    ''' </summary>
    Function VerHistoricMovsOLD(icode As String) As Boolean
        ' Exits before the columns are cleared, so with no code the grid keeps whatever it showed
        ' and the result is the default False.
        If txtcode.Text = "" Then : Exit Function : End If
        dbhistoric.Columns.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Dcmto")
        dbhistoric.Columns.Add(2, "Descripción")
        dbhistoric.Columns.Add(3, "Entrada")
        ' The columns are added with the same indices that the row arrays below fill: 0 date, 1
        ' document, 2 description, 3 and 4 entry quantity and cost, 5 and 6 exit quantity and
        ' price, 7 stock, 8 internal document.
        dbhistoric.Columns.Add(4, "T. Costo " & Mone.ToString)

        dbhistoric.Columns.Add(5, "Salida")
        dbhistoric.Columns.Add(6, "T. PVP " & Mone.ToString)

        dbhistoric.Columns.Add(7, "Exist. Actual")
        dbhistoric.Columns.Add(8, "Doc Interno")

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
        ' Column 8 holds the internal document number that Hacer reads when opening a sale, so it
        ' stays in the grid but hidden.
        dbhistoric.Columns(8).Visible = False
        ' While cmdsalvar is enabled, the grid keeps only its empty columns and the function
        ' returns False.
        If cmdsalvar.Enabled Then : Exit Function : End If
        ' When both dates equal the current cash date, the history file is skipped and only the
        ' live database rows are shown.
        If datePeriodoDesde.Value = CDate(Main.lblfecaja.Text) And datePeriodoHasta.Value = CDate(Main.lblfecaja.Text) Then
            GetHist_MoveS(txtcode.Text, 0, DevFormatoUnidadINT(cmbuni.Text))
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
        Dim ano As Integer
        ' Only the end year picks the file, so a range whose start lies in an earlier year still
        ' reads just the end year's file.
        ano = datePeriodoHasta.Value.Year


        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & icode & ano & ".d3x") Then
            Try
                ' File number 1 is fixed here and released in the Finally block, which also runs
                ' on the early Return False.
                FileOpen(1, RutaMain.ToString & EmpFolder & "Data\inh\" & icode & ano & ".d3x", OpenMode.Input)
                Do Until EOF(1)
                    Dim sw As Boolean = False


                    Dim campos() As String

                    ' Four extra tabs are appended before splitting, so a line with fewer fields
                    ' still yields trailing empty entries. For example, a seven-field line splits
                    ' into eleven entries, indices 0 to 10, which is enough for the reads of
                    ' campos(9) and campos(10) below.
                    campos = Split(LineInput(1) & vbTab & vbTab & vbTab & vbTab, vbTab)

                    Dim fila(8) As String
                    fila(0) = campos(0)
                    fila(1) = campos(1)
                    fila(2) = campos(2)
                    ' A "*" in field 9 marks records that hold one quantity in field 3 and one
                    ' amount in field 4. Field 6 then decides the side: 0 places them under entry,
                    ' and anything else places them under exit.
                    If campos(9) = "*" Then
                        If IsNumeric(campos(3)) Then campos(3) = My_Formati(CDbl(campos(3)), DevFormatoUnidadINT(cmbuni.Text), 1)
                        If IsNumeric(campos(4)) Then campos(4) = My_Formati(CDbl(campos(4)), decTot, 1)
                        If Val(campos(6)) = 0 Then
                            fila(3) = campos(3)
                            fila(4) = campos(4)
                            fila(5) = 0
                            fila(6) = My_Formati(0, decTot, 1)
                        Else
                            fila(3) = 0
                            fila(4) = My_Formati(0, decTot, 1)
                            fila(5) = campos(3)
                            fila(6) = campos(4)
                        End If
                        ' In this format the stock value in field 8 is copied as stored, and field
                        ' 10 supplies the internal document number, with Val giving 0 when it is
                        ' empty.
                        fila(7) = campos(8)
                        fila(8) = Val(campos(10))
                    Else
                        ' The other format keeps entry and exit in their own fields (3/4 and 5/6),
                        ' and each is reformatted only when it is numeric, so text values pass
                        ' through unchanged.
                        If IsNumeric(campos(3)) Then campos(3) = My_Formati(CDbl(campos(3)), DevFormatoUnidadINT(cmbuni.Text), 1)
                        If IsNumeric(campos(4)) Then campos(4) = My_Formati(CDbl(campos(4)), decTot, 1)
                        fila(3) = campos(3)
                        fila(4) = campos(4)
                        If IsNumeric(campos(5)) Then campos(5) = My_Formati(CDbl(campos(5)), DevFormatoUnidadINT(cmbuni.Text), 1)
                        If IsNumeric(campos(6)) Then campos(6) = My_Formati(CDbl(campos(6)), decTot, 1)
                        fila(5) = campos(5)
                        fila(6) = campos(6)

                        Dim ar As Double = 0
                        ' A non-numeric stock field is shown as a formatted zero instead of
                        ' failing the conversion.
                        If IsNumeric(campos(7)) Then ar = CDbl(campos(7))
                        fila(7) = My_Formati(ar, DevFormatoUnidadINT(cmbuni.Text), 1)
                        fila(8) = 0
                    End If

                    If datePeriodoDesde.Value = CDate(Main.lblfecaja.Text) And datePeriodoHasta.Value = CDate(Main.lblfecaja.Text) Then
                    End If


                    Dim fec As String

                    fec = campos(0)
                    ' Lines whose first field is not a date are dropped. The range test is
                    ' inclusive at both ends.
                    If IsDate(fec) Then
                        Dim ser As Date = CDate(fec)
                        If ser >= datePeriodoDesde.Value And ser <= datePeriodoHasta.Value Then
                            sw = True
                        End If
                    End If

                    If sw Then
                        dbhistoric.Rows.Add(fila)
                    End If
                Loop
            Catch ex As Exception
                Return False
            Finally
                FileClose(1)
            End Try
        End If

        ' The live rows are appended after the file rows without a date filter. They are added
        ' only when the range reaches the current cash date.
        If datePeriodoHasta.Value >= CDate(Main.lblfecaja.Text) Then
            GetHist_MoveS(txtcode.Text, 0, DevFormatoUnidadINT(cmbuni.Text))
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

    End Function
    ''' <summary>
    ''' Delegates the sales-in-range report to ReportsAll, passing both dates as dd/MM/yyyy text. On
    ''' success it opens Lreports as an MDI child titled with the report type, code and description.
    ''' Otherwise it warns the user and returns False.
    ''' </summary>
    Overloads Function VerReporteVentasOnly(icode As String) As Boolean
        Dim obj As New ReportsAll
        If obj.Inf_ProductoVendidoenRango(datePeriodoDesde.Value.ToString("dd/MM/yyyy"), datePeriodoHasta.Value.ToString("dd/MM/yyyy"), icode, Mone.ToString) Then
            Lreports.lbltitulor.Text = lblTipoReporte.Text & " " & icode & " " & txtdescribe.Text
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "47"
            Lreports.Show()
            Return True
        Else
            MsgBox("¡No se encuentra información en el rango solicitado!", MsgBoxStyle.Exclamation, "Información no disponible")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the grid as a five-column entries-and-exits listing for the chosen period. Unlike
    ''' the movements loader, it clears the grid before its guard checks, so an empty code or an
    ''' enabled cmdsalvar leaves an empty grid and the result False.
    ''' </summary>
    Overloads Function EntradasSalidasOnly(icode As String) As Boolean
        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Descripción")
        dbhistoric.Columns.Add(2, "ID")
        dbhistoric.Columns.Add(3, "Entradas")
        dbhistoric.Columns.Add(4, "Salidas")
        dbhistoric.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 80
        dbhistoric.Columns(1).Width = 200
        dbhistoric.Columns(2).Width = 100
        dbhistoric.Rows.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        If txtcode.Text = "" Then : Exit Function : End If
        If cmdsalvar.Enabled Then : Exit Function : End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then : Exit Function : End If
        ' A new DataTable on each call discards earlier results. Parameters are cleared because
        ' MyCommand is shared with the other loaders.
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Purchases from inproducts supply the Entrada column and sales from docventas supply the
        ' Salida column. The column names come from the first SELECT, so ORDER BY Fecha sorts the
        ' combined rows. The product code is bound as @icode, while the dates are written into the
        ' text.
        MyCommand.CommandText = "SELECT icode AS Codigo,idate AS Fecha,idescribe AS Detalle,iqty AS Entrada,0 AS Salida,idoc_pedido AS Pedido,'Compra' AS Tipo FROM inproducts" _
        & vbCrLf & "WHERE icode = @icode AND idate BETWEEN '" & datePeriodoDesde.Value.ToString("yyyy-MM-dd") _
        & "' and '" & datePeriodoHasta.Value.ToString("yyyy-MM/dd") _
        & "' UNION ALL" _
        & vbCrLf & "SELECT dv_code,dv_dateseals,dv_freenow,0,dv_qty,dv_idpedido,'Salida' FROM docventas" _
        & " WHERE dv_code = @icode AND dv_dateseals BETWEEN '" & datePeriodoDesde.Value.ToString("yyyy/MM/dd") _
        & "' and '" & datePeriodoHasta.Value.ToString("yyyy/MM/dd") _
        & "' ORDER BY Fecha ASC;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@icode", icode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim existe As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim y As Integer
                For y = 0 To MyData.Rows.Count - 1
                    Dim datos() As String = New String(8) {}
                    datos(0) = FechaFormatedCustomFromYMD(MyData.Rows.Item(y).Item("Fecha").ToString)
                    datos(1) = MyData.Rows.Item(y).Item("Detalle").ToString
                    Dim tmpEnt As Double = CDbl(MyData.Rows.Item(y).Item("Entrada").ToString)
                    Dim tmpSal As Double = CDbl(MyData.Rows.Item(y).Item("Salida").ToString)
                    ' The sale detail code decides the label. "1" marks a return, so its quantity
                    ' moves from exit to entry. For example, Salida 3 with detail "1" becomes
                    ' Entrada 3 and Salida 0.
                    If datos(1) = "0" Then
                        datos(1) = "Venta Documento FCT"
                    ElseIf datos(1) = "1" Then
                        datos(1) = "Devolución NCD"
                        tmpEnt = tmpSal
                        tmpSal = 0
                    End If
                    ' Val turns an empty or non-numeric order id into 0.
                    datos(2) = CStr(Val(MyData.Rows.Item(y).Item("Pedido").ToString))
                    datos(3) = My_Formati(tmpEnt, DevFormatoUnidadINT(cmbuni.Text), 1)
                    datos(4) = My_Formati(tmpSal, DevFormatoUnidadINT(cmbuni.Text), 1)
                    dbhistoric.Rows.Add(datos)
                Next

            End If
            ' Returns True even when the query yields no rows, because only an exception makes the
            ' result False.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            ' The match is on the exact error text. After the missing tables are made from the
            ' shipped schema the call still returns False, so the listing must be requested again.
            If ex.Message = "Table 'dordabex_dbase.inproducts' doesn't exist" Then
                ActualizarBasedeDatos(MyDBersion)
            End If
            CN_Close(CoN)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Appends all Moveproducts rows for the code and the product/service flag to the grid without
    ''' clearing it. Callers must set up the nine movement columns first. The stored mlink value
    ''' decides the side: 0 goes under entry, and anything else goes under exit.
    ''' </summary>
    Friend Function GetHist_MoveS(ncode As String, ProdoServ As Int16, itipounid As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then : Exit Function : End If
        ' Makes sure the Data\inh folder under the company path exists, which is the folder
        ' VerHistoricMovsOLD reads the yearly files from.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Data\inh\") = False Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Data\inh\")
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' ProdoServ is an Int16, so it is written into the SQL as a number, while the code is
        ' passed as the @ncode parameter.
        MyCommand.CommandText = "select * FROM Moveproducts where mcode=@ncode and mprser=" & ProdoServ & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ncode", ncode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim existe As Integer = 0
            If MyData.Rows.Count > 0 Then

                Dim y As Integer
                ' One array is reused for every row. Each field is reassigned in every iteration
                ' before Rows.Add.
                Dim datos() As String = New String(8) {}
                For y = 0 To MyData.Rows.Count - 1
                    datos(0) = FechaFormatedCustomFromYMD(MyData.Rows.Item(y).Item("mdate").ToString)
                    datos(1) = MyData.Rows.Item(y).Item("mdoc").ToString
                    datos(2) = MyData.Rows.Item(y).Item("mdescribe").ToString
                    If Val(MyData.Rows.Item(y).Item("mlink").ToString) = 0 Then
                        datos(3) = My_Formati(CDbl(Reemplazardecimales(MyData.Rows.Item(y).Item("mcantidad").ToString)), itipounid, 1)
                        datos(4) = My_Formati(CDbl(Reemplazardecimales(MyData.Rows.Item(y).Item("mcosto").ToString)), decTot, 1)
                        datos(5) = "0"
                        datos(6) = My_Formati(0, decTot, 1)
                    Else
                        datos(3) = "0"
                        datos(4) = My_Formati(0, decTot, 1)
                        datos(5) = My_Formati(CDbl(Reemplazardecimales(MyData.Rows.Item(y).Item("mcantidad").ToString)), itipounid, 1)
                        datos(6) = My_Formati(CDbl(Reemplazardecimales(MyData.Rows.Item(y).Item("mcosto").ToString)), decTot, 1)
                    End If
                    datos(7) = My_Formati(CDbl(Reemplazardecimales(MyData.Rows.Item(y).Item("mexistefinal").ToString)), itipounid, 1)
                    ' The internal document number goes to hidden column 8, with Val giving 0 for
                    ' empty values. Hacer later uses it to choose how to open a sale.
                    datos(8) = Val(MyData.Rows.Item(y).Item("mdocinternal").ToString)

                    dbhistoric.Rows.Add(datos)
                Next

            End If

            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' A failed query closes the connection and returns the default False. The same default
            ' is returned when ConectaLe fails at the top.
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Exports whatever the grid shows, titled with report type, code and description. Tab is
    ''' always passed as the separator, whichever file type is chosen in the dialog. Exceptions from
    ''' the dialog or the export are discarded without a message.
    ''' </summary>
    Private Sub Tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        If dbhistoric.Rows.Count = 0 Then : Exit Sub : End If
        Dim saveEXPFileDialog As New SaveFileDialog()
        saveEXPFileDialog.Title = "Exportar " & lblTipoReporte.Text & " " & txtcode.Text & " - " & txtdescribe.Text
        saveEXPFileDialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If saveEXPFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbhistoric, lblTipoReporte.Text & " " & txtcode.Text & " - " & txtdescribe.Text, saveEXPFileDialog.FileName, "", vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Picks a print layout from the report type text and hands the grid to OpcionPrint. The arrays
    ''' are parallel, one entry per printed column. The movements layout covers columns 0 to 7,
    ''' leaving hidden column 8 out. Any other report type returns False.
    ''' </summary>
    Friend Function PulsaBotonTlprt1(PrintLine As String, norma As Boolean)
        Dim SWactivado As Boolean = False
        Dim Ophar(7) As Integer
        Dim opSize(7) As Integer
        Dim opAlig(7) As Integer
        Dim opTrue(7) As Integer
        Dim opTitle(7) As String
        Dim opAncho(7) As Integer
        Dim Printed As New OpcionPrint
        Select Case PrintLine
            Case "Info Ventas", "Movimientos"
                Ophar = {0, 1, 2, 3, 4, 5, 6, 7}
                opSize = {60, 60, 150, 80, 100, 80, 100, 80}
                ' Each entry here equals the opSize entry of the previous column, with 0 first.
                ' For example, the third entry 60 matches the second column size 60.
                opAlig = {0, 60, 60, 150, 80, 100, 80, 100}
                opTrue = {0, 0, 0, 1, 1, 1, 1, 1}
                opTitle = {"", "", "", "", "", "", "", ""}
                opAncho = {0, 60, 60, 80, 80, 80, 50, 50}

                Return Printed.MadeReportPrinted(norma, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblTipoReporte.Text, 6, 7, False, Ophar, opSize, opAlig, opTrue, opTitle, opAncho, 0, False)
            Case "Entradas y Salidas"
                Ophar = {0, 1, 2, 3, 4}
                opSize = {100, 200, 100, 100, 100}
                opAlig = {0, 100, 200, 100, 100}
                opTrue = {0, 0, 0, 1, 1}
                opTitle = {"", "", "", "", ""}
                opAncho = {0, 60, 60, 80, 80}
                Return Printed.MadeReportPrinted(norma, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblTipoReporte.Text, 6, 7, False, Ophar, opSize, opAlig, opTrue, opTitle, opAncho, 0, False)
        End Select
        Return False
    End Function
    Private Sub Tlprt1_Click(sender As Object, e As EventArgs) Handles tlprt1.Click
        If txtcode.Text = "" Then : Exit Sub : End If
        PulsaBotonTlprt1(lblTipoReporte.Text, True)
    End Sub

    ''' <summary>
    ''' Sets the movements report with both dates on the current cash date. That is the case the
    ''' movements loader serves from the database alone.
    ''' </summary>
    Public Sub InicializarReporteBusqueda()
        lblTipoReporte.Text = "Movimientos"
        datePeriodoDesde.Value = CDate(Main.lblfecaja.Text)
        datePeriodoHasta.Value = CDate(Main.lblfecaja.Text)
    End Sub
    ''' <summary>
    ''' Opens the document behind the row stored in slrow. The first five letters of the description
    ''' (column 2) choose the module. An exit in column 5 leads to a sale, adjustment or transfer,
    ''' and an entry in column 3 leads to a purchase. The indices follow the movements layout, so
    ''' the entries-and-exits listing always ends with the unavailable message.
    ''' </summary>
    Private Sub Hacer()
        If cmdsalvar.Enabled Then : Exit Sub : End If
        If dbhistoric.Rows.Count = 0 Then : Exit Sub : End If

        Dim sw As Boolean = False
        If lblTipoReporte.Text = "Entradas y Salidas" Then
        Else
            Dim espa As String = Strings.Left(dbhistoric.Item(2, slrow).Value, 5)

            If CDbl(dbhistoric.Item(5, slrow).Value) > 0 Then
                Dim pio As String = espa.ToUpper
                Dim ndoc As Integer
                Select Case pio
                    Case "VENTA"
                        If FormIsOpenYet("emisiones") Then
                            MsgBox("¡El Módulo para mostrar el documento ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                            Exit Sub
                        End If
                        Dim typedoc As String = "FCT"
                        ' A positive internal document number is used as the document id and turns
                        ' permitirProcess off. Otherwise ndoc stays 0 and processing stays
                        ' allowed.
                        If Val(dbhistoric.Item(8, slrow).Value) > 0 Then ndoc = CInt(Val(dbhistoric.Item(8, slrow).Value))
                        Dim permitirProcess As Boolean = True
                        If ndoc > 0 Then permitirProcess = False
                        Dim repar As Boolean = MostrarMyDocumento(ndoc, dbhistoric.Item(1, slrow).Value, typedoc, dbhistoric.Item(0, slrow).Value, permitirProcess, 0)
                        ' When the sale cannot be shown as an FCT document, the same call is
                        ' retried as NTE before giving up.
                        If repar = False Then
                            typedoc = "NTE"
                            repar = MostrarMyDocumento(ndoc, dbhistoric.Item(1, slrow).Value, typedoc, dbhistoric.Item(0, slrow).Value, permitirProcess, 0)
                        End If
                        If repar Then
                            sw = True
                            Emisiones.ShowDialog()
                        End If

                    Case "AUTOC"
                        If dbhistoric.Item(1, slrow).Value <> "" Then
                            ' Each module is refused while its form is already open, and the sub
                            ' exits without reaching the final message.
                            If FormIsOpenYet("AjustesAll") Then
                                MsgBox("¡El Módulo para mostrar los ajustes ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                                Exit Sub
                            End If
                            sw = True
                            AjustesAll.Tag = dbhistoric.Item(1, slrow).Value
                            AjustesAll.ShowDialog()
                        End If

                    Case "TRASL"
                        If dbhistoric.Item(1, slrow).Value <> "" Then
                            If FormIsOpenYet("Traslados") Then
                                MsgBox("¡El Módulo para mostrar los traslados ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                                Exit Sub
                            End If
                            sw = True
                            Traslados.Tag = dbhistoric.Item(1, slrow).Value
                            Traslados.ShowDialog()
                        End If

                End Select

            ElseIf CDbl(dbhistoric.Item(3, slrow).Value) > 0 Then
                Dim pio As String = espa.ToUpper
                Select Case pio
                    Case "COMPR"
                        If FormIsOpenYet("compraspro") Then
                            MsgBox("¡El Módulo de Compras ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                            Exit Sub
                        End If
                        Dim kyd2 As String
                        ' The purchase id is looked up from document, date and description. An
                        ' empty result leaves sw False, so the unavailable message appears.
                        kyd2 = ObtenerNumberIDCompra(dbhistoric.Item(1, slrow).Value, dbhistoric.Item(0, slrow).Value, dbhistoric.Item(2, slrow).Value)
                        If kyd2 = "" Then
                        Else
                            sw = True
                            compraspro.Tag = kyd2
                            compraspro.ShowDialog()
                        End If
                End Select
            End If
        End If
        ' sw is set only when a module was actually shown, so every unmatched prefix or failed
        ' lookup ends here.
        If sw = False Then
            MsgBox("¡Documento no disponible o no aplica para el tipo de movimiento!", MsgBoxStyle.Exclamation, "Detalles mas específicos")
        End If

    End Sub
    Private Sub dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then : Exit Sub : End If
        ' slrow is the row index shared with Hacer. It is refreshed on click and on key release,
        ' so keyboard moves also update it.
        slrow = dbhistoric.CurrentRow.Index
    End Sub
    Private Sub dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        Hacer()
    End Sub
    Private Sub dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        ' Enter is matched through its character code, so it triggers the same drill-down as a
        ' double-click.
        If e.KeyChar = Chr(Keys.Enter) Then
            Hacer()
        End If
    End Sub
    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then : Exit Sub : End If
        slrow = dbhistoric.CurrentRow.Index
    End Sub

End Class
