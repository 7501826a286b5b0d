' Fills the LvReportes list view with the service, book and security reports a user can pick for a
' daily, monthly or range period. Each of the three subs takes a period selector ("Mes", "Rango",
' or anything else for daily) and sets the form title. Each also recomputes the shared
' istodaymismo flag from date1 and the date text in Main.lblfecaja. It then appends rows whose
' columns are a caption, a numeric report code, a description and the constant "1". The subs only
' add rows and address each new row as Items(x) with x starting at 0, so LvReportes must be empty
' before a call. Each report family uses its own image index, so its rows show a distinct icon.
Imports System.Data.OleDb
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form


#Region "Reportes de servicio"

    ''' <summary>
    ''' Lists the service reports for the chosen period; the same caption can carry a different code
    ''' per period, for example removed services use 27 monthly and 26 daily, while 119 and 118 are
    ''' shared by all three periods.
    ''' </summary>
    Sub Rep_Servicios(ByVal sel_cmd As String)
        ' Index of the row just added; it matches the new row only because the list starts empty,
        ' and it is advanced after each row except the last.
        Dim x As Integer = 0
        ' Cleared first so the "Rango" branch, which never sets it, always leaves the flag False.
        istodaymismo = False
        Dim fdesde As Date = date1.Value
        ' The label text is converted to Date implicitly with the current culture, so text that is
        ' not a date raises InvalidCastException before any row is added.
        Dim fhasta As Date = Main.lblfecaja.Text

        ' Image index passed with each caption, selecting the icon from the list view's image
        ' list.
        Dim Imglvl As Short = 2

        ' Only an exact "Mes" or "Rango" picks those branches; any other value, including an empty
        ' string, falls through to the daily list.
        If sel_cmd = "Mes" Then
            ' Day is ignored here: date1 on the 5th and the cash date on the 28th of the same
            ' month and year set the flag, while the same day in different years does not.
            If fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes Mensuales"
            LvReportes.Items.Add("Servicios Vendidos - Todos", Imglvl)
            ' The integer code becomes the second column's text; it is the value that tells rows
            ' apart beyond their captions.
            LvReportes.Items(x).SubItems.Add(15)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de todos los productos de Servicio (No Fisicos) vendidos agrupados por cantidad")
            ' Every row in all three subs gets this same "1" in the fourth column.
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Otros Servicios Vendidos por CTRL+S o F5", Imglvl)
            LvReportes.Items(x).SubItems.Add(53)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de todos los Servicios (CTRL+S o F5) vendidos agrupados por cantidad")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Removidos o Devueltos desde Mesas/Barras/Etc.", Imglvl)
            ' Monthly code for removed or returned services; the daily branch lists the same
            ' caption under 26.
            LvReportes.Items(x).SubItems.Add(27)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Mesas/Barras/Etc. (Que No se Facturaron)")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Cobrados para mesoneros en Mesas y Barras", Imglvl)
            ' Code 119 is used unchanged in the monthly, range and daily lists, as is 118 on the
            ' next row.
            LvReportes.Items(x).SubItems.Add(119)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Propinas recibidas por Mesas y Barras", Imglvl)
            LvReportes.Items(x).SubItems.Add(118)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            ' The last row of each branch does not advance x because nothing is added after it.
            LvReportes.Items(x).SubItems.Add("1")


        ElseIf sel_cmd = "Rango" Then
            ' The range list depends only on the selector; date1 and the cash date are read but
            ' play no part in this branch.
            Me.Text = "Reportes por Rango"

            LvReportes.Items.Add("Servicios Vendidos (exhaustivo)", Imglvl)
            ' Range-only service report codes (34, 83, 103, 104, 121) appear in no other branch of
            ' this sub.
            LvReportes.Items(x).SubItems.Add(34)
            LvReportes.Items(x).SubItems.Add("Prepara una lista de Servicios Registrados en el inventario de Servicio vendidos y agrupados por cantidades en un rango específico (Revisando uno a uno los Documentos)")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Vendidos a Cliente Específico", Imglvl)
            LvReportes.Items(x).SubItems.Add(83)
            LvReportes.Items(x).SubItems.Add("Prepara una lista de Servicios Registrados en el inventario de Servicio vendidos y agrupados por cantidades en un rango específico y lo vincula a un cliente determinado")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Vendidos por un vendedor Específico (todos los documentos)", Imglvl)
            LvReportes.Items(x).SubItems.Add(103)
            LvReportes.Items(x).SubItems.Add("Prepara una lista de Servicios Registrados en el inventario de Servicio vendidos y agrupados por cantidades en un rango específico viculados a un vendedor determinado")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Vendidos por CTRL+S o F5", Imglvl)
            LvReportes.Items(x).SubItems.Add(104)
            LvReportes.Items(x).SubItems.Add("Prepara una lista de Servicios vendidos y los agrupa por cantidades en un rango específico viculados a un vendedor determinado")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Los 20 Servicios mas Vendidos", Imglvl)
            LvReportes.Items(x).SubItems.Add(121)
            LvReportes.Items(x).SubItems.Add("Muestra un Reporte con los 20 Productos mas vendidos organizados en tres esquemas")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Cobrados para mesoneros en Mesas y Barras", Imglvl)
            LvReportes.Items(x).SubItems.Add(119)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Propinas recibidas por Mesas y Barras", Imglvl)
            LvReportes.Items(x).SubItems.Add(118)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            LvReportes.Items(x).SubItems.Add("1")

        Else
            ' All three parts must match: date1 and the cash date on the same day of the same
            ' month and year set the flag, while the same day number in another month leaves it
            ' False.
            If fdesde.Day = fhasta.Day And fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes diarios"
            LvReportes.Items.Add("Servicios Vendidos", Imglvl)
            ' Daily code 13 pairs with monthly code 15 for the same "sold services" report.
            LvReportes.Items(x).SubItems.Add(13)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de todos los productos de Servicio (No Fisicos) vendidos agrupados por cantidad")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Otros Servicios Vendidos por CTRL+S o F5", Imglvl)
            ' Daily code 44 pairs with monthly code 53 for services entered through CTRL+S or F5.
            LvReportes.Items(x).SubItems.Add(44)
            LvReportes.Items(x).SubItems.Add("Muestra el total de los Servicios que se realizaron por CTRL+S o F5")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Descartados por Devolución o Anulación", Imglvl)
            ' Codes 12 and 51, for services discarded by a return or cancellation, appear only in
            ' the daily list.
            LvReportes.Items(x).SubItems.Add(12)
            LvReportes.Items(x).SubItems.Add("Muestra un Reporte con los Servicios que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Otros Servicios (por CTRL+S o F5) Descartados por Devolución o Anulación", Imglvl)
            LvReportes.Items(x).SubItems.Add(51)
            LvReportes.Items(x).SubItems.Add("Muestra un Reporte con los Servicios realizado por CTRL+S o F5 que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Removidos o Devueltos desde Mesas/Barras/Etc.", Imglvl)
            LvReportes.Items(x).SubItems.Add(26)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Mesas/Barras/Etc. (Que No se Facturaron)")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Servicios Cobrados para mesoneros en Mesas y Barras", Imglvl)
            LvReportes.Items(x).SubItems.Add(119)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Propinas recibidas por Mesas y Barras", Imglvl)
            LvReportes.Items(x).SubItems.Add(118)
            LvReportes.Items(x).SubItems.Add("Muestra el listado de operaciones de Servicios cobrados sobre mesas y barras")
            LvReportes.Items(x).SubItems.Add("1")


        End If


    End Sub

#End Region

#Region "Reportes de Libros"

    ''' <summary>
    ''' Lists the single book report for the chosen period, with the same flag and title handling as
    ''' the service list; only its code varies by period.
    ''' </summary>
    Sub Rep_Libros(ByVal sel_cmd As String)
        Dim x As Integer = 0
        istodaymismo = False
        Dim fdesde As Date = date1.Value
        Dim fhasta As Date = Main.lblfecaja.Text

        ' Index 0 gives book reports their own icon, apart from services (2) and security (4).
        Dim Imglvl As Short = 0

        If sel_cmd = "Mes" Then
            ' Same month-and-year test as the service list, so the monthly book entry sees the
            ' same flag value.
            If fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes Mensuales"

            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", Imglvl)
            ' Monthly code 24; the range and daily branches both use 30.
            LvReportes.Items(x).SubItems.Add(24)
            LvReportes.Items(x).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen del periodo")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


        ElseIf sel_cmd = "Rango" Then
            Me.Text = "Reportes por Rango"
            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", Imglvl)
            ' The range entry uses code 30, the same code the daily entry uses.
            LvReportes.Items(x).SubItems.Add(30)
            LvReportes.Items(x).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen en un Rango")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

        Else
            ' The daily branch still computes the day-level flag even though its row repeats the
            ' range code and description.
            If fdesde.Day = fhasta.Day And fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes diarios"
            LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", Imglvl)
            ' Reuses the range code 30 and its range description, so the daily choice leads to the
            ' same report entry as the range choice.
            LvReportes.Items(x).SubItems.Add(30)
            LvReportes.Items(x).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen en un Rango")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

        End If


    End Sub

#End Region

#Region "Reportes de Seguridad"

    ''' <summary>
    ''' Lists the security, audit and error reports for the chosen period; the monthly list is the
    ''' longest and the range list has only the database-validation and device-error rows.
    ''' </summary>
    Sub Rep_Seguridad(ByVal sel_cmd As String)
        Dim x As Integer = 0
        istodaymismo = False
        Dim fdesde As Date = date1.Value
        Dim fhasta As Date = Main.lblfecaja.Text

        ' Index 4 gives every security row the same icon.
        Dim Imglvl As Short = 4

        If sel_cmd = "Mes" Then
            If fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes Mensuales"

            LvReportes.Items.Add("Informe de Seguridad", Imglvl)
            ' A string code here and integer codes elsewhere both end up as the same kind of
            ' second-column text, so "25" reads like any other code.
            LvReportes.Items(x).SubItems.Add("25")
            LvReportes.Items(x).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Informe de Seguridad por usuario", Imglvl)
            ' Code 73, the per-user security report, exists only in the monthly list.
            LvReportes.Items(x).SubItems.Add(73)
            LvReportes.Items(x).SubItems.Add("Muestra todos los accesos de un usuario específico y los parametros que afectaron en el mes.")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Informe de Errores de facturación", Imglvl)
            ' Codes 112 and 114 are the monthly versions of the billing and itemized ticket error
            ' reports; the daily list has 115 for the ticket report and no billing row.
            LvReportes.Items(x).SubItems.Add(112)
            LvReportes.Items(x).SubItems.Add("Muestra la linea de facturación desde el inicio hasta el final para detectar errores")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Informe de Errores de Tickets Desglosados", Imglvl)
            LvReportes.Items(x).SubItems.Add(114)
            LvReportes.Items(x).SubItems.Add("Muestra los Items no procesados que se mantuvieron en el servidor sin movimiento")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Trazas de Procesos y Acciones", Imglvl)
            ' Monthly traces use 125 and daily traces use 126, so the same caption reaches two
            ' codes.
            LvReportes.Items(x).SubItems.Add(125)
            LvReportes.Items(x).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Reporte de Auditoría de Cambios importantes", Imglvl)
            LvReportes.Items(x).SubItems.Add(127)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de los cambios de configuración o criticos en el Sistema")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", Imglvl)
            ' Codes 128 and 129 are the same in the monthly, range and daily lists.
            LvReportes.Items(x).SubItems.Add(128)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", Imglvl)
            LvReportes.Items(x).SubItems.Add(129)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(x).SubItems.Add("1")

        ElseIf sel_cmd = "Rango" Then
            ' As in the other subs, the range branch leaves istodaymismo False and adds only two
            ' rows, indices 0 and 1.
            Me.Text = "Reportes por Rango"


            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", Imglvl)
            LvReportes.Items(x).SubItems.Add(128)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", Imglvl)
            LvReportes.Items(x).SubItems.Add(129)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(x).SubItems.Add("1")


        Else
            ' Day-level test for the daily security list, the same test used in the other two
            ' subs.
            If fdesde.Day = fhasta.Day And fdesde.Month = fhasta.Month And fdesde.Year = fhasta.Year Then istodaymismo = True
            Me.Text = "Reportes diarios"
            LvReportes.Items.Add("Informe de Seguridad", Imglvl)
            ' Daily security code 68 differs from the monthly 25, although both rows share the
            ' caption "Informe de Seguridad".
            LvReportes.Items(x).SubItems.Add(68)
            LvReportes.Items(x).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron en un día específico")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Informe de Errores de Tickets Desglosados", Imglvl)
            LvReportes.Items(x).SubItems.Add(115)
            LvReportes.Items(x).SubItems.Add("Muestra los Items no procesados que se mantuvieron en el servidor sin movimiento")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1

            LvReportes.Items.Add("Trazas de Procesos y Acciones", Imglvl)
            LvReportes.Items(x).SubItems.Add(126)
            LvReportes.Items(x).SubItems.Add("Muestra información de operaciones para determinar errores o fallas en los procesos")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Reporte de Auditoría de Validación de Base de Datos", Imglvl)
            LvReportes.Items(x).SubItems.Add(128)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles alteraciones de base de datos fuera del sistema")
            LvReportes.Items(x).SubItems.Add("1")
            x = x + 1


            LvReportes.Items.Add("Reporte de Errores Criticos con Impresoras y Dispositivos", Imglvl)
            LvReportes.Items(x).SubItems.Add(129)
            LvReportes.Items(x).SubItems.Add("Muestra un reporte de las posibles errores en equipos de impresión y equipos fiscales")
            LvReportes.Items(x).SubItems.Add("1")
        End If


    End Sub

#End Region


End Class
