Imports MySql.Data.MySqlClient

''' <summary>
''' Replicates one statement to the branches (table sucursal): EntornoSucursalPrepara puts the kind
''' of change in lblaqui, its description in lblparametros, the statement in lblsentencias and the
''' branch id in lblall (0 = every branch). When shown, the window runs the statement on each
''' branch's server, on a database of the same name as this one, and lists the result per branch.
''' </summary>
Public Class TrabajaSucursal

    Private Sub TrabajaSucursal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Rows.Clear()
        Dim sql As String = "select suc_id, suc_nombre, suc_ip from sucursal where suc_anun=0"
        Dim t As DataTable
        If Val(lblall.Text) > 0 Then
            t = ConsultaTabla(sql & " and suc_id=@id", "@id", Val(lblall.Text))
        Else
            t = ConsultaTabla(sql)
        End If
        If t Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        For Each r As DataRow In t.Rows
            Dim servidor As String = r("suc_ip").ToString
            Dim resultado As String
            Try
                Using cn As New MySqlConnection(CadenaConexion(servidor, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                    cn.Open()
                    Using cmd As New MySqlCommand(lblsentencias.Text, cn)
                        resultado = "Aplicado (" & cmd.ExecuteNonQuery() & " registros)"
                    End Using
                End Using
            Catch ex As Exception
                resultado = "No aplicado: " & ex.Message
            End Try
            db1.Rows.Add(r("suc_nombre").ToString, servidor, resultado)
            db1.Refresh()
        Next
        Me.Cursor = Cursors.Default
        If db1.RowCount = 0 Then db1.Rows.Add("", "", "No hay sucursales activas")
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub TrabajaSucursal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Each statement is replicated by a fresh instance.
        Me.Dispose()
    End Sub
End Class
