''' <summary>
''' Copies each row of a product grid into a 31-column PLU layout for a scale, then passes that
''' layout to ExportarReporteS to write a tab-separated report and returns that call's result. Only
''' the department, PLU number, PLU type, code, name and price get data from the source; most other
''' columns stay empty, and columns 25 to 29 get "0".
''' </summary>
Public Class Bal_casCl
    Friend Function ExportarElListadosdePlu(ByVal nbalanza As String, _
                                        ByVal nobjet As DataGridView, ByVal ndecimales As Integer, ByVal nfilenamelol As String) As Boolean
        'y exporta si es posible 

        Dim Fila_Exportar As New DataGridView
        ' With this flag False and a tab as c_separador, ExportarReporteS receives a tab as the
        ' separator.
        Dim M_usar_tu_separador As Boolean
        Dim c_separador As String


        M_usar_tu_separador = False
        c_separador = "" & vbTab

        ' Stopping the blank new row keeps Rows.Add order equal to source order and stops an extra
        ' empty line from being exported.
        Fila_Exportar.AllowUserToAddRows = False
        Fila_Exportar.Columns.Clear()

        ''crear columnas

        Fila_Exportar.Columns.Add(0, "Departamento")
        ' The integer passed first becomes the column name, so the columns are named "0" to "30",
        ' with the text as the header.
        Fila_Exportar.Columns.Add(1, "PLU")
        Fila_Exportar.Columns.Add(2, "PLU Tipo")
        Fila_Exportar.Columns.Add(3, "Codigo")
        Fila_Exportar.Columns.Add(4, "Nombre 1")
        Fila_Exportar.Columns.Add(5, "Nombre 2")
        Fila_Exportar.Columns.Add(6, "Nombre 3")
        Fila_Exportar.Columns.Add(7, "Grupo")
        Fila_Exportar.Columns.Add(8, "Etiqueta")
        Fila_Exportar.Columns.Add(9, "Etiqueta Aux")
        Fila_Exportar.Columns.Add(10, "Origen")
        Fila_Exportar.Columns.Add(11, "Peso UNI")
        Fila_Exportar.Columns.Add(12, "Peso Fijo")
        Fila_Exportar.Columns.Add(13, "Prefijo")
        Fila_Exportar.Columns.Add(14, "Piezas")
        Fila_Exportar.Columns.Add(15, "Cant. Unitaria")
        Fila_Exportar.Columns.Add(16, "Usar tipo precio prefijo")
        Fila_Exportar.Columns.Add(17, "Precio")
        Fila_Exportar.Columns.Add(18, "PrecioEspecial")
        Fila_Exportar.Columns.Add(19, "Tax No")
        Fila_Exportar.Columns.Add(20, "Tara Nro.")
        Fila_Exportar.Columns.Add(21, "Tara %")
        Fila_Exportar.Columns.Add(22, "Limite Tara %")
        Fila_Exportar.Columns.Add(23, "Barcode ID")
        Fila_Exportar.Columns.Add(24, "Barcode ID 2")
        Fila_Exportar.Columns.Add(25, "FechaPreparacion")
        Fila_Exportar.Columns.Add(26, "Tiempo Empaque")
        Fila_Exportar.Columns.Add(27, "Fecha de venta")
        Fila_Exportar.Columns.Add(28, "Hora de venta")
        Fila_Exportar.Columns.Add(29, "Fecha de Elab")
        Fila_Exportar.Columns.Add(30, "Ingrediente No")

        ''---crear columnas

        ''---VAriables
        Dim l As Integer
        Dim ncant As String
        Dim stipo As String
        For l = 0 To nobjet.RowCount - 1
            ' The price comes from source column 4 and is formatted with decTot decimals before it
            ' is trimmed.
            ncant = My_Formati(nobjet.Item(4, l).Value, decTot, 1)
            stipo = "1"
            ' Any unit other than exactly "KG" (a case-sensitive match) makes the PLU type 3; KG
            ' gives type 1.
            If nobjet.Item(6, l).Value <> "KG" Then
                stipo = "3"
            End If
            ' Trailing digits are cut so the price keeps ndecimales decimals: formatted text 12.50
            ' becomes 12.5 for 1 and 12 for 0, and any other value leaves it unchanged.
            If ndecimales = 1 Then
                ncant = ncant.Remove(ncant.Length - 1, 1)
            Else
                If ndecimales = 0 Then
                    ncant = ncant.Remove(ncant.Length - 2, 2)
                End If
            End If
            ' Removing both separators leaves an integer in the smallest unit, so 12.5 becomes
            ' 125, and the scale reads the decimals from its own setting.
            ncant = Replace(Replace(ncant, ".", ""), ",", "")
            ''---VAriables
            ''\----llenar datos

            Fila_Exportar.Rows.Add(New Object() {"1", l + 1, stipo, nobjet.Item(0, l).Value, nobjet.Item(1, l).Value, "", "", "", "", "", "", "", "", "", "", "", "", ncant, "", "", "", "", _
                                                 "", "", "", "0", "0", "0", "0", "0", ""})

            ''\----llenar datos
        Next

        ExportarElListadosdePlu = ExportarReporteS(Fila_Exportar, "Listado de PLU para Balanza " & nbalanza, nfilenamelol, "", c_separador, M_usar_tu_separador)
    End Function
End Class
