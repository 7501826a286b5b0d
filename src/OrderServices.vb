''' <summary>
''' Service orders, table ordenservicio: date, service (code of servicios), customer and phone,
''' what is to be done, who does it, state, amount and delivery date.
''' </summary>
Public Class OrderServices
    Public Sub New()
        InitializeComponent()
        ' Tabla and Consulta are set before the base class loads. Ordering by osestado puts
        ' pending orders (0) first, then the newest date and id.
        Tabla = "ordenservicio"
        Consulta = "SELECT * FROM ordenservicio ORDER BY osestado, osfecha DESC, osid DESC"
    End Sub

    Protected Overrides Sub Cargar()
        MyBase.Cargar()
        ' The base Cargar fills dbtabla. Nothing more is done when its source is not a DataTable.
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing Then Exit Sub
        If datos.Columns.Contains("osid") Then datos.Columns("osid").ReadOnly = True
        ' New rows start with the working date, state 0 and amount 0; failing to set a default is
        ' ignored.
        Try
            If datos.Columns.Contains("osfecha") Then datos.Columns("osfecha").DefaultValue = FechaDeTrabajo()
            If datos.Columns.Contains("osestado") Then datos.Columns("osestado").DefaultValue = 0
            If datos.Columns.Contains("osmonto") Then datos.Columns("osmonto").DefaultValue = 0
        Catch ex As Exception
        End Try
        ' The state column shows codes 0 to 4 as the texts of EstadoOrdenServicioSTR.
        ColumnaDeCodigos(dbtabla, "osestado", "Estado", 0, 4, AddressOf EstadoOrdenServicioSTR)
        TitulosDeColumnas(dbtabla, "osid", "Orden Nro.", "osfecha", "Fecha", "osservicio", "Servicio", "oscliente", "Cliente", "ostelefono", "Teléfono",
                          "osdescribe", "Descripción del trabajo", "osresponsable", "Responsable", "osmonto", "Monto", "osentrega", "Entrega")
    End Sub

    Private Shared Function EstadoOrdenServicioSTR(ByVal n As Integer) As String
        Select Case n
            Case 1 : Return "En proceso"
            Case 2 : Return "Terminada"
            Case 3 : Return "Entregada"
            Case 4 : Return "Anulada"
            ' Any other number, 0 included, reads as Pendiente.
            Case Else : Return "Pendiente"
        End Select
    End Function

    Private Sub dbtabla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dbtabla.DataError
        ' Bad cell data is swallowed instead of raising an exception from the grid.
        e.ThrowException = False
    End Sub
End Class
