''' <summary>
''' Advanced database functions: lists the tables of the program's database with their rows and
''' size, and checks, repairs, optimizes or analyzes the selected ones, showing the server's answer
''' for each.
''' </summary>
Public Class AvancedDB

    Private Sub AvancedDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbltitulo.Text = "Base de datos " & DBGlobal & " en " & Ser_localHost
        Listar()
    End Sub

    Private Sub Listar()
        dbtablas.DataSource = ConsultaTabla("select table_name as Tabla, engine as Motor, table_rows as Registros, round((data_length+index_length)/1024) as KB from information_schema.tables where table_schema=@db order by table_name", "@db", DBGlobal)
    End Sub

    ''' <summary>
    ''' Runs the maintenance statement on each selected table. Table names come from the server's
    ''' own list, quoted as identifiers.
    ''' </summary>
    Private Sub Ejecutar(ByVal accion As String)
        If dbtablas.SelectedRows.Count = 0 Then
            MsgBox("¡Seleccione las tablas!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim nombres As New List(Of String)
        For Each r As DataGridViewRow In dbtablas.SelectedRows
            nombres.Add("`" & Convert.ToString(r.Cells("Tabla").Value).Replace("`", "``") & "`")
        Next
        Me.Cursor = Cursors.WaitCursor
        Dim resultado As DataTable = ConsultaTabla(accion & " TABLE " & String.Join(",", nombres.ToArray()))
        Me.Cursor = Cursors.Default
        dbresultado.DataSource = resultado
        Listar()
    End Sub

    Private Sub tlverificar_Click(sender As Object, e As EventArgs) Handles tlverificar.Click
        Ejecutar("CHECK")
    End Sub

    Private Sub tlreparar_Click(sender As Object, e As EventArgs) Handles tlreparar.Click
        If MsgBox("¿Reparar las tablas seleccionadas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then Ejecutar("REPAIR")
    End Sub

    Private Sub tloptimizar_Click(sender As Object, e As EventArgs) Handles tloptimizar.Click
        Ejecutar("OPTIMIZE")
    End Sub

    Private Sub tlanalizar_Click(sender As Object, e As EventArgs) Handles tlanalizar.Click
        Ejecutar("ANALYZE")
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub

    Private Sub AvancedDB_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
