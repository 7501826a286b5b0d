' Compares a physical inventory count against stored stock for one location, then applies the
' differences. PrepdatamainInicia builds the fixed column layout of db1. CargarDataMainAll fills
' db1 with each product's stock at the location named in lblubicac. SupPrepara merges the counted
' quantities from db2 into db1 by product code, using DevPosRowinbig to find each row.
' tlaplicar_Click then sends every flagged row to ToAplic and writes a status code into the row,
' and AutOreport1 turns the successful shortages into one adjustment document. Sumar_AllTotalProds
' recomputes the summary labels after each stage, and all methods share db1's column positions and
' the Pb1 progress bar.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DPFP
Imports DPFP.Verification
Imports DPFP.Capture
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Resources
Imports System.Math
Imports System.Globalization.CultureInfo
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal

Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears and rebuilds the db1 columns. Every other method reads and writes cells by these
    ''' numeric indexes, so moving or inserting a column changes what all of them compute.
    ''' </summary>
    Private Sub PrepdatamainInicia()
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Producto")
        db1.Columns.Add(2, "Costo " & Mone.ToString)
        db1.Columns.Add(3, "Existencia Anterior")
        db1.Columns.Add(4, "Total. Costo " & Mone.ToString)

        db1.Columns.Add(5, "Exist. Recolectada")
        db1.Columns.Add(6, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(7, "Exist. Faltante")
        db1.Columns.Add(8, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(9, "Exist. Sobrante")
        db1.Columns.Add(10, "Total. Costo " & Mone.ToString)
        db1.Columns.Add(11, "Exist. Ajustada")
        db1.Columns.Add(12, "Total. Costo " & Mone.ToString)
        ' Column 13 is set to 1 once a counted quantity has been merged into the row. The totals
        ' count these rows, and the apply step processes only these rows.
        db1.Columns.Add(13, "Contabilizada")
        db1.Columns.Add(14, "ID Dep.")
        db1.Columns.Add(15, "Departamento.")
        db1.Columns.Add(16, "ID S-Dep.")
        db1.Columns.Add(17, "Sub Departamento.")
        db1.Columns.Add(18, "Medida")
        db1.Columns.Add(19, "Ubicación")

        ' Columns 20 and 21 hold the stock kept outside the selected location and its cost.
        db1.Columns.Add(20, "Exist. Otras Ubica")
        db1.Columns.Add(21, "Total. Costo " & Mone.ToString)

        ' Column 22 receives the status code written by the apply step.
        db1.Columns.Add(22, "Acciones")
        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 200
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Rows.Clear()
        ' The grid is empty here, so every summary label is reset to zero.
        Sumar_AllTotalProds()

    End Sub
    ''' <summary>
    ''' When ConectaLe reports failure, the empty branch falls through and the function returns the
    ''' default False without touching the grid.
    ''' </summary>
    Private Function CargarDataMainAll() As Boolean

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
        Else
            Dim ExistGlobal As Double
            Dim ExistByUbica As Double
            Dim Dif_Rel As Double
            Dim T2 As Double
            Dim T3 As Double
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Rows with pden equal to 1 are left out, and products come back sorted by
            ' description, which sets the grid order.
            MyCommand.CommandText = "select pcode, pdescribe, plinid,pdepaid,pdepartamento, psublinea, pcosto, pmedida, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce FROM productos WHERE pden <> 1 order by pdescribe asc;"
            Pb1.Value = 0
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                db1.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    Pb1.Maximum = MyData.Rows.Count
                    For ind = 0 To MyData.Rows.Count - 1
                        ' Global stock is the sum of six quantity columns: main stock, the three
                        ' deposits, committed and production. For example, pexiste 10, pdeposito1
                        ' 5 and all others 0 give 15.
                        ExistGlobal = My_Formati(CDbl(Reemplazardecimales(MyData.Rows(ind)("pexiste").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(ind)("pdeposito1").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(ind)("pdeposito2").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(ind)("pdeposito3").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(ind)("pcomprometido").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(ind)("pproduce").ToString)), 3, 0)
                        T2 = ExistGlobal * Reemplazardecimales(MyData.Rows(ind)("pcosto").ToString)
                        'T3, Solo de la Ubicacion Seleccionada.
                        ExistByUbica = 0
                        ' Picks the location's stock by the exact label text. Any text other than
                        ' the three deposit names falls back to pexiste.
                        If lblubicac.Text = "Deposito 1" Then
                            ExistByUbica = Reemplazardecimales(MyData.Rows(ind)("pdeposito1").ToString)
                        ElseIf lblubicac.Text = "Deposito 2" Then
                            ExistByUbica = Reemplazardecimales(MyData.Rows(ind)("pdeposito2").ToString)
                        ElseIf lblubicac.Text = "Deposito 3" Then
                            ExistByUbica = Reemplazardecimales(MyData.Rows(ind)("pdeposito3").ToString)
                        Else
                            ExistByUbica = Reemplazardecimales(MyData.Rows(ind)("pexiste").ToString)
                        End If
                        ' Stock held elsewhere. With a global stock of 15 and 5 in Deposito 1,
                        ' Dif_Rel is 10.
                        Dif_Rel = ExistGlobal - ExistByUbica
                        T3 = ExistByUbica * Reemplazardecimales(MyData.Rows(ind)("pcosto").ToString)
                        Dim TotCosDif = Dif_Rel * Reemplazardecimales(MyData.Rows(ind)("pcosto").ToString)
                        ' Only the cost is clamped to zero. The quantity in column 20 keeps a
                        ' negative Dif_Rel.
                        If TotCosDif < 0 Then TotCosDif = 0.00

                        ' Previous stock and adjusted stock both start at the location's stock.
                        ' The counted, shortage and surplus columns start at zero, the flag is 0
                        ' and the status is empty, so an unmatched row keeps its original values.
                        db1.Rows.Add(MyData.Rows(ind)("pcode").ToString, MyData.Rows(ind)("pdescribe").ToString, My_Formati(CDbl(Reemplazardecimales(MyData.Rows(ind)("pcosto").ToString)), decTot, 1), My_Formati(ExistByUbica, 3, 0), My_Formati(T3, decTot, 1), My_Formati(0, 3, 0), My_Formati(0, decTot, 1), My_Formati(0, 3, 0), My_Formati(0, decTot, 1), My_Formati(0, 3, 0), My_Formati(0, decTot, 1), My_Formati(ExistByUbica, 3, 0), My_Formati(T3, decTot, 1), 0, Val(MyData.Rows(ind)("pdepaid").ToString), MyData.Rows(ind)("pdepartamento").ToString, Val(MyData.Rows(ind)("plinid").ToString), MyData.Rows(ind)("psublinea").ToString, MyData.Rows(ind)("pmedida").ToString, lblubicac.Text, My_Formati(Dif_Rel, 3, 0), My_Formati(TotCosDif, decTot, 1), "")
                        Pb1.Value += 1
                    Next
                End If
                ' The connection is closed before the totals are recomputed and True is returned.
                CN_Close(CoN)
                Pb1.Value = Pb1.Maximum
                Sumar_AllTotalProds()
                Return True
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Sums each numeric column of db1 into arrins, skipping non-numeric cells, and counts the rows
    ''' whose flag is 1. It then writes each sum to its summary label, quantities with 3 and money
    ''' with decTot.
    ''' </summary>
    Private Sub Sumar_AllTotalProds()
        Dim i As Integer
        Dim arrins(15) As Double
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(3, i).Value) Then arrins(0) += db1.Item(3, i).Value
            If IsNumeric(db1.Item(4, i).Value) Then arrins(1) += db1.Item(4, i).Value
            If Val(db1.Item(13, i).Value) = 1 Then arrins(2) += 1
            If IsNumeric(db1.Item(5, i).Value) Then arrins(3) += db1.Item(5, i).Value
            If IsNumeric(db1.Item(6, i).Value) Then arrins(4) += db1.Item(6, i).Value

            If IsNumeric(db1.Item(7, i).Value) Then arrins(5) += db1.Item(7, i).Value
            If IsNumeric(db1.Item(8, i).Value) Then arrins(6) += db1.Item(8, i).Value
            If IsNumeric(db1.Item(9, i).Value) Then arrins(7) += db1.Item(9, i).Value
            If IsNumeric(db1.Item(10, i).Value) Then arrins(8) += db1.Item(10, i).Value
            If IsNumeric(db1.Item(11, i).Value) Then arrins(9) += db1.Item(11, i).Value
            If IsNumeric(db1.Item(12, i).Value) Then arrins(10) += db1.Item(12, i).Value
            If IsNumeric(db1.Item(20, i).Value) Then arrins(11) += db1.Item(20, i).Value
            If IsNumeric(db1.Item(21, i).Value) Then arrins(12) += db1.Item(21, i).Value
        Next
        lblmaxitemsl.Text = db1.RowCount
        lblexis.Text = My_Formati(arrins(0), 3, 1)
        lblexistot.Text = My_Formati(arrins(1), decTot, 1)
        lblitcontb.Text = arrins(2)
        lblexrecol.Text = My_Formati(arrins(3), 3, 1)
        lblrecoltot.Text = My_Formati(arrins(4), decTot, 1)
        lblexfal.Text = My_Formati(arrins(5), 3, 1)
        lblfaltot.Text = My_Formati(arrins(6), decTot, 1)
        lblexsobra.Text = My_Formati(arrins(7), 3, 1)
        lblexsobratot.Text = My_Formati(arrins(8), decTot, 1)
        lblexajust.Text = My_Formati(arrins(9), 3, 1)
        lblexajustot.Text = My_Formati(arrins(10), decTot, 1)
        lblexotrubi.Text = My_Formati(arrins(11), 3, 1)
        lblexotrubitot.Text = My_Formati(arrins(12), decTot, 1)
    End Sub
    ''' <summary>
    ''' Merges the count grid db2 into db1. Column 0 of db2 is the product code and column 2 is the
    ''' quantity. Returns False when db1 is empty or when any db2 code has no db1 row, but matched
    ''' codes are still merged in both cases.
    ''' </summary>
    Private Function SupPrepara() As Boolean
        If db1.Rows.Count = 0 Then Return False
        Dim i As Integer
        Dim itcont As Integer
        Dim ListNotContab As Integer
        itcont = 0 : ListNotContab = 0
        ' The progress bar tracks db2 rows here, not db1 rows.
        Pb1.Value = 0 : Pb1.Maximum = db2.RowCount
        For i = 0 To db2.Rows.Count - 1
            Dim PRowBig As Integer = DevPosRowinbig(db2.Item(0, i).Value)
            If PRowBig < 0 Then
                ListNotContab += 1
            Else
                ' Adds rather than replaces, so repeated codes in db2 accumulate. Two lines of
                ' code X with 3 and 2 give a counted quantity of 5.
                db1.Item(5, PRowBig).Value += CDbl(db2.Item(2, i).Value)
                db1.Item(6, PRowBig).Value = My_Formati(CDbl(db1.Item(5, PRowBig).Value) * CDbl(db1.Item(2, PRowBig).Value), decTot, 1)
                Dim excesi As Double = 0.0R
                Dim falta As Double = 0.0R
                Dim NEx_Aj As Double = 0.0R
                ' Only one of surplus and shortage can be non-zero. With previous stock 10 and
                ' counted 7, the shortage is 3, the surplus is 0, and the adjusted stock is 10 - 3
                ' + 0 = 7. The adjusted stock therefore always equals the counted quantity.
                If CDbl(db1.Item(5, PRowBig).Value) > CDbl(db1.Item(3, PRowBig).Value) Then
                    excesi = CDbl(db1.Item(5, PRowBig).Value) - CDbl(db1.Item(3, PRowBig).Value)
                ElseIf CDbl(db1.Item(5, PRowBig).Value) < CDbl(db1.Item(3, PRowBig).Value) Then
                    falta = CDbl(db1.Item(3, PRowBig).Value) - CDbl(db1.Item(5, PRowBig).Value)
                End If
                db1.Item(9, PRowBig).Value = excesi
                db1.Item(10, PRowBig).Value = My_Formati(CDbl(db1.Item(9, PRowBig).Value) * CDbl(db1.Item(2, PRowBig).Value), decTot, 1)
                db1.Item(7, PRowBig).Value = falta
                db1.Item(8, PRowBig).Value = My_Formati(CDbl(db1.Item(7, PRowBig).Value) * CDbl(db1.Item(2, PRowBig).Value), decTot, 1)
                NEx_Aj = CDbl(db1.Item(3, PRowBig).Value) - falta + excesi
                db1.Item(11, PRowBig).Value = NEx_Aj
                db1.Item(12, PRowBig).Value = My_Formati(CDbl(db1.Item(11, PRowBig).Value) * CDbl(db1.Item(2, PRowBig).Value), decTot, 1)
                ' Marks the row as counted, so it is included in the apply step and in the
                ' counted-items total.
                db1.Item(13, PRowBig).Value = 1
            End If
            Pb1.Value += 1
        Next
        Pb1.Value = Pb1.Maximum
        Sumar_AllTotalProds()
        If ListNotContab > 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Case-insensitive linear search over the codes in column 0. Returns the first matching row,
    ''' or -1 for an empty code or when nothing matches.
    ''' </summary>
    Private Function DevPosRowinbig(ByVal bfind As String) As Integer
        If bfind = "" Then Return -1
        Dim i As Integer
        Dim DevPos As Integer = -1
        For i = 0 To db1.RowCount - 1
            If UCase(db1.Item(0, i).Value) = UCase(bfind) Then
                DevPos = i : Exit For
            End If
        Next
        Return DevPos
    End Function
    ''' <summary>
    ''' Discards the loaded or historic view and restores the start state of the toolbar.
    ''' </summary>
    Private Sub tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        tlaplicar.Enabled = False
        tlstar.Enabled = True
        tlcancel.Enabled = False
        db1.Rows.Clear()
        Sumar_AllTotalProds()
        itishistoric = False
    End Sub
    ''' <summary>
    ''' Refuses to run on an empty grid or on a historic view, then asks for confirmation before
    ''' changing stock.
    ''' </summary>
    Private Sub tlaplicar_Click(sender As Object, e As EventArgs) Handles tlaplicar.Click
        If db1.RowCount < 1 Then
            MsgBox("¡No hay datos cargados para Procesar!", 48, "Sin Datos") : Exit Sub
        ElseIf itishistoric = True Then
            MsgBox("¡Lo que está observando es un archivo Historico, No se puede procesar!", 48, "Vista de Historico") : Exit Sub
        End If
        ' 36 shows a question with Yes/No buttons, and 7 is the No answer.
        Dim linh As Short = MsgBox("¿Desea Iniciar el proceso de Aplicación de Cambios al Inventario?", 36, "Iniciar Cambios")
        If linh = 7 Then Exit Sub
        lblfuncion.Text = "Iniciando Aplicación de Cambios de " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos con modificaciones. ... "
        inpross = True
        Pb1.Value = 0
        Pb1.Maximum = db1.RowCount
        tlaplicar.Enabled = False : tlcancel.Enabled = False
        Dim i As Integer
        Dim Ctrolgood As Integer
        Dim Ctrolerror As Integer
        For i = 0 To db1.RowCount - 1
            ' Only counted rows are processed. A row whose count equals its previous stock gets
            ' "300" and counts as a success without calling ToAplic. Otherwise ToAplic receives
            ' the code, the surplus quantity and cost, and the shortage quantity and cost, and the
            ' row gets "200" on success or "100" on failure.
            If Val(db1.Item(13, i).Value) > 0 Then
                If CDbl(db1.Item(3, i).Value) <> CDbl(db1.Item(5, i).Value) Then
                    If ToAplic(db1.Item(0, i).Value, db1.Item(9, i).Value, db1.Item(10, i).Value, db1.Item(7, i).Value, db1.Item(8, i).Value) = True Then
                        db1.Item(22, i).Value = "200"
                        Ctrolgood += 1
                    Else
                        db1.Item(22, i).Value = "100"
                        Ctrolerror += 1
                    End If
                Else
                    db1.Item(22, i).Value = "300"
                    Ctrolgood += 1
                End If
            End If
            Pb1.Value = i
        Next
        Sumar_AllTotalProds()
        Pb1.Value = Pb1.Maximum
        RellenarYMarcarErrores()
        ' Builds a name suffix from the main form's date label without slashes and the first four
        ' characters of its time label without colons. The result is stored under "Hist" or
        ' "Error" plus this suffix.
        Dim dh As String = Trim(Replace(Main.lblfecaja.Text, "/", "") & Strings.Left(Replace(Main.LblHora.Text, ":", ""), 4))
        ' Full success compares the good count with the counted-items label computed from the
        ' flags. A full success removes the files through eliminarFilketos, stores the history and
        ' creates the adjustment. When no change succeeded, the buttons are re-enabled so the user
        ' can try again.
        If Ctrolgood = Val(lblitcontb.Text) Then
            MsgBox("Realizados (" & Ctrolgood & ") Cambio(s) de " & Val(lblitcontb.Text), 64, "Ajustes aplicados Satisfactoriamente")
            eliminarFilketos()
            If AlmacenarResultadodeProcesos("Hist" & dh) = True Then AlmacenarHistoricoLines("Hist" & dh)
            lblfuncion.Text = "Realizados (" & Ctrolgood & ") Cambio(s) de " & Val(lblitcontb.Text)
            AutOreport1()
        ElseIf Ctrolgood = 0 Then
            MsgBox("No se realizó Ningun Ajuste", 48, "Ajustes al Inventario")
            tlaplicar.Enabled = True : tlcancel.Enabled = True
            lblfuncion.Text = "No se realizó Ningun Ajuste"
        ElseIf Ctrolerror > 0 Then
            MsgBox("Realizados (" & Ctrolgood & ") Cambio(s) de " & Val(lblitcontb.Text) & vbNewLine & "Fallaron (" & Ctrolerror & ") Cambio(s), que no se aplicaron", 64, "No todos los Ajustes se Aplicaron")
            lblfuncion.Text = "Realizados (" & Ctrolgood & ") Cambio(s) de " & Val(lblitcontb.Text) & ", Fallaron (" & Ctrolerror & ") Cambio(s), que no se aplicaron"
            If AlmacenarResultadodeProcesos("Error" & dh) = True Then AlmacenarHistoricoLines("Error" & dh)
            tlaplicar.Enabled = True : tlcancel.Enabled = True
            AutOreport1()
        End If
        ' These lines run after every branch, so the busy flag is cleared and the history list is
        ' refreshed.
        inpross = False
        ListarHistorico()
    End Sub
    ''' <summary>
    ''' Sums the shortage quantity and cost of rows with status 200 only. If no shortage was
    ''' applied, nothing is created. Otherwise it takes the next "m" number from AumentarNumbers,
    ''' saves it through GuardaAutoConsumo, and creates one adjustment with those totals.
    ''' </summary>
    Private Sub AutOreport1()
        Dim excesi As Double
        Dim exben As Double
        Dim TCosExc As Double
        Dim TCosBen As Double
        For i = 0 To db1.Rows.Count - 1
            If CDbl(db1.Item(7, i).Value) > 0 And Val(db1.Item(22, i).Value) = 200 Then
                ' excesi accumulates column 7, which holds the shortage quantity, and TCosExc
                ' accumulates its cost from column 8.
                excesi += db1.Item(7, i).Value
                TCosExc += db1.Item(8, i).Value
            End If
        Next
        If excesi = 0 Then Exit Sub
        Dim lastfac As Integer
        lastfac = AumentarNumbers("m"c)
        GuardaAutoConsumo(lastfac)
        Dim modpag As String = "1"
        If Inst_CrearEditarAjusteAuto(lastfac, Main.lblfecaja.Text, "Ajuste por Recolección", "Realización fisica de Inventario ", NombreEmpresa.ToString, "admin", modpag, "Ajuste", "Dpto", 0, excesi, 0, TCosExc, "", YoSoy, UsuarioEnMemoriaTemporal, "", 0) = True Then MsgBox("¡Se ha creado un autoconsumo con el # (" & lastfac & ")!", 64, "Autoconsumo")
    End Sub

End Class
