''' <summary>
''' Joins a restaurant account (the place in lbltipo and lblnromesa, its total in lbltcuenta) to
''' the account of a room with guests checked in (cuentavinc with cone 1): the chosen room
''' account takes the consumption through ventas.ListoVincular, in the room account's currency.
''' </summary>
Public Class Vincular
    Private Sub Vincular_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only accounts with cone equal to 1 are listed. ConsultaParam opens its own connection and
    ''' returns an empty table on a connection failure, so the grid then stays empty and the label
    ''' reads "0 habitaciones ocupadas".
    ''' </summary>
    Private Sub Vincular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        db1.Columns.Clear()
        ' The column order is a contract with btnvincular_Click: Cells(0) must be the account id,
        ' Cells(1) the room and Cells(5) the currency text.
        For Each titulo As String In New String() {"Cuenta", "Habitación", "Huésped", "Entrada", "Salida", "Moneda"}
            db1.Columns.Add(titulo, titulo)
        Next
        db1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' The LEFT JOIN keeps an account that has no matching guest. Its hnombre comes back as
        ' DBNull, and ToString shows it as an empty name.
        Dim t As DataTable = ConsultaParam("SELECT c.cctaid,c.ctnrohab,c.cdatestart,c.cdatefinish,c.cmoneydif,h.hnombre FROM cuentavinc c" &
                                           " LEFT JOIN huespedes h ON h.hid=c.cidtitular WHERE c.cone=@st ORDER BY c.ctnrohab", "@st", 1)
        For Each r As DataRow In t.Rows
            ' cmoneydif passes through Val and then CInt, so a non-numeric value reaches
            ' DevMonedaSTR as 0.
            db1.Rows.Add(r("cctaid").ToString, r("ctnrohab").ToString, r("hnombre").ToString, FechaFormatedCustomFromYMD(r("cdatestart")),
                         FechaFormatedCustomFromYMD(r("cdatefinish")), DevMonedaSTR(CInt(Val(r("cmoneydif").ToString))))
        Next
        lblcuentas.Text = db1.RowCount & " habitaciones ocupadas"
    End Sub

    Private Sub btnvincular_Click(sender As Object, e As EventArgs) Handles btnvincular.Click
        If db1.CurrentRow Is Nothing Then
            MsgBox("¡Seleccione la cuenta de la Habitación!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim r As DataGridViewRow = db1.CurrentRow
        ' Val turns non-numeric account text into 0. That id is still passed on after the
        ' confirmation.
        Dim ncta As Integer = CInt(Val(r.Cells(0).Value.ToString))
        If MsgBox("¿Vincular " & lbltipo.Text & " " & lblnromesa.Text & " por " & lbltcuenta.Text & " a la Habitación " & r.Cells(1).Value.ToString &
                  " (Cuenta Nro. " & ncta & ")?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        ' The currency is passed as the text shown in the grid, not as the numeric code. On
        ' failure the window stays open so another room can be chosen.
        If ventas.ListoVincular(ncta, r.Cells(5).Value.ToString) Then
            MsgBox("¡Consumo vinculado a la Habitación " & r.Cells(1).Value.ToString & "!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Else
            MsgBox("¡No se pudo vincular la cuenta!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' A double-click goes through the same selection check and confirmation as the button.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        btnvincular.PerformClick()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub
End Class
