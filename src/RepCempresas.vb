Imports MySql.Data.MySqlClient

''' <summary>
''' Sales consolidated by company: for each company of the settings file (Center\eLoad.ini, the
''' blocks ConfRut.LeerDatosServidor reads) it sums, in that company's database, the invoices and
''' credit notes of ventas in the date range, and lists them with the grand total.
''' </summary>
Public Class RepCempresas

    Private Sub Generar()
        db1.Rows.Clear()
        Dim d1 As String = FechaFormatedYMD(date1.Value)
        Dim d2 As String = FechaFormatedYMD(date2.Value)
        Dim totalGeneral As Double = 0
        For Each emp As Dictionary(Of String, String) In ConfRut.LeerDatosServidor(ConfRut.ArchivoDatos())
            Dim baseDatos As String = emp("DBASE") & emp("PATH4")
            Try
                Using cn As New MySqlConnection(CadenaConexion(emp("SERVER"), UserDordaBexRoot, PassDordaBexRoot, baseDatos))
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
                        db1.Rows.Add(emp("NAME"), baseDatos, docs, My_Formati(facturas, decTot, 1), My_Formati(notas, decTot, 1), My_Formati(facturas - notas, decTot, 1))
                        totalGeneral += facturas - notas
                    End Using
                End Using
            Catch ex As Exception
                db1.Rows.Add(emp("NAME"), baseDatos, "", "", "", "Sin conexión")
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
