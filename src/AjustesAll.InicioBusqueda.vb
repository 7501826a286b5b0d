' Prepares stock adjustments (entries and exits) on a form. It builds the adjustment grid's
' columns, locks and unlocks the input controls, and looks up a product by code in the database to
' fill its cost and per-location stock labels. After every lookup, agiliza decides whether the add
' button may be used. On load the form locks its inputs, builds the grid, sets both range dates to
' Main's date, loads the adjustments in that range, and, if Tag holds a number, opens that earlier
' adjustment. Starting a new adjustment needs confirmation, marks the form "Ocupado", and reopens
' a pending autosaved adjustment for this machine if one exists.
Partial Class AjustesAll
    Inherits System.Windows.Forms.Form

    Private Sub GridLocal_iniciaAjustes()
        ' If the grid already has columns, nothing is rebuilt, so this can be called more than
        ' once. The alignment lines below use these fixed positions, so inserting a column shifts
        ' every later index.
        If dbajuste.ColumnCount > 1 Then Exit Sub
        dbajuste.Columns.Clear()
        dbajuste.Columns.Add(0, "Codigo")
        dbajuste.Columns.Add(1, "Descripción")
        dbajuste.Columns.Add(2, "Entradas")
        dbajuste.Columns.Add(3, "Salidas")
        dbajuste.Columns.Add(4, "Costo Entrada")
        dbajuste.Columns.Add(5, "Costo Salidas")
        dbajuste.Columns.Add(6, "Moneda")
        dbajuste.Columns.Add(7, "Ubicación")
        dbajuste.Columns.Add(8, "Motivo")
        dbajuste.Columns.Add(9, "Fecha")
        dbajuste.Columns.Add(10, "Tipo Unidad")
        dbajuste.Columns.Add(11, "Serial")
        dbajuste.Columns.Add(12, "Listado Seriales")
        dbajuste.Columns.Add(13, "Lote")
        dbajuste.Columns.Add(14, "F.Lote")
        dbajuste.Columns.Add(15, "T")
        dbajuste.Columns.Add(16, "C")
        dbajuste.Columns.Add(17, "tipo")
        dbajuste.Columns.Add(18, "Ex. Anterior")
        dbajuste.Columns.Add(19, "Ex. Actual")
        dbajuste.Columns.Add(20, "Costo de Ext. Anterior")
        dbajuste.Columns.Add(21, "Costo de Ext. Actual")
        dbajuste.Columns.Add(22, "Observaciones")
        ' The header takes Mone's text when the grid is first built. Because of the guard above, a
        ' later change to Mone does not update this header.
        dbajuste.Columns.Add(23, "Tasa cambio " & Mone.ToString)
        dbajuste.Columns.Add(24, "Validación")
        dbajuste.Columns(1).Width = 200
        dbajuste.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbajuste.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Passing True makes the responsible-person field read-only.
    ''' </summary>
    Public Sub LockPanelA(ByVal truep As Boolean)
        txtresponsable.ReadOnly = truep
        If truep = False Then truep = True Else truep = False
    End Sub

    Public Sub LockProductos(ByVal truep As Boolean)
        txtbuscarajuste.ReadOnly = truep
        txtcomentarios.ReadOnly = truep
        txtcant.ReadOnly = truep
        ' The flag is inverted here so the buttons and combos get the opposite of the text boxes.
        ' For example, LockProductos(True) makes the text boxes read-only and disables the buttons
        ' and combos.
        If truep = False Then truep = True Else truep = False
        Button2.Enabled = truep
        cmborigena.Enabled = truep
        cmbtipoajuste.Enabled = truep
        cmbmotivo.Enabled = truep
        tlimportar.Enabled = truep
    End Sub

    ''' <summary>
    ''' Counts six conditions: a responsible person, a product description, a product code, a
    ''' quantity above zero, a check that depends on the adjustment type, and a motive. Only when
    ''' all six hold is btnagrega enabled with the add image. If the type is neither "Entrada" nor
    ''' "Salida", the count stops at five at most.
    ''' </summary>
    Public Sub agiliza()
        Dim nC As Integer = 0
        btnagrega.Image = My.Resources._error
        lblactivo.Text = "Datos sin definir"
        If txtresponsable.Text <> "" Then nC = nC + 1
        If lblelproducto.Text <> "" Then nC = nC + 1
        If lblcodigo1.Text <> "" Then nC = nC + 1
        Dim Acun As Double = 0
        ' A non-numeric quantity leaves Acun at 0, so the quantity condition fails.
        If IsNumeric(txtcant.Text) = True Then Acun = txtcant.Text
        If Acun > 0 Then nC = nC + 1
        If cmbtipoajuste.Text = "Entrada" Then
            nC = nC + 1
        ElseIf cmbtipoajuste.Text = "Salida" Then
            ' "~" is the stock shown for products with pden = 1, so any exit quantity passes.
            ' Otherwise the quantity must not exceed the shown stock. For example, with stock "10"
            ' and quantity 12 this condition fails, nC reaches at most 5, and the button stays
            ' disabled.
            If lblpexiste.Text = "~" Then
                nC = nC + 1
            Else
                If Acun <= lblpexiste.Text Then nC = nC + 1
            End If
        End If
        If cmbmotivo.Text <> "" Then nC = nC + 1
        If nC = 6 Then
            btnagrega.Enabled = True
            btnagrega.Image = My.Resources.add
            lblactivo.Text = "Preparado para Incluir como " & cmbtipoajuste.Text & " de " & txtcant.Text & " " & txtbuscarajuste.Text & " " & lblelproducto.Text
        Else
            lblactivo.Text = "Aun faltan datos para incluir el producto en el listado"
            btnagrega.Image = My.Resources._error
            btnagrega.Enabled = False
        End If
    End Sub

    Public Sub ActivarBotones(ByVal truep As Boolean)
        tledit1.Enabled = truep
        tlkill1.Enabled = truep
        tlseriales.Enabled = truep
    End Sub

    Private Sub AjustesAll_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label8.BackColor = MyColorDordaBex
        Label8.Text = "Preparación de Ajustes de Egresos e Ingresos"
        LockPanelA(True)
        LockProductos(True)

        GridLocal_iniciaAjustes()
        ' The adjustment date and both range dates come from the text of Main's date label.
        lblfechaajuste.Value = Main.lblfecaja.Text
        llenarListaAjust()

        date1.Value = Main.lblfecaja.Text
        date2.Value = Main.lblfecaja.Text
        CargarAjustes(CStr(date1.Value), CStr(date2.Value), False)

        Me.Location = New Point(5, 6)
        ' A non-empty Tag is read with Val as the number of an earlier adjustment. Only if that
        ' load succeeds does the form switch to the second tab, clear Tag and recompute totals.
        If Me.Tag <> "" Then
            If CargarUnAjustePrevio(CInt(Val(Me.Tag))) Then
                TabControl1.SelectTab(1)
                Me.Tag = ""
                Suma_autoconsumo()
            End If
        End If
    End Sub

    Private Sub date1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        ' Enter moves focus from the start date to the end date, then on to the toolbar.
        If e.KeyChar = Chr(13) Then date2.Focus()
    End Sub

    Private Sub date2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip2.Focus()
    End Sub

    Private Sub date2_ValueChanged(sender As Object, e As System.EventArgs) Handles date2.ValueChanged
        seleccionar()
    End Sub

    Private Sub date1_ValueChanged(sender As Object, e As System.EventArgs) Handles date1.ValueChanged
        seleccionar()
    End Sub

    Private Sub seleccionar()
        Dim fecha As Date = date1.Value
        ' The caption is the prefix stored in lblopcione.Tag followed by the current range. It is
        ' rebuilt whenever either date changes.
        lblopcione.Text = lblopcione.Tag & " Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
    End Sub

    ''' <summary>
    ''' Returns True only when a product with exactly this code is found. A failed connection exits
    ''' at once with the default False and leaves the labels untouched.
    ''' </summary>
    Friend Function Buscar_ProdAjustes(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function

        MyData = New DataTable

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pmedida, piva, pexiste, pcosto, pextras, pventa1, pdeposito1, pdeposito2, pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pden, pmoneydif FROM productos where pcode = @pcode;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' The fields are cleared after the query and before filling. When no row matches, the
            ' fields stay empty and agiliza then disables the add button.
            LimpiarAjustes()
            Dim estado As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblcodigo1.Text = MyData.Rows(0).Item("pcode").ToString.ToUpper
                lblelproducto.Text = MyData.Rows(0).Item("pdescribe").ToString
                lbltipoprod.Text = MyData.Rows(0).Item("pmedida").ToString
                ' The currency text comes from the numeric pmoneydif value; a non-numeric value
                ' gives Val 0.
                lblmonedal.Text = DevMonedaSTR(CInt(Val(MyData.Rows(0).Item("pmoneydif").ToString)))
                Dim Costo As Double = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString)
                lblpcosto.Text = My_Formati(Costo, decTot, 1)
                txttip.Text = Val(MyData.Rows(0).Item("pden").ToString)
                ' A pden value of 1 shows the stock as "~" and zeroes every location label, which
                ' agiliza treats as always enough for an exit.
                If Val(txttip.Text) = 1 Then
                    lblpexiste.Text = "~"
                    lblexlocal.Text = 0
                    lblex1.Text = 0
                    lblex2.Text = 0
                    lblex3.Text = 0
                    lblex4.Text = 0
                    lblex5.Text = 0
                    lblex6.Text = 0
                    lblex7.Text = 0
                    lblex8.Text = 0
                    lblex9.Text = 0
                    lblex10.Text = 0
                Else
                    ' Each stock value is formatted with the decimals that DevFormatoUnidadINT
                    ' gives for the product's unit type.
                    lblexlocal.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pexiste").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex1.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex2.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex3.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex4.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex5.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex6.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex7.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex8.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex9.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))
                    lblex10.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, DevFormatoUnidadINT(lbltipoprod.Text), 0))

                    dedondeagarro()
                End If
                estado = True
            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            ' Re-evaluated here so the add button reflects the product just loaded, or its
            ' absence.
            agiliza()
            Buscar_ProdAjustes = estado
        Catch ex As Exception
            CN_Close(CoN)
            Buscar_ProdAjustes = False
        End Try
    End Function

    Private Sub txtbuscarajuste_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbuscarajuste.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Focus moves to the origin combo only when the product was found.
            If Buscar_ProdAjustes(txtbuscarajuste.Text) Then cmborigena.Focus()
        End If
    End Sub

    Private Sub cmdnuevo_Click(sender As Object, e As System.EventArgs) Handles cmdnuevo.Click
        ' "Ocupado" is set further down once a new adjustment starts, so a second start is ignored
        ' until that text changes.
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        Main.UpdateHeres()
        HRespA = False
        ' The process continues only if HRespA is True after Seguro(11, "") returns.
        Seguro(11, "")
        If HRespA = False Then Exit Sub
        LockPanelA(False)
        LockProductos(False)
        LimpiarDatosAutoconsumo()
        TabControl1.SelectTab(1)
        ' The adjustment is signed with the user held in UsuarioEnMemoriaTemporal.
        txtfirmaajuste.Text = UsuarioEnMemoriaTemporal
        txtresponsable.Focus()
        llenarListaAjust()
        EstadoToolStripMenuItem.Text = "Ocupado"
        lblfechaajuste.Text = Trim(Main.lblfecaja.Text)
        tlkill2.Enabled = False
        cmdnuevo.Enabled = False
        cmdcancel.Enabled = True
        cmdsaves.Enabled = True
        ' A True result means a pending adjustment for this machine was found and opened.
        Dim respu As Boolean = abrirAutoguardado(YoSoy)
        If respu = True Then
            MsgBox("¡Existe un Ajuste Pendiente sin Procesar en este Equipo!" & vbNewLine & "¡Se abrirá el Ajuste Pendiente!", MsgBoxStyle.Information, "Ajuste de Productos en Proceso")
            ' If the reopened adjustment already has rows, the responsible panel is locked again
            ' and processing is enabled.
            If dbajuste.Rows.Count > 0 Then
                LockPanelA(True)
                cmdproceder.Enabled = True
                cmdcancel.Enabled = True
                cmdsaves.Enabled = True
                tlkill2.Enabled = True
            End If
            Suma_autoconsumo()
            txtcant.Clear()
            txtbuscarajuste.Focus()
        End If
    End Sub
End Class
