''' <summary>
''' A list of products built from the product search (lblllamada "Scrip", which stays open to add
''' several): code, department, stock, unit and tax of each, with a count to fill in and its
''' difference with the stock; saved to a tab-separated file or printed.
''' </summary>
Public Class sripfile

    Public Sub New()
        InitializeComponent()
        For Each t As String In {"Código", "Departamento", "Existencia", "Medida", IVApais.ToString, "Conteo", "Diferencia"}
            DbScrpit.Columns.Add("c" & DbScrpit.Columns.Count, t)
        Next
        For i As Integer = 0 To 6
            DbScrpit.Columns(i).ReadOnly = i <> 5
        Next
        DbScrpit.Columns(1).Width = 200
        For Each i As Integer In {2, 5, 6}
            DbScrpit.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' Shows how many products the list holds and the department of the one just added.
    ''' </summary>
    Friend Sub Informar(ByVal ndato As String)
        LblInforme.Text = DbScrpit.Rows.Count & " productos en el listado.  Último agregado: " & ndato
    End Sub

    Private Sub DbScrpit_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DbScrpit.CellEndEdit
        If e.ColumnIndex <> 5 Then Exit Sub
        DbScrpit.Item(6, e.RowIndex).Value = NumeroDe(DbScrpit.Item(5, e.RowIndex).Value) - NumeroDe(DbScrpit.Item(2, e.RowIndex).Value)
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        BusquedaParaLlamada("Scrip", Modal)
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        If DbScrpit.CurrentRow Is Nothing Then Exit Sub
        DbScrpit.Rows.Remove(DbScrpit.CurrentRow)
        Informar("")
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If DbScrpit.Rows.Count = 0 Then Exit Sub
        DbScrpit.EndEdit()
        Dim sfd As New SaveFileDialog
        sfd.Title = "Guardar listado de productos"
        sfd.Filter = "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt|Archivo de Excel (*.csv) |*.csv"
        If sfd.ShowDialog <> DialogResult.OK Then Exit Sub
        If ExportarReporteS(DbScrpit, Text & " " & Main.lblfecaja.Text, sfd.FileName, "", vbTab, False) Then
            MsgBox("¡Listado guardado!", vbInformation, Text)
        Else
            MsgBox("¡No se pudo guardar el listado!", vbExclamation, Text)
        End If
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        DbScrpit.EndEdit()
        If DbScrpit.Rows.Count > 0 Then ImprimirListado(Text & " " & Main.lblfecaja.Text, TablaDeGrid(DbScrpit))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub sripfile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
