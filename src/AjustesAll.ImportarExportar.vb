' Drives printing, export and import of stock adjustments from the form's grids. Exports pass a
' grid to ExportarReporteS with a tab separator; the all-adjustments export first builds a
' temporary grid from one per-adjustment .dat file per row of db1. File import and QR import both
' feed each product through the same form controls (txtbuscarajuste, txtcant, cmbtipoajuste,
' cmbmotivo, cmborigena), then press btnagrega, so Buscar_ProdAjustes must succeed before those
' controls are filled. Both file readers use file number 1 and close it on success and on error.
Imports System.Text
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns at once on an empty grid, and otherwise disables the toolbar via
    ''' ActivarBotones(False) before reading row slrow1. Units (column 2) win when positive,
    ''' otherwise presentation (column 3) is taken; for example units 0 and presentation 12 give
    ''' xtotali = 12. Non-numeric cells count as 0.
    ''' </summary>
    Private Sub tlseriales_Click(sender As System.Object, e As System.EventArgs) Handles tlseriales.Click
        If dbajuste.Rows.Count = 0 Then
            Exit Sub
        End If
        ActivarBotones(False)
        Dim xuni As Double = 0.0, xpresenta As Double = 0.0, xtotali As Double = 0.0

        If IsNumeric(dbajuste.Item(2, slrow1).Value) Then xuni = dbajuste.Item(2, slrow1).Value
        If IsNumeric(dbajuste.Item(3, slrow1).Value) Then xpresenta = dbajuste.Item(3, slrow1).Value
        If xuni > 0 Then
            xtotali = xuni
        Else
            xtotali = xpresenta
        End If
    End Sub
    ''' <summary>
    ''' Only lim = 0 prints. The page counter, printed-items counter and maximoTotal (last row
    ''' index, so 10 rows give 9) are reset before each job so Imprime_Acta starts from the first
    ''' row.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal lim As Short)
        If lim = 0 Then
            Dim pagina As New PageSettings
            Dim printdlg1 As New PrintDialog
            Dim printDoc As New PrintDocument
            printdlg1.UseEXDialog = True
            page1 = 1 : ItemsImpresos = 0
            maximoTotal = dbajuste.RowCount - 1

            Try
                printDoc.DefaultPageSettings = pagina
                printdlg1.Document = printDoc  'Asigna el documento actual que se va a imprimir
                Dim printdlgResult As DialogResult = printdlg1.ShowDialog
                If printdlgResult = Windows.Forms.DialogResult.OK Then
                    ' The handler is attached only after the user confirms, and to a fresh
                    ' PrintDocument each time, so one job never has two page handlers.
                    ' StandardPrintController prints without the progress dialog.
                    AddHandler printDoc.PrintPage, AddressOf Imprime_Acta
                    printDoc.PrintController = New StandardPrintController
                    printDoc.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Printing the record is refused while cmdproceder is enabled or the grid is empty.
    ''' </summary>
    Private Sub ImprimirActaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirActaToolStripMenuItem.Click
        If cmdproceder.Enabled = True Then Exit Sub
        If dbajuste.RowCount < 1 Then Exit Sub
        ImprimirOrdenes(0)
    End Sub
    ''' <summary>
    ''' Exports the open adjustment grid. The separator is always a tab, whichever extension the
    ''' user picks, and any exception is silently swallowed.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        If dbajuste.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim savefile As New SaveFileDialog()
        savefile.Title = "Exportar Ajuste de " & lblnu1.Text & " de fecha " & lblfechaajuste.Text
        savefile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbajuste, "Exportar Ajuste de " & lblnu1.Text & " de fecha " & lblfechaajuste.Text, savefile.FileName, "", vbTab, True) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lists all adjustments; does nothing when the current grid has no rows.
    ''' </summary>
    Private Sub ImprimirListadoDeAjustesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirListadoDeAjustesToolStripMenuItem.Click
        If dbajuste.Rows.Count = 0 Then
            Exit Sub
        End If
        imprimirtodos(1, True)
    End Sub
    ''' <summary>
    ''' Requires a responsible person after agiliza runs. It explains the four-column format to the
    ''' user, then delegates to AbrirArchivo. The success message appears only when at least one row
    ''' was added.
    ''' </summary>
    Private Sub MedianteListadoDeProductosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MedianteListadoDeProductosToolStripMenuItem.Click
        agiliza()
        If txtresponsable.Text = "" Then
            MsgBox("¡Faltan Detalles por definir antes de intentar una Importación de Archivo de ajustes!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        MsgBox("¡Este modulo permite preparar un ajuste de un archivo de cuatro columnas: Código,Cantidad,Parametros y Ubicación!" & vbNewLine & "Si es una Salida la columna Parametros debe tener un 0" & vbNewLine & "Si es una entrada la columna Parametros debe tener un 1" & vbNewLine & "Para Existencia Local coloque 0, para depositos defina el numero. 1,2,3..10", MsgBoxStyle.Information, "Ajuste de productos mediante archivo parametrizado")
        Dim openfile As New OpenFileDialog()
        openfile.Title = "Abrir Archivo de datos a Ajuste de 4 columnas"
        openfile.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"
        Try
            If openfile.ShowDialog = Windows.Forms.DialogResult.OK Then
                If AbrirArchivo(openfile.FileName) Then MsgBox("¡Se Importó un listado de Ajustes Satisfactoriamente!", MsgBoxStyle.Exclamation, "Listado satisfactorio")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Three checks must pass before the ticket dialog opens: QR tickets must be configured, a
    ''' responsible person set, and a location chosen. TiqketQR is shown modally after
    ''' PreparaEntorno(1); ActuaElTicketQR later closes and disposes it.
    ''' </summary>
    Private Sub MedianteCódigoQRDeBalanzaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MedianteCódigoQRDeBalanzaToolStripMenuItem.Click
        If hCodiBoolQR = False Then
            MsgBox("¡No existe configuración para Tickets QR, verifique la configuración!", MsgBoxStyle.Exclamation, "Ticket QR")
            Exit Sub
        End If
        agiliza()
        If txtresponsable.Text = "" Then
            MsgBox("¡Faltan Detalles por definir antes de intentar una Importación de Archivo de ajustes!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        If cmborigena.Text = "" Then
            MsgBox("¡Faltan seleccionar la ubicación de los productos!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        MsgBox("¡Este modulo permite preparar un ajuste mediante un Ticket QR de productos", MsgBoxStyle.Information, "Ajuste de productos mediante ticket QR")

        TiqketQR.PreparaEntorno(1)
        TiqketQR.ShowDialog()
    End Sub
    ''' <summary>
    ''' Products are separated by "£" and fields by "|", so "A1|2£B2|3" yields code A1 with quantity
    ''' 2 and code B2 with quantity 3. Every QR product is entered as an exit ("Salida"). Found
    ''' products are added through btnagrega and counted in agre; codes that Buscar_ProdAjustes
    ''' rejects are counted in errores.
    ''' </summary>
    Friend Sub ActuaElTicketQR(ByVal nparamo As String)
        Dim todosproductos() As String = Split(nparamo, "£"), errores As Integer = 0, agre As Integer = 0
        Dim nx As Integer
        For nx = 0 To UBound(todosproductos)
            If todosproductos(nx) <> "" Then
                Dim detalleproduc() As String = Split(todosproductos(nx), "|")
                ' An entry needs at least code and quantity; a piece with no "|" is skipped
                ' without counting as an error. A non-numeric quantity becomes 0.
                If UBound(detalleproduc) > 0 Then
                    Dim ncodigo As String = detalleproduc(0), xcant As Double = 0
                    If IsNumeric(detalleproduc(1)) = True Then xcant = detalleproduc(1)
                    If ncodigo <> "" Then
                        txtbuscarajuste.Text = ncodigo
                        If Buscar_ProdAjustes(txtbuscarajuste.Text) = True Then
                            txtcant.Text = My_Formati(xcant, 3, 0)
                            cmbtipoajuste.Text = "Salida"
                            ' The motive is set only when empty, so a motive the user already
                            ' chose is kept for all products.
                            If cmbmotivo.Text = "" Then cmbmotivo.Text = "Ajuste Mediante Listado"
                            agiliza()
                            btnagrega.PerformClick()
                            agre = agre + 1
                        Else
                            errores = errores + 1
                        End If
                    End If
                End If
            End If
        Next

        ' 48 and 64 are the MsgBoxStyle values Exclamation and Information. For example, 3 added
        ' and 1 error give "3 Productos Incluidos." plus "1 Productos con Errores." with the
        ' information icon. With nothing added and errors present, an extra warning shows first.
        Dim pup As Integer = 48, msgbox2 As String = "", msgbox3 As String = ""
        If errores > 0 Then
            msgbox3 = vbNewLine & errores & " Productos con Errores."
            If agre = 0 Then
                MsgBox("¡Ocurrieron " & errores & " Errores al leer los productos incluidos en el ticket QR!", MsgBoxStyle.Exclamation, "Lectura de Tickets QR con errores")
            End If
        End If
        If agre > 0 Then
            msgbox2 = agre & " Productos Incluidos."
            pup = 64
        End If
        MsgBox(msgbox2 & msgbox3, pup, "Lectura de Tickets QR")

        ' Clears the search and quantity boxes so the last ticket product does not stay in the
        ' input controls.
        txtbuscarajuste.Text = ""
        txtcant.Text = ""

        TiqketQR.Close()
        TiqketQR.Dispose()
        txtbuscarajuste.Focus()
    End Sub
    ''' <summary>
    ''' Builds one flat export grid from all listed adjustments. Each db1 row points to a detail
    ''' file under RutaMain &amp; EmpFolder &amp; "Cuentas\Ar", named from Val of column 1, so "105"
    ''' reads Ar105.dat. Every detail line becomes a row of 23 detail fields followed by db1 columns
    ''' 0, 1, 2, 3 and 9.
    ''' </summary>
    Private Sub ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Click
        If db1.RowCount < 1 Then Exit Sub
        Dim dbexportarmas As New DataGridView
        dbexportarmas.Columns.Clear()
        dbexportarmas.Columns.Add(0, "Codigo")
        dbexportarmas.Columns.Add(1, "Descripción")
        dbexportarmas.Columns.Add(2, "Entradas")
        dbexportarmas.Columns.Add(3, "Salidas")
        dbexportarmas.Columns.Add(4, "Costo Entrada")
        dbexportarmas.Columns.Add(5, "Costo Salidas")
        dbexportarmas.Columns.Add(6, "Moneda")
        dbexportarmas.Columns.Add(7, "Ubicación")
        dbexportarmas.Columns.Add(8, "Motivo")
        dbexportarmas.Columns.Add(9, "Fecha")
        dbexportarmas.Columns.Add(10, "Tipo Unidad")
        dbexportarmas.Columns.Add(11, "Serial")
        dbexportarmas.Columns.Add(12, "Listado Seriales")
        dbexportarmas.Columns.Add(13, "Lote")
        dbexportarmas.Columns.Add(14, "F.Lote")
        dbexportarmas.Columns.Add(15, "T")
        dbexportarmas.Columns.Add(16, "C")
        dbexportarmas.Columns.Add(17, "tipo")
        dbexportarmas.Columns.Add(18, "Ex. Anterior")
        dbexportarmas.Columns.Add(19, "Ex. Actual")
        dbexportarmas.Columns.Add(20, "Costo Ex. Anterior " & Mone.ToString)
        dbexportarmas.Columns.Add(21, "Costo Ex. Actual " & Mone.ToString)
        dbexportarmas.Columns.Add(22, "Observaciones")
        dbexportarmas.Columns.Add(23, "Fecha")
        dbexportarmas.Columns.Add(24, "Documento")
        ' Together these add 28 columns, matching the 23 detail values plus 5 header values passed
        ' to Rows.Add below.
        dbexportarmas.Columns.Add(24, "Responsable")
        dbexportarmas.Columns.Add(25, "Concepto")
        dbexportarmas.Columns.Add(26, "Extras")
        dbexportarmas.Rows.Clear()
        Dim nx As Integer, agregado As Boolean
        Dim nfile As String
        Dim acumulaerrores As Integer
        For nx = 0 To db1.RowCount - 1
            ' Val drops anything after the leading number, so "105-A" also maps to Ar105.dat.
            nfile = RutaMain.ToString & EmpFolder & "Cuentas\Ar" & Val(db1.Item(1, nx).Value) & ".dat"
            agregado = False
            Dim acta() As String = {db1.Item(0, nx).Value, db1.Item(1, nx).Value, db1.Item(2, nx).Value, db1.Item(3, nx).Value, db1.Item(9, nx).Value}
            If My.Computer.FileSystem.FileExists(nfile) Then
                FileOpen(1, nfile, OpenMode.Input)
                Try
                    Do Until EOF(1)
                        Dim data() As String = New String(25) {}, reco_File As New StringBuilder
                        reco_File.Length = 0
                        ' Padding each line with 26 tabs guarantees Split returns at least 27
                        ' fields. A short line such as one with 5 fields yields 31, so data(22)
                        ' can be read without an index error.
                        reco_File.Append(LineInput(1) & StrDup(26, vbTab))
                        data = Split(reco_File.ToString, vbTab)
                        If data(20) = "" Then data(20) = "0"
                        If data(21) = "" Then data(21) = "0"
                        Dim jnsack((22)) As String, numerico As Boolean = True
                        jnsack(0) = data(0) : jnsack(1) = data(1)
                        ' A numeric fifth field (data(4)) marks the current layout, which is
                        ' copied field for field.
                        If IsNumeric(data(4)) = False Then numerico = False
                        If numerico = True Then
                            jnsack(2) = data(2)
                            jnsack(3) = data(3)
                            jnsack(4) = data(4)
                            jnsack(5) = data(5)
                            jnsack(6) = data(6)
                            jnsack(7) = data(7)
                            jnsack(8) = data(8)
                            jnsack(9) = data(9)
                            jnsack(10) = data(10)
                            jnsack(11) = data(11)
                            jnsack(12) = data(12)
                            jnsack(13) = data(13)
                            jnsack(14) = data(14)
                            jnsack(15) = data(15)
                            jnsack(16) = data(16)
                            jnsack(17) = data(17)
                            jnsack(18) = data(18)
                            jnsack(19) = data(19)
                            jnsack(20) = data(20)
                            jnsack(21) = data(21)
                            jnsack(22) = data(22)
                            informarviejaversion = False
                        Else
                            ' Otherwise the line uses the older layout. Fields are remapped to the
                            ' new positions, entries and entry cost become 0, "ax1" fills the two
                            ' columns that layout lacks, and informarviejaversion is raised.
                            jnsack(2) = 0
                            jnsack(3) = data(5)
                            jnsack(4) = 0
                            jnsack(5) = data(3)
                            jnsack(6) = data(20)
                            jnsack(7) = data(4)
                            jnsack(8) = "ax1"
                            jnsack(9) = data(7)
                            jnsack(10) = data(8)
                            jnsack(11) = data(9)
                            jnsack(12) = data(10)
                            jnsack(13) = data(11)
                            jnsack(14) = data(12)
                            jnsack(15) = data(13)
                            jnsack(16) = data(14)
                            jnsack(17) = data(15)
                            jnsack(18) = data(16)
                            jnsack(19) = data(17)
                            jnsack(20) = data(18)
                            jnsack(21) = data(19)
                            jnsack(22) = "ax1"

                            informarviejaversion = True
                        End If
                        dbexportarmas.Rows.Add(jnsack(0), jnsack(1), jnsack(2), jnsack(3), jnsack(4), jnsack(5), jnsack(6), jnsack(7), jnsack(8), jnsack(9), jnsack(10), jnsack(11), jnsack(12), jnsack(13), jnsack(14), jnsack(15), jnsack(16), jnsack(17), jnsack(18), jnsack(19), jnsack(20), jnsack(21), jnsack(22), acta(0), acta(1), acta(2), acta(3), acta(4))
                    Loop
                    ' The file is closed on both the success and the exception path, so file
                    ' number 1 is free for the next adjustment.
                    FileClose(1)
                    agregado = True
                Catch ex As Exception
                    FileClose(1)
                    agregado = False
                End Try
            End If
            ' A missing file or a read failure adds a marker row starting with "**!" and counts
            ' the error.
            If agregado = False Then
                acumulaerrores = acumulaerrores + 1
                dbexportarmas.Rows.Add("**!", "No se encontró el soporte " & db1.Item(0, nx).Value & "-" & db1.Item(1, nx).Value & "-" & db1.Item(2, nx).Value & "-" & db1.Item(3, nx).Value)
            End If
        Next
        ' Any missing detail file aborts the whole export, even when other adjustments were read.
        If dbexportarmas.Rows.Count = 0 Or acumulaerrores > 0 Then
            MsgBox("¡No se pudo encontrar toda la información relacionada con el Ajuste!" & vbNewLine & "Faltaron " & acumulaerrores & " Soportes de Documentos", MsgBoxStyle.Exclamation, "Error de Soporte de Archivos")
            Exit Sub
        End If
        Dim savefile As New SaveFileDialog()
        savefile.Title = "Exportar Listado de ajustes con sus soportes"
        savefile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The report title includes the current selection text from lblopcione.
                If ExportarReporteS(dbexportarmas, "Listado de Ajustes y Productos Incluidos (" & lblopcione.Text & ")", savefile.FileName, "", vbTab, True) Then
                    MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns False without reading when Label1 is empty. First pass: parses the file into
    ''' dbprepara, dropping single and double quotes. The separator is a tab for ".txt" files and
    ''' ";" for any other. Second pass: replays each staged row through the form's add button.
    ''' </summary>
    Private Function AbrirArchivo(ByVal nfile As String) As Boolean
        If Label1.Text = "" Then
            Exit Function
        End If
        Dim todoojkc As Boolean = False
        'Lee los datos del archivo CSV o de texto
        Dim record_File As New StringBuilder
        Try
            ' The file is opened read-only and shared, so a file still open in a spreadsheet can
            ' be read.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim cx1 As String = ";"
            dbprepara.Columns.Clear()
            dbprepara.Columns.Add("0", "Code")
            dbprepara.Columns.Add("1", "Cant")
            dbprepara.Columns.Add("2", "param")
            dbprepara.Columns.Add("3", "ubica")
            dbprepara.Rows.Clear()
            If LCase(Microsoft.VisualBasic.Right(nfile, 3)) = "txt" Then
                cx1 = vbTab
            End If
            Do Until EOF(1)
                record_File.Length = 0
                record_File.Append(Replace(Replace(LineInput(1), "'", ""), Chr(34), ""))
                Try
                    ' Appending one separator guarantees a trailing empty field. "P01;5;1" gives
                    ' four fields and reads the location as 0, while a two-column line throws on
                    ' data(3) and the inner Catch skips it.
                    Dim data() As String = Split(record_File.ToString & cx1, cx1)
                    If UBound(data) > 1 Then
                        If data(0) <> "" Then
                            Dim nncodigo As String = data(0)
                            Dim nncant As Double = 0
                            Dim nnparam As Short = 0
                            Dim nnubica As Short = 0
                            If IsNumeric(data(1)) Then nncant = data(1)
                            If IsNumeric(data(2)) Then nnparam = Val(data(2))
                            If IsNumeric(data(3)) Then nnubica = Val(data(3))
                            ' Only positive quantities are staged, so zero, negative or
                            ' non-numeric quantities are dropped.
                            If nncant > 0 Then
                                dbprepara.Rows.Add(nncodigo, nncant, nnparam, nnubica)
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            Loop
            FileClose(1)
            Dim nnmafiq As Integer = 0
            If dbprepara.Rows.Count > 0 Then
                Dim ij As Integer
                ' Each staged row fills the search box and is looked up. When found, quantity and
                ' location are set; a parameter of 1 makes it an entry ("Entrada"), any other
                ' value an exit ("Salida"). The row is then added.
                For ij = 0 To dbprepara.Rows.Count - 1
                    txtbuscarajuste.Text = dbprepara.Item(0, ij).Value
                    If Buscar_ProdAjustes(dbprepara.Item(0, ij).Value) Then
                        txtcant.Text = dbprepara.Item(1, ij).Value
                        cmborigena.Text = DevNombreDepsito(Val(dbprepara.Item(3, ij).Value))
                        cmbtipoajuste.Text = "Salida"
                        If Val(dbprepara.Item(2, ij).Value) = 1 Then
                            cmbtipoajuste.Text = "Entrada"
                        End If
                        If cmbmotivo.Text = "" Then cmbmotivo.Text = "Ajuste Mediante Listado"
                        agiliza()
                        btnagrega.PerformClick()
                        nnmafiq = nnmafiq + 1
                    End If
                Next
            End If
            ' Succeeds only if at least one row reached btnagrega; a file whose codes are all
            ' unknown returns False.
            If nnmafiq > 0 Then
                todoojkc = True
            End If
            AbrirArchivo = todoojkc
        Catch ex As Exception
            ' Closes file number 1 on any error during either pass and reports failure.
            FileClose(1)
            AbrirArchivo = False
        End Try
    End Function
    ''' <summary>
    ''' Location 0 maps to "Existencia Local" and any other number to "Deposito n"; for example, 3
    ''' gives "Deposito 3" and -1 gives "Deposito -1".
    ''' </summary>
    Public Function DevNombreDepsito(ByVal nnint As Integer) As String
        If nnint = 0 Then
            DevNombreDepsito = "Existencia Local"
            Exit Function
        End If
        DevNombreDepsito = "Deposito " & nnint
    End Function
    Private Sub dbajuste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbajuste.KeyPress

    End Sub
End Class
