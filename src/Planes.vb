''' <summary>
''' Room price plans (table planes): description, the room category the plan applies to
''' (paplica), currency (pmoneydif), tax (piva) and its prices: pt1 the night, pt2 the second
''' price (B), pt3 the short stay and pt4 the medium stay. From the main menu it is the plans
''' master (saving asks for permission 66, deleting for 123). Opened with lblllamada set to
''' "adminpr", "checknew", "ReservacionesNew" or "reserva" (Reservaciones) and the room category in
''' cmbaplicplan.Tag, it lists that category's plans and hands the chosen one to the caller's DefinirPlanenBase.
''' </summary>
Public Class Planes
    Public Sub New()
        InitializeComponent()
        Tabla = "planes"
        cmbaplicplan.Items.Add("Todas")
        For i As Integer = 1 To 12
            cmbaplicplan.Items.Add(CategoriasHabitacionesSTR(i))
        Next
        cmbaplicplan.SelectedIndex = 0
    End Sub

    Private Function EsSelector() As Boolean
        Return lblllamada.Text = "adminpr" Or lblllamada.Text = "checknew" Or lblllamada.Text = "ReservacionesNew" Or lblllamada.Text = "reserva"
    End Function

    Private Sub Planes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Planes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If cmbaplicplan.Tag IsNot Nothing AndAlso cmbaplicplan.Tag.ToString <> "" Then cmbaplicplan.Text = cmbaplicplan.Tag.ToString
        Dim selector As Boolean = EsSelector()
        tlseleccionar.Visible = selector
        tlguardar.Visible = Not selector
        tleliminar.Visible = Not selector
        dbtabla.ReadOnly = selector
        dbtabla.AllowUserToAddRows = False
        dbtabla.AllowUserToDeleteRows = Not selector
        cmbaplicplan.Enabled = Not selector
        If selector Then Me.Text = "Seleccionar Plan de Precios (" & cmbaplicplan.Text & ")"
        Filtrar()
    End Sub

    Protected Overrides Sub Cargar()
        MyBase.Cargar()
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing Then Exit Sub
        For Each campo As String In New String() {"pmoneydif", "piva", "pt1", "pt2", "pt3", "pt4"}
            Try
                If datos.Columns.Contains(campo) Then datos.Columns(campo).DefaultValue = 0
            Catch ex As Exception
            End Try
        Next
        If datos.Columns.Contains("pidplan") Then datos.Columns("pidplan").ReadOnly = True
        Dim monedas As Integer = 0
        For idm As Integer = 1 To 5
            If DevMonedaSTR(idm) <> "" Then monedas = idm
        Next
        ColumnaDeCodigos(dbtabla, "paplica", "Aplica a", 1, 12, AddressOf CategoriasHabitacionesSTR)
        ColumnaDeCodigos(dbtabla, "pmoneydif", "Moneda", 0, monedas, AddressOf DevMonedaSTR)
        ColumnaDeCodigos(dbtabla, "piva", "Impuesto", 0, 5, AddressOf DevTaxNameSTR)
        TitulosDeColumnas(dbtabla, "pidplan", "Nro.", "pdes", "Descripción", "pt1", "Precio Noche", "pt2", "Precio B",
                          "pt3", "Estadía Corta", "pt4", "Estadía Media")
        ' Mono's grid, when typing starts in its own new row, adds two rows to the table and then
        ' loses count of its rows: the master keeps instead a blank plan at the end to type into,
        ' and another follows once it is typed in (Guardar leaves the untouched one out).
        dbtabla.AllowUserToAddRows = False
        If Not EsSelector() Then
            datos.Rows.Add(datos.NewRow())
            AddHandler datos.ColumnChanged, AddressOf PlanEnBlancoEscrito
        End If
        Filtrar()
    End Sub

    Private Sub PlanEnBlancoEscrito(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        Dim datos As DataTable = DirectCast(sender, DataTable)
        If datos.Rows.Count = 0 OrElse datos.Rows(datos.Rows.Count - 1) IsNot e.Row Then Exit Sub
        datos.Rows.Add(datos.NewRow())
        For Each c As DataColumn In datos.Columns
            If Not c.ReadOnly AndAlso IsDBNull(e.Row(c)) AndAlso Not IsDBNull(c.DefaultValue) Then e.Row(c) = c.DefaultValue
        Next
    End Sub

    ''' <summary>
    ''' Shows only the plans of the category chosen in cmbaplicplan (all for "Todas"); a plan
    ''' added meanwhile takes that category.
    ''' </summary>
    Private Sub Filtrar()
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing OrElse Not datos.Columns.Contains("paplica") Then Exit Sub
        Dim cat As Integer = CategoriasHabitacionesINT(cmbaplicplan.Text)
        If cat > 0 Then
            datos.DefaultView.RowFilter = "paplica = " & cat & " OR paplica IS NULL"
            Try
                datos.Columns("paplica").DefaultValue = cat
            Catch ex As Exception
            End Try
        Else
            datos.DefaultView.RowFilter = ""
        End If
    End Sub

    ''' <summary>
    ''' Saving asks for permission 66 (modify plans), deleting for 123; refused, the changes are
    ''' undone.
    ''' </summary>
    Protected Overrides Function Guardar() As Boolean
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos IsNot Nothing Then
            dbtabla.EndEdit()
            Me.BindingContext(datos).EndCurrentEdit()
            Dim borra As Boolean = datos.GetChanges(DataRowState.Deleted) IsNot Nothing
            Dim cambia As Boolean = datos.GetChanges(DataRowState.Added Or DataRowState.Modified) IsNot Nothing
            If Not borra And Not cambia Then Return True
            HRespA = False
            If borra Then
                Seguro(123, "Eliminar Planes de cobro")
            Else
                Seguro(66, "Modificar Planes de cobro")
            End If
            If HRespA = False Then
                datos.RejectChanges()
                Return False
            End If
        End If
        Return MyBase.Guardar()
    End Function

    Private Sub cmbaplicplan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbaplicplan.SelectedIndexChanged
        Filtrar()
    End Sub

    ''' <summary>
    ''' Hands the plan of the current row to the caller, which takes its prices for the stay type
    ''' it has chosen, and closes.
    ''' </summary>
    Private Sub Seleccionar()
        If Not EsSelector() Then Exit Sub
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then Exit Sub
        Dim idplan As Integer = CInt(Val(If(dbtabla.CurrentRow.Cells("pidplan").Value, "").ToString))
        If idplan = 0 Then Exit Sub
        Select Case lblllamada.Text
            Case "adminpr"
                AdminProceso.DefinirPlanenBase(idplan, AdminProceso.cmbestadia.Text)
                AdminProceso.CalcPlanxprecio()
            Case "checknew"
                CheckInOutDone.DefinirPlanenBase(idplan, CheckInOutDone.cmbestadia.Text)
            Case "ReservacionesNew"
                ReservasNew.DefinirPlanenBase(idplan, ReservasNew.cmbestadia.Text)
            Case "reserva"
                Reservaciones.DefinirPlanenBase(idplan)
        End Select
        Me.Close()
    End Sub

    Private Sub tlseleccionar_Click(sender As Object, e As EventArgs) Handles tlseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub dbtabla_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbtabla.CellDoubleClick
        ' After the grid's event: choosing closes and disposes this window, and Mono's grid still
        ' uses its handle after the event.
        If e.RowIndex >= 0 Then BeginInvoke(New MethodInvoker(AddressOf Seleccionar))
    End Sub

    Private Sub dbtabla_KeyDown(sender As Object, e As KeyEventArgs) Handles dbtabla.KeyDown
        If e.KeyCode = Keys.Enter And EsSelector() Then
            e.Handled = True
            BeginInvoke(New MethodInvoker(AddressOf Seleccionar))
        End If
    End Sub

    Private Sub dbtabla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dbtabla.DataError
        e.ThrowException = False
    End Sub
End Class
