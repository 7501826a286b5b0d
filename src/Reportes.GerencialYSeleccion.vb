Imports Hotel.CLASES
Imports Hotel.CLASE_EDITORES_GRAFICOS

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------
    Public Sub Rep_Gerencial(ByVal sel_cmd As String) 'muestra solo los que dan movimientos i los ques se
        ' incLv is used as the index of the row that was just added. It only matches that row if
        ' LvReportes is empty when the method starts. For example, the third Add lands at index 2
        ' while incLv is 2. If rows are left over from a previous call, Items(incLv) writes the
        ' subitems onto an older row.
        Dim incLv As Integer = 0 'para la posicion en el lvreportes
        Istodaymismo = False
        Dim elmic As DateTime = date1.Value
        ' CDate throws InvalidCastException if the label text cannot be read as a date under the
        ' current culture. That happens before any row is added, so the list stays as it was.
        Dim eldevd As DateTime = CDate(Main.lblfecaja.Text)
        Dim miniconlv As Short = 7 ' el ícono va a estar en el archivo de 16 pixeles

        ' Any value other than "Mes" or "Rango", including an empty string, falls through to the
        ' daily branch. In "Mes" mode the day is ignored. Day 15 and day 2 of the same month and
        ' year still count as the current period.
        If sel_cmd = "Mes" Then 'a petición del cliente no se va a usar por rango sino por mes
            If elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes Mensuales" 'cambiamos el titulo de abajo
            '-------------------------- agregamos titulo general 
            LvReportes.Items.Add("Contenido de Items en Documentos - Todos", miniconlv) 'y ahora si lo agregamos con icono
            ' Row layout used by PrimeraMuestra: Text is the name, SubItems(1) the report number,
            ' SubItems(2) the description and SubItems(3) the "0"/"1" flag. Adding or reordering
            ' subitems shifts the indexes it reads.
            LvReportes.Items(incLv).SubItems.Add(CStr(109)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Prepara un listado de contenido de Items vendidos en un documento en un Mes determinado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------
            LvReportes.Items.Add("Reporte Administrativo Gerencial Resumido", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(56)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Resumen con todos los detalles de ventas, compras e inventarios asi como cuentas pendientes o pagadas en el periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(67)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------
            '---------------------------Documentos---------------------------------
            LvReportes.Items.Add("Reporte de Ventas por Documentos", miniconlv) 'y ahora si lo agregamos con icono
            ' Report numbers depend on the period as well as the report. The same "Ventas por
            ' Documentos" entry is 21 here, 31 in "Rango" and 8 in daily mode, so a number cannot
            ' be copied between branches.
            LvReportes.Items(incLv).SubItems.Add(CStr(21)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '------------------------------------------------ventaporlugares
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(22)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '------------------------------------------------ventaporlugares
            LvReportes.Items.Add("Reporte de Ventas por Lugares (Mesas, Barras, Delivery, Etc.)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(6)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los movimientos por lugares agrupados entre  (Mesas, Barras, Delivery, Etc.) en el Mes") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------------------------Cambios en puestos---------------------
            LvReportes.Items.Add("Reporte de Todos los Cambios y Acciones en Lugares (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(49)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra todos los cambios realizados en lugares como (Mesas, Barras, Delivery, Etc.) en el Mes") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Cambiados o movidos (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(54)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo los cambios entre lugares como (Mesas, Barras, Delivery, Etc.) en el Mes") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Fusionados (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(59)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo los lugares que se fusionaron (Mesas, Barras, Delivery, Etc.) en el Mes") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Desbloqueados manualmente (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(62)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo el reporte de los lugares que se tuvieron que desbloquear manualmente (Mesas, Barras, Delivery, Etc.) en el Mes") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------Logs -autorizacionenD
            LvReportes.Items.Add("Reporte Global estadístico de Operaciones", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(19)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte con los productos o servicios consumidos y autorizados por los usuarios avanzados en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------Reporte rápido Z-------------
            LvReportes.Items.Add("Reporte Rápido estilo Z", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(78)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte Global resumido con las movimientos financieros al estilo Z o X") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------Reporte gerencial de costos de inventarios-------------
            LvReportes.Items.Add("Informe Gerencial de costo de Inventario", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(77)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de costos y calculos sobre todas las existencias") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Tasas de Cambio", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(87)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Descuentos Generales", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(88)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------------
            LvReportes.Items.Add("Reporte de Documentos con IGTF", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(108)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion

        ElseIf sel_cmd = "Rango" Then
            ' No comparison with Main.lblfecaja here, so Istodaymismo keeps the False set above.
            Me.Text = "Reportes por Rango" 'cambiamos el titulo de abajo
            '---------------------------Documentos---------------------------------
            LvReportes.Items.Add("Reporte de Ventas por Documentos", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(31)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '------------------------------------------------ventaporlugares
            LvReportes.Items.Add("Reporte de Ventas por Lugares (Mesas, Barras, Delivery, Etc.)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(6)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los movimientos por lugares agrupados entre  (Mesas, Barras, Delivery, Etc.) en un rango de fechas") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------Reporte rápido Z-------------
            LvReportes.Items.Add("Reporte Rápido estilo Z", miniconlv) 'y ahora si lo agregamos con icono
            ' 85 is shared by "Rango" and daily, while "Mes" uses 78 for the Z report.
            LvReportes.Items(incLv).SubItems.Add(CStr(85)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte resumido con las movimientos financieros al estilo Z o X, en un rango determinado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente

            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Descuentos Generales", miniconlv) 'y ahora si lo agregamos con icono
            ' 88, 108, 6 and 19 are the same numbers in all three periods. For these, the period
            ' reaches the report only through what is passed with the number.
            LvReportes.Items(incLv).SubItems.Add(CStr(88)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------------
            LvReportes.Items.Add("Reporte de Documentos con IGTF", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(108)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------Logs -autorizacionenD
            LvReportes.Items.Add("Reporte Global estadístico de Operaciones", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(19)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte con los productos o servicios consumidos y autorizados por los usuarios avanzados en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
        Else ' entra si es d 
            ' Day, month and year must all match. The same day number in another month leaves the
            ' flag False.
            If elmic.Day = eldevd.Day And elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes diarios" 'cambiamos el titulo de abajo
            '---------------------------Documentos---------------------------------
            LvReportes.Items.Add("Reporte de Ventas por Documentos", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(8)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '------------------------------------------------ventaporlugares
            LvReportes.Items.Add("Reporte de Ventas por Lugares (Mesas, Barras, Delivery, Etc.)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(6)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los movimientos por lugares agrupados entre  (Mesas, Barras, Delivery, Etc.) del día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Ganancias por Ventas", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(10)) 'agregamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------Dando culminacion-----------
            LvReportes.Items.Add("Reporte de Comandas Procesadas", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(17)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte Clasificado con todos los detalles de las comandas del día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------------------------Cambios en puestos---------------------
            LvReportes.Items.Add("Reporte de Todos los Cambios y Acciones en Lugares (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(52)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra todos los cambios realizados en lugares como (Mesas, Barras, Delivery, Etc.) en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Cambiados o movidos (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(63)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo los cambios entre lugares como (Mesas, Barras, Delivery, Etc.) en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Fusionados (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(73)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo los lugares que se fusionaron (Mesas, Barras, Delivery, Etc.) en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Reporte de Lugares Desbloqueados manualmente (Mesas, Barras, Delivery)", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(74)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra solo el reporte de los lugares que se tuvieron que desbloquear manualmente (Mesas, Barras, Delivery, Etc.) en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------Logs -autorizacionenD
            LvReportes.Items.Add("Reporte Global estadístico de Operaciones", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(19)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte con los productos o servicios consumidos y autorizados por los usuarios avanzados en el día") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------Auditoria especifica de productos en cada una de sus operaciones
            LvReportes.Items.Add("Reporte de Auditoria de Existencias", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(75)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de auditoria de todas las existencias y sus movimientos a la fecha de hoy") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------Reporte rápido Z-------------
            LvReportes.Items.Add("Reporte Rápido estilo Z", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(85)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte Global resumido con las movimientos financieros al estilo Z o X") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------Reporte gerencial de costos de inventarios-------------
            LvReportes.Items.Add("Informe Gerencial de costo de Inventario", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(76)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de costos y calculos sobre todas las existencias") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Tasas de Cambio", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(86)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todas las tasas de cambio modificadas") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Descuentos Generales", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(88)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todos los descuentos otorgados al total del documento") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------Reporte gerencial de costos de inventarios-------------
            LvReportes.Items.Add("Informe Gerencial Valorizado de Inventario específico", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(106)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de costos valorizado en otras monedas sobre todos los productos") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------Reporte gerencial de costos de inventarios-------------
            LvReportes.Items.Add("Reporte Administrativo Gerencial de Saldos", miniconlv) 'y ahora si lo agregamos con icono
            ' Daily uses 111 for "Gerencial de Saldos" where "Mes" uses 67. Both carry flag "1".
            LvReportes.Items(incLv).SubItems.Add(CStr(111)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Resumen con detalles de Gastos,inventarios,ventas de contado, credito y otros saldos") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-------------------------------------------------------
            LvReportes.Items.Add("Reporte de Clientes con Deudas y Saldo a Favor", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(107)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra el listado de clientes con Deudas y saldo a favor, aplica solo para el dia de hoy") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '---------------------------------------------
            LvReportes.Items.Add("Reporte de Documentos con IGTF", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(108)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra un Reporte de todas los documentos con cobro de IGTF") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("0") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '-----------------------------------------------------
            LvReportes.Items.Add("Reporte de Puestos (Mesas, Barras Deliverys) Abiertos y Cerrados", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(123)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los Items no procesados que se mantuvieron en el servidor sin movimiento") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '---------------------------
        End If
    End Sub

    ''' <summary>
    ''' Fills payment and collection entries. Every mode uses 57. "Mes" also adds 58, and all rows
    ''' carry flag "1".
    ''' </summary>
    Public Sub Rep_PagosyCobros(ByVal sel_cmd As String) '---
        Dim incLv As Integer = 0 'para la posicion en el lvreportes
        Istodaymismo = False
        Dim elmic As DateTime = date1.Value
        Dim eldevd As DateTime = CDate(Main.lblfecaja.Text)
        ' Image index 1, shared with the liquor entries. The management list uses 7 and hotel uses
        ' 8.
        Dim miniconlv As Short = 1 ' el ícono va a estar en el archivo de 16 pixeles

        If sel_cmd = "Mes" Then 'a petición del cliente no se va a usar por rango sino por mes
            If elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes Mensuales" 'cambiamos el titulo de abajo
            'FINANC3---------------------------
            LvReportes.Items.Add("Reporte financiero", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(57)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            LvReportes.Items.Add("Listado de Cheques Emitidos", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(58)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Listado de cheques emitidos en el periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '----------------------------
        ElseIf sel_cmd = "Rango" Then
            Me.Text = "Reportes por Rango" 'cambiamos el titulo de abajo
            'FINANC3---------------------------
            LvReportes.Items.Add("Reporte financiero", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(57)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '----------------------------
        Else ' entra si es d 
            If elmic.Day = eldevd.Day And elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes diarios" 'cambiamos el titulo de abajo
            'FINANC3---------------------------
            LvReportes.Items.Add("Reporte financiero", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(57)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra los medios de pagos y cobros del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------------------
        End If
    End Sub

    ''' <summary>
    ''' Liquor books use different numbers by period: 89/91 in "Mes" and 90/92 in daily, all with
    ''' flag "1".
    ''' </summary>
    Public Sub Rep_LicoresAll(ByVal sel_cmd As String) ''-------
        Dim incLv As Integer = 0 'para la posicion en el lvreportes
        Istodaymismo = False
        Dim elmic As DateTime = date1.Value
        Dim eldevd As DateTime = CDate(Main.lblfecaja.Text)
        Dim miniconlv As Short = 1 ' el ícono va a estar en el archivo de 16 pixeles
        '--------para que se provea ya el menu
        If sel_cmd = "Mes" Then 'a petición del cliente no se va a usar por rango sino por mes
            If elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes Mensuales" 'cambiamos el titulo de abajo
            'FINANC3---------------------------
            LvReportes.Items.Add("Entradas de Licores", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(89)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Libro de entrada de Licores del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------------------
            LvReportes.Items.Add("Salida de Licores", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(91)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Libro de salida de Licores del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente

        ElseIf sel_cmd = "Rango" Then
            ' No rows are added for liquor in "Rango" mode, so the list has no items after this
            ' call.
            Me.Text = "Reportes por Rango" 'cambiamos el titulo de abajo
        Else ' entra si es d 
            If elmic.Day = eldevd.Day And elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes diarios" 'cambiamos el titulo de abajo
            'FINANC3---------------------------
            LvReportes.Items.Add("Entradas de Licores", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(90)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Libro de entrada de Licores del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
            '----------------------------
            LvReportes.Items.Add("Salida de Licores", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(92)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Libro de salida de Licores del periodo seleccionado") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            incLv += 1 ' hay que accinar para llenar el siguiente
        End If
    End Sub


    ''' <summary>
    ''' Hotel has one entry, 69 with flag "1", in every mode. Only the window title and Istodaymismo
    ''' differ between branches.
    ''' </summary>
    Public Sub Rep_Hoteleria(ByVal sel_cmd As String) ''-------
        Dim incLv As Integer = 0 'para la posicion en el lvreportes
        Istodaymismo = False
        Dim elmic As DateTime = date1.Value
        Dim eldevd As DateTime = CDate(Main.lblfecaja.Text)
        Dim miniconlv As Short = 8 ' el ícono va a estar en el archivo de 16 pixeles
        '--------para que se provea ya el menu
        If sel_cmd = "Mes" Then 'a petición del cliente no se va a usar por rango sino por mes
            If elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes Mensuales" 'cambiamos el titulo de abajo
            '------- agrgamos el módulo principal de reportes de hotelería
            LvReportes.Items.Add("Reportes de Hotelería", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(69)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra el módulo de preparación de Reportes de Hotelería") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '------- agrgamos el módulo principal de reportes de hotelería
        ElseIf sel_cmd = "Rango" Then
            Me.Text = "Reportes por Rango" 'cambiamos el titulo de abajo
            '------- agrgamos el módulo principal de reportes de hotelería
            LvReportes.Items.Add("Reportes de Hotelería", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(69)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra el módulo de preparación de Reportes de Hotelería") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '------- agrgamos el módulo principal de reportes de hotelería
        Else ' entra si es d 
            If elmic.Day = eldevd.Day And elmic.Month = eldevd.Month And elmic.Year = eldevd.Year Then Istodaymismo = True
            Me.Text = "Reportes diarios" 'cambiamos el titulo de abajo
            '------- agrgamos el módulo principal de reportes de hotelería
            LvReportes.Items.Add("Reportes de Hotelería", miniconlv) 'y ahora si lo agregamos con icono
            LvReportes.Items(incLv).SubItems.Add(CStr(69)) 'agrgamos a lado de la tabla Documentos, en donde vamos a buscar el reporte 
            LvReportes.Items(incLv).SubItems.Add("Muestra el módulo de preparación de Reportes de Hotelería") 'su informacion
            LvReportes.Items(incLv).SubItems.Add("1") 'su informacion
            '------- agrgamos el módulo principal de reportes de hotelería
        End If
    End Sub
#Region "parametros para la seleccion de reporte"
    ''' <summary>
    ''' Click refreshes the labels even when the selection did not change, for example on a second
    ''' click on the same row.
    ''' </summary>
    Private Sub LVreportes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.Click
        PrimeraMuestra()
    End Sub
    ''' <summary>
    ''' Also fires when the selection moves by keyboard, so arrow keys keep the detail labels in
    ''' step.
    ''' </summary>
    Private Sub LVreportes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvReportes.SelectedIndexChanged
        PrimeraMuestra()
    End Sub
    Private Sub LVreportes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.DoubleClick
        ' The count check keeps SegundaMuestra from running on an empty list.
        If LvReportes.Items.Count > 0 Then SegundaMuestra()
    End Sub
    Private Sub LVreportes_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LvReportes.KeyPress
        ' Unlike double-click, Enter does not check the item count. SegundaMuestra then uses
        ' whatever the labels last held from PrimeraMuestra.
        If e.KeyChar = Chr(13) Then ' 13 es para saber si es Return 
            SegundaMuestra()
        End If
    End Sub

    ''' <summary>
    ''' Copies the focused row into the detail labels. SegundaMuestra reads only these labels, never
    ''' the list itself, so they must be filled before a report is opened.
    ''' </summary>
    Sub PrimeraMuestra() 'vamos a definir cada uno de las casillas que nesecitamos en el detalle
        If LvReportes.Items.Count > 0 Then ' si el count es mayor 
            ' The title joins the upper-cased report name with lblinformate's text.
            lbltitulo.Text = LvReportes.FocusedItem.Text.ToUpper & " " & lblinformate.Text
            lbldetalla.Text = LvReportes.FocusedItem.SubItems.Item(2).Text
            ' lblprivilegio holds the report number, not a privilege. SegundaMuestra converts it
            ' with Val.
            lblprivilegio.Text = LvReportes.FocusedItem.SubItems.Item(1).Text
            ' lblloubica holds the "0"/"1" flag, passed on as a Short.
            lblloubica.Text = LvReportes.FocusedItem.SubItems.Item(3).Text
        End If
    End Sub '--saber en cual de lvgeneral esta su ubicación son los que no dicen minubica manta es el lvgeneral

    Sub SegundaMuestra() 'es cuando ya hacen doble click o con enter sobre el elemento seleccionado
        ' An empty lbldondel selects AReportes_List. Any other text selects AMake_ProcessStar.
        ' tlrestar clears this label to force the first path.
        If lbldondel.Text = "" Then 'si esta vacio aqui van a buscar el informe
            ' Val reads leading digits and returns 0 for text that is not numeric. So Val("57")
            ' gives 57, and an empty lblprivilegio sends report number 0. The period goes along as
            ' the combo's text, not as the dates.
            AReportes_List(cmbramgo.Text, CInt(Val(lblprivilegio.Text))) 'esperamos que sus parametros mas arriba para llamar a
        Else ' lbldondel es diferente de "" es cuando es el lvgeneral 
            ' The non-empty lbldondel branch passes the report number, the 0/1 column as a Short
            ' and both pickers' dates, whatever period is active. When the call returns False, a
            ' message box with style 48 (the exclamation icon) names the report from lblinformate.
            If AMake_ProcessStar(CInt(Val(lblprivilegio.Text)), CShort(Val(lblloubica.Text)), date1.Value, date2.Value) = False Then MsgBox("¡No se encuentra el Reporte Solicitado " & lblinformate.Text & "!", 48, "Sin Respuesta del Reporte")
        End If
    End Sub
#End Region
#Region "parametros para la consulta de reporte"
    Private Sub date1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' Only a change made while the picker has focus calls SiSeleccionar. Setting Value from
        ' code does not.
        If date1.Focused = False Then Exit Sub
        SiSeleccionar()
    End Sub
    Private Sub date2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        ' Same focus rule as date1.
        If date2.Focused = False Then Exit Sub
        SiSeleccionar()
    End Sub
    Private Sub cmbramgo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbramgo.SelectedIndexChanged
        ' Changing the combo's selection from code does not call SiSeleccionar. Only a change
        ' while it has focus does.
        If cmbramgo.Focused = False Then Exit Sub
        SiSeleccionar()
    End Sub
#End Region

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Reuses the exit menu item's Click handler, so the button and the menu follow one path.
        SalirToolStripMenuItem.PerformClick()
    End Sub
#Region "  de tipo de vista"
    Private Sub VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VToolStripMenuItem.Click
        ' View changes only switch the display mode. Rows, subitems and the detail labels stay as
        ' they are.
        LvReportes.View = View.Details
    End Sub

    Private Sub VistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaToolStripMenuItem.Click
        LvReportes.View = View.LargeIcon
    End Sub

    Private Sub IconosPequeñosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconosPequeñosToolStripMenuItem.Click
        LvReportes.View = View.SmallIcon
    End Sub

    Private Sub ListaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaToolStripMenuItem.Click
        LvReportes.View = View.List
    End Sub

    Private Sub TileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem.Click
        LvReportes.View = View.Tile
    End Sub
#End Region
    Private Sub tlrestar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlrestar.Click
        ' Tag is reset to 0 and Text to "", so the next SegundaMuestra goes through
        ' AReportes_List.
        lbldondel.Tag = 0          'reinicio objetivos
        lbldondel.Text = ""
        SiSeleccionar()
    End Sub

End Class
