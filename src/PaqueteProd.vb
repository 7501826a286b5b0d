''' <summary>
''' Product bundles and combos (table paquetes): each row is one product (pqcode, a code of
''' productos) with its quantity (pqcant) in the bundle named pqnombre. Opened from the main menu
''' (LblLlamada 0) the bundles are edited; from the sales screen (LblLlamada 1) the bundle chosen
''' in cmbpaquete is added to the sale, product by product, as if each were typed with its
''' quantity.
''' </summary>
Public Class PaqueteProd
    Public Sub New()
        InitializeComponent()
        Tabla = "paquetes"
        Consulta = "SELECT * FROM paquetes ORDER BY pqnombre, pqid"
    End Sub

    Private Function EnVentas() As Boolean
        Return Val(LblLlamada.Text) = 1
    End Function

    Private Sub PaqueteProd_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub PaqueteProd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ventasp As Boolean = EnVentas()
        tlagregar.Visible = ventasp
        tlguardar.Visible = Not ventasp
        tleliminar.Visible = Not ventasp
        dbtabla.ReadOnly = ventasp
        dbtabla.AllowUserToAddRows = Not ventasp
        dbtabla.AllowUserToDeleteRows = Not ventasp
        If ventasp And cmbpaquete.Items.Count > 1 Then cmbpaquete.SelectedIndex = 1
    End Sub

    Protected Overrides Sub Cargar()
        Dim elegido As String = cmbpaquete.Text
        MyBase.Cargar()
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing Then Exit Sub
        If datos.Columns.Contains("pqid") Then datos.Columns("pqid").ReadOnly = True
        Try
            If datos.Columns.Contains("pqcant") Then datos.Columns("pqcant").DefaultValue = 1
        Catch ex As Exception
        End Try
        TitulosDeColumnas(dbtabla, "pqid", "Nro.", "pqnombre", "Paquete o combo", "pqcode", "Código del producto", "pqcant", "Cantidad")
        cmbpaquete.Items.Clear()
        cmbpaquete.Items.Add("Todos")
        For Each r As DataRow In datos.Rows
            Dim nombre As String = r("pqnombre").ToString
            If nombre <> "" AndAlso Not cmbpaquete.Items.Contains(nombre) Then cmbpaquete.Items.Add(nombre)
        Next
        If cmbpaquete.Items.Contains(elegido) Then cmbpaquete.Text = elegido Else cmbpaquete.SelectedIndex = 0
        Filtrar()
    End Sub

    ''' <summary>
    ''' Shows only the products of the bundle chosen in cmbpaquete; a row added meanwhile takes its
    ''' name.
    ''' </summary>
    Private Sub Filtrar()
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing OrElse Not datos.Columns.Contains("pqnombre") Then Exit Sub
        If cmbpaquete.SelectedIndex <= 0 Then
            datos.DefaultView.RowFilter = ""
            datos.Columns("pqnombre").DefaultValue = DBNull.Value
        Else
            datos.DefaultView.RowFilter = "pqnombre = '" & cmbpaquete.Text.Replace("'", "''") & "'"
            datos.Columns("pqnombre").DefaultValue = cmbpaquete.Text
        End If
    End Sub

    Private Sub cmbpaquete_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpaquete.SelectedIndexChanged
        Filtrar()
    End Sub

    ''' <summary>
    ''' Adds each product of the chosen bundle to the sale with its quantity.
    ''' </summary>
    Private Sub tlagregar_Click(sender As Object, e As EventArgs) Handles tlagregar.Click
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing Then Exit Sub
        If cmbpaquete.SelectedIndex <= 0 Then
            MsgBox("¡Seleccione el Paquete o Combo a incluir!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim agregados As Integer = 0, fallas As Integer = 0
        For Each v As DataRowView In datos.DefaultView
            Dim code As String = v("pqcode").ToString
            If code = "" Then Continue For
            ventas.txtsearch.Text = code
            If ventas.BuscaPorProductos(code) Then
                ventas.txtcant.Text = My_Formati(NumeroDe(v("pqcant")), 3, 0)
                If ventas.EmularQuanty() Then agregados += 1 Else fallas += 1
            Else
                fallas += 1
            End If
        Next
        ventas.txtsearch.Text = ""
        If fallas > 0 Then
            MsgBox(agregados & " Productos Incluidos." & vbCrLf & fallas & " Productos con Errores.", MsgBoxStyle.Exclamation, cmbpaquete.Text)
        Else
            MsgBox(agregados & " Productos Incluidos.", MsgBoxStyle.Information, cmbpaquete.Text)
        End If
        Me.Close()
    End Sub

    Private Sub dbtabla_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dbtabla.DataError
        e.ThrowException = False
    End Sub
End Class
