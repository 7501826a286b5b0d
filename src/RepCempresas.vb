Imports MySql.Data.MySqlClient

''' <summary>
''' Sales consolidated by company: for each company of the settings file (Center\eLoad.ini, the
''' blocks LeerInicio reads) it sums, in that company's database, the invoices and credit notes of
''' ventas in the date range, and lists them with the grand total.
''' </summary>
Public Class RepCempresas

    ''' <summary>
    ''' Name, server and database of every company block of the settings file, read as LeerInicio
    ''' reads them: lines starting with "//" and blank lines skipped, the first character of every
    ''' other line dropped, blocks closed by "[/EMP]"; field 1 is NAME, 3 SERVER, 4 DBASE and 10
    ''' PATH4, whose value is appended to DBASE.
    ''' </summary>
    Private Function Empresas() As List(Of String())
        Dim lista As New List(Of String())
        Dim ruta As String = RutaLocal.ToString & Tnfileinfo
        If Not IO.File.Exists(ruta) Then Return lista
        Dim texto As New System.Text.StringBuilder
        For Each linea As String In IO.File.ReadAllLines(ruta, System.Text.Encoding.Default)
            Dim t As String = Trim(linea)
            If Strings.Left(t, 2) = "//" Or t = "" Then Continue For
            If t = "[/EMP]" Then texto.Append(t) Else texto.Append(Strings.Mid(t, 2) & "/~/")
        Next
        Dim bloques() As String = Split(Trim(texto.ToString), "[/EMP]")
        For x As Integer = 0 To UBound(bloques) - 1
            Dim d() As String = Split(bloques(x), "/~/")
            If UBound(d) > 13 Then
                lista.Add(New String() {Replace(d(1), "NAME=", ""), Replace(d(3), "SERVER=", ""), Replace(d(4), "DBASE=", "") & Replace(d(10), "PATH4=", "")})
            End If
        Next
        Return lista
    End Function

    Private Sub Generar()
        db1.Rows.Clear()
        Dim d1 As String = FechaFormatedYMD(date1.Value)
        Dim d2 As String = FechaFormatedYMD(date2.Value)
        Dim totalGeneral As Double = 0
        For Each emp As String() In Empresas()
            Try
                Using cn As New MySqlConnection(CadenaConexion(emp(1), UserDordaBexRoot, PassDordaBexRoot, emp(2)))
                    cn.Open()
                    Using cmd As New MySqlCommand("select ftipo, count(*) as docs, sum(ftotal) as total from ventas where fdate between @d1 and @d2 and ftipo in ('FCT','NCD') group by ftipo", cn)
                        cmd.Parameters.AddWithValue("@d1", d1)
                        cmd.Parameters.AddWithValue("@d2", d2)
                        Dim docs As Integer = 0
                        Dim facturas, notas As Double
                        Using r As MySqlDataReader = cmd.ExecuteReader()
                            While r.Read()
                                Dim total As Double = If(r.IsDBNull(2), 0, Val(r(2).ToString))
                                If r.GetString(0).ToUpper = "FCT" Then
                                    facturas = total
                                    docs = r.GetInt32(1)
                                Else
                                    notas = total
                                End If
                            End While
                        End Using
                        db1.Rows.Add(emp(0), emp(2), docs, My_Formati(facturas, decTot, 1), My_Formati(notas, decTot, 1), My_Formati(facturas - notas, decTot, 1))
                        totalGeneral += facturas - notas
                    End Using
                End Using
            Catch ex As Exception
                db1.Rows.Add(emp(0), emp(2), "", "", "", "Sin conexión")
            End Try
        Next
        lbltotal.Text = "Total consolidado " & Mone.ToString & ": " & My_Formati(totalGeneral, decTot, 1)
        If db1.RowCount = 0 Then MsgBox("¡No hay empresas registradas en la configuración!", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub RepCempresas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dia As Date = CDate(Main.lblfecaja.Text)
        date1.Value = New Date(dia.Year, dia.Month, 1)
        date2.Value = dia
    End Sub

    Private Sub tlgenerar_Click(sender As Object, e As EventArgs) Handles tlgenerar.Click
        Generar()
    End Sub

    Private Function Titulo() As String
        Return "Ventas consolidadas por empresa del " & date1.Text & " al " & date2.Text
    End Function

    Private Sub tlimprimir_Click(sender As Object, e As EventArgs) Handles tlimprimir.Click
        ImprimirGrillaReporte(db1, Titulo(), lbltotal.Text, True)
    End Sub

    Private Sub tlvista_Click(sender As Object, e As EventArgs) Handles tlvista.Click
        ImprimirGrillaReporte(db1, Titulo(), lbltotal.Text, False)
    End Sub

    Private Sub tlexportar_Click(sender As Object, e As EventArgs) Handles tlexportar.Click
        ExportarGrillaReporte(db1, Titulo(), lbltotal.Text)
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
