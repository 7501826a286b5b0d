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
        ' Duties past their due date and not done show in red.
        For Each fila As DataGridViewRow In dbtabla.Rows
            If fila.IsNewRow Then Continue For
            Dim vence As Object = fila.Cells("clvence").Value
            Dim hecho As Boolean = Val(If(fila.Cells("clcumplido").Value, "").ToString) <> 0 Or If(fila.Cells("clcumplido").Value, "").ToString = "True"
            If Not hecho AndAlso IsDate(vence) AndAlso CDate(vence).Date < FechaDeTrabajo() Then fila.DefaultCellStyle.ForeColor = Color.Red
        Next
    End Sub

    Private Sub dbtabla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dbtabla.DataError
        e.ThrowException = False
    End Sub
End Class
