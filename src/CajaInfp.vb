''' <summary>
''' Ingreso de Caja y Operador: the stations (cash registers) of table stations, listed and edited;
''' "Iniciar Turno" starts the shift of the user who was just validated (Seguro 22) on the chosen
''' station, which sales and payments then record as their operator and station.
''' </summary>
Public Class CajaInfp
    Public Sub New()
        InitializeComponent()
        Tabla = "stations"
        Consulta = "select * from stations order by nequipo asc"
    End Sub

    Private Sub tliniciar_Click(sender As Object, e As EventArgs) Handles tliniciar.Click
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then
            MsgBox("¡Seleccione la Caja o Estación del turno!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        EstacionDiarioTurno = dbtabla.CurrentRow.Cells("nequipo").Value.ToString
        OperadorDiariodeTurno = UsuarioEnMemoriaTemporal
        Quien_esDiarioOper = Quien_es
        Main.Text = "Sistemas DordaBex - Hotel  Ver.  1.0.29  " & Strings.Left(NombreEmpresa.ToString, 70) & ".. Usuario: (" & OperadorDiariodeTurno & ").."
        MsgBox("Turno iniciado: " & OperadorDiariodeTurno & " en " & EstacionDiarioTurno, MsgBoxStyle.Information, Me.Text)
        Me.Close()
    End Sub
End Class
