''' <summary>
''' Departments, sub-departments, brands and lines (table mlinea, ltipolinea 0 to 3): lists the
''' entries of one type, adds, renames and deletes them, and hands the chosen one to the window
''' that opened it. lblllamada says who that is: 0 the main menu (manage only), 1 the product
''' window's department, 2 its sub-department (those of its department and the unlinked ones),
''' 7 the scale list, which reads the chosen code from BalStreCon.Label6.Tag.
''' </summary>
Public Class Departamentos
    Private ReadOnly NombresTipo() As String = {"Departamentos", "Sub Departamentos", "Marcas", "Líneas"}
    Private TipoLinea As Short = 0
    Private Cargando As Boolean = False

    ''' <summary>
    ''' The type listed when the window shows: 0 departments, 1 sub-departments, 2 brands, 3 lines.
    ''' </summary>
    Friend Sub IniciaLocal(ByVal ntipo As Short)
        TipoLinea = ntipo
    End Sub

    Private Sub Departamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargando = True
        CmbTipo.Items.Clear()
        CmbTipo.Items.AddRange(NombresTipo)
        CmbTipo.SelectedIndex = Math.Max(0, Math.Min(3, CInt(TipoLinea)))
        Cargando = False
        ' Only the menu may switch between types; a caller that picks gets the type it asked for.
        CmbTipo.Enabled = Val(lblllamada.Text) = 0
        BtnSeleccionar.Visible = Val(lblllamada.Text) <> 0
        DbLineas.Columns.Clear()
        DbLineas.Columns.Add("lcodigo", "Código")
        DbLineas.Columns.Add("llinea", "Nombre")
        DbLineas.Columns.Add("lcodigosub", "Vínculo")
        DbLineas.Columns(1).Width = 300
        Cargar()
    End Sub

    Private Sub CmbTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTipo.SelectedIndexChanged
        If Cargando Then Exit Sub
        TipoLinea = CShort(CmbTipo.SelectedIndex)
        Cargar()
    End Sub

    ''' <summary>
    ''' Department the sub-departments belong to when the product window asks for one.
    ''' </summary>
    Private Function Vinculo() As Integer
        If TipoLinea = 1 And Val(lblllamada.Text) = 2 Then Return CInt(Val(invent.txtiddep.Text))
        Return 0
    End Function

    Private Sub Cargar()
        Text = NombresTipo(TipoLinea)
        DbLineas.Rows.Clear()
        Dim sql As String = "select lcodigo, llinea, lcodigosub from mlinea where ltipolinea=@t"
        If Vinculo() > 0 Then sql &= " and (lcodigosub=@v or lcodigosub=0)"
        Dim t As DataTable = ConsultaParam(sql & " order by llinea", "@t", TipoLinea, "@v", Vinculo())
        For Each r As DataRow In t.Rows
            DbLineas.Rows.Add(r("lcodigo").ToString, r("llinea").ToString.ToUpper, r("lcodigosub").ToString)
        Next
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Dim nombre As String = Trim(TxtNombre.Text)
        If nombre = "" Then TxtNombre.Focus() : Exit Sub
        If DevolverDepartayMarcaINT(TipoLinea, nombre) > 0 Then
            MsgBox("¡Ya existe " & nombre & " en " & NombresTipo(TipoLinea) & "!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim codigo As Integer = VerificarEstabilidadNumberDeparta(TipoLinea) + 1
        If CrearLineasyMarcas(TipoLinea, codigo, nombre, Vinculo()) = 1 Then
            TxtNombre.Text = ""
            Cargar()
        Else
            MsgBox("¡No se pudo agregar " & nombre & "!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Function CodigoActual() As Integer
        If DbLineas.CurrentRow Is Nothing Then Return 0
        Return CInt(Val(DbLineas.Item(0, DbLineas.CurrentRow.Index).Value))
    End Function

    Private Sub BtnRenombrar_Click(sender As Object, e As EventArgs) Handles BtnRenombrar.Click
        Dim codigo As Integer = CodigoActual()
        Dim nombre As String = Trim(TxtNombre.Text)
        If codigo = 0 Or nombre = "" Then Exit Sub
        If EjecutaParam("UPDATE mlinea SET llinea=@n WHERE ltipolinea=@t AND lcodigo=@c", "@n", Replace(nombre, "'", ""), "@t", TipoLinea, "@c", codigo) Then
            TxtNombre.Text = ""
            Cargar()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        Dim codigo As Integer = CodigoActual()
        If codigo = 0 Then Exit Sub
        ' A department or sub-department that products still use is kept.
        If TipoLinea = 0 Or TipoLinea = 1 Then
            Dim campo As String = If(TipoLinea = 0, "pdepaid", "plinid")
            If ConsultaParam("select pcode from productos where " & campo & "=@c limit 1", "@c", codigo).Rows.Count > 0 Then
                MsgBox("¡Existen productos asignados a " & DbLineas.Item(1, DbLineas.CurrentRow.Index).Value & "!", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
        End If
        If MsgBox("¿Eliminar " & DbLineas.Item(1, DbLineas.CurrentRow.Index).Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Seguro(116, "Eliminar " & DbLineas.Item(1, DbLineas.CurrentRow.Index).Value)
        If HRespA = False Then Exit Sub
        If EjecutaParam("DELETE FROM mlinea WHERE ltipolinea=@t AND lcodigo=@c", "@t", TipoLinea, "@c", codigo) Then Cargar()
    End Sub

    ''' <summary>
    ''' Hands the chosen entry to the caller named in lblllamada and closes.
    ''' </summary>
    Private Sub Seleccionar()
        Dim codigo As Integer = CodigoActual()
        If codigo = 0 Then Exit Sub
        Dim nombre As String = DbLineas.Item(1, DbLineas.CurrentRow.Index).Value.ToString
        Select Case Val(lblllamada.Text)
            Case 1
                invent.txtiddep.Text = codigo
                invent.txtdepartamento.Text = nombre
            Case 2
                invent.Txtidsublinea.Text = codigo
                invent.TxtsubDepartamento.Text = nombre
            Case 7
                BalStreCon.Label6.Tag = codigo
            Case Else
                Exit Sub
        End Select
        Close()
    End Sub

    Private Sub BtnSeleccionar_Click(sender As Object, e As EventArgs) Handles BtnSeleccionar.Click
        Seleccionar()
    End Sub

    Private Sub DbLineas_DoubleClick(sender As Object, e As EventArgs) Handles DbLineas.DoubleClick
        If Val(lblllamada.Text) = 0 Then
            If DbLineas.CurrentRow IsNot Nothing Then TxtNombre.Text = DbLineas.Item(1, DbLineas.CurrentRow.Index).Value.ToString
        Else
            Seleccionar()
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Departamentos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Each call prepares a fresh instance with its own lblllamada and type.
        Dispose()
    End Sub
End Class
