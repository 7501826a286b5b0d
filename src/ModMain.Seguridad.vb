' Gates privileged operations by a numeric code. Each recognised code sets a readable operation
' label and asks ValidarPrivilegios whether the current user may perform it; on denial it shows a
' message and returns False at once. When access is granted, a code does one of two things: it
' only raises the shared HRespA flag so the caller performs the operation, or it does the work
' itself by opening a form or dialog, calling the cash drawer, or running a database action. After
' the branch, one tab-separated line with the label, the user names and the caller's edescribe
' text is passed to GuardarCualquierDato_Append, under a log file name derived from Main's date
' label. The result is HRespA, which is reset to False on entry and set to True only by the
' flag-only codes.
Partial Module ModMain
    Friend Function Seguridad(CodEA As Short, edescribe As String) As Boolean
        ' Stays empty when CodEA matches no branch, for example 0, 100 or any value above 124. The
        ' log line is still written in that case, with only the parenthesised edescribe text in
        ' the operation column, and the function returns False.
        Dim Nomopera As String = ""
        ' HRespA is not declared here, so it is state shared outside this function. Resetting it
        ' first stops a True left by an earlier call from leaking into this one. Only the branches
        ' that end with HRespA = True can turn the result to True.
        HRespA = False
        If CodEA = 1 Then 'Permiso para ingresar en Configuracion
            ' Every branch follows the same order: set the label, check the privilege, then act.
            ' The label is used only in the log line at the end. A denial returns before that
            ' line, so a label is logged only on granted or fall-through paths.
            Nomopera = "Configuración"
            ' ValidarPrivilegios gets the same CodEA that selected this branch, so each code is
            ' checked against its own privilege. Its Boolean result is the only gate before the
            ' action.
            If Not ValidarPrivilegios(CodEA) Then
                ' The denial text is identical in every branch, so the message does not say which
                ' operation was refused. The Return False that follows leaves before the log line,
                ' so refusals never produce a log entry.
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' Flag-only mode: nothing is opened here. The caller gets True and carries out the
            ' configuration operation itself, and most codes below follow the same pattern.
            HRespA = True
        ElseIf CodEA = 2 Then 'Permiso para ingresar en Inventario
            Nomopera = "Inventario"
            ' The privilege is checked before the invent form is touched, so on denial the form is
            ' neither reparented nor shown.
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' Form-opening mode: the form becomes an MDI child inside Main, and Show returns at
            ' once, so the log line below is written while the form is still open. HRespA stays
            ' False, so the caller gets False even though access was granted. A False from a
            ' form-opening code does not mean the user was denied.
            invent.MdiParent = Main
            invent.Show()
        ElseIf CodEA = 3 Then
            Nomopera = "Lista de Usuarios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' Same MDI pattern as the inventory code: the users list opens inside Main and the
            ' function still returns False.
            usuariosf.MdiParent = Main
            usuariosf.Show()
        ElseIf CodEA = 4 Then
            ' The label is set even though this path may end the application. It reaches the log
            ' only when the dailydat update below does not return True.
            Nomopera = "Reiniciar fecha de programa"
            ' The check comes before the date label changes, so a denied user leaves both the
            ' label and the dailydat table untouched.
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' Main's date label is overwritten with today's date before the database update. That
            ' label feeds both the log file name and the first log column, so every later log line
            ' in this session uses the new date. The implicit Date-to-String conversion follows
            ' the current culture's short date format.
            Main.lblfecaja.Text = Today.Date
            ' The statement has no WHERE clause, so every row of dailydat gets destadodia set to 0
            ' and dfecha1 set to today's date as text from FechaFormatedYMD. Only a True result
            ' from CrearVarios goes on to the restart message. On False nothing is shown,
            ' execution falls through to the log line, and the function returns False.
            If CrearVarios("UPDATE dailydat SET destadodia=0, dfecha1='" & FechaFormatedYMD(Today.Date) & "';", 0) Then
                ' UpdateHeres on Main runs before the message box, so whatever it does finishes
                ' before the application is ended.
                Main.UpdateHeres()
                ' Once this message is dismissed, the End statement stops the whole application at
                ' once. No log line is written for this code and no value reaches the caller.
                MsgBox("¡Día Iniciado Satisfactoriamente!" & vbCrLf & "¡El programa se cerrará!", MsgBoxStyle.Information, "Problema corregido")
                End
            End If
        ElseIf CodEA = 5 Then 'Permiso para ModificarClientes
            ' Flag-only. In the log, this label is followed by the caller's edescribe text in
            ' parentheses; a call with edescribe "X" logs "Modificar datos del Cliente(X)".
            Nomopera = "Modificar datos del Cliente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 6 Then 'Permiso para ingresar a Servidor de Datos Global
            Nomopera = "Servidor de Datos Global"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' ShowDialog makes ConfRut modal, so this function waits until the dialog closes. The
            ' log line and its TimeOfDay column are therefore produced after the dialog is
            ' dismissed, not when it opened. The function returns False for this code.
            ConfRut.ShowDialog()
        ElseIf CodEA = 7 Then
            ' The label ends with a space, so the log shows "Ingresar a Proveedores (" followed by
            ' edescribe. The delete-supplier label below has the same trailing space.
            Nomopera = "Ingresar a Proveedores "
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 8 Then
            Nomopera = "Eliminar Proveedor "
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 9 Then
            Nomopera = "Eliminar producto"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 10 Then 'Compras de inventario
            ' Purchase-related codes further down (55, 115, 118) are validated by their own codes.
            ' Nothing here derives one permission from another.
            Nomopera = "Relacionado a Compras de productos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 11 Then 'Permiso para autorizar Ajustes de Inventario
            Nomopera = "Autorizar Ajustes de inventarios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 12 Then
            Nomopera = "Traslado entre depositos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 13 Then
            Nomopera = "Editar Table de Acceso Rapido"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 14 Then
            Nomopera = "Ingresar a traslado o ajustes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 15 Then
            ' Manual price editing and switching to the second price are separate codes. A caller
            ' needing both must call this function twice, and each granted call writes its own log
            ' line.
            Nomopera = "Editar Precio Manualmente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 16 Then
            Nomopera = "Cambiar al Precio 2"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 17 Then
            ' The report codes (17, 37, 74 and 80) are each validated on their own. Only 80 opens
            ' its report form here; the others just raise the flag.
            Nomopera = "Reporte de Ventas diarias"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 18 Then
            Nomopera = "Ingresar a mesoneros y comisiones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The waiter and commission form opens as an MDI child of Main, and the function
            ' returns False as with the other form-opening codes.
            mesoneros.MdiParent = Main
            mesoneros.Show()
        ElseIf CodEA = 19 Then
            Nomopera = "Entrada de existencias"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 20 Then
            Nomopera = "Relacionado con clientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 21 Then
            Nomopera = "a favor en pagos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 22 Then
            Nomopera = "Valida Operador - Ingreso de Caja y Operador"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 23 Then
            Nomopera = "Incluir / Excluir Saldo a favor Clientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 24 Then
            Nomopera = "Devoluciones Notas de credito - Usuario"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' Devolucion opens modally, so the returns screen is closed before the log entry is
            ' written. The caller still gets False.
            Devolucion.ShowDialog()
        ElseIf CodEA = 25 Then 'Funciones para Gaveta de Dinero
            Nomopera = "Abrir cajon de dinero"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' GavetaOpenIt is called with 1 right here, so the drawer action happens inside this
            ' function. HRespA stays False, so the result cannot tell the caller whether that call
            ' was reached or the user was denied.
            GavetaOpenIt(1)
        ElseIf CodEA = 26 Then
            ' If the user confirms below, this label plus edescribe is what the log keeps as the
            ' record of the deletion.
            Nomopera = "Eliminar Base de Datos"
            ' The privilege check comes before the confirmation, so a user without the privilege
            ' never sees the deletion prompt.
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' vtpr26 receives the MsgBox result as a Short through implicit conversion. Comparing
            ' it with MsgBoxResult.No works because the enumeration value converts for the
            ' comparison.
            Dim vtpr26 As Short
            ' The warning promises a stored record. That record is the log line at the end of the
            ' function, which is reached only after the user answers Yes.
            vtpr26 = MsgBox("¡Quedará un registro almacenado de esta operación!" & vbCrLf & "¿Desea continuar con la eliminación?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Eliminar Base de Datos")
            ' On No, Exit Function leaves without assigning Seguridad, so the Boolean default
            ' False is returned and the log line is skipped. Unlike declining codes 27 or 28,
            ' declining this deletion leaves no log entry.
            If vtpr26 = MsgBoxResult.No Then Exit Function

            ' Dkill_dBase receives the shared DBGlobal value. Only a True result shows the success
            ' message, and SystemModal keeps it above other windows; on False no message appears
            ' here. Either way the log line follows and the function returns False.
            If Dkill_dBase(DBGlobal) Then MsgBox("Base de Datos Eliminada Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "MySql DB")
        ElseIf CodEA = 27 Then
            Nomopera = "Funciones avanzadas de Base de Datos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            Dim vtpr27 As Short
            ' A second confirmation after the privilege check. Yes opens AvancedDB modally, so its
            ' log line comes only after that dialog closes. On No nothing opens, but execution
            ' still reaches the log line, so a declined entry is logged with this label.
            vtpr27 = MsgBox("¿Esta seguro que desea ingresar a esta función?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Avanzado de Base de Datos")
            If vtpr27 = MsgBoxResult.Yes Then
                AvancedDB.ShowDialog()
            End If
        ElseIf CodEA = 28 Then
            Nomopera = "Importar Base de datos desde archivo"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            Dim vtpr28 As Short
            ' Same confirm-then-open pattern as code 27, but Yes shows ImportProdfromfiles as a
            ' non-modal MDI child of Main. The log entry is therefore written while the import
            ' form is still open.
            vtpr28 = MsgBox("¿Esta seguro de realizar esta operación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Importar Base de Datos")
            If vtpr28 = MsgBoxResult.Yes Then
                ImportProdfromfiles.MdiParent = Main
                ImportProdfromfiles.Show()
            End If
        ElseIf CodEA = 29 Then
            Nomopera = "Eliminar Deuda de cliente sin reflejar"
            ' Flag-only, unlike the database codes just above: no confirmation is asked here, so
            ' any confirmation must come from the caller.
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 30 Then
            Nomopera = "Exportar Lista de Precios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 31 Then
            Nomopera = "Abrir gastos y servicios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 32 Then
            Nomopera = "Modificar Gastos y Servicios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 33 Then
            Nomopera = "Eliminar Gasto del listado"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 34 Then
            Nomopera = "Productos de Servicios"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The service products form opens inside Main, and the function returns False.
            iServicios.MdiParent = Main
            iServicios.Show()
        ElseIf CodEA = 35 Then
            ' MesoneroName is converted to text and appended with +, so the log label follows
            ' whatever name it holds at call time. If it held "X", the label would read "Cambiar o
            ' Quitar X".
            Nomopera = "Cambiar o Quitar " + MesoneroName.ToString
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 36 Then
            Nomopera = "Edición avanzada de inventarios - multiple"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 37 Then
            Nomopera = "Reportes generales"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 38 Then
            Nomopera = "Libros de Venta, Compras y Resumen"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 39 Then
            Nomopera = "Modificar grupo de clientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 40 Then
            ' Code 40 opens the group form, while code 39 just above only raises the flag for
            ' modifying groups, so viewing and modifying are checked as separate codes.
            Nomopera = "Grupo de clientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            grupos.MdiParent = Main
            ' The caption is set on every call before Show, so the window always reads "Grupo de
            ' clientes" whatever text it held before.
            grupos.Text = "Grupo de clientes"
            grupos.Show()
        ElseIf CodEA = 41 Then
            Nomopera = "Autorizar descuentos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 42 Then
            Nomopera = "Modificar o devolver productos en venta"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 43 Then
            Nomopera = "Modificar codigo de producto o servicio"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 44 Then
            Nomopera = "Mover o Cambiar Lugar en Mesas/Barras/Rapidas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 45 Then
            Nomopera = "Eliminar Servicio"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 46 Then
            Nomopera = "Imprimir Lista de Cliente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 47 Then
            Nomopera = "Eliminar Cliente - Huesped"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 48 Then
            ' Built from MesoneroName like code 35, so the logged label depends on that value at
            ' the moment of the call.
            Nomopera = "Eliminar " + MesoneroName.ToString
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 49 Then
            Nomopera = "Ingresar a Sucursales o empresas filiales"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 50 Then
            Nomopera = "Eliminar Sucursales"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 51 Then
            Nomopera = "Imprimir Corte de Cuenta"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 52 Then
            Nomopera = "Modificar Habitaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 53 Then
            Nomopera = "Bancos, cuentas y conciliaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The banks form opens as an MDI child of Main, and False is returned.
            Bancos.MdiParent = Main
            Bancos.Show()
        ElseIf CodEA = 54 Then
            Nomopera = "Conectar a Sucursales"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 55 Then
            Nomopera = "Desaplicar una compra"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 56 Then
            Nomopera = "Descomprometer productos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 57 Then
            Nomopera = "Administración de Recolección de Datos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 58 Then
            Nomopera = "Eliminar Comisiones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 59 Then
            Nomopera = "Anular documento"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 60 Then
            Nomopera = "Ajuste mediante listado de productos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 61 Then
            Nomopera = "Pagar factura de proveedor"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 62 Then
            Nomopera = "Modificar datos de proveedor"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 63 Then
            ' IVApais is converted to text and appended, so the logged label names whatever that
            ' value holds when the call is made.
            Nomopera = "Retenciones de " + IVApais.ToString
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 64 Then
            Nomopera = "Realizar Copia de seguridad"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 65 Then
            Nomopera = "Traslado manual a Sucursal"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 66 Then
            Nomopera = "Modificar Planes de cobro"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 67 Then
            Nomopera = "Reservaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 68 Then
            Nomopera = "Agregar Nota de Debito"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 69 Then
            Nomopera = "Eliminar activación Actual"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 70 Then
            Nomopera = "Empleados"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The employees form opens as an MDI child, and False is returned.
            Empleados.MdiParent = Main
            Empleados.Show()
        ElseIf CodEA = 71 Then
            Nomopera = "Corregir Libros"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 72 Then
            Nomopera = "Eliminar Cuenta"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 73 Then
            Nomopera = "Eliminar Empleado"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 74 Then
            Nomopera = "Reporte de Ganancias"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 75 Then
            Nomopera = "Ingreso a por Cuentas Clientes y Proveedores"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 76 Then
            Nomopera = "Finalizar el día u operaciones con impresoras fiscales"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 77 Then
            Nomopera = "Soporte de Producto"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 78 Then
            Nomopera = "Selección de Empresa"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 79 Then
            Nomopera = "Agregar Nueva Empresa"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 80 Then
            Nomopera = "Reporte de Ventas Consolidado por Empresas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The consolidated sales form opens inside Main, and False is returned.
            RepCempresas.MdiParent = Main
            RepCempresas.Show()
        ElseIf CodEA = 81 Then
            Nomopera = "Desbloquear Mesas o Barras"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 82 Then
            Nomopera = "Planes de cobros de habitaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 83 Then
            Nomopera = "Movimiento de Cuenta Mes/Año anterior"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 84 Then
            Nomopera = "Cotizaciones y Presupuestos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 85 Then
            Nomopera = "Ingresar en Habitaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 86 Then
            Nomopera = "Guardar un Pedido Manualmente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 87 Then
            Nomopera = "Convertir Presupuesto a pedido de Venta"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 88 Then
            Nomopera = "Forzar cierre de Retenciones de Periodos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 89 Then
            Nomopera = "Modificar datos de Equipo de Mobiliario"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 90 Then
            Nomopera = "Eliminar datos de Equipo de Mobiliario"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 91 Then
            Nomopera = "Ingresar en Equipos, inmuebles y Mobiliario"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 92 Then
            Nomopera = "Ingresar a Retenciones de ISLR emitidas o recibidas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 93 Then
            Nomopera = "Eliminar retenciones de ISLR recibidas por ventas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 94 Then
            Nomopera = "Procesos de Producción"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The production form opens as an MDI child, and False is returned.
            Produce.MdiParent = Main
            Produce.Show()
        ElseIf CodEA = 95 Then
            Nomopera = "Eliminar Formula de producción"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 96 Then
            Nomopera = "Eliminar producción existente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 97 Then
            Nomopera = "Cupones de descuento"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            ' The discount coupon form opens as an MDI child, and False is returned.
            CuponOferta.MdiParent = Main
            CuponOferta.Show()
        ElseIf CodEA = 98 Then
            Nomopera = "Eliminar cupón de descuento existente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 99 Then
            Nomopera = "Eliminar venta y ajustar Items como Consumo Propio"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 101 Then
            ' There is no branch for code 100: the chain goes from 99 to 101. A call with 100
            ' takes the unknown-code path, so it is logged with an empty label and returns False.
            Nomopera = "Modificar Saldos de Efectivo"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 102 Then
            Nomopera = "Balance Admnistrativo de empresa"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 103 Then
            Nomopera = "Cambiar valor de tasa de cambio otras monedas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 104 Then
            Nomopera = "Autorizar facturación a pesar de documentos pendientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 105 Then
            Nomopera = "Redefinir saldos y deudas de clientes"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 106 Then
            Nomopera = "Ingreso al módulo de funciones Merchant"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 107 Then
            Nomopera = "Modificar secuencia de Referencias de Gastos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 108 Then
            Nomopera = "Departamentos, Lineas y marcas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 109 Then
            Nomopera = "Limpiar saldo de cuentas de valores acumulados"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 110 Then
            Nomopera = "Relacionado con fondos y Valores acumulados - Caja Chica"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 111 Then
            Nomopera = "Relacionado con fondos de caja y Operadores"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 112 Then
            Nomopera = "Eliminar Reservaciones"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 113 Then
            Nomopera = "Vehiculos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 114 Then
            Nomopera = "Finalizar Cuenta fuera de Tiempo"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 115 Then
            Nomopera = "Aplicar Compra de productos"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 116 Then
            Nomopera = "Eliminar Departamentos, Lineas y marcas"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 117 Then
            Nomopera = "Recepción de Mercancia de inventario"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 118 Then
            Nomopera = "Editar compras sin almacenar"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 119 Then
            Nomopera = "Ingresar a Ordenes de Compra"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 120 Then
            Nomopera = "Ediatar, eliminar Ordenes de compras"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 121 Then
            Nomopera = "Autorizar Cambio / Vuelto en Pago Movil"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 122 Then
            Nomopera = "Autorizar Cambio / Vuelto"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 123 Then
            Nomopera = "Eliminar habitaciones o Planes de cobro"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        ElseIf CodEA = 124 Then
            ' Code 124 is the highest handled. Any larger value falls through every ElseIf to the
            ' log line with an empty label.
            Nomopera = "Autorizar envios Masivos de SMS"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Return False
            End If
            HRespA = True
        End If
        ' Every path that did not return, exit or end arrives here. The file path is RutaMain,
        ' EmpFolder, "Cuentas\Log", then the date label from its fourth character on with slashes
        ' removed, then ".log". For a label in dd/MM/yyyy form, Mid gives MM/yyyy and Replace
        ' gives MMyyyy, so all days of one month share a file. The columns, separated by tabs,
        ' are: date label, time of day, UsuarioEnMemoriaTemporal, OperadorDiariodeTurno, YoSoy,
        ' label with edescribe, UsuarioWin, and an empty last field.
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & Nomopera & "(" & edescribe & ")" & vbTab & UsuarioWin & vbTab & "")
        ' Assigning to the function name sets the return value. It is True only for a flag-only
        ' code whose privilege check passed.
        Seguridad = HRespA
    End Function

End Module
