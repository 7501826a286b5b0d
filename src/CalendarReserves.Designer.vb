<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarReserves
    Inherits PlaningHab

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CalendarReserves
        '
        Me.Name = "CalendarReserves"
        Me.Text = "Calendario de Reservaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
