''' <summary>
''' Suppliers master (table proveedores). Opened from the menus it lists, adds, edits and deletes
''' suppliers. lblaccion says who asked for a supplier: 10 is the purchase reception (RecepcInven
''' gets its id, name and tax ID), 2 the product card (invent gets its id and name); picking a row
''' (double click or Seleccionar) hands it over and closes.
''' </summary>
Public Class proveedor
    Public Sub New()
        InitializeComponent()
        Consulta = "SELECT * FROM proveedores ORDER BY snombre"
    End Sub

    Private Sub proveedor_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tlseleccionar.Visible = (Val(lblaccion.Text) = 10 Or Val(lblaccion.Text) = 2)
    End Sub

    Private Sub proveedor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        lblaccion.Text = "0"
    End Sub

    Private Sub dbtabla_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbtabla.CellDoubleClick
        If e.RowIndex >= 0 And tlseleccionar.Visible Then Seleccionar()
    End Sub

    Private Sub tlseleccionar_Click(sender As Object, e As EventArgs) Handles tlseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub Seleccionar()
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then Exit Sub
        Dim fila As DataGridViewRow = dbtabla.CurrentRow
        If IsDBNull(fila.Cells("sproid").Value) OrElse fila.Cells("sproid").Value Is Nothing Then
            MsgBox("¡Guarde primero el proveedor nuevo!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim nid As String = fila.Cells("sproid").Value.ToString
        Dim nnombre As String = fila.Cells("snombre").Value.ToString
        Dim nrif As String = fila.Cells("srif").Value.ToString
        Select Case Val(lblaccion.Text)
            Case 10
                RecepcInven.txtidprov.Text = nid
                RecepcInven.txtprov.Text = nnombre
                RecepcInven.txtrifprov.Text = nrif
            Case 2
                invent.txtidprovee.Text = nid
                invent.txtprovee.Text = nnombre
        End Select
        Me.Close()
    End Sub
End Class
