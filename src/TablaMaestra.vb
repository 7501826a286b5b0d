Imports MySql.Data.MySqlClient

''' <summary>
''' Shared by the master-data windows: lists the rows of one table (Consulta) in the grid dbtabla,
''' and Guardar writes back what was added, edited or deleted there. A window that inherits it
''' sets Tabla (and Consulta when it lists less than the whole table) before it is shown.
''' </summary>
Public Class TablaMaestra
    Protected Tabla As String = ""
    Protected Consulta As String = ""
    Private Adaptador As MySqlDataAdapter
    Private Datos As DataTable

    ''' <summary>
    ''' Reads the rows again; a connection or query failure shows the program's message and leaves
    ''' the grid empty.
    ''' </summary>
    Protected Overridable Sub Cargar()
        Dim sql As String = IIf(Consulta = "", "SELECT * FROM " & Tabla, Consulta)
        Try
            Adaptador = New MySqlDataAdapter(sql, CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
            Dim cb As New MySqlCommandBuilder(Adaptador)
            Datos = New DataTable
            Adaptador.Fill(Datos)
            ' Rows are added by tlnuevo: the grid's own new-row line, under Mono, puts two rows in
            ' the view for each one it adds and sends the typing to the wrong cell.
            Datos.DefaultView.AllowNew = False
            dbtabla.DataSource = Datos
        Catch ex As Exception
            dbtabla.DataSource = Nothing
            MsgBox("¡Imposible conectarse con la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid's added, edited and deleted rows to the table. Returns False, with the
    ''' reason shown, when the database refuses them.
    ''' </summary>
    Protected Overridable Function Guardar() As Boolean
        If Adaptador Is Nothing OrElse Datos Is Nothing Then Return False
        Try
            dbtabla.EndEdit()
            Me.Validate()
            Me.BindingContext(Datos).EndCurrentEdit()
            ' A new row the grid opened and nobody typed in (only nulls and the columns' defaults) is
            ' not a record; it is left out of the update, not removed, as Mono's grid then loses
            ' count of its rows.
            Dim filas As New List(Of DataRow)
            For Each r As DataRow In Datos.Rows
                If r.RowState <> DataRowState.Added OrElse Not Datos.Columns.Cast(Of DataColumn)().All(Function(c) IsDBNull(r(c)) OrElse r(c).Equals(c.DefaultValue)) Then filas.Add(r)
            Next
            Adaptador.Update(filas.ToArray)
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudo guardar!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

    Private Sub TablaMaestra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Tabla <> "" Or Consulta <> "" Then Cargar()
    End Sub

    ''' <summary>
    ''' Adds an empty row for the user to fill and makes it the current row.
    ''' </summary>
    Private Sub tlnuevo_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        If Datos Is Nothing OrElse dbtabla.ReadOnly Then Exit Sub
        Dim nueva As DataRow = Datos.NewRow()
        Datos.Rows.Add(nueva)
        For Each fila As DataGridViewRow In dbtabla.Rows
            If TypeOf fila.DataBoundItem Is DataRowView AndAlso CType(fila.DataBoundItem, DataRowView).Row Is nueva Then
                Dim celda As DataGridViewCell = fila.Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                If celda IsNot Nothing Then dbtabla.CurrentCell = celda
                Exit For
            End If
        Next
    End Sub

    Private Sub dbtabla_ReadOnlyChanged(sender As Object, e As EventArgs) Handles dbtabla.ReadOnlyChanged
        tlnuevo.Visible = Not dbtabla.ReadOnly
    End Sub

    Private Sub tlguardar_Click(sender As Object, e As EventArgs) Handles tlguardar.Click
        If Guardar() Then Cargar()
    End Sub

    Private Sub tleliminar_Click(sender As Object, e As EventArgs) Handles tleliminar.Click
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then Exit Sub
        If MsgBox("¿Eliminar el registro seleccionado?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            CType(dbtabla.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
            If Guardar() Then Cargar()
        End If
    End Sub

    Private Sub tlrefrescar_Click(sender As Object, e As EventArgs) Handles tlrefrescar.Click
        Cargar()
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
