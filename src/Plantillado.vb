''' <summary>
''' Print-template editor. A template is the file Servicios\&lt;prefix&gt;&lt;model&gt;.dll of the company
''' folder that Facturacion.CargarConfDoc reads into Plt_Opciones and Plt_Datos: one line per entry,
''' each with one leading character that the reader drops. The window loads the template of the
''' document type in lbltipo and the model in lblmodel (or the defaults of the type when there is
''' none), lists every option with its value, and writes the file back in the reader's order.
''' </summary>
Public Class Plantillado
    Private Opciones(90) As Short
    Private Clave As String = ""

    ''' <summary>
    ''' Slot of Plt_Opciones that each check box stands for.
    ''' </summary>
    Private Function SlotsDeCasillas() As Dictionary(Of CheckBox, Integer)
        Return New Dictionary(Of CheckBox, Integer) From {{Chkserie, 0}, {chkmedios, 1}, {chk1, 3}, {chk5, 5}, {chk6, 6}}
    End Function

    ''' <summary>
    ''' Sets the document type and model and which options apply to it, as the invoice callers do
    ''' before ShowDialog.
    ''' </summary>
    Friend Sub PreparaEntornoPlantilla(ByVal tipo As String, ByVal modelo As String)
        lbltipo.Text = tipo
        lblmodel.Text = modelo.ToUpper
        Dim facturas As Boolean = (tipo = "Factura" Or tipo = "Factura Remota")
        Chkserie.Enabled = facturas
        chkmedios.Enabled = facturas
        chk1.Enabled = True
        chk5.Enabled = True
        chk6.Enabled = True
    End Sub

    ''' <summary>
    ''' Template file prefix of each document type, the ones the print routines pass to
    ''' CargarConfDoc.
    ''' </summary>
    Private Function Prefijo(ByVal tipo As String) As String
        Select Case tipo
            Case "Presupuestos" : Return "PR"
            Case "Pedidos" : Return "PE"
            Case "Guía de Traslado" : Return "GT"
            Case "Corte de Cuenta" : Return "PF"
            Case "Orden de Compra" : Return "OC"
            Case Else : Return "LE"
        End Select
    End Function

    Private Function Descripcion(ByVal slot As Integer) As String
        Select Case slot
            Case 0 : Return "Serie, número o nombre del documento (1 = sí)"
            Case 1 : Return "Forma de pago/cobro (1 = sí)"
            Case 2 : Return "Mensaje del documento (1 = sí)"
            Case 3 : Return "Encabezado de la empresa (1 = sí)"
            Case 4 : Return "Total de ítems (1 = sí)"
            Case 5, 6 : Return "Vendedor (1 = sí)"
            Case 8 : Return "Número de factura (1 = sí)"
            Case 9 : Return "Columnas (hasta 4)"
            Case 12 : Return "Texto antes del número (1 = sí)"
            Case 16 : Return "Código de barras"
            Case 17 : Return "Línea de inicio (x 20)"
            Case 19 : Return "Dígitos del número (ceros a la izquierda)"
            Case 20 : Return "Ítems por página"
            Case 21 : Return "Salto de líneas"
            Case 22 : Return "Margen izquierdo"
            Case 23 : Return "Margen derecho"
            Case 34 : Return "Columna código"
            Case 37 : Return "Columna precio unitario"
            Case 38 : Return "Columna sub total"
            Case 40, 41 : Return "Escala de letra (10 a 800)"
            Case 47, 48 : Return "Tamaño de letra / saltos de línea"
            Case 53 : Return "Tamaño de letra (4 a 20)"
            Case 55 : Return "Bloque de totales (1 = sí)"
            Case 56 : Return "Tasas de cambio (1 = sí)"
            Case 58 : Return "Total (1 = sí)"
            Case 62 To 68 : Return "(copia de la opción " & slot + 8 & " al cargar)"
            Case Else : Return ""
        End Select
    End Function

    Private Sub Plantillado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clave = Prefijo(lbltipo.Text) & lblmodel.Text.ToUpper
        Me.Text = "Plantilla de " & lbltipo.Text & " - " & lblmodel.Text
        Dim carga As New Facturacion
        If carga.CargarConfDoc(Clave) = False Then carga.CargarConfDefault(Prefijo(lbltipo.Text))
        For i As Integer = 0 To 88
            Opciones(i) = carga.Plt_Opciones(i)
        Next
        txtdato.Text = If(carga.Plt_Datos(1), "")
        dbopciones.Rows.Clear()
        For i As Integer = 0 To 88
            dbopciones.Rows.Add(i, Descripcion(i), Opciones(i))
        Next
        For Each c As KeyValuePair(Of CheckBox, Integer) In SlotsDeCasillas()
            c.Key.Checked = (Opciones(c.Value) = 1)
        Next
    End Sub

    Private Sub Casilla_CheckedChanged(sender As Object, e As EventArgs) Handles Chkserie.CheckedChanged, chkmedios.CheckedChanged, chk1.CheckedChanged, chk5.CheckedChanged, chk6.CheckedChanged
        Dim c As CheckBox = CType(sender, CheckBox)
        Dim slot As Integer = SlotsDeCasillas()(c)
        If dbopciones.RowCount > slot Then dbopciones.Item(2, slot).Value = If(c.Checked, 1, 0)
    End Sub

    ''' <summary>
    ''' Plt_Opciones slot (or -1 for the text of Plt_Datos(1)) that each line of the file holds, the
    ''' inverse of CargarConfDoc's mapping. Lines 64 to 82 fill slots 70 to 88; the reader also
    ''' copies lines 64 to 70 into slots 62 to 68.
    ''' </summary>
    Private Function SlotDeLinea(ByVal linea As Integer) As Integer
        Select Case linea
            Case 0 : Return 0
            Case 1 : Return 19
            Case 2 To 12 : Return linea - 1
            Case 13 : Return -1
            Case 14 To 20 : Return linea - 2
            Case 21 : Return 69
            Case 22 To 63 : Return linea - 2
            Case Else : Return linea + 6
        End Select
    End Function

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        dbopciones.EndEdit()
        For i As Integer = 0 To 88
            Opciones(i) = CShort(Val(Convert.ToString(dbopciones.Item(2, i).Value)))
        Next
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & Clave.ToUpper & ".dll"
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(archivo))
            Using w As New IO.StreamWriter(archivo, False, New System.Text.UTF8Encoding(False))
                For linea As Integer = 0 To 82
                    Dim slot As Integer = SlotDeLinea(linea)
                    ' Each line starts with one character that CargarConfDoc drops.
                    w.WriteLine("Ü" & If(slot < 0, txtdato.Text, CStr(Opciones(slot))))
                Next
            End Using
            MsgBox("¡Plantilla guardada Satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox("¡No se pudo guardar la plantilla!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub Plantillado_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The next caller sets up a fresh instance.
        Me.Dispose()
    End Sub
End Class
