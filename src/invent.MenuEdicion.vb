' Menu handlers for the inventory form: product search, manual stock entry, a tab-separated
' inventory export, a management cost report, changing a product code, releasing committed stock
' and removing a product image. Most handlers do nothing while cmdsalvar is enabled. Several
' reload the product with FindProduct, ask a Yes/No question (MsgBox returns 7 for No), and go on
' only if HRespA is True after Seguro. The database helpers share CoN, MyCommand, MyAdapter and
' MyData. Each one opens CoN with ConectaLe, fills a new MyData and closes CoN before returning or
' calling another helper, because the next helper replaces those same objects.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.OleDb
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Private Sub BuscarPorListadoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        ' Every handler guarded this way ignores the click while cmdsalvar is enabled, so a
        ' pending edit on the form is never mixed with these actions.
        If cmdsalvar.Enabled Then Exit Sub
        ' Busqueda reads its Tag and lblllamada to know which form called it, and Tladd is enabled
        ' before the window is shown non-modally.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Inventario"
        Busqueda.Tladd.Enabled = True
        Busqueda.Show()
    End Sub

    Private Sub EntradaDeProToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EntradaDeProToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then
            MsgBox("¡No se encuentra el producto!", 16, "Existencia= 0")
            Exit Sub
        End If
        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", 48, "No autorizado a Editar")
            Exit Sub
        End If
        ' DevTipoProdINT maps the type combo text to a number; type 1 is treated as a composite
        ' product, and this handler rejects it.
        If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
            MsgBox("¡No Puede añadir existencias a un Producto Compuesto!", 48, "Producto Compuesto")
            Exit Sub
        End If
        ' The product is reloaded before the confirmation so that the values passed to Entradasinv
        ' come from the stored record, not from edits still on screen.
        FindProduct(txtcode.Text)
        MsgBox("¡Dar entrada de productos por este modulo puede afectar la relación de Entradas!", 16, "Entrada de productos")
        Dim Resp1 As Short = MsgBox("¿Seguro que desea dar entrada al producto" & vbCrLf & _
                                    txtcode.Text & " " & Strings.Left(txtdescribe.Text, 70), vbQuestion + vbYesNo, "Entrada de existencia")
        If Resp1 = 7 Then
            Exit Sub
        End If
        ' Seguro is expected to set HRespA; the entry dialog only opens when HRespA is True
        ' afterwards.
        Seguro(19, "")
        If HRespA = False Then
            Exit Sub
        End If
        With Entradasinv
            ' PrepararTodo receives code, unit, full cost, price 1, main currency and description
            ' before the dialog is shown modally, so this handler waits until the entry is
            ' finished.
            .PrepararTodo(txtcode.Text, cmbuni.Text, lblcostofullMain.Text, txtprecio1.Text, cmbmonedappal.Text, txtdescribe.Text)
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Writes every product, ordered by description, to nfile as tab-separated text on file number
    ''' 1: company name, tax id, a title, a header line of 21 columns, then one numbered line per
    ''' product whose 21 values match the header order.
    ''' </summary>
    Private Sub PreparaListaInv(nfile As String)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM productos Order By pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' An empty table writes no file; the Exit Sub still runs the Finally block, which
            ' closes the connection.
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Crear este listado")
                Exit Sub
            End If
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            PrintLine(1, vbCrLf)
            PrintLine(1, "Inventario Exportado desde: Sistemas DordaBex - Hotel ")
            PrintLine(1, vbCrLf)
            PrintLine(1, "#" & vbTab & "CODIGO" & vbTab & "DEPARTAMENTO" & vbTab & "DESCRIPCION" & vbTab & "P. COSTO" & vbTab & _
                      "PRECIO 1" & vbTab & "PRECIO 2" & vbTab & "MEDIDA" & vbTab & "IVA" & vbTab & _
                      "EXISTENCIA LOCAL" & vbTab & "DEPOSITO 1" & vbTab & "COMPROMETIDO" & vbTab & _
                      "ENTRADA" & vbTab & "ENTRADA EN " & Mone.ToString & vbTab & _
                      "SALIDA" & vbTab & "SALIDA EN " & Mone.ToString & vbTab & _
                      "AJUSTADO" & vbTab & "AJUSTADO EN " & Mone.ToString & vbTab & "Costo en Factura " & vbTab & _
                      "% Cost. Directo" & vbTab & "% Cost. Inderecto")
            ' Rows are numbered from 0, so the first product gets # 0. Numeric fields go through
            ' Reemplazardecimales, and the tax code piva is turned into its name with
            ' DevTaxNameSTR.
            For i = 0 To MyData.Rows.Count - 1
                PrintLine(1, CStr(i) & vbTab & MyData.Rows(i)("pcode").ToString & vbTab & MyData.Rows(i)("pdepartamento").ToString & vbTab & _
                            MyData.Rows(i)("pdescribe").ToString & vbTab & Reemplazardecimales(MyData.Rows(i)("pcosto").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("pventa1").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("pventa2").ToString) & vbTab & _
                     MyData.Rows(i)("pmedida").ToString & vbTab & DevTaxNameSTR(CInt(Val(MyData.Rows(i)("piva").ToString))) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("pexiste").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("pdeposito1").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("pcomprometido").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("pentradasx").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("ptotalentradas").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("psalidasx").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("ptotalsalidas").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("pajustadox").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("ptotalajustado").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i)("pcostoreal").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("pgastos").ToString) & vbTab & _
                     Reemplazardecimales(MyData.Rows(i)("pdesc1").ToString))
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            Errores_locales(CStr(Err.Number), ex.Message, "Exportar informe desde ventas")
            CN_Close(CoN)
        Finally
            ' Finally runs on success, on error and on the early exit, so the connection and file
            ' number 1 are released in all three cases.
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Sub

    Private Sub InformeDeCostoDeInventarioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InformeDeCostoDeInventarioToolStripMenuItem.Click
        ' The report needs Legaliza to pass and no edit in progress. ReporteGerencialInventarioAll
        ' fills the data under the name Itempo, and Rep_GerencialInventarioAll turns it into the
        ' page shown in web1 as an MDI child of Main.
        If Legaliza() = False Then Exit Sub
        If cmdsalvar.Enabled Then Exit Sub
        Dim nfile As String = "Itempo"
        If ReporteGerencialInventarioAll(nfile) Then
            Dim xrp As New ReportsAll
            If xrp.Rep_GerencialInventarioAll(nfile) Then
                web1.MdiParent = Main
                web1.Show()
            End If
        Else
            MsgBox("¡No se pudo preparar el Informe solicitado!", 48, "Informe no Preparado")
        End If
    End Sub

    Private Sub invent_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Changes the current product's code and carries the change to movements, data files, the
    ''' image, combo links, pseudoprod rows and, when branches are active, the branch copy.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", 48, "No autorizado a Editar")
            Exit Sub
        End If
        FindProduct(txtcode.Text)
        ' A product with committed stock or stock in production keeps its code; both text boxes
        ' are filled by the FindProduct call just before.
        If txtcomprometido.Text > 0 Or txtenproduce.Text > 0 Then
            MsgBox("¡No puede modificar el codigo de este producto mientras la existencia esté: comprometida, apartada o en producción", 48, "Inventarios")
            Exit Sub
        End If
        If RevisarInProduce(txtcode.Text) Then
            MsgBox("¡Este producto esta Incluido en una o más formulas de produccion, No puede cambiar su código!", 16, "Producto vinculado a formula de produccion")
            Exit Sub
        End If
        ' Combo membership is checked with the old code before anything is renamed, because after
        ' the update the old code no longer matches.
        Dim EstoyCombo As Boolean = RevisarinComb(txtcode.Text, "<> 4")
        Dim Resp1 As String = CInt(MsgBox("¿Desea Cambiar el codigo a este producto ?" & vbCrLf & _
                                          "(" & txtcode.Text & ") , " & Strings.Left(txtdescribe.Text, 30) & "...", vbYesNo + vbQuestion, "Modificar Código"))
        If Resp1 = 7 Then
            Exit Sub
        End If
        HRespA = False
        Seguro(43, "Producto, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HRespA = False Then
            Exit Sub
        End If
        Dim Newcodigo As String = InputBox("¡Introduzca un nuevo código!", "Cambio de código de producto")
        ' InputBox returns an empty string on Cancel, and an empty string equals Nothing in this
        ' comparison, so Cancel and blank input both stop here.
        If Newcodigo = Nothing Then
            MsgBox("¡Codigo invalido!", MsgBoxStyle.Information, "Codigo incorrecto")
            Exit Sub
        End If
        ' Single quotes are removed and the code is cut to 15 characters, e.g. "AB'C" becomes
        ' "ABC".
        Newcodigo = Trim(Strings.Left(Replace(Newcodigo, "'", ""), 15))
        ' The old code is kept in txtcode.Tag so the later updates still match the old rows. Tag
        ' is cleared once the whole change has finished.
        txtcode.Tag = txtcode.Text
        ' The dependent updates and renames only run if the productos update succeeds. Only
        ' moveproducts rows with mprser = 0 are moved to the new code.
        If CrearVarios("update productos set pcode='" & MySqlHelper.EscapeString(Trim(Strings.Left(Newcodigo, 15))) & "' where pcode='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "'", 0) Then
            CrearVarios("update moveproducts set mcode='" & MySqlHelper.EscapeString(Trim(Strings.Left(Newcodigo, 15))) & "' where mcode='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "' and mprser=0;", 0)
            Try
                ' RenombrarArchivo takes the full old path but only the new file name.
                ' txtcode.Text still holds the old code here, since FindProduct(Newcodigo) runs
                ' later.
                RenombrarArchivo(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x", Newcodigo & ".d3x")
                ' The loop renames the base .d3x file and eleven year-suffixed files. anomini
                ' starts at year Y minus 10 and is raised before each use, so the years covered
                ' run from Y-9 to Y+1, with Y taken from Main.lblfecaja.
                Dim anomini As Integer = CInt(Val(CDate(Main.lblfecaja.Text).Year) - 10)
                Dim kcont As Integer = 0
                For kcont = 0 To 10
                    anomini = anomini + 1
                    RenombrarArchivo(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & anomini.ToString & ".d3x", Newcodigo & anomini.ToString & ".d3x")
                Next
                RenombrarArchivo(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg", Newcodigo & ".jpg")
            Catch ex As Exception
            End Try
            ' A composite product is the combo itself (ccode1). Any other product is renamed where
            ' it appears as a combo component (ccode2), but only if RevisarinComb found it there.
            If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
                CrearVarios("UPDATE combosS set ccode1='" & MySqlHelper.EscapeString(Newcodigo) & "' where ccode1='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "';", 0)
            Else
                If EstoyCombo Then CrearVarios("UPDATE combosS set ccode2='" & MySqlHelper.EscapeString(Newcodigo) & "' where ccode2='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "';", 0)
            End If
            CrearVarios("UPDATE pseudoprod set pcodemain='" & MySqlHelper.EscapeString(Newcodigo) & "' where pcodemain='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "';", 0)
            FindProduct(Newcodigo)
            MsgBox("¡Código Cambiado!", MsgBoxStyle.Information, "Producto Modificado")
            txtsearch.Clear()
            ' With SucurYes = 1 the same productos update, keyed by the old code, is handed to
            ' EntornoSucursalPrepara.
            If SucurYes = 1 Then
                EntornoSucursalPrepara(2, CStr(txtcode.Tag), "update productos set pcode ='" & MySqlHelper.EscapeString(Trim(Strings.Left(Newcodigo, 15))) & "' where pcode ='" & MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "'", 0, False)
            End If
            txtcode.Tag = ""
        Else
            MsgBox("¡No se pudo cambiar el código!", 48, "Imposible realizar")
        End If
    End Sub

    Private Sub DescomprometerExistenciasDeEsteCodiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then
            MsgBox("¡No se encuentra el producto!", 16, "Existencia = 0")
            Exit Sub
        End If
        FindProduct(txtcode.Text)
        ' Nothing to release when the committed quantity is zero.
        If Val(txtcomprometido.Text) = 0 Then Exit Sub
        Dim existeprod As Integer = Get_ListProductosinPedidos(txtcode.Text, DevTipoProdINT(cmbtipoA.Text))
        ' Committed stock is released here only when no open order row references the product.
        ' Otherwise the user is told to return the products from the occupied places, and can see
        ' and copy the list of orders.
        If existeprod = 0 Then
            Dim Resp1 As Short = MsgBox("¿Seguro que desea Descomprometer este producto?" & vbCrLf & _
                                        txtcode.Text & " - " & Strings.Left(txtdescribe.Text, 70), vbQuestion + vbYesNo, "Corregir existencias")
            If Resp1 = 7 Then
                Exit Sub
            End If
            HRespA = False
            Seguro(56, "")
            If HRespA = False Then
                Exit Sub
            End If
            Dim rrs2 As New Stock
            Dim IsComment As Integer
            If DevTipoProdINT(cmbtipoA.Text) = 1 Then
                ' Composite products are released through Des_Combos_Compromete, others through
                ' Des_ComprometeProducts, both with the committed quantity shown on screen.
                IsComment = rrs2.Des_Combos_Compromete(txtcode.Text, txtcomprometido.Text, 0)
            Else
                IsComment = rrs2.Des_ComprometeProducts(txtcode.Text, txtcomprometido.Text, 0)
            End If
            ' A result of 3 triggers a second attempt through Des_ComprometeProducts; only a final
            ' result of 1 counts as success and reloads the product.
            If IsComment = 3 Then
                IsComment = rrs2.Des_ComprometeProducts(txtcode.Text, txtcomprometido.Text, 0)
            End If
            If IsComment = 1 Then
                MsgBox("¡Modificación Satisfactoria!", MsgBoxStyle.Information, "Modificado = OK")
                FindProduct(txtcode.Text)
            Else
                MsgBox("¡Imposible realizar esta operación!", 48, "Error de Datos")
            End If
        Else
            MsgBox("¡Este producto aparece comprometido en mas de " & existeprod & " ubicación, No es posible Descomprometer por este módulo, Abra los puestos (mesas, barras, deliverys) ocupados y devuelva los productos comprometidos", MsgBoxStyle.Exclamation, "Descomprometer producto")
            Dim RespV As Short = MsgBox("¿Desea ver en que pedidos se encuentra comprometido este producto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Listado de pedidos vinculados")
            If RespV = 7 Then Exit Sub
            Dim elistado As String = EListadoProductsInPedidos(txtcode.Text, DevTipoProdINT(cmbtipoA.Text))
            MsgBox("Producto comprometido en " & existeprod & " Pedidos" & vbCrLf & elistado, MsgBoxStyle.Exclamation, "Listado Copiado en el portapapeles")
            ' The clipboard is left untouched when the list is empty, which is also what a failed
            ' connection or query returns.
            If elistado <> "" Then My.Computer.Clipboard.SetText(elistado)
        End If
    End Sub

    ''' <summary>
    ''' Builds one text line per npedido row for this code and type: the place name from
    ''' DevPuestoEspacioSTR(ltipoi), the table lmesa, and the account lcuenta.
    ''' </summary>
    Private Function EListadoProductsInPedidos(ByVal ecode As String, ByVal idtipo As Integer) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lmesa,ltipoi,lcuenta from npedido where lcode='" & MySqlHelper.EscapeString(If(ecode, "")) & "' and lden=" & idtipo & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim kcont As Integer
            Dim elisti As String = ""
            For kcont = 0 To MyData.Rows.Count - 1
                Dim tipx As Integer = CInt(Val(MyData.Rows(kcont)("ltipoi").ToString))
                elisti = elisti & DevPuestoEspacioSTR(tipx) & " " & MyData.Rows(kcont)("lmesa").ToString & " Cuenta " & MyData.Rows(kcont)("lcuenta").ToString & vbCrLf
            Next
            CN_Close(CoN)
            Return elisti
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Counts the npedido rows for this code with lden = idtipo. When there are none and idtipo is
    ''' not 1, it returns instead the number of order rows of the combos that contain the code. A
    ''' failed connection or an error gives 0.
    ''' </summary>
    Public Function Get_ListProductosinPedidos(ByVal ecode As String, ByVal idtipo As Integer) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lcode from npedido where lcode='" & MySqlHelper.EscapeString(If(ecode, "")) & "' and lden=" & idtipo & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim kcont As Integer = MyData.Rows.Count
            ' CoN is closed before GetChekIncombos, which opens it again and replaces MyData.
            CN_Close(CoN)
            If kcont > 0 Then Return kcont
            ' Type 1 stops here, so the call from GetChekIncombos with idtipo 1 never goes back
            ' into GetChekIncombos and the recursion stops at one level.
            If idtipo = 1 Then
                Return 0
            End If
            Return GetChekIncombos(ecode)
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sums the open order rows (lden = 1) of every combo whose ccode2 is Ecode. Example: if combos
    ''' A and B contain the code, and A has 2 order rows and B has 1, the result is 3.
    ''' </summary>
    Private Function GetChekIncombos(ByVal Ecode As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode1 from comboss where ccode2='" & MySqlHelper.EscapeString(If(Ecode, "")) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim itm As Integer = MyData.Rows.Count
            ' The combo codes are copied out of MyData before the loop, because each
            ' Get_ListProductosinPedidos call replaces MyData and reuses CoN.
            Dim Arrtmp(itm) As String
            If itm = 0 Then
                CN_Close(CoN)
                Return 0
            End If
            Dim j As Integer
            For j = 0 To MyData.Rows.Count - 1
                Arrtmp(j) = MyData.Rows(j)("ccode1").ToString
            Next
            CN_Close(CoN)
            If UBound(Arrtmp) = 0 Then Return 0
            Dim ttval As Integer = 0
            Dim kmx As Integer
            For kmx = 0 To UBound(Arrtmp)
                Dim eecode As String = Arrtmp(kmx)
                ttval = ttval + Get_ListProductosinPedidos(eecode, 1)
            Next
            Return ttval
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the product's image file existed and was deleted. A missing file or a
    ''' delete error returns False without a message.
    ''' </summary>
    Private Function EliminarImagen() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg") Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg")
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub DesaspciarImagenDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DesaspciarImagenDeProductoToolStripMenuItem.Click
        If txtcode.Text = "" Then Exit Sub
        ' The confirmation is only shown when the image exists, so a product without an image gets
        ' no prompt.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg") Then
            Dim Respuesta As Short = MsgBox("¿Desea eliminar la Imagen Asociada al Producto: " & txtcode.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Imagen")
            If Respuesta = 7 Then Exit Sub
            If EliminarImagen() Then MsgBox("¡Imagen Eliminada satisfactoriamente!", MsgBoxStyle.Information, "Eliminar Imagen Asociada")
        End If
    End Sub

    ''' <summary>
    ''' nuevoNombre must be a bare file name, because FileSystem.RenameFile renames within the same
    ''' folder. A missing source file is skipped, and rename errors are swallowed so the other
    ''' renames in the sequence still run.
    ''' </summary>
    Private Sub RenombrarArchivo(ByVal ruta As String, ByVal nuevoNombre As String)
        Try
            If My.Computer.FileSystem.FileExists(ruta) Then My.Computer.FileSystem.RenameFile(ruta, nuevoNombre)
        Catch ex As Exception
        End Try
    End Sub

End Class
