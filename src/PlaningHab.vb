''' <summary>
''' Room schedule: one row per room, one column per day, each day a stay holds marked R
''' (reserved) or O (occupied) with its account in the cell's tip, from the room locks and the
''' rooms of the reservations (MostrarCronogramaHab). The first day, the number of days and the
''' room type can be changed and the schedule printed. CalendarReserves and
''' CalendarReservesGraphic are this same window opened from their own places.
''' </summary>
Public Class PlaningHab
    ''' <summary>
    ''' Room the schedule is limited to; empty for every room.
    ''' </summary>
    Protected Habita As String = ""
    Protected Preparado As Boolean = False

    Public Sub New()
        InitializeComponent()
        cmbtipo.Items.Add("Todas")
        For i As Integer = 1 To 5
            cmbtipo.Items.Add(TiposHabitacionesSTR(i))
        Next
        cmbtipo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills the schedule before the window is shown: only the room nhabita when given, from the
    ''' date nfecha (the working date when empty). False when no room has a stay in those days.
    ''' </summary>
    Friend Function PreparaEntornoCalendarhab(ByVal nhabita As String, ByVal nfecha As String) As Boolean
        Habita = nhabita
        If IsDate(nfecha) Then dtdesde.Value = CDate(nfecha) Else dtdesde.Value = FechaDeTrabajo()
        Preparado = True
        Return Mostrar()
    End Function

    Protected Function Mostrar() As Boolean
        Dim hay As Boolean = MostrarCronogramaHab(db1, dtdesde.Value, CInt(ndias.Value), TiposHabitacionesINT(cmbtipo.Text), Habita)
        lblhabitacion.Text = If(Habita <> "", "Habitación " & Habita, "")
        Return hay
    End Function

    Private Sub PlaningHab_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub PlaningHab_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel1.BackColor = MyColorDordaBex
        lblreservada.BackColor = Color.LightSkyBlue
        lblocupada.BackColor = Color.IndianRed
        If Not Preparado Then
            dtdesde.Value = FechaDeTrabajo()
            Mostrar()
        End If
    End Sub

    Private Sub btnver_Click(sender As Object, e As EventArgs) Handles btnver.Click
        If Not Mostrar() Then
            MsgBox("¡No existen reservas ni ocupaciones en esas fechas!", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub btntodas_Click(sender As Object, e As EventArgs) Handles btntodas.Click
        Habita = ""
        Mostrar()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        If db1.RowCount = 0 Then Exit Sub
        ImprimirListado(Me.Text & " desde " & dtdesde.Value.ToString("dd/MM/yyyy") & " (R Reservada, O Ocupada)", TablaDeGrid(db1))
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
