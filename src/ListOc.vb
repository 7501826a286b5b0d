' Lists records of the ordencyr table and hands the chosen one to another form. Load, the filter
' menus and Enter in the search box all go through nbuscar, which picks otipo 1 or 0 from
' dondeestoy (set by Preparic) and calls FindOrdenes to rebuild the grid from the text in lblque
' and txtbuscar. Clicking or moving with the keys stores the current row in slrow. Enter or a
' double-click runs hacer, which sends that row's number to compraspro, OrdenC or RecepcInven
' according to Tag and then closes the list. Export and print both work from whatever the grid
' currently shows.
Imports TfhkaNet.IF.VE

Public Class ListOc
    ''' <summary>
    ''' Row index read by hacer; it only changes on Click or KeyUp, so Enter before either uses row
    ''' 0, the first row.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Set only by Preparic; nbuscar turns it into the otipo value sent to the query.
    ''' </summary>
    Dim dondeestoy As Short = 0 ' 1=estoy en recepcion previa, 0=estoy en ordenes de compras
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Dispose()
    End Sub
    ''' <summary>
    ''' Reads column 1 (Número) of row slrow, writes its numeric value into the target form's field,
    ''' then reads that field back with Val to call the loader. Tags "11" and "14" both fill
    ''' compraspro but load an order or a reception. Any other Tag loads nothing but still closes
    ''' the list, while an empty grid returns before closing.
    ''' </summary>
    Private Sub hacer()
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.Tag = "11" Then
            ' Val keeps the leading number only, so a cell "00123" is written as "123" and the
            ' order 123 is loaded.
            compraspro.txtnrordene.Text = Val(dbhistoric.Item(1, slrow).Value)
            compraspro.TraerOrdendeCompra(Val(compraspro.txtnrordene.Text))
        ElseIf Me.Tag = "12" Then
            OrdenC.Txtordensita.Text = Val(dbhistoric.Item(1, slrow).Value)
            OrdenC.AbrirOrdensitas(Val(OrdenC.Txtordensita.Text))
        ElseIf Me.Tag = "13" Then
            RecepcInven.lblordencompra.Text = Val(dbhistoric.Item(1, slrow).Value)

            RecepcInven.PrepararOrdenNro(Val(RecepcInven.lblordencompra.Text))
        ElseIf Me.Tag = "14" Then
            compraspro.txtnrordene.Text = Val(dbhistoric.Item(1, slrow).Value)
            compraspro.TraerOrdendeRecepcion(Val(compraspro.txtnrordene.Text))
        End If
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        ' Run once the double click has finished: Mono's grid still reads itself after its
        ' DoubleClick handlers return, and hacer closes and disposes the list.
        BeginInvoke(New MethodInvoker(AddressOf hacer))
    End Sub

    Private Sub dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If

        ' ChrW(13) is Enter; unlike the double-click, this calls hacer directly.
        If e.KeyChar = ChrW(13) Then
            hacer()
        End If
    End Sub

    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Reuses the exit menu handler so both ways of leaving close and dispose the form the same
        ' way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ListOc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Built from IDpais exactly as FindOrdenes builds its comparison string, so choosing this
        ' menu matches that branch.
        mnuporidprovee.Text = "Por " + IDpais.ToString + " proveedor"
        lblque.Text = "Por Aplicar"
        nbuscar()

    End Sub
    Private Function FindOrdenes(ByVal bfind As String, ByVal opcbuscas As String, ByVal nkey As Short) As Boolean
        dbhistoric.Rows.Clear()
        dbhistoric.Columns.Clear()
   
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Número")
        dbhistoric.Columns.Add(2, "Proveedor")
        dbhistoric.Columns.Add(3, IDpais.ToString)
        dbhistoric.Columns.Add(4, "ID Prov")
        dbhistoric.Columns.Add(5, "Status")
        dbhistoric.Columns.Add(6, "Moneda")
        dbhistoric.Columns.Add(7, "TipoDoc")
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 100
        dbhistoric.Columns(2).Width = 300
        dbhistoric.Columns(6).Visible = False
    

        ' On a failed connection the grid keeps only its headers and no query runs.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand is not local to this method, so parameters left from an earlier query would
        ' otherwise still be attached.
        MyCommand.Parameters.Clear()


        Dim sloque As String = ""

        If opcbuscas = "Por " + IDpais.ToString + " proveedor" Then
            ' Dots and dashes are stripped from the input here and from orifprov in SQL, and %
            ' makes it a prefix match: typing "J-1234" becomes "J1234%", which matches a stored
            ' "J-12345-6" whose stripped form is "J123456".
            bfind = Replace(Trim(bfind), ".", "")
            bfind = Replace(bfind, "-", "")
            sloque = " and replace(replace(orifprov,'-',''),'.','') like @bfind ORDER BY orifprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Por fecha" Then
            sloque = " and odate=@bfind ORDER BY odate asc"
            MyCommand.Parameters.AddWithValue("@bfind", FechaFormatedYMD(bfind) & "%")
        ElseIf opcbuscas = "Por ID proveedor" Then
            sloque = " and oidprov like @bfind ORDER BY onombreprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Por proveedor" Then
            sloque = " and onombreprov like @bfind ORDER BY onombreprov asc"
            MyCommand.Parameters.AddWithValue("@bfind", bfind & "%")
        ElseIf opcbuscas = "Totalmente aplicada" Then
            ' Status codes 2, 3 and 0 are the same values that decide the row colours below.
            sloque = " and ostatus=2 order by onombreprov asc"
        ElseIf opcbuscas = "Parcialmente aplicada" Then
            sloque = " and ostatus=3 order by onombreprov asc"
        ElseIf opcbuscas = "Por aplicar" Then
            sloque = " and ostatus=0 order by onombreprov asc"
        End If
        ' nkey is joined into the SQL as a number; the typed text only reaches the query through
        ' @bfind, and the status branches add no parameter.
        MyCommand.CommandText = "select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo=" & nkey & sloque & ";"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim esta As Boolean = False
            If MyData.Rows.Count > 0 Then
                dbhistoric.Rows.Clear()
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Val on the status text turns an empty value into 0.
                    Dim ns As Short = Val(MyData.Rows(i).Item("ostatus").ToString)

                    ' Dashes are removed from the RIF value only for display; the stored value is
                    ' unchanged.
                    dbhistoric.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("odate").ToString), MyData.Rows(i).Item("oidlist").ToString.ToUpper, MyData.Rows(i).Item("onombreprov").ToString.ToUpper, Replace(MyData.Rows(i).Item("orifprov").ToString, "-", ""), MyData.Rows(i).Item("oidprov").ToString, ns, MyData.Rows(i).Item("omoneda").ToString, MyData.Rows(i).Item("oidea").ToString)

                    If ns = 2 Then
                        ' Rows.Count - 1 is the row just added.
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightGreen)
                    ElseIf ns = 3 Then

                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightYellow)
                    End If
                Next
                esta = True
            End If
            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)
            Return esta
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        ' Nothing to export from an empty grid, so no dialog is shown.
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If
        '' Procedimiento para exportar   
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Informe "
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv" + _
            "| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim titulos As String = Me.Text
                ' Passes the window title as the report heading, CRLF and tab as the separators
                ' for whichever file the user named.
                If ExportarReporteS(dbhistoric, titulos, SaveFileDialog1.FileName, vbCrLf, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", vbExclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        
            If dbhistoric.Rows.Count = 0 Then
                Exit Sub
            End If
            imprimirtodos(True)
       
    End Sub
    ''' <summary>
    ''' Prints the grid with one entry per printed column in each array; wArrInt picks grid columns
    ''' 0, 1, 3, 4 and 5, so the provider name in column 2 is not among them.
    ''' </summary>
    Sub imprimirtodos(ByVal iNorma As Boolean)
        Dim clamarc As Boolean = False
        Dim MyOpcionesPrint As New OpcionPrint
        Dim wArrInt() As Integer
        Dim wArrIntW() As Integer
        Dim wArrIntW2() As Integer
        Dim wArrInt3() As Integer
        wArrInt = {0, 1, 3, 4, 5}
        wArrIntW = {100, 100, 300, 100, 100}
        wArrIntW2 = {100, 100, 300, 100, 100}
        wArrInt3 = {0, 0, 0, 0, 0}
        Dim wArrayString() As String = {"", "", "", "", ""}
        Dim wArrIntV() As Integer = {100, 100, 300, 100, 100}
        ' RowCount - 1 is the index of the last grid row.
        MyOpcionesPrint.MadeReportPrinted(iNorma, dbhistoric, dbhistoric.RowCount - 1, Text, "", 8, 9, clamarc,
                                          wArrInt, wArrIntW, wArrIntW2, wArrInt3, wArrayString, wArrIntV, 0, True)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Filters that need no text disable the search box and search at once; the text filters
        ' below only set the label and focus the box, and the search waits for Enter in txtbuscar.
        txtbuscar.Enabled = False
        lblque.Text = "No filtrar"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por fecha"
        txtbuscar.Focus()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por proveedor"
        txtbuscar.Focus()
    End Sub

    Private Sub PorVendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuporidprovee.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por " + IDpais.ToString + " proveedor"
        txtbuscar.Focus()
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ChrW(13) Then

            nbuscar()
        End If
    End Sub

    ''' <summary>
    ''' Title and otipo follow dondeestoy: 1 lists previous receptions, any other value lists
    ''' purchase orders. The result of FindOrdenes is not checked, so an empty search simply leaves
    ''' an empty grid.
    ''' </summary>
    Sub nbuscar()
        If dondeestoy = 1 Then
            Me.Text = "Listado de Recepciones Previas"
            FindOrdenes(txtbuscar.Text, lblque.Text, 1)
        Else
            Me.Text = "Listado de Ordenes de Compras"
            FindOrdenes(txtbuscar.Text, lblque.Text, 0)
        End If

    End Sub

    Private Sub PorIdProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorIdProveedorToolStripMenuItem.Click
        txtbuscar.Enabled = True
        txtbuscar.Text = ""
        lblque.Text = "Por ID proveedor"
        txtbuscar.Focus()
    End Sub
    ''' <summary>
    ''' Only stores the mode and title; it does not search. The first search runs in Load, so this
    ''' must be called before the form is shown for that search to use the right otipo.
    ''' </summary>
    Friend Sub Preparic(ByVal ntipo As Short)
        dondeestoy = ntipo
        If dondeestoy = 1 Then
            Me.Text = "Listado de Recepciones Previas"

        Else
            Me.Text = "Listado de Ordenes de Compra"
        End If

    End Sub

    Private Sub MostrarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarTodoToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Mostrar Todo"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    ''' <summary>
    ''' The label text must match the string compared in FindOrdenes exactly, including case, for
    ''' the ostatus=0 filter to apply.
    ''' </summary>
    Private Sub PorAplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorAplicarToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Por aplicar"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    Private Sub ParcialmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParcialmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Parcialmente aplicada"
        txtbuscar.Text = ""
        nbuscar()
    End Sub

    Private Sub TotalmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False
        lblque.Text = "Totalmente aplicada"
        txtbuscar.Text = ""
        nbuscar()
    End Sub
End Class
