' Works with the processed results of a stock count held in the db1 grid. It writes the rows with
' a positive column 10 to a tab-delimited account file, and it saves db1 to a semicolon-delimited
' ".his" snapshot and reloads it. Rows are colored and counted by the status code in column 22,
' and the li1–li4 links copy one status group into dbresult. Export and print choose their grid
' from dondememeti, which the tab Enter handlers set. A tab-delimited history log gets one line
' per applied process, naming its snapshot. Every file routine uses file number 1, so calls must
' not overlap.
Imports System.Text
Imports MySql.Data.MySqlClient


Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Writes one line for each db1 row whose column 10 is above zero. Output mode truncates an
    ''' existing file. Returns True only when every row was written. Any exception returns False and
    ''' can leave the file partly written.
    ''' </summary>
    Public Function GuardaAutoConsumo(ByVal nfile As String) As Boolean
        Dim hecho As Boolean

        Dim sdata As String
        ' No separator is inserted between the parts, so RutaMain and EmpFolder must already end
        ' in one. For example, nfile "12" gives the path ending in Cuentas\Ar12.dat.
        sdata = RutaMain.ToString + EmpFolder + "Cuentas\" + "Ar" + nfile + ".dat"

        Try

            FileOpen(1, sdata, OpenMode.Output)

            For i = 0 To db1.Rows.Count - 1

                ' CDbl throws on an empty or non-numeric cell, which ends the whole write through
                ' the Catch rather than skipping the row.
                If CDbl(db1.Item(10, i).Value) > 0 Then

                    ' itcost repeats column 2 as a Double in the fourth field, and the discount
                    ' field is always written as 0.
                    Dim itcost As Double = db1.Item(2, i).Value
                    Dim idesc As Integer = 0
                    ' Each line has 20 tab-separated fields. They are columns 0, 1 and 2, the
                    ' cost, the location label, column 11, 0, the Main.lblfecaja text and column
                    ' 18, then six empty fields, the discount, and columns 3, 11, 4 and 12.
                    ' Anything reading the file depends on this order.
                    PrintLine(1, db1.Item(0, i).Value & Chr(9) & db1.Item(1, i).Value & Chr(9) & db1.Item(2, i).Value & Chr(9) & itcost & Chr(9) & lblubicac.Text & Chr(9) & db1.Item(11, i).Value & Chr(9) & 0 & Chr(9) & Main.lblfecaja.Text & Chr(9) & db1.Item(18, i).Value & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & idesc & Chr(9) & db1.Item(3, i).Value & Chr(9) & db1.Item(11, i).Value & Chr(9) & db1.Item(4, i).Value & Chr(9) & db1.Item(12, i).Value)
                End If
            Next
            hecho = True
        Catch ex As Exception
            hecho = False
        Finally
            FileClose(1)
        End Try

        Return hecho
    End Function


    ''' <summary>
    ''' Classifies each row by the number in column 22. Rows with 200 are colored light green, 300
    ''' light sea green and 100 light coral, and every other value is left uncolored and counted as
    ''' not verified. The counts go into the li1–li4 captions, and setting Tag to 1 lets their click
    ''' handlers work. The labels are written inside the loop, so an empty db1 leaves their text and
    ''' tags unchanged. Example: codes 200, 200, 100 and "" give li1 (2), li2 (0), li3 (1) and li4
    ''' (1).
    ''' </summary>
    Private Sub RellenarYMarcarErrores()
        Dim fila As Integer
        Dim color5, color6, color9, color7 As Double

        For fila = 0 To db1.Rows.Count - 1
            ' Val returns 0 for empty or non-numeric text, so such rows fall to the not-verified
            ' branch.
            If Val(db1.Item(22, fila).Value) = 200 Then
                ColorearUnaLinea(db1, fila, Color.LightGreen)
                color5 = color5 + 1
            ElseIf Val(db1.Item(22, fila).Value) = 300 Then
                ColorearUnaLinea(db1, fila, Color.LightSeaGreen)
                color7 = color7 + 1
            ElseIf Val(db1.Item(22, fila).Value) = 100 Then
                ColorearUnaLinea(db1, fila, Color.LightCoral)
                color6 = color6 + 1
            Else
                color9 = color9 + 1
            End If
            li1.Text = "Productos Modificados (" + CStr(color5) + ")"
            li1.Tag = 1
            li2.Text = "Productos con Existencia Correcta (" + CStr(color7) + ")"
            li2.Tag = 1
            li3.Text = "Productos No verificados (" + CStr(color9) + ")"
            li3.Tag = 1
            li4.Text = "Productos que fallaron al aplicar (" + CStr(color6) + ")"
            li4.Tag = 1
        Next
    End Sub

    ''' <summary>
    ''' Deletes each file named in list1 from TempRuta. A failed delete is counted instead of
    ''' stopping the loop. The listing is refreshed and db2 cleared whatever the outcome. Returns
    ''' True only when no delete failed, which includes an empty list.
    ''' </summary>
    Private Function eliminarFilketos() As Boolean
        Dim wrongs = 0
        Dim f As Integer
        For f = 0 To list1.Items.Count - 1
            Try
                My.Computer.FileSystem.DeleteFile(TempRuta & list1.Items(f))
            Catch ex As Exception
                wrongs = wrongs + 1
            End Try
        Next
        mostrarFiles(TempRuta)
        db2.Rows.Clear()
        If wrongs = 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Saves every cell of every db1 row, in column order, joined by ";" with a trailing ";", to
    ''' Rpdc_&lt;lname&gt;_89u.his. AbrirHistoricos reads this format back when given the name
    ''' "Rpdc_&lt;lname&gt;_89u". A ";" inside a cell value would shift the columns on reload.
    ''' </summary>
    Private Function AlmacenarResultadodeProcesos(ByVal lname As String) As Boolean
        Dim folder As String
        Dim lline As String
        Dim j, jj As Integer
        Dim hecho As Boolean

        folder = TempRuta + "Rpdc_" + lname + "_89u.his"

        Try
            FileOpen(1, folder, OpenMode.Output)
            For j = 0 To db1.Rows.Count - 1
                lline = ""


                For jj = 0 To db1.ColumnCount - 1
                    lline = lline & (db1.Item(jj, j).Value & ";")
                Next
                PrintLine(1, lline)
            Next
            FileClose(1)
            hecho = True
        Catch ex As Exception
            hecho = False
        Finally
            FileClose(1)
        End Try

        Return hecho

    End Function

    ''' <summary>
    ''' Export picks a grid, a title and a footer line of label texts from dondememeti: 1 is the
    ''' collected file in db2, 2 the filtered results, 3 the history and anything else db1. The
    ''' footer is passed with a leading CRLF, and an empty grid exits before any dialog opens.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexportar.Click
        Dim titulo As String = "Listado procesado de Datos Recolectados"
        Dim ftit As String = ""
        Dim dbcur As DataGridView = db1

        If dondememeti = 1 Then
            titulo = "Detalles de archivo Recolectado " + lblnfilet.Text
            ftit = Label17.Text + Chr(9) + lblmaxitemsl.Text + Chr(9) _
                                                   + Label18.Text + Chr(9) + lblexis.Text + Chr(9) + lblexistot.Text + Chr(9) + lblexrecol.Text + Chr(9) + lblrecoltot.Text _
                                                           + Chr(9) + lblexfal.Text + Chr(9) + lblfaltot.Text + Chr(9) + lblexsobra.Text + Chr(9) + lblexsobratot.Text _
            + Chr(9) + lblexajust.Text + Chr(9) + lblexajustot.Text + Chr(9) + lblexotrubi.Text + Chr(9) + lblexotrubitot.Text

            dbcur = db2
        ElseIf dondememeti = 2 Then
            dbcur = dbresult
            titulo = lblresultar.Text
            ftit = ToolStripLabel1.Text + Chr(9) + lblrescnt.Text + Chr(9) + lbltexisrest.Text + Chr(9) + lbltotalres1.Text
        ElseIf dondememeti = 3 Then
            dbcur = dbhistorico
            titulo = "Listado de Histórico de Procesos Aplicados"
            ftit = ""
        Else
            Dim tfun = ""
            If itishistoric Then
                tfun = lblfuncion.Text
            End If
            titulo = "Listado " + tfun + " procesado de Datos Recolectados"
            ftit = Label17.Text + Chr(9) + lblmaxitemsl.Text + Chr(9) + Label18.Text _
            + Chr(9) + lblexis.Text + Chr(9) + lblexistot.Text + Chr(9) + lblexrecol.Text + Chr(9) + lblrecoltot.Text _
                                           + Chr(9) + lblexfal.Text + Chr(9) + lblfaltot.Text + Chr(9) + lblexsobra.Text + Chr(9) + lblexsobratot.Text _
            + Chr(9) + lblexajust.Text + Chr(9) + lblexajustot.Text + Chr(9) + lblexotrubi.Text + Chr(9) + lblexotrubitot.Text
            dbcur = db1
        End If

        If dbcur.Rows.Count = 0 Then Exit Sub


        ' The separator passed to ExportarReporteS is vbTab whichever of the two extensions the
        ' user picks.
        Dim ofd As New SaveFileDialog With {
                .Title = "Exportar " & titulo,
                .Filter =
                "Archivo de Excel (*.csv) |*.csv| " &
                "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            }


        Try

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A False return and an exception both end in an "Imposible Exportar" message, so
                ' the user cannot tell them apart.
                If ExportarReporteS(dbcur, titulo, ofd.FileName, vbCrLf + ftit, vbTab, True) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", 64, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", 48, "No Encontrado")
                End If

            End If

        Catch ex As Exception
            MsgBox("Imposible Exportar archivo", 48, "Exportar")
        End Try

    End Sub


    ''' <summary>
    ''' The links do nothing until RellenarYMarcarErrores sets their Tag, because an unset Tag gives
    ''' Val 0.
    ''' </summary>
    Private Sub li1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li1.LinkClicked

        If Val(li1.Tag) > 0 Then
            LoPasa(1)
        End If
    End Sub

    Private Sub li2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles li2.LinkClicked

        If Val(li2.Tag) > 0 Then
            LoPasa(2)
        End If
    End Sub


    Private Sub li3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li3.LinkClicked
        If Val(li3.Tag) > 0 Then
            LoPasa(3)
        End If
    End Sub

    Private Sub li4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li4.LinkClicked
        If Val(li4.Tag) > 0 Then
            LoPasa(4)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the 23 result columns, with the currency name from Mone in each cost header. It
    ''' then copies into dbresult every db1 row in the chosen group and switches to the tab at index
    ''' 2. Groups 1, 2 and 4 match codes 200, 300 and 100. Any other ilo clears the rows and returns
    ''' False without changing tab. Returns True only when at least one row was copied.
    ''' </summary>
    Private Function LoPasa(ByVal ilo As Integer) As Boolean

        dbresult.Columns.Clear()

        dbresult.Columns.Add(0, "Código")
        dbresult.Columns.Add(1, "Producto")
        dbresult.Columns.Add(2, "Costo " + Mone.ToString)
        dbresult.Columns.Add(3, "Existencia Anterior")
        dbresult.Columns.Add(4, "Total. Costo " + Mone.ToString)
        dbresult.Columns.Add(5, "Exist. Recolectada")
        dbresult.Columns.Add(6, "Total. Costo " + Mone.ToString)
        dbresult.Columns.Add(7, "Exist. Faltante")
        dbresult.Columns.Add(8, "Total. Costo " + Mone.ToString)
        dbresult.Columns.Add(9, "Exist. Sobrante")
        dbresult.Columns.Add(10, "Total. Costo " + Mone.ToString)
        dbresult.Columns.Add(11, "Exist. Ajustada")
        dbresult.Columns.Add(12, "Total. Costo " + Mone.ToString)
        dbresult.Columns.Add(13, "Contabilizada")
        dbresult.Columns.Add(14, "ID Dep.")
        dbresult.Columns.Add(15, "Departamento.")
        dbresult.Columns.Add(16, "ID S-Dep.")
        dbresult.Columns.Add(17, "Sub Departamento.")
        dbresult.Columns.Add(18, "Medida")
        dbresult.Columns.Add(19, "Ubicación")
        dbresult.Columns.Add(20, "Exist. Otras Ubica")
        dbresult.Columns.Add(21, "Total. Costo " + Mone.ToString)

        dbresult.Columns.Add(22, "Acciones")

        dbresult.Columns(0).Width = 100
        dbresult.Columns(1).Width = 200

        dbresult.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbresult.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Summing the now empty grid resets the count and total labels, so a group with no rows
        ' shows zeros rather than the previous group's figures.
        dbresult.Rows.Clear()
        lblresultar.Text = "Sin Resultado"
        Sumar_Resultados()

        Dim ss As Integer = 0

        If ilo = 1 Then
            ss = 200
            lblresultar.Text = li1.Text
        ElseIf ilo = 2 Then
            ss = 300
            lblresultar.Text = li2.Text
        ElseIf ilo = 3 Then
            ss = 0
            lblresultar.Text = li3.Text
        ElseIf ilo = 4 Then
            lblresultar.Text = li4.Text
            ss = 100
        Else
            dbresult.Rows.Clear()
            Exit Function
        End If

        For a As Integer = 0 To db1.Rows.Count - 1
            Dim color2 As String = ""

            ' Group 3 lists every row whose code is other than 200, 300 and 100, as the li3
            ' count in RellenarYMarcarErrores does.
            Dim codigo As Double = Val(db1.Item(22, a).Value)
            ' Group 3 keeps ss at 0 but also takes every other unlisted code, so its rows match
            ' the li3 count.
            If codigo = ss OrElse (ilo = 3 AndAlso codigo <> 200 AndAlso codigo <> 300 AndAlso codigo <> 100) Then
                Dim srow(db1.ColumnCount) As String
                For b As Integer = 0 To db1.ColumnCount - 1
                    srow(b) = db1.Item(b, a).Value
                Next
                dbresult.Rows.Add(srow)
            End If

        Next
        TabControl1.SelectTab(2)
        If dbresult.Rows.Count > 0 Then
            Sumar_Resultados()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Sums columns 3 and 4 of dbresult, skipping non-numeric cells. Only the first two slots of
    ''' tru are used. Example: column 3 values 2 and 5 with column 4 values 10 and 25 give a row
    ''' count of 2, a total of 7 (formatted with 3 decimals) and 35 (formatted with decTot
    ''' decimals).
    ''' </summary>
    Private Sub Sumar_Resultados()

        Dim tru() As Double
        ReDim tru(15)

        For a As Integer = 0 To dbresult.Rows.Count - 1


            If IsNumeric(dbresult.Item(3, a).Value) Then
                tru(0) = tru(0) + CDbl(dbresult.Item(3, a).Value)
            End If
            If IsNumeric(dbresult.Item(4, a).Value) Then
                tru(1) = tru(1) + CDbl(dbresult.Item(4, a).Value)
            End If

        Next
        lblrescnt.Text = dbresult.RowCount
        lbltexisrest.Text = My_Formati(tru(0), 3, 1)
        ToolStripLabel2.Text = "Total " + Mone.ToString
        lbltotalres1.Text = My_Formati(tru(1), decTot, 1)
    End Sub


    ''' <summary>
    ''' Loads TempRuta + lname + ".his" into db1. If the file is absent it returns False and leaves
    ''' db1 untouched. Each line is split on ";" and its first 23 fields become a row. Totals are
    ''' recomputed before the rows are colored and the links refreshed.
    ''' </summary>
    Private Function AbrirHistoricos(ByVal lname As String) As Boolean

        Dim folder As String
        folder = TempRuta + lname + ".his"
        If Not My.Computer.FileSystem.FileExists(folder) = True Then
            Exit Function
        End If

        Try
            db1.Rows.Clear()
            FileOpen(1, folder, OpenMode.Input)


            Do While Not EOF(1)
                Dim s() As String
                ReDim s(24)
                s = Split(LineInput(1), ";")
                ' Split replaces the array sized by the ReDim, so a line with fewer than 23 fields
                ' throws here. The function then returns False with db1 holding only the earlier
                ' rows.
                db1.Rows.Add(s(0), s(1), s(2), s(3), s(4), s(5), s(6), s(7), s(8), s(9), s(10), s(11), s(12), s(13), s(14), s(15), s(16), s(17), s(18), s(19), s(20), s(21), s(22))
            Loop

            FileClose(1)
            Sumar_AllTotalProds()
            RellenarYMarcarErrores()
            Return True
        Catch ex As Exception
            FileClose(1)

            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub ToolStripButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' dondememeti records the tab last entered, and export and print read it: 2 for this tab, 0
    ''' for tbmain and 1 for tbcolect.
    ''' </summary>
    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        dondememeti = 2
    End Sub

    Private Sub tbmain_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbmain.Enter
        dondememeti = 0
    End Sub

    Private Sub tbcolect_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcolect.Enter
        dondememeti = 1
    End Sub


    ''' <summary>
    ''' Sends printing to the imprimirtodos mode that matches dondememeti, and does nothing when
    ''' that grid has no rows.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If dondememeti = 1 Then
            If db2.Rows.Count = 0 Then Exit Sub
            imprimirtodos(1, True)
        ElseIf dondememeti = 2 Then
            If dbresult.Rows.Count = 0 Then Exit Sub
            imprimirtodos(2, True)
        ElseIf dondememeti = 3 Then
            If dbhistorico.Rows.Count = 0 Then Exit Sub
            imprimirtodos(3, True)
        Else
            If db1.Rows.Count = 0 Then Exit Sub
            imprimirtodos(0, True)
        End If

    End Sub

    ''' <summary>
    ''' Builds parallel arrays for OpcionPrint.MadeReportPrinted: printed column indices, widths,
    ''' positions, alignments, totals text and totals widths. Within each mode every array has as
    ''' many entries as icols: 10, 7, 10 and 4. Modes 0 and 2 print the same columns from db1 and
    ''' dbresult with different totals labels. An i outside 0 to 3 prints nothing, and iNorma is
    ''' passed through unchanged.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim icols(), ianchos(), ialinea(), iposic() As Integer
        Dim stotales() As String
        Dim iancTot() As Integer
        Dim rep As New OpcionPrint

        If i = 0 Then
            icols = New Integer() {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
            ianchos = New Integer() {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
            iposic = New Integer() {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            ialinea = New Integer() {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
            stotales = New String() {"", "Totales de (" + lblmaxitemsl.Text + ") Items", lblexis.Text, lblexistot.Text, lblexfal.Text, lblfaltot.Text, lblexsobra.Text, lblexsobratot.Text, lblexajust.Text, lblexajustot.Text}
            iancTot = New Integer() {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            Dim tfun As String = ""
            If itishistoric Then tfun = lblfuncion.Text
            rep.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado " + tfun + " procesado de Datos Recolectados", "", 6, 7, False, icols, ianchos, iposic, ialinea, stotales, iancTot, 0, True)
        ElseIf i = 1 Then
            icols = New Integer() {0, 1, 2, 3, 4, 5, 6}
            ianchos = New Integer() {100, 200, 100, 100, 100, 100, 100}
            iposic = New Integer() {0, 100, 200, 100, 100, 100, 100}
            ialinea = New Integer() {0, 0, 1, 1, 1, 1, 1}
            stotales = New String() {"", "Totales", lblitemmax.Text, lbltotalcant.Text, "", "", ""}
            iancTot = New Integer() {0, 100, 200, 100, 100, 100, 100}
            rep.MadeReportPrinted(iNorma, db2, db2.RowCount - 1, "Detalles de archivo Recolectado ", lblnfilet.Text, 6, 8, False, icols, ianchos, iposic, ialinea, stotales, iancTot, 0, False)
        ElseIf i = 2 Then
            icols = New Integer() {0, 1, 3, 4, 7, 8, 9, 10, 11, 12}
            ianchos = New Integer() {100, 200, 100, 100, 100, 100, 100, 100, 100, 100}
            iposic = New Integer() {0, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            ialinea = New Integer() {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}
            stotales = New String() {"", "Totales de (" + lblrescnt.Text + ") Items", lbltexisrest.Text, lbltotalres1.Text, "", "", "", "", "", ""}
            iancTot = New Integer() {100, 100, 200, 100, 100, 100, 100, 100, 100, 100}
            rep.MadeReportPrinted(iNorma, dbresult, dbresult.RowCount - 1, lblresultar.Text, "", 6, 7, False, icols, ianchos, iposic, ialinea, stotales, iancTot, 0, True)
        ElseIf i = 3 Then
            icols = New Integer() {0, 1, 2, 3}
            ianchos = New Integer() {100, 150, 150, 400}
            iposic = New Integer() {0, 100, 150, 200}
            ialinea = New Integer() {0, 0, 1, 0}
            stotales = New String() {"", "", "", ""}
            iancTot = New Integer() {0, 100, 200, 100}
            rep.MadeReportPrinted(iNorma, dbhistorico, dbhistorico.RowCount - 1, "Listado de Histórico de Procesos Aplicados", "", 7, 8, False, icols, ianchos, iposic, ialinea, stotales, iancTot, 0, False)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the four history columns and fills them from Mprocsshistoric.dat. Each line is
    ''' split on tabs and its first four fields become a row. A missing file returns False with an
    ''' empty grid, and a line with fewer than four fields throws, so the function returns False.
    ''' </summary>
    Private Function ListarHistorico() As Boolean

        dbhistorico.Columns.Clear()

        dbhistorico.Columns.Add(0, "Fecha")
        dbhistorico.Columns.Add(1, "Exist. Ajustada")
        dbhistorico.Columns.Add(2, "Total. Costo " + Mone.ToString)
        dbhistorico.Columns.Add(3, "Archivo")

        dbhistorico.Columns(0).Width = 100
        dbhistorico.Columns(1).Width = 150
        dbhistorico.Columns(2).Width = 150
        dbhistorico.Columns(3).Width = 300

        dbhistorico.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbhistorico.Rows.Clear()

        Dim folder As String
        folder = TempRuta + "Mprocsshistoric.dat"
        If Not My.Computer.FileSystem.FileExists(folder) = True Then
            Exit Function
        End If

        Dim sb As New StringBuilder

        Try
            dbhistorico.Rows.Clear()
            FileOpen(1, folder, OpenMode.Input)

            Do While Not EOF(1)
                Dim s() As String
                ReDim s(5)
                s = Split(LineInput(1), vbTab)
                dbhistorico.Rows.Add(s(0), s(1), s(2), s(3))
            Loop

            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)

            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Appends one tab-separated line: the Main.lblfecaja text, the adjusted existence, its cost
    ''' total and "Rpdc_&lt;name&gt;_89u". That last field is the same base name
    ''' AlmacenarResultadodeProcesos writes. Append mode creates the file when it does not exist.
    ''' Returns False if the write throws.
    ''' </summary>
    Private Function AlmacenarHistoricoLines(ByVal enfilette As String) As Boolean
        Dim hecho As Boolean
        Dim folder As String
        folder = TempRuta + "Mprocsshistoric.dat"

        Try
            FileOpen(1, folder, OpenMode.Append)
            PrintLine(1, Main.lblfecaja.Text + vbTab + lblexajust.Text + vbTab + lblexajustot.Text + vbTab + "Rpdc_" + enfilette + "_89u")
            FileClose(1)
            hecho = True
        Catch ex As Exception
            hecho = False
        Finally
            FileClose(1)
        End Try

        Return hecho
    End Function

End Class
