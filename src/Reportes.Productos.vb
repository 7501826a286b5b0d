' Fills the report-picker list view with product reports and keeps the period controls in step
' with the chosen range type. SiSeleccionar reads the range type from cmbramgo. It sets the
' caption label, the enabled state and the values of date1 and date2, and then rebuilds the list
' through AMainReportes_List or AReportes_List, depending on whether lbldondel holds text.
' Rep_Productos takes the same range word, sets the window title and the shared istodaymismo flag
' against the date in Main.lblfecaja, and then appends one row per report. Each row holds an icon,
' a numeric code, a description and "1", and rows are addressed by a running index that assumes
' LvReportes starts empty.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settles the caption label and both date pickers first and rebuilds the report list last, so
    ''' the rebuild runs with the pickers already set for the new range type.
    ''' </summary>
    Private Sub SiSeleccionar()
        Dim algo As Date
        ' algo is captured before date1 is reassigned below, so the month name, the year and the
        ' month bounds all come from the date the user picked rather than from a value this method
        ' has already moved.
        algo = date1.Value
        ' date2 starts disabled for every range type and only the "Rango" branch turns it back on,
        ' so in monthly and daily mode the end date cannot be edited by hand.
        date2.Enabled = False
        If cmbramgo.Text = "Mes" Then
            ' Month is already an Integer; Val passes it on as a Double, and the year follows a
            ' dash, so a June 2024 pick gives "Del Mes " & Dev_Mes(6) & " - 2024".
            lblinformate.Text = "Del Mes " & ModMain.Dev_Mes(Val(algo.Month)) & " - " & algo.Year
            ' Both pickers are overwritten with the bounds ModMain computes from algo, so the
            ' shown period depends only on the month of the picked date, not on which day was
            ' chosen.
            date1.Value = ModMain.Inicio_del_Mes(algo)
            date2.Value = ModMain.Fin_del_Mes(algo)
        ElseIf cmbramgo.Text = "Rango" Then
            ' The caption shows both pickers as they stand at this moment; the dates are not
            ' changed in this mode, and a later edit to either picker is reflected only when this
            ' method runs again.
            lblinformate.Text = "Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"
            date2.Enabled = True
        Else
            ' Any other range text, such as a daily option, lands here: the caption repeats that
            ' text and shows only date1, while date2 stays disabled and keeps its previous value.
            lblinformate.Text = "Del " & cmbramgo.Text & " (" & date1.Value & ")"
        End If
        date1.Focus()
        ' Empty lbldondel.Text selects the main report list; otherwise the range text and the
        ' numeric value of lbldondel.Tag go to AReportes_List, where Val yields 0 for tag text
        ' with no leading number.
        If lbldondel.Text = "" Then
            AMainReportes_List()
        Else
            AReportes_List(cmbramgo.Text, Val(lbldondel.Tag))
        End If
    End Sub


    ''' <summary>
    ''' Rows are added with Items.Add and then addressed as Items(smf), so smf must equal each new
    ''' row's index: the list has to be empty when this runs, or subitems would attach to earlier
    ''' rows. "Mes" and "Rango" each select their own list, and every other value yields the daily
    ''' list.
    ''' </summary>
    Public Sub Rep_Productos(ByVal sel_cmd As String)
        Dim smf As Integer = 0
        Dim algo As Date
        Dim algo2 As Date

        ' Cleared first so that the "Rango" branch, which never sets the flag, leaves it False,
        ' and so that a True from an earlier call does not carry over to a date that no longer
        ' matches.
        istodaymismo = False

        algo = date1.Value
        ' The label text is converted to Date implicitly, so text that is not a valid date makes
        ' this assignment throw before the title is set or any row is added.
        algo2 = Main.lblfecaja.Text
        ' The same image index is used for every row below; it selects the icon from the ImageList
        ' attached to LvReportes.
        Dim icoreportes As Short = 3
        If sel_cmd = "Mes" Then
            ' Monthly mode compares only month and year with the date in Main.lblfecaja, ignoring
            ' the day, so 3 March and 28 March of the same year set istodaymismo to True.
            If algo.Month = algo2.Month And algo.Year = algo2.Year Then
                istodaymismo = True
            End If
            Me.Text = "Reportes Mensuales"
            LvReportes.Items.Add("Productos (Entradas, Salidas y Ajustes)", icoreportes)
            ' The code column gets an Integer here but a quoted string in some later rows ("18",
            ' "23"); SubItems.Add takes text, so both forms end up as the same digits.
            LvReportes.Items(smf).SubItems.Add(1)
            LvReportes.Items(smf).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios desde el Inicio al Fin del mes")
            ' Every row in all three branches gets "1" as its third subitem, so each row has the
            ' same shape: text with icon, code, description, "1".
            LvReportes.Items(smf).SubItems.Add("1")
            ' smf is advanced only after a row's subitems are filled, so it always equals the
            ' number of rows added so far, which is the index the next Items.Add will produce.
            smf = smf + 1

            LvReportes.Items.Add("Productos Compuestos (Entradas, Salidas y Ajustes)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(14)
            LvReportes.Items(smf).SubItems.Add("Reporte de Movimiento de Inventario (Solo Productos Compuestos) Especificando detalle de Inventarios desde el Inicio al Fin del mes")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos involucrados en Producciones", icoreportes)
            LvReportes.Items(smf).SubItems.Add(61)
            LvReportes.Items(smf).SubItems.Add("Reporte de Movimiento de productos de Inventarios involucrados en procesos de producciones")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Creados Nuevos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(36)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por Departamentos Convencional", icoreportes)
            LvReportes.Items(smf).SubItems.Add(116)
            LvReportes.Items(smf).SubItems.Add("Muestra los productos vendidos por los distintos Departamentos organizado de manera convencional")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", icoreportes)
            ' Code 16 is one of the two codes present in all three branches with the same label,
            ' the other being 124.
            LvReportes.Items(smf).SubItems.Add(16)
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por Proveedores", icoreportes)
            ' The code is 18 here, while the daily row with the same label uses 5.
            LvReportes.Items(smf).SubItems.Add("18")
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos mas Vendidos", icoreportes)
            ' Codes are tied to the range type, not to the label: "Productos mas Vendidos" is 23
            ' here and 60 in the daily branch, so a code has to be looked up in its own branch.
            LvReportes.Items(smf).SubItems.Add("23")
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos No Vendidos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(32)
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los Productos No vendidos en mayor cantidad organizados de mayor a menor")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Modificaciones", icoreportes)
            ' The four inventory-change rows (modifications here, plus creation, stock entry and
            ' stock exit) carry codes 36 to 39 in this list and 40 to 43 in the daily one.
            LvReportes.Items(smf).SubItems.Add(37)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Ingreso de Existencias", icoreportes)
            LvReportes.Items(smf).SubItems.Add(38)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Salidas de Existencias", icoreportes)
            LvReportes.Items(smf).SubItems.Add(39)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Removidos o Devueltos desde Mesas/Barras/Etc.", icoreportes)
            ' The code is 20 here, while the daily row with the same label uses 7.
            LvReportes.Items(smf).SubItems.Add(20)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Mesas/Barras/Etc (Que No se Facturaron)")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Recibidos y aplicados mediante traslados remotos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(113)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de productos que se recibieron desde sedes remotas - sucursales")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", icoreportes)
            LvReportes.Items(smf).SubItems.Add(124)
            LvReportes.Items(smf).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            ' This is the last monthly row, so smf is not advanced; the branch ends with fifteen
            ' rows at indices 0 to 14.
            LvReportes.Items(smf).SubItems.Add("1")

        ElseIf sel_cmd = "Rango" Then
            ' Range mode never reads the picked date or touches istodaymismo; it only sets the
            ' title and lists twelve rows at indices 0 to 11.
            Me.Text = "Reportes por Rango"
            smf = 0
            LvReportes.Items.Add("Productos Vendidos (exhaustivo) todos los documentos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(33)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (exhaustivo) solo en Facturas", icoreportes)
            LvReportes.Items(smf).SubItems.Add(93)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (exhaustivo) solo en Notas de entrega", icoreportes)
            ' This row and the one before it (93) share the same description text, so only the
            ' label and the code tell them apart in the list.
            LvReportes.Items(smf).SubItems.Add(94)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos) diferenciado por el tipo de documento")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(16)
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos resumidos por Sub-Departamentos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(122)
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Sub-Departamentos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Los 20 Productos mas Vendidos", icoreportes)
            ' The "20" exists only in the label text; the row itself stores nothing but code 120,
            ' the description and "1".
            LvReportes.Items(smf).SubItems.Add(120)
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los 20 Productos mas vendidos organizados en tres esquemas")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos con Diferentes Precios (todos los documentos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(35)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades y diferentes precios en un rango específico (Revisando uno a uno los Documentos)")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos a Cliente Específico (todos los documentos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(82)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico y lo vincula a un cliente determinado")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por un vendedor Específico (todos los documentos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(102)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico viculados a un vendedor determinado")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Saldos totales de movimiento de inventario diario", icoreportes)
            LvReportes.Items(smf).SubItems.Add(110)
            LvReportes.Items(smf).SubItems.Add("Reporte de Totales de saldo por Movimiento de Inventario")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", icoreportes)
            ' Code 124, with the same label and description, appears in all three branches, so a
            ' change to this entry has to be repeated in each of them.
            LvReportes.Items(smf).SubItems.Add(124)
            LvReportes.Items(smf).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por determinación para estadística", icoreportes)
            LvReportes.Items(smf).SubItems.Add(132)
            LvReportes.Items(smf).SubItems.Add("Prepara una lista de productos (de Inventario) vendidos a fin de procesar calculos estadísticos")
            ' This is the last range row, so smf stays at 11 with no final increment.
            LvReportes.Items(smf).SubItems.Add("1")
        Else
            ' Daily mode needs day, month and year to match the date in Main.lblfecaja; a pick of
            ' 3 March against 4 March leaves istodaymismo False.
            If algo.Day = algo2.Day And algo.Month = algo2.Month And algo.Year = algo2.Year Then
                istodaymismo = True
            End If
            ' This branch also serves any sel_cmd that is neither "Mes" nor "Rango", so an
            ' unexpected range word still produces the daily list.
            Me.Text = "Reportes diarios"
            LvReportes.Items.Add("Productos Vendidos (Todos)", icoreportes)
            ' The daily list opens with the sold-products reports split by product type (codes 2,
            ' 45, 46, 4, 47), and their order here is the order shown in LvReportes.
            LvReportes.Items(smf).SubItems.Add(2)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de los productos (Todos) vendidos y agrupados por cantidad")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (Solo Productos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(45)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de los productos del Tipo (Productos) vendidos y agrupados por cantidad")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (Solo Compuestos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(46)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de los productos del Tipo (Compuestos) vendidos y agrupados por cantidad")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (Solo Contornos)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(4)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de los productos del Tipo (Solo Contornos) vendidos y agrupados por cantidad")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos (Solo Materia Prima)", icoreportes)
            LvReportes.Items(smf).SubItems.Add(47)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de los productos del Tipo (Materia Prima) vendidos y agrupados por cantidad")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos resumidos por Departamentos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(16)
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por Departamentos Convencional", icoreportes)
            ' The code is 117 here, while the monthly row with the same label uses 116.
            LvReportes.Items(smf).SubItems.Add(117)
            LvReportes.Items(smf).SubItems.Add("Muestra los productos vendidos por los distintos Departamentos organizado de manera convencional")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Vendidos por Proveedores", icoreportes)
            LvReportes.Items(smf).SubItems.Add(5)
            LvReportes.Items(smf).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos mas Vendidos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(60)
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos No Vendidos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(65)
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los Productos No vendidos en mayor cantidad organizados de mayor a menor")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Reingresados por Devoluciones", icoreportes)
            LvReportes.Items(smf).SubItems.Add(11)
            LvReportes.Items(smf).SubItems.Add("Muestra un Reporte con los productos que se devolvieron al Inventario cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Creados Nuevos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(40)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Modificaciones", icoreportes)
            LvReportes.Items(smf).SubItems.Add(41)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Ingreso de Existencias", icoreportes)
            LvReportes.Items(smf).SubItems.Add(42)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con Salidas de Existencias", icoreportes)
            LvReportes.Items(smf).SubItems.Add(43)
            LvReportes.Items(smf).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Removidos o Devueltos desde Mesas/Barras/Etc.", icoreportes)
            LvReportes.Items(smf).SubItems.Add(7)
            LvReportes.Items(smf).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde los módulos de Mesas/Barras/Etc. (Que No se Facturaron)")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos Agotados (Definidos por existencia minima)", icoreportes)
            ' The description limits this report to the current day, yet it is listed only in the
            ' daily branch, whatever date is picked.
            LvReportes.Items(smf).SubItems.Add(50)
            LvReportes.Items(smf).SubItems.Add("Listado de todos los productos que alcanzaron la existencia minima definida, Reporte preparado al dia de hoy solamente.")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Productos con determinación de Ganancia o Perdida", icoreportes)
            LvReportes.Items(smf).SubItems.Add(101)
            LvReportes.Items(smf).SubItems.Add("Listado de todos los productos detallando el margen de ganancia estructurado entre precio de costo y venta")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Producto Especifico con su movimiento de Venta", icoreportes)
            LvReportes.Items(smf).SubItems.Add(124)
            LvReportes.Items(smf).SubItems.Add("Muestra el movimiento por ventas de un producto especifico en el periodo determinado")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            LvReportes.Items.Add("Reporte de conteo manual de productos vendidos", icoreportes)
            LvReportes.Items(smf).SubItems.Add(131)
            LvReportes.Items(smf).SubItems.Add("Muestra el resultado del conteo diario aplicado por el operador de forma diaria")
            LvReportes.Items(smf).SubItems.Add("1")
            smf = smf + 1

            ' This is the final daily row and the twenty-first entry (indices 0 to 20), so no
            ' increment follows.
            LvReportes.Items.Add("Inventario de Productos a la Fecha", icoreportes)
            LvReportes.Items(smf).SubItems.Add(28)
            LvReportes.Items(smf).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios al dia seleccionado")
            LvReportes.Items(smf).SubItems.Add("1")
        End If
    End Sub

End Class
