''' <summary>
''' A form that lets the user browse dish types, departments or sub-departments as a grid of picture
''' tiles, open the products of a chosen tile, and pass the chosen product and quantity to another
''' screen's search-and-add routine. The three level labels set dondeEstoyAhorita and rebuild the
''' grid. Each tile's Tag holds pipe-joined data, and ItemContorno_Click passes it to AccionesAqui.
''' AccionesAqui uses ReadyProductsX to decide whether a click loads products or selects a product.
''' GlobalUbica, set through PreparaEspacio, picks whether the product goes to ventas or
''' AutoPagoPedido, and LockCtrls keeps the quantity and add buttons disabled until a product has
''' been found.
''' </summary>
Public Class BuscaFacil
    Private Nuppe As Integer
    Private MyBotSelect() As Button
    Private MyBotonCito As Button
    Private accion1 As Integer
    ''' <summary>
    ''' Current browse level: 0 dish types, 1 departments (ltipolinea=0), 2 sub-departments
    ''' (ltipolinea=1); CargarProductos also uses it to choose the product column it filters on.
    ''' </summary>
    Private dondeEstoyAhorita As Byte = 0
    ''' <summary>
    ''' Grid state: 1 after a category grid is built, so a tile click loads products; 2 after a
    ''' product grid is built, so a tile click selects a product; 0 makes the next click reload the
    ''' current level's categories.
    ''' </summary>
    Private ReadyProductsX As Byte = 0
    ''' <summary>
    ''' Target screen: 0 sends products to ventas, 1 to AutoPagoPedido; any other value makes
    ''' AccionLocalItems and btnadd_Click do nothing.
    ''' </summary>
    Private GlobalUbica As Byte = 0
    ''' <summary>
    ''' Called by the opener to choose the target screen; without it the default 0 sends products to
    ''' ventas.
    ''' </summary>
    Friend Sub PreparaEspacio(ByVal llamadaGlobal As Byte)
        GlobalUbica = llamadaGlobal
    End Sub

    ''' <summary>
    ''' dc(0) is the product code from the tile Tag; it is written into the target's search box and
    ''' the target's own search runs. An empty lblfind on the target afterwards means nothing was
    ''' found, so the controls stay locked; otherwise the description is cut to 50 characters and
    ''' shown with currency and formatted price.
    ''' </summary>
    Sub AccionLocalItems(ndatoas As String)
        Dim dc() As String = ndatoas.Split("|")
        If GlobalUbica = 0 Then
            ventas.txtsearch.Text = dc(0)
            ventas.BuscaPorProductos(dc(0))
            ventas.txtcant.Text = 1
            If ventas.lblfind.Text = "" Then Exit Sub
            lblFind.Text = Strings.Left(ventas.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(CDbl(ventas.TxtPrecio.Text), decTot, 1)
            LockCtrls(True)
            btnadd.Focus()
        ElseIf GlobalUbica = 1 Then
            AutoPagoPedido.TxtSearch.Text = dc(0)
            AutoPagoPedido.txtcant.Text = 1
            ' Runs the search with False to load the product; btnadd_Click later calls the same
            ' routine with True after writing the chosen quantity.
            AutoPagoPedido.EjecutarTxtSearckProcess(False)
            If AutoPagoPedido.lblfind.Text = "" Then Exit Sub
            lblFind.Text = Strings.Left(AutoPagoPedido.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(CDbl(AutoPagoPedido.txtprecio.Text), decTot, 1)
            LockCtrls(True)
            btnadd.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Locking the controls and resetting the quantity before any branch means a product selected
    ''' earlier cannot be added once another tile is clicked, until the new lookup succeeds.
    ''' </summary>
    Private Sub AccionesAqui(ndatoas As String)
        LockCtrls(False)
        txtcant.Text = 1
        If ReadyProductsX = 1 Then
            CargarProductos(ndatoas)
        ElseIf ReadyProductsX = 2 Then
            AccionLocalItems(ndatoas)
        Else
            Select Case dondeEstoyAhorita
                Case 0
                    CargarTipodePlatos()
                Case 1
                    CargarDepartamentos()
                Case 2
                    CargarSubDepartamentos()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The controls are copied to an array before Clear because disposing them while enumerating
    ''' the live collection would change it under the loop. Images loaded with Image.FromFile keep
    ''' their file locked until disposed, so each tile's PictureBox image is released first. Row and
    ''' column styles are cleared because every loader adds its own.
    ''' </summary>
    Sub CleanControlPPal()
        TblContornosPrincipal.RowCount = 0
        Dim viejos(TblContornosPrincipal.Controls.Count - 1) As Control
        TblContornosPrincipal.Controls.CopyTo(viejos, 0)
        TblContornosPrincipal.Controls.Clear()
        For Each viejo As Control In viejos
            For Each hijo As Control In viejo.Controls
                If TypeOf hijo Is PictureBox AndAlso CType(hijo, PictureBox).Image IsNot Nothing Then CType(hijo, PictureBox).Image.Dispose()
            Next
            viejo.Dispose()
        Next
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()
    End Sub
    ''' <summary>
    ''' Builds eleven fixed tiles with codes 0 to 10, titled through DevClasificaDishSTR. The path
    ''' "RIMdepartx" is a marker that makes CrearItemInterno use the embedded departx resource.
    ''' </summary>
    Private Sub CargarTipodePlatos()

        CleanControlPPal()
        Dim listItem As New List(Of DatosItemsLocal)
        Me.Text = "Tipos de Platos"
        Dim iix As Integer = 0
        For iix = 0 To 10
            listItem.Add(New DatosItemsLocal With {.Codigo = iix, .Titulo = DevClasificaDishSTR(iix), .RutaImagen = "RIMdepartx"})
        Next
        Dim totalItems As Integer = listItem.Count
        Dim itemsPerRow As Integer = 4
        ' Rounds up so a partial last row still gets a row: 11 items / 4 = 2.75, giving 3 rows;
        ' item 9 lands at column 9 Mod 4 = 1, row 9 \ 4 = 2. RowCount gets one extra row with no
        ' style.
        Dim totalRows As Integer = CInt(Math.Ceiling(totalItems / itemsPerRow))
        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = totalRows + 1
        For n As Integer = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23))
        Next
        For i As Integer = 0 To totalRows - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80))
        Next
        If totalItems > 0 Then
            ' Value is set to the item index, so Maximum is the last index; with no items the loop
            ' does not run and Maximum is left as it was.
            Pb1.Maximum = totalItems - 1
        End If
        For i As Integer = 0 To totalItems - 1
            Dim itemControl As TableLayoutPanel = CrearItemInterno(listItem(i))
            Dim columnIndex As Integer = i Mod itemsPerRow
            Dim rowIndex As Integer = i \ itemsPerRow

            TblContornosPrincipal.Controls.Add(itemControl, columnIndex, rowIndex)
            Pb1.Value = i
            ' Repainting after each tile lets the progress bar move while the grid is filled
            ' synchronously.
            Refresh()
        Next
        ' RowCount was set to totalRows + 1, so it is at least 1 here, and the next tile click
        ' loads products.
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
        Dim itemwidth As Integer = 80
        Dim itemheigth As Integer = totalRows * itemwidth
    End Sub
    ''' <summary>
    ''' Loads department rows from mlinea. If the connection fails, the grid is left empty after
    ''' clearing and ReadyProductsX keeps its previous value. Tile images are read from
    ''' RCust\Icount\dep&lt;code&gt;.jpg under the company folder.
    ''' </summary>
    Private Sub CargarDepartamentos()
        CleanControlPPal()
        Dim listItem As New List(Of DatosItemsLocal)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Me.Text = "Departamentos"
        ' MyData, MyCommand, MyAdapter and CoN are shared objects; CoN is closed on both the
        ' success and the error path.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=0 order by llinea asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim acodigo As String
                Dim atipo As String
                Dim adescripcion As String
                For i As Integer = 0 To MyData.Rows.Count - 1
                    acodigo = MyData.Rows(i)("lcodigo").ToString()
                    atipo = "Departamentos"
                    adescripcion = MyData.Rows(i)("llinea").ToString()
                    listItem.Add(New DatosItemsLocal With {.Codigo = acodigo, .Titulo = adescripcion, .Depart = atipo, .RutaImagen = RutaMain.ToString & EmpFolder & "RCust\Icount\dep" & acodigo & ".jpg"})
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Dim totalItems As Integer = listItem.Count
        Dim itemsPerRow As Integer = 4
        Dim totalRows As Integer = CInt(Math.Ceiling(totalItems / itemsPerRow))
        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = totalRows + 1
        For n As Integer = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23))
        Next
        For i As Integer = 0 To totalRows - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80))
        Next
        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If

        For i As Integer = 0 To totalItems - 1
            Dim itemControl As TableLayoutPanel = CrearItemInterno(listItem(i))
            Dim columnIndex As Integer = i Mod itemsPerRow
            Dim rowIndex As Integer = i \ itemsPerRow

            TblContornosPrincipal.Controls.Add(itemControl, columnIndex, rowIndex)
            Pb1.Value = i
            Refresh()
        Next
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
        Dim itemwidth As Integer = 80
        Dim itemheigth As Integer = totalRows * itemwidth
    End Sub
    ''' <summary>
    ''' Same as CargarDepartamentos but for rows with ltipolinea=1. Depart is still set to
    ''' "Departamentos", and images use the same dep&lt;code&gt;.jpg naming.
    ''' </summary>
    Private Sub CargarSubDepartamentos()
        CleanControlPPal()
        Dim listItem As New List(Of DatosItemsLocal)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Me.Text = "Sub-Departamentos"
        MyData = New DataTable
        MyCommand.Connection = CoN

        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=1 order by llinea asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim acodigo As String
                Dim atipo As String
                Dim adescripcion As String
                For i As Integer = 0 To MyData.Rows.Count - 1
                    acodigo = MyData.Rows(i)("lcodigo").ToString()
                    atipo = "Departamentos"
                    adescripcion = MyData.Rows(i)("llinea").ToString()
                    listItem.Add(New DatosItemsLocal With {.Codigo = acodigo, .Titulo = adescripcion, .Depart = atipo, .RutaImagen = RutaMain.ToString & EmpFolder & "RCust\Icount\dep" & acodigo & ".jpg"})
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Dim totalItems As Integer = listItem.Count
        Dim itemsPerRow As Integer = 4
        Dim totalRows As Integer = CInt(Math.Ceiling(totalItems / itemsPerRow))
        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = totalRows + 1
        For n As Integer = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23))
        Next
        For i As Integer = 0 To totalRows - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80))
        Next
        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If
        For i As Integer = 0 To totalItems - 1
            Dim itemControl As TableLayoutPanel = CrearItemInterno(listItem(i))
            Dim columnIndex As Integer = i Mod itemsPerRow
            Dim rowIndex As Integer = i \ itemsPerRow

            TblContornosPrincipal.Controls.Add(itemControl, columnIndex, rowIndex)
            Pb1.Value = i
            Refresh()
        Next
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
        Dim itemwidth As Integer = 80
        Dim itemheigth As Integer = totalRows * itemwidth
    End Sub

    ''' <summary>
    ''' Loads the products of the clicked category. The grid is cleared before the empty-input
    ''' check, so an empty Tag leaves an empty grid.
    ''' </summary>
    Private Sub CargarProductos(ndatoas As String)
        CleanControlPPal()
        If ndatoas = "" Then Exit Sub
        Dim dc() As String = ndatoas.Split("|")
        Dim listItem As New List(Of DatosItemsLocal)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Me.Text = "Productos a Incluir"
        Dim siact As String = ""
        ' The level picks the filter column; Val turns dc(0) into a number, so the SQL gets only
        ' digits and non-numeric text becomes 0. For example, clicking department tile "12" gives
        ' " where pdepaid=12".
        Select Case dondeEstoyAhorita
            Case 0
                siact = " where pdisc=" & Val(dc(0))
            Case 1
                siact = " where pdepaid=" & Val(dc(0))
            Case 2
                siact = " where plinid=" & Val(dc(0))
        End Select
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe,pdepartamento FROM productos" & siact & " order by pdescribe asc"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim acodigo As String
                Dim atipo As String
                Dim adescripcion As String
                For i As Integer = 0 To MyData.Rows.Count - 1
                    acodigo = MyData.Rows(i)("pcode").ToString()
                    atipo = MyData.Rows(i)("pdescribe").ToString()
                    adescripcion = MyData.Rows(i)("pdepartamento").ToString()
                    ' Product images come from Data\<pcode>.jpg; the product code becomes field 0
                    ' of the Tag, which AccionLocalItems reads.
                    listItem.Add(New DatosItemsLocal With {.Codigo = acodigo, .Titulo = atipo, .Depart = adescripcion, .RutaImagen = RutaMain.ToString & EmpFolder & "Data\" & acodigo & ".jpg"})
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Dim totalItems As Integer = listItem.Count
        Dim itemsPerRow As Integer = 4
        Dim totalRows As Integer = CInt(Math.Ceiling(totalItems / itemsPerRow))
        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = totalRows + 1
        For n As Integer = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23))
        Next
        For i As Integer = 0 To totalRows - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80))
        Next
        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If
        For i As Integer = 0 To totalItems - 1
            Dim itemControl As TableLayoutPanel = CrearItemInterno(listItem(i))
            Dim columnIndex As Integer = i Mod itemsPerRow
            Dim rowIndex As Integer = i \ itemsPerRow

            TblContornosPrincipal.Controls.Add(itemControl, columnIndex, rowIndex)
            Pb1.Value = i
            Refresh()
        Next
        ' Marks the grid as products, so the next tile click goes to AccionLocalItems instead of
        ' loading another product list.
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 2
        End If
        Dim itemwidth As Integer = 80
        Dim itemheigth As Integer = totalRows * itemwidth
    End Sub

    ''' <summary>
    ''' Builds one tile: a single-row, two-column panel with the picture in the left 25% and the
    ''' title in the right 75%. The panel, picture and label all use ItemContorno_Click, so a click
    ''' anywhere on the tile works.
    ''' </summary>
    Private Function CrearItemInterno(datos As DatosItemsLocal) As TableLayoutPanel
        Dim item As New TableLayoutPanel
        item.Dock = DockStyle.Fill
        item.GrowStyle = TableLayoutPanelGrowStyle.FixedSize
        item.ColumnCount = 2
        item.RowCount = 1
        item.BorderStyle = BorderStyle.FixedSingle
        item.Margin = New Padding(5)
        item.BackColor = Color.FromArgb(245, 245, 245)


        item.ColumnStyles.Clear()
        item.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))
        item.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 75))

        item.RowStyles.Clear()
        item.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

        ' Tag format is Codigo|Depart|Titulo|RutaImagen; the consumers only read field 0.
        item.Tag = datos.Codigo & "|" & datos.Depart & "|" & datos.Titulo & "|" & datos.RutaImagen
        AddHandler item.Click, AddressOf ItemContorno_Click

        Dim pic As New PictureBox
        pic.Dock = DockStyle.Fill
        pic.SizeMode = PictureBoxSizeMode.Zoom
        Dim exi As Boolean = False
        ' An image file that exists is loaded. A missing file gets the embedded resource if the
        ' path is the "RIMdepartx" marker, or a gray background otherwise. A file that fails to
        ' load also gets the gray background.
        If My.Computer.FileSystem.FileExists(datos.RutaImagen) Then
            exi = True
        End If
        Try
            If exi Then
                pic.Image = Image.FromFile(datos.RutaImagen)
            Else
                If datos.RutaImagen = "RIMdepartx" Then
                    pic.Image = My.Resources.departx
                Else
                    pic.BackColor = Color.Gray
                End If
            End If
        Catch ex As Exception
            pic.BackColor = Color.Gray
        End Try
        AddHandler pic.Click, AddressOf Me.ItemContorno_Click

        Dim AjustFontSize As Single
        Dim lblDepartamento As New Label
        lblDepartamento.Text = datos.Titulo
        lblDepartamento.Dock = DockStyle.Fill
        lblDepartamento.TextAlign = ContentAlignment.MiddleLeft
        AjustFontSize = 10.0!
        ' Sets size 11 while keeping the label's default font family and style.
        lblDepartamento.Font = New Font(lblDepartamento.Font.FontFamily, 11, lblDepartamento.Font.Style)
        lblDepartamento.Padding = New Padding(5, 0, 0, 0)
        lblDepartamento.BackColor = item.BackColor
        AddHandler lblDepartamento.Click, AddressOf Me.ItemContorno_Click
        item.Controls.Add(pic, 0, 0)
        item.Controls.Add(lblDepartamento, 1, 0)
        Return item
    End Function

    ''' <summary>
    ''' A click can come from the picture or the label, so the handler walks up the parent chain to
    ''' the first TableLayoutPanel that has a Tag, which is the tile. Its Tag drives AccionesAqui.
    ''' </summary>
    Private Sub ItemContorno_Click(sender As Object, e As EventArgs)
        Dim ayuda As String = ""
        Dim actual As Control = CType(sender, Control)
        Dim Nresult As TableLayoutPanel = Nothing
        While actual IsNot Nothing
            If TypeOf actual Is TableLayoutPanel AndAlso actual.Tag IsNot Nothing Then
                Nresult = CType(actual, TableLayoutPanel)
                Exit While
            End If
            actual = actual.Parent
        End While
        If Nresult IsNot Nothing Then
            ayuda = Nresult.Tag
            AccionesAqui(ayuda)
        End If
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Decreases the quantity but never below 1; non-numeric text is reset to 1 first. Nothing
    ''' happens until a product has been found.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnleft.Click
        If lblFind.Text = "" Then Exit Sub
        If IsNumeric(txtcant.Text) = False Then txtcant.Text = 1
        If Val(txtcant.Text) <= 1 Then Exit Sub
        ' Relies on implicit string-to-number conversion on the Text property.
        txtcant.Text -= 1
    End Sub

    ''' <summary>
    ''' Increases the quantity up to 1000: at 999 it becomes 1000, and at 1000 it stops.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnright.Click
        If lblFind.Text = "" Then Exit Sub
        If IsNumeric(txtcant.Text) = False Then txtcant.Text = 1
        If Val(txtcant.Text) >= 1000 Then Exit Sub
        txtcant.Text += 1
    End Sub

    ''' <summary>
    ''' A negative quantity is reset to 1 and still added, while zero cancels. The quantity goes to
    ''' the target screen, whose add routine runs, and then this form resets: quantity 1, controls
    ''' locked, lblFind cleared so the quantity buttons and add stop working until the next product
    ''' is found.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If lblFind.Text = "" Then Exit Sub
        If Val(txtcant.Text) < 0 Then txtcant.Text = 1
        If Val(txtcant.Text) = 0 Then Exit Sub
        Dim cans As Double = txtcant.Text
        If GlobalUbica = 0 Then
            ventas.txtcant.Text = cans
            ventas.ProMaked(True)
            ' Short fixed pause after the target's add routine before this form resets its own
            ' state.
            System.Threading.Thread.Sleep(50)
        ElseIf GlobalUbica = 1 Then
            AutoPagoPedido.txtcant.Text = cans
            AutoPagoPedido.EjecutarTxtSearckProcess(True)
            System.Threading.Thread.Sleep(50)
        End If
        txtcant.Text = 1
        LockCtrls(False)
        lblFind.Text = ""
    End Sub
    ''' <summary>
    ''' Each of the three level labels sets dondeEstoyAhorita and reloads that level's category
    ''' grid.
    ''' </summary>
    Private Sub lblCustomer_Click(sender As Object, e As EventArgs) Handles lblCustomer.Click
        dondeEstoyAhorita = 0
        ImplementaCha()
    End Sub
    Private Sub lblCountIn_Click(sender As Object, e As EventArgs) Handles lblCountIn.Click
        dondeEstoyAhorita = 1
        ImplementaCha()
    End Sub
    Private Sub lblBusqueda_Click(sender As Object, e As EventArgs) Handles lblBusqueda.Click
        dondeEstoyAhorita = 2
        ImplementaCha()
    End Sub
    ''' <summary>
    ''' Rebuilds the category grid for the current level; every loader leaves ReadyProductsX at 1
    ''' when it builds its grid.
    ''' </summary>
    Sub ImplementaCha()
        Select Case dondeEstoyAhorita
            Case 0
                CargarTipodePlatos()
            Case 1
                CargarDepartamentos()
            Case 2
                CargarSubDepartamentos()
        End Select
    End Sub
    ''' <summary>
    ''' Add, minus and plus are enabled together, only while a found product is shown in lblFind.
    ''' </summary>
    Sub LockCtrls(truep As Boolean)
        btnadd.Enabled = truep
        btnleft.Enabled = truep
        btnright.Enabled = truep
    End Sub

    ''' <summary>
    ''' Clearing lblFind keeps the quantity and add handlers inactive at start, and the form opens
    ''' on the dish-type level.
    ''' </summary>
    Private Sub BuscaFacil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblFind.BackColor = MyColorDordaBex
        lblFind.Text = ""
        dondeEstoyAhorita = 0
        ImplementaCha()
    End Sub
End Class
