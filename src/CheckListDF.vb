''' <summary>
''' Check list of the formal (tax) duties, table checklistdf: each duty with its period, due
''' date, whether and when it was done, and notes.
''' </summary>
Public Class CheckListDF
    Public Sub New()
        InitializeComponent()
        Tabla = "checklistdf"
        Consulta = "SELECT * FROM checklistdf ORDER BY clcumplido, clvence"
    End Sub

    Protected Overrides Sub Cargar()
        MyBase.Cargar()
        TitulosDeColumnas(dbtabla, "clid", "Nro.", "cldeber", "Deber formal", "clperiodo", "Período", "clvence", "Vence",
                          "clcumplido", "Cumplido", "clfechacumple", "Fecha cumplido", "clobserva", "Observaciones")
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos IsNot Nothing AndAlso datos.Columns.Contains("clid") Then datos.Columns("clid").ReadOnly = True
    End Sub

    ''' <summary>
    ''' Duties past their due date and not done show in red.
    ''' </summary>
    Private Sub dbtabla_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dbtabla.CellFormatting
        If e.RowIndex < 0 OrElse e.RowIndex >= dbtabla.Rows.Count OrElse dbtabla.Rows(e.RowIndex).IsNewRow Then Exit Sub
        If Not dbtabla.Columns.Contains("clvence") Or Not dbtabla.Columns.Contains("clcumplido") Then Exit Sub
        Dim fila As DataGridViewRow = dbtabla.Rows(e.RowIndex)
        Dim vence As Object = fila.Cells("clvence").Value
        Dim hecho As Object = fila.Cells("clcumplido").Value
        Dim cumplido As Boolean = hecho IsNot Nothing AndAlso Not IsDBNull(hecho) AndAlso (hecho.ToString = "True" Or Val(hecho.ToString) <> 0)
        If Not cumplido AndAlso vence IsNot Nothing AndAlso IsDate(vence) AndAlso CDate(vence).Date < FechaDeTrabajo() Then e.CellStyle.ForeColor = Color.Red
    End Sub

    Private Sub dbtabla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dbtabla.DataError
        e.ThrowException = False
    End Sub
End Class
