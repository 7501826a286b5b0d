Imports MySql.Data.MySqlClient

''' <summary>
''' The five other currencies of the program and their exchange rates (row vdecov=10 of otrmoney:
''' name vnombN, type otipoN, internal rate vcambioaN, collection rate vcambiobN). Mode 0
''' (SeriedeAcciLocales(0), from the main menu) changes only the rates; mode 1 (from the
''' configuration) also names the currencies. The rates are written by DefinirTasaCambioAllMonedas,
''' which also reloads them and passes them on to the branches.
''' </summary>
Public Class MoneyAllsType
    Private Modo As Integer = 0

    Friend Sub SeriedeAcciLocales(ByVal nmodo As Integer)
        Modo = nmodo
        ReCargarTasasdeCambio()
        Dim nombres() As String = {Monex1.ToString, Monex2.ToString, Monex3.ToString, Monex4.ToString, Monex5.ToString}
        Dim tipos() As Short = {TipMone1, TipMone2, TipMone3, TipMone4, TipMone5}
        Dim tasasa() As Double = {Vmonexa1, Vmonexa2, Vmonexa3, Vmonexa4, Vmonexa5}
        Dim tasasb() As Double = {Vmonexb1, Vmonexb2, Vmonexb3, Vmonexb4, Vmonexb5}
        dbmonedas.Rows.Clear()
        For i As Integer = 0 To 4
            dbmonedas.Rows.Add(i + 1, nombres(i), tipos(i), tasasa(i), tasasb(i))
        Next
        dbmonedas.Columns(0).ReadOnly = True
        ' Names and types are edited only from the configuration.
        dbmonedas.Columns(1).ReadOnly = (Modo = 0)
        dbmonedas.Columns(2).ReadOnly = (Modo = 0)
        lbltitulo.Text = If(Modo = 0, "Tasas de cambio en " & Mone.ToString, "Monedas y tasas de cambio en " & Mone.ToString)
    End Sub

    Private Function Valor(ByVal fila As Integer, ByVal col As Integer) As Double
        Dim v As String = Convert.ToString(dbmonedas.Item(col, fila).Value)
        If IsNumeric(v) Then Return CDbl(v)
        Return 0
    End Function

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        dbmonedas.EndEdit()
        If Modo = 1 And Not GuardarNombres() Then Exit Sub
        If DefinirTasaCambioAllMonedas(Valor(0, 3), Valor(0, 4), Valor(1, 3), Valor(1, 4), Valor(2, 3), Valor(2, 4), Valor(3, 3), Valor(3, 4), Valor(4, 3), Valor(4, 4), If(chkproductos.Checked, 1, 0)) Then
            ' The main window shows the first currency's rate.
            Main.UpdateHeres()
            MsgBox("¡Tasas de cambio guardadas Satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Else
            MsgBox("¡No se pudieron guardar las tasas de cambio!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes the names and types to the otrmoney row, creating the row when there is none.
    ''' </summary>
    Private Function GuardarNombres() As Boolean
        Try
            Using cn As New MySqlConnection(CadenaConexion(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal))
                cn.Open()
                Using cmd As New MySqlCommand("insert into otrmoney(vdecov) select 10 from dual where not exists (select 1 from otrmoney where vdecov=10)", cn)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New MySqlCommand("update otrmoney set vnomb1=@n1,otipo1=@t1,vnomb2=@n2,otipo2=@t2,vnomb3=@n3,otipo3=@t3,vnomb4=@n4,otipo4=@t4,vnomb5=@n5,otipo5=@t5 where vdecov=10", cn)
                    For i As Integer = 0 To 4
                        cmd.Parameters.AddWithValue("@n" & (i + 1), Trim(Convert.ToString(dbmonedas.Item(1, i).Value)))
                        cmd.Parameters.AddWithValue("@t" & (i + 1), CInt(Valor(i, 2)))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudieron guardar las monedas!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub MoneyAllsType_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
