' Handles the main form's menu and toolbar clicks, chiefly the end-of-day close plus the commands
' that open child windows, dialogs and external programs. Most handlers share the same guard
' chain: they leave early for branch or remote sessions (soy_sucursal, WhereIam), call Seguro with
' a numeric code, and continue only if HRespA is True afterwards. Child windows are attached to
' this form through MdiParent before Show, while dialogs use ShowDialog. Several handlers refuse
' to run while any other form is open, and toolbar buttons reuse menu handlers through
' PerformClick so they get the same checks.
Imports DFiscalCOM
Imports System.Security.Cryptography

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the business day. The steps run in a fixed order: session guards, the open-window
    ''' check, the local permission flag, the already-closed check, user confirmation and optional
    ''' authorization. Then come the external side effects (LCD, fiscal Z close, mail, sales
    ''' report), and only then is the day marked closed in the database. If the user says No or
    ''' authorization fails, the process stops before any of those side effects.
    ''' </summary>
    Private Sub mnucerrar_Click(sender As Object, e As EventArgs) Handles mnucerrar.Click
        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam Then ' Verificamos si es remoto
            MsgBox("¡Función deshabilitada para Empresa Remota!", 0 + 16, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If


        ' Refreshes the on-screen status before the checks that follow read lblestado and
        ' lblfecaja.
        UpdateHeres()
        ' Application.OpenForms includes this main form, so a count above 1 means some other
        ' window is still open.
        Dim Nrvnp As Short = Val(Application.OpenForms.Count)

        If Nrvnp > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Finalizar el día y ademas detener las operaciones en todos los demas equipos de la Red!", 0 + 48, "Finalizando el día")
            Exit Sub
        End If

        ' The claveBeginDay test comes right after this call, so it sees whatever CONF_LOCAL_open
        ' sets.
        CONF_LOCAL_open()
        If claveBeginDay = False Then
            MsgBox("Función no permitida para este Equipo [" + YoSoy + "]" + vbCrLf + "Si desea cambiar este atributo ingrese en configuración y cambie los parametros que afecta a este equipo", 0 + 48, "Acceso limitado")
            Exit Sub
        End If


        Dim I$
        If lblestado.Text = "Finalizado" Then
            MsgBox("El día ya está finalizado", 0 + 16, "Error de Inicio de Día")
            UpdateHeres()
            Exit Sub
        End If

        ' This is only a warning. When the program date equals today's date, it tells the user
        ' that once the day is closed it cannot be started again until tomorrow. Execution still
        ' continues to the confirmation.
        If lblfecaja.Text = Today.Date.ToString("dd/MM/yyyy") Then
            MsgBox("La fecha del programa es: " + lblfecaja.Text + vbCrLf + "Fecha de computador: " + Today.Date + vbCrLf + "Si Finaliza el día no podrá iniciarlo hasta mañana", 0 + 16, "Finalizar día")
        End If
        I = MsgBox("¿Confirme que desea Finalizar el día  " + lblfecaja.Text + "?", 4 + 32, "Finalizar dia")

        If I = 7 Then
            Exit Sub
        End If

        ' HRespA is reset before Seguro so that a stale True from an earlier check cannot let the
        ' close through.
        If claveendday Then
            HRespA = False
            Seguro(76)
            If HRespA = False Then Exit Sub
        End If

        DisplayLCD(" Dia Terminado", NombreEmpresa.ToString)

        ' The Z close is only offered when a fiscal printer is configured. A False result from
        ' Set_CierreZ only produces a warning, and the day close continues.
        If Pfiscal = True Then

            I = MsgBox("¿Desea imprimir un CIERRE Z?", 4 + 32, "Cierre Fiscal")

            If I = 6 Then
                Dim OBJ As New Fiscales
                If OBJ.Set_CierreZ(ImpFact.ToString) = False Then
                    MsgBox("¡No se ha recibido respuesta desde la Impresora fiscal!", 0 + 16, "Imposible determinar la respuesta de la impresora")
                End If
            End If

        End If

        ' Mail is prepared only when both mail flags are set.
        If EnvMail And EnvMail2 Then

            Dim obje2 As New Espreports
            obje2.PrepararelCorreoaEnviar(True)

        End If


        ' Sets up the sales report form so that both dates equal the program date and the range is
        ' "HOY", with the date pickers disabled. It then triggers the total/fiscal report menu
        ' item, but only if CargarRepDocs reports success.
        If impfindia = True Then
            RventasNew.Date1.Enabled = False
            RventasNew.Date2.Enabled = False
            RventasNew.CmbMoving.Enabled = True
            RventasNew.CmbMoving.Text = "HOY"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.lblOpcione.Text = RventasNew.lblOpcione.Tag & " " & "De " & RventasNew.CmbMoving.Text & " (" & lblfecaja.Text & ")"

            If RventasNew.CargarRepDocs("Todos", "", lblfecaja.Text, lblfecaja.Text, "HOY", "Todos", "", "", "", True, False, Mone.ToString) Then
                RventasNew.ReporteDeTotalGeneralYFiscalToolStripMenuItem.PerformClick()
            End If

        End If

        ' The program date is passed as both the start and the end of the range, so the call
        ' covers just the day being closed.
        ChcekMark_Abuse(lblfecaja.Text, lblfecaja.Text)

        ' The day counts as closed only when this UPDATE succeeds. Refreshing the status, signing
        ' the statistics, the second LCD message, the final tasks and the success message all
        ' depend on it.
        If CrearVarios("UPDATE dailydat SET destadodia=1 where ddecovi=10;") = True Then

            UpdateHeres()
            FirmarEstadisticasDone(lblfecaja.Text)
            DisplayLCD(NombreEmpresa.ToString, "** Dia Finalizado **")

            ' The final tasks run only when LblHora's Tag holds the exact string "1c".
            If LblHora.Tag = "1c" Then
                Call EjecutarTareasFinales()
            End If
            MsgBox("Dia Finalizado Satisfactoriamente", 0 + 64, "Día finalizado")

        End If

    End Sub

    ''' <summary>
    ''' Changing company is refused while any child window is open, because OpenForms counts the
    ''' main form as one.
    ''' </summary>
    Private Sub SelecciónDeEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecciónDeEmpresaToolStripMenuItem.Click
        Dim Nrvnp As Short = Val(Application.OpenForms.Count)

        If Nrvnp > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas abiertas antes de cambiar de empresa!", 0 + 48, "Cambio de Empresa")
            Exit Sub
        End If
        EmpresaS.ShowDialog()

    End Sub

    ''' <summary>
    ''' When the menu text reads "Acerca de..", the item acts as an About box. Otherwise it opens
    ''' the activation dialog.
    ''' </summary>
    Private Sub mnuactivarSofware_Click(sender As Object, e As EventArgs) Handles mnuactivarSofware.Click

        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If mnuactivarSofware.Text = "Acerca de.." Then
            about.ShowDialog()
            Exit Sub
        End If

        RperoMain.ShowDialog()
    End Sub

    Private Sub mnuprovee_Click(sender As Object, e As EventArgs)
        Seguro(7, "Ingreso a ficha de proveedores")
        If HRespA = False Then Exit Sub
        proveedor.MdiParent = Me
        proveedor.Show()
    End Sub

    Private Sub mnucomisiones_Click(sender As Object, e As EventArgs) Handles mnucomisiones.Click
        Seguro(18)
    End Sub

    Private Sub mnufiscal_Click(sender As Object, e As EventArgs) Handles mnufiscal.Click

        ' Style 0 + 0 + 48 is OK with an exclamation icon. The console is available only with a
        ' fiscal printer, and it also needs Seguro code 76, the same code used for the end-of-day
        ' authorization.
        If Pfiscal = False Then
            MsgBox("¡Función no disponible sin impresora Fiscal!", 0 + 0 + 48, "Impresora Fiscal")
            Exit Sub
        End If
        Seguro(76, "Acceso a consola de Impresoras fiscales")
        If HRespA = False Then Exit Sub
        FiscalInf.ShowDialog()

    End Sub

    Private Sub mnudetalles_Click(sender As Object, e As EventArgs) Handles mnudetalles.Click
        Seguro(37, "Históricos Reportes")
        If HRespA = False Then Exit Sub
        Reportes.MdiParent = Me
        Reportes.Show()
    End Sub

    Private Sub mnudatabase_Click(sender As Object, e As EventArgs) Handles mnudatabase.Click

        ' Legaliza acts as a gate: when it returns False, Seguro is never called.
        If Legaliza() = False Then
            Exit Sub
        End If

        Seguro(27)
    End Sub

    ''' <summary>
    ''' Launches the Windows calculator. Any failure to start it is swallowed, so the click simply
    ''' does nothing.
    ''' </summary>
    Private Sub mnucalculadora_Click(sender As Object, e As EventArgs) Handles mnucalculadora.Click

        Try
            Shell("Calc.exe")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BuscarClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnubuscarclientes.Click
        listaClientes.chkopcion.Text = "Listado de clientes"
        listaClientes.MdiParent = Me
        ' Focus is requested before Show. The form then opens as an MDI child with its list label
        ' set to the general client listing.
        listaClientes.TextBox1.Focus()
        listaClientes.Show()
    End Sub

    Private Sub mnucotiza_Click(sender As Object, e As EventArgs) Handles mnucotiza.Click
        Seguro(84, "Cotizaciones y Presupuestos")
        If HRespA = False Then Exit Sub
        Presupuestos.MdiParent = Me
        Presupuestos.Show()
    End Sub

    Private Sub mnucheqdep_Click(sender As Object, e As EventArgs) Handles mnucheqdep.Click
        Seguro(53, "Bancos, Cuentas y Conciliaciones")
    End Sub

    Private Sub mnusendcorreo_Click(sender As Object, e As EventArgs) Handles mnusendcorreo.Click
        enviarcorreo.ShowDialog()
    End Sub

    Private Sub mnuetiquetas22_Click(sender As Object, e As EventArgs) Handles mnuetiquetas22.Click
        Etiquet.MdiParent = Me
        Etiquet.Show()
    End Sub
    ''' <summary>
    ''' Three menu items share the Cuenta form and differ by the first argument to
    ''' PreparaEntornodeCuentas. This item passes 0, the payables-to-clients item passes 1, and the
    ''' supplier payables item passes 2, which also changes the window title.
    ''' </summary>
    Private Sub CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CToolStripMenuItem.Click
        Seguro(20, "Cuentas por cobrar a clientes")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(0, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    Private Sub PorPagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorPagarToolStripMenuItem.Click
        Seguro(20, "Cuentas por Pagar a clientes")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(1, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()

    End Sub

    ''' <summary>
    ''' Uses the same Seguro code 7 as the supplier record entry, then sets the form up with mode 2.
    ''' </summary>
    Private Sub PorPagarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PorPagarToolStripMenuItem1.Click

        Seguro(7, "Cuentas por Pagar a Proveedores")
        If HRespA = False Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(2, 0, "", 0, 0)
        Cuenta.Text = "Cuentas por pagar a proveedores"
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    ''' <summary>
    ''' Tries to open the online manual with the system's default handler. If that fails, it shows a
    ''' message pointing to the website instead.
    ''' </summary>
    Private Sub mnuBuscarHelp_Click(sender As Object, e As EventArgs) Handles mnuBuscarHelp.Click

        Try
            Process.Start("https://www.vendor.example/productos/p7/manuales/manual_producto.pdf")
        Catch ex As Exception
            MsgBox("¡Visite nuestra pagina web: www.vendor.example!", 0 + 64, "Ayuda en linea")
        End Try

    End Sub

    Private Sub mnuinfo_Click(sender As Object, e As EventArgs) Handles mnuinfo.Click

        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam Then ' Verificamos si es remoto
            MsgBox("¡Función deshabilitada para Empresa Remota!", 0 + 16, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If

        ' The status is refreshed before Seguro, and the cash information window opens only when
        ' authorization succeeds.
        UpdateHeres()
        Seguro(22)

        If HRespA = False Then
            Exit Sub
        End If

        CajaInfp.MdiParent = Me
        CajaInfp.Show()
    End Sub

    ''' <summary>
    ''' Returns are blocked when no operator is on shift or when the day is closed. Branch and
    ''' remote sessions are allowed only when their respective CheckRuta functions return True, and
    ''' AndAlso skips those calls entirely for local sessions.
    ''' </summary>
    Private Sub mnudevolverventa_Click(sender As Object, e As EventArgs) Handles mnudevolverventa.Click

        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If

        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", 0 + 64, "Denegado el Acceso")
            UpdateHeres()
            Exit Sub
        End If

        UpdateHeres()

        ' For a branch session, the block applies only when CheckRutaMainInSucursales returns
        ' False.
        If soy_sucursal AndAlso CheckRutaMainInSucursales() = False Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam AndAlso CheckRutaMaininRemote() = False Then ' Verificamos si es remoto
            MsgBox("¡Función deshabilitada para Empresa Remota!", 0 + 16, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If

        Seguro(24)

    End Sub

    ''' <summary>
    ''' Only local, non-branch sessions reach Seguro(25). The handler itself does nothing further.
    ''' </summary>
    Private Sub mnuopenbox_Click(sender As Object, e As EventArgs) Handles mnuopenbox.Click

        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam Then ' Verificamos si es remoto
            MsgBox("¡Función deshabilitada para Empresa Remota!", 0 + 16, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If

        Seguro(25)

    End Sub

    Private Sub ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Click
        Seguro(28)
    End Sub

    ''' <summary>
    ''' Opens the service list in general mode ("General" in lblllamada) with the add button
    ''' disabled, so it is used for lookup rather than for adding services.
    ''' </summary>
    Private Sub BuscarProductosDeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnubuscarservicios.Click

        ListadoServicios.lblllamada.Text = "General"

        ListadoServicios.Text = "Lista de Servicios"
        ListadoServicios.btnadd.Enabled = False

        ListadoServicios.MdiParent = Me
        ListadoServicios.TextBox1.Focus()
        ListadoServicios.Show()
    End Sub

    Private Sub LibroResumenDeIvaToolStripMenuItem_Click(sender As Object, e As EventArgs)


        Seguro(38)
        If HRespA = False Then Exit Sub
        ' Assigning the label text to date1.Value relies on VB converting the date string
        ' implicitly. The report then opens on a monthly range.
        Libros.date1.Value = lblfecaja.Text
        Libros.cmbmoving.Text = "Mes"
        Libros.MdiParent = Me
        Libros.Show()
    End Sub

    ''' <summary>
    ''' Entering branches requires a legal licence check, no other open windows and Seguro code 49,
    ''' checked in that order.
    ''' </summary>
    Private Sub ListarSucursalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListarSucursalesToolStripMenuItem.Click
        If Legaliza() = False Then
            Exit Sub
        End If

        Dim Nrvnp As Short = Val(Application.OpenForms.Count)

        If Nrvnp > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de ingresar a Sucursales!", 0 + 48, "Sucursales")
            Exit Sub
        End If

        Seguro(49, "Ingresar a Surcursales")
        If HRespA = False Then Exit Sub

        SucursalesMain.lblopcione.Text = "Sucursales"
        SucursalesMain.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same preconditions as listing branches, but it then calls Seguro(54). The message warns that
    ''' the connection lasts until the program is closed.
    ''' </summary>
    Private Sub ConectarASucursalToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If Legaliza() = False Then
            Exit Sub
        End If

        Dim Nrvnp As Short = Val(Application.OpenForms.Count)

        If Nrvnp > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de conectarse a Sucursales y para finalizar la conexión debe cerrar el programa!", 0 + 48, "Conectarse a sucursal")
            Exit Sub
        End If

        Seguro(54)

    End Sub

    Private Sub ColocarUnMensajeDeRecordatorioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColocarUnMensajeDeRecordatorioToolStripMenuItem.Click
        ' An empty input, or pressing Cancel (which returns an empty string), leaves the message
        ' unchanged.
        Dim msg$ = InputBox("¡Escriba aqui su mensaje (Maximo 50 Letras)!", "Mensaje Recordativo en la Barra de estado")
        If msg = "" Then Exit Sub
        ' Single quotes are removed and the text is cut to its first 50 characters before being
        ' placed in the UPDATE. The statement has no WHERE clause, so it writes every row of
        ' diario1.
        If CrearVarios("UPDATE diario1 SET stranscc ='" + Strings.Left(Replace(msg, "'", ""), 50) + "';") Then
            MsgBox("¡Mensaje asignado!", 64, "Mensaje Corto")
            UpdateHeres()
        End If
    End Sub

    ''' <summary>
    ''' Builds the path to the retention program under Program Files, adding a backslash when the
    ''' folder path does not already end in one. If the file does not exist, the click does nothing
    ''' and shows no message.
    ''' </summary>
    Private Sub AplicarRetencionesAComprasToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim filedir = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        If Strings.Right(filedir, 1) <> "\" Then filedir = filedir + "\"
        filedir = filedir + "Sistemas DordaBex\DordaBex Retenciones\Retenciones.exe"

        If My.Computer.FileSystem.FileExists(filedir) Then
            Try
                Process.Start(filedir)
            Catch ex As Exception
                MsgBox("¡Modulo de Retención no disponible", 0 + 48, "Retenciones")
            End Try
        End If
    End Sub

    Private Sub AplicarRetenciónAVentaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Seguro(63)
    End Sub

    Private Sub EmpleadosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EmpleadosToolStripMenuItem1.Click
        Seguro(70)
    End Sub

    Private Sub PublicidadAleatoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublicidadAleatoriaToolStripMenuItem.Click
        Publicidad.Show()
    End Sub

    ''' <summary>
    ''' Shrinks lblconfiguration's bold font by 8 points per tick, keeping the current size in the
    ''' timer's Tag. For example, a Tag of 40 gives sizes 32, 24 and 16 on the first three ticks,
    ''' and on the fourth tick it reaches 8 and the timer stops. A non-numeric Tag is reset to 0,
    ''' becomes -8 and stops the timer at once.
    ''' </summary>
    Private Sub TMRENVOCA_Tick(sender As Object, e As EventArgs) Handles TMRENVOCA.Tick
        If Not (IsNumeric(TMRENVOCA.Tag)) Then TMRENVOCA.Tag = 0
        TMRENVOCA.Tag -= 8
        If TMRENVOCA.Tag <= 8 Then TMRENVOCA.Enabled = False : Return
        Try
            Dim fnt As New Font(lblconfiguration.Font.Name, CInt(TMRENVOCA.Tag), FontStyle.Bold)
            lblconfiguration.Font = fnt
            If Not (lblconfiguration.Visible) Then lblconfiguration.Visible = True
        Catch ex As Exception
            lblconfiguration.Visible = False
            TMRENVOCA.Enabled = False
        End Try
    End Sub

    Private Sub mnuRepEmpresas_Click(sender As Object, e As EventArgs) Handles mnuRepEmpresas.Click

        If Legaliza() = False Then Exit Sub
        Seguro(80)

    End Sub

    Private Sub LoNuevoDelProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoNuevoDelProductoToolStripMenuItem.Click
        ShowHelp1("LoNuevo")
    End Sub


    Private Sub mnuretislrrec_Click(sender As Object, e As EventArgs)
        Seguro(92, "Retenciones de ISLR recibidas")
    End Sub

    Private Sub PromocionesYOfertasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PromocionesYOfertasToolStripMenuItem.Click
        Seguro(97, "Cupones de Descuentos")
    End Sub


    Private Sub BalanceAdministrativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceAdministrativoToolStripMenuItem.Click

        If Legaliza() = False Then Exit Sub
        Seguro(102)
        If HRespA = False Then Exit Sub
        BalanceEmpresa.MdiParent = Me
        BalanceEmpresa.Show()

    End Sub

    Private Sub mnuvpos_Click(sender As Object, e As EventArgs) Handles mnuvpos.Click

        If soy_sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", 0 + 16, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam Then ' Verificamos si es remoto
            MsgBox("¡Función deshabilitada para Empresa Remota!", 0 + 16, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If

        If ModVpos = 0 Then Exit Sub

        Seguro(106, "Configuración y funciones Merchant")
        If HRespA = False Then Exit Sub
        MerchantOtp.ShowDialog()

    End Sub

    Private Sub MnuModext1_Click(sender As Object, e As EventArgs) Handles MnuModext1.Click

        If ParkCrlMdl = False Then
            Exit Sub
        End If

        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If

        If FormIsOpenYet("ParkMdlFrm") Then Exit Sub

        ParkMdlFrm.Text = "Cobro de Estacionamiento"
        ParkMdlFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the restaurant screen after several checks. A demo title with a company name other
    ''' than DEMO ends the application. A program date later than today and stale positions only
    ''' produce warnings, while a closed day blocks entry.
    ''' </summary>
    Private Sub RestaurantToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurantToolStripMenuItem.Click

        UpdateHeres()

        If Me.Text = "Demo - Sistemas DordaBex" And NombreEmpresa.ToString <> "DEMO" Then
            ' End terminates the whole application immediately, without running the rest of this
            ' handler.
            MsgBox("¡Se ha Detectado un Intento de Fraude!" + vbCrLf + "¡Debe Activar el Programa, para poder Utilizarlo!", 0 + 0 + 16, "Activar Producto")
            End
        End If


        ' This comparison is between the label's text and today's date. It only warns and does not
        ' stop the handler.
        If lblfecaja.Text > Today.Date Then
            MsgBox("La fecha del programa es: " + lblfecaja.Text + vbCrLf + _
                   "Fecha de computador: " + Today.Date + vbCrLf + _
                   "¡No se ha finalizado el dia!" + vbCrLf + "fecha de ventas incorrecta", 48, "No se ha finalizado el dia")
        End If


        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", 0 + 64, "Denegado el Acceso")
            UpdateHeres()
            Exit Sub
        End If

        ' Positions open for more than 48 hours only trigger a warning here, and the restaurant
        ' screen is still shown.
        If PeriodoDeVidaPuestosToLock() Then
            MsgBox("¡Tiene puestos con mas de 48 horas abiertos, debe procesar la facturación del mismo para poder Finalizar el día!", 0 + 0 + 16, "Puestos demorados por mas de 48 horas")
        End If

        Restaurantset.Show()

    End Sub


    Private Sub PlanesDePreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanesDePreciosToolStripMenuItem.Click

        ' FormIsOpenYet prevents a second copy of the form from opening. That check also runs
        ' before Seguro, so the user is not asked to authorize again.
        If FormIsOpenYet("Planes") Then Exit Sub 'Si este formulario ya esta abierto no lo abrimos nuevamente

        Seguro(82, "Ingresar en Planes de cobro")
        If HRespA = False Then Exit Sub
        Planes.MdiParent = Me
        Planes.Show()

    End Sub


    Private Sub HabitacionesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HabitacionesToolStripMenuItem1.Click

        If FormIsOpenYet("Habitaciones") Then Exit Sub 'Si este formulario ya esta abierto no lo abrimos nuevamente

        Seguro(85, "Ingresar en Habitaciones")
        If HRespA = False Then Exit Sub
        Habitaciones.MdiParent = Me
        Habitaciones.Show()

    End Sub

    ''' <summary>
    ''' The toolbar buttons delegate to menu items through PerformClick, so they go through exactly
    ''' the same guards as the menu commands.
    ''' </summary>
    Private Sub btninicia_Click(sender As Object, e As EventArgs) Handles btninicia.Click

        mnuvender.PerformClick()

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        RestaurantToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        HuespedesToolStripMenuItem.PerformClick()

    End Sub

    Private Sub MantenimientoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MantenimientoToolStripMenuItem.Click

        ' The maintenance window has no Seguro check, only the guard against opening it twice.
        If FormIsOpenYet("Mantenimiento") Then Exit Sub

        Mantenimiento.MdiParent = Me
        Mantenimiento.Show()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        MantenimientoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub mncolor_Click(sender As Object, e As EventArgs) Handles mncolor.Click

        HabitacionesToolStripMenuItem1.PerformClick()

    End Sub

    ''' <summary>
    ''' Each click creates a new Espreports instance just to run the notices search.
    ''' </summary>
    Private Sub NotificacionesYAlertasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotificacionesYAlertasToolStripMenuItem.Click
        Dim ObjNot As New Espreports
        ObjNot.RepNoticiasfind()
    End Sub

End Class
