' Lists the collected "*.csa" files whose names begin with "Pro" from the temporary folder, loads
' each semicolon-separated file into the db2 grid, and runs a batch pass over all of them against
' the product inventory. When a file is loaded, its location field sets the working location label
' if none is set yet. tlstar_Click then skips any file whose location differs, loads the general
' inventory once, and passes each accepted file to SupPrepara. FindProductHere records the gap
' between a given quantity and the stored stock total in db1. ToAplic writes a quantity back to
' the column that matches the location label. The steps share state through lblubicac,
' lblfilesgetis and EllugarGeti.
Imports System.IO
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub scanpalm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Returns False when the code is empty, when the connection fails (Exit Function leaves the
    ''' default False), when no product matches, or when the query throws. If the product is found
    ''' but its total equals exist1, no row is added and the function still returns True.
    ''' </summary>
    Private Function FindProductHere(bfind As String, exist1 As Double) As Boolean
        Dim newexist As Double
        Dim CtoLast As Double
        If bfind = "" Then Exit Function


        ' Single quotes are stripped because the code is placed directly inside a quoted SQL
        ' literal below.
        bfind = Replace(bfind, "'", "")

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        MyData = New DataTable

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido,pmedida, pventa1" & " FROM productos where pcode ='" & bfind & "' and pden <> 1"

        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The stock total adds pexiste, the three deposit columns and pcomprometido. For
                ' example, 5+3+0+2+0 gives 10.
                newexist = Reemplazardecimales(MyData.Rows(0)("pexiste").ToString) + Reemplazardecimales(MyData.Rows(0)("pdeposito1").ToString) + Reemplazardecimales(MyData.Rows(0)("pdeposito2").ToString) + Reemplazardecimales(MyData.Rows(0)("pdeposito3").ToString) + Reemplazardecimales(MyData.Rows(0)("pcomprometido").ToString)

                CtoLast = Reemplazardecimales(MyData.Rows(0)("pcosto").ToString)
                Dim addx As Double
                Dim newezt As Double
                newezt = Reemplazardecimales(MyData.Rows(0)("pventa1").ToString)
                ' The difference goes into the fourth db1 column when the stored total is larger
                ' and into the third when it is smaller. For example, a total of 12 against exist1
                ' of 10 gives addx 2, and the valued amount is pcosto*2.
                If newexist > exist1 Then
                    addx = newexist - exist1
                    db1.Rows.Add(bfind, MyData.Rows(0)("pdescribe").ToString, 0, My_Formati(addx, decTot, 0), "0", CtoLast, My_Formati(CtoLast * addx, decTot, 0), newezt, MyData.Rows(0)("pmedida").ToString)
                ElseIf newexist < exist1 Then
                    addx = exist1 - newexist
                    db1.Rows.Add(bfind, MyData.Rows(0)("pdescribe").ToString, My_Formati(addx, decTot, 0), 0, "0", CtoLast, My_Formati(CtoLast * addx, decTot, 0), newezt, MyData.Rows(0)("pmedida").ToString)
                End If

                CN_Close(CoN)
                Return True
            Else
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only CantFaltan and TotalFalta are used when CantFaltan is positive. Otherwise only
    ''' CantSobran and TotalSobra are used. The result is True only if the chosen write succeeds.
    ''' </summary>
    Private Function ToAplic(laidenti As String, CantSobran As Double, TotalSobra As Double, CantFaltan As Double, TotalFalta As Double) As Boolean
        Dim posDeth As String
        ' The location code defaults to "EX" and becomes D1, D2 or D3 only for the exact "Deposito
        ' N" label texts. Set_AutoconsumoProducts signals success by returning 1.
        If CantFaltan > 0 Then
            posDeth = "EX"
            If lblubicac.Text = "Deposito 1" Then
                posDeth = "D1"
            ElseIf lblubicac.Text = "Deposito 2" Then
                posDeth = "D2"
            ElseIf lblubicac.Text = "Deposito 3" Then
                posDeth = "D3"
            End If
            Dim Insertas As Stock = New Stock
            Dim xStockUP As Integer = Insertas.Set_AutoconsumoProducts(laidenti, CantFaltan, TotalFalta, posDeth, "0")
            If xStockUP = 1 Then

                Return True
            Else
                Return False
            End If
        Else
            ' The assignment is built as "column=column" so that appending "+quantity" gives an
            ' increment. For example, Deposito 1 with 5 becomes "pdeposito1=pdeposito1+5".
            posDeth = "pexiste=pexiste"
            If lblubicac.Text = "Deposito 1" Then
                posDeth = "pdeposito1=pdeposito1"
            ElseIf lblubicac.Text = "Deposito 2" Then
                posDeth = "pdeposito2=pdeposito2"
            ElseIf lblubicac.Text = "Deposito 3" Then
                posDeth = "pdeposito3=pdeposito3"
            End If
            ' Backslashes and quotes in the code are escaped so it can sit inside the quoted WHERE
            ' literal.
            Dim codigoSql As String = Replace(Replace(laidenti, "\", "\\"), "'", "''")
            ' Commas in the numbers are replaced with dots because a culture with a decimal comma
            ' would otherwise break the SQL. For example, 2,5 is written as 2.5.
            If CrearVarios("UPDATE productos SET " & posDeth & "+" & Replace(CantSobran, ",", ".") & ",pentradasx=pentradasx+" & Replace(CantSobran, ",", ".") & ",ptotalentradas=ptotalentradas+" & Replace(TotalSobra, ",", ".") & " WHERE pcode ='" & codigoSql & "';", 0) Then
                Dim historialM As Stock = New Stock
                ' se anota el movimiento de historial
                historialM.HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laidenti, "Entrada x Ajuste", "", CantSobran, TotalSobra, 0, 0)
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Private Sub scanpalm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While inpross is set, the close is cancelled so a running operation cannot be cut short.
        If inpross Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", vbExclamation, "Salir del Módulo")
            e.Cancel = True
        Else
            Me.Dispose()
        End If
    End Sub

    Private Sub scanpalm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblfuncion.BackColor = MyColorDordaBex
        Me.Text = "Administrador de Datos Recolectados"
        ' The file list must be built first, because the toolbar start button is enabled only when
        ' lblfilesgetis reports at least one file.
        mostrarFiles(TempRuta)
        Me.Location = New Point(4, 7)
        If Val(lblfilesgetis.Text) > 0 Then tlstar.Enabled = True
        PrepdatamainInicia()
        ListarHistorico()
    End Sub
    ''' <summary>
    ''' Creates the folder if it is missing, so a first run shows zero files instead of failing. Any
    ''' exception clears the list and resets the count to 0.
    ''' </summary>
    Public Sub mostrarFiles(ByVal dataChet As String)
        list1.Items.Clear()
        Dim x As System.IO.FileInfo
        Try
            If My.Computer.FileSystem.DirectoryExists(dataChet) = False Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If
            Dim intCount As Integer = 0
            For Each strFile As String In My.Computer.FileSystem.GetFiles(dataChet, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.csa")
                x = New System.IO.FileInfo(strFile)
                ' Only files whose name starts with "Pro" are listed. Other .csa files in the
                ' folder are ignored.
                If Microsoft.VisualBasic.Left(x.Name, 3) = "Pro" Then
                    list1.Items.Add(x.Name)
                End If
            Next

            lblfilesgetis.Text = list1.Items.Count
            lblfuncion.Text = "Encontrados " & lblfilesgetis.Text & " Archivos de Recolección para procesar..... "
        Catch ex As Exception
            list1.Items.Clear()
            lblfilesgetis.Text = list1.Items.Count
            lblfuncion.Text = "No se pudieron listar los Archivos de Recolección"
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al recuperar archivos")
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Showhelp1("adminrecolect", "")
    End Sub

    Private Sub list1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles list1.SelectedIndexChanged
        ' The item name is appended directly to TempRuta, so that path must already end with a
        ' separator. Tab index 1 shows the loaded file.
        Dim iloops As Boolean = CargarDattaFiles(TempRuta & list1.SelectedItem)
        If iloops = True Then
            lblnfilet.Text = list1.SelectedItem
            TabControl1.SelectTab(1)
        Else
            MsgBox("¡Archivo no encontrado!", MsgBoxStyle.Exclamation, "Error al recuperar archivo")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the db2 columns and rows on every call and zeroes the totals before reading. Each
    ''' line must have at least seven fields (indices 0 to 6); a shorter line raises an exception,
    ''' and the function returns False.
    ''' </summary>
    Private Function CargarDattaFiles(ByVal nfilen) As Boolean
        'Listar los productos del archivo CSA
        db2.Columns.Clear()
        db2.Columns.Add(0, "Código")
        db2.Columns.Add(1, "Producto")
        db2.Columns.Add(2, "Recolectado")
        db2.Columns.Add(3, "ID Dep.")
        db2.Columns.Add(4, "ID S-Dep.")
        db2.Columns.Add(5, "Ubicación")
        db2.Columns.Add(6, "Extras")
        db2.Columns(0).Width = 100
        db2.Columns(1).Width = 250
        db2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Rows.Clear()
        Suma_TotalProds()
        Dim SocLin As String

        SocLin = nfilen

        If Not My.Computer.FileSystem.FileExists(SocLin) Then
            Return False
        Else
            Try
                FileOpen(1, SocLin, OpenMode.Input)
                While Not EOF(1)
                    Dim pizcali(8) As String


                    ' Split replaces the preallocated array, so the array's size comes from the
                    ' line itself and not from the declaration.
                    pizcali = Split(LineInput(1), ";")



                    ' The location label is set only while it still reads "Sin Ubicación", so the
                    ' first file loaded fixes it for all later files.
                    If lblubicac.Text = "Sin Ubicación" Then
                        DevUbica(Val(pizcali(5)))
                    End If
                    ' EllugarGeti is overwritten on every line, so after the loop it holds the
                    ' location of the file's last line. A non-numeric field gives 0.
                    EllugarGeti = Val(pizcali(5))
                    db2.Rows.Add(pizcali(0), pizcali(1), pizcali(2), pizcali(3), pizcali(4), pizcali(5), pizcali(6))

                End While
                FileClose(1)
                Suma_TotalProds()
                Return True
            Catch ex As Exception
                FileClose(1)
                Return False
            Finally
                FileClose(1)
            End Try


        End If
    End Function

    ''' <summary>
    ''' Maps 1, 2 and 3 to the deposit labels. Any other value, including 0, maps to "Existencia
    ''' Local".
    ''' </summary>
    Private Sub DevUbica(ilo As Short)
        If ilo = 1 Then
            lblubicac.Text = "Deposito 1"
        ElseIf ilo = 2 Then
            lblubicac.Text = "Deposito 2"
        ElseIf ilo = 3 Then
            lblubicac.Text = "Deposito 3"
        Else
            lblubicac.Text = "Existencia Local"
        End If
    End Sub
    Private Sub Suma_TotalProds()
        Dim i As Integer
        Dim temptot As Double
        For i = 0 To db2.Rows.Count - 1
            ' Cells in the quantity column that are not numeric are skipped rather than raising an
            ' error.
            If IsNumeric(db2.Item(2, i).Value) Then temptot = temptot + CDbl(db2.Item(2, i).Value)
        Next
        lblitemmax.Text = db2.RowCount
        lbltotalcant.Text = My_Formati(temptot, 3, 1)
    End Sub

    Private Sub tlstar_Click(sender As Object, e As EventArgs) Handles tlstar.Click
        Dim lastNstatus As Short = MsgBox("¿Desea vincular los " & lblfilesgetis.Text & " Archivos Recolectados previamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Iniciar Conversión/fusión de Archivos")
        ' A return value of 7 is the No answer of the Yes/No box, which aborts the run.
        If lastNstatus = 7 Then Exit Sub
        TabControl1.SelectTab(0)
        Dim itismal As Integer = 0
        Dim otrone As Integer = 0

        lblfuncion.Text = "Preparando Procesos..... "
        li1.Text = "Sin Resultados aun"
        li1.Tag = 0
        li2.Text = "Sin Resultados aun"
        li2.Tag = 0
        li3.Text = "Sin Resultados aun"
        li3.Tag = 0
        li4.Text = "Sin Resultados aun"
        li4.Tag = 0
        dbresult.Rows.Clear()

        Dim i As Integer
        Dim filTurn As Boolean
        Dim mainCargado As Boolean = False
        For i = 0 To list1.Items.Count - 1
            Dim iloops As Boolean = CargarDattaFiles(TempRuta & list1.Items(i))
            If iloops = True Then
                lblnfilet.Text = list1.Items(i)
                'Listar los productos del archivo CSA
                filTurn = False
                ' The file's last-line location is compared with the label fixed by the first
                ' file. For example, if the label is "Deposito 2" and EllugarGeti is 1, the file
                ' is flagged and not prepared. With any label outside these four texts, the file
                ' is never flagged.
                If lblubicac.Text = "Deposito 1" And EllugarGeti <> 1 Then
                    filTurn = True
                    itismal = itismal + 1
                ElseIf lblubicac.Text = "Deposito 2" And EllugarGeti <> 2 Then
                    filTurn = True
                ElseIf lblubicac.Text = "Deposito 3" And EllugarGeti <> 3 Then
                    filTurn = True
                ElseIf lblubicac.Text = "Existencia Local" And EllugarGeti <> 0 Then
                    filTurn = True
                End If

                Dim stopea As Boolean = False
                ' General inventory is queried once, on the first file that loads.
                If Not mainCargado Then
                    If CargarDataMainAll() = False Then
                        MsgBox("¡No se pudo Consultar el inventario general!", MsgBoxStyle.Exclamation, "Error al consultar la fuente de Datos")
                        stopea = True
                        Exit For
                    End If
                    mainCargado = True
                End If

                If filTurn = True Then
                    itismal = itismal + 1
                    MsgBox("¡El archivo " & list1.Items(i) & ", No tiene la misma ubicación de " & lblubicac.Text & "!")
                Else
                    If SupPrepara() Then
                        otrone = otrone + 1
                    End If

                End If
            End If
        Next i
        Sumar_AllTotalProds()
        ' The run counts as successful only if every listed file loaded, matched the location, and
        ' passed SupPrepara. One skipped file enables no apply or cancel buttons.
        If otrone = list1.Items.Count Then
            MsgBox("¡Se procesaron todos los archivos de Recolección Satisfactoriamente!", vbInformation, "Proceso Satisfactorio")
            tlaplicar.Enabled = True
            tlcancel.Enabled = True
            tlstar.Enabled = False
            Pb1.Maximum = 100
            Pb1.Value = 100
            lblfuncion.Text = "Se procesaron los archivos y se reconocieron " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos para modificar"
        Else
            MsgBox("¡Error al procesar los archivos de recolección!", MsgBoxStyle.Exclamation, "Error al recuperar")
            lblfuncion.Text = "Error al procesar las revisiones"
        End If
        ' itishistoric is cleared on both the success and the failure path.
        itishistoric = False

    End Sub


End Class
