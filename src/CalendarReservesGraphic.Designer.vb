<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarReservesGraphic
    Inherits PlaningHab

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CalendarReservesGraphic
        '
        Me.Name = "CalendarReservesGraphic"
        Me.Text = "Esquema gráfico de Reservaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
