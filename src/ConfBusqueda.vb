''' <summary>
''' Chooses which columns of the product search (Busqueda.db1) are shown. The search saves the
''' layout when it closes. Costo is offered only to the caller that may see it (Tag "28").
''' </summary>
Public Class ConfBusqueda

    Private Sub ConfBusqueda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstcolumnas.Items.Clear()
        For Each c As DataGridViewColumn In Busqueda.db1.Columns
            If c.HeaderText = "Costo" And Busqueda.Tag <> "28" Then Continue For
            lstcolumnas.Items.Add(c.HeaderText, c.Visible)
        Next
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If lstcolumnas.CheckedItems.Count = 0 Then
            MsgBox("¡Debe dejar al menos una columna visible!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        For i As Integer = 0 To lstcolumnas.Items.Count - 1
            Dim titulo As String = lstcolumnas.Items(i).ToString
            For Each c As DataGridViewColumn In Busqueda.db1.Columns
                If c.HeaderText = titulo Then c.Visible = lstcolumnas.GetItemChecked(i)
            Next
        Next
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ConfBusqueda_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
