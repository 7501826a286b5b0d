' Advanced-menu handlers and helpers for the inventory form. Most actions open a report or dialog
' only after checks: the save button must be disabled, a product code must be loaded, or the
' Seguro check must leave HRespA true. One bulk routine reads every product with a nonzero
' committed quantity over the shared CoN, MyCommand, MyAdapter and MyData objects, then releases
' the products that have no linked orders. Two helpers append to and reload a plain-text list of
' storage locations that fills the txtubicaplace list.
Imports MySql.Data.MySqlClient

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Private Sub ActualizaciónDeProductosEnBalanzasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Click
        ' When hCodiBool is False, no scale configuration is set, so the user is warned and the
        ' dialog is not opened.
        If hCodiBool = False Then
           MsgBox("¡La configuración Actual de Balanza, No esta establecida!", MsgBoxStyle.Exclamation, "No aplica esta opción")
           Exit Sub
        End If
        BalStreCon.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the displayed cost and the two prices into the Tag of the matching text boxes, which
    ''' keeps the shown values apart from whatever the user later types.
    ''' </summary>
    Private Sub KeepCostoOriginal()
        txtcostfact.Tag = lblpcosto1.Text
        txtprecio1.Tag = lblpreciop1.Text
        txtprecio2.Tag = lblpreciop2.Text
    End Sub

    ''' <summary>
    ''' Returns True, after warning, only when the first two characters of Quien_es are "23"; for
    ''' example "23AB" is blocked, while "2" is not, because Left returns the whole shorter string.
    ''' </summary>
    Private Function nlimitado() As Boolean
        nlimitado = False
        Dim quien As String = Strings.Left(Quien_es, 2)
        If quien = "23" Then
            MsgBox("¡Usuario Auditor, sin permisos para modificar en el Inventario!", MsgBoxStyle.Exclamation, "Acceso Limitado")
            nlimitado = True
        End If
    End Function

    Private Sub InformeGerencialValorizadoDeInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeGerencialValorizadoDeInventarioToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub
        ' While the save button is enabled, the report is skipped with no message.
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim cReportes As New ReportsAll
        If cReportes.Rep_GerencialValorizadoInventarAll = True Then
            Lreports.lbltitulor.Text = "Informe Gerencial de Inventario Valorizado"
            Lreports.MdiParent = Main
            ' Label1 carries the report number to Lreports: 35 here and 37 for the
            ' composite-product list.
            Lreports.Label1.Text = "35"
            Lreports.Show()
        Else
            MsgBox("¡No se pudo preparar el Informe solicitado!", MsgBoxStyle.Exclamation, "Informe no Preparado")
        End If
    End Sub

    Private Sub mnulisprodcomp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulisprodcomp.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim cReportes As New ReportsAll
        If cReportes.Rep_ProdCompuestos_List = True Then
            Lreports.lbltitulor.Text = "Listado de Productos Compuestos y su contenido"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "37"
            Lreports.Show()
        Else
            MsgBox("¡No existen Productos Compuestos  en el inventario Actual!", MsgBoxStyle.Exclamation, "No hay Productos Compuestos Registrados")
        End If
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' The third argument is passed as 0.
        PseudoInvent.PrepareEntornoDatos(txtcode.Text, txtdescribe.Text, 0)
        PseudoInvent.ShowDialog()
    End Sub


    Private Sub CmdSublinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSublinea.Click
        If txtiddep.Text = "" Then
            MsgBox("¡Debe seleccionar un departamento!", MsgBoxStyle.Exclamation, "Sub - Departamentos")
            Exit Sub
        End If
        ' lblllamada and IniciaLocal are set before ShowDialog so the dialog opens in the mode
        ' chosen here; focus moves on only after it closes.
        Departamentos.lblllamada.Text = 2
        Departamentos.IniciaLocal(1)
        Departamentos.ShowDialog()
        cmbClasificaDish.Focus()
    End Sub

    Private Sub Txt2mas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt2mas.KeyPress
        ' When the unit is the first one from DevUniMedidaStr, only digits, backspace (8) and
        ' Enter (13) pass. Any other key becomes Chr(0), which drops it.
        If cmbuni.Text = DevUniMedidaStr(0) Then
            Select Case Asc(e.KeyChar)
                Case 48 To 57, 8
                Case 13
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' For other units, a dot or comma is first converted by Cambiadecimales, and then
            ' digits, both separators, backspace and Enter are allowed.
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter moves focus to the next quantity box.
        If e.KeyChar = Chr(13) Then
            txt3mas.Focus()
        End If
    End Sub

    Private Sub Txt3mas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt3mas.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            Select Case Asc(e.KeyChar)
                Case 48 To 57, 8
                Case 13
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            ' Enter moves to the stock box only when that box is editable; otherwise focus stays
            ' put.
            If txtexistencia.ReadOnly = False Then
                txtexistencia.Focus()
            End If
        End If
    End Sub


    Private Sub DescomprometerTodosLosPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescomprometerTodosLosPToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' If the connection fails, the routine ends silently.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Matches every product whose committed quantity is above or below zero.
        MyCommand.CommandText = "select pcode,pcomprometido,pden from productos where pcomprometido>0 or pcomprometido<0"
        MyAdapter.SelectCommand = MyCommand
        Dim numpedid As Integer = 0

        Try
            MyAdapter.Fill(MyData)
            Dim registros As Integer = MyData.Rows.Count
            If registros = 0 Then
                MsgBox("¡No existen productos comprometidos!", MsgBoxStyle.Exclamation, "Productos comprometidos")
                Call CN_Close(CoN)
                Exit Sub
            End If
            ' Rows are copied into the array so that the connection can be closed before the
            ' confirmation prompts. Only rows 0 to registros-1 and columns 0 to 2 are used.
            Dim escribe(registros, 3) As String
            Dim I As Integer
            For I = 0 To registros - 1
                escribe(I, 0) = MyData.Rows(I)("pcode").ToString
                escribe(I, 1) = MyData.Rows(I)("pden").ToString
                ' The committed value goes through CDbl, so a non-numeric value throws and is
                ' reported by the Catch.
                escribe(I, 2) = CStr(CDbl(MyData.Rows(I)("pcomprometido").ToString))
            Next
            Call CN_Close(CoN)

            Dim itsOK As Boolean = False
            Dim SalidA As Short = MsgBox("¿Seguro que desea Descomprometer todos los productos con posibles errores de vinculo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Corregir existencias sin vinculo a pedidos")
            If SalidA = vbNo Then
                Exit Sub
            End If
            ' HRespA, read right after Seguro, decides whether the bulk release continues.
            Call Seguro(56, "Descomprometer productos masivamente")
            If HRespA = False Then Exit Sub

            Dim mistockp As New Stock
            Dim OkDescompro As Integer = 0
            Dim NoDescompro As Integer = 0
            For I = 0 To registros - 1
                Dim itscode As String = escribe(I, 0)
                ' pden is read as a flag: 1 routes to the combo routine, and any other value,
                ' including non-numeric text (Val gives 0), routes to the single-product routine.
                Dim itescharit As Integer = Val(escribe(I, 1))
                ' The number of orders that still reference the product; only a count of zero lets
                ' the product be released.
                Dim cuantosonP As Integer = Get_ListProductosinPedidos(itscode, itescharit)
                Dim cuantosonC As Double = escribe(I, 2)
                Dim resuldevo As Integer = 0
                If cuantosonP = 0 Then ' solo existe el registro del producto en pedido viene cero
                    ' A negative commitment is reset to 0 by a direct update. A positive one goes
                    ' through Stock with the full amount. For example, -3 becomes 0, while 5 with
                    ' pden 1 calls Des_Combos_Compromete(code, 5, 0). Only a result of 1 counts as
                    ' released.
                    If cuantosonC < 0 Then
                        If CrearVarios("update productos set pcomprometido=0 where pcode='" & MySqlHelper.EscapeString(itscode) & "'", 0) = True Then
                            resuldevo = 1
                        End If
                    Else
                        If itescharit = 1 Then
                            resuldevo = mistockp.Des_Combos_Compromete(itscode, cuantosonC, 0)
                        Else
                            resuldevo = mistockp.Des_ComprometeProducts(itscode, cuantosonC, 0)
                        End If
                    End If

                    If resuldevo = 1 Then
                        OkDescompro = OkDescompro + 1
                    End If
                Else
                    ' Products still tied to orders are counted, not changed.
                    NoDescompro = NoDescompro + 1
                    'No Colocar Ningun mensaje
                End If
            Next
            Dim msg1 As String = ""
            Dim msg2 As String = ""
            If OkDescompro > 0 Then
                msg1 = "Descomprometidos " & OkDescompro & vbCrLf
            End If
            If NoDescompro > 0 Then
                msg2 = "No Descomprometidos por estar en productos " & NoDescompro
            End If
            ' The total counts every row reviewed. With 10 rows, 7 released and 2 tied to orders,
            ' one row appears in neither count because its Stock call did not return 1.
            MsgBox("¡Se realizaron " & registros & " " & "Revisiones de productos" & vbCrLf & msg1 & msg2, MsgBoxStyle.Exclamation, "Descomprometer productos masivamente")

        Catch ex As Exception
            Call CN_Close(CoN)
            MsgBox("¡No se pudo completar el proceso!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Descomprometer productos masivamente")
        End Try
    End Sub

    Private Sub TrasladoEntreClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrasladoEntreClientesToolStripMenuItem.Click
        If txtcode.Text = "" Then Exit Sub
        ' Permission 19 must pass before the transfer dialog is prepared.
        Call Seguro(19, "Traslado rapido entre depositos")
        If HRespA = False Then Exit Sub
        ' The product type text is converted to its integer code by DevTipoProdINT before it is
        ' passed on.
        TraslaLocal.PrepararTodo(txtcode.Text, txtdescribe.Text, cmbuni.Text, DevTipoProdINT(cmbtipoA.Text))
        TraslaLocal.ShowDialog()
    End Sub

    Private Sub cmbClasificaDish_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClasificaDish.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows or hides the three liquor fields (grade, litres, species) and four of their labels
    ''' together.
    ''' </summary>
    Sub DesbloqLiquours(ByVal truep As Boolean)
        Label93.Visible = truep
        Label125.Visible = truep
        Label126.Visible = truep
        Label127.Visible = truep
        txtgrado.Visible = truep
        txtlitros.Visible = truep
        txtespecie.Visible = truep
    End Sub


    ''' <summary>
    ''' Returns True when the name is already listed or was appended. Matching ignores case and
    ''' trims the list items, but not enomb. The new name is written in upper case to the file only;
    ''' the list is not updated here.
    ''' </summary>
    Public Function GuardarUbicacPlacle(ByVal enomb As String) As Boolean
        Dim jOk As Boolean = False
        If txtubicaplace.Items.Count > 0 Then
            Dim I As Integer
            For I = 0 To txtubicaplace.Items.Count - 1
                If enomb.ToUpper = Trim(txtubicaplace.Items(I).ToString.ToUpper) Then
                    jOk = True
                End If
            Next
        End If

        If jOk = False Then
            Dim clisttxt As String = RutaMain.ToString & EmpFolder & "Servicios\ListaUbicaPlaces.txt"
            Try
                ' File number 1 is shared with CargaUbicacPlacle, and the Catch closes it so a
                ' failed write does not leave the number in use.
                FileOpen(1, clisttxt, OpenMode.Append)
                PrintLine(1, enomb.ToUpper)
                FileClose(1)
                jOk = True
            Catch ex As Exception
                FileClose(1)
                jOk = False
            End Try
        End If
        Return jOk
    End Function

    ''' <summary>
    ''' Returns False by default when the file does not exist. The list is cleared only after the
    ''' file opens, and each line becomes one item.
    ''' </summary>
    Public Function CargaUbicacPlacle() As Boolean
        Dim clistDist As String = RutaMain.ToString & EmpFolder & "Servicios\ListaUbicaPlaces.txt"
        If My.Computer.FileSystem.FileExists(clistDist) = False Then
            Exit Function
        End If

        Try
            FileOpen(1, clistDist, OpenMode.Input)
            txtubicaplace.Items.Clear()
            Do While EOF(1) <> True
                txtubicaplace.Items.Add(LineInput(1))
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub cmbClasificaDish_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbClasificaDish.KeyPress
        ' Enter moves focus to the supplier button.
        If e.KeyChar = Chr(13) Then
            cmdprovee.Focus()
        End If
    End Sub

End Class
