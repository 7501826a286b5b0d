Imports MySql.Data.MySqlClient
Imports System.Globalization

''' <summary>
''' Report generator of Reportes, Espreports and the inventory window. Each Inf_/Rep_ member reads
''' its data, either a file that the day or month close (or the caller) prepared under Data\ and
''' the other folders of the company, or the program's tables, into Lreports.Dbh and the total
''' labels lblp1 to lblp22, and returns True when there is something to show; the caller then sets
''' the title and shows Lreports. Rep_GerencialInventarioAll writes a page and points web1 at it.
''' The GetUser* members return the lines of a user's activity page, one per vbNewLine.
''' Keys come as the callers build them: "MM-yyyy" or "MMyyyy" for a month, "dd-MM-yyyy",
''' "dd/MM/yyyy" or "ddMMyyyy" for a day, and "Itempo" for the data of the current day.
''' </summary>
Public Class ReportsAll

#Region "Apoyo"

    Private ReadOnly FormatosDia() As String = {"dd-MM-yyyy", "dd/MM/yyyy", "d-M-yyyy", "d/M/yyyy", "ddMMyyyy", "yyyy-MM-dd", "yyyy/MM/dd",
                                                "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy H:mm:ss", "d/M/yyyy H:mm:ss", "dd-MM-yyyy HH:mm:ss", "yyyy-MM-dd HH:mm:ss"}

    ''' <summary>
    ''' A day written the program's way, day first as the rest of the program reads dates; any
    ''' other text is read by CDate under the current culture.
    ''' </summary>
    Private Function Dia(ByVal texto As String) As Date
        Dim d As Date
        If Date.TryParseExact(Trim(texto), FormatosDia, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d.Date
        Return CDate(texto).Date
    End Function

    ''' <summary>First day of a month key, "MM-yyyy" or "MMyyyy".</summary>
    Private Function Mes(ByVal texto As String) As Date
        Return Date.ParseExact(Replace(Trim(texto), "-", ""), "MMyyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The whole month of the key, or only the day when one is given.</summary>
    Private Sub Periodo(ByVal nmes As String, ByVal ndia As String, ByRef desde As Date, ByRef hasta As Date)
        If ndia <> "" Then
            desde = Dia(ndia)
            hasta = desde
        Else
            desde = Mes(nmes)
            hasta = desde.AddMonths(1).AddDays(-1)
        End If
    End Sub

    Private Function SqlDia(ByVal d As Date) As String
        Return d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A date read from a table, as dd/MM/yyyy.</summary>
    Private Function VerDia(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        If TypeOf o Is Date Then Return CDate(o).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Return FechaFormatedCustomFromYMD(o.ToString)
    End Function

    Private Function DiaDB(ByVal o As Object) As Date
        If o Is Nothing OrElse IsDBNull(o) Then Return Date.MinValue
        If TypeOf o Is Date Then Return CDate(o).Date
        Try
            Return Dia(o.ToString)
        Catch ex As Exception
            Return Date.MinValue
        End Try
    End Function

    ''' <summary>A number read from a table; text goes through Reemplazardecimales as elsewhere.</summary>
    Private Function NumDB(ByVal o As Object) As Double
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        If TypeOf o Is String Then
            Dim s As String = Reemplazardecimales(CStr(o))
            If IsNumeric(s) Then Return CDbl(s)
            Return 0
        End If
        If TypeOf o Is Boolean Then Return If(CBool(o), 1, 0)
        Try
            Return Convert.ToDouble(o)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>A number written into a report file by My_Formati, in the current culture.</summary>
    Private Function NumTx(ByVal s As String) As Double
        If IsNumeric(s) Then Return CDbl(s)
        Return 0
    End Function

    Private Function Mnt(ByVal v As Double) As String
        Return My_Formati(v, decTot, 1)
    End Function

    Private Function Cnt(ByVal v As Double) As String
        Return My_Formati(v, 3, 1)
    End Function

    Private Function Txt(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return o.ToString
    End Function

    ''' <summary>The grid of the report window that the members fill.</summary>
    Private Function Grid() As DataGridView
        Return Lreports.Dbh
    End Function

    ''' <summary>
    ''' Clears Lreports.Dbh and its total labels and gives it these columns. A title starting with
    ''' "&gt;" is a right-aligned (number) column.
    ''' </summary>
    Private Sub Columnas(ByVal ParamArray titulos() As String)
        Dim g As DataGridView = Grid()
        g.DataSource = Nothing
        g.Rows.Clear()
        g.Columns.Clear()
        g.AllowUserToAddRows = False
        For i As Integer = 0 To titulos.Length - 1
            Dim t As String = titulos(i)
            Dim derecha As Boolean = t.StartsWith(">")
            If derecha Then t = t.Substring(1)
            g.Columns.Add("c" & i, t)
            If derecha Then g.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        For n As Integer = 1 To 22
            Lblp(n).Text = ""
        Next
    End Sub

    Private Sub Fila(ByVal ParamArray valores() As Object)
        Grid().Rows.Add(valores)
    End Sub

    ''' <summary>Writes the totals into lblp1, lblp2, ... in order.</summary>
    Private Sub Totales(ByVal ParamArray valores() As String)
        For n As Integer = 0 To valores.Length - 1
            Lblp(n + 1).Text = valores(n)
        Next
    End Sub

    Private Function HayFilas() As Boolean
        Return Grid().Rows.Count > 0
    End Function

    Private Function Lblp(ByVal n As Integer) As Control
        Select Case n
            Case 1 : Return Lreports.lblp1
            Case 2 : Return Lreports.lblp2
            Case 3 : Return Lreports.lblp3
            Case 4 : Return Lreports.lblp4
            Case 5 : Return Lreports.lblp5
            Case 6 : Return Lreports.lblp6
            Case 7 : Return Lreports.lblp7
            Case 8 : Return Lreports.lblp8
            Case 9 : Return Lreports.lblp9
            Case 10 : Return Lreports.lblp10
            Case 11 : Return Lreports.lblp11
            Case 12 : Return Lreports.lblp12
            Case 13 : Return Lreports.lblp13
            Case 14 : Return Lreports.lblp14
            Case 15 : Return Lreports.lblp15
            Case 16 : Return Lreports.lblp16
            Case 17 : Return Lreports.lblp17
            Case 18 : Return Lreports.lblp18
            Case 19 : Return Lreports.lblp19
            Case 20 : Return Lreports.lblp20
            Case 21 : Return Lreports.lblp21
            Case Else : Return Lreports.lblp22
        End Select
    End Function

    Private Function RutaData(ByVal prefijo As String, ByVal nfile As String) As String
        Return RutaMain.ToString & EmpFolder & "Data\" & prefijo & nfile & ".Res"
    End Function

    ''' <summary>
    ''' The non-empty lines of a report file split on the separator; none when it is missing. The
    ''' file is read as the program's writers (FileOpen and PrintLine) write it.
    ''' </summary>
    Private Function Lineas(ByVal ruta As String, ByVal separador As String) As List(Of String())
        Dim r As New List(Of String())
        If Not My.Computer.FileSystem.FileExists(ruta) Then Return r
        Dim canal As Integer = FreeFile()
        Try
            FileOpen(canal, ruta, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(canal)
                Dim l As String = LineInput(canal)
                If l.Trim <> "" Then r.Add(Split(l, separador))
            Loop
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Leyendo el reporte " & ruta)
        Finally
            FileClose(canal)
        End Try
        Return r
    End Function

    Private Function F(ByVal campos() As String, ByVal i As Integer) As String
        If campos Is Nothing OrElse i < 0 OrElse i > UBound(campos) Then Return ""
        Return campos(i)
    End Function

    ''' <summary>
    ''' Runs a query on the program's database with the given name/value parameter pairs. Nothing
    ''' when the connection or the query fails.
    ''' </summary>
    Private Function Tabla(ByVal sql As String, ByVal ParamArray pares() As Object) As DataTable
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return Nothing
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = sql
        MyCommand.Parameters.Clear()
        For i As Integer = 0 To pares.Length - 2 Step 2
            MyCommand.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
        Next
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Return MyData
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Preparando reporte")
            Return Nothing
        Finally
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' An amount of the base currency shown in the currency asked for: at the document's rate when
    ''' the document is in that currency, otherwise at the currency's current rate.
    ''' </summary>
    Private Function EnMoneda(ByVal monto As Double, ByVal nmoneda As String, ByVal monedaDoc As String, ByVal tasaDoc As Double) As Double
        If nmoneda = "" OrElse nmoneda = Mone.ToString Then Return monto
        Dim tasa As Double = 0
        If monedaDoc = nmoneda Then tasa = tasaDoc
        If tasa <= 0 Then tasa = DevMonedaValorcambioInternaDBL(nmoneda)
        Return PriceInDifMoneyDownS(monto, tasa)
    End Function

    ''' <summary>Stock of a product: main store and the ten deposits.</summary>
    Private Const SqlExistencia As String = "(pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10)"

    ''' <summary>Document type of ispagos.stipodoc, the inverse of DevTipoDocumentoSoloPagosByte.</summary>
    Private Function DocPago(ByVal n As Integer) As String
        Select Case n
            Case 0 : Return "FCT/NTE"
            Case 1 : Return "NCD"
            Case 2 : Return "NDB"
            Case 3 : Return "COB"
            Case 4 : Return "ADM"
            Case 5 : Return "ADP"
            Case Else : Return CStr(n)
        End Select
    End Function

#End Region

#Region "Inventario y ventas preparados en Data"

    ''' <summary>
    ''' Inventory of the month (or of the day, or "Itempo") from fR-IN&lt;key&gt;.Res written by
    ''' ReportedeInventarios. Mode 0 lists every product, mode 1 only composite ones (pden 1).
    ''' </summary>
    Public Function Inf_InvMensual(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fR-IN", nfile), vbTab)
        Columnas("Código", "Descripción", "Departamento", "Proveedor", "Tipo", ">Inv. Inicial", ">Costo Inicial", ">Entradas", ">Salidas", ">Ajustes", ">Inv. Final",
                 ">Total Entradas", ">Ventas S/" & IVApais.ToString, ">Costo Salidas", ">Total Ajustes", ">Costo Final", ">Producido", ">Usado en Producción", ">Trasl. Enviados", ">Trasl. Recibidos")
        Dim t(5) As Double
        For Each c As String() In datos
            If nmodo = 1 AndAlso Val(F(c, 21)) <> 1 Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 5), DevTipoProdSTR(Val(F(c, 21))), F(c, 7), F(c, 8), F(c, 10), F(c, 11), F(c, 12), F(c, 13),
                 F(c, 14), F(c, 15), F(c, 16), F(c, 17), F(c, 18), F(c, 23), F(c, 25), F(c, 19), F(c, 20))
            t(0) += NumTx(F(c, 8)) : t(1) += NumTx(F(c, 14)) : t(2) += NumTx(F(c, 15))
            t(3) += NumTx(F(c, 16)) : t(4) += NumTx(F(c, 17)) : t(5) += NumTx(F(c, 18))
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)), Mnt(t(5)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' The lines of a daily sold or returned file (fP-IN, fP-EN, fSP-IN, fSP-EN). ntipo -1 keeps
    ''' every line, otherwise only the products of that pden. The tax amount is the last field.
    ''' </summary>
    Private Function VendidosDia(ByVal prefijo As String, ByVal nfile As String, ByVal ntipo As Integer, ByVal productos As Boolean) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData(prefijo, nfile), vbTab)
        Columnas("Código", "Descripción", "Departamento", "Proveedor", IVApais.ToString, ">Cantidad", ">Total", ">Costo", ">Utilidad", ">Existencia", ">Monto " & IVApais.ToString)
        Dim t(4) As Double
        For Each c As String() In datos
            If ntipo >= 0 AndAlso Val(F(c, 10)) <> ntipo Then Continue For
            Dim utilidad As Double = NumTx(F(c, 8)) - NumTx(F(c, 9))
            Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 5), F(c, 6), F(c, 7), F(c, 8), F(c, 9), Mnt(utilidad), If(productos, F(c, 11), ""), F(c, UBound(c)))
            t(0) += NumTx(F(c, 7)) : t(1) += NumTx(F(c, 8)) : t(2) += NumTx(F(c, 9)) : t(3) += utilidad : t(4) += NumTx(F(c, UBound(c)))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Products sold on the day (fP-IN). Mode 0 all, 1 products, 2 composite, 3 raw material,
    ''' 4 garnishes (pden 0 to 3).
    ''' </summary>
    Public Function Inf_ProdVendidosporDia(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Return VendidosDia("fP-IN", nfile, If(nmodo <= 0, -1, nmodo - 1), True)
    End Function

    ''' <summary>Products taken back into stock on the day by returns (fP-EN).</summary>
    Public Function Inf_ProdDevueltosporDia(ByVal nfile As String) As Boolean
        Return VendidosDia("fP-EN", nfile, -1, True)
    End Function

    ''' <summary>Services sold on the day (fSP-IN).</summary>
    Public Function Inf_ServiciosVendidosporDia(ByVal nfile As String) As Boolean
        Return VendidosDia("fSP-IN", nfile, -1, False)
    End Function

    ''' <summary>Services discarded by returns on the day (fSP-EN).</summary>
    Public Function Inf_ServiciosDevueltosporDia(ByVal nfile As String) As Boolean
        Return VendidosDia("fSP-EN", nfile, -1, False)
    End Function

    ''' <summary>
    ''' With nmas, the products sold on the day (fP-IN) from the most to the least sold; without,
    ''' the products of the inventory that the day's file does not list.
    ''' </summary>
    Public Function Inf_ProductosMostSealedDay(ByVal nfile As String, ByVal nmas As Boolean) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fP-IN", nfile), vbTab)
        If nmas Then
            datos.Sort(Function(a, b) NumTx(F(b, 7)).CompareTo(NumTx(F(a, 7))))
            Columnas(">#", "Código", "Descripción", "Departamento", ">Cantidad", ">Total")
            Dim t(1) As Double
            For Each c As String() In datos
                Fila(Grid().Rows.Count + 1, F(c, 0), F(c, 1), F(c, 3), F(c, 7), F(c, 8))
                t(0) += NumTx(F(c, 7)) : t(1) += NumTx(F(c, 8))
            Next
            Totales(Cnt(t(0)), Mnt(t(1)))
            Return HayFilas()
        End If
        Dim vendidos As New HashSet(Of String)
        For Each c As String() In datos
            vendidos.Add(F(c, 0))
        Next
        Dim tb As DataTable = Tabla("select pcode,pdescribe,pdepartamento," & SqlExistencia & " as existencia FROM productos order by pdescribe ASC")
        If tb Is Nothing Then Return False
        Columnas("Código", "Descripción", "Departamento", ">Existencia")
        For Each r As DataRow In tb.Rows
            If vendidos.Contains(Txt(r("pcode"))) Then Continue For
            Fila(Txt(r("pcode")), Txt(r("pdescribe")), Txt(r("pdepartamento")), Cnt(NumDB(r("existencia"))))
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' From the month's inventory (fR-IN): with nmas the products with sales, from the most to the
    ''' least sold; without, the products with no sales in the month.
    ''' </summary>
    Public Function Inf_ProductosMostSealedMonth(ByVal nfile As String, ByVal nmas As Boolean) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fR-IN", nfile), vbTab)
        If nmas Then
            datos.RemoveAll(Function(c) NumTx(F(c, 11)) <= 0)
            datos.Sort(Function(a, b) NumTx(F(b, 11)).CompareTo(NumTx(F(a, 11))))
            Columnas(">#", "Código", "Descripción", "Departamento", ">Cantidad Vendida", ">Ventas S/" & IVApais.ToString, ">Costo Salidas")
            Dim t(2) As Double
            For Each c As String() In datos
                Fila(Grid().Rows.Count + 1, F(c, 0), F(c, 1), F(c, 3), F(c, 11), F(c, 15), F(c, 16))
                t(0) += NumTx(F(c, 11)) : t(1) += NumTx(F(c, 15)) : t(2) += NumTx(F(c, 16))
            Next
            Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)))
        Else
            Columnas("Código", "Descripción", "Departamento", ">Existencia", ">Costo Final")
            Dim t As Double = 0
            For Each c As String() In datos
                If NumTx(F(c, 11)) > 0 Then Continue For
                Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 13), F(c, 18))
                t += NumTx(F(c, 18))
            Next
            Totales(CStr(Grid().Rows.Count), Mnt(t))
        End If
        Return HayFilas()
    End Function

    ''' <summary>Services sold in the month, from fS-IN&lt;key&gt;.Res written by ReportedeServicios.</summary>
    Public Function Inf_de_Servicios(ByVal nfile As String) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fS-IN", nfile), vbTab)
        Columnas("Código", "Descripción", ">Costo Unit.", ">Cantidad", ">Costo Total", ">Ventas", ">Monto " & IVApais.ToString)
        Dim t(3) As Double
        For Each c As String() In datos
            If NumTx(F(c, 4)) = 0 Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 4), F(c, 5), F(c, 6), F(c, 7))
            t(0) += NumTx(F(c, 4)) : t(1) += NumTx(F(c, 5)) : t(2) += NumTx(F(c, 6)) : t(3) += NumTx(F(c, 7))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Products involved in production in the month, from fPRDcc-IN&lt;key&gt;.Res written by
    ''' ReportedeProduccionInventarios. Mode 0 lists all of them, another mode only that pden.
    ''' </summary>
    Public Function Inf_InvProduccMensual(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fPRDcc-IN", nfile), vbTab)
        Columnas("Código", "Descripción", "Departamento", ">Inv. Inicial", ">Costo Inicial", ">En Producción", ">Costo", ">Producido", ">Costo Producido", ">Usado en Producción", ">Costo Usado",
                 ">Compras", ">Costo Compras", ">Salidas", ">Costo Salidas", ">Ajustes", ">Costo Ajustes", ">Existencia", ">Costo Existencia")
        Dim t(5) As Double
        For Each c As String() In datos
            If nmodo > 0 AndAlso Val(F(c, 25)) <> nmodo Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 7), F(c, 8), F(c, 10), F(c, 11), F(c, 12), F(c, 13), F(c, 14), F(c, 15),
                 F(c, 16), F(c, 17), F(c, 18), F(c, 19), F(c, 21), F(c, 22), F(c, 23), F(c, 24))
            t(0) += NumTx(F(c, 8)) : t(1) += NumTx(F(c, 13)) : t(2) += NumTx(F(c, 15))
            t(3) += NumTx(F(c, 17)) : t(4) += NumTx(F(c, 19)) : t(5) += NumTx(F(c, 24))
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)), Mnt(t(5)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Transfers received from branches, from RTRRFS-IN&lt;key&gt;.Res written by
    ''' ReportedeTrasladosRecibido. Mode 0 lists all, another mode only that document type.
    ''' </summary>
    Public Function Inf_InvTrasladoRecibido(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("RTRRFS-IN", nfile), "|")
        Columnas("Orden", "Fecha", "Código", "Descripción", ">Cantidad", ">Costo", ">Total", "Desde", "Hacia", "Usuario Origen", "Equipo Origen", "Usuario Local", "Procesado")
        Dim t(1) As Double
        For Each c As String() In datos
            If nmodo > 0 AndAlso Val(F(c, 11)) <> nmodo Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 3), F(c, 4), F(c, 5), F(c, 7), F(c, 8), F(c, 9), F(c, 10), F(c, 17), F(c, 18), F(c, 19), F(c, 33))
            t(0) += NumTx(F(c, 5)) : t(1) += NumTx(F(c, 8))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Sales grouped by department (or supplier) from the file of ReportePorDepartamento or
    ''' ReportePorDepartDiario: code, name, quantity, sales, cost and tax. The CTRL+S line belongs
    ''' to no department and stays out of the totals.
    ''' </summary>
    Private Function PorGrupos(ByVal ruta As String) As Boolean
        Dim datos As List(Of String()) = Lineas(ruta, vbTab)
        Columnas("ID", "Descripción", ">Cantidades", ">Total Bruto S/" & IVApais.ToString, ">Costo Salidas", ">Monto " & IVApais.ToString, ">Utilidad")
        Dim t(3) As Double
        For Each c As String() In datos
            Dim utilidad As Double = NumTx(F(c, 3)) - NumTx(F(c, 4))
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 3), F(c, 4), F(c, 5), Mnt(utilidad))
            If F(c, 1) = "Otros Servicios Extras por CTRL+S" Then Continue For
            t(0) += NumTx(F(c, 2)) : t(1) += NumTx(F(c, 3)) : t(2) += NumTx(F(c, 4)) : t(3) += NumTx(F(c, 5))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)))
        Return HayFilas()
    End Function

    ''' <summary>Month's sales by department (hp 0, fDD-SA) or by supplier (hp 2, fPP-SR).</summary>
    Public Function Inf_DepMarProv_mensual(ByVal nfile As String, ByVal hp As Integer) As Boolean
        Return PorGrupos(RutaData(If(hp = 2, "fPP-SR", "fDD-SA"), nfile))
    End Function

    ''' <summary>Day's sales by department (fDDD-SAX) or by supplier (hp 2, fPPP-SRX).</summary>
    Public Function Inf_DepMarProv_diario(ByVal nfile As String, ByVal hp As Integer) As Boolean
        Return PorGrupos(RutaData(If(hp = 2, "fPPP-SRX", "fDDD-SAX"), nfile))
    End Function

    ''' <summary>
    ''' Puts the product lines behind the grouped rows now in Lreports.Dbh into Lreports.DbDetalle,
    ''' for the detail of a selected row: each product line with quantity of the file whose
    ''' department (field 2) or supplier (field 4) is a listed row, under that row's key in column
    ''' 0. True when there is at least one.
    ''' </summary>
    Private Function DetalleDeGrupos(ByVal ruta As String, ByVal campoCantidad As Integer) As Boolean
        Dim ids As New HashSet(Of String)
        For Each r As DataGridViewRow In Grid().Rows
            ids.Add(Txt(r.Cells(0).Value))
        Next
        Dim g As DataGridView = Lreports.DbDetalle
        g.DataSource = Nothing
        g.Rows.Clear()
        g.Columns.Clear()
        If ids.Count = 0 Then Return False
        g.Columns.Add("d0", "Grupo")
        g.Columns.Add("d1", "Código")
        g.Columns.Add("d2", "Descripción")
        g.Columns.Add("d3", "Cantidad")
        g.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For Each c As String() In Lineas(ruta, vbTab)
            If NumTx(F(c, campoCantidad)) <= 0 Then Continue For
            If ids.Contains(F(c, 2)) Then g.Rows.Add(F(c, 2), F(c, 0), F(c, 1), F(c, campoCantidad))
            If F(c, 4) <> F(c, 2) AndAlso ids.Contains(F(c, 4)) Then g.Rows.Add(F(c, 4), F(c, 0), F(c, 1), F(c, campoCantidad))
        Next
        Return g.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Detail of the day's grouped sales: the products sold on the day (fP-IN of the same key).
    ''' The callers pass mode 0; department and supplier rows are both matched.
    ''' </summary>
    Public Function Rep_PrepararPropositoDiario(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Return DetalleDeGrupos(RutaData("fP-IN", nfile), 7)
    End Function

    ''' <summary>Detail of the month's grouped sales: the month's inventory lines with sales (fR-IN).</summary>
    Public Function Rep_EpropositoMensual(ByVal nfile As String, ByVal nmodo As Integer) As Boolean
        Return DetalleDeGrupos(RutaData("fR-IN", nfile), 11)
    End Function

    ''' <summary>
    ''' Management inventory report: turns the sections of rgiAll&lt;key&gt;.Res (written by
    ''' ReporteGerencialInventarioAll) into a page and points web1 at it.
    ''' </summary>
    Public Function Rep_GerencialInventarioAll(ByVal nfile As String) As Boolean
        Dim ruta As String = RutaData("rgiAll", nfile)
        If Not My.Computer.FileSystem.FileExists(ruta) Then Return False
        Dim sb As New System.Text.StringBuilder
        sb.Append("<html><head><meta charset='utf-8'><title>Informe Gerencial de Inventario</title></head><body>")
        sb.Append("<h2 style=""color:#039"">Informe Gerencial de Inventario</h2>")
        sb.Append("<h5 style=""color:#900"">" & HtmlTexto(NombreEmpresa.ToString) & " - " & HtmlTexto(Main.lblfecaja.Text) & "</h5>")
        Dim enTabla As Boolean = False
        Dim encabezado As Boolean = False
        Dim lineasLeidas As Integer = 0
        For Each l As String In Lineas(ruta, "|").Select(Function(c) String.Join("|", c))
            lineasLeidas += 1
            If l.StartsWith("***") Then
                If enTabla Then sb.Append("</table>")
                sb.Append("<h3 style=""color:#039"">" & HtmlTexto(Mid(l, 4)) & "</h3><table width=auto border='1'>")
                enTabla = True
                encabezado = True
                Continue For
            End If
            If Not enTabla Then
                sb.Append("<table width=auto border='1'>")
                enTabla = True
            End If
            Dim celdas() As String = Split(l, "|")
            sb.Append("<tr>")
            For i As Integer = 0 To UBound(celdas)
                Dim alinea As String = If(i > 0, " align='right'", "")
                If encabezado Then
                    sb.Append("<th bgcolor='#D0DFDF'" & alinea & ">" & HtmlTexto(celdas(i)) & "</th>")
                Else
                    sb.Append("<td" & alinea & ">" & HtmlTexto(celdas(i)) & "</td>")
                End If
            Next
            sb.Append("</tr>")
            encabezado = False
        Next
        If enTabla Then sb.Append("</table>")
        sb.Append("</body></html>")
        If lineasLeidas = 0 Then Return False
        Dim pagina As String = RutaLocal.ToString & "Update\rgi" & Replace(nfile, "/", "") & ".htm"
        Try
            If Not My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Update\") Then My.Computer.FileSystem.CreateDirectory(RutaLocal.ToString & "Update\")
            IO.File.WriteAllText(pagina, sb.ToString, System.Text.Encoding.UTF8)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Informe gerencial de inventario")
            Return False
        End Try
        web1.Text = "Informe Gerencial de Inventario"
        web1.EsconderBarra(False)
        web1.wbro1.Navigate(pagina)
        Return True
    End Function

    Private Function HtmlTexto(ByVal s As String) As String
        Return System.Net.WebUtility.HtmlEncode(s)
    End Function

#End Region

#Region "Archivos de control y bitácoras"

    ''' <summary>
    ''' Items removed from tables, bars and other places before billing (itemsremove). nmes 0
    ''' takes the day of the key, 1 its month; ntipo 0 products, 1 services.
    ''' </summary>
    Public Function Inf_RemovidosFromSeald(ByVal nkey As String, ByVal nmes As Integer, ByVal ntipo As Integer) As Boolean
        Dim desde, hasta As Date
        If nmes = 1 Then Periodo(nkey, "", desde, hasta) Else Periodo("", nkey, desde, hasta)
        Dim tb As DataTable = Tabla("select * from itemsremove where ir_date between @d1 and @d2 and " & If(ntipo = 1, "ir_lden>=4", "ir_lden<4") & " order by ir_date, ir_time",
                                    "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Hora", "Pedido", "Lugar", "Cuenta", "Código", "Descripción", ">Cantidad", ">Precio", ">Total", "Mesonero", "Operador")
        Dim t(1) As Double
        For Each r As DataRow In tb.Rows
            Dim total As Double = NumDB(r("ir_qty")) * NumDB(r("ir_price"))
            Fila(VerDia(r("ir_date")), Txt(r("ir_time")), Txt(r("ir_pedido")), DevPuestoEspacioSTR(Val(Txt(r("ir_placetype")))) & " " & Txt(r("ir_place_number")),
                 Txt(r("ir_cuenta")), Txt(r("ir_lcode")), Txt(r("ir_ldescribe")), Cnt(NumDB(r("ir_qty"))), Mnt(NumDB(r("ir_price"))), Mnt(total),
                 Txt(r("ir_meseonero")), Txt(r("ir_id_operador")))
            t(0) += NumDB(r("ir_qty")) : t(1) += total
        Next
        Totales(Cnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Other services sold by CTRL+S or F5 (fSCTRLS-IN&lt;MM-yyyy&gt;.Res of Reportar_ServiciosCtrls),
    ''' of the month or of the day given as dd/MM/yyyy. Mode 0 every line with discards as negative,
    ''' 1 only the sold ones, 2 only the discarded ones.
    ''' </summary>
    Public Function Inf_de_ServiciosCTRLS(ByVal nmes As String, ByVal ndia As String, ByVal nmodo As Integer) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("fSCTRLS-IN", nmes), vbTab)
        Columnas("Fecha", "Código", "Descripción", "Concepto", "Documento", "Movimiento", ">Cantidad", ">Subtotal", ">Monto " & IVApais.ToString, ">Total")
        Dim t(3) As Double
        For Each c As String() In datos
            If ndia <> "" AndAlso F(c, 0) <> ndia Then Continue For
            Dim salida As Boolean = Val(F(c, 8)) <> 0
            If nmodo = 1 AndAlso salida Then Continue For
            If nmodo = 2 AndAlso Not salida Then Continue For
            Dim s As Double = If(salida AndAlso nmodo = 0, -1, 1)
            Dim q As Double = s * NumTx(F(c, 5)), st As Double = s * NumTx(F(c, 6)), tx As Double = s * NumTx(F(c, 7))
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 3), F(c, 4), If(salida, "Descartado", "Vendido"), Cnt(q), Mnt(st), Mnt(tx), Mnt(st + tx))
            t(0) += q : t(1) += st : t(2) += tx : t(3) += st + tx
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Kitchen orders of the day as ventas logs them in Data\RcmN\Rpcm&lt;ddMMyyyy&gt;.Res: each "*"
    ''' line opens an order, the lines after it are its items and notes.
    ''' </summary>
    Public Function Rep_ComandasProcesadas(ByVal ndia As String) As Boolean
        Dim ruta As String = RutaMain.ToString & EmpFolder & "Data\RcmN\Rpcm" & Dia(ndia).ToString("ddMMyyyy", CultureInfo.InvariantCulture) & ".Res"
        Dim datos As List(Of String()) = Lineas(ruta, vbTab)
        Columnas("Comanda", "Hora", "Lugar", "Mesa", "Mesonero", "Tipo", ">Cantidad", "Código", "Descripción", "Impresora", "Operador", "Equipo")
        Dim cab() As String = Nothing
        Dim comandas As Integer = 0, anuladas As Integer = 0
        Dim items As Double = 0
        For Each c As String() In datos
            If F(c, 0) = "*" Then
                cab = c
                comandas += 1
                If F(c, 14) = "Anulación" Then anuladas += 1
                Continue For
            End If
            If cab Is Nothing Then Continue For
            If F(c, 0) = "<¡>" Then Continue For
            If F(c, 0).Trim = "***" Then
                Fila(F(cab, 13), F(cab, 2), F(cab, 3), F(cab, 6), F(cab, 8), F(cab, 14), "", "", "  *** " & F(c, 1) & " " & F(c, 2), F(cab, 9), F(cab, 11), F(cab, 12))
            Else
                Fila(F(cab, 13), F(cab, 2), F(cab, 3), F(cab, 6), F(cab, 8), F(cab, 14), F(c, 0), F(c, 1), F(c, 2), F(cab, 9), F(cab, 11), F(cab, 12))
                items += NumTx(F(c, 0))
            End If
        Next
        Totales(CStr(comandas), CStr(anuladas), Cnt(items))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Security log of the month, Cuentas\Log&lt;MMyyyy&gt;.log as Seguridad writes it; optionally
    ''' only one day (dd/MM/yyyy) and one user.
    ''' </summary>
    Public Function Inf_Seguridad(ByVal nmes As String, ByVal ndia As String, ByVal nusuario As String) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(nmes, "-", "") & ".log", vbTab)
        Columnas("Fecha", "Hora", "Usuario", "Equipo", "Descripción", "Operador", "Usuario Windows", "Observación")
        For Each c As String() In datos
            If ndia <> "" AndAlso F(c, 0) <> ndia Then Continue For
            If nusuario <> "" AndAlso F(c, 2) <> nusuario AndAlso F(c, 3) <> nusuario Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 4), F(c, 5), F(c, 3), F(c, 6), F(c, 7))
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Invoicing audit of the month and workstation: Servicios\iprocs&lt;key&gt;.jpg as
    ''' AuditoriadeFacturacionredactar writes it (date|time|step|document type|order|result).
    ''' </summary>
    Public Function Inf_ErroresFact(ByVal nkey As String) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaMain.ToString & EmpFolder & "Servicios\iprocs" & nkey & ".jpg", "|")
        Columnas("Fecha", "Hora", "Proceso", "Tipo Doc.", "Pedido", "Resultado")
        Dim errores As Integer = 0
        For Each c As String() In datos
            Dim bien As Boolean = F(c, 5).Trim.ToLower = "true"
            If Not bien Then errores += 1
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 3), F(c, 4), If(bien, "Ok", "Error"))
        Next
        Totales(CStr(Grid().Rows.Count), CStr(errores))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' The trace log of a month, Cuentas\Trz&lt;M&gt;&lt;yyyy&gt;7.log: tab-separated date, time, user,
    ''' shift operator, workstation and the traced text ("action|reference|detail").
    ''' </summary>
    Private Function LeerTrazas(ByVal nkey As String) As List(Of String())
        Return Lineas(RutaMain.ToString & EmpFolder & "Cuentas\Trz" & nkey & ".log", vbTab)
    End Function

    ''' <summary>
    ''' Lists the trace lines (optionally of one day and one user) whose text holds one of the words
    ''' given; no words means every line.
    ''' </summary>
    Private Function ListarTrazas(ByVal nkey As String, ByVal ndia As String, ByVal nusuario As String, ByVal ParamArray palabras() As String) As Boolean
        Columnas("Fecha", "Hora", "Usuario", "Equipo", "Acción", "Referencia", "Detalle")
        For Each c As String() In LeerTrazas(nkey)
            If ndia <> "" AndAlso F(c, 0) <> ndia Then Continue For
            If nusuario <> "" AndAlso F(c, 2) <> nusuario AndAlso F(c, 3) <> nusuario Then Continue For
            Dim texto As String = F(c, 5)
            If palabras.Length > 0 AndAlso Not palabras.Any(Function(p) texto.IndexOf(p, StringComparison.OrdinalIgnoreCase) >= 0) Then Continue For
            Dim partes() As String = Split(texto, "|")
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 4), F(partes, 0), F(partes, 1), String.Join(" | ", partes.Skip(2)))
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>Traces of processes and actions of the month, optionally of one day and one user.</summary>
    Public Function Inf_TrazasLog(ByVal nkey As String, ByVal ndia As String, ByVal nusuario As String) As Boolean
        Return ListarTrazas(nkey, ndia, nusuario)
    End Function

    ''' <summary>Traces of the month that change, remove, return or cancel something.</summary>
    Public Function Inf_auditoriadeCambios(ByVal nkey As String) As Boolean
        Return ListarTrazas(nkey, "", "", "Cambi", "Modific", "Elimin", "Remov", "Devoluci", "Anula")
    End Function

    ''' <summary>
    ''' Actions on places (tables, bars, delivery...) traced in the month of the key, optionally
    ''' of one day: mode 0 all of them, 1 places changed or moved, 2 merged, 3 unlocked by hand.
    ''' </summary>
    Public Function Rep_MovimientPlaces(ByVal nmes As String, ByVal nmodo As Integer, ByVal ndia As String) As Boolean
        Dim m As Date = Mes(nmes)
        Dim nkey As String = CStr(m.Month) & CStr(m.Year) & "7"
        Select Case nmodo
            Case 1 : Return ListarTrazas(nkey, ndia, "", "Cambio de", "Mover", "Movid")
            Case 2 : Return ListarTrazas(nkey, ndia, "", "Fusi")
            Case 3 : Return ListarTrazas(nkey, ndia, "", "Desbloque")
            Case Else : Return ListarTrazas(nkey, ndia, "", "Mesa", "Barra", "Delivery", "Lugar", "Puesto")
        End Select
    End Function

    ''' <summary>
    ''' Changes made to the database outside the program in the range, as ChcekMark_Abuse records
    ''' them in nauditoria.
    ''' </summary>
    Public Function Inf_auditoriaBaseDatosOutside(ByVal nfecha1 As String, ByVal nfecha2 As String) As Boolean
        Dim tb As DataTable = Tabla("select * from nauditoria where nfecha between @d1 and @d2 order by nfecha, ntime", "@d1", SqlDia(Dia(nfecha1)), "@d2", SqlDia(Dia(nfecha2)))
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Hora", "Tabla", "Usuario", ">Registros", "Descripción")
        Dim t As Double = 0
        For Each r As DataRow In tb.Rows
            Fila(VerDia(r("nfecha")), Txt(r("ntime")), Txt(r("ntabla")), Txt(r("nusuarioguardia")), Txt(r("nregistros")), Txt(r("ntabaudithas")))
            t += NumDB(r("nregistros"))
        Next
        Totales(CStr(Grid().Rows.Count), CStr(t))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Failures of the invoice service with printers and fiscal devices in the range, from the
    ''' daily logs Errores\InvoiceService_Log&lt;dd-MM-yyyy&gt;.txt.
    ''' </summary>
    Public Function Inf_auditoriaBaseDatosOutsideCriticos(ByVal nfecha1 As String, ByVal nfecha2 As String) As Boolean
        Dim desde As Date = Dia(nfecha1), hasta As Date = Dia(nfecha2)
        Columnas("Fecha", "Impresora", "Método", ">Total", "Forma", "Cliente", "Detalle")
        Dim t As Double = 0
        Dim d As Date = desde
        While d <= hasta
            Dim ruta As String = RutaMain.ToString & EmpFolder & "Errores\InvoiceService_Log" & d.ToString("dd-MM-yyyy", CultureInfo.InvariantCulture) & ".txt"
            For Each c As String() In Lineas(ruta, "; ")
                Dim total As String = Valor(F(c, 2))
                Fila(d.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), Valor(F(c, 0)), Valor(F(c, 1)), total, Valor(F(c, 3)), Valor(F(c, 4)), String.Join("; ", c.Skip(5)))
                t += NumTx(total)
            Next
            d = d.AddDays(1)
        End While
        Totales(CStr(Grid().Rows.Count), Mnt(t))
        Return HayFilas()
    End Function

    ''' <summary>The value of a "name: value" field.</summary>
    Private Function Valor(ByVal campo As String) As String
        Dim p As Integer = campo.IndexOf(":"c)
        If p < 0 Then Return campo.Trim
        Return campo.Substring(p + 1).Trim
    End Function

    ''' <summary>
    ''' Own consumption authorised by advanced users, Data\RCPi-CPP&lt;MM-yyyy&gt;.Res as
    ''' Reportar_ConsumoPropio writes it; optionally only one day (dd/MM/yyyy).
    ''' </summary>
    Public Function Inf_EspecialesAll(ByVal nmes As String, ByVal ndia As String) As Boolean
        Dim datos As List(Of String()) = Lineas(RutaData("RCPi-CPP", nmes), vbTab)
        Columnas("Fecha", "Hora", ">Cantidad", "Código", "Descripción", ">Precio", ">Total", "Nombre", "Motivo", "Lugar", "Cuenta", "Autorizado por", "Equipo")
        Dim t(1) As Double
        For Each c As String() In datos
            If ndia <> "" AndAlso F(c, 0) <> ndia Then Continue For
            Fila(F(c, 0), F(c, 1), F(c, 2), F(c, 3), F(c, 4), F(c, 5), F(c, 6), F(c, 11), F(c, 12), F(c, 13), F(c, 14), F(c, 15), F(c, 17))
            t(0) += NumTx(F(c, 2)) : t(1) += NumTx(F(c, 6))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

#End Region

#Region "Movimientos de inventario"

    ''' <summary>One stock movement of a product.</summary>
    Private Class Movimiento
        Friend Fecha As Date
        Friend Codigo As String = ""
        Friend Descripcion As String = ""
        Friend Departamento As String = ""
        Friend Detalle As String = ""
        Friend Documento As String = ""
        Friend Entrada As Double
        Friend Salida As Double
        Friend Costo As Double
        Friend Existencia As String = ""
        Friend Litros As Double
        Friend Grados As Double
        Friend Especie As String = ""
    End Class

    ''' <summary>
    ''' The stock movements of the products from the first day of the year of desde up to hasta:
    ''' those of the day in Moveproducts and those already archived per product and year in
    ''' Data\inh\&lt;code&gt;&lt;year&gt;.d3x (rows marked "*" keep the table's layout; the others carry
    ''' entry and exit columns). With soloLicores, only products with alcohol grade or litres.
    ''' </summary>
    Private Function Movimientos(ByVal desde As Date, ByVal hasta As Date, ByVal soloLicores As Boolean) As List(Of Movimiento)
        Dim r As New List(Of Movimiento)
        Dim inicio As New Date(desde.Year, 1, 1)
        Dim prod As DataTable = Tabla("select pcode,pdescribe,pdepartamento,plitros,pgrados,pespecie from productos" & If(soloLicores, " where pgrados>0 or plitros>0", "") & " order by pdescribe ASC")
        If prod Is Nothing Then Return r
        Dim info As New Dictionary(Of String, DataRow)
        For Each p As DataRow In prod.Rows
            info(Txt(p("pcode"))) = p
        Next
        Dim nuevo = Function(code As String, fecha As Date) As Movimiento
                        Dim p As DataRow = info(code)
                        Return New Movimiento With {.Fecha = fecha, .Codigo = code, .Descripcion = Txt(p("pdescribe")), .Departamento = Txt(p("pdepartamento")),
                                                    .Litros = NumDB(p("plitros")), .Grados = NumDB(p("pgrados")), .Especie = Txt(p("pespecie"))}
                    End Function
        Dim hoy As DataTable = Tabla("select * FROM Moveproducts where mprser=0 and mdate between @d1 and @d2 order by mdate", "@d1", SqlDia(inicio), "@d2", SqlDia(hasta))
        If hoy IsNot Nothing Then
            For Each m As DataRow In hoy.Rows
                If Not info.ContainsKey(Txt(m("mcode"))) Then Continue For
                Dim mv As Movimiento = nuevo(Txt(m("mcode")), DiaDB(m("mdate")))
                mv.Detalle = Txt(m("mdescribe")) : mv.Documento = Txt(m("mdoc"))
                If Val(Txt(m("mlink"))) = 0 Then mv.Entrada = NumDB(m("mcantidad")) Else mv.Salida = NumDB(m("mcantidad"))
                mv.Costo = NumDB(m("mcosto")) : mv.Existencia = Txt(m("mexistefinal"))
                r.Add(mv)
            Next
        End If
        For Each code As String In info.Keys
            For ano As Integer = inicio.Year To hasta.Year
                Dim ruta As String = RutaMain.ToString & EmpFolder & "Data\inh\" & code & ano & ".d3x"
                For Each c As String() In Lineas(ruta, vbTab)
                    Dim fecha As Date
                    Try
                        fecha = Dia(F(c, 0))
                    Catch ex As Exception
                        Continue For
                    End Try
                    If fecha < inicio OrElse fecha > hasta Then Continue For
                    Dim mv As Movimiento = nuevo(code, fecha)
                    mv.Documento = F(c, 1) : mv.Detalle = F(c, 2)
                    If F(c, 9) = "*" Then
                        If Val(F(c, 6)) = 0 Then mv.Entrada = NumTx(F(c, 3)) Else mv.Salida = NumTx(F(c, 3))
                        mv.Costo = NumTx(F(c, 4)) : mv.Existencia = F(c, 8)
                    Else
                        mv.Entrada = NumTx(F(c, 3)) : mv.Salida = NumTx(F(c, 5))
                        mv.Costo = NumTx(F(c, 4)) + NumTx(F(c, 6)) : mv.Existencia = F(c, 7)
                    End If
                    r.Add(mv)
                Next
            Next
        Next
        r.Sort(Function(a, b) a.Fecha.CompareTo(b.Fecha))
        Return r
    End Function

    Private Function EsVenta(ByVal mv As Movimiento) As Boolean
        Return mv.Detalle.StartsWith("Venta", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Product stock movements other than sales in the month (MMyyyy) or the day (dd/MM/yyyy):
    ''' type 0 entries of stock, 1 every entry and exit, 2 exits and adjustments, 3 products that
    ''' have their first movement of the year in the period (new ones).
    ''' </summary>
    Public Function Inf_Prod_Ing_Ajus(ByVal nmes As String, ByVal ntipo As Integer, ByVal ndia As String) As Boolean
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        Dim todos As List(Of Movimiento) = Movimientos(desde, hasta, False)
        Dim primeros As New Dictionary(Of String, Date)
        For Each mv As Movimiento In todos
            If Not primeros.ContainsKey(mv.Codigo) Then primeros(mv.Codigo) = mv.Fecha
        Next
        Columnas("Fecha", "Código", "Descripción", "Departamento", "Movimiento", "Documento", ">Entrada", ">Salida", ">Costo", ">Existencia")
        Dim t(2) As Double
        For Each mv As Movimiento In todos
            If mv.Fecha < desde Then Continue For
            Select Case ntipo
                Case 0 : If EsVenta(mv) OrElse mv.Entrada = 0 Then Continue For
                Case 2 : If EsVenta(mv) OrElse mv.Salida = 0 Then Continue For
                Case 3 : If primeros(mv.Codigo) < desde Then Continue For
                Case Else : If EsVenta(mv) Then Continue For
            End Select
            Fila(mv.Fecha.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), mv.Codigo, mv.Descripcion, mv.Departamento, mv.Detalle, mv.Documento, Cnt(mv.Entrada), Cnt(mv.Salida), Mnt(mv.Costo), mv.Existencia)
            t(0) += mv.Entrada : t(1) += mv.Salida : t(2) += mv.Costo
        Next
        Totales(Cnt(t(0)), Cnt(t(1)), Mnt(t(2)))
        Return HayFilas()
    End Function

    ''' <summary>Liquor book: entries (or exits) of liquor products in the month or the day.</summary>
    Private Function LibroLicores(ByVal nmes As String, ByVal ndia As String, ByVal entradas As Boolean) As Boolean
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        Columnas("Fecha", "Código", "Descripción", "Especie", ">Grados", ">Litros", "Movimiento", "Documento", ">Cantidad", ">Total Litros", ">Costo")
        Dim t(2) As Double
        For Each mv As Movimiento In Movimientos(desde, hasta, True)
            If mv.Fecha < desde Then Continue For
            Dim q As Double = If(entradas, mv.Entrada, mv.Salida)
            If q = 0 Then Continue For
            Fila(mv.Fecha.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), mv.Codigo, mv.Descripcion, mv.Especie, mv.Grados, Cnt(mv.Litros), mv.Detalle, mv.Documento, Cnt(q), Cnt(q * mv.Litros), Mnt(mv.Costo))
            t(0) += q : t(1) += q * mv.Litros : t(2) += mv.Costo
        Next
        Totales(Cnt(t(0)), Cnt(t(1)), Mnt(t(2)))
        Return HayFilas()
    End Function

    Public Function Inf_EntradaLiquor(ByVal nmes As String, ByVal ndia As String) As Boolean
        Return LibroLicores(nmes, ndia, True)
    End Function

    Public Function Inf_SalidaLiquor(ByVal nmes As String, ByVal ndia As String) As Boolean
        Return LibroLicores(nmes, ndia, False)
    End Function

#End Region

#Region "Productos"

    ''' <summary>
    ''' Mode 0: products whose stock reached the minimum (pagotado), composite ones excepted.
    ''' Mode 1: lots already expired or expiring within a month.
    ''' </summary>
    Public Function Rep_Product_VenceAgota_list(ByVal nmodo As Integer) As Boolean
        If nmodo = 1 Then
            Dim limite As Date = Today.AddMonths(1)
            Dim tb As DataTable = Tabla("select l.lpcode,l.lpcombo,l.lpvence,(l.lexiste+l.lexiste1+l.lexiste2+l.lexiste3+l.lexiste4+l.lexiste5+l.lexiste6+l.lexiste7+l.lexiste8+l.lexiste9+l.lexiste10) as existe," &
                                        "p.pdescribe,p.pdepartamento from lotes l left join productos p on p.pcode=l.lpcode where l.lpvence<=@limite order by l.lpvence ASC", "@limite", SqlDia(limite))
            If tb Is Nothing Then Return False
            Columnas("Código", "Descripción", "Departamento", ">Existencia", "Lote", "Fecha Vence", "Status Vence")
            For Each r As DataRow In tb.Rows
                If NumDB(r("existe")) <= 0 Then Continue For
                Dim vence As Date = DiaDB(r("lpvence"))
                Fila(Txt(r("lpcode")), Txt(r("pdescribe")), Txt(r("pdepartamento")), Cnt(NumDB(r("existe"))), Txt(r("lpcombo")), VerDia(r("lpvence")), If(vence < Today, "Vencido", "Por Vencer"))
            Next
        Else
            Dim tb As DataTable = Tabla("select pcode,pdescribe,pdepartamento," & SqlExistencia & " as existencia,pagotado FROM productos where " & SqlExistencia & " <= pagotado and pden <> 1 order by pdescribe ASC")
            If tb Is Nothing Then Return False
            Columnas("Código", "Descripción", "Departamento", ">Existencia Actual", ">Existencia Mínima")
            For Each r As DataRow In tb.Rows
                Fila(Txt(r("pcode")), Txt(r("pdescribe")), Txt(r("pdepartamento")), Cnt(NumDB(r("existencia"))), Cnt(NumDB(r("pagotado"))))
            Next
        End If
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>Cost of a product in the base currency, from the currency it is kept in.</summary>
    Private Function CostoBase(ByVal r As DataRow, ByVal campo As String) As Double
        Return PriceInDifMoneyUPS(NumDB(r(campo)), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(Txt(r("pmoneydif"))))))
    End Function

    ''' <summary>
    ''' Value of every stocked product (composite ones excepted) at cost and at price 1, in the
    ''' base currency and in the two other currencies.
    ''' </summary>
    Public Function Rep_GerencialValorizadoInventarAll() As Boolean
        Dim tb As DataTable = Tabla("select pcode,pdescribe,pdepartamento,pcosto,pventa1,piva,pmoneydif," & SqlExistencia & "+pcomprometido+pproduce as existencia FROM productos where pden <> 1 order by pdescribe ASC")
        If tb Is Nothing Then Return False
        Dim tasa1 As Double = DevMonedaValorcambioInternaDBL(Monex1.ToString), tasa2 As Double = DevMonedaValorcambioInternaDBL(Monex2.ToString)
        Columnas("Código", "Descripción", "Departamento", ">Existencia", ">Costo Unit. " & Mone.ToString, ">Costo Total " & Mone.ToString, ">Costo Total " & Monex1.ToString,
                 ">Costo Total " & Monex2.ToString, ">Venta Total " & Mone.ToString, ">Venta Total " & Monex1.ToString)
        Dim t(4) As Double
        For Each r As DataRow In tb.Rows
            Dim ex As Double = NumDB(r("existencia"))
            If ex = 0 Then Continue For
            Dim costo As Double = CostoBase(r, "pcosto")
            Dim venta As Double = CostoBase(r, "pventa1")
            If YesIva Then venta = venta / (1 + DevTaxNowValorDbl(DevTaxNameSTR(Val(Txt(r("piva"))))) / 100)
            Dim ct As Double = costo * ex, vt As Double = venta * ex
            Fila(Txt(r("pcode")), Txt(r("pdescribe")), Txt(r("pdepartamento")), Cnt(ex), Mnt(costo), Mnt(ct), Mnt(PriceInDifMoneyDownS(ct, tasa1)), Mnt(PriceInDifMoneyDownS(ct, tasa2)), Mnt(vt), Mnt(PriceInDifMoneyDownS(vt, tasa1)))
            t(0) += ct : t(1) += PriceInDifMoneyDownS(ct, tasa1) : t(2) += PriceInDifMoneyDownS(ct, tasa2) : t(3) += vt : t(4) += PriceInDifMoneyDownS(vt, tasa1)
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Stock audit at today: for each product the stock that its month's movements give (opening
    ''' plus entries, production and transfers received, less exits, adjustments, use in
    ''' production and transfers sent) against the stock it holds. Only products that differ.
    ''' </summary>
    Public Function Rep_Product_AuditoriaEXT() As Boolean
        Dim tb As DataTable = Tabla("select pcode,pdescribe,pinventarioinicial,pentradasx,psalidasx,pajustadox,pproducido,pinproduce,ptrasladorecibido,ptrasladoenviado," &
                                    SqlExistencia & "+pcomprometido+pproduce as existencia FROM productos where pden <> 1 order by pdescribe ASC")
        If tb Is Nothing Then Return False
        Columnas("Código", "Descripción", ">Inv. Inicial", ">Entradas", ">Salidas", ">Ajustes", ">Producido", ">Usado en Producción", ">Trasl. Recibidos", ">Trasl. Enviados",
                 ">Existencia Calculada", ">Existencia Actual", ">Diferencia")
        For Each r As DataRow In tb.Rows
            Dim calculada As Double = NumDB(r("pinventarioinicial")) + NumDB(r("pentradasx")) - NumDB(r("psalidasx")) - NumDB(r("pajustadox")) + NumDB(r("pproducido")) -
                                      NumDB(r("pinproduce")) + NumDB(r("ptrasladorecibido")) - NumDB(r("ptrasladoenviado"))
            Dim actual As Double = NumDB(r("existencia"))
            If Math.Abs(actual - calculada) < 0.0005 Then Continue For
            Fila(Txt(r("pcode")), Txt(r("pdescribe")), Cnt(NumDB(r("pinventarioinicial"))), Cnt(NumDB(r("pentradasx"))), Cnt(NumDB(r("psalidasx"))), Cnt(NumDB(r("pajustadox"))),
                 Cnt(NumDB(r("pproducido"))), Cnt(NumDB(r("pinproduce"))), Cnt(NumDB(r("ptrasladorecibido"))), Cnt(NumDB(r("ptrasladoenviado"))), Cnt(calculada), Cnt(actual), Cnt(actual - calculada))
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Profit or loss of every product: cost against price 1 without tax, both in the base
    ''' currency.
    ''' </summary>
    Public Function Rep_Product_ByDetermination() As Boolean
        Dim tb As DataTable = Tabla("select pcode,pdescribe,pdepartamento,pcosto,pventa1,piva,pmoneydif,pden FROM productos order by pdescribe ASC")
        If tb Is Nothing Then Return False
        Columnas("Código", "Descripción", "Departamento", "Tipo", ">Costo", ">Precio Venta S/" & IVApais.ToString, ">Ganancia", ">% Margen", "Estado")
        Dim perdidas As Integer = 0
        For Each r As DataRow In tb.Rows
            Dim costo As Double = CostoBase(r, "pcosto")
            Dim venta As Double = CostoBase(r, "pventa1")
            If YesIva Then venta = venta / (1 + DevTaxNowValorDbl(DevTaxNameSTR(Val(Txt(r("piva"))))) / 100)
            Dim ganancia As Double = venta - costo
            Dim margen As Double = If(venta <> 0, ganancia * 100 / venta, 0)
            If ganancia < 0 Then perdidas += 1
            Fila(Txt(r("pcode")), Txt(r("pdescribe")), Txt(r("pdepartamento")), DevTipoProdSTR(Val(Txt(r("pden")))), Mnt(costo), Mnt(venta), Mnt(ganancia), My_Formati(margen, 2, 1), If(ganancia < 0, "Pérdida", "Ganancia"))
        Next
        Totales(CStr(Grid().Rows.Count), CStr(perdidas))
        Return HayFilas()
    End Function

    ''' <summary>Composite products and what each one is made of (CombosS).</summary>
    Public Function Rep_ProdCompuestos_List() As Boolean
        Dim tb As DataTable = Tabla("select c.ccode1,p.pdescribe,c.ccode2,c.cdescribe,c.cporc1,c.ccosto,c.cventa1,c.pdepaid from CombosS c left join productos p on p.pcode=c.ccode1 order by p.pdescribe, c.ccode1, c.ccode2")
        If tb Is Nothing Then Return False
        Columnas("Código Compuesto", "Compuesto", "Código", "Contenido", "Tipo", ">Cantidad", ">Costo", ">Costo Total", ">Precio")
        Dim compuestos As New HashSet(Of String)
        For Each r As DataRow In tb.Rows
            compuestos.Add(Txt(r("ccode1")))
            Fila(Txt(r("ccode1")), Txt(r("pdescribe")), Txt(r("ccode2")), Txt(r("cdescribe")), DevTipoProdSTR(Val(Txt(r("pdepaid")))), Cnt(NumDB(r("cporc1"))),
                 Mnt(NumDB(r("ccosto"))), Mnt(NumDB(r("ccosto")) * NumDB(r("cporc1"))), Mnt(NumDB(r("cventa1"))))
        Next
        Totales(CStr(compuestos.Count), CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Daily inventory balances of the range as the start of each day stored them in iestainvent,
    ''' amounts in the currency asked for (at the day's rate).
    ''' </summary>
    Public Function Rep_SaldosInventariosDiarios(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal nmoneda As String) As Boolean
        Dim tb As DataTable = Tabla("select * from iestainvent where idate between @d1 and @d2 order by idate", "@d1", SqlDia(Dia(nfecha1)), "@d2", SqlDia(Dia(nfecha2)))
        If tb Is Nothing Then Return False
        Columnas("Fecha", ">Inv. Inicial", ">Cant. Inicial", ">Inv. Final", ">Cant. Final", ">Entradas", ">Cant. Entradas", ">Salidas", ">Cant. Salidas", ">Ajustes", ">Cant. Ajustes",
                 ">Ent. Producción", ">Cant. Ent. Prod.", ">Sal. Producción", ">Cant. Sal. Prod.", ">Traslados", ">Cant. Traslados", ">Tasa de Cambio")
        Dim campos() As String = {"istarinv", "ifinalinv", "iininv", "ioutvinv", "ioutajinv", "iinprodinv", "ioutprodinv", "isendsuc"}
        For Each r As DataRow In tb.Rows
            Dim tasa As Double = NumDB(r("itasacambio"))
            Dim celdas As New List(Of Object) From {VerDia(r("idate"))}
            For Each c As String In campos
                Dim v As Double = NumDB(r(c))
                If nmoneda <> "" AndAlso nmoneda <> Mone.ToString Then v = PriceInDifMoneyDownS(v, If(tasa > 0, tasa, DevMonedaValorcambioInternaDBL(nmoneda)))
                celdas.Add(Mnt(v))
                celdas.Add(Cnt(NumDB(r(c & "_qty"))))
            Next
            celdas.Add(Mnt(tasa))
            Fila(celdas.ToArray)
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Result of the manual counts of products sold done on the day (conteomanual): what the
    ''' system says was sold against what the operator counted.
    ''' </summary>
    Public Function Inf_ProductConteoManualDiario(ByVal nfecha As String) As Boolean
        Dim tb As DataTable = Tabla("select * from conteomanual where cm_fecha=@d order by cm_describe", "@d", SqlDia(Dia(nfecha)))
        If tb Is Nothing Then Return False
        Columnas("Código", "Descripción", ">Vendido", ">Contado", ">Diferencia", "Usuario", "Equipo")
        Dim diferentes As Integer = 0
        For Each r As DataRow In tb.Rows
            Dim dif As Double = NumDB(r("cm_contado")) - NumDB(r("cm_vendido"))
            If Math.Abs(dif) >= 0.0005 Then diferentes += 1
            Fila(Txt(r("cm_code")), Txt(r("cm_describe")), Cnt(NumDB(r("cm_vendido"))), Cnt(NumDB(r("cm_contado"))), Cnt(dif), Txt(r("cm_usuario")), Txt(r("cm_equipo")))
        Next
        Totales(CStr(Grid().Rows.Count), CStr(diferentes))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Items of the scales' itemised tickets not yet put on a sale (ticketdesglose on the ticket
    ''' data server, quantities in thousandths), of the month or of one day (dd/MM/yyyy).
    ''' </summary>
    Public Function Inf_TicketsDesgloseSinProcesar(ByVal nmes As String, ByVal ndia As String) As Boolean
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        Dim tb As DataTable = New TicketCasMy().ListarTickets(desde, hasta)
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Hora", "Ticket", "Código", "Descripción", ">Cantidad", ">Precio", ">Total")
        Dim tickets As New HashSet(Of String)
        Dim t As Double = 0
        For Each r As DataRow In tb.Rows
            tickets.Add(Txt(r("tdticket")))
            Fila(VerDia(r("tdfecha")), Txt(r("tdhora")), Txt(r("tdticket")), Txt(r("tdcodigo")), Txt(r("tddescribe")), Cnt(NumDB(r("tdcantidad")) / 1000), Mnt(NumDB(r("tdprecio"))), Mnt(NumDB(r("tdtotal"))))
            t += NumDB(r("tdtotal"))
        Next
        Totales(CStr(tickets.Count), Mnt(t))
        Return HayFilas()
    End Function

#End Region

#Region "Documentos de venta"

    ''' <summary>
    ''' Lines sold in the range (docventas) with their document (ventas): dv_freenow 0 is a sale
    ''' (FCT or NTE), 1 a credit note, 2 a debit note. Annulled documents (fcheckpos 1) stay out.
    ''' </summary>
    Private Function LineasVendidas(ByVal desde As Date, ByVal hasta As Date, ByVal filtros As String, ByVal ParamArray pares() As Object) As DataTable
        Dim todos As New List(Of Object) From {"@d1", SqlDia(desde), "@d2", SqlDia(hasta)}
        todos.AddRange(pares)
        Return Tabla("select d.dv_code,d.dv_details,d.dv_qty,d.dv_priceunit,d.dv_costo,d.dv_freenow,d.dv_cce,d.dv_iddeparta,d.dv_taxid,d.dv_taxvalue,d.dv_dateseals,d.dv_idpedido," &
                     "v.ftipo,v.fnumero,v.fclienten,v.fvende,v.fmoneda,v.fameri from docventas d left join ventas v on v.fpedid=d.dv_idpedido and v.fdate=d.dv_dateseals" &
                     " and ((d.dv_freenow=0 and v.ftipo in ('FCT','NTE')) or (d.dv_freenow=1 and v.ftipo='NCD') or (d.dv_freenow=2 and v.ftipo='NDB'))" &
                     " where d.dv_dateseals between @d1 and @d2 and (v.fcheckpos is null or v.fcheckpos<>1)" & filtros & " order by d.dv_dateseals, d.dv_idpedido", todos.ToArray)
    End Function

    ''' <summary>Returns (credit notes) count against the sales.</summary>
    Private Function Signo(ByVal r As DataRow) As Double
        Return If(Val(Txt(r("dv_freenow"))) = 1, -1, 1)
    End Function

    Private Function Impuesto(ByVal r As DataRow, ByVal total As Double) As Double
        Dim tasa As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(Txt(r("dv_taxid")))))
        If IsNumeric(Reemplazardecimales(Txt(r("dv_taxvalue")))) Then tasa = NumDB(r("dv_taxvalue"))
        Return total * tasa / 100
    End Function

    ''' <summary>
    ''' Products or services sold in the range, grouped by code, read line by line from the
    ''' documents. ntipo 0 products, 1 services, 2 products grouped also by price, 5 services by
    ''' CTRL+S or F5. nvendedor 1 keeps the seller named in nfiltro, otherwise a non-empty nfiltro
    ''' is the customer (id or RIF). ndocs 1 only invoices, 2 only delivery notes. ncodigo and
    ''' ndepartamento narrow to one product or department when given.
    ''' </summary>
    Public Function Inf_EPrepareRangoFullNew(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal ncodigo As String, ByVal ndepartamento As String,
                                             ByVal ntipo As Integer, ByVal nvendedor As Integer, ByVal nfiltro As String, ByVal ndocs As Integer) As Boolean
        Dim filtros As String = ""
        Dim pares As New List(Of Object)
        Select Case ntipo
            Case 1 : filtros &= " and d.dv_cce=4"
            Case 5 : filtros &= " and d.dv_cce=5"
            Case Else : filtros &= " and d.dv_cce<4"
        End Select
        If ndocs = 1 Then filtros &= " and v.ftipo='FCT'"
        If ndocs = 2 Then filtros &= " and v.ftipo='NTE'"
        If nfiltro <> "" Then
            If nvendedor = 1 Then
                filtros &= " and (v.fvende=@filtro or v.fidvende=@filtro)"
            Else
                filtros &= " and (v.fclienteid=@filtro or v.fclienterif=@filtro)"
            End If
            pares.AddRange({"@filtro", nfiltro})
        End If
        If ncodigo <> "" Then
            filtros &= " and d.dv_code=@codigo"
            pares.AddRange({"@codigo", ncodigo})
        End If
        If ndepartamento <> "" Then
            filtros &= " and d.dv_iddeparta=@depa"
            pares.AddRange({"@depa", ndepartamento})
        End If
        Dim tb As DataTable = LineasVendidas(Dia(nfecha1), Dia(nfecha2), filtros, pares.ToArray)
        If tb Is Nothing Then Return False
        Dim orden As New List(Of String)
        Dim grupos As New Dictionary(Of String, Object())
        For Each r As DataRow In tb.Rows
            Dim precio As Double = NumDB(r("dv_priceunit"))
            Dim clave As String = Txt(r("dv_code")) & If(ntipo = 2, "|" & precio.ToString(CultureInfo.InvariantCulture), "")
            If Not grupos.ContainsKey(clave) Then
                grupos(clave) = New Object() {Txt(r("dv_code")), Txt(r("dv_details")), Val(Txt(r("dv_iddeparta"))), precio, 0.0, 0.0, 0.0, 0.0}
                orden.Add(clave)
            End If
            Dim g As Object() = grupos(clave)
            Dim s As Double = Signo(r)
            Dim q As Double = NumDB(r("dv_qty")) * s
            Dim total As Double = q * precio
            g(4) = CDbl(g(4)) + q
            g(5) = CDbl(g(5)) + total
            g(6) = CDbl(g(6)) + q * NumDB(r("dv_costo"))
            g(7) = CDbl(g(7)) + Impuesto(r, total)
        Next
        Columnas("Código", "Descripción", "Departamento", ">Cantidad", If(ntipo = 2, ">Precio", ">Precio Prom."), ">Total", ">Costo", ">Utilidad", ">Monto " & IVApais.ToString)
        Dim t(4) As Double
        For Each clave As String In orden
            Dim g As Object() = grupos(clave)
            Dim q As Double = CDbl(g(4)), total As Double = CDbl(g(5)), costo As Double = CDbl(g(6))
            Dim precio As Double = If(ntipo = 2, CDbl(g(3)), If(q <> 0, total / q, 0))
            Fila(g(0), g(1), DevolverDepartayMarcaSTR(0, CInt(g(2))), Cnt(q), Mnt(precio), Mnt(total), Mnt(costo), Mnt(total - costo), Mnt(CDbl(g(7))))
            t(0) += q : t(1) += total : t(2) += costo : t(3) += total - costo : t(4) += CDbl(g(7))
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)))
        Return HayFilas()
    End Function

    ''' <summary>Every sale and return of one product in the range, amounts in the currency asked for.</summary>
    Public Function Inf_ProductoVendidoenRango(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal ncodigo As String, ByVal nmoneda As String) As Boolean
        If ncodigo = "" Then Return False
        Dim tb As DataTable = LineasVendidas(Dia(nfecha1), Dia(nfecha2), " and d.dv_code=@codigo", "@codigo", ncodigo)
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Tipo", "Pedido", "Documento", "Cliente", "Vendedor", ">Cantidad", ">Precio", ">Total")
        Dim t(1) As Double
        For Each r As DataRow In tb.Rows
            Dim q As Double = NumDB(r("dv_qty")) * Signo(r)
            Dim precio As Double = EnMoneda(NumDB(r("dv_priceunit")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
            Fila(VerDia(r("dv_dateseals")), Txt(r("ftipo")), Txt(r("dv_idpedido")), Txt(r("fnumero")), Txt(r("fclienten")), Txt(r("fvende")), Cnt(q), Mnt(precio), Mnt(q * precio))
            t(0) += q : t(1) += q * precio
        Next
        Totales(Cnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>Every line of the documents of the range (optionally of one code), products and services.</summary>
    Public Function Rep_ReportedeProductosAndServicesVendidosInDoc(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal ncodigo As String, ByVal nmoneda As String) As Boolean
        Dim tb As DataTable
        If ncodigo <> "" Then
            tb = LineasVendidas(Dia(nfecha1), Dia(nfecha2), " and d.dv_code=@codigo", "@codigo", ncodigo)
        Else
            tb = LineasVendidas(Dia(nfecha1), Dia(nfecha2), "")
        End If
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Tipo", "Pedido", "Documento", "Cliente", "Código", "Descripción", "Clase", ">Cantidad", ">Precio", ">Total", ">Monto " & IVApais.ToString)
        Dim t(2) As Double
        For Each r As DataRow In tb.Rows
            Dim q As Double = NumDB(r("dv_qty")) * Signo(r)
            Dim precio As Double = EnMoneda(NumDB(r("dv_priceunit")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
            Dim total As Double = q * precio
            Dim iva As Double = Impuesto(r, total)
            Fila(VerDia(r("dv_dateseals")), Txt(r("ftipo")), Txt(r("dv_idpedido")), Txt(r("fnumero")), Txt(r("fclienten")), Txt(r("dv_code")), Txt(r("dv_details")),
                 DevTipoProdSTR(Val(Txt(r("dv_cce")))), Cnt(q), Mnt(precio), Mnt(total), Mnt(iva))
            t(0) += q : t(1) += total : t(2) += iva
        Next
        Totales(Cnt(t(0)), Mnt(t(1)), Mnt(t(2)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' The 20 products (ntipo 0) or services (1) most sold in the range, in three lists: by
    ''' quantity, by amount and by profit.
    ''' </summary>
    Public Function Inf_ProductosMasVendidosInDoc(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal ntipo As Integer, ByVal nmoneda As String) As Boolean
        Dim tb As DataTable = LineasVendidas(Dia(nfecha1), Dia(nfecha2), If(ntipo = 1, " and d.dv_cce>3", " and d.dv_cce<4"))
        If tb Is Nothing Then Return False
        Dim grupos As New Dictionary(Of String, Double())
        Dim nombres As New Dictionary(Of String, String)
        For Each r As DataRow In tb.Rows
            Dim code As String = Txt(r("dv_code"))
            If Not grupos.ContainsKey(code) Then
                grupos(code) = New Double(2) {}
                nombres(code) = Txt(r("dv_details"))
            End If
            Dim q As Double = NumDB(r("dv_qty")) * Signo(r)
            Dim total As Double = q * EnMoneda(NumDB(r("dv_priceunit")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
            grupos(code)(0) += q
            grupos(code)(1) += total
            grupos(code)(2) += total - q * EnMoneda(NumDB(r("dv_costo")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
        Next
        Columnas(">#", "Código", "Descripción", ">Cantidad", ">Total", ">Utilidad")
        Dim esquemas() As String = {"*** Por Cantidad", "*** Por Monto", "*** Por Utilidad"}
        For e As Integer = 0 To 2
            Dim i As Integer = e
            Fila("", esquemas(e), "", "", "", "")
            Dim n As Integer = 0
            For Each kv In grupos.OrderByDescending(Function(x) x.Value(i)).Take(20)
                n += 1
                Fila(n, kv.Key, nombres(kv.Key), Cnt(kv.Value(0)), Mnt(kv.Value(1)), Mnt(kv.Value(2)))
            Next
        Next
        Totales(CStr(grupos.Count), Cnt(grupos.Values.Sum(Function(x) x(0))), Mnt(grupos.Values.Sum(Function(x) x(1))))
        Return grupos.Count > 0
    End Function

    ''' <summary>
    ''' Products sold in the range grouped by department, each product with its share of the
    ''' department and of the whole, for statistics.
    ''' </summary>
    Public Function Inf_ProductSealedEstruturated(ByVal nfecha1 As String, ByVal nfecha2 As String) As Boolean
        Dim tb As DataTable = LineasVendidas(Dia(nfecha1), Dia(nfecha2), " and d.dv_cce<4")
        If tb Is Nothing Then Return False
        Dim grupos As New Dictionary(Of Integer, Dictionary(Of String, Double()))
        Dim nombres As New Dictionary(Of String, String)
        Dim gran As Double = 0
        For Each r As DataRow In tb.Rows
            Dim dep As Integer = CInt(Val(Txt(r("dv_iddeparta"))))
            If Not grupos.ContainsKey(dep) Then grupos(dep) = New Dictionary(Of String, Double())
            Dim code As String = Txt(r("dv_code"))
            If Not grupos(dep).ContainsKey(code) Then grupos(dep)(code) = New Double(2) {}
            nombres(code) = Txt(r("dv_details"))
            Dim q As Double = NumDB(r("dv_qty")) * Signo(r)
            Dim total As Double = q * NumDB(r("dv_priceunit"))
            grupos(dep)(code)(0) += q
            grupos(dep)(code)(1) += total
            grupos(dep)(code)(2) += q * NumDB(r("dv_costo"))
            gran += total
        Next
        Columnas("Departamento", "Código", "Descripción", ">Cantidad", ">Total", ">Costo", ">Utilidad", ">% Departamento", ">% Total")
        For Each dep In grupos.OrderBy(Function(x) x.Key)
            Dim nombreDep As String = DevolverDepartayMarcaSTR(0, dep.Key)
            Dim totalDep As Double = dep.Value.Values.Sum(Function(x) x(1))
            Fila("*** " & nombreDep, "", "", Cnt(dep.Value.Values.Sum(Function(x) x(0))), Mnt(totalDep), Mnt(dep.Value.Values.Sum(Function(x) x(2))),
                 Mnt(totalDep - dep.Value.Values.Sum(Function(x) x(2))), "", My_Formati(If(gran <> 0, totalDep * 100 / gran, 0), 2, 1))
            For Each p In dep.Value.OrderByDescending(Function(x) x.Value(0))
                Fila(nombreDep, p.Key, nombres(p.Key), Cnt(p.Value(0)), Mnt(p.Value(1)), Mnt(p.Value(2)), Mnt(p.Value(1) - p.Value(2)),
                     My_Formati(If(totalDep <> 0, p.Value(1) * 100 / totalDep, 0), 2, 1), My_Formati(If(gran <> 0, p.Value(1) * 100 / gran, 0), 2, 1))
            Next
        Next
        Totales(CStr(nombres.Count), Mnt(gran))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Sales documents (FCT, NTE, NDB and NCD) of the range, annulled ones excepted, optionally
    ''' narrowed by the filters given.
    ''' </summary>
    Private Function Ventas(ByVal desde As Date, ByVal hasta As Date, ByVal filtros As String, ByVal ParamArray pares() As Object) As DataTable
        Dim todos As New List(Of Object) From {"@d1", SqlDia(desde), "@d2", SqlDia(hasta)}
        todos.AddRange(pares)
        Return Tabla("select * from ventas where fdate between @d1 and @d2 and ftipo in ('FCT','NTE','NDB','NCD') and (fcheckpos is null or fcheckpos<>1)" & filtros & " order by fdate, fhora", todos.ToArray)
    End Function

    ''' <summary>Credit notes count against the sales.</summary>
    Private Function SignoDoc(ByVal r As DataRow) As Double
        Return If(Txt(r("ftipo")) = "NCD", -1, 1)
    End Function

    Private Function Bases(ByVal r As DataRow) As Double
        Return NumDB(r("fbase1")) + NumDB(r("fbase2")) + NumDB(r("fbase3"))
    End Function

    Private Function Ivas(ByVal r As DataRow) As Double
        Return NumDB(r("fiva1")) + NumDB(r("fiva2")) + NumDB(r("fiva3"))
    End Function

    ''' <summary>
    ''' Sales grouped by the kind of place they were made at (table, bar, delivery...) in the range:
    ''' taxable bases, exempt, gross, discounts, surcharges, tax and total.
    ''' </summary>
    Public Function Rep_PorLugares(ByVal nfecha1 As String, ByVal nfecha2 As String) As Boolean
        Dim tb As DataTable = Ventas(Dia(nfecha1), Dia(nfecha2), "")
        If tb Is Nothing Then Return False
        Dim orden As New List(Of String)
        Dim grupos As New Dictionary(Of String, Double())
        For Each r As DataRow In tb.Rows
            Dim lugar As String = Txt(r("ftransporte"))
            If lugar = "" Then lugar = "Caja"
            If Not grupos.ContainsKey(lugar) Then
                grupos(lugar) = New Double(6) {}
                orden.Add(lugar)
            End If
            Dim s As Double = SignoDoc(r)
            Dim g As Double() = grupos(lugar)
            g(0) += s * Bases(r) : g(1) += s * NumDB(r("fexento")) : g(2) += s * (Bases(r) + NumDB(r("fexento")))
            g(3) += s * NumDB(r("fdescuento")) : g(4) += s * NumDB(r("frecargo")) : g(5) += s * Ivas(r) : g(6) += s * NumDB(r("ftotal"))
        Next
        Columnas("Puesto/Lugar", ">Total Bases Imp.", ">Total Exento", ">Total Bruto S/" & IVApais.ToString, ">Total Dctos.", ">Total Recargos", ">Total " & IVApais.ToString, ">Total General")
        Dim t(6) As Double
        For Each lugar As String In orden
            Dim g As Double() = grupos(lugar)
            Fila(lugar, Mnt(g(0)), Mnt(g(1)), Mnt(g(2)), Mnt(g(3)), Mnt(g(4)), Mnt(g(5)), Mnt(g(6)))
            For i As Integer = 0 To 6 : t(i) += g(i) : Next
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)), Mnt(t(5)), Mnt(t(6)))
        Return HayFilas()
    End Function

    ''' <summary>Sales of the day (ddMMyyyy) grouped by seller.</summary>
    Public Function Inf_VendedoresDiario(ByVal ndia As String) As Boolean
        Dim d As Date = Dia(ndia)
        Dim tb As DataTable = Ventas(d, d, "")
        If tb Is Nothing Then Return False
        Dim orden As New List(Of String)
        Dim grupos As New Dictionary(Of String, Double())
        For Each r As DataRow In tb.Rows
            Dim vende As String = Txt(r("fvende"))
            If vende = "" Then vende = "Sin vendedor"
            If Not grupos.ContainsKey(vende) Then
                grupos(vende) = New Double(5) {}
                orden.Add(vende)
            End If
            Dim s As Double = SignoDoc(r)
            Dim g As Double() = grupos(vende)
            g(0) += 1 : g(1) += s * Bases(r) : g(2) += s * NumDB(r("fexento")) : g(3) += s * Ivas(r) : g(4) += s * NumDB(r("fdescuento")) : g(5) += s * NumDB(r("ftotal"))
        Next
        Columnas("Vendedor", ">Documentos", ">Bases Imp.", ">Exento", ">Total " & IVApais.ToString, ">Descuentos", ">Total")
        Dim t(5) As Double
        For Each vende As String In orden
            Dim g As Double() = grupos(vende)
            Fila(vende, CStr(g(0)), Mnt(g(1)), Mnt(g(2)), Mnt(g(3)), Mnt(g(4)), Mnt(g(5)))
            For i As Integer = 0 To 5 : t(i) += g(i) : Next
        Next
        Totales(CStr(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)), Mnt(t(4)), Mnt(t(5)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Documents of the range with a discount on their total. Mode 0 lists every one, another
    ''' mode only the documents of that percentage.
    ''' </summary>
    Public Function Inf_ReporteDescuentosGral(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal nmodo As Integer) As Boolean
        Dim tb As DataTable = Ventas(Dia(nfecha1), Dia(nfecha2), " and fdescuento>0")
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Hora", "Tipo", "Documento", "Pedido", "Cliente", ">% Desc.", ">Descuento", ">Total", "Usuario")
        Dim t(1) As Double
        For Each r As DataRow In tb.Rows
            If nmodo > 0 AndAlso NumDB(r("fpdesc")) <> nmodo Then Continue For
            Dim s As Double = SignoDoc(r)
            Fila(VerDia(r("fdate")), Txt(r("fhora")), Txt(r("ftipo")), Txt(r("fnumero")), Txt(r("fpedid")), Txt(r("fclienten")), My_Formati(NumDB(r("fpdesc")), 2, 1),
                 Mnt(s * NumDB(r("fdescuento"))), Mnt(s * NumDB(r("ftotal"))), Txt(r("fuser")))
            t(0) += s * NumDB(r("fdescuento")) : t(1) += s * NumDB(r("ftotal"))
        Next
        Totales(Mnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>Documents of the range that charged IGTF (fespec), amounts in the currency asked for.</summary>
    Public Function Inf_ReporteDocsIGTF(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal nmoneda As String) As Boolean
        Dim tb As DataTable = Ventas(Dia(nfecha1), Dia(nfecha2), " and fespec>0")
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Tipo", "Documento", "Pedido", "Cliente", "Moneda", ">Tasa", ">Total", ">IGTF")
        Dim t(1) As Double
        For Each r As DataRow In tb.Rows
            Dim s As Double = SignoDoc(r)
            Dim total As Double = s * EnMoneda(NumDB(r("ftotal")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
            Dim igtf As Double = s * EnMoneda(NumDB(r("fespec")), nmoneda, Txt(r("fmoneda")), NumDB(r("fameri")))
            Fila(VerDia(r("fdate")), Txt(r("ftipo")), Txt(r("fnumero")), Txt(r("fpedid")), Txt(r("fclienten")), Txt(r("fmoneda")), Mnt(NumDB(r("fameri"))), Mnt(total), Mnt(igtf))
            t(0) += total : t(1) += igtf
        Next
        Totales(Mnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Exchange rates in use in the month (or the day): every rate that documents and payments were
    ''' made at, per day and currency, with how many used it.
    ''' </summary>
    Public Function Inf_RepTasasChange(ByVal nmes As String, ByVal ndia As String) As Boolean
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        Dim docs As DataTable = Tabla("select fdate as fecha, fmoneda as moneda, fameri as tasa, count(*) as cuantos from ventas where fdate between @d1 and @d2 and fameri>0 group by fdate, fmoneda, fameri",
                                      "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        If docs Is Nothing Then Return False
        Dim pagos As DataTable = Tabla("select sdatepayme as fecha, smoneda as moneda, stcambio as tasa, count(*) as cuantos from ispagos where sdatepayme between @d1 and @d2 and stcambio>0 and smoneda<>0 group by sdatepayme, smoneda, stcambio",
                                       "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        Dim tasas As New SortedDictionary(Of String, Object())
        For Each r As DataRow In docs.Rows
            Dim moneda As String = Txt(r("moneda"))
            If moneda = "" OrElse moneda = Mone.ToString Then Continue For
            Dim clave As String = DiaDB(r("fecha")).ToString("yyyyMMdd") & "|" & moneda & "|" & NumDB(r("tasa")).ToString(CultureInfo.InvariantCulture)
            If Not tasas.ContainsKey(clave) Then tasas(clave) = New Object() {VerDia(r("fecha")), moneda, NumDB(r("tasa")), 0.0, 0.0}
            tasas(clave)(3) = CDbl(tasas(clave)(3)) + NumDB(r("cuantos"))
        Next
        If pagos IsNot Nothing Then
            For Each r As DataRow In pagos.Rows
                Dim moneda As String = DevMonedaSTR(Val(Txt(r("moneda"))))
                Dim clave As String = DiaDB(r("fecha")).ToString("yyyyMMdd") & "|" & moneda & "|" & NumDB(r("tasa")).ToString(CultureInfo.InvariantCulture)
                If Not tasas.ContainsKey(clave) Then tasas(clave) = New Object() {VerDia(r("fecha")), moneda, NumDB(r("tasa")), 0.0, 0.0}
                tasas(clave)(4) = CDbl(tasas(clave)(4)) + NumDB(r("cuantos"))
            Next
        End If
        Columnas("Fecha", "Moneda", ">Tasa de Cambio", ">Documentos", ">Pagos")
        For Each v As Object() In tasas.Values
            Fila(v(0), v(1), Mnt(CDbl(v(2))), CStr(v(3)), CStr(v(4)))
        Next
        Totales(CStr(Grid().Rows.Count))
        Return HayFilas()
    End Function

#End Region

#Region "Pagos y caja"

    ''' <summary>
    ''' Payments and other money movements of the range (ispagos), the free rows kept for reuse
    ''' excepted, optionally narrowed by the filters given.
    ''' </summary>
    Private Function Pagos(ByVal desde As Date, ByVal hasta As Date, ByVal filtros As String, ByVal ParamArray pares() As Object) As DataTable
        Dim todos As New List(Of Object) From {"@d1", SqlDia(desde), "@d2", SqlDia(hasta)}
        todos.AddRange(pares)
        Return Tabla("select * from ispagos where sdatepayme between @d1 and @d2 and not (sidped=0 and sfree=0)" & filtros & " order by sdatepayme, stime_reg", todos.ToArray)
    End Function

    ''' <summary>Money leaving (debe/haber set) counts as negative.</summary>
    Private Function SignoPago(ByVal r As DataRow) As Double
        Return If(NumDB(r("sdebehaber")) <> 0, -1, 1)
    End Function

    ''' <summary>Filter of the other payment kinds: 0 transfers, 1 cheques, 2 foreign currency, 3 mobile payment.</summary>
    Private Function FiltroOtroPago(ByVal ntipo As Integer) As String
        Select Case ntipo
            Case 0 : Return " and stipopago=4 and (sphone is null or sphone='')"
            Case 1 : Return " and stipopago=7"
            Case 2 : Return " and smoneda<>0"
            Case Else : Return " and stipopago=4 and sphone<>''"
        End Select
    End Function

    ''' <summary>The other payments of a user (all users when empty) in the month or the day.</summary>
    Private Function OtrosPagos(ByVal nusuario As String, ByVal nmes As String, ByVal ndia As String, ByVal ntipo As Integer) As DataTable
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        If nusuario <> "" Then Return Pagos(desde, hasta, FiltroOtroPago(ntipo) & " and suser=@u", "@u", nusuario)
        Return Pagos(desde, hasta, FiltroOtroPago(ntipo))
    End Function

    ''' <summary>
    ''' The 13 fields of an other-payment line: date, time, operation, transaction date,
    ''' transaction, bank, reference, currency, amount, exchange rate, total at that rate, order and
    ''' description.
    ''' </summary>
    Private Function CamposOtroPago(ByVal r As DataRow) As Object()
        Dim s As Double = SignoPago(r)
        Dim banco As String = ""
        If Val(Txt(r("sidbank"))) > 0 Then banco = New Prod_listados().DevOperadorBanciorSTR(CInt(Val(Txt(r("sidbank")))))
        Return New Object() {VerDia(r("sdatepayme")), Txt(r("stime_reg")), DocPago(CInt(Val(Txt(r("stipodoc"))))), VerDia(r("sdatepay")), Txt(r("sdeta")), banco, Txt(r("sref")),
                             DevMonedaSTR(Val(Txt(r("smoneda")))), s * NumDB(r("smontob")), NumDB(r("stcambio")), s * NumDB(r("smontoa")), Txt(r("sidped")), Txt(r("sdetb"))}
    End Function

    ''' <summary>
    ''' Other-payment movements of a user for the activity page, one line per movement with the 13
    ''' fields separated by "|": tipo 0 transfers, 1 cheques, 2 foreign currency, 3 mobile payment.
    ''' nfecha (dd/MM/yyyy) narrows the month nmes to that day.
    ''' </summary>
    Public Function GetUserOtherPay(ByVal nusuario As String, ByVal nmes As String, ByVal nfecha As String, ByVal ntipo As Integer) As String
        Dim tb As DataTable = OtrosPagos(nusuario, nmes, nfecha, ntipo)
        If tb Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder
        For Each r As DataRow In tb.Rows
            sb.Append(String.Join("|", CamposOtroPago(r).Select(Function(o) Txt(o))) & vbNewLine)
        Next
        Return sb.ToString
    End Function

    ''' <summary>The same movements as GetUserOtherPay, listed in Lreports.</summary>
    Public Function Inf_RepPayOtherListUser(ByVal nmes As String, ByVal nusuario As String, ByVal ndia As String, ByVal ntipo As Integer) As Boolean
        Dim tb As DataTable = OtrosPagos(nusuario, nmes, ndia, ntipo)
        If tb Is Nothing Then Return False
        Columnas("Fecha", "Hora", "Operación", "Fecha Trans.", "Transacción", "Banco", "Referencia", "Moneda", ">Monto", ">T. Cambio", ">T. al Cambio " & Mone.ToString, "Pedido", "Descripción")
        Dim t As Double = 0
        For Each r As DataRow In tb.Rows
            Dim c As Object() = CamposOtroPago(r)
            t += CDbl(c(10))
            c(8) = Mnt(CDbl(c(8))) : c(9) = Mnt(CDbl(c(9))) : c(10) = Mnt(CDbl(c(10)))
            Fila(c)
        Next
        Totales(CStr(Grid().Rows.Count), Mnt(t))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Lists money movements in Lreports (time, operation, order, method, category, currency,
    ''' amount, rate, amount in the base currency, reference, user) and returns the sums per
    ''' category (0 to 12) and currency index (0 to 2) of the amounts in their own currency.
    ''' </summary>
    Private Function ListarPagos(ByVal tb As DataTable) As Double(,)
        Dim sumas(12, 2) As Double
        Dim lst As New Prod_listados
        Columnas("Fecha", "Hora", "Operación", "Pedido", "Medio", "Categoría", "Moneda", ">Monto", ">T. Cambio", ">Monto " & Mone.ToString, "Referencia", "Usuario")
        For Each r As DataRow In tb.Rows
            Dim s As Double = SignoPago(r)
            Dim cat As Integer = CInt(Val(Txt(r("stipopago"))))
            Dim mon As Integer = CInt(Val(Txt(r("smoneda"))))
            Fila(VerDia(r("sdatepayme")), Txt(r("stime_reg")), DocPago(CInt(Val(Txt(r("stipodoc"))))), Txt(r("sidped")), Txt(r("sdeta")), lst.DevCategoriaMedioPagoSTR(CByte(Math.Min(Math.Max(cat, 0), 255))),
                 DevMonedaSTR(mon), Mnt(s * NumDB(r("smontob"))), Mnt(NumDB(r("stcambio"))), Mnt(s * NumDB(r("smontoa"))), Txt(r("sref")), Txt(r("suser")))
            If cat >= 0 AndAlso cat <= 12 AndAlso mon >= 0 AndAlso mon <= 2 Then sumas(cat, mon) += s * NumDB(r("smontob"))
        Next
        Return sumas
    End Function

    ''' <summary>
    ''' Money movements of the day (dd-MM-yyyy) of a user (nmodo 0) or of a workstation (nmodo 1,
    ''' its number or its name). The balances go to lblp1 to lblp22 in the order the activity page
    ''' reads them: lblp1-3 cash funds (administrative entries in cash), lblp4-6 cash, lblp7-9 debit
    ''' cards, lblp10-12 credit cards, lblp13-15 banks, lblp16 credit, lblp17-19 balance in favour,
    ''' crypto and documents (base currency), lblp20-22 mobile payment; each triple in the base
    ''' currency, Monex1 and Monex2.
    ''' </summary>
    Public Function Inf_RepVitacoPorCajasUserMoneyI(ByVal ndia As String, ByVal nquien As String, ByVal nmodo As Integer) As Boolean
        Dim d As Date = Dia(ndia)
        Dim tb As DataTable
        If nmodo = 1 Then
            If IsNumeric(nquien) Then
                tb = Pagos(d, d, " and sidequipo=@e", "@e", CInt(nquien))
            Else
                tb = Pagos(d, d, " and sidped in (select fpedid from ventas where fequipo=@e and fdate between @d1 and @d2)", "@e", nquien)
            End If
        Else
            tb = Pagos(d, d, " and suser=@u", "@u", nquien)
        End If
        If tb Is Nothing Then Return False
        Dim sumas(,) As Double = ListarPagos(tb)
        Dim fondos(2), movil(2) As Double
        For Each r As DataRow In tb.Rows
            Dim mon As Integer = CInt(Val(Txt(r("smoneda"))))
            If mon < 0 OrElse mon > 2 Then Continue For
            Dim monto As Double = SignoPago(r) * NumDB(r("smontob"))
            If Val(Txt(r("stipodoc"))) = 4 AndAlso Val(Txt(r("stipopago"))) = 1 Then fondos(mon) += monto
            If Val(Txt(r("stipopago"))) = 4 AndAlso Txt(r("sphone")) <> "" Then
                movil(mon) += monto
                sumas(4, mon) -= monto
            End If
        Next
        Totales(Mnt(fondos(0)), Mnt(fondos(1)), Mnt(fondos(2)),
                Mnt(sumas(1, 0)), Mnt(sumas(1, 1)), Mnt(sumas(1, 2)),
                Mnt(sumas(2, 0)), Mnt(sumas(2, 1)), Mnt(sumas(2, 2)),
                Mnt(sumas(3, 0)), Mnt(sumas(3, 1)), Mnt(sumas(3, 2)),
                Mnt(sumas(4, 0)), Mnt(sumas(4, 1)), Mnt(sumas(4, 2)),
                Mnt(sumas(0, 0) + sumas(0, 1) + sumas(0, 2)),
                Mnt(sumas(5, 0)), Mnt(sumas(6, 0)), Mnt(sumas(7, 0)),
                Mnt(movil(0)), Mnt(movil(1)), Mnt(movil(2)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Administrative money entries and exits of the day between the tills (ADM and ADP
    ''' movements), with the totals per currency in lblp1 to lblp3.
    ''' </summary>
    Public Function Inf_RepTranscajasMoney(ByVal nmes As String, ByVal ndia As String) As Boolean
        Dim desde, hasta As Date
        Periodo(nmes, ndia, desde, hasta)
        Dim tb As DataTable = Pagos(desde, hasta, " and stipodoc in (4,5)")
        If tb Is Nothing Then Return False
        Dim sumas(,) As Double = ListarPagos(tb)
        Dim t(2) As Double
        For c As Integer = 0 To 12
            For m As Integer = 0 To 2 : t(m) += sumas(c, m) : Next
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)))
        Return HayFilas()
    End Function

    ''' <summary>
    ''' Money movements of a user on a day (dd/MM/yyyy) for the activity page, grouped per
    ''' operation, payment category and currency: "concept|currency|income|expense" per line. The key
    ''' is the user followed by the workstation; an empty key takes every user.
    ''' </summary>
    Public Function GetUserTransSess(ByVal nclave As String, ByVal nfecha As String) As String
        Dim d As Date = Dia(nfecha)
        Dim tb As DataTable
        If nclave <> "" Then
            tb = Pagos(d, d, " and suser<>'' and left(@k, char_length(suser))=suser", "@k", nclave)
        Else
            tb = Pagos(d, d, "")
        End If
        If tb Is Nothing Then Return ""
        Dim lst As New Prod_listados
        Dim orden As New List(Of String)
        Dim grupos As New Dictionary(Of String, Double())
        For Each r As DataRow In tb.Rows
            Dim cat As Integer = CInt(Val(Txt(r("stipopago"))))
            Dim clave As String = DocPago(CInt(Val(Txt(r("stipodoc"))))) & " - " & lst.DevCategoriaMedioPagoSTR(CByte(Math.Min(Math.Max(cat, 0), 255))) & "|" & DevMonedaSTR(Val(Txt(r("smoneda"))))
            If Not grupos.ContainsKey(clave) Then
                grupos(clave) = New Double(1) {}
                orden.Add(clave)
            End If
            If SignoPago(r) < 0 Then grupos(clave)(1) += NumDB(r("smontob")) Else grupos(clave)(0) += NumDB(r("smontob"))
        Next
        Dim sb As New System.Text.StringBuilder
        For Each clave As String In orden
            sb.Append(clave & "|" & grupos(clave)(0) & "|" & grupos(clave)(1) & vbNewLine)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Cash count of a user on a day (dd/MM/yyyy) for the activity page: an "x21" line with the
    ''' totals per payment category and currency (fields 1-3 cash, 4-6 debit cards, 7-9 credit
    ''' cards, 10-12 banks, each in the base currency, Monex1 and Monex2; 13 credit, 14 balance in
    ''' favour, 15 crypto and 16 documents in the base currency).
    ''' </summary>
    Public Function GetUserCuadreCaja(ByVal nusuario As String, ByVal nfecha As String) As String
        Dim d As Date = Dia(nfecha)
        Dim tb As DataTable
        If nusuario <> "" Then tb = Pagos(d, d, " and suser=@u", "@u", nusuario) Else tb = Pagos(d, d, "")
        If tb Is Nothing OrElse tb.Rows.Count = 0 Then Return ""
        Dim s(12, 2) As Double
        Dim base(12) As Double
        For Each r As DataRow In tb.Rows
            Dim cat As Integer = CInt(Val(Txt(r("stipopago"))))
            Dim mon As Integer = CInt(Val(Txt(r("smoneda"))))
            If cat < 0 OrElse cat > 12 Then Continue For
            If mon >= 0 AndAlso mon <= 2 Then s(cat, mon) += SignoPago(r) * NumDB(r("smontob"))
            base(cat) += SignoPago(r) * NumDB(r("smontoa"))
        Next
        Dim campos As New List(Of String) From {"x21"}
        For cat As Integer = 1 To 4
            For mon As Integer = 0 To 2 : campos.Add(CStr(s(cat, mon))) : Next
        Next
        campos.Add(CStr(base(0))) : campos.Add(CStr(base(5))) : campos.Add(CStr(base(6))) : campos.Add(CStr(base(7)))
        Return String.Join("|", campos) & vbNewLine
    End Function

    ''' <summary>
    ''' Cheques of the month (payments of category 7, documents): nmodo 1 the cheques issued (money
    ''' leaving), 0 those received. Returns how many there are.
    ''' </summary>
    Public Function Inf_ChequesInt(ByVal nmes As String, ByVal nmodo As Integer) As Integer
        Dim desde, hasta As Date
        Periodo(nmes, "", desde, hasta)
        Dim tb As DataTable = Pagos(desde, hasta, " and stipopago=7 and sdebehaber=@dh", "@dh", If(nmodo = 1, 1, 0))
        If tb Is Nothing Then Return 0
        Columnas("Fecha", "Hora", "Operación", "Fecha Cheque", "Medio", "Banco", "Nro. Cheque", "Moneda", ">Monto", ">T. Cambio", ">Monto " & Mone.ToString, "Pedido", "Beneficiario")
        Dim t As Double = 0
        For Each r As DataRow In tb.Rows
            Dim c As Object() = CamposOtroPago(r)
            t += Math.Abs(CDbl(c(10)))
            c(8) = Mnt(Math.Abs(CDbl(c(8)))) : c(9) = Mnt(CDbl(c(9))) : c(10) = Mnt(Math.Abs(CDbl(c(10))))
            Fila(c)
        Next
        Totales(CStr(Grid().Rows.Count), Mnt(t))
        Return Grid().Rows.Count
    End Function

    ''' <summary>
    ''' Quick X/Z style summary of the range, as "concept / value" rows with "***" section titles:
    ''' documents by type, taxable bases and taxes, and money received per payment category and
    ''' currency. nusuario and nequipo narrow it to one cashier or workstation when given; amounts
    ''' in the currency asked for.
    ''' </summary>
    Public Function Rep_XZ(ByVal nfecha1 As String, ByVal nfecha2 As String, ByVal nusuario As String, ByVal nequipo As String, ByVal nmoneda As String) As Boolean
        Dim desde As Date = Dia(nfecha1), hasta As Date = Dia(nfecha2)
        Dim filtros As String = ""
        Dim pares As New List(Of Object)
        If nusuario <> "" Then filtros &= " and fuser=@u" : pares.AddRange({"@u", nusuario})
        If nequipo <> "" Then filtros &= " and fequipo=@e" : pares.AddRange({"@e", nequipo})
        Dim tb As DataTable = Ventas(desde, hasta, filtros, pares.ToArray)
        If tb Is Nothing Then Return False
        Columnas("Concepto", ">Valor")
        Dim cm = Function(v As Double) Mnt(EnMoneda(v, nmoneda, "", 0))
        Fila("***DOCUMENTOS DEL " & desde.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & " AL " & hasta.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "")
        Dim tipos() As String = {"FCT", "NTE", "NDB", "NCD"}
        Dim nombres() As String = {"Facturas", "Notas de Entrega", "Notas de Débito", "Notas de Crédito"}
        Dim b(12) As Double
        For i As Integer = 0 To 3
            Dim cuantos As Integer = 0
            Dim total As Double = 0
            For Each r As DataRow In tb.Rows
                If Txt(r("ftipo")) <> tipos(i) Then Continue For
                cuantos += 1
                total += NumDB(r("ftotal"))
            Next
            Fila(nombres(i) & " (" & cuantos & ")", cm(total))
        Next
        For Each r As DataRow In tb.Rows
            Dim s As Double = SignoDoc(r)
            b(0) += s * NumDB(r("fbase1")) : b(1) += s * NumDB(r("fbase2")) : b(2) += s * NumDB(r("fbase3")) : b(3) += s * NumDB(r("fexento"))
            b(4) += s * NumDB(r("fiva1")) : b(5) += s * NumDB(r("fiva2")) : b(6) += s * NumDB(r("fiva3"))
            b(7) += s * NumDB(r("fdescuento")) : b(8) += s * NumDB(r("frecargo")) : b(9) += s * NumDB(r("fespec")) : b(10) += s * NumDB(r("facumul"))
            b(11) += s * NumDB(r("ftotal"))
        Next
        Fila("***BASES E IMPUESTOS", "")
        Fila("Base Imponible 1", cm(b(0))) : Fila("Base Imponible 2", cm(b(1))) : Fila("Base Imponible 3", cm(b(2))) : Fila("Exento", cm(b(3)))
        Fila(IVApais.ToString & " 1", cm(b(4))) : Fila(IVApais.ToString & " 2", cm(b(5))) : Fila(IVApais.ToString & " 3", cm(b(6)))
        Fila("Descuentos", cm(b(7))) : Fila("Recargos", cm(b(8))) : Fila("IGTF", cm(b(9))) : Fila("Propinas", cm(b(10)))
        Fila("TOTAL GENERAL", cm(b(11)))
        Dim pg As DataTable
        Dim filtrosPago As String = ""
        Dim paresPago As New List(Of Object)
        If nusuario <> "" Then filtrosPago &= " and suser=@u" : paresPago.AddRange({"@u", nusuario})
        pg = Pagos(desde, hasta, filtrosPago, paresPago.ToArray)
        Fila("***MEDIOS DE PAGO", "")
        If pg IsNot Nothing Then
            Dim lst As New Prod_listados
            For cat As Integer = 0 To 12
                For mon As Integer = 0 To 2
                    Dim suma As Double = 0, hay As Boolean = False
                    For Each r As DataRow In pg.Rows
                        If Val(Txt(r("stipopago"))) <> cat OrElse Val(Txt(r("smoneda"))) <> mon Then Continue For
                        suma += SignoPago(r) * NumDB(r("smontob"))
                        hay = True
                    Next
                    If hay Then Fila(lst.DevCategoriaMedioPagoSTR(CByte(cat)) & " " & DevMonedaSTR(mon), Mnt(suma))
                Next
            Next
        End If
        Totales(CStr(tb.Rows.Count), cm(b(11)))
        Return tb.Rows.Count > 0 OrElse (pg IsNot Nothing AndAlso pg.Rows.Count > 0)
    End Function

#End Region

#Region "Clientes y proveedores"

    ''' <summary>Pending balance of a debt in the base currency and in Monex1.</summary>
    Private Sub SaldoDeuda(ByVal r As DataRow, ByRef enMone As Double, ByRef enMonex1 As Double)
        Dim saldo As Double = NumDB(r("ltotaldeuda")) - NumDB(r("ltotalpagado"))
        Dim tasa As Double = NumDB(r("ltasacambio"))
        If Val(Txt(r("lmonedeuda"))) > 0 Then
            enMonex1 = saldo
            enMone = PriceInDifMoneyUPS(saldo, tasa)
        Else
            enMone = saldo
            enMonex1 = PriceInDifMoneyDownS(saldo, tasa)
        End If
    End Sub

    ''' <summary>
    ''' Pending documents of customers (nproveedores False) or suppliers: mode 1 only those past
    ''' due, any other mode all of them.
    ''' </summary>
    Private Function Pendientes(ByVal nmodo As Integer, ByVal nproveedores As Boolean) As Boolean
        Dim sql As String
        If nproveedores Then
            sql = "select l.*, p.snombre as nombre from deudasupplierlist l left join proveedores p on p.sproid=l.lidcliente where l.ltotaldeuda>l.ltotalpagado"
        Else
            sql = "select l.*, c.cnombre as nombre from deudacustomerlist l left join clientes c on c.cid=l.lidcliente where l.ltotaldeuda>l.ltotalpagado"
        End If
        If nmodo = 1 Then sql &= " and l.lfechavence<@hoy"
        Dim tb As DataTable = Tabla(sql & " order by l.lfechavence ASC", "@hoy", SqlDia(Today))
        If tb Is Nothing Then Return False
        Columnas("Vencimiento", "Emisión", If(nproveedores, "Proveedor", "Cliente"), ">Total " & Mone.ToString, "Nro. Documento", ">Total " & Monex1.ToString, ">Tasa de Cambio", "Status")
        Dim t(1) As Double
        For Each r As DataRow In tb.Rows
            Dim enMone, enMonex1 As Double
            SaldoDeuda(r, enMone, enMonex1)
            Fila(VerDia(r("lfechavence")), VerDia(r("lfecha")), Txt(r("nombre")), Mnt(enMone), Txt(r("ldocnumber")), Mnt(enMonex1), Mnt(NumDB(r("ltasacambio"))),
                 If(DiaDB(r("lfechavence")) < Today, "Vencido", "Por Vencer"))
            t(0) += enMone : t(1) += enMonex1
        Next
        Totales(Mnt(t(0)), Mnt(t(1)))
        Return HayFilas()
    End Function

    ''' <summary>Documents customers owe (mode 1: past due only).</summary>
    Public Function Rep_ClientesCtasPorCobrar_List(ByVal nmodo As Integer) As Boolean
        Return Pendientes(nmodo, False)
    End Function

    ''' <summary>Documents owed to suppliers (mode 1: past due only).</summary>
    Public Function Rep_ProveedoresCtasPorPagar_list(ByVal nmodo As Integer) As Boolean
        Return Pendientes(nmodo, True)
    End Function

    ''' <summary>
    ''' Customers with their pending debt and their balance in favour in the three currencies:
    ''' mode 0 every customer, 1 those with debt, 2 those with a balance in favour, 3 either.
    ''' </summary>
    Public Function Rep_ClientesAll_List(ByVal nmodo As Integer) As Boolean
        Dim clientes As DataTable = Tabla("select cid,crif,cnombre,ctelefono,ciafavor,ciafavor1,ciafavor2 from clientes order by cnombre ASC")
        If clientes Is Nothing Then Return False
        Dim deudas As DataTable = Tabla("select * from deudacustomerlist where ltotaldeuda>ltotalpagado")
        Dim debe As New Dictionary(Of String, Double)
        If deudas IsNot Nothing Then
            For Each r As DataRow In deudas.Rows
                Dim enMone, enMonex1 As Double
                SaldoDeuda(r, enMone, enMonex1)
                Dim id As String = Txt(r("lidcliente"))
                If debe.ContainsKey(id) Then debe(id) += enMone Else debe(id) = enMone
            Next
        End If
        Columnas("ID", IDpais.ToString, "Cliente", "Teléfono", ">Deuda " & Mone.ToString, ">A Favor " & Mone.ToString, ">A Favor " & Monex1.ToString, ">A Favor " & Monex2.ToString)
        Dim t(3) As Double
        For Each r As DataRow In clientes.Rows
            Dim deuda As Double = 0
            debe.TryGetValue(Txt(r("cid")), deuda)
            Dim f0 As Double = NumDB(r("ciafavor")), f1 As Double = NumDB(r("ciafavor1")), f2 As Double = NumDB(r("ciafavor2"))
            Dim aFavor As Boolean = f0 > 0 OrElse f1 > 0 OrElse f2 > 0
            If nmodo = 1 AndAlso deuda <= 0 Then Continue For
            If nmodo = 2 AndAlso Not aFavor Then Continue For
            If nmodo = 3 AndAlso deuda <= 0 AndAlso Not aFavor Then Continue For
            Fila(Txt(r("cid")), Txt(r("crif")), Txt(r("cnombre")), Txt(r("ctelefono")), Mnt(deuda), Mnt(f0), Mnt(f1), Mnt(f2))
            t(0) += deuda : t(1) += f0 : t(2) += f1 : t(3) += f2
        Next
        Totales(Mnt(t(0)), Mnt(t(1)), Mnt(t(2)), Mnt(t(3)))
        Return HayFilas()
    End Function

#End Region

#Region "Gerenciales"

    ''' <summary>
    ''' Management summary of the period in "concept / quantity / amount" rows with "***" section
    ''' titles: sales by document type, purchases and expenses with what is paid, pending customer
    ''' and supplier balances and stock at cost. With saldos, sales are split into cash and credit,
    ''' money received is shown per payment category and the customers' balances in favour are
    ''' added.
    ''' </summary>
    Private Function Gerencial(ByVal desde As Date, ByVal hasta As Date, ByVal saldos As Boolean) As Boolean
        Columnas("Concepto", ">Cantidad", ">Monto " & Mone.ToString)
        Dim hay As Boolean = False
        Dim vt As DataTable = Ventas(desde, hasta, "")
        If vt IsNot Nothing Then
            Fila("***VENTAS DEL " & desde.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & " AL " & hasta.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), "", "")
            Dim orden As New List(Of String)
            Dim grupos As New Dictionary(Of String, Double())
            For Each r As DataRow In vt.Rows
                Dim clave As String = Txt(r("ftipo"))
                If saldos Then clave = If(Txt(r("fcondicion")) = "", "Sin condición", Txt(r("fcondicion"))) & " " & clave
                If Not grupos.ContainsKey(clave) Then
                    grupos(clave) = New Double(1) {}
                    orden.Add(clave)
                End If
                grupos(clave)(0) += 1
                grupos(clave)(1) += NumDB(r("ftotal"))
                hay = True
            Next
            For Each clave As String In orden
                Fila(clave, CStr(grupos(clave)(0)), Mnt(grupos(clave)(1)))
            Next
            Fila("Ventas netas", CStr(vt.Rows.Count), Mnt(vt.Rows.Cast(Of DataRow).Sum(Function(r) SignoDoc(r) * NumDB(r("ftotal")))))
        End If
        If saldos Then
            Dim pg As DataTable = Pagos(desde, hasta, "")
            If pg IsNot Nothing Then
                Fila("***DINERO RECIBIDO Y ENTREGADO", "", "")
                Dim lst As New Prod_listados
                For cat As Integer = 0 To 12
                    Dim filas = pg.Rows.Cast(Of DataRow).Where(Function(r) Val(Txt(r("stipopago"))) = cat).ToList
                    If filas.Count = 0 Then Continue For
                    Fila(lst.DevCategoriaMedioPagoSTR(CByte(cat)), CStr(filas.Count), Mnt(filas.Sum(Function(r) SignoPago(r) * NumDB(r("smontoa")))))
                    hay = True
                Next
            End If
        End If
        Dim cp As DataTable = Tabla("select count(*) as cuantos, sum(Buy_total) as total, sum(Buy_pagado) as pagado from lista_compras where buy_fecha between @d1 and @d2 and Buy_conforma=1",
                                    "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        If cp IsNot Nothing AndAlso cp.Rows.Count > 0 Then
            Dim r As DataRow = cp.Rows(0)
            Fila("***COMPRAS", "", "")
            Fila("Compras del periodo", Txt(r("cuantos")), Mnt(NumDB(r("total"))))
            Fila("Pagado", "", Mnt(NumDB(r("pagado"))))
            Fila("Por pagar", "", Mnt(NumDB(r("total")) - NumDB(r("pagado"))))
            If NumDB(r("cuantos")) > 0 Then hay = True
        End If
        Dim gs As DataTable = Tabla("select count(*) as cuantos, sum(gbtotal) as total, sum(gpagado) as pagado from lista_gastos where gfecha between @d1 and @d2",
                                    "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        If gs IsNot Nothing AndAlso gs.Rows.Count > 0 Then
            Dim r As DataRow = gs.Rows(0)
            Fila("***GASTOS", "", "")
            Fila("Gastos del periodo", Txt(r("cuantos")), Mnt(NumDB(r("total"))))
            Fila("Pagado", "", Mnt(NumDB(r("pagado"))))
            Fila("Por pagar", "", Mnt(NumDB(r("total")) - NumDB(r("pagado"))))
            If NumDB(r("cuantos")) > 0 Then hay = True
        End If
        Fila("***CUENTAS PENDIENTES", "", "")
        For Each tablaDeuda As String In {"deudacustomerlist", "deudasupplierlist"}
            Dim dd As DataTable = Tabla("select * from " & tablaDeuda & " where ltotaldeuda>ltotalpagado")
            If dd Is Nothing Then Continue For
            Dim total As Double = 0
            For Each r As DataRow In dd.Rows
                Dim enMone, enMonex1 As Double
                SaldoDeuda(r, enMone, enMonex1)
                total += enMone
            Next
            Fila(If(tablaDeuda = "deudacustomerlist", "Cuentas por cobrar", "Cuentas por pagar"), CStr(dd.Rows.Count), Mnt(total))
            If dd.Rows.Count > 0 Then hay = True
        Next
        If saldos Then
            Dim cf As DataTable = Tabla("select count(*) as cuantos, sum(ciafavor) as f0, sum(ciafavor1) as f1, sum(ciafavor2) as f2 from clientes where ciafavor>0 or ciafavor1>0 or ciafavor2>0")
            If cf IsNot Nothing AndAlso cf.Rows.Count > 0 Then
                Dim r As DataRow = cf.Rows(0)
                Fila("Saldos a favor de clientes " & Mone.ToString, Txt(r("cuantos")), Mnt(NumDB(r("f0"))))
                Fila("Saldos a favor de clientes " & Monex1.ToString, "", Mnt(NumDB(r("f1"))))
                Fila("Saldos a favor de clientes " & Monex2.ToString, "", Mnt(NumDB(r("f2"))))
            End If
        End If
        Dim inv As DataTable = Tabla("select pcosto,pmoneydif," & SqlExistencia & "+pcomprometido+pproduce as existencia from productos where pden <> 1")
        If inv IsNot Nothing Then
            Dim total As Double = 0, cuantos As Integer = 0
            For Each r As DataRow In inv.Rows
                Dim ex As Double = NumDB(r("existencia"))
                If ex = 0 Then Continue For
                cuantos += 1
                total += CostoBase(r, "pcosto") * ex
            Next
            Fila("***INVENTARIO", "", "")
            Fila("Productos con existencia al costo", CStr(cuantos), Mnt(total))
        End If
        Return hay
    End Function

    ''' <summary>Management summary of the month of the day given (dd-MM-yyyy), up to that day.</summary>
    Public Function Inf_PreparaGerenAdmin(ByVal ndia As String) As Boolean
        Dim d As Date = Dia(ndia)
        Return Gerencial(New Date(d.Year, d.Month, 1), d, False)
    End Function

    ''' <summary>
    ''' Management balances: mode 0 the month of the day given up to that day, mode 1 only that
    ''' day.
    ''' </summary>
    Public Function Inf_PreparaGerenAdmiSaldos(ByVal nmodo As Integer, ByVal ndia As String) As Boolean
        Dim d As Date = Dia(ndia)
        Return Gerencial(If(nmodo = 1, d, New Date(d.Year, d.Month, 1)), d, True)
    End Function

    ''' <summary>
    ''' Places opened, closed and annulled, orders, bill cuts and documents of the day (dd-MM-yyyy)
    ''' or of the range up to nfecha2, from the daily statistics (stadisplaces).
    ''' </summary>
    Public Function Rep_CicloVidaPlacesOpenClose(ByVal nfecha1 As String, ByVal nfecha2 As String) As Boolean
        Dim desde As Date = Dia(nfecha1)
        Dim hasta As Date = If(nfecha2 <> "", Dia(nfecha2), desde)
        Dim tb As DataTable = Tabla("select * FROM stadisplaces WHERE stdate BETWEEN @d1 and @d2", "@d1", SqlDia(desde), "@d2", SqlDia(hasta))
        If tb Is Nothing OrElse tb.Rows.Count = 0 Then Return False
        Dim sum = Function(campo As String) tb.Rows.Cast(Of DataRow).Sum(Function(r) NumDB(r(campo)))
        Columnas("Concepto", ">Cantidad", ">Monto")
        Fila("***PUESTOS", "", "")
        For i As Integer = 1 To 4
            Dim lugar As String = DevPuestoEspacioSTR(i)
            Fila(lugar & " abiertos", CStr(sum("place_open" & i)), "")
            Fila(lugar & " cerrados", CStr(sum("place_close" & i)), "")
            Fila(lugar & " anulados", CStr(sum("place_anul" & i)), "")
        Next
        Fila("Total cerrado", "", Mnt(sum("placeall_close")))
        Fila("Total anulado", "", Mnt(sum("placeall_anul")))
        Fila("***COMANDAS Y CORTES", "", "")
        Fila("Comandas realizadas", CStr(sum("cmdall_made_count")), Mnt(sum("cmdall_made_amount")))
        Fila("Comandas anuladas", CStr(sum("cmdall_anul_count")), Mnt(sum("cmdall_anul_amount")))
        Fila("Cortes de cuenta impresos", CStr(sum("cutf_count")), Mnt(sum("cutf_amount")))
        Fila("Cortes de cuenta en pantalla", CStr(sum("cutv_count")), Mnt(sum("cutv_amount")))
        Fila("***DOCUMENTOS", "", "")
        Fila("Facturas", CStr(sum("invoice_made")), Mnt(sum("invoice_amount")))
        Fila("Notas de Crédito", CStr(sum("ncd_made")), Mnt(sum("ncd_amount")))
        Fila("Notas de Débito", CStr(sum("ndb_made")), Mnt(sum("ndb_amount")))
        Totales(CStr(tb.Rows.Count))
        Return True
    End Function

#End Region

End Class
