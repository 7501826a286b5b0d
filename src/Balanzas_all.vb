Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The scales. A weighing scale on the serial port BalPuerto, of type BalTipo, gives the weight
''' of a KG product. A label scale keeps the products (PLU) and the direct-access keys that
''' BalStreCon prepares: a network model gets them at its configured address, a file model
''' through a PLU file.
''' The network models speak the program's line protocol over TCP, at the scale's address
''' ("ip" or "ip:port", port 5001 when none is given), one ASCII line per record ending in CR LF:
''' "PLU|number|code|description|department|price|unit" and "TECLA|key|code" records closed by
''' "FIN", which the scale acknowledges with "OK"; "LEERPLU" and "LEERTECLAS" ask the scale for
''' its records, which it sends in the same form closed by "FIN".
''' </summary>
Public Class Balanzas_all

    ''' <summary>
    ''' Weighing-scale types for BalTipo, after "No Definida".
    ''' </summary>
    Private Shared ReadOnly TiposPeso() As String = {"Toledo 8217", "Transmisión Continua"}

    ''' <summary>
    ''' Label-scale models: the first takes its lists over the network, the second from a file.
    ''' </summary>
    Friend Shared ReadOnly ModelosEtiquetadoras() As String = {"Etiquetadora en Red", "Etiquetadora por Archivo"}

    Private Const PuertoEtiquetadora As Integer = 5001
    Private Const EsperaMs As Integer = 3000

    ''' <summary>
    ''' First line of a PLU file, written or received.
    ''' </summary>
    Private Const CabeceraPlu As String = "PLU" & vbTab & "Codigo" & vbTab & "Descripcion" & vbTab & "Departamento" & vbTab & "Precio" & vbTab & "Unidad"

#Region "Balanza de peso"

    ''' <summary>
    ''' Fills the combo (a ComboBox) with the weighing-scale types.
    ''' </summary>
    Friend Sub PesoOnly_ListAll(ByVal oblo As Object)
        Dim combo As ComboBox = oblo
        combo.Items.Clear()
        combo.Items.Add("No Definida")
        For Each tipo As String In TiposPeso
            combo.Items.Add(tipo)
        Next
    End Sub

    ''' <summary>
    ''' Reads the weight from the scale of type BalTipo on port BalPuerto. Returns the weight as
    ''' text, "X" when the port cannot be used, "" when the scale does not answer in time, and
    ''' "XI" when it reports motion, a negative weight or no weight.
    ''' </summary>
    Friend Function PesoOnly_BalanzaNumber() As String
        Dim puerto As SerialPort
        Select Case BalTipo.ToString
            Case "Toledo 8217"
                ' 9600 baud, 7 data bits, even parity: "W" asks for the weight, which comes back as
                ' STX, the weight and CR; STX "?" and a status byte mean no stable weight.
                puerto = New SerialPort(BalPuerto.ToString, 9600, Parity.Even, 7, StopBits.One)
            Case "Transmisión Continua"
                ' The scale sends its weight line after line, 9600 baud 8N1.
                puerto = New SerialPort(BalPuerto.ToString, 9600, Parity.None, 8, StopBits.One)
            Case Else
                Return "X"
        End Select
        puerto.ReadTimeout = 1500
        puerto.WriteTimeout = 1500
        puerto.NewLine = vbCr
        Try
            puerto.Open()
        Catch ex As Exception
            puerto.Dispose()
            Return "X"
        End Try
        Try
            Dim linea As String
            If BalTipo.ToString = "Toledo 8217" Then
                puerto.DiscardInBuffer()
                puerto.Write("W")
                linea = puerto.ReadLine()
                If linea.Contains("?") Then Return "XI"
            Else
                puerto.DiscardInBuffer()
                ' The first line may be cut, so the second whole one is read.
                puerto.ReadLine()
                linea = puerto.ReadLine()
            End If
            Dim numero As New StringBuilder
            For Each c As Char In linea
                If Char.IsDigit(c) Or c = "."c Or c = "-"c Then numero.Append(c)
            Next
            Dim peso As Double
            If Not Double.TryParse(numero.ToString, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, peso) Then Return "XI"
            If peso < 0 Then Return "XI"
            Return peso.ToString
        Catch ex As TimeoutException
            Return ""
        Catch ex As Exception
            Return "X"
        Finally
            If puerto.IsOpen Then puerto.Close()
            puerto.Dispose()
        End Try
    End Function

#End Region

#Region "Balanzas etiquetadoras"

    Private Function EnRed(ByVal modelo As String) As Boolean
        Return modelo = ModelosEtiquetadoras(0)
    End Function

    Private Function PorArchivo(ByVal modelo As String) As Boolean
        Return modelo = ModelosEtiquetadoras(1)
    End Function

    ''' <summary>
    ''' What the model does, for the information label of BalStreCon.
    ''' </summary>
    Friend Function NmensajedeFunciones(ByVal modelo As String) As String
        If EnRed(modelo) Then
            Return "Balanza etiquetadora en red: recibe el listado de PLU y los accesos directos en su dirección IP " &
                   "(puerto " & PuertoEtiquetadora & " si no se indica otro como IP:puerto) y entrega los PLU y accesos que tiene registrados."
        ElseIf PorArchivo(modelo) Then
            Return "Balanza etiquetadora sin red: el listado de PLU se exporta a un archivo para cargarlo en la balanza; " &
                   "no recibe accesos directos."
        End If
        Return "Seleccione el modelo de la balanza etiquetadora."
    End Function

    ''' <summary>
    ''' True for the models that are reached at an IP address, which must answer before they are
    ''' listed.
    ''' </summary>
    Friend Function CheckValidarCheckOptions(ByVal modelo As String) As Boolean
        Return EnRed(modelo)
    End Function

    ''' <summary>
    ''' True when the scale at nip accepts a connection.
    ''' </summary>
    Friend Function VerificarConection(ByVal modelo As String, ByVal nip As String) As Boolean
        If Not EnRed(modelo) Then Return False
        Using cliente As TcpClient = Conectar(nip)
            Return cliente IsNot Nothing
        End Using
    End Function

    ''' <summary>
    ''' Connects to "ip" or "ip:port"; Nothing when the scale does not answer in time.
    ''' </summary>
    Private Function Conectar(ByVal nip As String) As TcpClient
        Dim host As String = Trim(nip)
        Dim puerto As Integer = PuertoEtiquetadora
        Dim dospuntos As Integer = host.LastIndexOf(":"c)
        If dospuntos > 0 AndAlso IsNumeric(host.Substring(dospuntos + 1)) Then
            puerto = CInt(host.Substring(dospuntos + 1))
            host = host.Substring(0, dospuntos)
        End If
        If host = "" Or host = "0" Then Return Nothing
        Dim cliente As New TcpClient
        Try
            If Not cliente.ConnectAsync(host, puerto).Wait(EsperaMs) Then
                cliente.Close()
                Return Nothing
            End If
            cliente.ReceiveTimeout = EsperaMs
            cliente.SendTimeout = EsperaMs
            Return cliente
        Catch ex As Exception
            cliente.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends the lines to the scale at nip, closed by "FIN", and waits for its "OK".
    ''' </summary>
    Private Function Enviar(ByVal nip As String, ByVal lineas As List(Of String)) As Boolean
        Using cliente As TcpClient = Conectar(nip)
            If cliente Is Nothing Then Return False
            Try
                Dim flujo As NetworkStream = cliente.GetStream
                Dim escritor As New IO.StreamWriter(flujo, Encoding.ASCII) With {.NewLine = vbCrLf}
                Dim lector As New IO.StreamReader(flujo, Encoding.ASCII)
                For Each l As String In lineas
                    escritor.WriteLine(l)
                Next
                escritor.WriteLine("FIN")
                escritor.Flush()
                Return Trim(lector.ReadLine()) = "OK"
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Asks the scale at nip with the command and returns the lines it sends before "FIN";
    ''' Nothing when it does not answer.
    ''' </summary>
    Private Function Pedir(ByVal nip As String, ByVal comando As String) As List(Of String)
        Using cliente As TcpClient = Conectar(nip)
            If cliente Is Nothing Then Return Nothing
            Try
                Dim flujo As NetworkStream = cliente.GetStream
                Dim escritor As New IO.StreamWriter(flujo, Encoding.ASCII) With {.NewLine = vbCrLf}
                Dim lector As New IO.StreamReader(flujo, Encoding.ASCII)
                escritor.WriteLine(comando)
                escritor.Flush()
                Dim lineas As New List(Of String)
                Do
                    Dim l As String = lector.ReadLine()
                    If l Is Nothing Then Return Nothing
                    If Trim(l) = "FIN" Then Exit Do
                    lineas.Add(l)
                Loop
                Return lineas
            Catch ex As Exception
                Return Nothing
            End Try
        End Using
    End Function

    Private Function Texto(ByVal v As Object) As String
        If v Is Nothing Then Return ""
        ' "|" separates the fields of a record.
        Return Replace(v.ToString, "|", " ")
    End Function

    ''' <summary>
    ''' Price of a PLU with the decimals of the scale: code 0 two, 2 one, 1 none (BalStreCon's
    ''' LdevoneINT).
    ''' </summary>
    Private Function Precio(ByVal v As Object, ByVal ndecimales As Integer) As String
        Dim monto As Double = 0
        If IsNumeric(v) Then monto = CDbl(v)
        Dim formato As String = "0.00"
        If ndecimales = 1 Then formato = "0"
        If ndecimales = 2 Then formato = "0.0"
        Return monto.ToString(formato, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' One record per product row of the grid (0 code, 1 product, 3 department id, 4 price,
    ''' 6 unit, 7 PLU number), rows without a code left out.
    ''' </summary>
    Private Function RegistrosPlu(ByVal grilla As DataGridView, ByVal ndecimales As Integer, ByVal separador As String) As List(Of String)
        Dim registros As New List(Of String)
        For Each fila As DataGridViewRow In grilla.Rows
            If fila.IsNewRow OrElse Texto(fila.Cells(0).Value) = "" Then Continue For
            registros.Add(Texto(fila.Cells(7).Value) & separador & Texto(fila.Cells(0).Value) & separador & Texto(fila.Cells(1).Value) & separador &
                          Texto(fila.Cells(3).Value) & separador & Precio(fila.Cells(4).Value, ndecimales) & separador & Texto(fila.Cells(6).Value))
        Next
        Return registros
    End Function

    Private Function EscribirPlu(ByVal archivo As String, ByVal grilla As DataGridView, ByVal ndecimales As Integer) As Boolean
        Try
            Dim lineas As New List(Of String) From {CabeceraPlu}
            lineas.AddRange(RegistrosPlu(grilla, ndecimales, vbTab))
            IO.File.WriteAllLines(archivo, lineas, New UTF8Encoding(False))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the product list of the grid to the scale nmodelo at nip (1 when it took it, 0 when
    ''' not). A file model gets the list as the file Servicios\PLU_&lt;model&gt;.txt of the company
    ''' folder. ndecimales is the scale's decimal code.
    ''' </summary>
    Friend Function EnviarListadosPlu(ByVal nmodelo As String, ByVal nip As String, ByVal grilla As DataGridView, ByVal nubicacion As String,
                                      ByVal ndecimales As Double, ByVal nopcion As Double) As Integer
        If PorArchivo(nmodelo) Then
            Return If(EscribirPlu(RutaMain.ToString & EmpFolder & "Servicios\PLU_" & nmodelo & ".txt", grilla, CInt(ndecimales)), 1, 0)
        End If
        If Not EnRed(nmodelo) Then Return 0
        Dim lineas As New List(Of String)
        For Each r As String In RegistrosPlu(grilla, CInt(ndecimales), "|")
            lineas.Add("PLU|" & r)
        Next
        Return If(Enviar(nip, lineas), 1, 0)
    End Function

    ''' <summary>
    ''' Sends the direct-access keys of the grid (0 PLU code) to the scale nmodelo at nip, key 1
    ''' for the first row and so on: 1 when it took them, 0 when not.
    ''' </summary>
    Friend Function PredefinirHotKeys(ByVal nmodelo As String, ByVal nip As String, ByVal grilla As DataGridView) As Integer
        If Not EnRed(nmodelo) Then Return 0
        Dim lineas As New List(Of String)
        Dim tecla As Integer = 0
        For Each fila As DataGridViewRow In grilla.Rows
            If fila.IsNewRow OrElse Texto(fila.Cells(0).Value) = "" Then Continue For
            tecla += 1
            lineas.Add("TECLA|" & tecla & "|" & Texto(fila.Cells(0).Value))
        Next
        Return If(Enviar(nip, lineas), 1, 0)
    End Function

    ''' <summary>
    ''' Loads the direct-access keys registered in the scale nmodelo at nip into the grid (their
    ''' codes; the names are filled afterwards) and returns how many there were.
    ''' </summary>
    Friend Function RecibirLoadHotKeys(ByVal nmodelo As String, ByVal nip As Object, ByVal grilla As DataGridView) As Integer
        If Not EnRed(nmodelo) Then Return 0
        Dim lineas As List(Of String) = Pedir(CStr(nip), "LEERTECLAS")
        If lineas Is Nothing Then Return 0
        Dim teclas As New List(Of String)
        For Each l As String In lineas
            Dim campos() As String = Split(l, "|")
            If campos(0) = "TECLA" AndAlso UBound(campos) >= 2 Then teclas.Add(campos(2))
        Next
        If teclas.Count = 0 Then Return 0
        grilla.Rows.Clear()
        For Each codigo As String In teclas
            grilla.Rows.Add(codigo, "")
        Next
        Return teclas.Count
    End Function

    ''' <summary>
    ''' Asks the scale nmodelo at nip for the products it holds and saves them to a file the user
    ''' names. True when the file was written.
    ''' </summary>
    Friend Function RecibirFromPlu(ByVal nmodelo As String, ByVal nip As Object) As Boolean
        If Not EnRed(nmodelo) Then Return False
        Dim lineas As List(Of String) = Pedir(CStr(nip), "LEERPLU")
        If lineas Is Nothing Then Return False
        Dim registros As New List(Of String) From {CabeceraPlu}
        For Each l As String In lineas
            Dim campos() As String = Split(l, "|")
            If campos(0) = "PLU" AndAlso UBound(campos) >= 1 Then registros.Add(String.Join(vbTab, campos, 1, UBound(campos)))
        Next
        Dim dialogo As New SaveFileDialog
        dialogo.Title = "Listado de PLU Registrados en la Balanza " & CStr(nip)
        dialogo.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If dialogo.ShowDialog() <> DialogResult.OK Then Return False
        Try
            IO.File.WriteAllLines(dialogo.FileName, registros, Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Exports the product list of the grid for the scale nmodelo, with its decimal code, to a
    ''' file the user names (tab-delimited: PLU, code, description, department, price, unit).
    ''' </summary>
    Friend Function ExportarListadosPlu(ByVal nmodelo As String, ByVal grilla As DataGridView, ByVal ndecimales As Integer) As Boolean
        Dim dialogo As New SaveFileDialog
        dialogo.Title = "Exportar Listado de PLU para " & nmodelo
        dialogo.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        dialogo.FileName = "PLU_" & nmodelo
        If dialogo.ShowDialog() <> DialogResult.OK Then Return False
        Return EscribirPlu(dialogo.FileName, grilla, ndecimales)
    End Function

#End Region
End Class
