' Fills the Db1 product grid for scale price templates, from a per-profile tab-separated .dat file
' or from the productos database table. It also keeps the Dbhotkey grid, which is loaded from and
' saved to a per-profile .cfg file and can be printed as a sheet of labels. Profile file names are
' built by appending the number held in LblProfile.Tag to a base name. When a profile's own file
' is missing, the base file is read instead and the profile number is then passed to the matching
' save routine. File I/O uses VB file number 1, so each reader closes it before a save reopens it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing

Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

#Region "Plantillas"
    ''' <summary>
    ''' Rebuilds the grid's eight columns before reading, so any earlier layout is discarded. It
    ''' returns True only when at least one row was loaded. A missing file, an empty file or a read
    ''' error gives False.
    ''' </summary>
    Private Function OpenPlantilla(ByVal Nperfil As Int16) As Boolean
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Código")
        Db1.Columns.Add(1, "Producto")
        Db1.Columns.Add(2, "Departamento")
        Db1.Columns.Add(3, "ID Dep")
        Db1.Columns.Add(4, "Precio " & Mone.ToString)
        Db1.Columns.Add(5, "")
        Db1.Columns.Add(6, "Tipo") 'Kg o uni
        Db1.Columns.Add(7, "KeyAcces")

        Db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Db1.Columns(0).Width = 100
        Db1.Columns(1).Width = 200
        Db1.Columns(2).Width = 150

        ' Profile 1 reads ibalNous1341.dat and Profile 3, whose Tag is 0, reads ibalNous1340.dat.
        ' The name without a number is the shared base file.
        Dim Rut As String = RutaMain.ToString & EmpFolder & "Servicios\ibalNous134" & Nperfil & ".dat"
        Dim Rutbase = RutaMain.ToString & EmpFolder & "Servicios\ibalNous134.dat"
        Dim BaseOk As Boolean = False

        If Not My.Computer.FileSystem.FileExists(Rut) Then
            Rut = Rutbase
            If Not My.Computer.FileSystem.FileExists(Rut) Then Exit Function
            ' BaseOk records that the fallback file was used, so the loaded rows can be handed to
            ' GuardarPlantilla under this profile number.
            BaseOk = True
        End If

        Try
            FileOpen(1, Rut, OpenMode.Input)
            Dim inStr As String

            Do While Not EOF(1)
                inStr = LineInput(1)
                ' Only lines starting with the ƒ marker hold products. The marker is dropped and
                ' the rest is split on tabs, one field per grid column in order.
                If Strings.Left(inStr, 1) = "ƒ" Then
                    Dim d1 As String = inStr
                    Dim va() As String = Strings.Split(Mid(d1, 2), vbTab)
                    Db1.Rows.Add(va)
                End If
            Loop
            FileClose(1)

            ' AddAccesos and GuardarPlantilla run only after FileClose, so file number 1 is free
            ' again.
            If Db1.Rows.Count > 0 Then
                AddAccesos()
                If BaseOk Then GuardarPlantilla(Nperfil)
                OpenPlantilla = True
            Else
                OpenPlantilla = False
            End If
        Catch ex As Exception
            FileClose(1)
            OpenPlantilla = False
        End Try
    End Function

    ''' <summary>
    ''' Writes one line per Dbhotkey row. Each cell value is followed by a tab, so a row with code
    ''' 123 and product PAN becomes "123&lt;tab&gt;PAN&lt;tab&gt;". A write error returns False.
    ''' </summary>
    Private Function SaveHotKey(ByVal Nperfil As Int16) As Boolean

        Dim fich As String = RutaMain.ToString & EmpFolder & "Servicios/Balhotkey1" & Nperfil & ".cfg"

        Try
            FileOpen(1, fich, OpenMode.Output)

            Dim i As Integer
            Dim j As Integer

            For i = 0 To Dbhotkey.Rows.Count - 1
                Dim inStr As String = ""
                For j = 0 To Dbhotkey.Columns.Count - 1
                    ' Item takes the column first and the row second.
                    inStr = inStr & Dbhotkey.Item(j, i).Value & vbTab
                Next j
                PrintLine(1, inStr)
            Next i
            FileClose(1)
            SaveHotKey = True
        Catch ex As Exception
            SaveHotKey = False
        End Try
    End Function

    ''' <summary>
    ''' Loads only the code and product fields of each line. The trailing tab written by SaveHotKey
    ''' yields an empty third field, which is ignored.
    ''' </summary>
    Private Function OpenHotKey(ByVal Nperfil As Int16) As Boolean

        Dbhotkey.Columns.Clear()
        Dbhotkey.Columns.Add(0, "Codigo")
        Dbhotkey.Columns.Add(1, "Producto")

        Dbhotkey.Columns(0).Width = 100
        Dbhotkey.Columns(1).Width = 200

        ' These paths use forward slashes, unlike the template paths, and share the Balhotkey1
        ' prefix with SaveHotKey. That lets the fallback save land on the profile's own name.
        Dim Rut As String = RutaMain.ToString & EmpFolder & "Servicios/Balhotkey1" & Nperfil & ".cfg"
        Dim Rutbase As String = RutaMain.ToString & EmpFolder & "Servicios/Balhotkey1.cfg"
        Dim BaseOk As Boolean = False

        If Not My.Computer.FileSystem.FileExists(Rut) Then
            Rut = Rutbase
            If Not My.Computer.FileSystem.FileExists(Rut) Then Exit Function
            BaseOk = True
        End If

        Try
            FileOpen(1, Rut, OpenMode.Input)
            Dim inStr As String
            Dim va(2) As String

            Do While Not EOF(1)
                inStr = LineInput(1)
                ' A line without a tab makes va(1) out of range. The Catch then closes the file
                ' and keeps the rows already added.
                va = Strings.Split(inStr, vbTab)
                Dbhotkey.Rows.Add(va(0), va(1))
            Loop
            FileClose(1)
            ' SaveHotKey reopens file number 1, so it must run after the FileClose above.
            If BaseOk Then SaveHotKey(Nperfil)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Function

    Private Sub UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem.Click
        ' The profile number comes from LblProfile.Tag. tlupateplu is clicked only when the
        ' template actually loaded rows.
        If OpenPlantilla(Val(LblProfile.Tag)) Then
            tlupateplu.PerformClick()
        End If
    End Sub
    Private Sub ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos del Inventario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If vp = MsgBoxResult.No Then Exit Sub
        Db1.Rows.Clear()
        BuscarTodos(Nothing, Nothing, 0)
    End Sub

    ''' <summary>
    ''' Changing lblmoneda matters because the price lookups convert to this currency whenever it
    ''' differs from Mone.
    ''' </summary>
    Private Sub Tlmonea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonea.Click

        lblmoneda.Text = tlmonea.Text
        tlupateplu.PerformClick()
    End Sub

    Private Sub Tlmoneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmoneb.Click

        lblmoneda.Text = tlmoneb.Text
        tlupateplu.PerformClick()
    End Sub

    Private Sub Tlmonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmonec.Click

        lblmoneda.Text = tlmonec.Text
        tlupateplu.PerformClick()
    End Sub

#End Region

    ''' <summary>
    ''' The current grid is saved under the old Tag before the Tag changes, so each profile keeps
    ''' its own template.
    ''' </summary>
    Private Sub PerfilDeDatos1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerfilDeDatos1ToolStripMenuItem.Click
        If Db1.Rows.Count > 1 Then GuardarPlantilla(Val(LblProfile.Tag))
        LblProfile.Text = "Perfil 1"
        LblProfile.Tag = 1
        RecargarAll()
    End Sub

    Private Sub PerfilDeDatos2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerfilDeDatos2ToolStripMenuItem.Click
        If Db1.Rows.Count > 1 Then GuardarPlantilla(Val(LblProfile.Tag))
        LblProfile.Text = "Perfil 2"
        LblProfile.Tag = 2
        RecargarAll()
    End Sub

    Private Sub PerfilDeDatos3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerfilDeDatos3ToolStripMenuItem.Click
        If Db1.Rows.Count > 1 Then GuardarPlantilla(Val(LblProfile.Tag))
        LblProfile.Text = "Perfil 3"
        ' Profile 3 uses number 0, so its files carry a 0 suffix rather than 3.
        LblProfile.Tag = 0
        RecargarAll()
    End Sub

    Private Sub TodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripMenuItem.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por KG?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If vp = MsgBoxResult.No Then Exit Sub
        Db1.Rows.Clear()
        BuscarTodos(1, 0, 0)
    End Sub

    Private Sub TodosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripMenuItem1.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por UNI?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If vp = MsgBoxResult.No Then Exit Sub
        Db1.Rows.Clear()
        BuscarTodos(2, 0, 0)
    End Sub

    Private Sub PorDepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorDepartamentoToolStripMenuItem.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por KG clasificados por departamentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado por departamentos")
        If vp = MsgBoxResult.No Then Exit Sub

        ' The grid is cleared before the dialog, so cancelling leaves it empty. Label6.Tag is
        ' reset to 0 so that a dialog closed without a choice is recognised below.
        Db1.Rows.Clear()
        Label6.Tag = 0
        Departamentos.lblllamada.Text = 7
        Departamentos.IniciaLocal(0)
        Departamentos.ShowDialog()
        Dim id As Integer = Val(Label6.Tag)
        If id = 0 Then Exit Sub

        ' Filter mode 1 matches pdepaid. It is paired with IniciaLocal(0) here, while the
        ' sub-department menus pair IniciaLocal(1) with mode 2, which matches plinid.
        BuscarTodos(1, 1, id)
    End Sub

    Private Sub PorSubDepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorSubDepartamentoToolStripMenuItem.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por KG clasificados por departamentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado por departamentos")
        If vp = MsgBoxResult.No Then Exit Sub

        Db1.Rows.Clear()
        Label6.Tag = 0
        Departamentos.lblllamada.Text = 7
        Departamentos.IniciaLocal(1)
        Departamentos.ShowDialog()
        Dim id As Integer = Val(Label6.Tag)
        If id = 0 Then Exit Sub

        BuscarTodos(1, 2, id)
    End Sub

    Private Sub PorDepartamentoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorDepartamentoToolStripMenuItem1.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por UNI clasificados por sub departamentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado por sub departamentos")
        If vp = MsgBoxResult.No Then Exit Sub

        Db1.Rows.Clear()
        Label6.Tag = 0
        Departamentos.lblllamada.Text = 7
        Departamentos.IniciaLocal(0)
        Departamentos.ShowDialog()
        Dim id As Integer = Val(Label6.Tag)
        If id = 0 Then Exit Sub

        BuscarTodos(2, 1, id)
    End Sub

    Private Sub ProSubDepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProSubDepartamentoToolStripMenuItem.Click
        Dim vp As Int16 = MsgBox("¿Desea crear un Nuevo Listado con todos los Productos por UNI clasificados por sub departamentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado por sub departamentos")
        If vp = MsgBoxResult.No Then Exit Sub

        Db1.Rows.Clear()
        Label6.Tag = 0
        Departamentos.lblllamada.Text = 7
        Departamentos.IniciaLocal(1)
        Departamentos.ShowDialog()
        Dim id As Integer = Val(Label6.Tag)
        If id = 0 Then Exit Sub

        BuscarTodos(2, 2, id)
    End Sub


    ''' <summary>
    ''' ncol True selects the 224-cell layout and False the 112-cell one. The page handler is
    ''' attached only after the user confirms the dialog.
    ''' </summary>
    Private Sub ImprimirPlantilla(ByVal ncol As Boolean)
        Try
            Dim miDoc As New PrintDocument
            Dim PgSetup As New PageSettings
            Dim dialogoImprimir As New PrintDialog
            dialogoImprimir.UseEXDialog = True
            miDoc.DefaultPageSettings = PgSetup
            miDoc.DefaultPageSettings.Landscape = True
            dialogoImprimir.Document = miDoc
            Dim resultado As DialogResult = dialogoImprimir.ShowDialog

            If resultado = DialogResult.OK Then
                If ncol Then
                    AddHandler miDoc.PrintPage, AddressOf Imprime_Plantilla224
                Else
                    AddHandler miDoc.PrintPage, AddressOf Imprime_Plantilla112
                End If

                ' StandardPrintController sends the job without the page-progress window that the
                ' default controller shows.
                Dim e As Printing.PrintController = New Printing.StandardPrintController
                miDoc.PrintController = e
                miDoc.Print()
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub
    ''' <summary>
    ''' Draws the product name, column 1, uppercased and centred in 60 by 45 cells. There are 14
    ''' cells per line, each 62 units apart, starting 70 units above the top margin.
    ''' </summary>
    Private Sub Imprime_Plantilla112(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim PrintFont As New Font("Arial", 8, FontStyle.Regular)
        Dim YPos As Single = ev.MarginBounds.Top - 70
        Dim LeftMargin As Single = 15
        Dim intFinrow As Int16 = 0
        Dim RightMargin As StringFormat = New StringFormat
        Dim centerMargin As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        centerMargin.Alignment = StringAlignment.Center
        RightMargin.Alignment = StringAlignment.Far

        Dim ancho As Int32 = 60
        Dim alto As Int32 = 45

        Dim rectProducto As Rectangle = New Rectangle(LeftMargin, YPos, ancho, alto)

        Dim inc As Integer = 0

        For inc = 0 To Dbhotkey.RowCount - 1

            ' Rows up to index 111 are drawn, all on one page.
            If inc > 111 Then Exit For

            rectProducto = New Rectangle(LeftMargin, YPos, ancho, alto)
            ev.Graphics.DrawString(Dbhotkey.Item(1, inc).Value.ToString.ToUpper, PrintFont, Brushes.Blue, rectProducto, centerMargin)

            If intFinrow = 13 Then
                YPos += alto + 15
                LeftMargin = 15
                intFinrow = 0
            Else
                LeftMargin += ancho + 2
                intFinrow += 1
            End If
        Next
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Uses the same 14-cell lines as the 112 layout, but with 22-high cells and a 23-unit line
    ''' step, so 224 names fill 16 lines on one page.
    ''' </summary>
    Private Sub Imprime_Plantilla224(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim PrintFont As New Font("Arial", 7, FontStyle.Regular)
        Dim YPos As Single = ev.MarginBounds.Top - 70
        Dim LeftMargin As Single = 15
        Dim intFinrow As Int16 = 0
        Dim RightMargin As StringFormat = New StringFormat
        Dim centerMargin As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        centerMargin.Alignment = StringAlignment.Center
        RightMargin.Alignment = StringAlignment.Far

        Dim ancho As Int32 = 60
        Dim alto As Int32 = 22

        Dim rectProducto As Rectangle = New Rectangle(LeftMargin, YPos, ancho, alto)

        Dim inc As Integer = 0

        For inc = 0 To Dbhotkey.RowCount - 1

            ' Rows up to index 223 are drawn, all on one page.
            If inc > 223 Then Exit For

            rectProducto = New Rectangle(LeftMargin, YPos, ancho, alto)
            ev.Graphics.DrawString(Dbhotkey.Item(1, inc).Value.ToString.ToUpper, PrintFont, Brushes.Blue, rectProducto, centerMargin)

            If intFinrow = 13 Then
                YPos += alto + 1
                LeftMargin = 15
                intFinrow = 0
            Else
                LeftMargin += ancho + 2
                intFinrow += 1
            End If
        Next
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Printing an empty hotkey grid is skipped.
    ''' </summary>
    Private Sub XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XToolStripMenuItem.Click
        If Dbhotkey.RowCount = 0 Then Exit Sub
        ImprimirPlantilla(False)
    End Sub

    Private Sub X16224ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X16224ToolStripMenuItem.Click
        If Dbhotkey.RowCount = 0 Then Exit Sub
        ImprimirPlantilla(True)
    End Sub

    ''' <summary>
    ''' ntipo 1 lists KG products, 2 lists UNI products and anything else lists all units.
    ''' Noptpfiltro 1 filters on pdepaid and 2 on plinid, both using nfiltro. The grid is not
    ''' cleared here, so callers clear it first.
    ''' </summary>
    Private Function BuscarTodos(ByVal ntipo As Int16, ByVal Noptpfiltro As Int16, ByVal nfiltro As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MsgBox("¡Ningún producto con codigo No Numérico sera incluido en el listado o cuyo Código supere los 6 digitos!", MsgBoxStyle.Exclamation, "Solo Códigos numericos soportados")

        Dim sql As String = ""

        If ntipo = 1 Then
            sql = " where pmedida ='KG'"
        ElseIf ntipo = 2 Then
            sql = " where pmedida ='UNI'"
        End If

        ' The second condition joins with "and" only if a unit clause exists. For example, (2,1,5)
        ' gives " where pmedida ='UNI' and pdepaid=5", while (0,2,7) gives " where plinid=7".
        Dim and1 As String = " and "
        If sql = "" Then
            and1 = " where "
        End If

        If Noptpfiltro = 1 Then
            sql = sql & and1 & "pdepaid=" & nfiltro
        ElseIf Noptpfiltro = 2 Then
            sql = sql & and1 & "plinid=" & nfiltro
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif,pmedida,ptasac,piva FROM productos" & sql & ";"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim incont As Integer
            If MyData.Rows.Count > 0 Then
                For incont = 0 To MyData.Rows.Count - 1
                    Dim np As Boolean = False
                    Dim narts = MyData.Rows(incont)("pcode").ToString
                    ' Both tests must pass: "004512" is kept, while "1234567" and "12A" are
                    ' skipped without a message per row.
                    If narts.Length <= 6 And IsNumeric(narts) = True Then
                        np = True
                    End If
                    If np Then
                        ' pmoneydif holds the product's currency id, which is turned into its
                        ' exchange rate. A positive ptasac replaces that rate when
                        ' SiTasaCambioxprod is set.
                        Dim sini As Integer = Val(MyData.Rows(incont)("pmoneydif").ToString)
                        Dim tsini As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(sini))

                        Dim tas As Double = Reemplazardecimales(MyData.Rows(incont)("ptasac").ToString)
                        If SiTasaCambioxprod And tas > 0 Then tsini = tas

                        Dim precio As Double = Reemplazardecimales(MyData.Rows(incont)("pventa1").ToString)
                        precio = PriceInDifMoneyUPS(precio, tsini)

                        ' A second conversion is made only when the chosen currency differs from
                        ' the base currency Mone.
                        If lblmoneda.Text <> Mone.ToString Then
                            Dim Nm As Integer = DevMonedaID(lblmoneda.Text)
                            precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Nm)))
                        End If

                        If Not YesIva Then
                            Dim NIva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(incont)("piva").ToString)))
                            ' The tax factor is 1 plus the rate divided by 100: a rate of 21
                            ' gives 1.21 and a rate of 5 gives 1.05.
                            precio = My_Formati(precio * (1 + NIva / 100), decTot, 0)
                        End If

                        ' With Ltrue False, source rows past the fifth (incont above 4) get
                        ' placeholder text instead of their description. They are added only when
                        ' LdemoX is not 2.
                        If Ltrue = False And incont > 4 Then
                            If LdemoX <> 2 Then
                                Db1.Rows.Add(narts, "Debe activar el Producto", "Demo - Sistemas DordaBex - Hotel ", MyData.Rows(incont)("pdepartamento").ToString, MyData.Rows(incont)("pdepaid").ToString, My_Formati(precio, decTot, 1), "", MyData.Rows(incont)("pmedida").ToString, Db1.Rows.Count + 1)
                                Db1(2, incont).Style.ForeColor = Color.Red
                            End If
                        Else
                            ' The last value fills KeyAcces with a 1-based running number: the
                            ' first row in an empty grid gets 1.
                            Db1.Rows.Add(MyData.Rows(incont)("pcode").ToString, MyData.Rows(incont)("pdescribe").ToString, MyData.Rows(incont)("pdepartamento").ToString, MyData.Rows(incont)("pdepaid").ToString, My_Formati(precio, decTot, 1), "", MyData.Rows(incont)("pmedida").ToString, Db1.Rows.Count + 1)
                        End If
                    End If
                Next incont
            End If
            ' After a completed loop over three rows, incont is 3. It stays 0 only when the query
            ' returned nothing, even if every row was filtered out.
            If incont > 0 Then
                AddAccesos()
            End If

            ' Sumarproductos runs after every successful query, even when nothing was added. The
            ' connection is closed on both the success and the error path.
            Sumarproductos()

            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' Adds at most one row, built from the first match of the exact code bind. It returns True
    ''' only when a match was found, and False on no match, connection failure or error.
    ''' </summary>
    Friend Function BuscarProductoAqui(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif,pmedida,ptasac,piva FROM productos where pcode=@pcode;"
        ' MyCommand is shared, so earlier parameters are cleared before @pcode is bound.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim bd As Boolean = False
            Dim row1 As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim sini As Integer = Val(MyData.Rows(row1)("pmoneydif").ToString)
                Dim tsini As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(sini))

                Dim tas As Double = Reemplazardecimales(MyData.Rows(0)("ptasac").ToString)
                If SiTasaCambioxprod And tas > 0 Then tsini = tas

                Dim precio As Double = Reemplazardecimales(MyData.Rows(row1)("pventa1").ToString)
                precio = PriceInDifMoneyUPS(precio, tsini)

                ' Prices go through the same currency and tax steps as BuscarTodos, so single
                ' lookups match full listings.
                If lblmoneda.Text <> Mone.ToString Then
                    Dim Nm As Integer = DevMonedaID(lblmoneda.Text)
                    precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Nm)))
                End If

                If Not YesIva Then
                    Dim NIva As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(0)("piva").ToString)))
                    precio = My_Formati(precio * (1 + NIva / 100), decTot, 0)
                End If

                If Ltrue = False And row1 > 5 Then
                    If LdemoX <> 2 Then
                        Db1.Rows.Add(MyData.Rows(row1)("pcode").ToString, "Debe activar el Producto", "Demo ", MyData.Rows(row1)("pdepartamento").ToString, MyData.Rows(row1)("pdepaid").ToString, My_Formati(precio, decTot, 1), "", MyData.Rows(row1)("pmedida").ToString, Db1.Rows.Count + 1)
                        Db1(2, row1).Style.ForeColor = Color.Red
                    End If
                Else
                    Db1.Rows.Add(MyData.Rows(row1)("pcode").ToString, MyData.Rows(row1)("pdescribe").ToString, MyData.Rows(row1)("pdepartamento").ToString, MyData.Rows(row1)("pdepaid").ToString, My_Formati(precio, decTot, 1), "", MyData.Rows(row1)("pmedida").ToString, Db1.Rows.Count + 1)
                End If
                bd = True
            End If
            CN_Close(CoN)
            Return bd
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
End Class
